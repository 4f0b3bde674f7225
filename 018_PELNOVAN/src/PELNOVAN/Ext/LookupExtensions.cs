using System.Linq;
using JetBrains.Annotations;
using static PELNOVAN.Ext.Prelude;
using static PELNOVAN.Ext.Option;

// ReSharper disable once CheckNamespace
namespace PELNOVAN.Ext
{
    /// <summary>
    /// Extensions for <see cref="ILookup{TKey,TElement}"/>
    /// </summary>
    [PublicAPI]
    public static class LookupExtensions
    {
        /// <summary>
        /// Return an Option of the value of the lookup at a provided key.
        /// Option contains the value of the key if present in the lookup, otherwise None.
        /// </summary>
        /// <param name="source">the lookup to get an item out of</param>
        /// <param name="key">the key to search for, which can contain a null value</param>
        public static Option<System.Collections.Generic.IEnumerable<V>> Get<K, V>(this ILookup<K, V> source, K key)
        {
            // Contains is checked first because the lookup indexer returns an empty sequence for a
            // missing key, which would hide absence.
            if (!source.Contains(key)) return None;
            return Some(source[key]);
        }

        /// <summary>
        /// Return a transformed <see cref="ILookup{TKey,TValue}"/> according to the prescribed transform functions.
        /// </summary>
        /// <param name="source">the lookup to transform</param>
        /// <param name="key">the transform to apply to each key in source</param>
        /// <param name="value">the transform to apply to each value in source</param>
        /// <typeparam name="Ka">type of the input keys</typeparam>
        /// <typeparam name="Kb">type of keys in the produced lookup</typeparam>
        /// <typeparam name="Va">type of values in the input lookup</typeparam>
        /// <typeparam name="Vb">type of values in the result lookup</typeparam>
        public static ILookup<Kb, Vb> Map<Ka, Kb, Va, Vb>(this ILookup<Ka, Va> source, System.Func<Ka, Kb> key, System.Func<Va, Vb> value)
        {
            Guard.Null(source);
            // Flattens each group into pairs and regroups them, so old keys that map to the same
            // new key merge into one group.
            return source.SelectMany(
                Identity,
                (g, v) => (key(g.Key), value(v))
            ).ToLookup(k => k.Item1, v => v.Item2);
        }
    }
}
