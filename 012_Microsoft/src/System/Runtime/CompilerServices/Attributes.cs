/*
 * Declares attribute types that the C# compiler recognizes by their full names, so that features
 * such as async method builders, interpolated string handlers, module initializers, required
 * members and nullable flow annotations compile against them. None of them has behaviour:
 * constructors only store their arguments. Each is internal and sealed, allows one use per target,
 * is not inherited, and is excluded from code coverage.
 */
using System.Diagnostics.CodeAnalysis;

namespace System.Runtime.CompilerServices
{
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Method | AttributeTargets.Struct | AttributeTargets.Enum | AttributeTargets.Delegate | AttributeTargets.Interface, AllowMultiple = false, Inherited = false)]
    internal sealed class AsyncMethodBuilderAttribute : Attribute
    {
        /// <summary>
        /// The compiler uses BuilderType to build the task-like return type of an async method or
        /// type marked with this attribute.
        /// </summary>
        public AsyncMethodBuilderAttribute(Type builderType)
        {
            BuilderType = builderType;
        }

        public Type BuilderType { get; }
    }

    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Struct, AllowMultiple = false, Inherited = false)]
    internal sealed class InterpolatedStringHandlerAttribute : Attribute
    {
        public InterpolatedStringHandlerAttribute()
        {
        }
    }

    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Method, AllowMultiple = false, Inherited = false)]
    internal sealed class ModuleInitializerAttribute : Attribute
    {
        /// <summary>
        /// A method marked with this attribute must be static, parameterless and return void, and
        /// it runs when the module first loads.
        /// </summary>
        public ModuleInitializerAttribute()
        {
        }
    }

    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field | AttributeTargets.Class | AttributeTargets.Struct, AllowMultiple = false, Inherited = false)]
    internal sealed class RequiredMemberAttribute : Attribute
    {
        public RequiredMemberAttribute()
        {
        }
    }
}

namespace System.Diagnostics.CodeAnalysis
{
    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Method, AllowMultiple = false, Inherited = false)]
    internal sealed class DoesNotReturnAttribute : Attribute
    {
        public DoesNotReturnAttribute()
        {
        }
    }

    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Parameter, AllowMultiple = false, Inherited = false)]
    internal sealed class MaybeNullWhenAttribute : Attribute
    {
        /// <summary>
        /// The parameter may be null after the call when the method returns ReturnValue.
        /// </summary>
        public MaybeNullWhenAttribute(bool returnValue)
            => ReturnValue = returnValue;

        public bool ReturnValue { get; }
    }

    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Parameter, AllowMultiple = false, Inherited = false)]
    internal sealed class NotNullWhenAttribute : Attribute
    {
        /// <summary>
        /// The parameter is non-null after the call when the method returns ReturnValue.
        /// </summary>
        public NotNullWhenAttribute(bool returnValue)
            => ReturnValue = returnValue;

        public bool ReturnValue { get; }
    }

    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Constructor, AllowMultiple = false, Inherited = false)]
    internal sealed class SetsRequiredMembersAttribute : Attribute
    {
        /// <summary>
        /// Tells the compiler that the constructor sets every required member, so callers need no
        /// object initializer for them.
        /// </summary>
        public SetsRequiredMembersAttribute()
        {
        }
    }

    [ExcludeFromCodeCoverage]
    [AttributeUsage(AttributeTargets.Method | AttributeTargets.Property | AttributeTargets.Parameter, AllowMultiple = false, Inherited = false)]
    internal sealed class UnscopedRefAttribute : Attribute
    {
        public UnscopedRefAttribute()
        {
        }
    }
}
