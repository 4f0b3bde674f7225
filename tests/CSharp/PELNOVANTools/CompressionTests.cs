using System;
using System.Data;
using System.IO;
using System.IO.Compression;
using System.Text;
using PELNOVAN.Tools.Compression;
using Xunit;

namespace NORROVIO.Tests.PELNOVANTools
{
    public class CompressionTests
    {
        [Fact]
        public void DataSetRoundTripKeepsSchemaAndRowStates()
        {
            var dataSet = new DataSet("Motoren");
            var table = dataSet.Tables.Add("Motor");
            table.Columns.Add("Id", typeof(int));
            table.Columns.Add("Name", typeof(string));
            table.Rows.Add(1, "AC");
            table.Rows.Add(2, "DC");
            dataSet.AcceptChanges();
            table.Rows[1]["Name"] = "Servo";

            var restored = DataSetZipHelper.GetDataSetFromZip(DataSetZipHelper.GetZipFromDataSet(dataSet, "s.xml", "d.xml"), "s.xml", "d.xml")
                                           .Tables["Motor"];

            Assert.Equal(typeof(int), restored.Columns["Id"].DataType);
            Assert.Equal(DataRowState.Unchanged, restored.Rows[0].RowState);
            Assert.Equal(DataRowState.Modified, restored.Rows[1].RowState);
            Assert.Equal("Servo", restored.Rows[1]["Name"]);
            Assert.Equal("DC", restored.Rows[1]["Name", DataRowVersion.Original]);
        }

        [Fact]
        public void DataSetZipWithOtherEntriesIsRefused()
        {
            var zip = DataSetZipHelper.GetZipFromDataSet(new DataSet());
            Assert.Throws<ArgumentException>(() => DataSetZipHelper.GetDataSetFromZip(zip, "other.xml"));

            using var stream = new MemoryStream();
            using (var archive = new ZipArchive(stream, ZipArchiveMode.Create, true))
                foreach (var name in new[] { DataSetZipHelper.DataSetSchemeZipEntryName, DataSetZipHelper.DataSetZipEntryName, "extra" })
                    archive.CreateEntry(name);
            Assert.Throws<ArgumentException>(() => DataSetZipHelper.GetDataSetFromZip(stream.ToArray()));
        }

        [Fact]
        public void StringRoundTripUsesTheGivenEncoding()
        {
            const string text = "Drehmoment Größe ✓";
            Assert.Equal(text, StringZipHelper.GetStringFromZip(StringZipHelper.GetZipFromString(text)));
            var utf16 = StringZipHelper.GetZipFromString(text, Encoding.Unicode);
            Assert.Equal(text, StringZipHelper.GetStringFromZip(utf16, Encoding.Unicode));
            Assert.NotEqual(text, StringZipHelper.GetStringFromZip(utf16));
        }

        [Fact]
        public void FileZipRoundTripAndErrorPaths()
        {
            var dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            try
            {
                var file = Path.Combine(dir, "a.zip");
                var content = Encoding.UTF8.GetBytes("Getriebe");
                FileZipHelper.SaveZipFile(file, "daten/g.txt", content);
                Assert.Equal(content, FileZipHelper.GetZipFileEntry(file, "daten/g.txt"));
                Assert.Throws<IOException>(() => FileZipHelper.SaveZipFile(file, "x", content));
                Assert.Throws<ArgumentException>(() => FileZipHelper.GetZipFileEntry(file, "g.txt"));
                Assert.Throws<FileNotFoundException>(() => FileZipHelper.GetZipFileEntry(Path.Combine(dir, "none.zip"), "g.txt"));

                var source = Directory.CreateDirectory(Path.Combine(dir, "src", "sub")).Parent!.FullName;
                File.WriteAllText(Path.Combine(source, "sub", "m.txt"), "Motor");
                FileZipHelper.CompressDirectory(source, Path.Combine(dir, "b.zip"));
                FileZipHelper.ExtractToDirectory(Path.Combine(dir, "b.zip"), Path.Combine(dir, "out"));
                Assert.Equal("Motor", File.ReadAllText(Path.Combine(dir, "out", "sub", "m.txt")));
            }
            finally
            {
                Directory.Delete(dir, true);
            }
        }
    }
}
