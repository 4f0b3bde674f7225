/*
 * Changes a value for the length of a using scope and puts the original back on Dispose. The
 * setter runs only when the temporary value differs from the original under
 * EqualityComparer<T>.Default; if it does not, Dispose skips both the restore and the finally
 * action.
 */
using System;
using System.Collections.Generic;

namespace PELNOVAN.Tools
{
    public class TempValue<T> : IDisposable
    {
        private readonly bool _valueSet;
        private readonly T _originalValue;
        private readonly Action<T> _setterAction;
        private readonly Action _finallyAction;

        /// <summary>
        /// The lambda captures tempValue, so both constructors share one path.
        /// </summary>
        public TempValue(T originalValue, Action<T> setterAction, T tempValue, Action finallyAction = null) : this(originalValue, setterAction, () => tempValue, finallyAction)
        {
        }

        public TempValue(T originalValue, Action<T> setterAction, Func<T> getTempValue, Action finallyAction = null)
        {
            _originalValue = originalValue;
            _setterAction = setterAction;
            _finallyAction = finallyAction;

            // The getter runs once, during construction.
            T tempValue = getTempValue();
            if(!EqualityComparer<T>.Default.Equals(tempValue, originalValue))
            {
                _setterAction(tempValue);
                _valueSet = true;
            }
        }

        public void Dispose()
        {
            if(_valueSet)
            {
                _setterAction(_originalValue);
                _finallyAction?.Invoke();
            }
        }
    }
}
