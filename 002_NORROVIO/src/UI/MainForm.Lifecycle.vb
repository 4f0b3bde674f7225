' Builds the main window and manages its lifecycle, from construction through loading, showing,
' resizing and closing. It also manages the docked windows that hold the open designs
' (Regelstrecken). The constructor sets the scaling factor, wires up logging, builds the ribbon
' and tool windows, and subscribes to application-wide events. Load then restores tool windows and
' opens a file or the startup design, and Shown reveals the ribbon and starts the background
' update check. FormClosing saves layout and configuration and removes the application-level
' subscriptions made in the constructor and InitLogging. Dock events keep the add-tab document
' last, decide which windows may close, and tear down a closed design's control.
Imports System.ComponentModel
Imports NORROVIO.DPI
Imports NORROVIO.Extensions
Imports NORROVIO.Helpers
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Docking
Imports NORROVIO.UI.Manager
Imports NORROVIO.WinApiMessages
Imports NLog
Imports PELNOVAN.Tools
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking

Namespace UI
    Partial Public Class MainForm
        Inherits NorrovioForm

        Private ReadOnly _hoverFarbe As Color = Color.FromArgb(57, 154, 173)

        Private WithEvents _regelstreckenManager As RegelstreckenManager

        Private Shared ReadOnly Logger As ILogger = LogManager.GetCurrentClassLogger()

        ''' <summary>
        ''' System commands that make WndProc suspend and resume dock drawing around their handling,
        ''' so minimizing, maximizing or restoring repaints the dock once.
        ''' </summary>
        Private Shared ReadOnly RedrawCommands As IReadOnlyCollection(Of SystemCommand) _
                         = New HashSet(Of SystemCommand) _
                         From {
                             SystemCommand.Minimize,
                             SystemCommand.Maximize,
                             SystemCommand.Restore
                         }

        Public Sub New(Optional startApplikation As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation? = Nothing, Optional dateiPfad As String = Nothing)
            ' The scaling factor must be in place before InitializeComponent, because the designer
            ' code that follows sizes controls with it.
            Skalierung.SetSkalierungsFaktor(Me.GetScalingFactor()) ' bevor das Form erstellt wird!

            ' Logging is configured before the first trace call, so the log switch from the config
            ' already applies to it.
            InitLogging()
            Logger.Trace("Fenster {0} wird initialisiert...", NameOf(MainForm))

            InitializeComponent()
            ' Mono's Form has no DpiChanged event (nor its handler type), so Me_DpiChanged is attached
            ' through reflection where the event exists.
            Dim dpiChangedEvent = GetType(Form).GetEvent("DpiChanged")
            dpiChangedEvent?.AddEventHandler(Me, [Delegate].CreateDelegate(dpiChangedEvent.EventHandlerType, Me, GetType(MainForm).GetMethod(NameOf(Me_DpiChanged), System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)))

            ' Both values are only stored here, so they can be used when the design is loaded at
            ' first start.
            _startApplikationBeimErstenStart = startApplikation
            _dateiPfadBeimErstenStart = dateiPfad

            Logger.Trace($"Fenster {NameOf(MainForm)} wird initialisiert...")

            _messuhrAnzeigen = True

            ' The ribbon stays hidden until Me_Shown has finished its startup work.
            Ribbon.Visible = False

            _regelstreckenManager = New RegelstreckenManager(gApp.Language)

            SetTitel()

            InitRibbonApplicationButton()
            InitRibbonToggleButtons()
            InitRibbonItems()
            InitRibbon()
            CreateToolWindowControls()

            ' The add-tab window only allows the tabbed-document and hidden states, so the user
            ' cannot float or dock it as a tool window.
            DocumentContainer.SizeInfo.SizeMode = SplitPanelSizeMode.Auto

            AddTabDocumentWindow.AllowedDockState = AllowedDockState.TabbedDocument Or AllowedDockState.Hidden
            AddTabDocumentWindow.TabStripItem.SvgImage = My.Resources.PlusSvg
            AddHandler AddTabDocumentWindow.TabStripItem.Click, AddressOf Dock_AddTab

            ' Context menus of the dock come from this service; the handler below suppresses all
            ' except the active-window list.
            _contextMenuService = Dock.GetService(Of ContextMenuService)()

            AddHandler Application.SpracheGeändert, AddressOf SetTranslations
            AddHandler Application.BenutzereinheitenGeändert, AddressOf BenutzereinheitenGeändert
            AddHandler _contextMenuService.ContextMenuDisplaying, AddressOf ContextMenuService_ContextMenuDisplaying

            AddHandler Application.RegelstreckeWirdBerechnet, AddressOf RegelstreckeWirdBerechnet

            ' Dock_WindowClosed does nothing until this flag is set, so windows closed or replaced
            ' during setup are not handled as user actions.
            _formInitialized = True
            ' Set only after the ribbon toggle buttons are initialized, so state changes raised
            ' during setup happen while it is still False.
            _toggleStateChangedByUser = True

            Logger.Trace($"Fenster {NameOf(MainForm)} wurde initialisiert.")
        End Sub

        Private Property DateiNameOriginal As String

        ''' <summary>
        ''' Setting the name immediately rebuilds the window title via SetTitel; Dock_WindowClosed
        ''' sets it to Nothing when the last design closes.
        ''' </summary>
        Public Property Dateiname As String
            Get
                Return _dateiname
            End Get
            Set(value As String)
                _dateiname = value
                SetTitel()
            End Set
        End Property

        Public ReadOnly Property RegelstreckenManager As RegelstreckenManager
            Get
                Return _regelstreckenManager
            End Get
        End Property

        ''' <summary>
        ''' Shortens a tab title to at most 23 characters: a 26-character title keeps its first 20
        ''' characters plus "...", while null or empty input is returned unchanged.
        ''' </summary>
        Private Shared Function GetDocumentWindowTitle(titel As String) As String
            If String.IsNullOrEmpty(titel) Then
                Return titel
            ElseIf titel.Length > 20 Then
                Return titel.Substring(0, 20) & "..."
            Else
                Return titel
            End If
        End Function

        ''' <summary>
        ''' When the user units change, the gauge graphics of the current design are redrawn so they
        ''' show values in the new units.
        ''' </summary>
        Private Sub BenutzereinheitenGeändert(sender As Object, e As EventArgs)
            Cursor.Current = Cursors.WaitCursor
            SetMessuhrenGrafiken(_regelstreckenManager.AktuelleRegelstrecke, Nothing)
        End Sub

        Private Shared Sub InitLogging()
            AddHandler Application.AutoTraceEinstellungGeaendert, AddressOf OnAutoTraceEinstellungGeaendert
            SetLogState(gApp.Environment.Config.AutoTracing)
        End Sub

        Private Shared Sub OnAutoTraceEinstellungGeaendert(sender As Object, e As ValueChangedEventArgs(Of Boolean))
            Cursor.Current = Cursors.WaitCursor
            SetLogState(e.NewValue)
        End Sub

        ''' <summary>
        ''' Logging is switched on only when auto tracing is set, the application runs in admin mode
        ''' and expert mode comes from the key; if any one is missing, logging is switched off.
        ''' </summary>
        Private Shared Sub SetLogState(autoTracing As Boolean)
            If autoTracing AndAlso CommandLine.Adminmodus AndAlso ActivationManager.IsExpertModeFromKey Then
                LogManagerHelper.EnableLogging()
            Else
                LogManagerHelper.DisableLogging()
            End If
        End Sub

        Private Sub GetriebeSerieClicked(sender As Object, e As EventArgs)
            Cursor.Current = Cursors.WaitCursor
            ' The clicked menu item carries the link to open in its Tag, so the Tag must be set on
            ' every item that uses this handler.
            Nova.Tools.StartLink(CType(sender, RadMenuItem).Tag.ToString())
        End Sub

        Private Sub ContextMenuService_ContextMenuDisplaying(sender As Object, e As ContextMenuDisplayingEventArgs)
            ' Cancelling every other menu type leaves the active-window list as the only dock
            ' context menu.
            If e.MenuType <> ContextMenuType.ActiveWindowList Then
                e.Cancel = True
            End If
        End Sub

        Private Sub Dock_AddTab(sender As Object, e As EventArgs)
            Cursor.Current = Cursors.WaitCursor

            ' Clicking the add tab opens a new general design only while fewer than the maximum
            ' number of designs are open; at the limit the click has no effect.
            If GetAnzahlOffeneRegelstrecken() < MaximaleAnzahlRegelstrecken Then
                NeueAuslegung(NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein)
            End If
        End Sub

        ''' <summary>
        ''' Runs on a language change: texts of the form, the gauge graphics and then the designs
        ''' held by the manager are switched to the new language.
        ''' </summary>
        Private Sub SetTranslations(sender As Object, e As SpracheGeändertEventArgs)
            Cursor.Current = Cursors.WaitCursor

            SetTranslations()
            SetMessuhrenGrafiken(_regelstreckenManager.AktuelleRegelstrecke, Nothing)
            _regelstreckenManager.SpracheWechseln(gApp.Language)
        End Sub

        ''' <summary>
        ''' Starts the updater and then closes the main window, which runs the normal FormClosing
        ''' path including the save prompt.
        ''' </summary>
        Private Sub UpdatesDurchführen(sender As Object, e As EventArgs)
            Dim updater = OnlineUpdate.GetUpdater()
            updater.UpdatesExecute()
            Close()
        End Sub

        ''' <summary>
        ''' Puts both result panels into loading state as soon as a calculation starts.
        ''' </summary>
        Private Sub RegelstreckeWirdBerechnet(sender As Object, e As EventArgs)
            Cursor.Current = Cursors.WaitCursor

            Ergebnisse.IsLoading = True
            ExpertenErgebnisse.IsLoading = True
        End Sub

        Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            Logger.Trace($"Load-Event von {NameOf(MainForm)} wird verarbeitet...")
            Cursor.Current = Cursors.WaitCursor

            LoadToolWindows()

            UpdateExpertenergebnisseWindowVisibility()

            ' A design file given on the command line is opened instead of the usual startup
            ' design.
            If String.IsNullOrEmpty(CommandLine.Regelstreckendatei) Then
                LadeAuslegungBeimStartDerAnwendung()
            Else
                DateiLaden(CommandLine.Regelstreckendatei)
            End If

            ' Texts and the recently used list are set after the design is loaded, so they cover
            ' the windows it created.
            SetTranslations()
            SetZuletztVerwendeteRegelstrecken()

            gApp.LadeHelpNaviControls()
            gApp.AddHelpMenuStrip(Me)

            Logger.Trace($"Load-Event von {NameOf(MainForm)} wurde verarbeitet.")
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            ' Any other message goes straight to the base handler without suspending the dock.
            If m.Msg <> &H112 Then
                MyBase.WndProc(m)
                Return
            End If

            ' Only the masked command bits are compared, because the system may set other bits in
            ' the parameter of this message.
            Dim commandId = m.WParam.ToInt32() And WParamCombiner

            If Not RedrawCommands.Contains(CType(commandId, SystemCommand)) Then
                MyBase.WndProc(m)
                Return
            End If

            ' Drawing and layout of the dock are suspended before the base handler changes the
            ' window state, so the dock is not repainted at every intermediate size.
            Dock.SuspendDrawing()
            Dock.SuspendLayout()

            MyBase.WndProc(m)

            Ribbon.Refresh()

            ' The layout and drawing are resumed while the overlay covers the dock, so the
            ' re-layout is hidden and then shown at once.
            Using OverlayManager.Show(Dock, True)
                Dock.ResumeLayout(True)
                Dock.ResumeDrawing(True)
            End Using
        End Sub

        Private Sub Me_ResizeBegin(sender As Object, e As EventArgs) Handles MyBase.ResizeBegin
            ' The start size is kept to tell in Me_ResizeEnd whether the window was resized or
            ' only moved.
            _resizeStartSize = Size

            ' These suspensions are paired with the resumes in Me_ResizeEnd, so the dock is laid
            ' out once when resizing stops.
            Dock.SuspendLayout()
            SuspendLayout()
        End Sub

        Private Sub Me_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd
            ' An unchanged size means the window was only moved, possibly to another screen, so
            ' desktop alerts follow it to the screen it now shows on.
            If _resizeStartSize = Size Then
                DesktopAlertManager.Instance.SetActiveScreen(Screen.FromControl(Me))
            End If

            ResumeLayout(True)

            Ribbon.Refresh()

            ' The overlay is shown only when the size really changed; a pure move re-lays out the
            ' dock without it.
            Using OverlayManager.Show(Dock, _resizeStartSize <> Size)
                Dock.ResumeLayout(True)
            End Using
        End Sub

        ''' <summary>
        ''' Re-reads the scaling factor for the new DPI and applies it to the message grid and both
        ''' result panels.
        ''' </summary>
        Private Sub Me_DpiChanged(sender As Object, e As EventArgs)
            Skalierung.SetSkalierungsFaktor(Me.GetScalingFactor())
            MeldungenGridView.ScaleGridView()
            Ergebnisse.Scale(Skalierung.SkalierungsFaktor)
            ExpertenErgebnisse.Scale(Skalierung.SkalierungsFaktor)
        End Sub

        Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
            Cursor.Current = Cursors.WaitCursor

            Try
                ' A False result means the user chose to stay, so the close is cancelled and
                ' nothing is saved.
                If ZeigeÄnderungenSpeichernMeldung() Then
                    Cursor.Current = Cursors.WaitCursor

                    If Not _layoutXmlNichtSpeichern AndAlso gApp.Environment.Config.FensteranordnungWiederherstellen Then
                        'Fensteranordnung speichern
                        Dock.SaveToXml(GetLayoutDateipfad())
                    End If

                    'Ort des zuletzt verwendeten Monitors speichern
                    gApp.Environment.Config.ZuletztVerwendeterMonitor = Screen.FromControl(Me)
                    'DPI des zuletzt verwendeten Monitors
                    gApp.Environment.Config.ZuletztVerwendeterMonitorDpi = Telerik.WinControls.NativeMethods.GetMonitorDpi(Screen.FromControl(Me), Telerik.WinControls.NativeMethods.DpiType.Effective)
                    'Ort des letzten Fensters
                    gApp.Environment.Config.LetzteFensterposition = RestoreBounds.Location

                    ' Monitor, monitor DPI and window position are written to the config first, so
                    ' this save stores them together with the layout setting.
                    gApp.Environment.Config.Save()

                    ' Application-level events would keep calling into this form after it is
                    ' closed, so each subscription made in the constructor and InitLogging is
                    ' removed here.
                    RemoveHandler Application.SpracheGeändert, AddressOf SetTranslations
                    RemoveHandler Application.BenutzereinheitenGeändert, AddressOf BenutzereinheitenGeändert
                    RemoveHandler _contextMenuService.ContextMenuDisplaying, AddressOf ContextMenuService_ContextMenuDisplaying
                    RemoveHandler Application.RegelstreckeWirdBerechnet, AddressOf RegelstreckeWirdBerechnet
                    RemoveHandler Application.AutoTraceEinstellungGeaendert, AddressOf OnAutoTraceEinstellungGeaendert

                    For Each i In Ribbon.StartMenuRightColumnItems
                        RemoveHandler CType(i, RadItem).Click, AddressOf NeueAuslegung
                    Next
                Else
                    e.Cancel = True
                End If
            Catch ex As Exception
                HandleException(ex)
            End Try
        End Sub

        Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
            ' The previous flag value is restored in Finally, so an outer caller that had set it
            ' keeps its state even if startup throws.
            Dim changeInternVorher = _changeIntern
            Try
                _changeIntern = True

                Logger.Trace($"Shown-Event von {NameOf(MainForm)} wird verarbeitet...")
                Cursor.Current = Cursors.WaitCursor

                WindowState = FormWindowState.Maximized

                ' If the repository was told not to load its gearboxes, the user is told that
                ' calculations and the load filter are unavailable in this mode.
                If Not NORROVIO.DriveControl.Repositories.Repositories.Current.GetriebeRepository.FensaniaGetriebeLaden Then
                    ZeigeDesktopHinweis("Kommandozeilenparameter verwendet", "Der Modus 'NoFensaniaGetriebe' wurde aktiviert. In diesem Modus startet die Anwendung schneller, es sind jedoch keine Berechnungen verfügbar und der Auslastungsfilter ist deaktiviert.", Nothing, 10, New Size(300, 105))
                End If

                ' The update check runs on a worker thread so the window becomes usable without
                ' waiting for it.
                UpdatesBackgroundWorker.RunWorkerAsync()

                If (gApp.Environment.Config.AutoTracing) Then
                    ShowTraceWindow()
                End If

                Ribbon.Visible = True

                ' The application-wide startup notification is raised only after the ribbon is
                ' visible and the first startup steps have run.
                Application.RaiseAnwendungHochgefahren(Me)

                Opacity = 1

                If gApp.Environment.Config.ReleaseinformationenAnzeigen Then
                    ' The release information dialog is modal, so the rest of Shown waits until
                    ' the user closes it.
                    Using frm As New PdfViewerTelerik(True, False, Tools.GetReleaseinformationenDateiname(), "Ribbon_Releaseinformationen")
                        frm.ShowDialog(Me)
                    End Using
                End If

                Logger.Trace($"Shown-Event von {NameOf(MainForm)} wurde verarbeitet.")
            Finally
                _changeIntern = changeInternVorher
            End Try
        End Sub

        Private Sub UpdatesBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles UpdatesBackgroundWorker.DoWork
            ' Builds the extra dialog button that starts the update; it stays disabled when the
            ' updater reports that updates are not possible.
            Dim cmdUpdatesDurchführen = New RadButtonElement(gApp.Language.Text("OnlineUpdate_UpdateNow")) With {
                        .Padding = New Padding(2),
                        .MinSize = New Size(0, 26),
                        .Margin = New Padding(8, 0, 0, 0)
                    }
            AddHandler cmdUpdatesDurchführen.Click, AddressOf UpdatesDurchführen
            Dim updater = OnlineUpdate.GetUpdater()

            If updater.UpdatesAvailable > 0 Then
                Dim msg As String = gApp.Language.Text("NORROVIO_Msg_UpdateVerfuegbar")
                Dim msgSize As Size

                ' Admin mode adds a test-version line, so the dialog is made taller, 150 instead
                ' of 135 pixels.
                If CommandLine.Adminmodus Then
                    msg &= vbNewLine & "[ADMIN-TESTVERSION]"
                    msgSize = New Size(300, 150)
                Else
                    msgSize = New Size(300, 135)
                End If

                If Not updater.UpdatesPossible Then
                    cmdUpdatesDurchführen.Enabled = False
                    msg &= vbNewLine & gApp.Language.Text("OnlineUpdate_NoRights")
                End If

                ' The dialog is shown through Invoke, because this method runs on the worker
                ' thread and the dialog must run on the window's thread.
                Invoke(Sub()
                           Using w = New FormMessage(gApp.Language.Text("NORROVIO_Msg_UpdateVerfuegbar_Titel"), msg, Nothing, False, msgSize)
                               w.AddCustomButton(cmdUpdatesDurchführen, 1)

                               w.ShowDialog(Me)
                           End Using
                       End Sub)
            End If
        End Sub

        Private Sub Dock_DockTabStripNeeded(sender As Object, e As DockTabStripNeededEventArgs) Handles Dock.DockTabStripNeeded
            ' Tool windows and documents get their own tab strip types; any other dock type
            ' throws, so a new type must be added here.
            Select Case e.DockType
                Case DockType.ToolWindow
                    e.Strip = New NorrovioToolTabStrip(Dock)
                Case DockType.Document
                    e.Strip = New NorrovioDocumentTabStrip(Dock)
                Case Else
                    Throw New UnhandledEnumValueException(e.DockType)
            End Select
        End Sub

        Private Sub Dock_WindowClosed(sender As Object, e As DockWindowEventArgs) Handles Dock.DockWindowClosed
            Cursor.Current = Cursors.WaitCursor

            If _formInitialized Then
                ' Only design windows and the gauge window need work after closing; other window
                ' types are ignored here.
                Select Case GetWindowType(e.DockWindow)
                    Case DockWindows.Regelstrecke
                        Dim geöffneteAuslegungsfenster = GetGeöffneteAuslegungsfenster().Count

                        ' Below the maximum the new-design buttons are enabled again, since
                        ' closing a design frees a slot.
                        If geöffneteAuslegungsfenster < MaximaleAnzahlRegelstrecken Then
                            SetNeueAuslegungButtons(True)

                            ' If the add-tab window became active, the last real document is
                            ' activated instead, so the user is not left on the add tab.
                            If Dock.ActiveWindow Is AddTabDocumentWindow Then
                                Dim letztesFenster = Dock.DockWindows.DocumentWindows.Except({AddTabDocumentWindow}).ToArray()

                                If letztesFenster.Any() Then
                                    Dock.ActivateWindow(letztesFenster.Last())
                                End If
                            End If
                        End If

                        ' With no design left, the file name is cleared, which also resets the
                        ' title through the Dateiname setter.
                        If geöffneteAuslegungsfenster = 0 Then
                            Dateiname = Nothing
                            ResetDockWindowValues()
                        End If

                        SetRegelstreckeButtons(geöffneteAuslegungsfenster <> 0)
                        SetAenderungsControls()

                        e.DockWindow.Dispose()
                    Case DockWindows.Messuhr
                        ' Closing the gauge window also clears the current gauge selection of the
                        ' active design when running as IstNORROVIO45.
                        _messuhrAnzeigen = False
                        If gApp.IstNORROVIO45 AndAlso _regelstreckenManager.AktuelleRegelstrecke IsNot Nothing Then
                            _regelstreckenManager.AktuelleRegelstrecke.AktuelleMessuhr = Nothing
                            _regelstreckenManager.AktuelleRegelstrecke.RefreshMessuhrPictureBoxSelection()
                        End If
                End Select
            End If
        End Sub

        Private Sub Dock_DockWindowAdded(sender As Object, e As DockWindowEventArgs) Handles Dock.DockWindowAdded
            ' Moves the add-tab window to the last position after each addition; with three child
            ' controls it goes to index 2, so it stays the rightmost tab.
            Dim pos = DocumentTabStrip.Controls.Count - 1
            DocumentTabStrip.Controls.SetChildIndex(AddTabDocumentWindow, pos)
            Dock.ActiveWindow = e.DockWindow
        End Sub

        Private Sub Dock_DockWindowClosing(sender As Object, e As DockWindowCancelEventArgs) Handles Dock.DockWindowClosing
            Cursor.Current = Cursors.WaitCursor

            Select Case GetWindowType(e.NewWindow)
                Case DockWindows.Regelstrecke
                    ' Unless closing without a prompt is allowed, the user must confirm; answering
                    ' No cancels the close and leaves the design untouched.
                    If Not _tabSchließenOhneMeldungErlaubt AndAlso NORROVIO.DriveControl.Manager.MessageBoxManager.Show(gApp.Language.Text("NORROVIO_MsgTabSchließen"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "NORROVIO") = MsgBoxResult.No Then
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' A design window holds exactly one design control; Single throws if there is
                    ' none or more than one.
                    Dim c = e.NewWindow.Controls.OfType(Of Controls.Regelstrecke).Single

                    ' The handlers attached to the design control are removed before it is
                    ' disposed, so it stops calling back into this form.
                    RemoveHandler c.MessuhrOeffnen, AddressOf MessuhrOeffnen
                    RemoveHandler c.TitelGeändert, AddressOf RegelstreckeTitelGeändert

                    e.NewWindow.Controls.Remove(c)
                    _regelstreckenManager.RegelstreckeDeregistrieren(c, True)

                    ' The last calculation is replaced by its copy without the design, so it no
                    ' longer refers to the control that is about to be disposed.
                    If c.LetzteKalkulation IsNot Nothing Then
                        c.LetzteKalkulation = c.LetzteKalkulation.OhneRegelstrecke
                    End If

                    c.Dispose()
                    Dock.RemoveWindow(e.NewWindow, DockWindowCloseAction.CloseAndDispose)
                ' Result panels, message list and add tab cannot be closed; the close is always
                ' cancelled for them.
                Case DockWindows.Berechnungsergebnisse,
                DockWindows.Meldungsliste,
                DockWindows.TabHinzufuegen
                    e.Cancel = True
                ' Expert results and the gauge window close normally; Dock_WindowClosed handles
                ' the gauge state afterwards.
                Case DockWindows.Expertenergebnisse,
                DockWindows.Messuhr
                    Exit Sub
                Case Else
                    Throw New UnhandledEnumValueException(GetWindowType(e.NewWindow))
            End Select
        End Sub

    End Class
End Namespace
