Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports Nova.UI.Printing
Imports Nova.Utility

Namespace NovaUI

    ''' <summary>
    ''' Needs the printers of tests/VB/NovaUI/printers.sh (CUPS): "PDF" as default and "Laser" with
    ''' its trays.
    ''' </summary>
    Public Class PrinterMappingTests

        Private Shared Function NewDatabase() As DataFactory
            Dim file = Path.Combine(Path.GetTempPath(), "NovaUI-" & Guid.NewGuid().ToString("N") & ".db")
            Dim factory As New DataFactory("Provider=Mono.Data.Sqlite;Data Source=" & file)
            factory.Connection.Open()
            factory.Executer("CREATE TABLE ReportPrinterMapping (ReportPrinterMappingID INTEGER PRIMARY KEY AUTOINCREMENT, Report NVARCHAR(50) NOT NULL, " &
                             "ComputerName NVARCHAR(50) NOT NULL, PrinterName NVARCHAR(50), PaperSource INT, UNIQUE (Report, ComputerName))").NonQuery()
            Return factory
        End Function

        <Fact>
        Public Sub ReportKeepsItsPrinterAndTrayPerComputer()
            Dim factory = NewDatabase()
            Dim reports As New Reports(factory, "PC1")
            Dim report = DirectCast(reports.Add("Lieferschein"), ReportDBBased)
            Assert.Same(report, reports.Add("LIEFERSCHEIN"))
            Assert.True(report.DefaultPrinterSettingsUsed)
            ' Save only updates: without a row nothing is stored until Check creates it.
            report.Save()
            Assert.False(report.Exists)
            reports.Check()
            Assert.True(report.Exists)

            Dim laser As New PrinterSettings With {.PrinterName = "Laser"}
            laser.DefaultPageSettings.PaperSource = laser.PaperSources.Cast(Of PaperSource).First(Function(s) s.Kind = PaperSourceKind.Manual)
            report.PrinterSettings = laser
            report.Save()

            Dim stored = DirectCast(New Reports(factory, "PC1").Add("Lieferschein"), ReportDBBased)
            Assert.False(stored.DefaultPrinterSettingsUsed)
            Assert.Equal("Laser", stored.PrinterName)
            Assert.Equal(PaperSourceKind.Manual, stored.PrinterSettings.DefaultPageSettings.PaperSource.Kind)
            Assert.False(DirectCast(New Reports(factory, "PC2").Add("Lieferschein"), ReportDBBased).Exists)
        End Sub

        <Fact>
        Public Sub MappingToAPrinterNotInstalledGivesTheDefaultPrinter()
            Dim factory = NewDatabase()
            factory.Executer("INSERT INTO ReportPrinterMapping (Report, ComputerName, PrinterName, PaperSource) VALUES ('Rechnung', 'PC1', 'Entfernt', 4)").NonQuery()
            Dim report As New ReportDBBased(factory, "Rechnung", "PC1")
            Assert.True(report.Exists)
            Assert.True(report.DefaultPrinterSettingsUsed)
            Assert.Equal(New PrinterSettings().PrinterName, report.PrinterName)
            Assert.Throws(Of ArgumentNullException)(Function() New ReportDBBased(factory, "Rechnung", ""))
        End Sub

        <Fact>
        Public Sub TrayForAPrinterNotInstalledIsStoredAsNone()
            Dim factory = NewDatabase()
            factory.Executer("INSERT INTO ReportPrinterMapping (Report, ComputerName, PrinterName, PaperSource) VALUES ('Rechnung', 'PC2', 'Entfernt', 4)").NonQuery()
            Using form As New frmReportPrinterMapping With {.MachineName = "PC2", .Factory = factory}
                form.Show()
                Dim grid = DirectCast(form.Controls("dgrFormularDruckerZuordnung"), C1.Win.C1TrueDBGrid.C1TrueDBGrid)
                grid.Columns.Add(New C1.Win.C1TrueDBGrid.C1DataColumn("Druckerschacht", "Druckerschacht", GetType(String)))
                grid(0, "Druckerschacht") = "Tray 1"
                Assert.Equal(DBNull.Value, grid(0, "PaperSource"))
            End Using
        End Sub

        <Fact>
        Public Sub SerializerRefusesWhatItCannotStoreOrRead()
            Assert.Throws(Of FormatException)(Sub() PrinterSettingSerializer.FromBase64String("kein Base64!"))
            Using stream As New MemoryStream
                Call New BinaryFormatter().Serialize(stream, New List(Of Integer) From {1})
                Dim foreign = Convert.ToBase64String(stream.ToArray())
                Assert.Throws(Of SerializationException)(Sub() PrinterSettingSerializer.FromBase64String(foreign))
            End Using
        End Sub

    End Class

End Namespace
