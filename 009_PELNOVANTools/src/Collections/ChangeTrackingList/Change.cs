namespace PELNOVAN.Tools.Collections.ChangeTrackingList
{
    /// <summary>Beschreibt ein gemachte Änderung.</summary>
    /// <typeparam name="T">Der Typ des geänderten <see cref="Item" />.</typeparam>
    public class Change<T>
    {
        /// <summary>Initialisiert eine neue Instanz der <see cref="Change{T}" />-Klasse.</summary>
        /// <param name="item">Der geänderte Element.</param>
        /// <param name="action">Der Änderungshandeln der auf dem <see cref="Item" /> ausgeführt wurde.</param>
        public Change (T item, ChangeAction action)
        {
            // The item is stored as given; it is not copied, so later changes to a reference-type
            // item show through here.
            Item   = item;
            Action = action;
        }

        /// <summary>Gibt den geänderter Element zurück.</summary>
        public T Item { get; }

        /// <summary>Gibt den Änderungshandeln zurück der auf dem <see cref="Item" /> ausgeführt wurde.</summary>
        public ChangeAction Action { get; }
    }
}
