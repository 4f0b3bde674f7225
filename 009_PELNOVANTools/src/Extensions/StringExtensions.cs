namespace PELNOVAN.Tools.Extensions
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;

    /// <summary>Definiert die erweiterte Funktionalität für die Klasse <see cref="string" />.</summary>
    public static class StringExtensions
    {
        /// <summary>Prüft auf <c>null</c> oder <see cref="string" />.Empty.</summary>
        /// <param name="value">Der zu prüfende Wert.</param>
        /// <param name="parameterName">Der Name des Parameters den der Wert entstammt.</param>
        /// <param name="errorMessage">Eine optionale benutzerdefinierte Fehlermeldung.</param>
        /// <returns>Gibt den Wert zurück, falls dieser nicht <c>null</c> und nicht <see cref="string" />.Empty ist.</returns>
        public static string Check4ArgumentNullOrEmpty (this string value,
                                                        [CallerArgumentExpression ("value")]
                                                        string? parameterName = default,
                                                        string errorMessage = "String must not be empty.") =>
            (value is not null
                 ? value.Length > 0
                       ? value
                       : throw new ArgumentException (errorMessage, parameterName)
                 : throw new ArgumentNullException (parameterName));

        /// <summary>Konvertiert eine Zeichenfolge in ein <see cref="Enum"/>.</summary>
        /// <typeparam name="TEnum">Der Zieltyp der Konvertierung. Darf nur ein <see cref="Enum"/> sein.</typeparam>
        /// <param name="value">Der Wert dieser Zeichenfolge soll konvertiert werden.</param>
        /// <param name="ignoreCase">Optional: Gibt an, ob die Konvertierung in Bezug auf die Groß- und Kleinschreibung fehlschlagen soll. Wenn true ist, ignoriert die .NET Framework-Methode die Groß-/Kleinschreibung; Andernfalls berücksichtigt sie es.</param>
        /// <returns>Eine Instanz eines <see cref="Enum"/> gleichwertig mit der Bedeutung von value.</returns>
        public static TEnum ParseToEnum<TEnum> (this string value,
                                                bool ignoreCase = true) where TEnum : Enum
        {
            // Null throws ArgumentNullException and empty throws ArgumentException before parsing
            // starts.
            value.Check4ArgumentNullOrEmpty ();
            var type = typeof (TEnum);
            // The generic constraint only requires Enum, which also admits System.Enum itself;
            // this runtime check rejects a type that is not a concrete enum.
            if (! type.IsEnum)
                throw new ArgumentException (type.Name + " is not an enumerated type.");

            // Enum.Parse also accepts numeric strings and comma-separated flag names, and throws
            // on unknown names. A number that no member defines still parses.
            return (TEnum) Enum.Parse (type, value, ignoreCase);
        }

        /// <summary>Prüft auf <see cref="string" />.IsNullOrEmpty.</summary>
        /// <param name="value">Die zu prüfende Zeichenkette.</param>
        /// <returns><c>true</c> wenn die Zeichenkette null oder leer ist.</returns>
        [MethodImpl (MethodImplOptions.AggressiveInlining)]
        public static bool IsNullOrEmpty ([NotNullWhen (false)]
                                          this string? value) => string.IsNullOrEmpty (value);
    }
}
