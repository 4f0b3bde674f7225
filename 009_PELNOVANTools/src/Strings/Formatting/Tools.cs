/*
 * Extracts the placeholder names found between a prefix and a suffix, in order of appearance.
 * Tracing "x{a}y{b}" with "{" and "}": the text after the first "{" is "a}y{b}", which yields "a"
 * and leaves "y{b}"; the next pass yields "b" and leaves "", so the result is ["a","b"].
 */
using System;
using System.Collections.Generic;
using PELNOVAN.Tools.Extensions;

namespace PELNOVAN.Tools.Strings.Formatting
{
    public static class Tools
    {
        public static List<string> GetPlaceholders(string completeString, string placeholderPrefix, string placeholderSuffix)
        {
            placeholderSuffix.Check4ArgumentNull(nameof(placeholderSuffix), null);
            placeholderPrefix.Check4ArgumentNull(nameof(placeholderPrefix), null);
            completeString.Check4ArgumentNull(nameof(completeString), null);
            List<string> nameList = [];

            int placeholderIndex;
            do
            {
                int startIndex = completeString.IndexOf(placeholderPrefix, StringComparison.Ordinal);
                if(startIndex == -1) break;
                completeString = completeString.Substring(startIndex + placeholderPrefix.Length);

                placeholderIndex = completeString.IndexOf(placeholderSuffix, StringComparison.Ordinal);
                if(placeholderIndex == -1) break;
                // Duplicate names are kept, once for each occurrence.
                nameList.Add(completeString.Substring(0, placeholderIndex));
                completeString = completeString.Substring(placeholderIndex + placeholderSuffix.Length);
                // The loop goes on only while another suffix remains, so a trailing prefix without
                // a suffix adds nothing.
                placeholderIndex = completeString.IndexOf(placeholderSuffix, StringComparison.Ordinal);

            } while(placeholderIndex > -1);

            return nameList;
        }
    }
}
