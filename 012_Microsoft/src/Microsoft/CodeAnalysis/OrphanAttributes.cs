namespace Microsoft.CodeAnalysis
{
    using System;
    using System.Diagnostics.CodeAnalysis;

    /// <summary>
    /// Specifies that the type is included only for language binding purposes.
    /// </summary>
    /// <devdoc>
    /// This type supports the .NET Compiler infrastructure and is not intended to be used
    /// directly from your code.
    /// </devdoc>
    [ExcludeFromCodeCoverage]
    [System.AttributeUsage(AttributeTargets.Class | AttributeTargets.Delegate | AttributeTargets.Enum | AttributeTargets.Struct | AttributeTargets.Interface, AllowMultiple = false, Inherited = false)]
    internal sealed class EmbeddedAttribute : Attribute
    {
        /// <summary>
        /// Initializes a new instance of the type.
        /// </summary>
        public EmbeddedAttribute()
        {
        }
    }
}

namespace System.Runtime.CompilerServices
{
    using System;
    using System.Diagnostics.CodeAnalysis;

    /// <summary>
    /// Indicates that a type is intended for language use only.
    /// </summary>
    /// <devdoc>
    /// This type supports the .NET Compiler infrastructure and is not intended to be used
    /// directly from your code.
    /// </devdoc>
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Struct, AllowMultiple = false, Inherited = false)]
    internal sealed class IsReadOnlyAttribute : Attribute
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="IsReadOnlyAttribute"/>.
        /// </summary>
        public IsReadOnlyAttribute()
        {
        }
    }

    /// <summary>
    /// Indicates valid C# ref safety rules. The <see cref="Version"/> identifies the particular ruleset.
    /// </summary>
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Module, AllowMultiple = false, Inherited = false)]
    internal sealed class RefSafetyRulesAttribute : Attribute
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="RefSafetyRulesAttribute"/> class.
        /// </summary>
        /// <param name="version">
        /// Version of the C# ref safety ruleset.
        /// </param>
        public RefSafetyRulesAttribute(int version)
            => this.Version = version;

        /// <summary>
        /// Gets the version of C# ruleset used.
        /// </summary>
        public int Version { get; }
    }
}
