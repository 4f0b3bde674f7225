Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load
Imports NORROVIO.UI.Last
Imports NORROVIO.Tests.Tools.Programm

Namespace Selection

    ''' <summary>
    ''' The CSV export and import of a complex load's segments and the gauges' Excel
    ''' export, on the load of a design's complex load case; file dialogs and boxes answered
    ''' from a timer.
    ''' </summary>
    Public Class SegmentExportTests
        Implements IDisposable

        Private ReadOnly _manager As Global.NORROVIO.UI.Manager.RegelstreckenManager
        Private ReadOnly _strecke As Global.NORROVIO.UI.Controls.Regelstrecke
        Private ReadOnly _fenster As New Form With {.Width = 1280, .Height = 900}
        Private ReadOnly _apps As NORROVIOApps
        Private ReadOnly _last As KomplexeLastFall
        Private ReadOnly _datei As String = Path.Combine(Path.GetTempPath(), "norrovio-segmente-" & Guid.NewGuid().ToString("N") & ".csv")
        Private ReadOnly _timer As New Timer With {.Interval = 100}

        Public Sub New()
            Starten()
            _strecke = New Global.NORROVIO.UI.Controls.Regelstrecke
            _manager = Entwurf(_fenster, _strecke)
            _manager.LastfallWechseln(Lastfall.KomplexeLast)
            Dim control = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").OfType(Of Global.NORROVIO.UI.Last.Controls.KomplexeLastdefinition)().Single()
            _apps = Global.NORROVIO.Extensions.LastControlExtensions.GetNorrovioApps(control)
            _last = control.KomplexeLast
            _last.NORROVIOApps = _apps
            Dim name = Global.NORROVIO.Main.gApp.Language.Text("norrovio_Segment")
            Dim anfahren = _last.AddNewSegment(_apps, name, Nothing)
            anfahren.Zeit = 2 : anfahren.EndGeschwindigkeit = 100 : anfahren.Calculate()
            Dim bremsen = _last.AddNewSegment(_apps, name, Nothing)
            bremsen.Zeit = 1 : bremsen.StartGeschwindigkeit = 100 : bremsen(1).StartWert = 5 : bremsen(1).EndWert = 8 : bremsen.Calculate()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
            _manager.Dispose()
            _fenster.Dispose()
            File.Delete(_datei)
        End Sub

        ''' <summary>
        ''' Answers every modal form once, inside its own loop: the file dialog with the file, Mono's
        ''' "overwrite?" with its first button, the gauges' export with its Export button. A form still
        ''' open after three seconds is closed, so no test waits for a user.
        ''' </summary>
        Private Sub Antworten()
            Dim gesehen As New Dictionary(Of Form, Integer)
            AddHandler _timer.Tick,
                Sub()
                    If New StackTrace().ToString().Contains("DoEvents") Then Return
                    For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToArray()
                        Dim dialog = f, runde As Integer = 0
                        gesehen.TryGetValue(dialog, runde)
                        gesehen(dialog) = runde + 1
                        If runde = 30 Then dialog.BeginInvoke(New Action(Sub() dialog.Close()))
                        If runde <> 0 Then Continue For
                        dialog.BeginInvoke(New Action(
                            Sub()
                                Select Case dialog.GetType().Name
                                    Case "DialogForm"
                                        Alle(dialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = _datei
                                        dialog.AcceptButton.PerformClick()
                                    Case "MessageBoxForm"
                                        Alle(dialog).OfType(Of Button)().First().PerformClick()
                                    Case "MessuhrenGrafikExcelExport"
                                        Feld(Of Telerik.WinControls.UI.RadDropDownList)(dialog, "DezimaltrennzeichenDropDown").SelectedValue = Anderes
                                        Feld(Of Telerik.WinControls.UI.RadButton)(dialog, "ExportButton").PerformClick()
                                End Select
                            End Sub))
                    Next
                End Sub
            _timer.Start()
        End Sub

        Private Function Exportieren() As SegmenteZeitpunkteExport
            Dim export As New SegmenteZeitpunkteExport With {.KomplexeLast = _last, .NORROVIOApps = _apps}
            export.Show()
            ' The filter row's unit cells are made once the load handler is done, as the grid lays out.
            System.Windows.Forms.Application.DoEvents()
            Antworten()
            Feld(Of Telerik.WinControls.UI.RadButton)(export, "ExportierenButton").PerformClick()
            Return export
        End Function

        ''' <summary>The decimal separator the culture does not use, as a user picks it in an export.</summary>
        Private Shared ReadOnly Anderes As String = If(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator = ",", ".", ",")

        Private Shared Function Felder(zeile As String, Optional dezimaltrennzeichen As String = Nothing) As String()
            Return zeile.Split(Global.NORROVIO.Lib.Csv.Dezimaltrennzeichen.GetCsvSeparator(CChar(If(dezimaltrennzeichen, NumberFormatInfo.CurrentInfo.NumberDecimalSeparator))))
        End Function

        <Fact>
        Public Sub Segmente_AlsCsvExportiert_MitEinheitenzeileNachDerFilterzeile()
            Using export As New SegmenteZeitpunkteExport With {.KomplexeLast = _last, .NORROVIOApps = _apps}
                export.Show()
                System.Windows.Forms.Application.DoEvents()
                ' The user picks ms for the time in the filter row's unit drop-down: the values follow.
                Dim zeit = Alle(Feld(Of Control)(export, "LastRadGridView")).OfType(Of ComboBox)().First()
                zeit.SelectedIndex = zeit.Items.IndexOf("ms")
                ' The numbers follow the decimal separator the user picks.
                Feld(Of Telerik.WinControls.UI.RadDropDownList)(export, "DezimaltrennzeichenDropDown").SelectedValue = Anderes
                Antworten()
                Feld(Of Telerik.WinControls.UI.RadButton)(export, "ExportierenButton").PerformClick()
            End Using

            Dim zeilen = File.ReadAllLines(_datei)
            Assert.Equal(4, zeilen.Length)
            Assert.Equal({"", "", "ms"}, Felder(zeilen(1), Anderes).Take(3))
            ' The process torque columns (additional data) carry their unit too.
            Assert.Equal("Nm", Felder(zeilen(1), Anderes)(10))
            Assert.Equal("2000" & Anderes & "000", Felder(zeilen(2), Anderes)(2))
            Assert.Equal("8" & Anderes & "000", Felder(zeilen(3), Anderes)(11))
        End Sub

        <Fact>
        Public Sub Export_InEineBenutzteDatei_SchreibtNichtsUndBleibtOffen()
            File.WriteAllText(_datei, "alt")
            Using New FileStream(_datei, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                Using export = Exportieren()
                    Assert.NotEqual(DialogResult.OK, export.DialogResult)
                End Using
            End Using
            Assert.Equal("alt", File.ReadAllText(_datei))
        End Sub

        <Fact>
        Public Sub Segmente_AusCsvImportiert_ErsetzenDieSegmente()
            Dim s = CultureInfo.CurrentCulture.TextInfo.ListSeparator
            File.WriteAllLines(_datei, {String.Join(s, "t", "n_a", "n_e", "T_a"), String.Join(s, "s", "1/min", "1/min", "Nm"),
                                        String.Join(s, 1, 0, 120, 3), String.Join(s, 2, 120, 120, 4), String.Join(s, 1, 120, 0, 2)})

            Using import As New SegmenteZeitpunkteImportIndividuell(_last, False)
                import.Show()
                import.GetType().GetMethod("LoadCSVFile", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(import, {_datei})
                Feld(Of Telerik.WinControls.UI.RadButton)(import, "ÜbernehmenButton").PerformClick()
                Assert.Equal(DialogResult.OK, import.DialogResult)
            End Using

            Assert.Equal({1.0, 2.0, 1.0}, _last.ZeitIntervalle.Select(Function(i) i.Zeit))
            Assert.Equal(120, _last.ZeitIntervalle(1).StartGeschwindigkeit, 6)
        End Sub

        <Fact>
        Public Sub Messuhren_ExcelExport_SchreibtZeitUndMessuhrwerteMitEinheiten()
            _strecke.Getriebe = Global.NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebe().Single(Function(g) g.Produktschluessel = "NP090-5-1B")
            Dim grafik As New Global.NORROVIO.UI.Last.Controls.MessuhrenGrafik With {.Dock = DockStyle.Right}
            _fenster.Controls.Add(grafik)
            grafik.RefreshMessuhr(_strecke.LetzteKalkulation.LastBerechnungsErgebnis.NorrovioApps, _strecke.Calc, Nothing)

            Antworten()
            Feld(Of ToolStripButton)(grafik, "tsbExport").PerformClick()

            Dim zeilen = File.ReadAllLines(_datei)
            Assert.Equal({"", "s"}, Felder(zeilen(1), Anderes).Take(2))
            Assert.All(Felder(zeilen(1), Anderes).Skip(2), Sub(einheit) Assert.NotEmpty(einheit))
            ' The time of the first row in the decimal separator the user picked.
            Assert.Equal("0" & Anderes & "000", Felder(zeilen(2), Anderes)(1))
            ' One row per time step over the 3 s cycle.
            Assert.True(zeilen.Length > 100)
        End Sub

    End Class

End Namespace
