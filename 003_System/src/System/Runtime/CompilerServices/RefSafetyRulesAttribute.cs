namespace System.Runtime.CompilerServices
{
    /// <summary>
    /// Informs the compiler that C# ref escape analysis rules from a particular version should be applied to this code
    /// </summary>
    [AttributeUsage(AttributeTargets.Module, Inherited = false, AllowMultiple = false)]
    internal sealed partial class RefSafetyRulesAttribute : Attribute
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="RefSafetyRulesAttribute"/> class
        /// </summary>
        /// <param name="version">The C# version for which ref escape analysis rules should be applied</param>
        public RefSafetyRulesAttribute(int version)
        {
            // Holds the ref escape rules version the compiler should apply to this module.
            Version = version;
        }
    }
}
