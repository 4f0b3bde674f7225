namespace PELNOVAN.Tools.Extensions
{
    using System.Collections.Generic;
    using System.ComponentModel;

    /// <summary>Stellt Extensions für <see cref="KeyValuePair{TKey,TValue}" /> zur Verfügung.</summary>
    public static class KeyValuePairExtensions
    {
        /// <summary> Dekomposition einer <see cref="KeyValuePair{TKey,TValue}" />.</summary>
        /// <remarks>Diese Methode dient nicht der direkten Nutzung.</remarks>
        [EditorBrowsable (EditorBrowsableState.Never)]
        public static void Deconstruct<TKey, TValue> (this KeyValuePair<TKey, TValue> keyValuePair, out TKey key, out TValue value)
        {
            // Enables tuple-style deconstruction such as foreach (var (key, value) in dictionary).
            key = keyValuePair.Key;
            value = keyValuePair.Value;
        }
    }
}
