' Fills menu, ribbon and tool-window captions from the language table, sets up the ribbon's look
' and extra elements, and opens or adds designs (Regelstrecke) as tabbed document windows. The
' blank-design overload, the batch add in DateiHinzuladenOeffnen and the Nothing-passing overload
' all end in NeueAuslegung(regelstrecke, ...). That overload builds a DocumentWindow, registers a
' Controls.Regelstrecke with _regelstreckenManager and wires its events, while the recent-file
' handler loads through DateiLaden after the unsaved-changes prompt. Shared flags
' (_neueAuslegungLaedt, _dateinWerdenHinzugeladen, _changeIntern, _regelstreckenOverlayAktiv) are
' set for one step and restored afterwards. Button enablement follows the registered-design count
' compared with MaximaleAnzahlRegelstrecken.
#Region " Imports "

Imports System.IO
Imports NORROVIO.Extensions
Imports NORROVIO.Helpers
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.UI.Common
Imports PELNOVAN.Tools
Imports PELNOVAN.Tools.UI.Dialogs
Imports Telerik.WinControls
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking


#End Region

Namespace UI
Partial Public Class MainForm
    Inherits NorrovioForm

#Region " Private Methods "

    ''' <summary>
    ''' Looks up every caption again on each call, so calling it after a language change refreshes
    ''' the application menu.
    ''' </summary>
    Private Sub SetTranslationsApplicationMenu()
        NeuesProjektMenuItem.Text = gApp.Language.Text("Menu_NeuesProjekt")
        ProjektÖffnenMenuItem.Text = gApp.Language.Text("Menu_ProjektOeffnen")
        ProjektSchließenMenuItem.Text = gApp.Language.Text("Menu_ProjektSchließen")
        SpeichernMenuItem.Text = gApp.Language.Text("Menu_Speichern")
        SpeichernUnterMenuItem.Text = gApp.Language.Text("Menu_SpeichernUnter")
        NORROVIOBeendenMenuItem.Text = gApp.Language.Text("Menu_NORROVIOBeenden")

        ' Called last, so the recent-designs entries are refreshed together with the fixed menu
        ' captions.
        SetZuletztVerwendeteRegelstrecken()
    End Sub

    ''' <summary>
    ''' Only the three tool-window captions are set here, from the current language on each call.
    ''' </summary>
    Private Sub SetTranslationsToolWindows()
        ' Tool-Windows
        MeldungenGridViewToolWindow.Text = gApp.Language.Text("Fenster_Meldungen")
        ErgebnisseToolWindow.Text = gApp.Language.Text("Fenster_Berechnungsergebnisse")
        ExpertenErgebnisseToolWindow.Text = gApp.Language.Text("Fenster_Expertenergebnisse")
    End Sub

    ''' <summary>
    ''' Sets ribbon tab captions and button tooltips from language keys. RueckgaengigButton and
    ''' WiederherstellenButton are replaced in InitRibbonItems, so their tooltips only land on the
    ''' visible buttons if this runs after that method.
    ''' </summary>
    Private Sub SetTranslationsRibbon()
        ' Ribbon Tabs
        RegelstreckeRibbonTab.Text = gApp.Language.Text("Ribbon_Regelstrecke")
        ToolsRibbonTab.Text = gApp.Language.Text("Ribbon_Tools")
        DokumentationRibbonTab.Text = gApp.Language.Text("Ribbon_Dokumentation")
        EinstellungenRibbonTab.Text = gApp.Language.Text("Einstellungen")
        LizenzierungRibbonTab.Text = gApp.Language.Text("Ribbon_Lizenzierung")
        HilfeRibbonTab.Text = gApp.Language.Text("Ribbon_Hilfe")

        ' Ribbon Menue Datei
        NeuButton.ToolTipText = gApp.Language.Text("Ribbon_NeueRegelstrecke")
        TitelUndKommentarButton.ToolTipText = gApp.Language.Text("Ribbon_TitelUndKommentar")
        ÖffnenButton.ToolTipText = gApp.Language.Text("Ribbon_ProjektOeffnen")
        HinzuladenButton.ToolTipText = gApp.Language.Text("Ribbon_Hinzuladen")
        SpeichernButton.ToolTipText = gApp.Language.Text("Ribbon_ProjektSpeichern")
        RueckgaengigButton.ToolTipText = gApp.Language.Text("Ribbon_Rückgängig")
        WiederherstellenButton.ToolTipText = gApp.Language.Text("Ribbon_Wiederholen")
        AuslegungDuplizierenButton.ToolTipText = gApp.Language.Text("Ribbon_AuslegungDuplizieren")
        ProjektInformationenRadButtonElement.ToolTipText = gApp.Language.Text("NORROVIO_Dateieigenschaften")
        ApplikationRibbonTab.Text = gApp.Language.Text("Regelstrecke_Applikation")
        ApplikationAllgemeinerLastfallToggleButton.ToolTipText = gApp.Language.Text("norrovio_tstcmdAllgLast")
        ApplikationDrehtischToggleButton.ToolTipText = gApp.Language.Text("norrovio_mnuDrehtisch")
        ApplikationSpindelToggleButton.ToolTipText = gApp.Language.Text("norrovio_mnuSpindel")
        ApplikationRitzelZahnstangeToggleButton.ToolTipText = gApp.Language.Text("norrovio_mnuRitzelZahnstangen")
        ApplikationRiemenToggleButton.ToolTipText = gApp.Language.Text("norrovio_mnuRiemen")
        ApplikationFörderbandToggleButton.ToolTipText = gApp.Language.Text("norrovio_mnuFoerderband")
        ApplikationSchubkurbelToggleButton.ToolTipText = gApp.Language.Text("norrovio_mnuSchubkurbel")
        ApplikationZentrumswicklerToggleButton.ToolTipText = gApp.Language.Text("norrovio_mnuZWickler")
        ApplikationKontaktwicklerToggleButton.ToolTipText = gApp.Language.Text("norrovio_mnuOWickler")
        ApplikationFahrantriebToggleButton.ToolTipText = gApp.Language.Text("norrovio_mnuFahrantrieb")
        MotorTraceImportToggleButton.ToolTipText = gApp.Language.Text("norrovio_TraceModusAktivieren")
        SonderwelleRechnerRadButtonElement.ToolTipText = gApp.Language.Text("norrovio_OP8Edit")

        ' Ribbon Tools
        LeistungsrechnerButton.ToolTipText = gApp.Language.Text("Ribbon_Leistungsrechner")
        EinheitenrechnerButton.ToolTipText = gApp.Language.Text("Ribbon_Einheitenrechner")
        MassenträgheitsrechnerButton.ToolTipText = gApp.Language.Text("NORROVIO_Massenträgheitsrechner")
        EnergierechnerButton.ToolTipText = gApp.Language.Text("Ribbon_Energierechner")
        PositionsRechnerButton.ToolTipText = gApp.Language.Text("Ribbon_Positionsrechner")
        ' SonderwelleRechnerRadButtonElement was already given a tooltip above. This later
        ' assignment is the text that remains on the button.
        SonderwelleRechnerRadButtonElement.ToolTipText = gApp.Language.Text("Ribbon_Sonderwellenrechner")
        AuslegungVergleichenButton.ToolTipText = gApp.Language.Text("NORROVIO_Regelstreckenvergleich")

        ' ribbon Dokumentation
        RegelstreckeDokumentierenButton.ToolTipText = gApp.Language.Text("Ribbon_RegelstreckeDokumentieren")
        BestellanfrageGetriebeButton.ToolTipText = gApp.Language.Text("Ribbon_BestellanfrageGetriebe")

        ' Ribbon Einstellungen
        AllgemeinButton.ToolTipText = gApp.Language.Text("Ribbon_AllgemeineEinstellungen")
        SpracheButton.ToolTipText = gApp.Language.Text("Ribbon_Sprache")
        EinheitenButton.ToolTipText = gApp.Language.Text("Ribbon_Einheiten")
        BenutzerversionButton.ToolTipText = gApp.Language.Text("Ribbon_Benutzerversion")
        EigeneMotorenButton.ToolTipText = gApp.Language.Text("Ribbon_EigeneMotoren")
        StandardFensterAnordnungButton.ToolTipText = gApp.Language.Text("Ribbon_FensterStandard")
        KatalogePDFDropDownButton.ToolTipText = gApp.Language.Text("Ribbon_KatalogePDF")

        ' Ribbon Hilfe
        HomepageButton.ToolTipText = gApp.Language.Text("Ribbon_Homepage")
        KontaktButton.ToolTipText = gApp.Language.Text("Ribbon_Kontakt")
        LizenzierungsformularButton.ToolTipText = gApp.Language.Text("Ribbon_Lizenzierungsformular")
        OnlineUpdateButton.ToolTipText = gApp.Language.Text("Ribbon_OnlineUpdate")
        HilfeButton.ToolTipText = gApp.Language.Text("Ribbon_Hilfe")
        InfoButton.ToolTipText = gApp.Language.Text("Ribbon_Programminfo")
        ReleaseInformationenButton.ToolTipText = gApp.Language.Text("Ribbon_Releaseinformationen")
        TemplatesOeffnenRadButtonElement.ToolTipText = gApp.Language.Text("norrovio_Hilfe_VorlageOeffnen")
    End Sub

    ''' <summary>
    ''' Maps the configured two-letter language code to a flag image for SpracheButton; "CN" uses
    ''' the ZH resource. Any code without a case throws NotImplementedException, so a new language
    ''' needs a case here before the config may select it.
    ''' </summary>
    Private Sub SetCurrentLanguageFlag()
        Select Case gApp.Environment.Config.Sprache
            Case "DE"
                SpracheButton.Image = My.Resources.Res_Ribbon.Laenderflaggen_DE
            Case "EN"
                SpracheButton.Image = My.Resources.Res_Ribbon.Laenderflaggen_EN
            Case "IT"
                SpracheButton.Image = My.Resources.Res_Ribbon.Laenderflaggen_IT
            Case "FR"
                SpracheButton.Image = My.Resources.Res_Ribbon.Laenderflaggen_FR
            Case "ES"
                SpracheButton.Image = My.Resources.Res_Ribbon.Laenderflaggen_ES
            Case "CN"
                SpracheButton.Image = My.Resources.Res_Ribbon.Laenderflaggen_ZH
            Case "TR"
                SpracheButton.Image = My.Resources.Res_Ribbon.Laenderflaggen_TR
            Case Else
                ' Thrown instead of falling back to a default flag, so an unsupported Sprache
                ' value stops the caller.
                Throw New NotImplementedException($"Language '{gApp.Environment.Config.Sprache}' (TwoLetterISOLanguageName) is currently not supported.")
        End Select
    End Sub

    ''' <summary>
    ''' Creates one blank design of the given application. The current _neueAuslegungLaedt value is
    ''' saved in temp and restored in Finally, so an outer caller's value survives even if creation
    ''' throws. Design buttons are off during creation; afterwards they come back only while the
    ''' count is still below the maximum. For example, if the maximum were 10 and this call brings
    ''' the count to 10, the comparison is False and the buttons stay off.
    ''' </summary>
    Private Sub NeueAuslegung(Optional applikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Drehtisch)
        Dim temp = _neueAuslegungLaedt
        Try
            SetRegelstreckeButtons(False)

            _neueAuslegungLaedt = True
            ' With no Regelstrecke given, GetNeueAuslegungTitel falls back to a numbered title.
            NeueAuslegung(Nothing, applikation) ' Nothing übergeben um neue Auslegung zu erstellen
        Finally
            _neueAuslegungLaedt = temp
            ' Evaluated after the new design is registered, so the count already includes it.
            SetRegelstreckeButtons(GetAnzahlOffeneRegelstrecken() < MaximaleAnzahlRegelstrecken)
        End Try
    End Sub

    ''' <summary>
    ''' Click handler for a recent-design menu item, whose Tag holds the file path. A missing file
    ''' is reported and dropped from the list, and nothing is loaded. Otherwise loading waits until
    ''' the unsaved-changes prompt allows it.
    ''' </summary>
    Private Sub NeueAuslegung(sender As Object, e As EventArgs)

        Cursor.Current = Cursors.WaitCursor
        ' The sender must be a RadMenuItem whose Tag holds the full file path.
        Dim datei = (TryCast(sender, RadMenuItem)).Tag.ToString()
        If Not File.Exists(datei) Then
            MessageBoxHelper.Show(
                gApp.Language.Text("NORROVIO_MsgDateiExistiertNicht").Replace("{filename}", datei),
                MessageBoxButtons.OK,
                MessageBoxIcon.Exclamation,
                "NORROVIO"
            )

            ' Removing the entry and then rebuilding the list keeps the stale path from being
            ' offered again.
            Tools.ZuletztVerwendetEntfernen(datei)

            SetZuletztVerwendeteRegelstrecken()

            Return
        End If

        'Prüfen ob aktuelle Regelstrecke gespeichert werden soll
        If Not ZeigeÄnderungenSpeichernMeldung() Then
            Return
        End If

        ' Reached only after the user saved or discarded changes, or when nothing was unsaved.
        DateiLaden(datei)
    End Sub

    ''' <summary>
    ''' All three controls follow the same lifecycle check. The CAD/PDF and order-request buttons go
    ''' off, and the TDF call is deactivated, while the gear is discontinued or in its service
    ''' phase. NeueAuslegung calls this whenever a new design becomes the current one.
    ''' </summary>
    Private Sub AktualisiereGetriebeLifecycleAbhaengigeControls()
        BestellanfrageGetriebeButton.Enabled = Not GetriebeAbgekuendigtOderInServicePhase()
        CadPdfButton.Enabled = Not GetriebeAbgekuendigtOderInServicePhase()
        MeldungenGridView.TDFAufrufDeaktiviert = GetriebeAbgekuendigtOderInServicePhase()
    End Sub

    ''' <summary>
    ''' Gibt den Titel für eine neue zu erstellende Auslegung zurück.
    ''' </summary>
    ''' <param name="regelstrecke"></param>
    ''' <param name="anzahlOffenerRegelstrecken"></param>
    ''' <returns></returns>
    Private Function GetNeueAuslegungTitel(
        regelstrecke As Regelstrecke,
        Optional anzahlOffenerRegelstrecken As Integer? = Nothing) As String

        ' The ?. operator makes a Nothing regelstrecke count as untitled.
        If String.IsNullOrEmpty(regelstrecke?.Titel) Then

            ' Builds "<translated Auslegung> N", with N the open count plus one. The passed count
            ' is used when given; otherwise GetAnzahlOffeneRegelstrecken is called through the
            ' delegate. Example: with 2 designs open and no title, the result ends in " 3".
            Return $"{gApp.Language.Text("Regelstrecke_Auslegung")} {DriveControl.Extensions.NullableExtensions.GetValueOrDefault(anzahlOffenerRegelstrecken, AddressOf GetAnzahlOffeneRegelstrecken) + 1}"
        End If

        ' An existing title is kept unchanged, with no numbering.
        Return regelstrecke.Titel
    End Function

    ''' <summary>
    ''' Adds several designs picked in RegelstreckeHinzuladenForm. _dateinWerdenHinzugeladen is held
    ''' through BooleanTempValue for the whole Using block. NeueAuslegung checks that flag and
    ''' leaves button re-enabling to the Finally below, so buttons are updated once rather than per
    ''' design.
    ''' </summary>
    Private Sub DateiHinzuladenOeffnen(Optional path As String = Nothing)
        Using temp = New BooleanTempValue(_dateinWerdenHinzugeladen, Sub(value) _dateinWerdenHinzugeladen = value, Nothing)
            Try
                SetRegelstreckeButtons(False)
                ' The dialog receives the remaining capacity (maximum minus open count) and an
                ' optional preset path.
                Using dialog = New RegelstreckeHinzuladenForm(MaximaleAnzahlRegelstrecken - GetAnzahlOffeneRegelstrecken(), path)
                    If Not dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If

                    Cursor.Current = Cursors.WaitCursor

                    Dim count = 0

                    For Each regelstrecke In dialog.GewaehlteRegelstrecken
                        ' sonst springt Focus zu jedem neu hinzugefügten Regelstrecke
                        count = count + 1
                        ' isLast is True only for the final selection; for 3 selections the
                        ' sequence is False, False, True. So only the last one registers as the
                        ' current design and raises the change event.
                        Dim isLast = count = dialog.GewaehlteRegelstrecken.Count

                        ' Every design in the batch is passed Drehtisch as the application
                        ' argument.
                        Me.NeueAuslegung(regelstrecke, DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Drehtisch, isLast)
                    Next
                End Using

            Catch ex As Exception
                Throw ex

            Finally

                ' This also runs when the dialog is cancelled, because Exit Sub inside Try still
                ' passes through Finally. At MaximaleAnzahlRegelstrecken the new-design buttons go
                ' off again, while saving and the other design buttons stay on.
                Me.SetRegelstreckeButtons(True)
                If GetAnzahlOffeneRegelstrecken() >= MaximaleAnzahlRegelstrecken Then SetNeueAuslegungButtons(False)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Central path for adding a design. It creates and docks a DocumentWindow, builds the control
    ''' behind an overlay, registers it with _regelstreckenManager, and wires MessuhrOeffnen and
    ''' TitelGeändert. Passing Nothing for regelstrecke yields a blank, numbered design.
    ''' aktuelleRegelstrecke decides whether the new design becomes current and triggers the
    ''' dependent updates.
    ''' </summary>
    Private Sub NeueAuslegung(
        regelstrecke As Regelstrecke,
        Optional applikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Drehtisch,
        Optional aktuelleRegelstrecke As Boolean = True
    )


        Logger.Trace("Neue Auslegung wird hinzugefügt...")

        'Anzahl offene Regelstrecken ermitteln
        Dim anzahlOffeneRegelstrecken = GetAnzahlOffeneRegelstrecken()
        ' The count is taken before registration, so this fires when the window about to be added
        ' brings the total to ten.
        If anzahlOffeneRegelstrecken = 9 Then
            SetNeueAuslegungButtons(False)
        End If

        'Neues Dock-Window erzeugen
        Dim newDockWindow As New DocumentWindow
        With newDockWindow
            ' Title uses the pre-add count, so the first blank design is numbered 1. The same text
            ' is given to the control as its Titel.
            .Text = GetDocumentWindowTitle(GetNeueAuslegungTitel(regelstrecke, anzahlOffeneRegelstrecken))
            ' The Tag marks this window as a design window, as opposed to tool windows.
            .Tag = DockWindows.Regelstrecke
            .DocumentButtons = DocumentStripButtons.Close
            ' Only tabbed, hidden and floating states are allowed, so the design cannot be docked
            ' to an edge like a tool window.
            .AllowedDockState = AllowedDockState.TabbedDocument Or AllowedDockState.Hidden Or AllowedDockState.Floating
            .CloseAction = DockWindowCloseAction.CloseAndDispose ' Dispose, da die Titelanpassung sonst nicht funktionierte
        End With

        ' _changeIntern is held only while the gauge tool window is shown and the new window
        ' docked and activated. The CloseWindow call after the block runs with the flag released.
        Using temp = New BooleanTempValue(_changeIntern, Sub(value) _changeIntern = value, Nothing)
            MessuhrenGrafikToolWindow.Show()

            Dock.DockWindow(newDockWindow, DockPosition.Fill)
            Dock.ActivateWindow(newDockWindow)
        End Using
        Dock.CloseWindow(MessuhrenGrafikToolWindow)

        ' Neue Regelstrecke öffnen
        Dim newControl As Controls.Regelstrecke

        ' The overlay covers the new window until its Using block ends, so control creation,
        ' registration and the first layout happen out of view. The tab strip is refreshed first
        ' so the new tab is drawn before that work starts.
        Using overlay = Manager.OverlayManager.Show(newDockWindow, Opacity = 1)
            DocumentTabStrip.Refresh()
            newControl = New Controls.Regelstrecke With {
                .Titel = newDockWindow.Text,
                .Dock = DockStyle.Fill,
                .Visible = False
            }

            ' Da die Regelstrecken durch den Manager hinzugefügt werden, wird das Layout
            ' ansonsten für jede Regelstrecke durchgeführt, was das Performance-Problem
            ' darstellt. Durch die folgende Anpassung wird kurz vor dem Hinzufügen der
            ' Visible Eigenschaft auf False gesetzt, so dass für jedes ein- aber nicht
            ' ausgeblendetes UI-Element ein Layout-vorgang durchgeführt wird.
            ' Da Visible hier vorher explizit auf 'False' gesetzt wurde, ist dann ein
            ' Resume Layout notwendig.
            Using overlayManagerTemp = New BooleanTempValue(
                _regelstreckenOverlayAktiv,
                Sub(value)
                    _regelstreckenOverlayAktiv = value
                End Sub,
                Nothing)

                ' Registration happens while _regelstreckenOverlayAktiv is held. It passes the
                ' loaded Regelstrecke (or Nothing), the application, and whether the design
                ' becomes current.
                _regelstreckenManager.RegelstreckeRegistrieren(newControl, regelstrecke, True, applikation, aktuelleRegelstrecke)

                ' Only a current design raises the change event and refreshes the
                ' lifecycle-dependent controls. In a batch add this happens once, for the last
                ' file.
                If aktuelleRegelstrecke Then
                    Application.RaiseAktuelleAuslegungGeaendert(Me, New RegelstreckeGeaendertEventArgs(newControl))
                    AktualisiereGetriebeLifecycleAbhaengigeControls()
                End If
            End Using

            ' The control is added while still invisible and only then made visible, which gives
            ' the single layout pass described above.
            newDockWindow.Controls.Add(newControl)

            newControl.Visible = True
            ' Handlers are attached after registration. Because the window closes with
            ' CloseAndDispose, the control is disposed along with it.
            AddHandler newControl.MessuhrOeffnen, AddressOf MessuhrOeffnen
            AddHandler newControl.TitelGeändert, AddressOf RegelstreckeTitelGeändert

            ' Skipped during a batch add, because DateiHinzuladenOeffnen's Finally enables the
            ' buttons once at the end.
            If Not _dateinWerdenHinzugeladen Then
                SetRegelstreckeButtons(True)
            End If

            ' Runs while the overlay still covers the window, so change-related controls reflect
            ' the new design before it appears.
            SetAenderungsControls()
        End Using


        'Prüfen, ob Grafik vorhanden ist
        SetMessuhrenGrafiken(newControl, Nothing)

        'Refresh um evtl. Layoutfehler zu beheben, wenn z.B.Motorgrafik größer ist als Image
        Ribbon.Refresh()

        Logger.Trace("Neue Auslegung wurde hinzugefügt.")

    End Sub

    ''' <summary>
    ''' Number of designs registered with the manager. Title numbering and every maximum check in
    ''' this file are based on it.
    ''' </summary>
    Private Function GetAnzahlOffeneRegelstrecken() As Integer
        Return _regelstreckenManager.RegistrierteRegelstrecken.Count()
    End Function

    ''' <summary>
    ''' Gibt einen Dialog für die evtl. notwendige Anpassung der Tastenkürzels zurück.
    ''' </summary>
    ''' <returns>
    '''   Wenn der Dialog geschlossen werden kann, ist die Rückgabe 'True',
    '''     ansonsten 'False', d.h. es sollte nicht gelöscht werden.
    ''' </returns>
    ''' <remarks>
    ''' Es wird im Gegensatz zu 'TsMain.tstbtnClose_Click' keine Löschung
    ''' der Auslegung vorgenommen.
    ''' </remarks>
    Private Function ZeigeÄnderungenSpeichernMeldung() As Boolean
        ' Returns whether the caller may continue. With no unsaved designs it returns True without
        ' asking. "Yes" returns the outcome of DateiSpeichern(False), so a failed or aborted save
        ' blocks the caller. "No" discards and returns True, "Cancel" returns False, and any other
        ' answer throws.
        Dim result As Boolean

        If _regelstreckenManager.UngespeicherteRegelstreckenVorhanden Then
            Dim antwort As MsgBoxResult = DriveControl.Manager.MessageBoxManager.Show(
                gApp.Language.Text("norrovio_FrageDateiSpeichern"),
                MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question,
                "NORROVIO"
            )

            ' The wait cursor is set only after the user has answered, so it does not show while
            ' the box is open.
            Cursor.Current = Cursors.WaitCursor

            Select Case antwort
                Case MsgBoxResult.Yes   ' Ja
                    result = DateiSpeichern(False)
                Case MsgBoxResult.No    ' Nein
                    result = True
                Case MsgBoxResult.Cancel    ' Cancel
                    result = False
                Case Else
                    Throw New InvalidOperationException("Ungültige Antwort gewählt!")
            End Select
        Else
            result = True
        End If

        Return result
    End Function

    ''' <summary>
    ''' Configures the ribbon chrome: the Regelstrecke tab starts selected, and double-clicking a
    ''' tab does not collapse the ribbon. The quick access bar, caption parts, exit and options
    ''' buttons, and all system buttons are hidden. The ribbon uses the simplified layout at a fixed
    ''' height of 80.
    ''' </summary>
    Private Sub InitRibbon()

        RegelstreckeRibbonTab.IsSelected = True

        Ribbon.ElementTree.EnableApplicationThemeName = False
        Ribbon.CollapseRibbonOnTabDoubleClick = False

        Ribbon.RibbonBarElement.QuickAccessToolBar.Visibility = ElementVisibility.Collapsed

        ' Caption ausblenden
        Ribbon.RibbonBarElement.CaptionFill.Visibility = ElementVisibility.Collapsed
        Ribbon.RibbonBarElement.CaptionBorder.Visibility = ElementVisibility.Collapsed
        Ribbon.RibbonBarElement.RibbonCaption.CaptionLayout.Visibility = ElementVisibility.Collapsed

        ' Default-Buttons ausblenden
        Ribbon.ExitButton.Visibility = ElementVisibility.Collapsed
        Ribbon.OptionsButton.Visibility = ElementVisibility.Collapsed

        ' Theme-Switcher ausblenden
        For Each systemButton As RadElement In Ribbon.RibbonBarElement.RibbonCaption.SystemButtons.Children
            systemButton.Visibility = ElementVisibility.Collapsed
        Next

        ' Subscribed here once; calling InitRibbon again would attach a second handler.
        AddHandler Ribbon.RibbonBarElement.ItemStyleChanging, AddressOf Ribbon_ItemStyleChanging

        Ribbon.LayoutMode = RibbonLayout.Simplified
        Ribbon.SimplifiedHeight = 80
    End Sub

    ''' <summary>
    ''' Replaces the application menu button's SVG for three theme states. The normal state uses
    ''' StartSvg, while mouse-over on the action part and the opened drop-down share StartHoverSvg.
    ''' FindDescendant takes the first matching element in the ribbon tree.
    ''' </summary>
    Private Sub InitRibbonApplicationButton()

        Dim ribbonAppButton = Ribbon.RibbonBarElement.FindDescendant(Of RadApplicationMenuButtonElement)()

        ribbonAppButton.SetThemeValueOverride(RadButtonItem.SvgImageProperty,
                                    My.Resources.Resources.StartSvg,
                                    "RibbonBarApplicationButton")

        ribbonAppButton.SetThemeValueOverride(RadButtonItem.SvgImageProperty,
                                    My.Resources.Resources.StartHoverSvg,
                                    "RibbonBarApplicationButton.MouseOver.ActionPart")

        ribbonAppButton.SetThemeValueOverride(RadButtonItem.SvgImageProperty,
                                    My.Resources.Resources.StartHoverSvg,
                                    "RibbonBarApplicationButton.DropDownOpened")
    End Sub

    ''' <summary>
    ''' Same visibility rules as in InitRibbonItems: JSON export only for experts in admin mode, and
    ''' the special-shaft calculator for any expert. This lets the rules be reapplied when the
    ''' expert state changes after startup.
    ''' </summary>
    Private Sub UpdateExpertenModusRibbonVisibility()
        JsonExportRadButtonElement.Visibility = If((Tools.IstExperte() AndAlso CommandLine.Adminmodus), ElementVisibility.Visible, ElementVisibility.Collapsed)
        SonderwelleRechnerRadButtonElement.Visibility = If(Tools.IstExperte(), ElementVisibility.Visible, ElementVisibility.Collapsed)
    End Sub

    Private Sub InitRibbonItems()

        ' Damit die Bilder der RadMenuItems in der höchstmöglichen Auflösung dargestellt werden.
        ' Zur Zeit 45x45 (siehe InitImageListItems in Ribbon.Designer.vb).

        For Each item In Ribbon.StartMenuItems
            ' Each start menu item's image primitive is capped at ImageSize.Ribbon, so its images
            ' are shown at that size.
            item.FindDescendant(Of ImagePrimitive)().MaxSize = ImageSize.Ribbon
        Next

        PositionsRechnerButton.Visibility = If(gApp.IstNORROVIO45, ElementVisibility.Visible, ElementVisibility.Collapsed)
        ' The unit-testing button depends only on the admin command-line mode, and its visibility
        ' is set just once here.
        UnitTestingButton.Visibility = If(CommandLine.Adminmodus, ElementVisibility.Visible, ElementVisibility.Collapsed)

        ' Menüeinträge nach Rechteverwaltung deaktivieren
        JsonExportRadButtonElement.Visibility = If((Tools.IstExperte() AndAlso CommandLine.Adminmodus), ElementVisibility.Visible, ElementVisibility.Collapsed)
        SonderwelleRechnerRadButtonElement.Visibility = If(Tools.IstExperte(), ElementVisibility.Visible, ElementVisibility.Collapsed)

        ' NORROVIO-Version und FensaniaLogo rechts neben Undo- und Redo-Buttons hinzufügen
        RueckgaengigButton = CreateRibbonButton(My.Resources.Res_Ribbon.Regelstrecke_Rueckgaengig)
        WiederherstellenButton = CreateRibbonButton(My.Resources.Res_Ribbon.Regelstrecke_Wiederherstellen)
        ' The logo gets 10 px on its left and 50 px on its right. The version image is scaled to
        ' 57x42 through the Scale extension with this form.
        Dim fensaniaLogo = New NorrovioPictureBoxElement With {
            .Alignment = Drawing.ContentAlignment.MiddleCenter,
            .Margin = New Padding(10, 0, 50, 0),
            .SvgImage = My.Resources.Resources.FensaniaSvg
        }
        Dim norroVioVersion = New NorrovioPictureBoxElement With {
            .Alignment = Drawing.ContentAlignment.MiddleCenter,
            .Margin = New Padding(25, 0, 0, 0),
            .Image = My.Resources.Resources.NORROVIO_Version.Scale(Me, New Size(57, 42))
        }
        Dim stackLayout = New StackLayoutElementLite With {
            .Alignment = Drawing.ContentAlignment.MiddleRight
        }
        ' Children are laid out left to right as undo, redo, version image, logo, and the stack is
        ' right-aligned within the content area.
        stackLayout.Children.AddRange({RueckgaengigButton, WiederherstellenButton, norroVioVersion, fensaniaLogo})
        ' Children (inkl. der ribbonButtons) werden der contentArea hinzugefügt
        Dim contentArea = Ribbon.RibbonBarElement.FindDescendant(Of RadPageViewContentAreaElement)()
        contentArea.Children.Add(stackLayout)
    End Sub

    ''' <summary>
    ''' Builds a standalone ribbon-styled button. The style classes make fill and border follow the
    ''' theme's in-ribbon button look, and the image is capped at ImageSize.Ribbon. The button
    ''' starts disabled.
    ''' </summary>
    Private Function CreateRibbonButton(image As Drawing.Image) As RadButtonElement
        Dim radButtonElement As New RadButtonElement() With {
            .Alignment = Drawing.ContentAlignment.MiddleCenter,
            .Margin = New Padding(0, 0, 3, 0)
        }
        radButtonElement.Image = image
        radButtonElement.Enabled = False
        radButtonElement.Class = "RibbonBarButtonElement"
        radButtonElement.ButtonFillElement.Class = "ButtonInRibbonFill"
        radButtonElement.BorderElement.Class = "ButtonInRibbonBorder"
        radButtonElement.ImagePrimitive.MaxSize = ImageSize.Ribbon
        Return radButtonElement
    End Function

    ''' <summary>
    ''' Collects every item of ApplikationRibbonBarGroup as a toggle button and subscribes each to
    ''' CheckStateChanging. Cast throws InvalidCastException if the group holds any other element
    ''' type. A second call would attach the handler twice to each button.
    ''' </summary>
    Private Sub InitRibbonToggleButtons()

        _lastfaelleToggleButtons = ApplikationRibbonBarGroup.Items.Cast(Of RadToggleButtonElement).ToList()

        For Each toggleButton In _lastfaelleToggleButtons
            AddHandler toggleButton.CheckStateChanging, AddressOf ApplikationenToggleButtons_CheckStateChanging
        Next
    End Sub

#End Region

End Class
End Namespace
