/*
 * Local definition of the attribute the C# compiler places on types and methods to give a default
 * nullability for the members inside them; the compiler finds it by its full name.
 */
namespace System.Runtime.CompilerServices
{
    [AttributeUsage(AttributeTargets.Class
                    | AttributeTargets.Delegate
                    | AttributeTargets.Interface
                    | AttributeTargets.Method
                    | AttributeTargets.Struct,
                    AllowMultiple = false,
                    Inherited = false)]
#pragma warning disable S101 // Types should be named in PascalCase - Renaming this will break a lot of things, because the compiler thinks this type is specifically named.
    internal sealed class NullableContextAttribute : Attribute
#pragma warning restore S101 // Types should be named in PascalCase
    {
        /// <summary>
        /// Holds one byte for the whole scope; members whose nullability differs carry their own
        /// NullableAttribute instead.
        /// </summary>
        public NullableContextAttribute(byte a) => Flag = a;

        public readonly byte Flag;
    }
}
