/*
 * Local definition of the module-level attribute in which the C# compiler records the version of
 * the ref safety rules in use.
 */
namespace System.Runtime.CompilerServices
{
#pragma warning disable
    [AttributeUsage(AttributeTargets.Module, AllowMultiple = false, Inherited = false)]
    internal sealed class RefSafetyRulesAttribute : Attribute
    {
        public RefSafetyRulesAttribute(int a)
        {
            Version = a;
        }

        public readonly int Version;
    }
}
