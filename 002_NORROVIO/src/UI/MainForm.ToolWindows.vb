' Wires the project menu commands and the New button to the open, save and close routines, and
' maps the application toggle buttons to and from the Applikation enum. It also builds and manages
' four docked tool windows: the Messuhr chart, the message list, the expert results and the
' calculation results. CreateToolWindowControls must run before LoadToolWindows, because both of
' its branches hand those control instances to dock windows. LoadToolWindows then either restores
' a saved XML layout or creates default windows and sizes them. The chart refresh, result and
' undo/redo helpers read the current control path from _regelstreckenManager.
' LadeAuslegungBeimStartDerAnwendung consumes one-shot start values when the application starts.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.UI.Common
Imports System.IO
Imports System.Runtime.CompilerServices
Imports NORROVIO.Activation
Imports NORROVIO.Calc.Ergebnisse
Imports NORROVIO.Calc.Core
Imports NORROVIO.UI.Controls
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Konstanten.Dateinamen
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren
Imports NORROVIO.DriveControl.Regelstrecke.Getriebe
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.UI.Last.Controls
Imports PELNOVAN.Tools
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Entities.Extensions

Imports Telerik.WinControls
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking
Imports Telerik.WinControls.UI.TabStrip

Namespace UI
Partial Public Class MainForm
    Inherits NorrovioForm

#Region "EventMethods"

#Region "MainForm"

    ''' <summary>
    ''' Unlike the open and close handlers, this one shows no save-changes prompt before delegating.
    ''' </summary>
    Private Sub NeuesProjektMenuItem_Click(sender As Object, e As EventArgs) Handles NeuesProjektMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        NeuesProjektStarten()
    End Sub

    Private Sub ProjektÖffnenMenuItem_Click(sender As Object, e As EventArgs) Handles ProjektÖffnenMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        ' A False result from the save-changes prompt cancels the open, and an empty string is
        ' passed as the path.
        If Not ZeigeÄnderungenSpeichernMeldung() Then Return
        DateiOeffnen("")
    End Sub

    Private Sub ProjektSchließenMenuItem_Click(sender As Object, e As EventArgs) Handles ProjektSchließenMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        If Not ZeigeÄnderungenSpeichernMeldung() Then Return
        ' All designs are closed before the dock window values are reset, and only after the
        ' save-changes prompt returned True.
        AlleAuslegungenSchließen()
        ResetDockWindowValues()
    End Sub

    Private Sub SpeichernMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        ' The flag is False for the plain Save menu item and True for Save As.
        DateiSpeichern(False)
    End Sub

    Private Sub SpeichernUnterMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernUnterMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        DateiSpeichern(True)
    End Sub

    Private Sub NORROVIOBeendenMenuItem_Click(sender As Object, e As EventArgs) Handles NORROVIOBeendenMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        ' Closing goes through the form's normal Close path rather than ending the application
        ' directly.
        Me.Close()
    End Sub

    Private Sub NeuButton_Click(sender As Object, e As EventArgs) Handles NeuButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' The New button always starts a design for Applikation.Allgemein, whichever toggle button
        ' is currently on.
        NeueAuslegung(Applikation.Allgemein)
    End Sub
#End Region

#End Region

#Region "HelperMethods"

#Region "Low Level"

    ''' <summary>
    ''' Compares by reference with Is, so only the exact button elements on this form match. Any
    ''' other element, including Nothing, throws InvalidOperationException. This is the inverse of
    ''' SetApplikation.
    ''' </summary>
    Private Function GetLastfallEnumWert(lastfallToggleButton As RadToggleButtonElement) As Applikation
        Select Case True
            Case lastfallToggleButton Is ApplikationAllgemeinerLastfallToggleButton
                Return Applikation.Allgemein
            Case lastfallToggleButton Is ApplikationDrehtischToggleButton
                Return Applikation.Drehtisch
            Case lastfallToggleButton Is ApplikationSpindelToggleButton
                Return Applikation.Spindel
            Case lastfallToggleButton Is ApplikationRitzelZahnstangeToggleButton
                Return Applikation.RitzelZahnstange
            Case lastfallToggleButton Is ApplikationRiemenToggleButton
                Return Applikation.Riemen
            Case lastfallToggleButton Is ApplikationFörderbandToggleButton
                Return Applikation.Förderband
            Case lastfallToggleButton Is ApplikationSchubkurbelToggleButton
                Return Applikation.Schubkurbel
            Case lastfallToggleButton Is ApplikationZentrumswicklerToggleButton
                Return Applikation.Zentrumswickler
            Case lastfallToggleButton Is ApplikationKontaktwicklerToggleButton
                Return Applikation.Kontaktwickler
            Case lastfallToggleButton Is ApplikationFahrantriebToggleButton
                Return Applikation.Fahrantrieb
            Case Else
                Throw New InvalidOperationException("Nicht unterstützter Lastfall ausgewählt!")
        End Select
    End Function

    ''' <summary>
    ''' Turns on exactly one application toggle button from code, holding _toggleStateChangedByUser
    ''' at False while the toggle states change.
    ''' </summary>
    Private Sub SetApplikation(gewaehlteApplikation As Applikation)
        ' The previous value is saved and put back in Finally rather than forced to True, so a
        ' nested call keeps the flag its caller had.
        Dim vorherigerToggleStateChangedByUser = _toggleStateChangedByUser
        Try
            _toggleStateChangedByUser = False
            ' All buttons are cleared first, so only the selected one ends in the On state.
            ResetApplikationToggleButtons()

            Select Case gewaehlteApplikation
                Case Applikation.Allgemein
                    ApplikationAllgemeinerLastfallToggleButton.ToggleState = ToggleState.On
                Case Applikation.Drehtisch
                    ApplikationDrehtischToggleButton.ToggleState = ToggleState.On
                Case Applikation.Spindel
                    ApplikationSpindelToggleButton.ToggleState = ToggleState.On
                Case Applikation.RitzelZahnstange
                    ApplikationRitzelZahnstangeToggleButton.ToggleState = ToggleState.On
                Case Applikation.Riemen
                    ApplikationRiemenToggleButton.ToggleState = ToggleState.On
                Case Applikation.Förderband
                    ApplikationFörderbandToggleButton.ToggleState = ToggleState.On
                Case Applikation.Schubkurbel
                    ApplikationSchubkurbelToggleButton.ToggleState = ToggleState.On
                Case Applikation.Zentrumswickler
                    ApplikationZentrumswicklerToggleButton.ToggleState = ToggleState.On
                Case Applikation.Kontaktwickler
                    ApplikationKontaktwicklerToggleButton.ToggleState = ToggleState.On
                Case Applikation.Fahrantrieb
                    ApplikationFahrantriebToggleButton.ToggleState = ToggleState.On
                Case Else
                    ' An unknown enum value throws here, but Finally still restores the flag.
                    Throw New UnhandledEnumValueException(gewaehlteApplikation)
            End Select
        Finally
            _toggleStateChangedByUser = vorherigerToggleStateChangedByUser
        End Try
    End Sub

    ''' <summary>
    ''' Returns without doing anything when there is no control path or no Calc. The chart content
    ''' and the window title are refreshed even when the window stays hidden. The window is shown
    ''' only if _messuhrAnzeigen is set and the control path overlay is not active.
    ''' </summary>
    Private Sub SetMessuhrenGrafiken(regelstrecke As IRegelstrecke, Optional neuerMessuhrAufrufsort As MessuhrGrafikAufrufsort? = Nothing)
        If regelstrecke Is Nothing Then Return
        If regelstrecke.Calc Is Nothing Then Return

        ' The optional call location is passed through unchanged, including Nothing when the
        ' caller gave none.
        MessuhrenGrafik.RefreshMessuhr(regelstrecke.LetzteKalkulation.LastBerechnungsErgebnis.NorrovioApps, regelstrecke.Calc, neuerMessuhrAufrufsort)
        SetMessuhrenGrafikWindowText()
        If Not _messuhrAnzeigen OrElse _regelstreckenOverlayAktiv Then Return

        ' TempValue receives the current minimum size, a setter for it and a function returning
        ' the size last recorded with the chart shown. Showing the window happens inside its Using
        ' scope.
        Using New TempValue(Of Size)(
            Me.DocumentContainer.SizeInfo.MinimumSize,
            Sub(value) Me.DocumentContainer.SizeInfo.MinimumSize = value,
            Function() _letzteDocumentContainerGroesseMitMessuhrenGrafik,
            Nothing)

            MessuhrenGrafikToolWindow.Show()
            ' Only in NORROVIO45 is the chart's current location written back to the control path,
            ' followed by a refresh of the picture box selection.
            If Main.gApp.IstNORROVIO45 Then
                regelstrecke.AktuelleMessuhr = MessuhrenGrafik.MessuhrenChartSettings.CurrentMessuhrOrt
                regelstrecke.RefreshMessuhrPictureBoxSelection()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Motor and the two gearbox locations use fixed language codes. Every other location uses the
    ''' Sprachcode of the current Messuhr settings.
    ''' </summary>
    Private Sub SetMessuhrenGrafikWindowText()
        Dim SprachCodeId_messuhren_aufrufsort As String
        Dim windowText As String

        SprachCodeId_messuhren_aufrufsort = String.Empty

        Select Case MessuhrenGrafik.MessuhrenChartSettings.CurrentMessuhrOrt
            Case MessuhrGrafikAufrufsort.Motor
                SprachCodeId_messuhren_aufrufsort = "Regelstrecke_Motor"

            Case MessuhrGrafikAufrufsort.GetriebeKennfeld
                SprachCodeId_messuhren_aufrufsort = "Regelstrecke_GetriebeKennfeld"

            Case MessuhrGrafikAufrufsort.GetriebeWoehlerlinien
                SprachCodeId_messuhren_aufrufsort = "Regelstrecke_GetriebeWoehlerlinien"

            Case Else
                SprachCodeId_messuhren_aufrufsort = MessuhrenGrafik.MessuhrenChartSettings.CurrentMessuhrSettings.Sprachcode
        End Select

        windowText = Main.gApp.Language.Text(SprachCodeId_messuhren_aufrufsort)
        MessuhrenGrafikToolWindow.Text = windowText

        ' A floating window sits in its own parent form, whose caption must be set separately to
        ' show the same title.
        If MessuhrenGrafikToolWindow.IsInFloatingMode Then
            MessuhrenGrafikToolWindow.FloatingParent.Text = windowText
        End If
    End Sub

    Private Sub SetErgebnisControls(aktuellerKern As KalkulationsKern)
        ' The ?. operator makes the whole chain Nothing when no kernel is given, so both controls
        ' then receive Nothing. Otherwise each result is converted with ToDriveControl into a new
        ' list.
        Ergebnisse.Ergebnisse = aktuellerKern?.Ergebnisse.Werte.GetAll().Select(Function(ergebnis) ergebnis.ToDriveControl).ToList()
        ' Both result controls share the same list instance instead of each holding its own copy.
        ExpertenErgebnisse.Ergebnisse = Ergebnisse.Ergebnisse

        ' The loading state is cleared only after the data is assigned, in both controls.
        Ergebnisse.IsLoading = False
        ExpertenErgebnisse.IsLoading = False
    End Sub

    ''' <summary>
    ''' Layout is suspended on both tool windows while each control resets, and is resumed after
    ''' both are done.
    ''' </summary>
    Private Sub ResetErgebnisControls()
        ErgebnisseToolWindow.SuspendLayout()
        ExpertenErgebnisseToolWindow.SuspendLayout()

        For Each ergebnisControl As IErgebnisse In New List(Of IErgebnisse) From {Ergebnisse, ExpertenErgebnisse}
            ergebnisControl.Reset()
        Next

        ErgebnisseToolWindow.ResumeLayout()
        ExpertenErgebnisseToolWindow.ResumeLayout()
    End Sub

    ''' <summary>
    ''' The query is deferred, so each enumeration reads Dock.DockWindows again;
    ''' ResetDockWindowStates relies on this after re-docking.
    ''' </summary>
    Private Function GetGeöffneteAuslegungsfenster() As IEnumerable(Of DockWindow)
        Return Dock.DockWindows.Where(Function(d) GetWindowType(d) = DockWindows.Regelstrecke)
    End Function

    Private Sub SetAenderungsControls()
        ' Without a manager, the undo and redo buttons keep whatever state they already had.
        If _regelstreckenManager Is Nothing Then Return

        RueckgaengigButton.Enabled = _regelstreckenManager.RueckgaengigVerfuegbar
        WiederherstellenButton.Enabled = _regelstreckenManager.WiederholenVerfuegbar
    End Sub

    Private Sub MessuhrOeffnen(sender As Object, e As MessuhrOeffnenEventArgs)
        ' Setting the flag first lets the following refresh pass the show gate in
        ' SetMessuhrenGrafiken, unless the overlay is active.
        _messuhrAnzeigen = True
        SetMessuhrenGrafiken(_regelstreckenManager.AktuelleRegelstrecke, e.MessuhrGrafikAufrufsort)
    End Sub

    Private Sub RegelstreckeTitelGeändert(sender As Object, e As EventArgs)
        ' The title is taken from the manager's current control path, not from the sender of the
        ' event.
        GetDockWindowByRegelstrecke(_regelstreckenManager.AktuelleRegelstrecke).Text = GetDocumentWindowTitle(_regelstreckenManager.AktuelleRegelstrecke.Titel)
    End Sub

    Private Sub SetErgebnisControl(progressBar As DynamicProgressBar, ergebnis As Calc.Ergebnisse.ErgebnisItem)
        ' A Nothing result clears the item shown by the progress bar.
        progressBar.ErgebnisItem = ergebnis?.ToDriveControl
    End Sub

#End Region

#Region "High Level"

#Region "LayoutXml"

    Private Function GetLayoutDateipfad() As String
        ' A single file in the user path serves restoring, resetting and deleting the layout.
        Return Path.Combine(GetUserPath(), "WindowLayout.xml")
    End Function

#End Region

#Region "Setup & Teardown"

    ''' <summary>
    ''' Adds the special output shaft message at most once. The current DataSource is copied into a
    ''' new list, the message is appended only when the shaft is active and its code is absent, and
    ''' the new list is then assigned back. Example: codes A and B with an active shaft give A, B
    ''' and Abtriebswelle_Sonderabtriebswelle, and a second call adds nothing. An inactive shaft
    ''' removes nothing.
    ''' </summary>
    Private Sub SonderabtriebswellenMeldungAktualisieren(sonderwelle As SonderAbtriebswelle)
        Dim meldung = New DriveControl.Regelstrecke.Meldungen.Meldung("Abtriebswelle_Sonderabtriebswelle")
        Dim meldungListe = New List(Of DriveControl.Regelstrecke.Meldungen.Meldung)(MeldungenGridView.DataSource)

        If sonderwelle.Aktiv AndAlso Not MeldungenGridView.DataSource.Any(Function(m) m.Meldungscode = meldung.Meldungscode) Then
            meldungListe.Add(meldung)
            MeldungenGridView.DataSource = meldungListe
        End If

    End Sub

    ''' <summary>
    ''' Returns False when there is no current control path or no gearbox. Otherwise it is True only
    ''' for the two discontinued lifecycle states.
    ''' </summary>
    Private Function GetriebeAbgekuendigtOderInServicePhase() As Boolean
        Return _regelstreckenManager.AktuelleRegelstrecke?.Getriebe IsNot Nothing AndAlso
               {GetriebeLifecycleStatus.AbgekuendigtServicePhase, GetriebeLifecycleStatus.Abgekuendigt}.Contains(_regelstreckenManager.AktuelleRegelstrecke.Getriebe.Lifecycle_Status)
    End Function

#Region "Dock"

#Region "Controls"

    ''' <summary>
    ''' Each call creates new control instances, which replace those held in the fields.
    ''' </summary>
    Private Sub CreateToolWindowControls()
        MessuhrenGrafik = New NORROVIO.UI.Last.Controls.MessuhrenGrafik
        MeldungenGridView = New NORROVIO.UI.Controls.MeldungenGridView
        ExpertenErgebnisse = New NORROVIO.UI.Controls.ExpertenErgebnisse
        Ergebnisse = New NORROVIO.UI.Controls.Ergebnisse
    End Sub

#End Region

#Region "ToolWindows"

    ''' <summary>
    ''' Restores the saved layout only when the config allows it, the file exists, and the saved DPI
    ''' is not 100 by 100 and equals the monitor's effective DPI. On a DPI mismatch, the file is
    ''' deleted and default windows are created instead. Any exception while restoring, including a
    ''' missing window type in LoadToolWindowControls, closes the splash screen, reports a corrupt
    ''' layout, deletes the file, sets _layoutXmlNichtSpeichern and exits the application.
    ''' </summary>
    Private Sub LoadToolWindows()
        ' Dock changes are batched in a transaction block, and Finally guarantees that the block
        ' ends on every return path.
        Dock.BeginTransactionBlock()

        Try
            If Main.gApp.Environment.Config.FensteranordnungWiederherstellen AndAlso File.Exists(GetLayoutDateipfad()) Then
                Try
                    If Main.gApp.Environment.Config.ZuletztVerwendeterMonitorDpi <> New SizeF(100, 100) AndAlso Main.gApp.Environment.Config.ZuletztVerwendeterMonitorDpi = NativeMethods.GetMonitorDpi(Screen.FromControl(Me), NativeMethods.DpiType.Effective) Then
                        Dock.LoadFromXml(GetLayoutDateipfad(), False)
                        ' Padding is added when either axis scales above 1; for example, a width
                        ' factor of 1.25 gives a 3-pixel padding.
                        If DPI.Skalierung.SkalierungsFaktor.Width > 1 OrElse
                            DPI.Skalierung.SkalierungsFaktor.Height > 1 Then Dock.RootElement.Padding = New Padding(3)
                        LoadToolWindowControls()
                        ' The early Return still runs Finally, so a restored layout also gets the
                        ' default minimum size.
                        Return
                    End If
                Catch ex As Exception
                    If RadSplashScreenManager.SplashInstance IsNot Nothing Then
                        RadSplashScreenManager.Close()
                        RadSplashScreenManager.SplashInstance.Dispose()
                    End If

                    MsgBox("Corrupted layout detected. Please restart the application to reset the layout to default.", MsgBoxStyle.Critical)
                    File.Delete(GetLayoutDateipfad())
                    _layoutXmlNichtSpeichern = True
                    System.Windows.Forms.Application.Exit()
                    Return
                End Try
                ' Reached only when the DPI check failed, so a layout saved under different DPI
                ' settings is discarded.
                File.Delete(GetLayoutDateipfad())
            End If
            CreateToolWindows()
            ' Pending dock operations are flushed before the new windows' tab strips are named and
            ' sized.
            Dock.FlushTransactions()
            SetDockWindowInitialProperties()
        Finally
            Dock.EndTransactionBlock()
            ' Runs after both paths and lowers the document minimum width from the 800 set in
            ' SetDockWindowInitialProperties to a scaled 650.
            SetDocumentDefaultMinimumSize()
        End Try

    End Sub

    Private Sub SetDocumentDefaultMinimumSize()
        DocumentContainer.SizeInfo.MinimumSize = New Size(650, 0).Scale(Me)
    End Sub

    Private Sub LoadToolWindowControls()
        ' Host windows are keyed by window type. Two windows of the same type make ToDictionary
        ' throw, and a missing type makes Item throw. Inside LoadToolWindows, both cases end in
        ' the corrupt-layout path.
        Dim windows As Dictionary(Of DockWindows, HostWindow) = Dock.GetWindows(Of HostWindow)().ToDictionary(Function(w) GetWindowType(w))

        MessuhrenGrafikToolWindow = windows.Item(DockWindows.Messuhr)
        MessuhrenGrafikToolWindow.LoadContent(MessuhrenGrafik)

        MeldungenGridViewToolWindow = windows.Item(DockWindows.Meldungsliste)
        MeldungenGridViewToolWindow.LoadContent(MeldungenGridView)

        ExpertenErgebnisseToolWindow = windows.Item(DockWindows.Expertenergebnisse)
        ExpertenErgebnisseToolWindow.LoadContent(ExpertenErgebnisse)

        ErgebnisseToolWindow = windows.Item(DockWindows.Berechnungsergebnisse)
        ErgebnisseToolWindow.LoadContent(Ergebnisse)
    End Sub

    ''' <summary>
    ''' Only the Messuhr window gets a Close button and is allowed to float, auto-hide or be hidden.
    ''' The other three windows get only the system menu.
    ''' </summary>
    Private Sub CreateToolWindows()

        MessuhrenGrafikToolWindow = Dock.DockControl(MessuhrenGrafik, DockPosition.Right)
        MessuhrenGrafikToolWindow.Name = "Messuhr"
        MessuhrenGrafikToolWindow.ToolCaptionButtons = ToolStripCaptionButtons.Close Or ToolStripCaptionButtons.SystemMenu
        MessuhrenGrafikToolWindow.AllowedDockState = AllowedDockState.Docked Or AllowedDockState.AutoHide Or AllowedDockState.Hidden Or AllowedDockState.Floating

        MeldungenGridViewToolWindow = Dock.DockControl(MeldungenGridView, DockPosition.Bottom)
        MeldungenGridViewToolWindow.Name = "Meldungsliste"
        MeldungenGridViewToolWindow.ToolCaptionButtons = ToolStripCaptionButtons.SystemMenu

        ExpertenErgebnisseToolWindow = Dock.DockControl(ExpertenErgebnisse, DockPosition.Right)
        ExpertenErgebnisseToolWindow.Name = "Expertenergebnisse"
        ExpertenErgebnisseToolWindow.ToolCaptionButtons = ToolStripCaptionButtons.SystemMenu

        ErgebnisseToolWindow = Dock.DockControl(Ergebnisse, DockPosition.Right)
        ErgebnisseToolWindow.Name = "Berechnungsergebnisse"
        ErgebnisseToolWindow.ToolCaptionButtons = ToolStripCaptionButtons.SystemMenu

    End Sub

    ''' <summary>
    ''' The expert tab strip is named and sized only for experts. The document container is first
    ''' fixed at 800 through its minimum, absolute and maximum sizes. Next, the chart strip gets an
    ''' unscaled absolute width of 4000. Finally, the container's maximum is cleared and its size
    ''' mode is set to Auto.
    ''' </summary>
    Private Sub SetDockWindowInitialProperties()

        With MessuhrenGrafikToolWindow
            .TabStrip.Name = "KurvenAnzeigeToolTabStrip"
            .TabStrip.SizeInfo.SizeMode = SplitPanelSizeMode.Fill
        End With

        With MeldungenGridViewToolWindow
            .TabStrip.Name = "MeldungenToolTabStrip"
            .TabStrip.SizeInfo.AbsoluteSize = New Size(0, 100).Scale(Me)
        End With

        If IstExperte() Then
            With ExpertenErgebnisseToolWindow
                .TabStrip.Name = "ExpertenErgebnisseToolTabStrip"
                .TabStrip.SizeInfo.MinimumSize = New Size(180, 0).Scale(Me)
                .TabStrip.SizeInfo.AbsoluteSize = New Size(220, 0).Scale(Me)
            End With
        End If

        With ErgebnisseToolWindow
            .TabStrip.Name = "BerechnungsErgebnisseToolTabStrip"
            .TabStrip.SizeInfo.MinimumSize = New Size(160, 0).Scale(Me)
            .TabStrip.SizeInfo.AbsoluteSize = New Size(200, 0).Scale(Me)
        End With

        DocumentContainer.SizeInfo.MinimumSize = New Size(800, 0).Scale(Me)
        DocumentContainer.SizeInfo.AbsoluteSize = New Size(800, 0).Scale(Me)
        DocumentContainer.SizeInfo.MaximumSize = New Size(800, 0).Scale(Me)

        MessuhrenGrafikToolWindow.TabStrip.SizeInfo.AbsoluteSize = New Size(4000, 0)
        DocumentContainer.SizeInfo.MaximumSize = New Size(0, 0).Scale(Me)
        DocumentContainer.SizeInfo.SizeMode = SplitPanelSizeMode.Auto
    End Sub

#End Region

    ''' <summary>
    ''' Hides the dock, docks the tool windows back to their default positions and reapplies the
    ''' initial sizes and the expert visibility. The resulting default layout is saved to the XML
    ''' file before the design windows are docked back to Fill, so the saved file is written before
    ''' those windows are placed.
    ''' </summary>
    Private Sub ResetDockWindowStates()
        Dock.Visible = False

        Dock.DockWindow(MessuhrenGrafikToolWindow, DockPosition.Right)
        Dock.DockWindow(MeldungenGridViewToolWindow, DockPosition.Bottom)

        If IstExperte() Then
            Dock.DockWindow(ExpertenErgebnisseToolWindow, DockPosition.Right)
        End If

        Dock.DockWindow(ErgebnisseToolWindow, DockPosition.Right)

        SetDockWindowInitialProperties()

        UpdateExpertenergebnisseWindowVisibility()

        Dock.SaveToXml(GetLayoutDateipfad)

        For Each window In GetGeöffneteAuslegungsfenster()
            Dock.DockWindow(window, DockPosition.Fill)
        Next

        Dock.Visible = True

        ' The default minimum is applied last, replacing the 800 set while the properties were
        ' reapplied.
        SetDocumentDefaultMinimumSize()
    End Sub

    ''' <summary>
    ''' Non-experts have the window hidden rather than removed, so it still exists for later layout
    ''' operations.
    ''' </summary>
    Private Sub UpdateExpertenergebnisseWindowVisibility()
        If IstExperte() Then
            ExpertenErgebnisseToolWindow.Show()
        Else
            ExpertenErgebnisseToolWindow.Hide()
        End If
    End Sub

#End Region

    Private Sub SetErgebnisseMotorLabel(regelstrecke As IRegelstrecke)
        ' A null control path or motor, and any design mode other than the two named ones, gives
        ' only the Motor line. The two known modes add a second line with their name.
        If regelstrecke?.Motor Is Nothing Then
            Ergebnisse.MotorLabel.Text = Main.gApp.Language.Text("Regelstrecke_Motor")

        ElseIf regelstrecke.Motor.Motorauslegung = DriveControl.Motorauslegung.Nenndatenauslegung Then
            Ergebnisse.MotorLabel.Text = Main.gApp.Language.Text("Regelstrecke_Motor") & vbNewLine & Main.gApp.Language.Text("norrovio_Nenndatenauslegung")

        ElseIf regelstrecke.Motor.Motorauslegung = DriveControl.Motorauslegung.Kennlinienauslegung Then
            Ergebnisse.MotorLabel.Text = Main.gApp.Language.Text("Regelstrecke_Motor") & vbNewLine & Main.gApp.Language.Text("norrovio_Kennlinienauslegung")

        Else
            Ergebnisse.MotorLabel.Text = Main.gApp.Language.Text("Regelstrecke_Motor")

        End If

    End Sub

    ''' <summary>
    ''' Creation and modification fields get the same license values. Date.Now is read separately
    ''' for each date, so the two times can differ slightly.
    ''' </summary>
    Private Function GetLicenseStandardProjektdaten() As Projekt
        Dim licenseInfo = New License()
        Return New Projekt() With {
            .ErstellDatum = Date.Now,
            .ErstellerFirma = licenseInfo.Firma,
            .ErstellerNachname = licenseInfo.Nachname,
            .ErstellerVorname = licenseInfo.Vorname,
            .ErstellAnrede = licenseInfo.Anrede,
            .ErstellEMail = licenseInfo.EMail,
            .ErstellTelefon = licenseInfo.Telefon,
            .ErstellTitel = licenseInfo.Titel,
            .GeaendertDatum = Date.Now,
            .GeaendertFirma = licenseInfo.Firma,
            .GeaendertNachname = licenseInfo.Nachname,
            .GeaendertVorname = licenseInfo.Vorname,
            .GeaendertAnrede = licenseInfo.Anrede,
            .GeaendertEMail = licenseInfo.EMail,
            .GeaendertTelefon = licenseInfo.Telefon,
            .GeaendertTitel = licenseInfo.Titel
        }
    End Function

    ''' <summary>
    ''' The start file path takes priority and is cleared after use, so later calls skip it. That
    ''' branch loads the file without calling ResetProjekt.
    ''' </summary>
    Private Sub LadeAuslegungBeimStartDerAnwendung()
        If Not String.IsNullOrEmpty(_dateiPfadBeimErstenStart) Then
            DateiLaden(_dateiPfadBeimErstenStart)
            _dateiPfadBeimErstenStart = Nothing
            Return
        End If

        ResetProjekt()

        ' A start application is likewise used once and cleared; without one, the design falls
        ' back to Applikation.Allgemein.
        If _startApplikationBeimErstenStart.HasValue Then
            NeueAuslegung(_startApplikationBeimErstenStart.Value)
            _startApplikationBeimErstenStart = Nothing
            Return
        End If

        NeueAuslegung(Applikation.Allgemein)
    End Sub

#End Region

#End Region

#End Region
End Class
End Namespace
