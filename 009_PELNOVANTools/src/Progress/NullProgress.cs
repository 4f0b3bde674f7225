/*
 * Provides a shared singleton IProgress<T> that discards every report, for callers that need a
 * progress sink.
 */
using System;

namespace PELNOVAN.Tools.Progress
{
    public class NullProgress<T> : IProgress<T>
    {
        public static NullProgress<T> Instance { get; } = new();

        private NullProgress()
        {
        }

        public void Report(T value)
        {
        }
    }
}
