/*
 * Declares internal copies of compiler-recognized attributes in their framework namespaces, so
 * features such as async method builders, interpolated string handlers, module initializers,
 * required members, nullable flow analysis and caller argument expressions compile on targets
 * whose base library lacks these attributes. The compiler matches them by full name, so their
 * namespaces and class names must stay exactly as written. ExcludeFromCodeCoverage keeps these
 * empty types out of coverage results.
 */
using System.Diagnostics.CodeAnalysis;

// ReSharper disable CheckNamespace

// On netstandard2.0 the runtime compiler attributes are not available; polyfill them
namespace System.Runtime.CompilerServices
{
    /// <summary>
    /// Names the builder type the compiler uses to build async methods that return the marked type,
    /// or the marked method itself.
    /// </summary>
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Interface | AttributeTargets.Enum | AttributeTargets.Struct | AttributeTargets.Delegate | AttributeTargets.Method, AllowMultiple = false, Inherited = false)]
    internal sealed class AsyncMethodBuilderAttribute : Attribute
    {
        public AsyncMethodBuilderAttribute(Type builderType)
        {
            BuilderType = builderType;
        }

        public Type BuilderType { get; }
    }

    /// <summary>
    /// Marks a type the compiler constructs from an interpolated string argument, appending each
    /// literal part and hole in turn.
    /// </summary>
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Struct, AllowMultiple = false, Inherited = false)]
    internal sealed class InterpolatedStringHandlerAttribute : Attribute
    {
        public InterpolatedStringHandlerAttribute()
        {
        }
    }

    /// <summary>
    /// The runtime calls a marked static method when the module loads, before any other code in it
    /// runs.
    /// </summary>
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Method, Inherited = false)]
    internal sealed class ModuleInitializerAttribute : Attribute
    {
        public ModuleInitializerAttribute()
        {
        }
    }

    /// <summary>
    /// The compiler emits this on types that declare required members; it is not meant to be
    /// applied by hand.
    /// </summary>
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Property | AttributeTargets.Field | AttributeTargets.Struct, AllowMultiple = false, Inherited = false)]
    internal sealed class RequiredMemberAttribute : Attribute
    {
        public RequiredMemberAttribute()
        {
        }
    }
}

// On netstandard2.0 the code analysis attributes are not available; polyfill them
namespace System.Diagnostics.CodeAnalysis
{
    /// <summary>
    /// Tells nullable analysis that a marked method never returns normally, as with a throw helper.
    /// </summary>
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Method, Inherited = false)]
    internal sealed class DoesNotReturnAttribute : Attribute
    {
        public DoesNotReturnAttribute()
        {
        }
    }

    /// <summary>
    /// Tells nullable analysis that the parameter may be null when the method returns ReturnValue.
    /// </summary>
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Parameter, Inherited = false)]
    internal sealed class MaybeNullWhenAttribute : Attribute
    {
        public MaybeNullWhenAttribute(bool returnValue)
        {
            ReturnValue = returnValue;
        }

        public bool ReturnValue { get; }
    }

    /// <summary>
    /// Tells nullable analysis that the parameter is not null when the method returns ReturnValue.
    /// </summary>
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Parameter, Inherited = false)]
    internal sealed class NotNullWhenAttribute : Attribute
    {
        public NotNullWhenAttribute(bool returnValue)
        {
            ReturnValue = returnValue;
        }

        public bool ReturnValue { get; }
    }

    /// <summary>
    /// Marks a constructor that sets every required member, so callers need no object initializer
    /// for them.
    /// </summary>
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Constructor, AllowMultiple = false, Inherited = false)]
    internal sealed class SetsRequiredMembersAttribute : Attribute
    {
        public SetsRequiredMembersAttribute()
        {
        }
    }

    /// <summary>
    /// Lets a reference to a struct's this or to a ref parameter escape the method, for example
    /// when a property returns a ref to a field.
    /// </summary>
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Method | AttributeTargets.Parameter | AttributeTargets.Property, AllowMultiple = false, Inherited = false)]
    internal sealed class UnscopedRefAttribute : Attribute
    {
        public UnscopedRefAttribute()
        {
        }
    }
}

namespace System.Runtime.CompilerServices
{
    /// <summary>
    /// Lets a parameter receive the source text of another argument (used by the argument checks).
    /// </summary>
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Parameter, AllowMultiple = false, Inherited = false)]
    internal sealed class CallerArgumentExpressionAttribute : Attribute
    {
        public CallerArgumentExpressionAttribute(string parameterName)
        {
            ParameterName = parameterName;
        }

        public string ParameterName { get; }
    }
}
