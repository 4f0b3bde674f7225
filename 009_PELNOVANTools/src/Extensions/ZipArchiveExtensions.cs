namespace PELNOVAN.Tools.Extensions
{
    using System;
    using System.IO;
    using System.IO.Compression;
    using System.Text;

    /// <summary> Definiert die erweiterte Funktionalität für die Klasse <see cref="ZipArchive" />. </summary>
    public static class ZipArchiveExtensions
    {
        /// <summary> Fügt einen <see cref="ZipArchiveEntry" /> zum <see cref="ZipArchive" /> hinzu.</summary>
        /// <param name="archive" > Das <see cref="ZipArchive" />.</param>
        /// <param name="entryName">Der Name des neuen <see cref="ZipArchiveEntry" />.</param>
        /// <param name="setContent">
        /// Die Methode, welche den Stream des neuen <see cref="ZipArchiveEntry" /> setzen soll. In diesem Methode tuspe Sie den Stream in ihr <see cref="ZipArchive"
        ///                                                                                            "/>.
        /// </param>
        public static void AddEntry (this ZipArchive archive, string entryName, Action<Stream> setContent)
        {
            // Disposing the entry stream at the end of this method finishes the entry; an archive
            // can have only one entry stream open for writing at a time.
            using var entryStream = archive.CreateEntry (entryName)
                                           .Open ();
            // The callback must write synchronously and must not dispose the stream or keep it
            // after it returns.
            setContent (entryStream);
        }

        /// <summary> Fügt einen <see cref="ZipArchiveEntry" /> zum <see cref="ZipArchive" /> hinzu.</summary>
        /// <param name="archive" > Das <see cref="ZipArchive" />.</param>
        /// <param name="entryName">Der Name des neuen <see cref="ZipArchiveEntry" />.</param>
        /// <param name="content">Der Inhalt des Stream wird in den <see cref="ZipArchiveEntry" /> geschrieben.</param>
        public static void AddEntry (this ZipArchive archive, string entryName, Stream content) => archive.AddEntry (entryName, content.CopyTo);

        /// <summary> Fügt einen <see cref="ZipArchiveEntry" /> zum <see cref="ZipArchive" /> hinzu.</summary>
        /// <param name="archive" > Das <see cref="ZipArchive" />.</param>
        /// <param name="entryName">Der Name des neuen <see cref="ZipArchiveEntry" />.</param>
        /// <param name="content">Die Bytes werden in den <see cref="ZipArchiveEntry" /> geschrieben.</param>
        public static void AddEntry (this ZipArchive archive, string entryName, byte[] content) => archive.AddEntry (entryName,
                                                                                                                     entryStream => entryStream.Write (content,
                                                                                                                                                       0,
                                                                                                                                                       content.Length));

        /// <summary> Fügt einen <see cref="ZipArchiveEntry" /> zum <see cref="ZipArchive" /> hinzu.</summary>
        /// <param name="archive" > Das <see cref="ZipArchive" />.</param>
        /// <param name="entryName">Der Name des neuen <see cref="ZipArchiveEntry" />.</param>
        /// <param name="content">
        /// Die Zeichenfolge wird mittels <paramref name="encoding" /> in den <see cref="ZipArchiveEntry" /> geschrieben. Der Default-<see cref="Encoding" /> ist
        ///                                                                              <see
        ///                                                                                  cref="Encoding.UTF8" />
        ///                                                                              .
        /// </param>
        /// <param name="encoding">Der Ziel-Encoding. Der Default-<see cref="Encoding" /> ist <see cref="Encoding.UTF8" />.</param>
        public static void AddEntry (this ZipArchive archive, string entryName, string content, Encoding? encoding = default)
        {
            // UTF8 here writes no byte-order mark into the entry.
            encoding ??= Encoding.UTF8;
            archive.AddEntry (entryName, encoding.GetBytes (content));
        }
    }
}
