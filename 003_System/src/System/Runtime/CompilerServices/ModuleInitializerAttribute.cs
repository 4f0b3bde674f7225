namespace System.Runtime.CompilerServices
{
    /// <summary>
    /// Used to indicate to the compiler that a method should be called
    /// in its containing module's initializer.
    /// </summary>
    /// <remarks>
    /// <para>
    /// When one or more valid methods with this attribute are found in a compilation,
    /// the compiler will emit a module initializer which calls each of the attributed methods.
    /// </para>
    /// <para>
    /// A method is eligible to be attributed with <see cref="ModuleInitializerAttribute"/> when
    /// <list type="number">
    /// <item><description>It is a static, ordinary method declared directly in a type.</description></item>
    /// <item><description>It is parameterless and returns void</description></item>
    /// <item><description>It is not a generic method</description></item>
    /// <item><description>It is accessible from the global namespace; that is, it must be public or internal,
    /// and all containing types must be public or internal.</description></item>
    /// <item><description>It is not declared in a generic type.</description></item>
    /// </list>
    /// </para>
    /// <para>
    /// The specified order for module initializers is as follows:
    /// <list type="number">
    /// <item><description>The static constructor of a base type is called before the static constructor of a derived type.</description></item>
    /// <item><description>When multiple module initializers are defined within a single type, the initializers are called
    /// in declaration order.</description></item>
    /// </list>
    /// </para>
    /// <para>
    /// <see cref="ModuleInitializerAttribute"/> pertains only to the containing module of the method.
    /// It does not guarantee any ordering across multiple modules.
    /// </para>
    /// <para>
    /// <see cref="ModuleInitializerAttribute"/> has no effect on .NET Framework.
    /// </para>
    /// </remarks>
    [AttributeUsage(AttributeTargets.Method, Inherited = false)]
    [System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage]
    internal sealed class ModuleInitializerAttribute : Attribute
    {
        /// <summary>
        /// Initializes the attribute.
        /// </summary>
        public ModuleInitializerAttribute()
        {
        }
    }
}
