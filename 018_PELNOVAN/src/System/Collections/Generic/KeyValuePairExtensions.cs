namespace System.Collections.Generic
{
#pragma warning disable
    /// <summary>
    /// Internal copy for targets whose framework has no KeyValuePair.Deconstruct, so that
    /// foreach (var (k, v) in dictionary) compiles.
    /// </summary>
    internal static class KeyValuePairExtensions
    {
        public static void Deconstruct<K, V>(this KeyValuePair<K, V> pair, out K key, out V value)
        {
            key = pair.Key;
            value = pair.Value;
        }
    }
}
