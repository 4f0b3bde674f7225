namespace System.Runtime.CompilerServices
{
#pragma warning disable
    /// <summary>
    /// Internal copy for targets whose framework does not supply this type; the compiler needs it
    /// for init accessors and records.
    /// </summary>
    internal static class IsExternalInit
    {
    }
}
