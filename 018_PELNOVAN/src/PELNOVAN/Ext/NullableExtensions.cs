using System;
using JetBrains.Annotations;

// ReSharper disable once CheckNamespace
namespace PELNOVAN.Ext
{
    /// <summary>
    /// Extensions/Impls for <see cref="Nullable{T}"/>
    /// </summary>
    [PublicAPI]
    public static class NullableExtensions
    {
        /// <summary>
        /// Returns the value, or an Expect (as in <see cref="Prelude.Unreachable"/>) describing the nature of the unexpected null
        /// </summary>
        /// <param name="value">value to assert</param>
        /// <param name="msg">additional information about the nature of the unexpected null</param>
        public static T Expect<T>(this T? value, string msg) where T : struct =>
            Option.FromNullable(value).Expect(msg);

        /// <summary>
        /// Returns the value, or an Expect (as in <see cref="Prelude.Unreachable"/>) describing the nature of the unexpected null
        /// </summary>
        /// <param name="value">value to assert</param>
        /// <param name="msg">function to produce additional information about the nature of the unexpected null</param>
        public static T Expect<T>(this T? value, Func<string> msg) where T : struct =>
            Option.FromNullable(value).Expect(msg);
    }
}
