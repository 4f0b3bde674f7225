/*
 * Forwards each report to the wrapped IProgress<T> and remembers the last value for GetProgress.
 * Before any report it returns default(T), e.g. 0 for double.
 */
using System;
using PELNOVAN.Tools.Extensions;

namespace PELNOVAN.Tools.Progress
{
    public class MemoryProgress<T> : IMemoryProgress<T>
    {
        private readonly IProgress<T> _progress;
        private T _savedValue;

        public MemoryProgress(IProgress<T> progress)
        {
            progress.Check4ArgumentNull();

            this._progress = progress;
            this._savedValue = default;
        }

        public T GetProgress() => this._savedValue;

        public virtual void Report(T value)
        {
            // The value is saved before forwarding, so a sink that reads GetProgress while
            // handling the report already sees the new value.
            this._savedValue = value;
            this._progress.Report(value);
        }
    }
}
