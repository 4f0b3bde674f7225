/*
 * Local definition of the attribute the C# compiler emits to record nullable reference
 * annotations; the compiler finds it by its full name.
 */
using System;

namespace System.Runtime.CompilerServices
{
#pragma warning disable
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Event | AttributeTargets.Field |
                    AttributeTargets.GenericParameter | AttributeTargets.Parameter | AttributeTargets.Property |
                    AttributeTargets.ReturnValue,
                    AllowMultiple = false,
                    Inherited = false)]
    internal sealed class NullableAttribute : Attribute
    {
        /// <summary>
        /// The single-byte form is stored as a one-element array, so both constructors expose the
        /// flags in the same shape.
        /// </summary>
        public NullableAttribute(byte a) => NullableFlags = new[] { a };
        public NullableAttribute(byte[] a) => NullableFlags = a;

        public readonly byte[] NullableFlags;
    }
}
