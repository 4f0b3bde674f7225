Imports System.IO
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Lib.Last.Importe.CsvImport
Imports NORROVIO.Load
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.Load.Zeitverlauf
Imports Telerik.Windows.Documents.Spreadsheet.FormatProviders
Imports Telerik.Windows.Documents.Spreadsheet.FormatProviders.TextBased.Csv

Namespace [Lib]

    ''' <summary>
    ''' The CSV load import as 002's import dialog runs it: the file read into a table of text cells
    ''' (as 002's CsvHelper does), each file column given a name and a unit, the rows turned into the
    ''' time segments of the load case of a load profiler.
    ''' </summary>
    <Collection("Repositories")>
    Public Class CsvImportTests
        Inherits Katalog

        Private Shared Function Lesen(text As String) As DataTable
            Dim datei = Path.GetTempFileName()
            Try
                File.WriteAllText(datei, text)
                Using stream As New FileStream(datei, FileMode.Open)
                    Dim csv As New CsvFormatProvider
                    Dim tabelle As New DataTableFormatProvider
                    tabelle.ExportSettings.HasHeaderRow = False
                    Using workbook = csv.Import(stream)
                        Return tabelle.Export(workbook.ActiveWorksheet)
                    End Using
                End Using
            Finally
                File.Delete(datei)
            End Try
        End Function

        ''' <summary>Columns t [s], n_a [Hz], T_a [Nm] in this order, as the unit drop-downs hand them over.</summary>
        Private Shared Function Zuordnung() As List(Of EinheitUndMaß)
            Dim einheiten = Repositories.Current.EinheitRepository
            Return New List(Of EinheitUndMaß) From {
                New EinheitUndMaß(0, Maß.Zeit, einheiten.GetEinheit(Maß.Zeit, 1S), "t"),
                New EinheitUndMaß(1, Maß.Drehzahl, einheiten.GetEinheit(Maß.Drehzahl, 7S), "n_a"),
                New EinheitUndMaß(2, Maß.Drehmoment, einheiten.GetEinheit(Maß.Drehmoment, 1S), "T_a")}
        End Function

        Private Shared Function NeuerLastfall() As KomplexeLastFall
            Return New NORROVIORitzelZahnstange(New NORROVIOApps(Applikation.Allgemein), New Object, New Betriebsdaten).CalcLastFall
        End Function

        <Fact>
        Public Sub Importieren_TurnsRowsIntoSegments()
            Dim manager As New CsvImportManager(Lesen("t,n_a,T_a" & vbCrLf & "s,Hz,Nm" & vbCrLf & "1,10,5" & vbCrLf & "2,20,8" & vbCrLf))
            Dim vorschau = manager.GetDataTableMitEinheit()
            Dim lastfall = NeuerLastfall()

            manager.Importieren(True, lastfall, Nothing, Nothing, Nothing, Nothing, Nothing, Zuordnung(), "Segment", False, 0, False)

            ' The preview keeps the names, units and the two number rows.
            Assert.Equal({"t", "n_a", "T_a"}, vorschau.Columns.Select(Function(c) c.Name))
            Assert.Equal("Hz", vorschau.Columns(1).Einheit.Einheit)
            Assert.Equal(2, vorschau.Table.Rows.Count)
            ' Speeds go into the calculation unit 1/min (10 Hz = 600 1/min); a missing end speed takes the start speed.
            Dim segmente = lastfall.ZeitIntervalle.Cast(Of EinzelSegment)().ToList()
            Assert.Equal({1.0, 2.0}, segmente.Select(Function(s) s.Zeit))
            Assert.Equal({600.0, 1200.0}, segmente.Select(Function(s) Math.Round(s.StartGeschwindigkeit, 6)))
            Assert.Equal({600.0, 1200.0}, segmente.Select(Function(s) Math.Round(s.EndGeschwindigkeit, 6)))
            Assert.All(segmente, Sub(s) Assert.Equal("Segment", s.Beschreibung))
        End Sub

        <Fact>
        Public Sub Importieren_TurnsAbsoluteTimesIntoDurationsAndDropsTheLastRow()
            ' Times 0, 1, 3 give the durations 1 and 2; the last row has no successor.
            Dim manager As New CsvImportManager(Lesen("t,n_a,T_a" & vbCrLf & "s,Hz,Nm" & vbCrLf & "0,10,5" & vbCrLf & "1,20,8" & vbCrLf & "3,30,9" & vbCrLf))
            manager.GetDataTableMitEinheit()
            Dim lastfall = NeuerLastfall()

            manager.Importieren(False, lastfall, Nothing, Nothing, Nothing, Nothing, Nothing, Zuordnung(), "Segment", False, 0, False)

            Assert.Equal({1.0, 2.0}, lastfall.ZeitIntervalle.Cast(Of EinzelSegment)().Select(Function(s) s.Zeit))
        End Sub

        <Fact>
        Public Sub Importieren_BringsTheMotorsSpeedsThroughTheGearboxToTheLoad()
            ' A motor trace of 1,000 1/min through a gearbox of ratio 5 runs the load at 200 1/min.
            Dim manager As New CsvImportManager(Lesen("t,n_a,T_a" & vbCrLf & "s,1/min,Nm" & vbCrLf & "1,1000,6" & vbCrLf))
            manager.GetDataTableMitEinheit()
            Dim spalten = Zuordnung()
            spalten(1) = New EinheitUndMaß(1, Maß.Drehzahl, Repositories.Current.EinheitRepository.GetEinheit(Maß.Drehzahl, 5S), "n_a")
            Dim lastfall = NeuerLastfall()

            manager.Importieren(True, lastfall, New Global.NORROVIO.DriveControl.Entities.Getriebe With {.Uebersetzung = 5}, Nothing, Nothing, Nothing, Nothing, spalten, "Segment", False, 0, False)

            Assert.Equal(200.0, Math.Round(lastfall.ZeitIntervalle.Cast(Of EinzelSegment)().Single().StartGeschwindigkeit, 6))
        End Sub

        <Fact>
        Public Sub Importieren_JoinsALinearSegmentsEndSpeedToTheNextStartSpeed()
            ' With an interpolated curve the first segment runs from 1 to 3, the speed the second one starts at.
            Dim manager As New CsvImportManager(Lesen("t,v_a" & vbCrLf & "s,m/s" & vbCrLf & "1,1" & vbCrLf & "2,3" & vbCrLf))
            manager.GetDataTableMitEinheit()
            Dim einheiten = Repositories.Current.EinheitRepository
            Dim spalten As New List(Of EinheitUndMaß) From {
                New EinheitUndMaß(0, Maß.Zeit, einheiten.GetEinheit(Maß.Zeit, 1S), "t"),
                New EinheitUndMaß(1, Maß.Geschwindigkeit, einheiten.GetEinheit(Maß.Geschwindigkeit, 1S), "v_a")}
            Dim lastfall = NeuerLastfall()
            lastfall.NORROVIOApps.CurrentAppDefaults.Bewegungstyp = BewegungsTyp.Linear

            manager.Importieren(True, lastfall, Nothing, Nothing, Nothing, Nothing, Nothing, spalten, "Segment", False, 0, True)

            Dim segmente = lastfall.ZeitIntervalle.Cast(Of EinzelSegment)().ToList()
            Assert.NotEqual(segmente(0).StartGeschwindigkeit, segmente(0).EndGeschwindigkeit)
            Assert.Equal(segmente(1).StartGeschwindigkeit, segmente(0).EndGeschwindigkeit)
        End Sub

        <Fact>
        Public Sub Importieren_RejectsAColumnNamedTwice()
            Dim manager As New CsvImportManager(Lesen("t,n_a,T_a" & vbCrLf & "s,Hz,Nm" & vbCrLf & "1,10,5" & vbCrLf))
            manager.GetDataTableMitEinheit()
            Dim spalten = Zuordnung()
            spalten.Add(New EinheitUndMaß(3, Maß.Zeit, spalten(0).Einheit, "t"))

            Assert.Throws(Of InvalidOperationException)(Sub() manager.Importieren(True, NeuerLastfall(), Nothing, Nothing, Nothing, Nothing, Nothing, spalten, "Segment", False, 0, False))
        End Sub

    End Class

End Namespace
