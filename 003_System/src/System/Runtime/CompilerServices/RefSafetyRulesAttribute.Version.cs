namespace System.Runtime.CompilerServices
{
    internal sealed partial class RefSafetyRulesAttribute
    {
        /// <summary>
        /// The C# version whose ref escape analysis rules apply to this module
        /// </summary>
        public int Version { get; }
    }
}
