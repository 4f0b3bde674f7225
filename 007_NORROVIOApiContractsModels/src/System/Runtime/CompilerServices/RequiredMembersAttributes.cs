namespace System.Runtime.CompilerServices
{
    /// <summary>
    /// Defined locally because .NET Framework 4.8 lacks it; the compiler needs it for init accessors.
    /// </summary>
    internal static class IsExternalInit
    {
    }

    /// <summary>
    /// Defined locally because .NET Framework 4.8 lacks it; the compiler puts it on required members.
    /// </summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Struct | AttributeTargets.Field | AttributeTargets.Property, AllowMultiple = false, Inherited = false)]
    internal sealed class RequiredMemberAttribute : Attribute
    {
    }

    /// <summary>
    /// Defined locally because .NET Framework 4.8 lacks it; marks constructors that older compilers must not call.
    /// </summary>
    [AttributeUsage(AttributeTargets.All, AllowMultiple = true, Inherited = false)]
    internal sealed class CompilerFeatureRequiredAttribute : Attribute
    {
        public CompilerFeatureRequiredAttribute(string featureName)
        {
            FeatureName = featureName;
        }

        public string FeatureName { get; }

        public bool IsOptional { get; init; }
    }
}
