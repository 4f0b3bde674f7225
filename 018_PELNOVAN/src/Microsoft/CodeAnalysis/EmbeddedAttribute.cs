/*
 * Internal, sealed attribute with no members; the C# compiler looks it up by this exact name.
 */
namespace Microsoft.CodeAnalysis
{
#pragma warning disable
    internal sealed class EmbeddedAttribute : System.Attribute
    {
    }
}
