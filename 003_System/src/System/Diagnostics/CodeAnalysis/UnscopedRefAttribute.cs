namespace System.Diagnostics.CodeAnalysis
{
    /// <summary>
    /// Used to indicate a byref escapes and is not scoped.
    /// </summary>
    /// <remarks>
    /// <para>
    /// There are several cases where the C# compiler treats a <see langword="ref"/> as implicitly
    /// <see langword="scoped"/> - where the compiler does not allow the <see langword="ref"/> to escape the method.
    /// For example:
    /// <code>
    /// public ref int M()
    /// {
    ///     int i = 0;
    ///     // CS8168: Cannot return local 'i' by reference because it is not a ref local
    ///     return ref i;
    /// }
    /// </code>
    /// </para>
    /// <para>
    /// There are several cases where C# allows the <see langword="ref"/> to escape
    /// but the <see langword="ref"/> is not represented in metadata correctly:
    /// </para>
    /// <list type="number">
    /// <item><description>
    /// Local functions.
    /// </description></item>
    /// <item><description>
    /// Lambdas.
    /// </description></item>
    /// <item><description>
    /// Instance methods where the containing type is a <see langword="ref struct"/>.
    /// </description></item>
    /// </list>
    /// <para>
    /// When C# consumes a method marked with an attribute that this attribute binds to,
    /// the compiler will respect the API contract specified by the attribute and allow
    /// <see langword="ref"/>s to escape from the calls to such methods.
    /// </para>
    /// <para>
    /// If this attribute is placed on a parameter, it indicates that the input
    /// parameter does not have to be scoped.
    /// </para>
    /// <para>
    /// If this attribute is placed on a method, it indicates that the return value
    /// is not scoped.
    /// </para>
    /// <para>
    /// Note that the default lifetime used by the C# compiler may permit an <see langword="out"/>
    /// parameter to be returned by <see langword="ref"/>. As a result, it will trigger error
    /// <code>CS8166: Cannot return a parameter by reference because it is not a ref parameter</code>
    /// This error is produced because the compiler cannot assume the value returned
    /// by <see langword="ref"/> can point to anything <paramref name="value"/> references directly or
    /// indirectly. The <see cref="UnscopedRefAttribute"/> attribute should be used to appropriately
    /// annotate APIs to address this.
    /// </para>
    /// <para>
    /// For more information about safe references in C#, see <see href="https://github.com/dotnet/csharplang/blob/main/proposals/low-level-struct-improvements.md#scoped-ref"/>.
    /// </para>
    /// <para>
    /// For more information about safe references in .NET, see <see href="https://github.com/dotnet/csharplang/blob/main/proposals/csharp-11.0/low-level-struct-improvements.md"/>.
    /// </para>
    /// </remarks>
    [AttributeUsage(AttributeTargets.Method | AttributeTargets.Parameter | AttributeTargets.Property, AllowMultiple = false, Inherited = false)]
    [ExcludeFromCodeCoverage]
    internal sealed class UnscopedRefAttribute : Attribute
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="UnscopedRefAttribute"/> class.
        /// </summary>
        public UnscopedRefAttribute()
        {
        }
    }
}
