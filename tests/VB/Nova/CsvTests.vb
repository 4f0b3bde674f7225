Imports System.Data
Imports System.IO
Imports Nova.Export.Excel
Imports Nova.Import.CSV

Namespace Nova

    Public Class CsvTests

        <Fact>
        Public Sub WriterCsvIsReadBackByReader()
            Dim table As New DataTable("Teile")
            table.Columns.Add("Name", GetType(String))
            table.Columns.Add("Menge", GetType(Integer))
            table.Columns.Add("Preis", GetType(Double))
            table.Rows.Add("Welle; lang", 3, 12.5)
            table.Rows.Add("Lager", 10, DBNull.Value)

            Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
            Try
                Dim writer As New Writer()
                writer.NumberFormat.NumberDecimalSeparator = "."
                writer.Export(table.DefaultView, file, ExportType.Csv)

                Dim reader As New Reader(ReaderSchema.AutoDetect)
                reader.NumberFormat.NumberDecimalSeparator = "."
                reader.DetectEncodingFromByteOrderMarks = True
                Dim result = reader.Import(file)

                Assert.False(reader.HasImportErrors)
                Assert.Equal({"Name", "Menge", "Preis"}, result.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
                Assert.Equal({GetType(String), GetType(Integer), GetType(Double)}, result.Columns.Cast(Of DataColumn).Select(Function(c) c.DataType))
                Assert.Equal(New Object() {"Welle; lang", 3, 12.5}, result.Rows(0).ItemArray)
                Assert.Equal(New Object() {"Lager", 10, DBNull.Value}, result.Rows(1).ItemArray)
                ' A caption other than the column name heads the column; the values stay.
                table.Columns("Menge").Caption = "Anzahl"
                Assert.StartsWith("""Name"";""Anzahl"";""Preis""" & vbCrLf & """Welle; lang"";3;12.5", writer.ToCSV(table.DefaultView))
            Finally
                IO.File.Delete(file)
            End Try
        End Sub

        <Fact>
        Public Sub ExportAndImportErrorPaths()
            Dim file = Path.GetTempFileName()
            Try
                Dim table As New DataTable("T")
                table.Columns.Add("A", GetType(String))
                ' An existing file is kept unless overriding is asked for.
                Assert.Throws(Of IOException)(Sub() Call New Writer().Export(table.DefaultView, file, ExportType.Csv))

                IO.File.WriteAllText(file, "A;B" & vbCrLf & "1;2" & vbCrLf & "3" & vbCrLf & "x;4")
                Dim reader As New Reader(ReaderSchema.SpecifiedSchema)
                Dim schema As New DataTable()
                schema.Columns.Add("A", GetType(Integer))
                schema.Columns.Add("B", GetType(Integer))
                reader.Schema = schema
                Dim result = reader.Import(file)
                ' The short line is dropped, the unparsable cell reported and its row kept.
                Assert.Equal(2, result.Rows.Count)
                Assert.Equal(New Integer() {3, 4}, reader.ImportErrors.Select(Function(e) e.Line))
            Finally
                IO.File.Delete(file)
            End Try
            Assert.Throws(Of FileNotFoundException)(Sub() Call New Reader(ReaderSchema.AllString).Import(file))
        End Sub

        <Fact>
        Public Sub NameTypeBezeichnerTakesTypesFromLineTwoAndSkipsDescriptions()
            Dim inhalt = "Neu;Alt" & vbCrLf & "String;Double" & vbCrLf & "Neue Spalte;Alte Spalte" & vbCrLf & "Nennstrom;1,5"
            Using reader As New StreamReader(New MemoryStream(Text.Encoding.UTF8.GetBytes(inhalt)))
                Dim csv As New Reader(ReaderSchema.NameTypeBezeichner)
                csv.NumberFormat.NumberDecimalSeparator = ","
                Dim result = csv.Import(reader)
                Assert.Equal({GetType(String), GetType(Double)}, result.Columns.Cast(Of DataColumn).Select(Function(c) c.DataType))
                Assert.Equal(New Object() {"Nennstrom", 1.5}, Assert.Single(result.Rows.Cast(Of DataRow)).ItemArray)
            End Using
            ' Without a header the first line is data, and its wider value types the column too.
            Using reader As New StreamReader(New MemoryStream(Text.Encoding.UTF8.GetBytes("2,5;a" & vbCrLf & "3;b")))
                Dim csv As New Reader(ReaderSchema.AutoDetect) With {.ColumnNamesInFirstLine = False}
                csv.NumberFormat.NumberDecimalSeparator = ","
                Dim result = csv.Import(reader)
                Assert.False(csv.HasImportErrors)
                Assert.Equal(New Object() {2.5, 3.0}, result.Rows.Cast(Of DataRow).Select(Function(r) r(0)))
            End Using
        End Sub

    End Class

End Namespace
