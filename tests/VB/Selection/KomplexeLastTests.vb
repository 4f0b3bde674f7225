Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.UI.Last
Imports NORROVIO.Tests.Tools.Programm

Namespace Selection

    ''' <summary>
    ''' The complex load definition of a design, opened on the load of a design's
    ''' complex load case as its button opens it: segments and a move edited and deleted through the
    ''' dialog's own handlers (modal dialogs answered from a timer), its chart, and the segment CSV import.
    ''' </summary>
    Public Class KomplexeLastTests
        Implements IDisposable

        Private ReadOnly _manager As Global.NORROVIO.UI.Manager.RegelstreckenManager
        Private ReadOnly _fenster As New Form With {.Width = 1280, .Height = 900}
        Private ReadOnly _apps As NORROVIOApps
        Private ReadOnly _control As Global.NORROVIO.UI.Last.Controls.KomplexeLastdefinition
        Private ReadOnly _definition As KomplexeLastDefinition
        Private ReadOnly _meldungen As Boolean = Global.NORROVIO.DriveControl.Manager.MessageBoxManager.MsgBoxAnzeigen
        Private ReadOnly _datei As String = Path.Combine(Path.GetTempPath(), "norrovio-komplexelast-" & Guid.NewGuid().ToString("N") & ".csv")

        Public Sub New()
            Starten()
            _manager = Entwurf(_fenster, New Global.NORROVIO.UI.Controls.Regelstrecke)
            _manager.LastfallWechseln(Lastfall.KomplexeLast)
            _control = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").OfType(Of Global.NORROVIO.UI.Last.Controls.KomplexeLastdefinition)().Single()
            _apps = Global.NORROVIO.Extensions.LastControlExtensions.GetNorrovioApps(_control)
            _definition = New KomplexeLastDefinition(_control.KomplexeLast, _apps, _control.PositionCheckingTool, Global.NORROVIO.Extensions.LastControlExtensions.GetDriveControlEntity(_control))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Global.NORROVIO.DriveControl.Manager.MessageBoxManager.MsgBoxAnzeigen = _meldungen
            _definition.Dispose()
            _manager.Dispose()
            _fenster.Dispose()
            File.Delete(_datei)
        End Sub

        Private Shared Function Aufruf(objekt As Object, name As String, ParamArray argumente As Object()) As Object
            Return objekt.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, argumente.Select(Function(a) If(a Is Nothing, GetType(Object), a.GetType())).ToArray(), Nothing).Invoke(objekt, argumente)
        End Function

        Private Shared Sub Klicken(form As Control, knopf As String)
            Feld(Of Telerik.WinControls.UI.RadButton)(form, knopf).PerformClick()
        End Sub

        ''' <summary>The complex load control of the design switched to another application.</summary>
        Private Function Lastdefinition(applikation As Applikation) As Global.NORROVIO.UI.Last.Controls.KomplexeLastdefinition
            _manager.ApplikationWechseln(applikation)
            _manager.LastfallWechseln(Lastfall.KomplexeLast)
            Return Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").OfType(Of Global.NORROVIO.UI.Last.Controls.KomplexeLastdefinition)().Single()
        End Function

        ''' <summary>Two segments named as the program names new ones, the second with a process torque.</summary>
        Private Function Segmente() As KomplexeLastFall
            Dim last = _definition.KomplexeLast
            ' Bound to the design's applications, as the load control binds its load (SetLast).
            last.NORROVIOApps = _apps
            Dim name = Global.NORROVIO.Main.gApp.Language.Text("norrovio_Segment")
            Dim anfahren = last.AddNewSegment(_apps, name, Nothing)
            anfahren.Zeit = 2 : anfahren.EndGeschwindigkeit = 100 : anfahren.Calculate()
            Dim bremsen = last.AddNewSegment(_apps, name, Nothing)
            bremsen.Zeit = 1 : bremsen.StartGeschwindigkeit = 100 : bremsen(1).StartWert = 5 : bremsen(1).EndWert = 8 : bremsen.Calculate()
            Return last
        End Function

        Private Function Bewegung(last As KomplexeLastFall) As Global.NORROVIO.Load.Zeitverlauf.Bewegung
            Dim hub = last.AddNewBewegung(_apps, "Hub", Nothing)
            hub.BeschlRegel = Beschleunigungsregel.Regel_1_3 : hub.InputType = ZeitWegGeschwEingabetyp.ZeitWeg
            hub.Zeit = 3 : hub.Weg = 200 : hub.Pause = 0.5 : hub.Calculate()
            Return hub
        End Function

        <Fact>
        Public Sub SegmentUndBewegung_BearbeitenUndLoeschen_TabelleUndDiagrammFolgen()
            Dim last = Segmente()
            Bewegung(last)
            _definition.Show()
            Dim grid = Feld(Of Telerik.WinControls.UI.RadGridView)(_definition, "LastRadGridView")
            Assert.Equal(6, grid.Rows.Count)
            ' Cells without a value (an unbound column) in the move's rows merge as empty.
            Dim leer As New Telerik.WinControls.UI.GridViewTextBoxColumn("Leer")
            grid.Columns.Add(leer)
            Aufruf(_definition, "MergeVertically", grid, {leer.Index})
            Assert.Equal(Drawing.Color.Transparent, grid.Rows(5).Cells(leer.Index).Style.ForeColor)
            grid.Columns.Remove(leer)

            grid.Rows(0).IsCurrent = True
            Modal(Sub() Aufruf(_definition, "mnuEdit_Click", Nothing, EventArgs.Empty),
                  Sub(f)
                      Eingeben(Feld(Of Control)(f, "SegmentZeit_TechnischerWert"), "3")
                      Eingeben(Feld(Of Control)(f, "SegmentRuckProzentual_TechnischerWert"), "50")
                      Klicken(f, "UebernehmenButton")
                  End Sub)
            Assert.Equal(3, last.ZeitIntervalle(0).Zeit, 6)
            ' The chart's speed profile ends with the cycle: 3 + 1 + 3 + 0.5 s.
            Aufruf(_definition, "tsbTwoGraphs_Click", Nothing, EventArgs.Empty)
            Dim daten = Feld(Of XYChartNet.XYChartNETCtl)(_definition, "XyChart").ChartData
            Assert.Equal(7.5, Enumerable.Range(0, daten.GetLength(0)).Max(Function(i) daten(i, 0)), 6)

            ' The move's last phase selected: deleting asks, and removes the whole move.
            grid.Rows(5).IsCurrent = True
            Global.NORROVIO.DriveControl.Manager.MessageBoxManager.MsgBoxAnzeigen = True
            Modal(Sub() Aufruf(_definition, "mnuLoeschen_Click", Nothing, EventArgs.Empty), Sub(f) f.DialogResult = DialogResult.Yes)
            Assert.Equal(2, last.ZeitIntervalle.Count)
            Assert.Equal(2, grid.Rows.Count)
        End Sub

        ''' <summary>
        ''' A rack and pinion's move with absolute jerk and rule 1/3 opens with both selected and is
        ''' taken on OK, though its unused end percentage lies outside 0 to 100; after the additional-data chart
        ''' (two quantities) its chart shows its four curves again. A move with a start percentage of 150 is refused.
        ''' </summary>
        <Fact>
        Public Sub BewegungMitRuck_OeffnetMitSeinerEingabeartUndZeigtAlleKurven()
            Dim control = Lastdefinition(Applikation.RitzelZahnstange)
            Dim apps = Global.NORROVIO.Extensions.LastControlExtensions.GetNorrovioApps(control)
            Dim hub = control.KomplexeLast.AddNewBewegung(apps, "Hub", Nothing)
            hub.InputType = ZeitWegGeschwEingabetyp.ZeitWeg : hub.Zeit = 3 : hub.Weg = 200 : hub.Pause = 0.5
            hub.MitBeschlRegel = True : hub.BeschlRegel = Beschleunigungsregel.Regel_1_3
            hub.MitRuck = True : hub.AnfangsRuckInputType = RuckEingabetyp.Absolut : hub.EndRuckInputType = RuckEingabetyp.Absolut
            hub.AnfangsRuck = 1000 : hub.EndRuck = 1000 : hub.EndSKurveProz = 150 : hub.Calculate()
            Dim oeffnen = Function() New LastSegment(ZeitintervallTyp.Bewegung, False, False, Global.NORROVIO.Extensions.LastControlExtensions.GetDriveControlEntity(control)) With {
                .NorrovioApps = apps, .Bewegung = hub, .ChartSettings = control.KomplexeLast.ChartSettings}
            Using dialog = oeffnen()
                dialog.Show()
                Assert.True(Feld(Of RadioButton)(dialog, "RuckAbsolutBewegungRadioButton").Checked)
                Assert.Equal(Beschleunigungsregel.Regel_1_3, DirectCast(Feld(Of Telerik.WinControls.UI.RadDropDownList)(dialog, "BeschleunigungsregelBewegungDropDown").SelectedValue, BeschlRegel).Typ)
                Dim seiten = Feld(Of Telerik.WinControls.UI.RadPageView)(dialog, "LastSegmentRadPageView")
                seiten.SelectedPage = Feld(Of Telerik.WinControls.UI.RadPageViewPage)(dialog, "fraBewZD")
                seiten.SelectedPage = Feld(Of Telerik.WinControls.UI.RadPageViewPage)(dialog, "BewegungsprofilRadPageViewPage")
                Dim chart = Feld(Of XYChartNet.XYChartNETCtl)(dialog, "XYChart")
                Assert.Equal({True, True, True, True}, Enumerable.Range(0, 4).Select(Function(i) chart.Profile(i).Visible))
                Klicken(dialog, "UebernehmenButton")
                Assert.Equal(DialogResult.OK, dialog.DialogResult)
            End Using

            hub.AnfangsRuckInputType = RuckEingabetyp.Prozentual : hub.EndRuckInputType = RuckEingabetyp.Prozentual : hub.AnfangsSKurveProz = 150 : hub.EndSKurveProz = 20
            Using dialog = oeffnen()
                dialog.Show()
                Klicken(dialog, "UebernehmenButton")
                Assert.NotEqual(DialogResult.OK, dialog.DialogResult)
            End Using
        End Sub

        ''' <summary>
        ''' A centre winder's complex load keeps a version per motion type: a segment ending at
        ''' 100 m/s, changed to 50 after switching to rotation, ends at 100 m/s again after switching back.
        ''' </summary>
        <Fact>
        Public Sub Zentrumswickler_BewegungstypZurueck_StelltDieLastDesTypsWiederHer()
            Dim control = Lastdefinition(Applikation.Zentrumswickler)
            Dim daten = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").OfType(Of Global.NORROVIO.UI.Last.Controls.Wickler.Applikationsdaten)().Single()
            daten.Bewegung = BewegungsTyp.Linear
            Dim apps = Global.NORROVIO.Extensions.LastControlExtensions.GetNorrovioApps(control)
            Dim anfahren = control.KomplexeLast.AddNewSegment(apps, "Anfahren", Nothing)
            anfahren.Zeit = 2 : anfahren.EndGeschwindigkeit = 100 : anfahren.Calculate()

            daten.Bewegung = BewegungsTyp.Rotation
            control.KomplexeLast.ZeitIntervalle(0).EndGeschwindigkeit = 50
            daten.Bewegung = BewegungsTyp.Linear
            Assert.Equal(100, control.KomplexeLast.ZeitIntervalle(0).EndGeschwindigkeit, 6)
        End Sub

        ''' <summary>
        ''' In a travel drive's segment and move dialogs, the row with the centripetal force button (Fz) asks the
        ''' mass row and the dialog once each, though another row follows it.
        ''' </summary>
        <Fact>
        Public Sub Fahrantrieb_IntervallDialog_FragtJedenZentripetalkraftLieferantenEinmal()
            Dim control = Lastdefinition(Applikation.Fahrantrieb)
            Dim apps = Global.NORROVIO.Extensions.LastControlExtensions.GetNorrovioApps(control)
            For Each typ In {ZeitintervallTyp.Segment, ZeitintervallTyp.Bewegung}
                Using dialog As New LastSegment(typ, False, False, Global.NORROVIO.Extensions.LastControlExtensions.GetDriveControlEntity(control)) With {
                    .NorrovioApps = apps, .EinzelSegment = control.KomplexeLast.AddNewSegment(apps, "Fz", Nothing),
                    .Bewegung = control.KomplexeLast.AddNewBewegung(apps, "Fz", Nothing), .ChartSettings = control.KomplexeLast.ChartSettings}
                    dialog.Show()
                    Dim segment = typ = ZeitintervallTyp.Segment
                    Dim fz = Feld(Of Control)(dialog, If(segment, "ZusaetzlicheDaten1TableLayoutPanel", "ZusaetzlicheDaten2TableLayoutPanel")).Controls(If(segment, "SZDR2", "BZDR2"))
                    Assert.Equal(2, Feld(Of [Delegate])(fz, "ZentripetalkraftDatenBenoetigtEvent").GetInvocationList().Length)
                End Using
            Next
        End Sub

        ''' <summary>
        ''' With one additional quantity, the additional-data chart puts each interval after
        ''' the one before it, as it does with two: 2 + 1 s of segments and a 3.5 s move end at 6.5 s.
        ''' </summary>
        <Fact>
        Public Sub ZusatzdatenDiagramm_MitEinerGroesse_ReihtDieIntervalleAneinander()
            Dim last = Segmente()
            Bewegung(last)
            Dim zaehler As Integer() = Nothing
            Dim tabelle(12, 7) As Double
            For Each intervall In last.ZeitIntervalle
                If TypeOf intervall Is EinzelSegment Then
                    CType(intervall, EinzelSegment).ZusatzDatenList.RemoveRange(1, CType(intervall, EinzelSegment).ZusatzDatenList.Count - 1)
                    Global.NORROVIO.Helpers.XYChartKomplexeLastHelper.AddEinzelSegmentZusatzDataToPointArray(intervall, zaehler, tabelle, 2)
                Else
                    CType(intervall, Global.NORROVIO.Load.Zeitverlauf.Bewegung).ZusatzDatenList.RemoveRange(1, CType(intervall, Global.NORROVIO.Load.Zeitverlauf.Bewegung).ZusatzDatenList.Count - 1)
                    Global.NORROVIO.Helpers.XYChartKomplexeLastHelper.AddDrawZusatzDataToPointArray(intervall, zaehler, tabelle, 2)
                End If
            Next
            Assert.Equal(12, zaehler(0))
            Assert.Equal({0.0, 2.0, 2.0, 3.0, 3.0}, Enumerable.Range(0, 5).Select(Function(i) Math.Round(tabelle(i, 0), 6)))
            Assert.Equal(6.5, tabelle(11, 0), 6)
        End Sub

        ''' <summary>A segment copied once and pasted twice gives two intervals of their own.</summary>
        <Fact>
        Public Sub SegmentKopiert_ZweimalEingefuegt_SindZweiIntervalle()
            Dim last = Segmente()
            _definition.Show()
            Feld(Of Telerik.WinControls.UI.RadGridView)(_definition, "LastRadGridView").Rows(1).IsCurrent = True
            Aufruf(_definition, "mnuKopieren_Click", Nothing, EventArgs.Empty)
            Aufruf(_definition, "mnuAnfEinfuegen_Click", Nothing, EventArgs.Empty)
            Aufruf(_definition, "mnuAnfEinfuegen_Click", Nothing, EventArgs.Empty)
            Assert.Equal(4, last.ZeitIntervalle.Count)
            Assert.NotSame(last.ZeitIntervalle(2), last.ZeitIntervalle(3))
        End Sub

        ''' <summary>
        ''' With the time shown in ms, the segment table gives the running end time in ms too:
        ''' segments of 2 and 1 s end at 2000 and 3000 ms.
        ''' </summary>
        <Fact>
        Public Sub SegmentTabelle_ZeitInMs_FortlaufendeZeitInMs()
            Dim config = Global.NORROVIO.Main.gApp.Environment.Config
            Dim einheiten = config.Benutzereinheiten
            Dim ms = New Dictionary(Of Global.NORROVIO.DriveControl.Einheiten.Maß, Short)(einheiten)
            ms(Global.NORROVIO.DriveControl.Einheiten.Maß.Zeit) = 2
            config.Benutzereinheiten = ms
            Try
                Dim tabelle = New KomplexeLastTabellenManager(Segmente(), _apps).UpdateDataSet()
                Assert.Equal({2000.0, 3000.0}, tabelle.Rows.Cast(Of System.Data.DataRow)().Select(Function(r) Math.Round(CDbl(r("Tf")), 6)))
            Finally
                config.Benutzereinheiten = einheiten
            End Try
        End Sub

        ''' <summary>
        ''' The design's load button opens the definition with File > Import enabled, and a
        ''' CSV file of two segments imported through it replaces the move.
        ''' </summary>
        <Fact>
        Public Sub ImportUeberDieLastdefinition_ErsetztDieSegmente()
            File.WriteAllText(_datei, "t,n_a,n_e" & vbCrLf & "s,1/min,1/min" & vbCrLf & "2,0,100" & vbCrLf & "3,100,40" & vbCrLf)
            Bewegung(_control.KomplexeLast)
            Dim import As Boolean
            Modal(Sub() Klicken(_control, "LastdefinitionButton"),
                  Sub(f)
                      If TypeOf f Is KomplexeLastDefinition Then
                          import = Feld(Of ToolStripMenuItem)(f, "mnuImport").Enabled
                          Feld(Of ToolStripMenuItem)(f, "mnuImport").PerformClick()
                          Klicken(f, "UebernehmenButton")
                      ElseIf TypeOf f Is SegmenteZeitpunkteImportIndividuell Then
                          Aufruf(f, "LoadCSVFile", _datei)
                          Klicken(f, "ÜbernehmenButton")
                      End If
                  End Sub)
            Assert.True(import)
            Dim segmente = _control.KomplexeLast.ZeitIntervalle.Cast(Of EinzelSegment)().ToList()
            Assert.Equal({2.0, 3.0}, segmente.Select(Function(s) s.Zeit))
            Assert.Equal({0.0, 100.0}, segmente.Select(Function(s) Math.Round(s.StartGeschwindigkeit, 6)))
            Assert.Equal({100.0, 40.0}, segmente.Select(Function(s) Math.Round(s.EndGeschwindigkeit, 6)))
        End Sub

        ''' <summary>
        ''' A CSV file of five columns whose headers name no quantity gets five value and unit
        ''' drop-downs side by side within the import dialog, each about as wide as its preview column,
        ''' and the value list of each offers every quantity to map its column by hand.
        ''' </summary>
        <Fact>
        Public Sub FuenfSpalten_JedeSpalteHatIhreAuswahlImDialog()
            File.WriteAllText(_datei, "Zeit,Anfang,Ende,Moment1,Moment2" & vbCrLf & "s,1/min,1/min,Nm,Nm" & vbCrLf & "2,0,100,5,8" & vbCrLf)
            Using import As New SegmenteZeitpunkteImportIndividuell(Segmente(), False)
                import.Show()
                Aufruf(import, "LoadCSVFile", _datei)
                Dim paare = Feld(Of Control)(import, "WertUndEinheitenFlowLayoutPanel").Controls.Cast(Of Control)().ToList()
                Dim spalten = Feld(Of Telerik.WinControls.UI.RadGridView)(import, "LastRadGridView").Columns
                Dim dialog = import.RectangleToScreen(import.ClientRectangle)
                Assert.Equal(5, paare.Count)
                For i = 0 To 4
                    Dim r = paare(i).RectangleToScreen(paare(i).ClientRectangle)
                    Assert.True(dialog.Contains(r), r.ToString())
                    Assert.InRange(r.Width, spalten(i).Width \ 2, spalten(i).Width * 3 \ 2)
                    If i > 0 Then Assert.True(r.Left >= paare(i - 1).RectangleToScreen(paare(i - 1).ClientRectangle).Right)
                    Dim werte = Feld(Of Telerik.WinControls.UI.RadMultiColumnComboBox)(paare(i), "WerteRadMultiColumnComboBox").EditorControl
                    Assert.Equal(werte.MasterTemplate.Rows.Count, werte.ChildRows.Count)
                Next
            End Using
        End Sub

        ''' <summary>
        ''' The additional data dialog with a change, closed and kept open by Cancel to the save
        ''' question, still hands an inertia calculator result to every interval.
        ''' </summary>
        <Fact>
        Public Sub Zusatzdaten_SchliessenAbgebrochen_RechnerErreichtAlleIntervalle()
            Dim last = Segmente()
            Using edit As New ZusatzdatenEdit(last.ZeitIntervalle, _apps, last.ZeitIntervalle(0))
                edit.Show()
                Dim zeile = edit.Controls.OfType(Of Global.NORROVIO.UI.Last.Controls.SegmentZusatzDatenRow)().First(Function(r) r.ZusatzDatenDefaults.MassentraegheitsRechnerButtonAnzeigen)
                Eingeben(zeile.StartDataTechnischerWertControl, "7")
                Assert.True(edit.Changed)
                Modal(Sub() edit.Close(), Sub(f) f.DialogResult = DialogResult.Cancel)
                Assert.True(edit.Visible)
                Modal(Sub() Klicken(zeile, "RechnerButton"), Sub(f) Klicken(f, "UebernehmenButton"))
                Dim segmente = last.ZeitIntervalle.Cast(Of EinzelSegment)().ToList()
                Assert.NotNull(segmente(0).Massentraegheitsrechner)
                Assert.Same(segmente(0).Massentraegheitsrechner, segmente(1).Massentraegheitsrechner)
            End Using
        End Sub

        <Fact>
        Public Sub BeschaedigteCsv_WirdNichtUebernommen()
            File.WriteAllText(_datei, "t;n_a" & vbCrLf & "s;1/min" & vbCrLf & "eins;x#?" & vbCrLf)
            Dim last = Segmente()

            Using import As New SegmenteZeitpunkteImportIndividuell(last, False)
                import.Show()
                Aufruf(import, "LoadCSVFile", _datei)
                Assert.Equal(0, Feld(Of Telerik.WinControls.UI.RadGridView)(import, "LastRadGridView").Rows.Count)
                Assert.False(Feld(Of Telerik.WinControls.UI.RadButton)(import, "ÜbernehmenButton").Enabled)
            End Using
            Assert.Equal(2, last.ZeitIntervalle.Count)
        End Sub

        ''' <summary>
        ''' A 4 s profile that turns forward and back every 0.1 s in its second two-second
        ''' window, at a travel of 300 throughout, is reversing: that window counts as much as the first.
        ''' </summary>
        <Fact>
        Public Sub Reversierbetrieb_ImZweitenZweiSekundenFenster_WirdErkannt()
            Dim punkte = Enumerable.Range(0, 41).Select(Function(i) New ZeitPunktDataStructure With {.t = i / 10, .s = 300, .n = If(i < 20, 100, If(i Mod 2 = 0, 100, -100))}).ToArray()
            Assert.True(CBool(Aufruf(_manager.ApplikationsManager.LastfallHandler, "IstReservierbetrieb", New AppLast With {.ZeitPunkteData = punkte})))
        End Sub

    End Class

End Namespace
