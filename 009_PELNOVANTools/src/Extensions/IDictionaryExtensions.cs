namespace PELNOVAN.Tools.Extensions
{
    using System;
    using System.Collections.Generic;

    /// <summary>Definiert die erweiterte Funktionalität für Dictionary's.</summary>
    public static class IDictionaryExtensions
    {
        /// <summary>Versucht ein Element zum Dictionary hinzuzufügen, wenn der Key nicht bereits vorhanden ist und gibt im Fehlerfall <c>false</c> zurück.</summary>
        /// <returns>Gibt <c>true</c> wenn das Element erfolgreich hinzugefügt wurde. Gibt im Fehlerfall <c>false</c> zurück.</returns>
        public static bool AddIfNotContainsKey<TKey, TValue> (this IDictionary<TKey, TValue> dictionary, TKey key, TValue value)
        {
            // Only the dictionary is checked for null; a null key is passed on to the dictionary,
            // which decides whether to throw.
            _ = dictionary.Check4ArgumentNull ();
            // ContainsKey is checked before Add because Add throws on a duplicate key; here a
            // duplicate gives false and the existing value stays.
            if (dictionary.ContainsKey (key))
                return false;

            dictionary.Add (key, value);
            return true;
        }

        /// <summary>Gibt den Value des Dictionary-Eintrages zurück oder den default Wert wenn der Key kein Eintrag im Dictionary gefunden wurde.</summary>
        public static TValue? GetValueOrDefault<TKey, TValue> (this IDictionary<TKey, TValue> dictionary, TKey key) => dictionary.GetValueOrDefault (key, out _);

        /// <summary>Gibt <c>found = true</c> und den Value des Dictionary-Eintrages zurück oder <c>found = false</c> und den default Wert wenn der Key kein Eintrag im Dictionary gefunden wurde.</summary>
        public static TValue? GetValueOrDefault<TKey, TValue> (this IDictionary<TKey, TValue> dictionary, TKey key, out bool found) =>
            dictionary.GetValueOrDefault (key, out found, _ => default);

        /// <summary>Gibt den Value des Dictionary-Eintrages zurück oder den übergebenen default Wert wenn der Key kein Eintrag im Dictionary gefunden wurde.</summary>
        public static TValue? GetValueOrDefault<TKey, TValue> (this IDictionary<TKey, TValue> dictionary, TKey key, TValue? defaultValue) => dictionary.GetValueOrDefault (key, _ => defaultValue);

        /// <summary>Gibt <c>found = true</c> und den Value des Dictionary-Eintrages zurück oder <c>found = false</c> und den übergebenen default Wert wenn der Key kein Eintrag im Dictionary gefunden wurde.</summary>
        public static TValue? GetValueOrDefault<TKey, TValue> (this IDictionary<TKey, TValue> dictionary, TKey key, out bool found, TValue? defaultValue) =>
            dictionary.GetValueOrDefault (key, out found, _ => defaultValue);

        /// <summary>Gibt den Value des Dictionary-Eintrages zurück oder den vom getDefaultValue Funktion generierten Wert wenn der Key kein Eintrag im Dictionary gefunden wurde.</summary>
        public static TValue? GetValueOrDefault<TKey, TValue> (this IDictionary<TKey, TValue> dictionary, TKey key, Func<TKey, TValue> getDefaultValue) => dictionary.GetValueOrDefault (key, out _, getDefaultValue);

        /// <summary>Gibt <c>found = true</c> und den Value des Dictionary-Eintrages zurück oder <c>found = false</c> und den vom getDefaultValue Funktion generierten Wert wenn der Key kein Eintrag im Dictionary gefunden wurde.</summary>
        public static TValue? GetValueOrDefault<TKey, TValue> (this IDictionary<TKey, TValue> dictionary, TKey key, out bool found, Func<TKey, TValue> getDefaultValue)
        {
            // found is set before the lookup so it is false on every path that does not hit, as an
            // out parameter requires.
            found = false;
            if (dictionary.TryGetValue (key, out var value))
            {
                found = true;
                return value;
            }

            // The factory runs only on a miss and its result is never stored, so a lookup never
            // changes the dictionary.
            return getDefaultValue (key);
        }

        /// <summary>Gibt den Wert für den <paramref name="key"/> zurück wenn dieser vorhanden ist. Wenn <paramref name="key"/> nicht gefunden kann wird der Wert <paramref name="addValue"/> dem Dictionary hinzugefügt.</summary>
        public static TValue? GetOrAdd<TKey, TValue> (this IDictionary<TKey, TValue> dictionary, TKey key, TValue? addValue) => dictionary.GetOrAdd (key, _ => addValue);

        /// <summary>Gibt den Wert für den <paramref name="key"/> zurück wenn dieser vorhanden ist. Wenn <paramref name="key"/> nicht gefunden kann wird der Wert der Methode <paramref name="valueFactory"/> für Schlüssel dem Dictionary hinzugefügt.</summary>
        public static TValue? GetOrAdd<TKey, TValue> (this IDictionary<TKey, TValue> dictionary, TKey key, Func<TKey, TValue> valueFactory)
        {
            // Null is checked before the lookup so a null dictionary fails with
            // ArgumentNullException naming the parameter.
            _ = dictionary.Check4ArgumentNull ();
            if (dictionary.TryGetValue (key, out var currentValue))
                return currentValue;

            // The factory runs only when the key is missing; if it throws, nothing is added.
            currentValue = valueFactory (key);
            // Add is used instead of the indexer because the key was just shown to be absent; a
            // concurrent writer could still make it throw.
            dictionary.Add (key, currentValue);
            return currentValue;
        }

        /// <summary>Wenn <paramref name="key"/> bereits vorhanden ist, wird der Wert für diesen Schlüssel durch die Methode <paramref name="updateValueFactory"/> aktuellen Key/Value-Paar aktualisiert. Wenn <paramref name="key"/> nicht vorhanden ist, wird das Schlüssel/Wert-Paar dem Dictionary hinzugefügt.</summary>
        public static TValue? AddOrUpdate<TKey, TValue> (this IDictionary<TKey, TValue> dictionary, TKey key, TValue? addValue, Func<TKey, TValue?, TValue?> updateValueFactory) => dictionary.AddOrUpdate (key, _ => addValue, updateValueFactory);

        /// <summary>Wenn <paramref name="key"/> bereits vorhanden ist, wird der Wert für diesen Schlüssel durch die Methode <paramref name="updateValueFactory"/> aktuellen Key/Value-Paar aktualisiert. Wenn <paramref name="key"/> nicht vorhanden ist, wird das Schlüssel/Wert-Paar dem Dictionary hinzugefügt.</summary>
        public static TValue? AddOrUpdate<TKey, TValue> (this IDictionary<TKey, TValue> dictionary, TKey key, Func<TKey, TValue?> addValueFactory, Func<TKey, TValue?, TValue?> updateValueFactory)
        {
            _ = dictionary.Check4ArgumentNull ();
            if (dictionary.TryGetValue (key, out var currentValue))
            {
                // The update factory gets the current value and its result replaces it, even when
                // that result is null or default.
                currentValue = updateValueFactory (key, currentValue);
                // The indexer overwrites the existing entry; Add would throw because the key is
                // already present.
                dictionary[key] = currentValue;
                return currentValue;
            }

            // The add factory runs only for a missing key; the update factory is not called in
            // this branch.
            currentValue = addValueFactory (key);
            dictionary.Add (key, currentValue);
            return currentValue;
        }
    }
}
