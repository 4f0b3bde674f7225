namespace PELNOVAN.Tools.Extensions
{
    using System;
    using System.Collections.Generic;
    using System.Diagnostics.CodeAnalysis;
    using System.Linq;
    using System.Reflection;

    /// <summary>Erweitert der Funktionen der Klasse <see cref="Type" />.</summary>
    public static class TypeExtensions
    {
        /// <summary>Versucht den unterliegen Typ beim <see cref="Nullable{T}" /> zu auszulesen.</summary>
        /// <param name="type">Der zu prüfender Typ.</param>
        /// <param name="underlyingType">Der unterliegende Typ wenn der Type ein <see cref="Nullable{T}" /> ist.</param>
        /// <returns>Wenn der Type ein <see cref="Nullable{T}" /> ist wird <c>true</c> und der unterliegende Typ als out zurückegben. Bei Fehler wird <c>false</c> und out <c>null</c> zurückgegeben.</returns>
        public static bool TryGetUnderlyingTypeIfNullableType (this Type type, out Type? underlyingType)
        {
            // Only generic types can be Nullable<T>; checking this first avoids the lookup for
            // plain types.
            if (! type.IsGenericType)
            {
                underlyingType = default;
                return false;
            }

            // GetUnderlyingType returns null for generic types other than Nullable<T>, such as
            // List<int>, so those also return false.
            underlyingType = Nullable.GetUnderlyingType (type);
            return underlyingType != default;
        }

        /// <summary>Gibt alle public Properties die gesetzt und gelesen werden können zurück.</summary>
        /// <param name="type">Der Typ dessen Properties ermittelt werden soll. .</param>
        /// <returns>Eine Liste von <see cref="PropertyInfo" />.</returns>
        public static IEnumerable<PropertyInfo> GetPublicGetSetProperties (this Type type)
        {
            // Only public instance properties whose getter and setter are both public pass the
            // filter.
            _ = type.Check4ArgumentNull ();
            return type.GetProperties (BindingFlags.Instance | BindingFlags.Public | BindingFlags.GetProperty | BindingFlags.SetProperty)
                       .Where (property => property.GetGetMethod (false) != default && property.GetSetMethod (false) != default);
        }
    }
}
