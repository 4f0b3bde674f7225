namespace PELNOVAN.Tools.Enums
{
    using System;
    using System.Collections.Generic;
    using System.Linq;

    /// <summary>Hilfsfunktionen für <see cref="Enum" />.</summary>
    public static class Tools
    {
        /// <summary>Gibt eine Übersicht aller Items eines <see cref="Enum" /> zurück.</summary>
        /// <typeparam name="TEnum">Der Typ des <see cref="Enum" />.</typeparam>
        /// <returns>Ein <see cref="IEnumerable{T}" /> mit allen Items des <see cref="Enum" />.</returns>
        public static IEnumerable<TEnum> GetEnumValues<TEnum> () where TEnum : Enum => Enum.GetValues (typeof (TEnum)).Cast<TEnum> ();

        /// <summary>Gibt eine Übersicht aller Items eines <see cref="Enum" /> ohne <paramref name="excludedItems" /> zurück.</summary>
        /// <typeparam name="TEnum">Der Typ des <see cref="Enum" />.</typeparam>
        /// <param name="excludedItems">Die Items welche nicht zurück gegeben werden sollen.</param>
        /// <returns>Ein <see cref="IEnumerable{T}" /> mit allen Items des <see cref="Enum" />, abzüglich der in <paramref name="excludedItems" /> enthaltenen Items.</returns>
        public static IEnumerable<TEnum> GetEnumValuesExcept<TEnum> (IEnumerable<TEnum> excludedItems) where TEnum : Enum => GetEnumValues<TEnum> ().Except (excludedItems);

        /// <summary>Gibt eine Übersicht aller Items eines <see cref="Enum" /> ohne <paramref name="excludedItem" /> zurück.</summary>
        /// <typeparam name="TEnum">Der Typ des <see cref="Enum" />.</typeparam>
        /// <param name="excludedItem">Der Wert welcher nicht zurück gegeben werden soll.</param>
        /// <returns>Ein <see cref="IEnumerable{T}" /> mit allen Items des <see cref="Enum" />, abzüglich des in <paramref name="excludedItem" /> enthaltenen Wert.</returns>
        public static IEnumerable<TEnum> GetEnumValuesExcept<TEnum> (TEnum excludedItem) where TEnum : Enum => GetEnumValuesExcept ([excludedItem]);
    }
}
