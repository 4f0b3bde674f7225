Imports System.IO
Imports System.Windows.Forms
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.UI.Last
Imports NORROVIO.Tests.Tools.Programm

Namespace Selection

    ''' <summary>
    ''' The complex load definition's export and files on the general load case of a
    ''' design: the time points export, and .lpdx files saved and opened in the dialog that the load
    ''' control's button opens with the design's applications. Each modal dialog is answered from a
    ''' timer inside its modal loop (Tools.Programm.Modal); one without an answer fails the test.
    ''' </summary>
    Public Class KomplexeLastDateiTests
        Implements IDisposable

        Private ReadOnly _manager As Global.NORROVIO.UI.Manager.RegelstreckenManager
        Private ReadOnly _fenster As New Form With {.Width = 1280, .Height = 900}
        Private ReadOnly _control As Global.NORROVIO.UI.Last.Controls.KomplexeLastdefinition
        Private ReadOnly _datei As String = Path.Combine(Path.GetTempPath(), "norrovio-" & Guid.NewGuid().ToString("N") & ".lpdx")
        Private ReadOnly _antworten As New Dictionary(Of String, Action(Of Form))

        Public Sub New()
            Starten()
            _manager = Entwurf(_fenster, New Global.NORROVIO.UI.Controls.Regelstrecke)
            _manager.ApplikationWechseln(Applikation.Allgemein)
            _manager.LastfallWechseln(Lastfall.KomplexeLast)
            _control = Feld(Of IEnumerable(Of Object))(_manager.ApplikationsManager, "LastControls").OfType(Of Global.NORROVIO.UI.Last.Controls.KomplexeLastdefinition)().Single()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _manager.Dispose()
            _fenster.Dispose()
            File.Delete(_datei)
        End Sub

        ''' <summary>Answers each dialog by its type's name; one without an answer fails the test.</summary>
        Private Sub Modal(handler As Action)
            Tools.Programm.Modal(handler, Sub(f) _antworten(f.GetType().Name)(f))
        End Sub

        ''' <summary>Opens the load definition with the load control's button, runs the steps in it, then Apply.</summary>
        Private Sub Definition(schritte As Action(Of KomplexeLastDefinition))
            _antworten("KomplexeLastDefinition") = Sub(f)
                                                       schritte(DirectCast(f, KomplexeLastDefinition))
                                                       Feld(Of Telerik.WinControls.UI.RadButton)(f, "UebernehmenButton").PerformClick()
                                                   End Sub
            ' Mono's file dialogs: the name typed into the file box, then OK.
            _antworten("DialogForm") = Sub(f)
                                           Alle(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = _datei
                                           f.AcceptButton.PerformClick()
                                       End Sub
            Modal(Sub() Feld(Of Telerik.WinControls.UI.RadButton)(_control, "LastdefinitionButton").PerformClick())
        End Sub

        ''' <summary>A move of the given time and distance (rule 1/3) with the dialog's applications.</summary>
        Private Shared Sub Bewegung(d As KomplexeLastDefinition, zeit As Double, weg As Double)
            Dim hub = d.KomplexeLast.AddNewBewegung(d.NorrovioApps, "Hub", Nothing)
            hub.BeschlRegel = Beschleunigungsregel.Regel_1_3 : hub.InputType = ZeitWegGeschwEingabetyp.ZeitWeg
            hub.Zeit = zeit : hub.Weg = weg : hub.Calculate()
        End Sub

        ''' <summary>The general load case's process torque is named T like the time column: both show.</summary>
        <Fact>
        Public Sub Zeitpunkte_AllgemeinerLastfall_ZeigtZeitUndProzessmomentT()
            Dim apps = Global.NORROVIO.Extensions.LastControlExtensions.GetNorrovioApps(_control)
            Dim segment = _control.KomplexeLast.AddNewSegment(apps, "Anfahren", Nothing)
            segment.Zeit = 2 : segment.EndGeschwindigkeit = 100 : segment(1).StartWert = 10 : segment(1).EndWert = 30 : segment.Calculate()

            Using export As New SegmenteZeitpunkteExport With {.KomplexeLast = _control.KomplexeLast, .NORROVIOApps = apps}
                export.Show()
                Feld(Of Telerik.WinControls.UI.RadRadioButton)(export, "ZeitpunkteRadioButton").IsChecked = True
                Dim zeile = Feld(Of Telerik.WinControls.UI.RadGridView)(export, "LastRadGridView").Rows.First(Function(r) Math.Abs(CDbl(r.Cells("T").Value) - 1) < 0.000001)
                Assert.Equal(20, CDbl(zeile.Cells(KomplexeLastFall.GetZeitpunkteColName(apps.CurrentAppDefaults.ZusatzDatenDefaults(1))).Value), 6)
            End Using
        End Sub

        <Fact>
        Public Sub Lpdx_ZweiBewegungenGespeichert_KommenInEinerNeuenLastZurueck()
            Definition(Sub(d)
                           Bewegung(d, 2, 90) : Bewegung(d, 3, 180)
                           With d.KomplexeLast.ZeitIntervalle.Cast(Of Bewegung)().First()
                               .AnfangsRuckInputType = RuckEingabetyp.Absolut : .EndRuckInputType = RuckEingabetyp.Absolut
                           End With
                           Feld(Of ToolStripButton)(d, "tsbSave").PerformClick()
                       End Sub)
            ' A new load, as the control makes on the next read.
            _control.KomplexeLast = Nothing
            Definition(Sub(d)
                           Assert.Empty(d.KomplexeLast.ZeitIntervalle)
                           Feld(Of ToolStripButton)(d, "tsbOpen").PerformClick()
                       End Sub)
            Assert.Equal({(2.0, 90.0), (3.0, 180.0)}, _control.KomplexeLast.ZeitIntervalle.Cast(Of Bewegung)().Select(Function(b) (Math.Round(b.Zeit, 9), Math.Round(b.Weg, 9))))
            ' The first move's absolute jerk input comes back, the second keeps percent.
            Assert.Equal({RuckEingabetyp.Absolut, RuckEingabetyp.Prozentual}, _control.KomplexeLast.ZeitIntervalle.Cast(Of Bewegung)().Select(Function(b) b.AnfangsRuckInputType).ToArray())
        End Sub

        ''' <summary>
        ''' A text file named .lpdx: the load stays as it was, and Sub Main's handler of UI-thread
        ''' exceptions shows the program's error dialog with the parser's message.
        ''' </summary>
        <Fact>
        Public Sub Lpdx_KeineLastdefinition_LastBleibtUndFehlerdialog()
            File.WriteAllText(_datei, "keine Lastdefinition")
            Dim fehler As Exception = Nothing
            Definition(Sub(d)
                           Bewegung(d, 2, 90)
                           fehler = Record.Exception(Sub() Feld(Of ToolStripButton)(d, "tsbOpen").PerformClick())
                           Assert.Single(d.KomplexeLast.ZeitIntervalle)
                       End Sub)
            Assert.IsType(Of Xml.XmlException)(fehler)

            Dim text As String = Nothing
            _antworten("ExceptionHandlerDialog") = Sub(f)
                                                       text = String.Join(" ", Alle(f).Select(Function(c) c.Text))
                                                       f.Close()
                                                   End Sub
            Modal(Sub() Global.NORROVIO.Main.HandleException(fehler))
            Assert.Contains(fehler.Message, text)
        End Sub

    End Class

End Namespace
