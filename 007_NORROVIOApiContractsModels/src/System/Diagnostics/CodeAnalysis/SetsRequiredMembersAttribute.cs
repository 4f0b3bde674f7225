namespace System.Diagnostics.CodeAnalysis
{
    /// <summary>
    /// Defined locally because .NET Framework 4.8 lacks it; the constructor sets all required members.
    /// </summary>
    [AttributeUsage(AttributeTargets.Constructor, AllowMultiple = false, Inherited = false)]
    internal sealed class SetsRequiredMembersAttribute : Attribute
    {
    }
}
