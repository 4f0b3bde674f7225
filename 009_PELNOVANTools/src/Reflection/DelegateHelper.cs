/*
 * Builds compiled delegates that read or write fields and call constructors, using expression
 * trees instead of repeated reflection calls. The field helpers find the field by name on TOwner,
 * require its type to equal TField exactly, and compile a getter or setter; the static variants
 * use a null target. CreateConstructorDelegate reads the delegate's signature through
 * DelegateInfo, finds a constructor with exactly those parameter types and compiles a lambda that
 * calls it. If a member is missing, the exception names the field or lists the available
 * constructors.
 */
using System;
using System.Linq;
using System.Linq.Expressions;
using System.Reflection;
using PELNOVAN.Tools.Extensions;

namespace PELNOVAN.Tools.Reflection
{
    public static class DelegateHelper
    {
        /// <summary>
        /// FlattenHierarchy adds public and protected static fields declared on base classes of
        /// TOwner, and IgnoreCase makes the name lookup case-insensitive, so 'count' finds 'Count'.
        /// </summary>
        private const BindingFlags StaticBindingFlags = BindingFlags.Static | BindingFlags.Public |
                                                        BindingFlags.NonPublic | BindingFlags.IgnoreCase |
                                                        BindingFlags.ExactBinding | BindingFlags.FlattenHierarchy;

        private const BindingFlags DefaultBindingFlags =
            BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.IgnoreCase | BindingFlags.ExactBinding;

        /// <summary>
        /// Inherited public and protected instance fields are found, but private fields declared on
        /// a base class of TOwner are not.
        /// </summary>
        private const BindingFlags InstanceBindingFlags = BindingFlags.Instance | BindingFlags.Public |
                                                          BindingFlags.NonPublic | BindingFlags.IgnoreCase |
                                                          BindingFlags.ExactBinding;

        public static Func<TOwner, TField> CreateGetFieldDelegate<TOwner, TField>(string fieldName)
            where TOwner : class
        {
            var parameterExpression = Expression.Parameter(typeof(TOwner));
            var fieldInfo = GetFieldInfo<TOwner, TField>(fieldName, InstanceBindingFlags);

            // Builds owner => owner.field; compilation happens on every call of this method, not
            // on every call of the returned delegate.
            return Expression.Lambda<Func<TOwner, TField>>(Expression.Field(parameterExpression, fieldInfo), parameterExpression).Compile();
        }

        public static Func<TField> CreateGetStaticFieldDelegate<TOwner, TField>(string fieldName)
            where TOwner : class
        {
            var fieldInfo = GetFieldInfo<TOwner, TField>(fieldName, StaticBindingFlags);
            // A null instance expression makes Expression.Field access a static field, so the
            // lambda takes no parameters.
            return Expression.Lambda<Func<TField>>(Expression.Field(null, fieldInfo)).Compile();
        }

        public static Action<TOwner, TField> CreateSetFieldDelegate<TOwner, TField>(string fieldName)
            where TOwner : class
        {
            var parameterExpression = Expression.Parameter(typeof(TOwner));
            var fieldInfo = GetFieldInfo<TOwner, TField>(fieldName, InstanceBindingFlags);
            var expression = Expression.Field(parameterExpression, fieldInfo);
            var parameter = Expression.Parameter(typeof(TField));
            // Compiles (owner, value) => owner.field = value; the order of the lambda's parameters
            // fixes the delegate's argument order.
            return Expression.Lambda<Action<TOwner, TField>>(Expression.Assign(expression, parameter), parameterExpression, parameter).Compile();
        }

        public static Action<TField> CreateSetStaticFieldDelegate<TOwner, TField>(string fieldName)
            where TOwner : class
        {
            var fieldInfo = GetFieldInfo<TOwner, TField>(fieldName, StaticBindingFlags);
            var fieldExpression = Expression.Field(null, fieldInfo);
            var parameter = Expression.Parameter(typeof(TField));
            return Expression.Lambda<Action<TField>>(Expression.Assign(fieldExpression, parameter), parameter)
                .Compile();
        }

        public static TDelegate CreateConstructorDelegate<TDelegate>(Type returnType = null)
            where TDelegate : Delegate
        {
            var delegateInfo = DelegateInfo.Get<TDelegate>();
            // An explicit returnType can name a class derived from the delegate's return type,
            // e.g. building a Foo through a Func<object>.
            returnType ??= delegateInfo.ReturnType;

            if (returnType.IsValueType)
                throw new InvalidOperationException($"Return type [{returnType}] is a value type which is not supported.");

            // The delegate's parameter types must match exactly and in order, non-public
            // constructors included; e.g. Func<string, int, Foo> only finds Foo(string, int).
            var constructorInfo = returnType.GetConstructor(InstanceBindingFlags, null, delegateInfo.ParameterTypes, null);

            if (constructorInfo is null) throw GetMissingContructorException(returnType, delegateInfo.Parameters);

            // One parameter expression is created per delegate parameter and serves both as a
            // lambda parameter and as a constructor argument, so arguments pass straight through
            // in order.
            var parameterExpressions = Array.ConvertAll(delegateInfo.ParameterTypes, Expression.Parameter);
            return Expression.Lambda<TDelegate>(Expression.New(constructorInfo, parameterExpressions), parameterExpressions).Compile();
        }

        private static FieldInfo GetFieldInfo<TOwner, TField>(string fieldName, BindingFlags bindingFlags)
        {
            var fieldInfo = typeof(TOwner).GetField(fieldName, bindingFlags);
            if (fieldInfo is null) throw new MissingFieldException(typeof(TOwner).FullName, fieldName);

            // The field type must equal TField exactly; a List<int> field requested as IList<int>
            // is rejected.
            if (fieldInfo.FieldType != typeof(TField))
                throw new InvalidOperationException($"Type [{typeof(TField)}] does not match field [{fieldInfo}].");

            return fieldInfo;
        }

        private static Exception GetMissingContructorException(Type type, ParameterInfo[] parameterInfos)
        {
            Exception ex;
            // Abstract types get their own message instead of the list of overloads.
            if (type?.IsAbstract == true)
            {
                ex = new InvalidOperationException($"Type [{type}] cannot be constructed because it is an abstract type.");
            }
            else
            {
                ex = GetMissingConstructorException(type, parameterInfos);
            }

            return ex;
        }

        private static MissingMethodException GetMissingConstructorException(Type type, ParameterInfo[] parameterInfos)
        {
            // Lists every instance constructor, numbered from 1 and one per line, so the message
            // shows which signatures exist.
            var existingConstructors = type
                .GetConstructors(InstanceBindingFlags)
                .Select((c, i) => $"{i + 1}. {type.Name}({GetJoinedParametersString(c.GetParameters())})")
                .Join(Environment.NewLine);

            return new MissingMethodException($"Constructor overload {type.Name}({GetJoinedParametersString(parameterInfos)}) does not exist. Available overloads:{Environment.NewLine}{existingConstructors}");
        }

        private static string GetJoinedParametersString(System.Collections.Generic.IEnumerable<ParameterInfo> parameters)
        {
            // Each ParameterInfo is rendered by its ToString, which gives the parameter type
            // followed by its name.
            return string.Join(", ", parameters);
        }
    }
}
