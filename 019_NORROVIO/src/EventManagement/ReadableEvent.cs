namespace NORROVIO.EventManagement {
    using System.Runtime.CompilerServices;

    internal class ReadableEvent {
        [MethodImpl(MethodImplOptions.NoInlining)]
        internal static void DecideIdentifiableAggregator(int typemdt) {}

        [MethodImpl(MethodImplOptions.NoInlining)]
        public ReadableEvent() : base() {
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        static ReadableEvent() {
            ModularEvent.HandleSegmentedMapper();
            NORROVIO.ErrorHandling.IdentifiableError.CalcCompressor();
            // Runs once, when the type is first used, after the two calls above, so the module is
            // recorded only after both have returned.
            _ServerController = typeof(ReadableEvent).Assembly.ManifestModule;
        }
        
        /// <summary>
        /// Holds the main module of the assembly containing ReadableEvent, and stays null until the
        /// static constructor runs.
        /// </summary>
        internal static System.Reflection.Module _ServerController;
    }
}
