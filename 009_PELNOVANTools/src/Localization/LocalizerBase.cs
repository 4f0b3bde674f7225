/*
 * Looks up a translation by key. When the key is missing, it returns the key prefixed with '#', so
 * 'Title' becomes '#Title'.
 */
using System.Collections.Generic;

namespace PELNOVAN.Tools.Localization
{
    public class LocalizerBase
    {
        public static string GetMissingKeyText(object keySource)
        {
            return $"#" + keySource;
        }

        public static string GetTextOrMissingKeyText(string key, IDictionary<string, string> translations)
        {
            return !translations.TryGetValue(key, out var result) ? GetMissingKeyText(key) : result;
        }
    }
}
