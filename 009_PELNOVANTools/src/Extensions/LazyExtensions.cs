namespace PELNOVAN.Tools.Extensions
{
    using System;

    /// <summary>Erweiterte funktionen für der Typ <see cref="Lazy{T}"/>.</summary>
    public static class LazyExtensions
    {
        /// <summary>Führt eine <see cref="IDisposable.Dispose" /> auf den <see cref="Lazy{T}.Value" /> aus wenn <see cref="Lazy{T}.Value" />.IsValueCreated ist.</summary>
        public static void DisposeValue<T> (this Lazy<T> lazy) where T : IDisposable
        {
            _ = lazy.Check4ArgumentNull ();
            // Without this check, reading Value would create the value just to dispose it.
            if (! lazy.IsValueCreated)
                return;

            // The null-conditional covers a factory that returned null.
            lazy.Value?.Dispose ();
        }
    }
}
