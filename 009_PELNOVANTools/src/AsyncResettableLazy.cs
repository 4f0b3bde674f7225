/*
 * Caches the task of an asynchronous factory so the factory runs once until Reset replaces the
 * inner Lazy, and awaiting the object awaits that cached task. Task and Reset take the same lock,
 * so a reader gets either the old or the new Lazy.
 */
using System;
using System.Runtime.CompilerServices;
using System.Threading.Tasks;

namespace PELNOVAN.Tools
{
    public sealed class AsyncResettableLazy<TValue>
    {
        private readonly object _syncLock = new();
        private readonly Func<Lazy<Task<TValue>>> _initializer;
        private bool _isResetting;
        private Lazy<Task<TValue>> _innerLazy;

        public AsyncResettableLazy(Func<Task<TValue>> factory, bool executeOnCallingThread = false)
        {
            // When executeOnCallingThread is true, the factory's synchronous part runs on the
            // thread that first reads Task; otherwise Task.Run moves it to the thread pool.
            _initializer = executeOnCallingThread
                ? () => new(factory)
                : () => new(() => System.Threading.Tasks.Task.Run(factory));

            _innerLazy = _initializer();
        }

        public Task<TValue> Task
        {
            get
            {
                lock (_syncLock)
                {
                    return _innerLazy.Value;
                }
            }
        }

        /// <summary>
        /// A task already handed out keeps running and stays with its callers; only the next Task
        /// read starts the factory again.
        /// </summary>
        public void Reset()
        {
            if (_isResetting)
                return;

            lock (_syncLock)
            {
                if (_isResetting)
                    return;

                try
                {
                    _isResetting = true;
                    _innerLazy = _initializer();
                }
                finally
                {
                    _isResetting = false;
                }
            }
        }

        /// <summary>
        /// Lets the object itself be awaited, as in await lazy, which reads Task and may start the
        /// factory.
        /// </summary>
        public TaskAwaiter<TValue> GetAwaiter()
        {
            return Task.GetAwaiter();
        }

        public ConfiguredTaskAwaitable<TValue> ConfigureAwait(bool continueOnCapturedContext)
        {
            return Task.ConfigureAwait(continueOnCapturedContext);
        }
    }
}
