/*
 * Wraps a Lazy<T> that can be discarded, so the value is built again on the next access. Value,
 * IsValueCreated, ToString and Reset take the same lock, so none of them sees the field mid-swap.
 * The parameterless constructor relies on Lazy's default, which creates T through its
 * parameterless constructor.
 */
using System;
using System.Diagnostics;

namespace PELNOVAN.Tools
{
    public class ResettableLazy<T>
    {
        private readonly object _changeLock = new();
        private readonly Func<Lazy<T>> _initializer;
        private bool _isResetting;
        private Lazy<T> _innerLazy;

        public ResettableLazy()
        {
            _initializer = () => new();
            _innerLazy = _initializer();
        }

        public ResettableLazy(Func<T> valueFactory)
        {
            _initializer = () => new(valueFactory);
            _innerLazy = _initializer();
        }

        public bool IsValueCreated
        {
            get
            {
                lock(_changeLock)
                {
                    return _innerLazy.IsValueCreated;
                }
            }
        }

        [DebuggerBrowsable(DebuggerBrowsableState.Never)]
        public T Value
        {
            get
            {
                lock(_changeLock)
                {
                    // The lock is held while the factory runs, so a Reset waits until a pending
                    // creation finishes.
                    return _innerLazy.Value;
                }
            }
        }

        /// <summary>
        /// Lazy&lt;T&gt;.ToString does not force creation of the value.
        /// </summary>
        public override string ToString()
        {
            lock(_changeLock)
            {
                return _innerLazy.ToString();
            }
        }

        /// <summary>
        /// Drops the current Lazy; a value already returned stays with its callers, and the next
        /// Value read calls the factory again.
        /// </summary>
        public void Reset()
        {
            if(_isResetting)
                return;

            lock(_changeLock)
            {
                if(_isResetting)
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
    }
}
