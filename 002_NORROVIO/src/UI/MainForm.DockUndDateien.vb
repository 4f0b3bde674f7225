' Handles the main window's keyboard shortcuts, dock-window events, dropped project files, and the
' open, save and load flow for designs (Regelstrecken). Shortcuts, drops and menu items all lead
' to a few routines. DateiLaden closes every design tab, picks a reader by file extension and
' opens one tab per deserialized design. DateiSpeichern picks a writer by extension and lets the
' manager write all registered designs. The flags _changeIntern, _regelstreckeWirdGeladen,
' _neueAuslegungLaedt and _tabSchließenOhneMeldungErlaubt tell event handlers and button updates
' that a change is being made internally. GetWindowType reads a window's kind from its Tag or
' Name, and that kind decides whether the window may float, be activated or be written to the
' layout XML.
Option Strict On
Imports Nova.UI
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.UI.Tools
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Utilities
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking
Imports NORROVIO.Extensions
Imports System.Drawing.Printing
Imports System.IO
Imports Telerik.WinControls.Enumerations
Imports Nova.Tools.Elektrotechnik
Imports System.Windows.Forms
Imports NORROVIO.UI.MessageBox
Imports NORROVIO.Serialization.FileLoader
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports PELNOVAN.Tools

Namespace UI

    Partial Public Class MainForm
        Inherits NorrovioForm

#Region "Eventhandler"

        ''' <summary>
        '''     Reagiert auf Shortcuts
        ''' </summary>
        Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            ' Without Ctrl, only F1 (help for the focused control) and F7 (trace window) are
            ' handled, and every other key is ignored.
            If Not e.Control Then
                If e.KeyCode = Keys.F1 Then
                    Cursor.Current = Cursors.WaitCursor
                    gApp.OeffneNORROVIOHilfe(gApp.GetHilfeSeite(Application.GetActiveControl(Me)), Nothing)
                ElseIf e.KeyCode = Keys.F7 Then
                    Cursor.Current = Cursors.WaitCursor
                    ShowTraceWindow()
                End If
            Else
                ' With Ctrl held, the key picks the command, and Shift changes N into a new
                ' project and S into save-as.
                Select Case e.KeyCode
                    Case Keys.G
                        GC.Collect()
                    Case Keys.K
                        ' Ctrl+K makes the manager recalculate, passing True.
                        If e.Control Then _regelstreckenManager.NeuBerechnen(True)
                    Case Keys.N
                        Cursor.Current = Cursors.WaitCursor
                        If e.Shift Then
                            NeuesProjektStarten()
                        Else
                            ' A new design tab is added only while the number of open designs is
                            ' below the maximum, so at the limit Ctrl+N does nothing.
                            If Not (GetAnzahlOffeneRegelstrecken() >= MaximaleAnzahlRegelstrecken) Then NeueAuslegung(DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein)
                        End If
                    Case Keys.O
                        Cursor.Current = Cursors.WaitCursor
                        ' The open dialog appears only if ZeigeÄnderungenSpeichernMeldung returns
                        ' True.
                        If ZeigeÄnderungenSpeichernMeldung() Then DateiOeffnen()
                    Case Keys.S
                        Cursor.Current = Cursors.WaitCursor
                        ' The Boolean result of the save is discarded here.
                        Call DateiSpeichern(e.Shift)
                    Case Keys.Y
                        Cursor.Current = Cursors.WaitCursor
                        ' Redo and undo run only when the manager reports them as available, so
                        ' the shortcuts never call them on an empty history.
                        If _regelstreckenManager.WiederholenVerfuegbar Then
                            _regelstreckenManager.Wiederholen()
                        End If
                    Case Keys.Z
                        Cursor.Current = Cursors.WaitCursor
                        If _regelstreckenManager.RueckgaengigVerfuegbar Then
                            _regelstreckenManager.Rueckgaengig()
                        End If
                End Select
            End If
        End Sub

        Private Sub DocumentContainer_SizeChanged() Handles DocumentContainer.SizeChanged

            ' The null-conditional gives Nothing when the gauge tool window doesn't exist, and
            ' If(..., False) turns that into False. The size is therefore stored when the window
            ' is missing or visible, and the last size is kept unchanged only while the window is
            ' hidden.
            If Not If(MessuhrenGrafikToolWindow?.DockState = DockState.Hidden, False) Then
                _letzteDocumentContainerGroesseMitMessuhrenGrafik = DocumentContainer.Size

            End If

        End Sub

        Private Sub Dock_DockStateChanged(sender As Object, e As Telerik.WinControls.UI.Docking.DockWindowEventArgs) Handles Dock.DockStateChanged
            Cursor.Current = Cursors.WaitCursor

            ' Uses the same routine that Dock_LoadedFromXml runs for every window, so a state
            ' change and a layout load set up windows the same way.
            DockWindowStateChanged(e.DockWindow)

        End Sub

        Private Sub DockWindowStateChanged(window As DockWindow)

            Select Case window.DockState

                Case DockState.Floating

                    ' A floating dock window lives in its own host Form, so the application icon
                    ' is set on that form each time a window starts floating.
                    DirectCast(window.FloatingParent, Form).Icon = My.Resources.NORROVIO
            End Select

        End Sub

        Private Sub Dock_ActiveWindowChanging(sender As Object, e As Telerik.WinControls.UI.Docking.DockWindowCancelEventArgs) Handles Dock.ActiveWindowChanging

            ' Stops the add-tab placeholder from becoming the active window unless the code itself
            ' makes the change, as flagged by _changeIntern.
            If _changeIntern = False Then
                If e.NewWindow Is AddTabDocumentWindow Then
                    e.Cancel = True
                End If
            End If
        End Sub

        Private Sub Dock_DockStateChanging(sender As Object, e As Telerik.WinControls.UI.Docking.DockStateChangingEventArgs) Handles Dock.DockStateChanging

            ' Design windows must stay docked: a change to Floating is cancelled, and every other
            ' dock state is allowed.
            If GetWindowType(e.NewWindow) = DockWindows.Regelstrecke Then
                If e.NewDockState = DockState.Floating Then
                    e.Cancel = True
                End If

            End If

        End Sub

        Private Sub MainFormNORROVIO_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
            ' Only file drops get the Copy effect, and any other dragged data keeps the default
            ' effect.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then

                e.Effect = DragDropEffects.Copy

            End If

        End Sub

        Private Sub MainFormNORROVIO_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
            ' The FileDrop payload is a string array, and arrays implement IList(Of String), so
            ' the cast succeeds.
            Dim files As IList(Of String) = DirectCast(e.Data.GetData(DataFormats.FileDrop), IList(Of String))
            If files.Count > 1 Then
                System.Windows.Forms.MessageBox.Show(Me, gApp.Language.Text("Msg_DragDrop_NurEineDateiAuswaehlen"),
                                "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim file = files.Single()
                ' The extension is compared without its dot and ignoring case, so both "Plan.RSDX"
                ' and "plan.rsd" are accepted.
                Dim ext = Path.GetExtension(file).TrimStart("."c)
                If (String.Equals(ext, "rsdx", StringComparison.OrdinalIgnoreCase) OrElse
                    String.Equals(ext, "rsd", StringComparison.OrdinalIgnoreCase)) Then
                    ' Cancel does nothing, NeuesProjekt replaces the open project through
                    ' DateiLaden, and ProjektHinzuladen adds the file to it. Any other result
                    ' throws, so a new enum value can't be ignored without notice.
                    Dim result = ProjektDragDropRadMessageBox.ShowMessageBox(Me)
                    Select Case result
                        Case ProjektDragDropMessageBoxResult.Abbrechen
                        Case ProjektDragDropMessageBoxResult.NeuesProjekt
                            DateiLaden(file)
                        Case ProjektDragDropMessageBoxResult.ProjektHinzuladen
                            DateiHinzuladenOeffnen(file)
                        Case Else
                            Throw New UnhandledEnumValueException(result)
                    End Select
                Else
                    System.Windows.Forms.MessageBox.Show(Me, gApp.Language.Text("Msg_DragDrop_FalschesDateiformat"),
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Handles the same ActiveWindowChanging event as Dock_ActiveWindowChanging. It acts only
        ''' when a user activates a different design tab, and does nothing for internal changes or
        ''' for the design that is already current.
        ''' </summary>
        Private Sub Dock_SelectedTabChanging(sender As Object, e As Telerik.WinControls.UI.Docking.DockWindowCancelEventArgs) Handles Dock.ActiveWindowChanging
            If _changeIntern = False Then
                If GetWindowType(e.NewWindow) = DockWindows.Regelstrecke Then

                    Dim neueRegelstrecke = GetRegelstreckeByDockWindow(e.NewWindow)
                    If neueRegelstrecke.Equals(_regelstreckenManager.AktuelleRegelstrecke) Then Exit Sub
                    Cursor.Current = Cursors.WaitCursor

                    'Es ist eine andere Regelstrecke betroffen => Regelstreckenmanager informieren
                    _regelstreckenManager.SetOberflaeche(neueRegelstrecke)

                    ' The manager switches to the new design before the event is raised and before
                    ' the dependent controls are refreshed, so these steps run after the current
                    ' design has changed.
                    Application.RaiseAktuelleAuslegungGeaendert(Me, New RegelstreckeGeaendertEventArgs(neueRegelstrecke))

                    AktualisiereGetriebeLifecycleAbhaengigeControls()

                    SetAenderungsControls()

                End If
            End If
        End Sub

        Private Function GetWindowType(dockWindow As DockWindow) As DockWindows

            Dim key As DockWindows
            ' The Tag text is tried first and the Name second, so a window tagged "Regelstrecke"
            ' is a design window whatever its Name. If neither parses, the kind is Unbekannt.
            ' Enum.TryParse also accepts numeric strings.
            Dim windowTyp = If([Enum].TryParse(dockWindow.Tag?.ToString(), key), key,
                               If([Enum].TryParse(dockWindow.Name, key), key, DockWindows.Unbekannt))

            Return windowTyp

        End Function

        Private Sub Dock_DockWindowSerializing(sender As Object, e As Telerik.WinControls.UI.Docking.DockWindowCancelEventArgs) Handles Dock.DockWindowSerializing

            ' Unknown windows, design windows and the add-tab placeholder are left out of the
            ' saved layout, and all other windows are serialized.
            Select Case GetWindowType(e.NewWindow)
                Case DockWindows.Unbekannt, DockWindows.Regelstrecke, DockWindows.TabHinzufuegen
                    e.Cancel = True

            End Select

        End Sub

        Private Sub Dock_LoadedFromXml(sender As Object, e As EventArgs) Handles Dock.LoadedFromXml

            ' After a layout is restored, each window goes through the same state handling, so
            ' windows restored as floating also get the application icon.
            For Each dockWindow As Telerik.WinControls.UI.Docking.DockWindow In Dock.DockWindows
                DockWindowStateChanged(dockWindow)
            Next dockWindow

        End Sub

#End Region

        ''' <summary>
        '''     Zeigt das Trace Fenster, falls es bisher noch nicht erzeugt wurde
        ''' </summary>
        Private Sub ShowTraceWindow()
            ' The trace window needs both the admin command-line mode and expert mode from the
            ' key, and otherwise F7 does nothing.
            If (Not CommandLine.Adminmodus OrElse Not Main.ActivationManager.IsExpertModeFromKey) Then Exit Sub
            If Not gApp.Environment.Config.AutoTracing Then
                MessageBoxManager.Show($"The configuration setting [{NameOf(gApp.Environment.Config.AutoTracing)}] is disabled. Therefore, tracing window can not be opened.", MsgBoxStyle.Exclamation, "NORROVIO")
            Else
                ' Buffered log entries are flushed before the window is shown.
                Logger.Factory.Flush()
                ' A closed window shown with Show is disposed, so a new Tracing window is made
                ' when the old one is gone or disposed, and a visible one is reused.
                If _traceFenster Is Nothing OrElse _traceFenster.IsDisposed Then
                    _traceFenster = New Tracing()
                End If
                If Not _traceFenster.Visible Then _traceFenster.Show(Me)
            End If
        End Sub

        ''' <summary>
        '''     Zeigt einen Hinweis in der rechten unteren Ecke an
        ''' </summary>
        ''' <param name="überschrift">Bezeichung des Hinweises</param>
        ''' <param name="text">Normaler Text</param>
        ''' <param name="buttons">Array aus Buttons, die sich anzeigen sollen</param>
        ''' <param name="zeitInSekunden">Anzeigezeit</param>
        ''' <param name="size">Größe</param>
        Private Sub ZeigeDesktopHinweis(überschrift As String, text As String, buttons As RadButtonElement(), zeitInSekunden As Integer, size As Size)
            ' The alert appears on the screen that holds the main form.
            DesktopAlertManager.Instance.SetActiveScreen(Screen.FromControl(Me))
            DesktopAlert.CaptionText = überschrift
            DesktopAlert.ContentText = text
            ' Buttons from an earlier alert are removed first, and passing Nothing shows an alert
            ' with no buttons.
            DesktopAlert.ButtonItems.Clear()
            If buttons IsNot Nothing Then DesktopAlert.ButtonItems.AddRange(buttons)

            DesktopAlert.FixedSize = size
            DesktopAlert.AutoCloseDelay = zeitInSekunden
            DesktopAlert.ShowCorrectly()
        End Sub

        ''' <summary>
        '''     Setzt den Text von Hauptfenster
        ''' </summary>
        Private Sub SetTitel()
            ' Builds "Product Major.Minor (Company)", and when a file is open puts its name in
            ' front, e.g. "Anlage.rsdx | Product Major.Minor (Company)".
            Dim titel = String.Format("{0} {1}.{2} ({3})",
                                      My.Application.Info.ProductName, My.Application.Info.Version.Major,
                                      My.Application.Info.Version.Minor, My.Application.Info.CompanyName)
            If Not String.IsNullOrEmpty(Dateiname) Then titel = String.Format("{0} | {1}", Path.GetFileName(Dateiname), titel)
            Ribbon.Text = titel
            Text = titel
        End Sub

        ''' <summary>
        '''     Setzt die Werte in den Dockwindows zurück (Meldungen, Motor, Applikation) und setzt die Steuerelemente auf Disabled
        ''' </summary>
        Private Sub ResetDockWindowValues()
            ' Resets toggle buttons, disables design controls, clears messages and results, and
            ' hides the gauge graphics window.
            ResetApplikationToggleButtons()
            SetRegelstreckeButtons(False)
            MeldungenGridView.Rows.Clear()
            ResetErgebnisControls()
            MessuhrenGrafikToolWindow.Hide()
        End Sub

        ''' <summary>
        '''     Aktiviert alle steuerelemente
        ''' </summary>
        Private Sub SetRegelstreckeButtons(enabled As Boolean)
            ' Button states don't change while a file loads: DateiLaden disables them before it
            ' sets this flag and re-enables them in Finally after it clears the flag.
            If _regelstreckeWirdGeladen = True Then Exit Sub

            Dim anzahlOffeneRegelstrecken = GetAnzahlOffeneRegelstrecken()
            'Steuerelemente, die bei vorhandenen Regelstrecken erlaubt sind
            SpeichernMenuItem.Enabled = enabled
            SpeichernUnterMenuItem.Enabled = enabled
            ProjektSchließenMenuItem.Enabled = enabled
            ProjektÖffnenMenuItem.Enabled = enabled
            NeuesProjektMenuItem.Enabled = enabled
            TitelUndKommentarButton.Enabled = enabled
            ' Duplicating needs room for one more design, and comparing needs at least two open
            ' designs. With the limit reached, duplicate is disabled even when enabled is True.
            AuslegungDuplizierenButton.Enabled = enabled AndAlso anzahlOffeneRegelstrecken < MaximaleAnzahlRegelstrecken
            ApplikationRibbonBarGroup.Enabled = enabled
            MotorTraceImportRibbonBarGroup.Enabled = enabled
            RegelstreckeDokumentierenButton.Enabled = enabled
            ' Ordering and CAD/PDF are enabled only when GetriebeAbgekuendigtOderInServicePhase
            ' returns False.
            BestellanfrageGetriebeButton.Enabled = enabled AndAlso Not GetriebeAbgekuendigtOderInServicePhase()
            CadPdfButton.Enabled = enabled AndAlso Not GetriebeAbgekuendigtOderInServicePhase()
            SpeichernButton.Enabled = enabled
            ÖffnenButton.Enabled = enabled
            ProjektInformationenRadButtonElement.Enabled = enabled
            AuslegungVergleichenButton.Enabled = enabled AndAlso anzahlOffeneRegelstrecken >= 2

            'Steuerelemente, die bei vorhandenen Regelstrecken erlaubt sind und kein Enable bekommen dürfen, wenn keine Regelstrecken vorhanden sind
            NeuButton.Enabled = enabled
            HinzuladenButton.Enabled = enabled

        End Sub

        Private Sub SetNeueAuslegungButtons(enabled As Boolean)
            ' The add-tab placeholder's visibility is always updated, and only the three buttons
            ' below are skipped while _neueAuslegungLaedt is set.
            If enabled Then
                AddTabDocumentWindow.TabStripItem.Visibility = ElementVisibility.Visible
            Else
                AddTabDocumentWindow.TabStripItem.Visibility = ElementVisibility.Collapsed
            End If
            If _neueAuslegungLaedt Then Exit Sub

            NeuButton.Enabled = enabled
            AuslegungDuplizierenButton.Enabled = enabled
            HinzuladenButton.Enabled = enabled

        End Sub

        ''' <summary>
        '''     Setzt alle Toggle Buttons zurück in der Applikation
        ''' </summary>
        Private Sub ResetApplikationToggleButtons()
            ' _changeIntern is set during the resets so that code checking it, such as the dock
            ' handlers here, treats them as internal. Finally clears it even if a reset throws.
            Try
                _changeIntern = True
                For Each btn As RadToggleButtonElement In _lastfaelleToggleButtons
                    btn.ToggleState = ToggleState.Off
                Next

            Finally
                _changeIntern = False
            End Try

        End Sub

        ''' <summary>
        '''     Lädt alle Getriebeserien als Katalogeinträge
        ''' </summary>
        Private Sub LadeGetriebeserienImFensaniaMenü()
            ' Click handlers are detached before the items are cleared, so the removed items no
            ' longer reference GetriebeSerieClicked.
            For Each element As RadItem In KatalogePDFDropDownButton.Items
                RemoveHandler element.Click, AddressOf GetriebeSerieClicked
            Next

            KatalogePDFDropDownButton.Items.Clear()

            ' Series are listed by their Sortierung value, and each item's Tag holds the series
            ' Link for the click handler.
            For Each serie In DriveControl.Repositories.Repositories.Current.GetriebeRepository.GetGetriebeBaureihen.OrderBy(Function(bg) bg.Sortierung)
                Dim menuItem = New RadMenuItem
                menuItem.Text = serie.Serie
                menuItem.Tag = serie.Link

                AddHandler menuItem.Click, AddressOf GetriebeSerieClicked
                KatalogePDFDropDownButton.Items.Add(menuItem)
            Next
        End Sub

        Private Sub SetZuletztVerwendeteRegelstrecken()
            ' The right column is rebuilt from scratch: a header first, then one item per recently
            ' used path.
            Ribbon.StartMenuRightColumnItems.Clear()
            Ribbon.StartMenuRightColumnItems.Add(New RadMenuHeaderItem(gApp.Language.Text("norrovio_LastInUse")))

            ' ToArray iterates over a snapshot of the configured list. Each item holds the path as
            ' both Text and Tag, and clicking it calls NeueAuslegung with the item as sender.
            For Each letzteDatei In gApp.Environment.Config.ZuletztVerwendeteDateien.ToArray()
                Dim menuItem = New RadMenuItem
                menuItem.Text = letzteDatei
                menuItem.Tag = letzteDatei
                Ribbon.StartMenuRightColumnItems.Add(menuItem)

                AddHandler menuItem.Click, AddressOf NeueAuslegung
            Next

        End Sub

        Private Sub ZuletztVerwendetHinzufügen(pfad As String)
            ' The menu is rebuilt right after the path is recorded, so the new entry shows at
            ' once.
            Tools.ZuletztVerwendetHinzufügen(pfad)
            SetZuletztVerwendeteRegelstrecken()
        End Sub

        ''' <summary>
        '''     Speichert die Regelstrecke
        ''' </summary>
        Private Function DateiSpeichern(speichernUnter As Boolean) As Boolean
            ' With no registered designs there is nothing to write, and True is returned so
            ' callers carry on as if the save succeeded.
            If Not _regelstreckenManager.RegistrierteRegelstrecken.Any Then Return True
            ' Wenn Projekt bereits gespeichert (weil nur die Oberfläche geändert wurde, so ist es IMMER dieselbe Datei)
            If speichernUnter = False AndAlso Not String.IsNullOrEmpty(Dateiname) Then
                ' An existing file name that can't be written turns a plain save into save-as.
                speichernUnter = Not FileAccessToWrite(Dateiname).Value
            End If

            ' The dialog opens for save-as, for an unwritable file, or when the project has no
            ' file name yet.
            If speichernUnter OrElse String.IsNullOrEmpty(Dateiname) Then


                Using dlg As New SaveFileDialog
                    dlg.Filter = GetRegelstreckenFileWriter.GetDateiSpeichernDialogFilter
                    ' With no original file, the default extension is the loader's last readable
                    ' extension. If the original extension has a writer, it is kept and the
                    ' current name is suggested. Otherwise the original name is suggested with a
                    ' new extension, e.g. "old.xyz" becomes "old" plus that last readable
                    ' extension.
                    If String.IsNullOrEmpty(DateiNameOriginal) Then
                        dlg.DefaultExt = RegelstreckenLoader.Instance.ReadableFileExtensions.Last
                    Else
                        Dim dateiendung = Path.GetExtension(DateiNameOriginal)
                        If GetRegelstreckenFileWriter.Any(Function(writer) writer.WritableFileExtensions.Contains(dateiendung)) Then
                            dlg.DefaultExt = dateiendung
                            dlg.FileName = Path.GetFileName(Dateiname)
                        Else
                            dlg.DefaultExt = RegelstreckenLoader.Instance.ReadableFileExtensions.Last
                            dlg.FileName = Path.GetFileName(Path.ChangeExtension(DateiNameOriginal, dlg.DefaultExt))
                        End If

                    End If

                    If dlg.ShowDialog(Me) = DialogResult.OK Then
                        Cursor.Current = Cursors.WaitCursor
                        Dateiname = dlg.FileName
                        ' After a confirmed save-as, the project data is reset to the license
                        ' standard data before anything is written.
                        ResetProjekt()
                    Else
                        ' A cancelled dialog returns False and writes nothing.
                        Return False
                    End If
                End Using
            End If

            If (Not String.IsNullOrEmpty(Dateiname)) Then

                ' The writer is chosen by the target's extension, the manager writes all designs
                ' through it, and the path goes to the recent-files list.
                Dim writer = GetRegelstreckenFileWriter().SingleOrDefaultByExtension(Path.GetExtension(Dateiname))
                _regelstreckenManager.RegelstreckenSpeichern(writer, Dateiname)
                ZuletztVerwendetHinzufügen(Dateiname)
                DateiSpeichern = True
            Else
                DateiSpeichern = False
            End If
        End Function

        ''' <summary>
        '''     Sucht in der Liste der sichtbaren Regelstrecken nach einer Regelstrecke.
        ''' </summary>
        Private Function GetDockWindowByRegelstrecke(regelstrecke As IRegelstrecke) As DockWindow
            ' Returns Nothing when no open window holds the design, and Single semantics throw if
            ' more than one does.
            Return GetGeöffneteAuslegungsfenster.SingleOrDefault(Function(f) GetRegelstreckeByDockWindow(f) Is regelstrecke)
        End Function

        ''' <summary>
        '''     Sucht zu einem Dockwindow die dazugehörige Regelstrecke
        ''' </summary>
        Private Function GetRegelstreckeByDockWindow(ByVal dockWindow As DockWindow) As IRegelstrecke
            ' Looks only at the window's direct child controls and returns Nothing when none
            ' implements IRegelstrecke.
            Return dockWindow.Controls.OfType(Of IRegelstrecke)().SingleOrDefault()
        End Function

        ''' <summary>
        '''     Öffnet eine Datei
        ''' </summary>
        ''' <returns>Pfad der geöffneten Datei (null, wenn keine Datei geöffnet wurde)</returns>
        Private Function DateiOeffnen(Optional initialPfad As String = "") As String
            Using dlg = New OpenFileDialog
                dlg.Filter = GetDateiOeffnenDialogFilter()

                ' An empty initialPfad leaves the dialog's default directory unchanged.
                If Not String.IsNullOrEmpty(initialPfad) Then dlg.InitialDirectory = initialPfad

                If dlg.ShowDialog(Me) = DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    DateiLaden(dlg.FileName)
                    Return dlg.FileName
                End If
            End Using

            ' A cancelled dialog returns Nothing, and nothing is loaded.
            Return Nothing
        End Function

        ''' <summary>
        '''     Öffnet ein neues Projekt
        ''' </summary>
        Private Sub NeuesProjektStarten()
            ' Tabs schließen
            AlleAuslegungenSchließen()

            ' Meldungen und Ergebnisse leeren, da aktiv kein Tab offen ist
            MeldungenGridView.Rows.Clear()
            ' Results are cleared after the tabs close and before the project data is reset, and
            ' then one new design is created.
            ResetErgebnisControls()

            ResetProjekt()

            ' Eine Auslegung neu anlegen
            NeueAuslegung(DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein)
        End Sub

        Private Sub ResetProjekt()
            ' Replaces the repository's project with the license standard project data.
            DriveControl.Repositories.Repositories.Current.ProjektRepository.Projekt = GetLicenseStandardProjektdaten()
        End Sub

        Private Sub AlleAuslegungenSchließen()

            ' Alle Tabs schließen
            _tabSchließenOhneMeldungErlaubt = True

            ' _tabSchließenOhneMeldungErlaubt is True only while the open design windows are
            ' closed.
            Dock.CloseWindows(GetGeöffneteAuslegungsfenster)

            ' With no file name, the next save opens the save dialog.
            Dateiname = Nothing

            ' Button Neu aktivieren
            SetNeueAuslegungButtons(True)

            _tabSchließenOhneMeldungErlaubt = False

        End Sub

        Private Sub SerialisierteRegelstreckenLaden(regelstrecken As IEnumerable(Of Serialization.V5.Regelstrecke.Regelstrecke))
            Dim i As Integer = 0
            For Each serialisierteRegelstrecke In regelstrecken
                i += 1
                ' The last argument is True only for the final design, e.g. for three designs it
                ' is False, False, True. regelstrecken.Count is evaluated again on every pass.
                NeueAuslegung(serialisierteRegelstrecke, DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein, i = regelstrecken.Count)
            Next
        End Sub

        Private Sub ShowMsgBoxUngueltigeDateVersion(xml As String)
            Dim fileVersion = RegelstreckenTestLoader.Instance.GetFileVersion(xml)
            ' The {fileVersion} placeholder is replaced by the file's version, with any comma
            ' turned into a point.
            Helpers.MessageBoxHelper.Show(gApp.Language.Text("Msg_DateiversionUngueltig").Replace("{fileVersion}",
                                          fileVersion.ToString().Replace(",", ".")),
                                          MessageBoxButtons.OK, MessageBoxIcon.Information, "NORROVIO")

        End Sub

        ''' <summary>
        '''     Liest die Datei ein und öffnet sie
        ''' </summary>
        Private Sub DateiLaden(pfad As String)
            Try
                ' Buttons are disabled before _regelstreckeWirdGeladen is set, because
                ' SetRegelstreckeButtons does nothing while that flag is True.
                SetRegelstreckeButtons(False)
                _regelstreckeWirdGeladen = True

                AlleAuslegungenSchließen()

                Dim norrovioData As String
                ' The whole file is read as text and passed to the chosen reader as XML.
                norrovioData = File.ReadAllText(pfad)

                Try
                    Dim reader = GetRegelstreckenFileReader.SingleOrDefaultByExtension(Path.GetExtension(pfad))
                    ' The reader is matched by identity against the two loader singletons. The
                    ' regular loader also restores the project data, and the test loader only adds
                    ' the designs.
                    If reader Is RegelstreckenLoader.Instance Then
                        Dim regelstreckenFactory = RegelstreckenLoader.Instance.FromXml(Path.GetFileNameWithoutExtension(pfad), norrovioData)
                        SerialisierteRegelstreckenLaden(regelstreckenFactory.Regelstrecken)
                        DriveControl.Repositories.Repositories.Current.ProjektRepository.Projekt = regelstreckenFactory.GetDeserializedProjekt()

                    ElseIf reader Is RegelstreckenTestLoader.Instance Then
                        Dim versionssicherheit = RegelstreckenTestLoader.Instance.FromXml(Path.GetFileNameWithoutExtension(pfad), norrovioData)
                        SerialisierteRegelstreckenLaden(versionssicherheit.Regelstrecken)
                    Else
                        Throw New InvalidOperationException($"Could not determine a reader for the file path [{pfad}].")

                    End If

                Catch ex As NotImplementedException
                    ' NotImplementedException and ArgumentException are both reported as an
                    ' unsupported file version. Exit Sub still runs Finally, so buttons come back,
                    ' but the closed tabs stay closed and no file name or recent entry is
                    ' recorded.
                    ShowMsgBoxUngueltigeDateVersion(norrovioData)
                    Exit Sub

                Catch ex As ArgumentException
                    'Die Version wird nicht unterstützt
                    ShowMsgBoxUngueltigeDateVersion(norrovioData)
                    Exit Sub

                End Try

                ' DateiNameOriginal always takes the loaded path. Dateiname is set only when a
                ' writer exists for the extension, so a file that can only be read leads to
                ' save-as on the next save.
                DateiNameOriginal = pfad

                If GetRegelstreckenFileWriter.SingleOrDefaultByExtension(Path.GetExtension(pfad)) IsNot Nothing Then
                    Dateiname = pfad
                End If

                ZuletztVerwendetHinzufügen(pfad)

            Catch ex As Exception
                Throw ex

            Finally
                ' The flag is cleared before the buttons are re-enabled, so the call below takes
                ' effect.
                _regelstreckeWirdGeladen = False
                SetRegelstreckeButtons(True)

            End Try
        End Sub

        Private Sub AuslegungDuplizieren()
            ' Serializes the current design, adds the localized copy suffix in parentheses to its
            ' title, and opens it as a new tab, passing True as the last argument.
            Dim duplizierteRegelstrecke = _regelstreckenManager.RegelstreckeSerialisieren()

            With duplizierteRegelstrecke
                .Titel &= String.Format(" ({0})", gApp.Language.Text("NORROVIO_Kopie"))
            End With

            NeueAuslegung(duplizierteRegelstrecke, DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein, True)
        End Sub

        Private Sub OpenProjektinformationen()
        End Sub

        Private Function GetDateiOeffnenDialogFilter() As String
            ' Passes the open-dialog filter through from gApp.
            Return gApp.GetRegelstreckenDateiOeffnenDialogFilter
        End Function

        Private Function GetRegelstreckenFileReader() As IEnumerable(Of INCPFileReader)
            ' The readers returned here are those that DateiLaden picks from by extension.
            Return gApp.GetRegelstreckenFileReader
        End Function

        Private Sub SetTranslations()
            SetTranslationsApplicationMenu()
            SetTranslationsRibbon()
            SetTranslationsToolWindows()
            SetCurrentLanguageFlag()
            ' The motor result label is updated last, for the current design.
            SetErgebnisseMotorLabel(_regelstreckenManager.AktuelleRegelstrecke)
        End Sub

    End Class
End Namespace
