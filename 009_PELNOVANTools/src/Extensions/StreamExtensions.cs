namespace PELNOVAN.Tools.Extensions
{
    using System.IO;

    /// <summary>Definiert die erweiterte Funktionalität für die Klasse <see cref="Stream" />.</summary>
    public static class StreamExtensions
    {
        /// <summary>Setzt die Position des Streams auf 0.</summary>
        public static void ResetPosition (this Stream stream) => stream.Seek (0L, SeekOrigin.Begin);
    }
}
