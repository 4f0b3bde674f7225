' Ribbon command handlers for the main form, plus two handlers for events raised by the
' control-loop manager. Nearly every click handler shows a wait cursor, checks what it needs on
' `_regelstreckenManager.AktuelleRegelstrecke`, then opens a modal dialog inside a `Using` block
' so the dialog is disposed once it closes. Some handlers only write dialog results back when the
' result is OK, such as the title/comment editor and the inertia calculator. The `_changeIntern`
' flag is shared by the load-case toggle handlers and the trace-mode handlers. It marks toggle
' changes made by the code itself, so those changes do not feed back into the manager. After each
' finished calculation, `KalkulationFertiggestellt` refreshes the result views.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.IO
Imports NORROVIO.DriveControl.Common
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren
Imports NORROVIO.Helpers.ExceptionHelper
Imports NORROVIO.Helpers.FileHelper
Imports NORROVIO.Helpers.MessageBoxHelper
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Druck
Imports NORROVIO.UI.Filter
Imports NORROVIO.UI.Getriebe
Imports NORROVIO.UI.Manager
Imports NORROVIO.UI.Motor
Imports NORROVIO.UI.Utilities
Imports NORROVIO.DriveControl
Imports NORROVIO.UI.Verbindungselemente
Imports NORROVIO.UI.Einstellungen
Imports NORROVIO.UI.Lizenzierung
Imports NORROVIO.UI.Rechner
Imports NORROVIO.UI.Report
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Lib.Filter.Motorenfilter
Imports NORROVIO.Lib.Rechner.Mtr
Imports Telerik.WinControls
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking

Namespace UI
    Partial Public Class MainForm
        Inherits Common.NorrovioForm

#Region "Variablen"

#End Region

#Region "Loaded Form"

#End Region

#Region "Ribbon-Allgemein"

        'Allgemeine Commands ausserhalb der Groups
        Private Sub TitelUndKommentarButton_Click(sender As Object, e As EventArgs) Handles TitelUndKommentarButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' Without a current control loop there is nothing to edit, so the handler returns
            ' without a message.
            If _regelstreckenManager.AktuelleRegelstrecke Is Nothing Then
                Exit Sub
            End If

            ' The dialog starts with the current title and comment.
            Using textDialog As New RegelstreckentexteBearbeiten(_regelstreckenManager.AktuelleRegelstrecke.Titel, _regelstreckenManager.AktuelleRegelstrecke.Kommentar)
                If textDialog.ShowDialog(Me) = DialogResult.OK Then
                    ' Values are written back only on OK; cancelling leaves both the loop and its
                    ' calculation copy unchanged.
                    _regelstreckenManager.AktuelleRegelstrecke.Titel = textDialog.Titel
                    _regelstreckenManager.AktuelleRegelstrecke.Kommentar = textDialog.Kommentar
                    ' The same texts are mirrored into `Calc.Regelstrecke`, the calculation core's
                    ' copy, so both objects agree. This requires `Calc` to be set on the current
                    ' loop.
                    _regelstreckenManager.AktuelleRegelstrecke.Calc.Regelstrecke.Kommentar = _regelstreckenManager.AktuelleRegelstrecke.Kommentar
                    _regelstreckenManager.AktuelleRegelstrecke.Calc.Regelstrecke.Titel = _regelstreckenManager.AktuelleRegelstrecke.Titel
                End If
            End Using

        End Sub

#Region "Allgemeine Button"

        Private Sub ÖffnenButton_Click(sender As Object, e As EventArgs) Handles ÖffnenButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' Opening continues only when `ZeigeÄnderungenSpeichernMeldung` returns True. The
            ' empty argument gives `DateiOeffnen` no start folder, unlike the template command
            ' below, which passes one.
            If ZeigeÄnderungenSpeichernMeldung() Then
                DateiOeffnen("")
            End If
        End Sub

        Private Sub HinzuladenButton_Click(sender As Object, e As EventArgs) Handles HinzuladenButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' Unlike opening, no save prompt comes before adding files.
            DateiHinzuladenOeffnen(Nothing)
        End Sub

        Private Sub SpeichernButton_Click(sender As Object, e As EventArgs) Handles SpeichernButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' The same call with False is passed as the save callback to the user-version dialog
            ' further down.
            DateiSpeichern(False)
        End Sub

        Private Sub RueckgaengigButton_Click(sender As Object, e As EventArgs) Handles RueckgaengigButton.Click
            Cursor.Current = Cursors.WaitCursor
            ' Undo and redo are delegated entirely to the manager, which holds the history.
            _regelstreckenManager.Rueckgaengig()
        End Sub

        Private Sub WiederherstellenButton_Click(sender As Object, e As EventArgs) Handles WiederherstellenButton.Click
            Cursor.Current = Cursors.WaitCursor
            _regelstreckenManager.Wiederholen()
        End Sub

        Private Sub AuslegungDuplizierenButton_Click(sender As Object, e As EventArgs) Handles AuslegungDuplizierenButton.Click
            Cursor.Current = Cursors.WaitCursor
            AuslegungDuplizieren()
        End Sub

        Private Sub ProjektInformationenRadButtonElement_Click(sender As Object, e As EventArgs) Handles ProjektInformationenRadButtonElement.Click
            Cursor.Current = Cursors.WaitCursor

            ' Only the file-name part of `Dateiname` is shown; the folder is stripped.
            Using infoDialog As New ProjektInformationen(System.IO.Path.GetFileName(Dateiname))
                infoDialog.ShowDialog(Me)
            End Using

        End Sub

        Private Sub MotorTraceImportToggleButton_CheckStateChanged(sender As Object, e As EventArgs) Handles MotorTraceImportToggleButton.CheckStateChanged
            ' `_changeIntern` is True while code, not the user, changes the toggle (see
            ' `RegelstreckenManager_MotorTraceModusChanged`). Returning early then keeps that
            ' change from being pushed back into the manager.
            If Me._changeIntern OrElse Me._regelstreckenManager.AktuelleRegelstrecke Is Nothing Then Exit Sub

            ' Switching trace mode either way also checks the general load-case button.
            ApplikationAllgemeinerLastfallToggleButton.CheckState = CheckState.Checked

            ' The new state goes first to the load-case handler and then to the current control
            ' loop.
            Me._regelstreckenManager.ApplikationsManager.LastfallHandler.MotorTraceImportModusAktiv = MotorTraceImportToggleButton.IsChecked

            Me._regelstreckenManager.AktuelleRegelstrecke.SetMotorTraceModus(MotorTraceImportToggleButton.IsChecked)
        End Sub

        Private Sub SetMotorTraceModus()
        End Sub

        ''' <summary>
        ''' Makes the load-case toggles act like a radio group: checking one unchecks the rest, and
        ''' unchecking the last checked one is refused. It has no `Handles` clause, so it runs only
        ''' for buttons it is attached to at runtime.
        ''' </summary>
        Private Sub ApplikationenToggleButtons_CheckStateChanging(sender As Object, args As CheckStateChangingEventArgs)
            Cursor.Current = Cursors.WaitCursor

            ' This early return is what lets the loop below switch the other buttons off without
            ' re-entering the load-case logic for each of them.
            If Not Me._formInitialized OrElse Me._changeIntern Then Exit Sub

            Logger.Trace("Lastfall wird geändert...")

            Dim tb = CType(sender, RadToggleButtonElement)
            ' All load-case buttons except the sender, taken as a list so it can be enumerated
            ' twice below.
            Dim buttons = Me._lastfaelleToggleButtons.Except({tb}).ToList

            If args.OldValue = ToggleState.Off AndAlso args.NewValue = CheckState.Checked Then
                ' Die anderen Lastfälle deaktivieren..
                Dim alterWert = Me._changeIntern
                ' The previous flag value is restored in `Finally`, so the flag is reset even if
                ' setting a toggle state throws.
                Try
                    Me._changeIntern = True
                    For Each b In buttons
                        b.ToggleState = ToggleState.Off
                    Next
                Finally
                    Me._changeIntern = alterWert
                End Try

                ' Only a change made by the user resets the gearbox filter, turns off the load
                ' filter and switches the application. When the code checks a button, only the
                ' group state is updated.
                If Me._toggleStateChangedByUser Then
                    Me._regelstreckenManager.AktuelleRegelstrecke.GetriebefilterManager.Reset()
                    Me._regelstreckenManager.AktuelleRegelstrecke.GetriebefilterManager.Auslastungsfilter.FilterAktiv = False
                    ' `GetLastfallEnumWert` maps the clicked button to the load-case value that
                    ' the manager switches to.
                    Me._regelstreckenManager.ApplikationWechseln(GetLastfallEnumWert(tb))
                End If

            ElseIf args.OldValue = CheckState.Checked AndAlso args.NewValue = ToggleState.Off Then
                ' Example: A is the only checked button and the user unchecks it. No other button
                ' is checked, so `Cancel` keeps A checked and exactly one load case always stays
                ' selected.
                If (Not buttons.Any(Function(b) b.CheckState = CheckState.Checked)) Then
                    args.Cancel = True
                End If
            End If

            Logger.Trace("Lastfall geändert.")
        End Sub

        ''' <summary>
        ''' Three preconditions are checked in order, each with its own message, before the export
        ''' dialog opens.
        ''' </summary>
        Private Sub JsonExportRadButtonElement_Click(sender As Object, e As EventArgs) Handles JsonExportRadButtonElement.Click
            If Me._regelstreckenManager.AktuelleRegelstrecke Is Nothing Then
                MsgBox("Es ist keine Regelstrecke ausgewählt")
                Return
            End If

            If Me._regelstreckenManager.AktuelleRegelstrecke.LetzteKalkulation Is Nothing Then
                MsgBox("Es wurde noch keine Kalkulation durchgeführt")
                Return
            End If

            If Me._regelstreckenManager.AktuelleRegelstrecke.Getriebe Is Nothing Then
                MsgBox("Es wurde noch kein Getriebe ausgewählt")
                Return
            End If

            ' The export dialog gets the current loop and the load serialized by the application
            ' manager.
            Using v As New JsonExportForm(Me._regelstreckenManager.AktuelleRegelstrecke, Me._regelstreckenManager.ApplikationsManager.GetSerializedLast())
                v.ShowDialog()
            End Using
        End Sub

#End Region

#Region "Rechner"

        Private Sub LeistungsrechnerButton_Click(sender As Object, e As EventArgs) Handles LeistungsrechnerButton.Click
            Cursor.Current = Cursors.WaitCursor
            Using rechnerForm As New NORROVIO.UI.Rechner.LeistungsRechner
                rechnerForm.ShowDialog(Me)
            End Using
        End Sub

        Private Sub EinheitenrechnerButton_Click(sender As Object, e As EventArgs) Handles EinheitenrechnerButton.Click
            Cursor.Current = Cursors.WaitCursor
            Using rechnerForm As New NORROVIO.UI.Rechner.EinheitenRechner
                rechnerForm.ShowDialog(Me)
            End Using
        End Sub

        Private Sub MassenträgheitsrechnerButton_Click(sender As Object, e As EventArgs) Handles MassenträgheitsrechnerButton.Click
            Cursor.Current = Cursors.WaitCursor
            Using rechnerForm As New MassentraegheitsRechner(True, False)
                ' The whole-system inertia is kept on the form between calls. It seeds the dialog
                ' and is stored back only on OK, so cancelling keeps the earlier value.
                rechnerForm.GesamtSystem = Me._massenTraegheitGesamtsystem
                If rechnerForm.ShowDialog(Me) = DialogResult.OK Then
                    Me._massenTraegheitGesamtsystem = rechnerForm.GesamtSystem
                End If
            End Using
        End Sub

        Private Sub EnergierechnerButton_Click(sender As Object, e As EventArgs) Handles EnergierechnerButton.Click
            Cursor.Current = Cursors.WaitCursor
            ' The `?.` chains pass Nothing when there is no last calculation or no `Calc`, so the
            ' calculator can open without results. The current loop itself must exist.
            Using rechnerForm As New EnergieRechner(Me._regelstreckenManager.AktuelleRegelstrecke.LetzteKalkulation?.LastBerechnungsErgebnis.AppLast.Betriebsdauer, Me._regelstreckenManager.AktuelleRegelstrecke.Calc?.MittlereGetriebeVerlustleistung)
                rechnerForm.ShowDialog(Me)
            End Using
        End Sub

        Private Sub PositionsRechnerButton_Click(sender As Object, e As EventArgs) Handles PositionsRechnerButton.Click
            Cursor.Current = Cursors.WaitCursor
            Using rechnerForm As New PositionsRechner
                rechnerForm.ShowDialog(Me)
            End Using
        End Sub

#End Region

#Region "Auslegung"

        Private Sub AuslegungVergleichenButton_Click(sender As Object, e As EventArgs) Handles AuslegungVergleichenButton.Click
            Cursor.Current = Cursors.WaitCursor

            'Regelstrecken nachberechnen, die noch nicht berechnet wurden
            Dim nichtBerechneteRegelstrecken = Me._regelstreckenManager.RegistrierteRegelstrecken.Where(Function(r) r.Calc Is Nothing).ToArray()
            For Each strecke In nichtBerechneteRegelstrecken
                Me._regelstreckenManager.BerechneRegelstrecke(strecke, True, True)
            Next
            ' The current loop is calculated last, so it is the most recent calculation before the
            ' comparison opens. This step is skipped when every loop already had results.
            If nichtBerechneteRegelstrecken.Any Then
                'aktuelle Regelstrecke wieder berechnen (hat nicht alle Regelstrecken berechnet)
                Me._regelstreckenManager.BerechneRegelstrecke(Me._regelstreckenManager.AktuelleRegelstrecke, True, True)
            End If

            ' The comparison gets the current loop plus a list of every registered loop, the
            ' current one included.
            Using vergleichForm As New Regelstreckenvergleich(Me._regelstreckenManager.AktuelleRegelstrecke, Me._regelstreckenManager.RegistrierteRegelstrecken.ToList())
                vergleichForm.ShowDialog(Me)
            End Using
        End Sub

#End Region

#Region "Hilfsmittel"

        Private Sub UnitTestingButton_Click(sender As Object, e As EventArgs) Handles UnitTestingButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' This gate uses the expert flag from the configuration, not the licence key check
            ' used by other commands.
            If Not Main.gApp.Environment.Config.Expertenmodus Then
                MessageBoxManager.Show("Die Tests können ausschließlich im Experten-Modus durchgeführt werden.", MsgBoxStyle.Exclamation, "NORROVIO")
                Return
            End If

            Using frmTest As New NORROVIO.UI.UnitTesting.UnitTesting
                frmTest.ShowDialog(Me)
            End Using
        End Sub

        Private Sub SonderwelleRechnerRadButtonElement_Click(sender As Object, e As EventArgs) Handles SonderwelleRechnerRadButtonElement.Click
            Cursor.Current = Cursors.WaitCursor

            ' With no gearbox the command ends silently. This assumes a current loop exists.
            If _regelstreckenManager.AktuelleRegelstrecke.Getriebe Is Nothing Then
                Exit Sub
            End If

            ' Permission comes from the licence key (`IsExpertModeFromKey`), independent of the
            ' configuration's expert mode.
            If Not Main.ActivationManager.IsExpertModeFromKey Then
                NORROVIO.Helpers.MessageBoxHelper.Show(Main.gApp.Language.Text("Msg_KeineLizenzBerechtigung"), MessageBoxButtons.OK, MessageBoxIcon.Information, "NORROVIO")
                Return
            End If

            Using sonderwelle As New Op8SonderabtriebswelleForm
                ' The gearbox is read from the calculation copy (`Calc.Regelstrecke`), and the
                ' loop's existing special output shaft seeds the dialog.
                sonderwelle.Getriebe = _regelstreckenManager.AktuelleRegelstrecke.Calc.Regelstrecke.Getriebe.Getriebe
                sonderwelle.Sonderwelle = _regelstreckenManager.AktuelleRegelstrecke.SonderAbtriebswelle

                ' Abbruch, wenn kein Getriebe
                ' oder wenn das Getriebe keine Baureihe hat (Spezialgetriebe)
                If sonderwelle.Getriebe Is Nothing OrElse sonderwelle.Getriebe.FensaniaGetriebe Is Nothing OrElse
                    Not sonderwelle.Getriebe.IstSonderwelleErlaubt Then
                    NORROVIO.Helpers.MessageBoxHelper.Show(Main.gApp.Language.Text("Msg_SonderabtriebswelleDeaktiviert"), MessageBoxButtons.OK, MessageBoxIcon.Information, "NORROVIO")
                    Return
                End If

                ' On OK, subscribers to `SonderabtriebswelleBerechnet` are notified first, then
                ' the form's own message about the shaft is refreshed.
                If sonderwelle.ShowDialog(Me) = DialogResult.OK Then
                    RaiseEvent SonderabtriebswelleBerechnet(Me, New NORROVIO.Lib.EventArgs.SonderwelleBerechnetEventArgs(sonderwelle.Sonderwelle))
                    SonderabtriebswellenMeldungAktualisieren(sonderwelle.Sonderwelle)
                End If
            End Using
        End Sub

#End Region

#Region "Druck"

        Private Sub RegelstreckeDokumentierenButton_Click(sender As Object, e As EventArgs) Handles RegelstreckeDokumentierenButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' Documentation needs a finished calculation because `LetzteKalkulation` results are
            ' handed to the form below.
            If Me._regelstreckenManager.AktuelleRegelstrecke.LetzteKalkulation Is Nothing Then
                MsgBox("Es wurde noch keine Kalkulation durchgeführt")
                Return
            End If

            Dim drucksteuerelemente = Me._regelstreckenManager.AktuelleRegelstrecke.GetPrintableControls
            Using dokumentation As New DokumentationRegelstreckeForm
                ' The product key from the calculation results feeds both branches below.
                Dim produktschlüssel = Me._regelstreckenManager.AktuelleRegelstrecke.Calc.Ergebnisse.Produktschlüssel

                ' Without both gearbox and motor no full order request can be built. The main
                ' label is cleared, the gearbox label is set only when a gearbox exists, and the
                ' motor label is not assigned.
                If Me._regelstreckenManager.AktuelleRegelstrecke.Getriebe Is Nothing OrElse Me._regelstreckenManager.AktuelleRegelstrecke.Motor Is Nothing Then
                    dokumentation.BestellAnfrageBezeichnung = ""
                    If Me._regelstreckenManager.AktuelleRegelstrecke.Getriebe IsNot Nothing Then
                        dokumentation.GetriebeBestellAnfrageBezeichnung = BestellAnfrage.GetGetriebeBezeichnung(produktschlüssel)
                    End If
                Else
                    ' With both present, a single `BestellAnfrage` supplies the overall, motor and
                    ' gearbox labels, and the special output shaft is included.
                    Dim anfrage = New BestellAnfrage(Me._regelstreckenManager.AktuelleRegelstrecke.Motor, Me._regelstreckenManager.AktuelleRegelstrecke.Getriebe, produktschlüssel, Me._regelstreckenManager.AktuelleRegelstrecke.SonderAbtriebswelle)
                    dokumentation.BestellAnfrageBezeichnung = anfrage.AnfrageBezeichnung
                    dokumentation.MotorBestellAnfrageBezeichnung = anfrage.MotorBezeichnung
                    dokumentation.GetriebeBestellAnfrageBezeichnung = anfrage.GetriebeBezeichnung
                End If
                ' The calculation core gets the current file path before it is handed to the
                ' documentation form.
                Me._regelstreckenManager.AktuelleRegelstrecke.Calc.Regelstrecke.FilePath = Dateiname
                dokumentation.KalkulationsKern = Me._regelstreckenManager.AktuelleRegelstrecke.Calc
                dokumentation.NorrovioApps = Me._regelstreckenManager.AktuelleRegelstrecke.LetzteKalkulation.LastBerechnungsErgebnis.NorrovioApps
                dokumentation.KomplexeLast = Me._regelstreckenManager.AktuelleRegelstrecke.GetKomplexeLastWennAktiv()
                dokumentation.DrucksteuerElemente = drucksteuerelemente
                ' The grid's current `DataSource` is passed as it is, so the messages shown at
                ' this moment go into the documentation.
                dokumentation.Meldungen = MeldungenGridView.DataSource
                dokumentation.Verbindungselemente = Me._regelstreckenManager.AktuelleRegelstrecke.Verbindungselemente
                dokumentation.ShowDialog(Me)
            End Using
        End Sub

        Private Sub BestellanfrageGetriebeButton_Click(sender As Object, e As EventArgs) Handles BestellanfrageGetriebeButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' An order request needs both a motor and a gearbox; otherwise only a message is
            ' shown.
            If Me._regelstreckenManager.AktuelleRegelstrecke.Motor Is Nothing OrElse Me._regelstreckenManager.AktuelleRegelstrecke.Getriebe Is Nothing Then
                MessageBoxManager.Show(Main.gApp.Language.Text("Msg_PassendeGetriebeMotorKombination"), MsgBoxStyle.Exclamation, "NORROVIO")
                Return
            End If

            ' Built the same way as in the documentation command: motor, gearbox, product key from
            ' `Calc` results, and the special shaft.
            Dim anfrage = New BestellAnfrage(Me._regelstreckenManager.AktuelleRegelstrecke.Motor, Me._regelstreckenManager.AktuelleRegelstrecke.Getriebe, Me._regelstreckenManager.AktuelleRegelstrecke.Calc.Ergebnisse.Produktschlüssel, Me._regelstreckenManager.AktuelleRegelstrecke.SonderAbtriebswelle)

            Using anfrageForm As New BestellAnfrageForm
                anfrageForm.AnfrageBezeichnung = anfrage.AnfrageBezeichnung
                anfrageForm.MotorHinweis = anfrage.MotorHinweis
                anfrageForm.ShowDialog(Me)
            End Using
        End Sub

        Private Sub CadPdfButton_Click(sender As Object, e As EventArgs) Handles CadPdfButton.Click
            Cursor.Current = Cursors.WaitCursor
            ' With no current loop the `?.` makes this a no-op.
            Me._regelstreckenManager.AktuelleRegelstrecke?.OpenCadDaten()
        End Sub

#End Region

#Region "Einstellungen"

        Private Sub AllgemeinButton_Click(sender As Object, e As EventArgs) Handles AllgemeinButton.Click
            Cursor.Current = Cursors.WaitCursor
            Using einstellungenForm As New AllgemeineEinstellungen(False)
                einstellungenForm.ShowDialog(Me)
            End Using
        End Sub

        Private Sub SpracheButton_Click(sender As Object, e As EventArgs) Handles SpracheButton.Click
            Cursor.Current = Cursors.WaitCursor
            Using spracheForm As New Sprache
                spracheForm.ShowDialog(Me)
            End Using
        End Sub

        Private Sub EinheitenButton_Click(sender As Object, e As EventArgs) Handles EinheitenButton.Click
            Cursor.Current = Cursors.WaitCursor
            Using einheitenForm As New Einheiten
                einheitenForm.ShowDialog(Me)
            End Using
        End Sub

        Private Sub BenutzerversionButton_Click(sender As Object, e As EventArgs) Handles BenutzerversionButton.Click
            Cursor.Current = Cursors.WaitCursor

            If Not Main.ActivationManager.IsExpertModeFromKey Then
                MessageBoxManager.Show(Main.gApp.Language.Text("Msg_KeineLizenzBerechtigung"), MsgBoxStyle.Information, "NORROVIO")
                Return
            End If

            ' The dialog gets whether unsaved loops exist, plus a callback that saves them, so it
            ' can offer to save before switching.
            Using benutzerversionForm As New Benutzerversion(Me._regelstreckenManager.UngespeicherteRegelstreckenVorhanden, Sub() DateiSpeichern(False))
                If benutzerversionForm.ShowDialog(Me) = DialogResult.OK Then
                    ' The wait cursor is set again because the following steps run after the modal
                    ' dialog has closed. The project is restarted first, then expert result
                    ' windows, ribbon visibility and the gearbox series menu are refreshed.
                    Cursor.Current = Cursors.WaitCursor
                    NeuesProjektStarten()
                    UpdateExpertenergebnisseWindowVisibility()
                    UpdateExpertenModusRibbonVisibility()
                    LadeGetriebeserienImFensaniaMenü()
                End If
            End Using
        End Sub

        Private Sub EigeneMotorenButton_Click(sender As Object, e As EventArgs) Handles EigeneMotorenButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' The filter settings restrict the motor list to the user's own motors.
            Dim filterArgs As MotorenProduktfilterArgs = MotorenProduktfilterManager.GetNurEigeneMotorenEinstellungen()

            ' The filter manager takes the configured `LambdaWertGelb` threshold; the prepared
            ' product filter arguments are then applied to it.
            Dim filterManager As New MotorenfilterManager(Main.gApp.Environment.Config.LambdaWertGelb)
            filterManager.Produktfilter.FilterArgs = filterArgs

            Using tabelle As New MotorenTabelle(nothing, filterManager, nothing, true)
                tabelle.ShowDialog(Me)
            End Using
        End Sub

        Private Sub StandardFensterAnordnung_Click(sender As Object, e As EventArgs) Handles StandardFensterAnordnungButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' Auto-scaling is off while dock window states are reset and back on afterwards.
            ' `RadControl.EnableRadAutoScale` is shared, so the loop sets the same global flag
            ' once per `RadSplitContainer` in `Dock.Controls`. If there is none, the flag stays as
            ' it was.
            SetDockSplitContainerEnableAutoScale(False)
            ResetDockWindowStates()
            SetDockSplitContainerEnableAutoScale(True)

            ' Controls die automatisch skalieren erhalten wieder die Default-Übersetzungen
            SetTranslations()
        End Sub

        Private Sub SetDockSplitContainerEnableAutoScale(enabled As Boolean)
            For Each ctrl In Dock.Controls
                If TypeOf ctrl Is RadSplitContainer Then
                    RadControl.EnableRadAutoScale = enabled
                End If
            Next
        End Sub

#End Region

#Region "Unternehmen"

        Private Sub HomepageButton_Click(sender As Object, e As EventArgs) Handles HomepageButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' The link depends on the current UI language. StartLink hands it to the system's
            ' default handler.
            Nova.Tools.StartLink(Repositories.Repositories.Current.DropDownsRepository.GetLanguage(Main.gApp.Language.TwoLetterIsoLanguageName).HomepageLink)
        End Sub

#End Region

#Region "Hilfe"

        Private Sub KontaktButton_Click(sender As Object, e As EventArgs) Handles KontaktButton.Click
            Cursor.Current = Cursors.WaitCursor
            Using kontaktForm As New Kontakt
                kontaktForm.ShowDialog(Me)
            End Using
        End Sub

        Private Sub LizenzierungsformularButton_Click(sender As Object, e As EventArgs) Handles LizenzierungsformularButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' The activation state is captured before the licence dialog so it can be compared
            ' afterwards.
            Dim activationOK As Boolean = Main.ActivationManager.ActivationOK

            'Lizenzierungsformular anzeigen
            Using lizenzform As New Lizenzierung.Lizenzierung
                lizenzform.ShowDialog(Me)

                'Aktivierungsstatus neu setzen
                Main.ActivationManager = New NORROVIO.Activation.ActivationManager()

                ' The message appears only when a licence valid before the dialog is invalid after
                ' reloading. A change from invalid to valid shows nothing.
                If activationOK AndAlso Not Main.ActivationManager.ActivationOK Then
                    MessageBoxManager.Show(Main.gApp.Language.Text("Aktivierung_MsgLizenzUngueltigNachNeustart"), MsgBoxStyle.Information, "NORROVIO")
                End If
            End Using
        End Sub

        Private Sub OnlineUpdateButton_Click(sender As Object, e As EventArgs) Handles OnlineUpdateButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' Opens the same program-info dialog as `InfoButton`.
            Using infoForm As New Programminfo
                infoForm.ShowDialog(Me)
            End Using
        End Sub

        Private Sub HilfeButton_Click(sender As Object, e As EventArgs) Handles HilfeButton.Click
            Cursor.Current = Cursors.WaitCursor
            Main.gApp.OeffneNORROVIOHilfe(Nothing, Nothing)
        End Sub

        Private Sub InfoButton_Click(sender As Object, e As EventArgs) Handles InfoButton.Click
            Cursor.Current = Cursors.WaitCursor
            Using infoForm As New Programminfo
                infoForm.ShowDialog(Me)
            End Using
        End Sub

        Private Sub ReleaseInformationenButton_Click(sender As Object, e As EventArgs) Handles ReleaseInformationenButton.Click
            Cursor.Current = Cursors.WaitCursor
            ' The viewer loads the release-information file whose name comes from
            ' `Tools.GetReleaseinformationenDateiname`.
            Using releaseInfos As New PdfViewerTelerik(False, False, Tools.GetReleaseinformationenDateiname(), "Ribbon_Releaseinformationen")
                releaseInfos.ShowDialog(Me)
            End Using
        End Sub

        Private Sub TemplatesOeffnenRadButtonElement_Click(sender As Object, e As EventArgs) Handles TemplatesOeffnenRadButtonElement.Click
            Cursor.Current = Cursors.WaitCursor

            ' Unsaved changes are handled first; if the prompt does not allow proceeding, no
            ' template is opened.
            If Not ZeigeÄnderungenSpeichernMeldung() Then
                Exit Sub
            End If

            ' Set again because the save prompt may have shown a dialog in between.
            Cursor.Current = Cursors.WaitCursor

            ' The open dialog starts in the help template folder. An empty or Nothing result means
            ' nothing was opened, and the handler stops.
            Dim templateDatei = DateiOeffnen(Main.gApp.GetHelpTemplatePath())

            If String.IsNullOrEmpty(templateDatei) Then
                Exit Sub
            End If

            Dim verzeichnis = Path.GetDirectoryName(templateDatei)

            ' `DE` is kept only on an exact match with the language code; every other language
            ' falls back to `EN`.
            Dim thisLanguage = "DE"
            If Not Main.gApp.Language.TwoLetterIsoLanguageName = thisLanguage Then
                thisLanguage = "EN"
            End If

            ' Example: template "Antrieb.norrovio" with language FR gives "Antrieb_EN.pdf" in the
            ' template's folder. If that file is missing, nothing opens.
            Dim pdf = $"{Path.GetFileNameWithoutExtension(templateDatei)}_{thisLanguage}.pdf"
            Dim completefilename = Path.Combine(verzeichnis, pdf)

            ' The help viewer opens only when the language-specific PDF exists beside the
            ' template.
            If Not File.Exists(completefilename) Then
                Exit Sub
            End If

            Main.gApp.OeffneNORROVIOHilfe(Nothing, completefilename)
        End Sub

        ''' <summary>
        ''' Looks up the help page number for a form ID in the `HelpNavi` table. The first row whose
        ''' `FormID` equals `tag` decides the result. If no row matches, or that row's `Page` has no
        ''' value, the result stays 1. Example: a matching row with Page 12 gives 12; a matching row
        ''' with an empty Page gives 1.
        ''' </summary>
        Private Function GetHilfeSeite(tag As String) As Integer
            Dim page = 1

            Dim tbl = GetHelpNaviTable()

            For Each row As DataRow In tbl.Rows
                If Nova.DBConvert.ToString(row("FormID")) = tag Then
                    Dim nullablePage = Nova.DBConvert.ToInt32(row("Page"))

                    If Not nullablePage.HasValue Then
                        Exit For
                    End If

                    page = nullablePage.Value
                    Exit For
                End If
            Next

            Return page
        End Function

        Private Function GetHelpNaviTable() As DataTable
            ' The whole table is read on each call, and matching happens in memory in
            ' `GetHilfeSeite`.
            Dim sql = "SELECT * FROM HelpNavi"
            Return Main.gApp.DataFactory.GetDataTable(sql)
        End Function

#End Region

        Private Sub RegelstreckenManager_MotorTraceModusChanged(sender As Object, e As MotorTraceModusEventArgs) Handles _regelstreckenManager.MotorTraceModusChanged
            ' The toggle is touched only when its state differs from the manager's. The change
            ' runs inside `BooleanTempValue` built over `_changeIntern`, the flag that
            ' `MotorTraceImportToggleButton_CheckStateChanged` checks before acting.
            If Not MotorTraceImportToggleButton.IsChecked = e.MotorTraceImportModusAktiv Then
                Using New PELNOVAN.Tools.BooleanTempValue(_changeIntern, Sub(c) Me._changeIntern = c, Nothing)
                    MotorTraceImportToggleButton.IsChecked = e.MotorTraceImportModusAktiv
                    ' The mode is applied to the current loop directly here, which assumes a
                    ' current loop exists.
                    Me._regelstreckenManager.AktuelleRegelstrecke.SetMotorTraceModus(MotorTraceImportToggleButton.IsChecked)
                End Using
            End If
        End Sub

        ''' <summary>
        ''' After each finished calculation, refreshes in this order: result controls, gauge
        ''' graphics, the motor result label, and finally the trace log when its window is open and
        ''' visible.
        ''' </summary>
        Private Sub RegelstreckenManager_KalkulationFertiggestellt(sender As Object, e As RegelstreckeKalkuliertEventArgs) Handles _regelstreckenManager.KalkulationFertiggestellt
            Cursor.Current = Cursors.WaitCursor

            ' The result controls get the calculation core from the event arguments; the gauge
            ' graphics and motor label then use the calculated loop.
            SetErgebnisControls(e?.KalkulationsKern)
            SetMessuhrenGrafiken(e.Regelstrecke, Nothing)

            SetErgebnisseMotorLabel(e.Regelstrecke)

            If _traceFenster IsNot Nothing AndAlso _traceFenster.Visible Then
                _traceFenster.LoadLogFile()
            End If
        End Sub

#End Region

    End Class

End Namespace
