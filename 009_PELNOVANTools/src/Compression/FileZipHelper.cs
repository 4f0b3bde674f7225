namespace PELNOVAN.Tools.Compression
{
    using System;
    using System.IO;
    using System.IO.Compression;
    using PELNOVAN.Tools.Extensions;

    /// <summary>Diese Klasse bietet Methoden zum Arbeiten mit Dateien und ZIP-Dateien an.</summary>
    public static class FileZipHelper
    {
        /// <summary>Liest eine ZIP-Datei-Eintrag der ZIP-Datei und schreibt diesen in den <see cref="Stream"/>.</summary>
        public static void GetZipFileEntry (string file, string entry, Stream destination)
        {
            // Checked up front to give a FileNotFoundException that names the path.
            if (! File.Exists (file))
                throw new FileNotFoundException ("The file could not be found.", file);

            // Entry lookup is by exact full name, including folder path and case.
            using var zipArchive = ZipFile.OpenRead (file);
            var       zipEntry   = zipArchive.GetEntry (entry);
            if (zipEntry == null)
                throw new ArgumentException ($"The entry [{entry}] could not be found in the file [{file}].");

            using var zipEntryStream = zipEntry.Open ();
            // Copies from the destination's current position; the destination is neither rewound
            // nor disposed here.
            zipEntryStream.CopyTo (destination);
        }

        /// <summary>Liest eine ZIP-Datei-Eintrag der ZIP-Datei und schreibt diesen in den <see cref="MemoryStream"/>.</summary>
        public static MemoryStream GetZipFileEntryStream (string file, string entry)
        {
            // Its position is left at the end of the copied data, so callers must reset it before
            // reading.
            var content = new MemoryStream ();

            GetZipFileEntry (file, entry, content);
            return content;
        }

        /// <summary>Liest eine ZIP-Datei-Eintrag der ZIP-Datei und gibt ein Byte-Array zurück.</summary>
        public static byte[] GetZipFileEntry (string file, string entry)
        {
            using var content = GetZipFileEntryStream (file, entry);
            return content.ToArray ();
        }

        /// <summary>Speichert den <paramref name="content"/> unter dem <paramref name="entry"/>-Namen ain einer ZIP-Datei.</summary>
        public static void SaveZipFile (string file, string entry, byte[] content) => SaveZipFile (file, entry, entryStream => entryStream.Write (content, 0, content.Length));

        /// <summary>Speichert den <paramref name="content"/> unter dem <paramref name="entry"/>-Namen ain einer ZIP-Datei.</summary>
        public static void SaveZipFile (string file, string entry, Stream content) => SaveZipFile (file, entry, content.CopyTo);

        private static void SaveZipFile (string file, string entry, Action<Stream> setEntry)
        {
            // CreateNew throws if the file exists, so existing files are never overwritten.
            using var fileStream = new FileStream (file, FileMode.CreateNew);
            // leaveOpen true leaves disposal of the file to fileStream's own using; the archive is
            // declared later, so it is disposed first and its directory is written before the file
            // closes.
            using var archive    = new ZipArchive (fileStream, ZipArchiveMode.Create, true);

            archive.AddEntry(entry, setEntry);
        }

        /// <summary> Packt das <paramref name="directory" /> in die <paramref name="outputFile" />.</summary>
        /// <param name="directory" > Das Verzeichnis welches gepackt werden soll.</param>
        /// <param name="outputFile">Die ausgegebene ZipDatei.</param>
        public static void CompressDirectory (string directory, string outputFile) => ZipFile.CreateFromDirectory (directory, outputFile);

        /// <summary> Extrahiert die gesamt <paramref name="zipFile" /> in das angegebene <paramref name="directory" />.</summary>
        /// <param name="zipFile" > Die zu extrahierende ZipDatei.</param>
        /// <param name="directory">Das Ausgabeverzeichnis, in dem die Dateien gespeichert werden.</param>
        public static void ExtractToDirectory (string zipFile, string directory) => ZipFile.ExtractToDirectory (zipFile, directory);
    }
}
