using System;

namespace System.Runtime.CompilerServices
{
#pragma warning disable
    /// <summary>
    /// Internal copy for targets whose framework does not supply this attribute.
    /// </summary>
    internal sealed class IsReadOnlyAttribute : Attribute
    {
        /// <summary>
        /// A read-only instance member does not modify the state of the instance.
        /// </summary>
    }
}
