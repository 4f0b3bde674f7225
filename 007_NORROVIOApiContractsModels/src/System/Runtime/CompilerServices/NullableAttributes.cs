namespace System.Runtime.CompilerServices
{
    /// <summary>
    /// Specifies the attributes on a symbol for the purposes of flow analysis.
    /// </summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Struct | AttributeTargets.Method | AttributeTargets.Interface | AttributeTargets.Delegate, AllowMultiple = false, Inherited = false)]
    internal sealed class NullableContextAttribute : Attribute
    {
        /// <summary>
        /// Gets the nullable flag value for the attributed code.
        /// </summary>
        public byte Flag { get; }

        /// <summary>
        /// Initializes the attribute with a nullable flag value.
        /// </summary>
        /// <param name="flag">The nullable flag value to set as the value of <see cref="Flag"/>.</param>
        public NullableContextAttribute(byte flag)
        {
            // Stores the context-wide nullable flag given to this symbol.
            Flag = flag;
        }
    }

    /// <summary>
    /// Specifies the attributes on a symbol for the purposes of flow analysis.
    /// </summary>
    [AttributeUsage(
        AttributeTargets.Class | AttributeTargets.Property | AttributeTargets.Field | AttributeTargets.Event | AttributeTargets.Parameter | AttributeTargets.ReturnValue | AttributeTargets.GenericParameter,
        AllowMultiple = false, Inherited = false)]
    internal sealed class NullableAttribute : Attribute
    {
        /// <summary>
        /// Gets a read-only list of all the nullable flags for the attributed code.
        /// </summary>
        public byte[] NullableFlags { get; }

        /// <summary>
        /// Initializes the attribute with a single nullable flag value.
        /// </summary>
        /// <param name="flag">The nullable flag value to set as the value of <see cref="NullableFlags"/>, a single element of the new array.</param>
        public NullableAttribute(byte flag)
        {
            // A single flag is wrapped in a one-element array so readers always see NullableFlags
            // as an array.
            NullableFlags = new byte[] { flag };
        }

        /// <summary>
        /// Initializes the attribute with the passed array of nullable flag values.
        /// </summary>
        /// <param name="flags">The nullable flag values to set as the value of <see cref="NullableFlags"/>.</param>
        public NullableAttribute(byte[] flags)
        {
            // The array is stored as given, so later changes made to it through the caller's
            // reference show up here.
            NullableFlags = flags;
        }
    }
}
