/*
 * Invokes the action directly on the reporting thread, unlike Progress<T>, which posts to the
 * SynchronizationContext captured at construction.
 */
using System;

namespace PELNOVAN.Tools.Progress
{
    public class UnsynchronizedProgress<T> : IProgress<T>
    {
        private readonly Action<T> _action;

        public UnsynchronizedProgress(Action<T> action)
        {
            this._action = action;
        }

        public void Report(T value)
        {
            this._action.Invoke(value);
        }
    }
}
