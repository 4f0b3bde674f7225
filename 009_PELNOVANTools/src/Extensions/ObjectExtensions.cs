namespace PELNOVAN.Tools.Extensions
{
    using System;
    using System.Runtime.CompilerServices;

    /// <summary>Erweiterte Funktionen für Objekte.</summary>
    public static class ObjectExtensions
    {
        /// <summary>Prüft auf <c>null</c>.</summary>
        /// <param name="value">Der zu prüfende Wert.</param>
        /// <param name="parameterName">Der Name des Parameters den der Wert entstammt.</param>
        /// <param name="errorMessage">Optional: Eine benutzerdefinierte Fehlermeldung.</param>
        /// <returns>Gibt den Wert zurück, falls dieser nicht <c>null</c> ist.</returns>
        public static T Check4ArgumentNull<T> (this T value,
                                                [CallerArgumentExpression ("value")]
                                                string? parameterName = default,
                                                string? errorMessage = default)
        {
            // Returns the value unchanged so the check can be chained inline.
            // CallerArgumentExpression fills parameterName with the caller's argument text.
            if (value is not null)
                return value;

            // Null errorMessage keeps the framework's default message, while the parameter name is
            // still reported.
            if (errorMessage is null)
                throw new ArgumentNullException (parameterName);

            throw new ArgumentNullException (parameterName, errorMessage);
        }
    }
}
