namespace PELNOVAN.Tools.Compression
{
    using System;
    using System.Data;
    using System.IO;
    using System.IO.Compression;

    /// <summary>Komprimiert <see cref="DataSet"/> in ein Zip-<see cref="byte"/>-Array.</summary>
    public static class DataSetZipHelper
    {
        /// <summary>Der Name des DataSet-Scheme ZIP-Eintrages.</summary>
        public const string DataSetSchemeZipEntryName = "DataSet-Schema.xml";

        /// <summary>Der Name des DataSet ZIP-Eintrages.</summary>
        public const string DataSetZipEntryName = "DataSet.xml";

        /// <summary>Komprimiert die <see cref="DataSet" />-Informationen (Scheme und Daten) des <paramref name="dataSet" /> in ein ZIP-<see cref="byte" />-Array.</summary>
        /// <param name="dataSet">Das <see cref="DataSet" /> welches geSZIPpt werden soll.</param>
        /// <param name="schemeEntryName">Der Name des ZIP-Eintrages für die Scheme-Information des <paramref name="dataSet" />.</param>
        /// <param name="dataEntryName">Der Name des ZIP-Eintrages für die Data Information des <paramref name="dataSet" />.</param>
        /// <returns>Komprimiert <see cref="DataSet" />-Informationen in ein Zip-<see cref="Byte" />-Array.</returns>
        public static byte[] GetZipFromDataSet (DataSet dataSet, string? schemeEntryName = default, string? dataEntryName = default)
        {
            // Disposing the MemoryStream does not affect ToArray, which copies the buffer either
            // way.
            using var destination = GetZipStreamFromDataSet (dataSet, schemeEntryName, dataEntryName);
            return destination.ToArray ();
        }

        /// <summary>Komprimiert die <see cref="DataSet" />-Informationen (Scheme und Daten) des <paramref name="dataSet" /> in ein Zip-<see cref="Byte" />-Array.</summary>
        /// <param name="dataSet">Das <see cref="DataSet" /> welches geSZIPpt werden soll.</param>
        /// <param name="destination">Der <see cref="Stream" /> in den die komprimierten Daten geschrieben werden.</param>
        /// <param name="schemeEntryName">Der Name des ZIP-Eintrages für die Scheme-Information des <paramref name="dataSet" />.</param>
        /// <param name="dataEntryName">Der Name des ZIP-Eintrages für die Data Information des <paramref name="dataSet" />.</param>
        public static void GetZipFromDataSet (DataSet dataSet, Stream destination, string? schemeEntryName = default, string? dataEntryName = default)
        {
            // Schema and data go to separate buffers first, so the archive gets two finished
            // entries.
            using var schemeStream = new MemoryStream ();
            using var dataStream   = new MemoryStream ();

            dataSet.WriteXmlSchema (schemeStream);
            // DiffGram keeps row states and original values, so changes survive the round trip;
            // GetDataSetFromZip must read it back as DiffGram.
            dataSet.WriteXml (dataStream, XmlWriteMode.DiffGram);

            // leaveOpen true keeps the caller's stream open. The zip central directory is written
            // only when the archive is disposed at the end of this method.
            using var archive = new ZipArchive (destination, ZipArchiveMode.Create, true);

            // If both entry names end up the same, the archive holds two entries with one name and
            // reading them back fails.
            AddZipEntry (archive, GetEntryName (schemeEntryName, DataSetSchemeZipEntryName), schemeStream);
            AddZipEntry (archive, GetEntryName (dataEntryName,   DataSetZipEntryName),       dataStream);
        }

        /// <summary>Komprimiert die <see cref="DataSet" />-Informationen (Scheme und Daten) des <paramref name="dataSet" /> in ein Zip-<see cref="Byte" />-Array.</summary>
        /// <param name="dataSet">Das <see cref="DataSet" /> welches geSZIPpt werden soll.</param>
        /// <param name="schemeEntryName">Der Name des ZIP-Eintrages für die Scheme-Information des <paramref name="dataSet" />.</param>
        /// <param name="dataEntryName">Der Name des ZIP-Eintrages für die Data Information des <paramref name="dataSet" />.</param>
        /// <returns>Komprimiert <see cref="DataSet" />-Informationen in ein Zip-<see cref="Byte" />-Array.</returns>
        public static MemoryStream GetZipStreamFromDataSet (DataSet dataSet, string? schemeEntryName = default, string? dataEntryName = default)
        {
            // The caller owns the returned stream. Its position is left at the end, so it needs
            // ResetPosition before it is read.
            var destinationStream = new MemoryStream ();

            GetZipFromDataSet (dataSet, destinationStream, schemeEntryName, dataEntryName);
            return destinationStream;
        }

        /// <summary>Dekomprimiert die ZIP-<see cref="DataSet" />-Informationen (Scheme und Daten) im <paramref name="content" /> zurück in das <see cref="DataSet" />.</summary>
        /// <param name="content">Die zu dekomprimierenden ZIP-Daten.</param>
        /// <param name="schemeEntryName">Der Name des ZIP-Eintrages der Scheme Informationen für das <see cref="DataSet" />.</param>
        /// <param name="dataEntryName">Der Name des ZIP-Eintrages der Data Informationen für das <see cref="DataSet" />.</param>
        /// <returns>Das wiederhergestellte <see cref="DataSet" />.</returns>
        public static DataSet GetDataSetFromZip (byte[] content, string? schemeEntryName = default, string? dataEntryName = default)
        {
            using var contentStream = new MemoryStream (content);
            return GetDataSetFromZip (contentStream, schemeEntryName, dataEntryName);
        }

        /// <summary>Dekomprimiert die ZIP-<see cref="DataSet" />-Informationen (Scheme und Daten) im <paramref name="content" /> zurück in das <see cref="DataSet" />.</summary>
        /// <param name="content">Der Stream der ZIP-Daten, welcher aus den ZIP-Daten gelesen werden soll.</param>
        /// <param name="schemeEntryName">Der Name des ZIP-Eintrages der Scheme Informationen für das <see cref="DataSet" />.</param>
        /// <param name="dataEntryName">Der Name des ZIP-Eintrages der Data Informationen für das <see cref="DataSet" />.</param>
        /// <returns>Das wiederhergestellte <see cref="DataSet" />.</returns>
        public static DataSet GetDataSetFromZip (Stream content, string? schemeEntryName = default, string? dataEntryName = default)
        {
            // The zip stream is read in Read mode and not left open; disposing the archive also
            // disposes the content stream.
            var resultDataSet = new DataSet ();

            using var archive = new ZipArchive (content);

            // Exactly two entries are required, so an archive with extra entries is rejected even
            // when both expected entries exist.
            if (archive.Entries.Count != 2)
                throw new ArgumentException ("Unexpected zip entry count: " + archive.Entries.Count + Environment.NewLine + "Only two zip entries are expected.");

            var schemeEntry = archive.GetEntry (GetEntryName (schemeEntryName, DataSetSchemeZipEntryName));
            var dataEntry   = archive.GetEntry (GetEntryName (dataEntryName,   DataSetZipEntryName));

            if (schemeEntry == null || dataEntry == null)
                throw new ArgumentException ("Could not find both Scheme and Data entries in the ZIP file.");

            // The schema must be loaded before the DiffGram data; otherwise the data has no tables
            // to load into.
            using (var schemeStream = schemeEntry.Open ())
                resultDataSet.ReadXmlSchema (schemeStream);

            using (var dataStream = dataEntry.Open ())
                resultDataSet.ReadXml (dataStream, XmlReadMode.DiffGram);

            return resultDataSet;
        }

        /// <summary>Fügt einen Eintrag zum ZIP-<see cref="ZipArchive" /> hinzu.</summary>
        /// <param name="archive">Das ZIP-<see cref="ZipArchive" />.</param>
        /// <param name="entryName">Der Name des neuen Eintrages.</param>
        /// <param name="content">Der Inhalt der im Eintrag gespeichert werden soll.</param>
        private static void AddZipEntry (ZipArchive archive, string entryName, Stream content)
        {
            using var entryStream = archive.CreateEntry (entryName)
                                           .Open ();
            // The buffer was just written and sits at its end; without rewinding it, the entry
            // would be empty.
            content.Position = 0L;
            content.CopyTo (entryStream);
        }

        /// <summary>Gibt den Entry Namen zurück oder den Fallback wenn der Entry leer oder Null war.</summary>
        /// <param name="name">Der Entry Name.</param>
        /// <param name="fallback">Der Fallback Name.</param>
        /// <returns>Der Name zu verwendender Name.</returns>
        private static string GetEntryName (string? name, string fallback) => String.IsNullOrEmpty (name)
                                                                                 ? fallback
                                                                                 : name!;
    }
}
