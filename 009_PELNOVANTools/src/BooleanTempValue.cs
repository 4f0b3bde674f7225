/*
 * Temporarily sets a boolean to true through the setter and restores the original on dispose if it
 * changed.
 */
using System;

namespace PELNOVAN.Tools
{
    public class BooleanTempValue : TempValue<bool>
    {
        public BooleanTempValue(bool originalValue, Action<bool> setterAction, Action finallyAction = null) : base(originalValue, setterAction, true, finallyAction)
        {
        }
    }
}
