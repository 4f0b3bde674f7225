/*
 * Caches, per delegate type, the signature of its Invoke method: return type, parameters and
 * parameter types. Instances are created only through Get, which keeps one per type in a static
 * ConcurrentDictionary so later lookups reuse it.
 */
using System;
using System.Collections.Concurrent;
using System.Reflection;

namespace PELNOVAN.Tools.Reflection
{
    public class DelegateInfo
    {
        private static readonly ConcurrentDictionary<Type, DelegateInfo> DelegateInfos = new();

        private DelegateInfo(Type delegateType)
        {
            // IsSubclassOf is strict, so Delegate itself is rejected while a declared delegate
            // type such as Action<int> passes.
            if (!delegateType.IsSubclassOf(typeof(Delegate)))
                throw new ArgumentException($"Type [{delegateType}] is not a valid delegate type.", nameof(delegateType));

            DelegateType = delegateType;
            // A delegate's signature is that of its Invoke method, which is looked up by name.
            Method = delegateType.GetMethod(nameof(Action.Invoke));
            ReturnType = Method.ReturnType;
            Parameters = Method.GetParameters();
            ParameterTypes = Array.ConvertAll(Parameters, p => p.ParameterType);
        }

        public Type DelegateType { get; }
        public MethodInfo Method { get; }
        public Type ReturnType { get; }
        public ParameterInfo[] Parameters { get; }
        public Type[] ParameterTypes { get; }

        public static DelegateInfo Get<T>() where T : Delegate => Get(typeof(T));

        /// <summary>
        /// Under contention GetOrAdd may run the factory more than once but keeps one instance per
        /// type; a type rejected by the constructor throws, and nothing is stored for it.
        /// </summary>
        public static DelegateInfo Get(Type delegateType) =>
            DelegateInfos.GetOrAdd(delegateType, t => new DelegateInfo(t));
    }
}
