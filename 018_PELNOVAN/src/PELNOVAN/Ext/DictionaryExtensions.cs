using System.Collections.Generic;
using System.Linq;
using JetBrains.Annotations;

// ReSharper disable once CheckNamespace
namespace PELNOVAN.Ext
{
    /// <summary>
    /// Extensions/Impls for <see cref="IEnumerable{T}"/> and <see cref="IReadOnlyDictionary{TKey,TValue}"/>
    /// </summary>
    [PublicAPI]
    public static class DictionaryExtensions
    {
        /// <summary>
        /// Return an Option of the value of the dictionary at a provided key.
        /// Option contains the value of the key if present in the dictionary, otherwise None.
        /// </summary>
        /// <param name="source">the dictionary to get an item out of</param>
        /// <param name="key">the key to search for, which can contain a null value</param>
        public static Option<V> Get<K, V>(this IDictionary<K, V> source, K key)
        {
            // Null keys return None instead of reaching TryGetValue, which throws on null for
            // Dictionary.
            if (key is null) return Prelude.None;
            // A null dictionary is also treated as absent rather than throwing.
            if (source is null || !source.TryGetValue(key, out var v)) return Prelude.None;
            return Prelude.Some(v);
        }

        /// <summary>
        /// Return an Option of the value of the dictionary at a provided key.
        /// Option contains the value of the key if present in the dictionary, otherwise None.
        /// </summary>
        /// <param name="source">the dictionary to get an item out of</param>
        /// <param name="key">the key to search for, which can contain a null value</param>
        public static Option<V> Get<K, V>(this IReadOnlyDictionary<K, V> source, K key)
        {
            if (key is null) return Prelude.None;
            if (source is null || !source.TryGetValue(key, out var v)) return Prelude.None;
            return Prelude.Some(v);
        }

        /// <summary>
        /// Return an Option of the value of the dictionary at a provided key.
        /// Option contains the value of the key if present in the dictionary, otherwise None.
        /// </summary>
        /// <param name="source">the dictionary to get an item out of</param>
        /// <param name="key">the key to search for, which can contain a null value</param>
        public static Option<V> Get<K, V>(this Dictionary<K, V> source, K key) => Get((IReadOnlyDictionary<K, V>)source, key);

        /// <summary>
        /// Return a transformed <see cref="IReadOnlyDictionary{TKey,TValue}"/> according to the prescribed transform functions.
        /// </summary>
        /// <param name="source">the dictionary to transform</param>
        /// <param name="key">the transform to apply to each key in source</param>
        /// <param name="value">the transform to apply to each value in source</param>
        /// <typeparam name="Ka">type of the input keys</typeparam>
        /// <typeparam name="Kb">type of keys in the produced dictionary</typeparam>
        /// <typeparam name="Va">type of values in the input dictionary</typeparam>
        /// <typeparam name="Vb">type of values in the result be produced</typeparam>
        public static Dictionary<Kb, Vb> Map<Ka, Kb, Va, Vb>(this IDictionary<Ka, Va> source, System.Func<Ka, Kb> key, System.Func<Va, Vb> value)
        {
            // Rejects a null source up front; Count is read right after to presize the result.
            Prelude.Guard.Null(source);
            // Add throws ArgumentException if two source keys map to the same new key, so the key
            // transform must stay distinct per key.
            return source.Aggregate(
                new Dictionary<Kb, Vb>(source.Count),
                (d, p) => d.Tap(a => a.Add(key(p.Key), value(p.Value)))
            );
        }

        /// <summary>
        /// Return a transformed <see cref="IReadOnlyDictionary{TKey,TValue}"/> according to the prescribed transform functions.
        /// </summary>
        /// <param name="source">the dictionary to transform</param>
        /// <param name="key">the transform to apply to each key in source</param>
        /// <param name="value">the transform to apply to each value in source</param>
        /// <typeparam name="Ka">type of the input keys</typeparam>
        /// <typeparam name="Kb">type of keys in the produced dictionary</typeparam>
        /// <typeparam name="Va">type of values in the input dictionary</typeparam>
        /// <typeparam name="Vb">type of values in the result be produced</typeparam>
        public static Dictionary<Kb, Vb> Map<Ka, Kb, Va, Vb>(this IReadOnlyDictionary<Ka, Va> source, System.Func<Ka, Kb> key, System.Func<Va, Vb> value)
        {
            // Same rule as above: key collisions after the key transform throw on Add.
            Prelude.Guard.Null(source);
            return source.Aggregate(
                new Dictionary<Kb, Vb>(source.Count),
                (d, p) => d.Tap(a => a.Add(key(p.Key), value(p.Value)))
            );
        }

        /// <summary>
        /// Return a transformed <see cref="IReadOnlyDictionary{TKey,TValue}"/> according to the prescribed transform functions.
        /// </summary>
        /// <param name="source">the dictionary to transform</param>
        /// <param name="key">the transform to apply to each key in source</param>
        /// <param name="value">the transform to apply to each value in source</param>
        /// <typeparam name="Ka">type of the input keys</typeparam>
        /// <typeparam name="Kb">type of keys in the produced dictionary</typeparam>
        /// <typeparam name="Va">type of values in the input dictionary</typeparam>
        /// <typeparam name="Vb">type of values in the result be produced</typeparam>
        public static Dictionary<Kb, Vb> Map<Ka, Kb, Va, Vb>(this Dictionary<Ka, Va> source, System.Func<Ka, Kb> key, System.Func<Va, Vb> value) =>
            Map((IReadOnlyDictionary<Ka, Va>)source, key, value);

        public static IDictionary<K, V> Extend<K, V>(this IDictionary<K, V> self, IEnumerable<KeyValuePair<K, V>> source)
        {
            // Indexer assignment overwrites, so duplicate keys in the source keep the last value
            // rather than throwing.
            foreach (var (k, v) in source)
                self[k] = v;
            return self;
        }

        public static IDictionary<K, V> Extend<K, V>(this IDictionary<K, V> self, IEnumerable<(K, V)> source)
        {
            // Later pairs with an existing key replace the earlier value.
            foreach (var (k, v) in source)
                self[k] = v;
            return self;
        }
    }
}
