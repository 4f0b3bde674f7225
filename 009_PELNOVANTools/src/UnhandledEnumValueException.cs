/*
 * An exception for an enum value that code does not handle; it keeps the value and its type.
 */
using System;
using PELNOVAN.Tools.Extensions;

namespace PELNOVAN.Tools
{
    public class UnhandledEnumValueException : Exception
    {
        public UnhandledEnumValueException(Enum value)
        {
            value.Check4ArgumentNull(nameof(value), null);
            EnumValue = value;
            EnumType = value.GetType();
        }

        public Type EnumType { get; }

        public Enum EnumValue { get; }

        /// <summary>
        /// For Color.Red, the message reads: Unhandled Color "Red".
        /// </summary>
        public override string Message => $"Unhandled " + EnumType.Name + " \"" + EnumValue.ToString() + "\"";
    }
}
