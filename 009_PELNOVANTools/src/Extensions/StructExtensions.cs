namespace PELNOVAN.Tools.Extensions
{
    using System;
    using System.Collections.Generic;
    using System.Diagnostics.CodeAnalysis;

    /// <summary>Stellt Erweiterungen für native Typen sowie <see langword="struct" /> zur Verfügung.</summary>
    public static class StructExtensions
    {
        /// <summary> Überprüft, ob ein <see cref="Nullable{T}" /> <c>null</c> ist oder auf <see langword="default" /> gesetzt ist.</summary>
        /// <typeparam name="T"> Ein non-nullable <see langword="struct" />.</typeparam>
        /// <param name="value"> Der zu prüfende Wert.</param>
        /// <returns>
        /// <c>
        /// <see langword="true" />
        /// </c>
        /// , wenn<paramref name="value" /> <c>null</c> oder <see langword="default" />. Bei <see langword="false" /> ist der Wert <paramref name="value" />.Value ist ein korrekter Wert.
        /// </returns>
        public static bool IsNullOrDefault<T> ([NotNullWhen (false)]
                                               this T? value) where T : struct =>
            value == null || value.Value.IsDefault ();

        /// <summary> Überprüft, ob der Wert auf <see langword="default" /> gesetzt ist.</summary>
        /// <typeparam name="T"> Ein non-nullable <see langword="struct" />.</typeparam>
        /// <param name="value"> Der zu prüfende Wert.</param>
        /// <returns>
        /// <c>
        /// <see langword="true" />
        /// </c>
        /// , wenn<paramref name="value" /> <see langword="default" />.
        /// </returns>
        public static bool IsDefault<T> (this T value) where T : struct => EqualityComparer<T>.Default.Equals (value, default);
    }
}
