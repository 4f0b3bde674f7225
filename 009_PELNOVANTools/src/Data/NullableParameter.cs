namespace PELNOVAN.Tools.Data
{
    /// <summary>
    ///     <para>Stellt einen DB-Parameter vom Typ <see cref="System.Nullable{T}"/> dar.</para>
    ///     Bietet statische Properties für den Vergleich mit NULL.
    /// </summary>
    /// <typeparam name="T">Der Typ des Datenbank-Parameters.</typeparam>
    public class NullableParameter<T> where T : struct
    {
        /// <summary>Für den Vergleich des Verweises mit NOT NULL. </summary>
        public static NullableParameter<T> IsNotNull => new (default, true);

        /// <summary>Für den Vergleich des Verweises mit NULL. </summary>
        public static NullableParameter<T> IsNull => new (default);

        /// <summary>Initialisiert eine neue Instanz der <see cref="NullableParameter{T}" />.</summary>
        /// <param name="value">Der Wert des Parameters.</param>
        /// <param name="negate">
        ///     Optional: Mit <c>false</c> wird verglichen, ob die Spalte das Feld mit diesem Parameter hat.
        ///     Mit <c>true</c> wird mit Not verglichen.
        /// </param>
        public NullableParameter (T? value, bool negate = false)
        {
            // A null value with negate false stands for IS NULL, and with negate true for IS NOT
            // NULL; this is how IsNull and IsNotNull are built.
            Parameter = value;
            Negate = negate;
        }

        /// <summary>Mit <c>false</c> wird mit <c>Is Null</c> verglichen. Mit <c>true</c> wird mit <c>Is Not Null</c> verglichen.</summary>
        public bool Negate { get; }

        /// <summary>Der Wert des Parameters.</summary>
        public T? Parameter { get; }
    }
}
