namespace System.Runtime.CompilerServices
{
    /// <summary>
    /// The attribute used to associate an async method with a task-like builder type.
    /// When applied to an async method, it instructs the compiler to use a specific builder type
    /// to build the task-like object returned by the async method.
    /// </summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Struct | AttributeTargets.Interface |
        AttributeTargets.Enum | AttributeTargets.Delegate | AttributeTargets.Method, Inherited = false)]
    [System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage]
    internal sealed class AsyncMethodBuilderAttribute : Attribute
    {
        /// <summary>
        /// Initializes the System.Runtime.CompilerServices.AsyncMethodBuilderAttribute.
        /// </summary>
        /// <param name="builderType">The System.Type of the associated builder.</param>
        public AsyncMethodBuilderAttribute(Type builderType)
        {
            // Stored as given; no check is made on the builder type.
            BuilderType = builderType;
        }
        /// <summary>
        /// Gets the <see cref="Type"/> of the associated builder.
        /// </summary>
        public Type BuilderType { get; }
    }
}
