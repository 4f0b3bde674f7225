' Settings dialog that loads application configuration values into its controls, checks them and
' writes them back. On load, ReadData fills the general tab (lambda colour limits, gauge display,
' file-type link, separators, stepper-motor limit), the three column-selection grids and the proxy
' control from gApp.Environment.Config. ÜbernehmenButton runs CheckData and, only when it passes,
' WriteData copies every tab back, saves the configuration and raises a change event if relevant
' values differ. The three column lists are kept in fields, so the grid buttons and WriteData work
' on the same objects the grids are bound to. The _changeIntern flag keeps handlers from reacting
' to control changes the code makes itself.
Imports System.Globalization
Imports System.Windows.Forms
Imports NORROVIO.Configuration
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.Extensions
Imports NORROVIO.Helpers
Imports NORROVIO.Lib
Imports NORROVIO.UI.Common
Imports Nova.UI.Extensions
Imports TeleError = Telerik.WinControls.UI


Namespace UI.Einstellungen
	Public Class AllgemeineEinstellungen
		Inherits NorrovioForm

		''' <summary>
		''' Set once in the constructor; decides on load whether the proxy page or the general page
		''' is shown first.
		''' </summary>
		Private ReadOnly _proxyModus As Boolean


		''' <summary>
		''' Shared by the motor, gearbox and pinion grids. True or False marks every column, and
		''' Nothing restores each column's StandardAnzeige. For example, with three columns whose
		''' defaults are True, False, True, passing Nothing gives Ausgewählt = True, False, True.
		''' The list is changed in place, so WriteData later reads these same objects.
		''' </summary>
		Private Shared Sub SetRadGridView(grid As TeleError.RadGridView, tabellenSpalten As List(Of Tabellenspalte), spaltenAusgewaehlt As Boolean?)
			For Each tabellenSpalte As Tabellenspalte In tabellenSpalten
				If spaltenAusgewaehlt.HasValue Then
					tabellenSpalte.Ausgewählt = spaltenAusgewaehlt.Value
				Else
					tabellenSpalte.Ausgewählt = tabellenSpalte.StandardAnzeige
				End If
			Next
			' Clearing the binding before assigning the same list again makes the grid rebind and
			' show the changed Ausgewählt values of the existing items.
			grid.DataSource = Nothing
			grid.DataSource = tabellenSpalten
		End Sub


		Public Sub New(proxyModus As Boolean)
			' Dieser Aufruf ist für den Designer erforderlich.
			InitializeComponent()

			' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
			_proxyModus = proxyModus
		End Sub


		''' <summary>
		''' Translated template loaded once in Me_Load. LambdaGelbTextBox_TextChanged replaces its
		''' "{val}" placeholder with the current yellow limit.
		''' </summary>
		Private _übersetzungstextLambdaGrößerAls As String
		''' <summary>
		''' Holds whether the .rsdx extension already pointed to this executable when the dialog was
		''' loaded. WriteDataTabAllgemein compares the checkbox against it and touches the
		''' association only when the state differs.
		''' </summary>
		Private _dateiendungVerknüpft As Boolean

		''' <summary>
		''' These column lists are filled by the ReadDataTabAuswahl methods and are both the grids'
		''' data sources and the input of the WriteDataTabAuswahl methods.
		''' </summary>
		Private _motorspalten As List(Of Tabellenspalte)
		Private _getriebespalten As List(Of Tabellenspalte)
		Private _ritzelspalten As List(Of Tabellenspalte)

		''' <summary>
		''' While True, CheckStateChanged handlers skip their work, because the change comes from
		''' the code filling controls rather than from the user.
		''' </summary>
		Private _changeIntern As Boolean

		Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			' The previous value is saved and restored in Finally, so a nested or failing load
			' leaves the flag as it was rather than forcing it to False.
			Dim lastChangeIntern As Boolean = _changeIntern
			Try
				' ReadDataTabAllgemein sets the separator checkbox. Without this flag the
				' CheckStateChanged handler would also run ReadDezimalUndTausenderTrennzeichen,
				' which ReadDataTabAllgemein already calls explicitly.
				_changeIntern = True
				_übersetzungstextLambdaGrößerAls = gApp.Language.Text("Einstellungen_LambdaGrößerAls")
				Me.SetDefaultIcon()
				SetTranslations()
				ReadData()
				gApp.AddHelpMenuStrip(Me)

				' The page is chosen after ReadData, so the selected page already shows loaded
				' values.
				If _proxyModus Then
					TabPageView.SelectedPage = ProxyPageViewPage
				Else
					TabPageView.SelectedPage = AllgemeinPageViewPage
				End If
			Finally
				_changeIntern = lastChangeIntern
			End Try
		End Sub

		Private Sub TrennzeichenVomBetriebssystemUebernehmenRadCheckBox_CheckStateChanged(sender As Object, e As System.EventArgs) Handles TrennzeichenVomBetriebssystemUebernehmenRadCheckBox.CheckStateChanged
			If Me.IsDesignTime(Me.DesignMode) Then Return
			' Only a user toggle refreshes the separator boxes. Refreshing shows either the
			' operating-system separators or the stored ones and enables the boxes accordingly.
			If _changeIntern Then Return
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			ReadDezimalUndTausenderTrennzeichen()
		End Sub

		Private Sub AllgemeineEinstellungen_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
			If e.KeyCode = Keys.F1 Then
				' Help is opened for the page belonging to the control that currently has focus.
				gApp.OeffneNORROVIOHilfe(gApp.GetHilfeSeite(Application.GetActiveControl(Me)), Nothing)
			End If
		End Sub

		Private Sub ÜbernehmenButton_Click(sender As Object, e As System.EventArgs) Handles ÜbernehmenButton.Click
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			' WriteData runs and DialogResult is set only after validation succeeds. On failure
			' the dialog stays open with focus on the offending field where one is set.
			If CheckData() Then
				WriteData()
				Me.DialogResult = DialogResult.OK
			End If
		End Sub

		Private Sub TabPageView_SelectedPageChanging(sender As Object, e As TeleError.RadPageViewCancelEventArgs) Handles TabPageView.SelectedPageChanging
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		End Sub

		Private Sub LambdaGelbTextBox_TextChanged(sender As Object, e As System.EventArgs) Handles LambdaGelbTextBox.ValueChanged
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			' The red label shows the threshold above which red applies, taken from the yellow
			' limit. For example, a yellow value of 5 turns "{val}" in the template into 5.
			LambdaRotLabel.Text = _übersetzungstextLambdaGrößerAls.Replace("{val}", LambdaGelbTextBox.Value.ToString)
		End Sub

		Private Sub MotorenspaltenAlleButton_Click(sender As Object, e As System.EventArgs) Handles MotorenspaltenAlleButton.Click
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			' All nine column buttons follow the same pattern: True selects every column, False
			' none, and Nothing returns to each column's default.
			SetMotorRadGridView(True)
		End Sub

		Private Sub MotorenspaltenKeineButton_Click(sender As Object, e As System.EventArgs) Handles MotorenspaltenKeineButton.Click
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			SetMotorRadGridView(False)
		End Sub

		Private Sub MotorenspaltenStandardButton_Click(sender As Object, e As System.EventArgs) Handles MotorenspaltenStandardButton.Click
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			SetMotorRadGridView(Nothing)
		End Sub

		Private Sub GetriebespaltenAlleButton_Click(sender As Object, e As System.EventArgs) Handles GetriebespaltenAlleButton.Click
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			SetGetriebeRadGridView(True)
		End Sub

		Private Sub GetriebespaltenKeineButton_Click(sender As Object, e As System.EventArgs) Handles GetriebespaltenKeineButton.Click
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			SetGetriebeRadGridView(False)
		End Sub

		Private Sub GetriebespaltenStandardButton_Click(sender As Object, e As System.EventArgs) Handles GetriebespaltenStandardButton.Click
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			SetGetriebeRadGridView(Nothing)
		End Sub

		Private Sub RitzelspaltenAlleRadButton_Click(sender As Object, e As System.EventArgs) Handles RitzelspaltenAlleRadButton.Click
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			SetRitzelRadGridView(True)
		End Sub

		Private Sub RitzelspaltenKeineRadButton_Click(sender As Object, e As System.EventArgs) Handles RitzelspaltenKeineRadButton.Click
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			SetRitzelRadGridView(False)
		End Sub

		Private Sub RitzelspaltenStandardRadButton_Click(sender As Object, e As System.EventArgs) Handles RitzelspaltenStandardRadButton.Click
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
			SetRitzelRadGridView(Nothing)
		End Sub

		Private Shared Sub Grids_CellFormatting(sender As Object, e As TeleError.CellFormattingEventArgs) Handles RitzelspaltenRadGridView.CellFormatting, GetriebespaltenRadGridView.CellFormatting, MotorspaltenRadGridView.CellFormatting
			e.SetCellFormatting()
		End Sub

		Private Shared Sub Grids_CellBeginEdit(sender As Object, e As TeleError.GridViewCellCancelEventArgs) Handles RitzelspaltenRadGridView.CellBeginEdit, GetriebespaltenRadGridView.CellBeginEdit, MotorspaltenRadGridView.CellBeginEdit
			' The column holding the translated field name is display text, so edits to it are
			' cancelled and only the remaining cells can change.
			If e.Column.Name = "FeldnameSprachtext" Then
				e.Cancel = True
			End If
		End Sub

		Private Sub SetRitzelRadGridView(spaltenAusgewahelt As Boolean?)
			SetRadGridView(RitzelspaltenRadGridView, _ritzelspalten, spaltenAusgewahelt)
		End Sub

		Private Sub SetMotorRadGridView(spaltenAusgewahelt As Boolean?)
			SetRadGridView(MotorspaltenRadGridView, _motorspalten, spaltenAusgewahelt)
		End Sub

		Private Sub SetGetriebeRadGridView(spaltenAusgewahelt As Boolean?)
			SetRadGridView(GetriebespaltenRadGridView, _getriebespalten, spaltenAusgewahelt)
		End Sub

		Private Sub SetTranslations()
			Text = gApp.Language.Text("Einstellungen")
			AllgemeinPageViewPage.Text = gApp.Language.Text("Ribbon_AllgemeineEinstellungen")
			GetriebePageViewPage.Text = gApp.Language.Text("NORROVIO_Getriebeauswahl")
			MotorPageViewPage.Text = gApp.Language.Text("NORROVIO_Motorauswahl")
			RitzelRadPageViewPage.Text = gApp.Language.Text("NORROVIO_Ritzelauswahl")
			Dim spaltenAnzeigen = gApp.Language.Text("Einstellungen_SpaltenAnzeigen")
			SpaltenAnzeigenMotor.Text = spaltenAnzeigen
			SpaltenAnzeigenGetriebe.Text = spaltenAnzeigen
			SpaltenAnzeigenRitzelLabel.Text = spaltenAnzeigen
			ProxyPageViewPage.Text = gApp.Language.Text("norrovio_grpProxy")
			Dim tAlle = gApp.Language.Text("Auswahl_Alle")
			Dim tKeine = gApp.Language.Text("Einstellungen_Keine")
			Dim tStandard = gApp.Language.Text("Einstellungen_Standard")
			MotorenspaltenAlleButton.Text = tAlle
			MotorenspaltenKeineButton.Text = tKeine
			MotorenspaltenStandardButton.Text = tStandard
			GetriebespaltenAlleButton.Text = tAlle
			GetriebespaltenKeineButton.Text = tKeine
			GetriebespaltenStandardButton.Text = tStandard
			RitzelspaltenAlleRadButton.Text = tAlle
			RitzelspaltenKeineRadButton.Text = tKeine
			RitzelspaltenStandardRadButton.Text = tStandard
			MessuhrenLabel.Text = gApp.Language.Text("Einstellungen_Messuhren")
			MessuhrenEinblendenRadioButton.Text = gApp.Language.Text("Einstellungen_MessuhrenEinblenden")
			MessuhrenAusblendenRadioButton.Text = gApp.Language.Text("Einstellungen_MessuhrenAusblenden")
			DateiendungVerknüpfenLabel.Text = gApp.Language.Text("Einstellungen_DateiendungenVerknüpfen")
			DateiendungVerknüpfenCheckBox.Text = gApp.Language.Text("Einstellungen_DateiendungMitNORROVIOVersionVerknüpfen")
			MassenträgheitSchnellanzeigeLabel.Text = gApp.Language.Text("Einstellungen_MassenträgheitSchnellanzeige")
			LambdaBisGrünLabel.Text = gApp.Language.Text("Einstellungen_LambdaBis")
			LambdaBisGelbLabel.Text = gApp.Language.Text("Einstellungen_LambdaBis")
			GrünLabel.Text = gApp.Language.Text("NORROVIO_FarbeGrün").ToUpperInvariant
			GelbLabel.Text = gApp.Language.Text("NORROVIO_FarbeGelb").ToUpperInvariant
			RotLabel.Text = gApp.Language.Text("NORROVIO_FarbeRot").ToUpperInvariant
			FensteranordnungWiederherstellenRadCheckBox.Text = gApp.Language.Text("Einstellungen_FensteranordnungWiederherstellen")
			ErgebnisseEingabefelderMarkierenRadCheckBox.Text = gApp.Language.Text("Einstellungen_EingabeHervorhebenErgebnis")
			TrennzeichenVomBetriebssystemUebernehmenRadCheckBox.Text = gApp.Language.Text("Einstellungen_TrennzeichenVomBetriebssystemUebernehmen")
			DezimaltrennzeichenRadLabel.Text = gApp.Language.Text("norrovio_DezTrennZeichen")
			TausendertrennzeichenRadLabel.Text = gApp.Language.Text("Einstellungen_Tausendertrennzeichen")
			ÜbernehmenButton.Text = gApp.Language.Text("NORROVIO_Übernehmen")
			AbbrechenButton.Text = gApp.Language.Text("NORROVIO_Abbrechen")
			SchrittmotorLabel.Text = gApp.Language.Text("mot_Motortyp_Schrittmotor")
			GrenzwertDerSprungbeschleunigungLabel.Text = gApp.Language.Text("Einstellungen_GrenzwertDerSprungbeschleunigung")
		End Sub

		Private Function CheckData() As Boolean
			' The green limit must exceed 1. For example, 1 is rejected and 2 passes this check.
			If LambdaGrünTextBox.Value <= 1 Then
				MessageBoxManager.Show(gApp.Language.Text("norrovio_Voreinstellungen_LambdaGruen_istNichtGroesserEins"), MsgBoxStyle.Exclamation, "NORROVIO")
				LambdaGrünTextBox.Focus()
				Return False
			End If
			' Yellow must be strictly above green. Green 3 with yellow 3 is rejected, and green 3
			' with yellow 4 passes.
			If LambdaGelbTextBox.Value <= LambdaGrünTextBox.Value Then
				MessageBoxManager.Show(gApp.Language.Text("norrovio_Voreinstellungen_LambdaGelb_istNichtGroesserGruen"), MsgBoxStyle.Exclamation, "NORROVIO")
				LambdaGelbTextBox.Focus()
				Return False
			End If
			' Separator rules apply only when the user enters separators by hand. Values taken
			' from the operating system are not checked.
			If Not TrennzeichenVomBetriebssystemUebernehmenRadCheckBox.Checked Then
				If String.IsNullOrWhiteSpace(DezimaltrennzeichenTextBox.Text) OrElse String.IsNullOrWhiteSpace(TausendertrennzeichenRadTextBox.Text) Then
					MessageBoxManager.Show(gApp.Language.Text("norrovio_Voreinstellungen_Trennzeichen_DarfNichtLeerSein"), MsgBoxStyle.Exclamation, "NORROVIO")
					Return False
				End If
				' A semicolon is refused for either separator, and the message names ";" as the
				' reserved function separator.
				If DezimaltrennzeichenTextBox.Text.Equals(";") Then
					MessageBoxManager.Show(gApp.Language.Text("norrovio_Voreinstellungen_Trennzeichen_FunktionsTrennerGewaehlt").Replace("{Trennzeichen}", ";"), MsgBoxStyle.Exclamation, "NORROVIO")
					DezimaltrennzeichenTextBox.Focus()
					Return False
				End If
				If TausendertrennzeichenRadTextBox.Text.Equals(";") Then
					MessageBoxManager.Show(gApp.Language.Text("norrovio_Voreinstellungen_Trennzeichen_FunktionsTrennerGewaehlt").Replace("{Trennzeichen}", ";"), MsgBoxStyle.Exclamation, "NORROVIO")
					TausendertrennzeichenRadTextBox.Focus()
					Return False
				End If
				' Both separators may not be the same text. The comparison ignores case, so ","
				' and "," fail and "." and "," pass.
				If String.Equals(DezimaltrennzeichenTextBox.Text, TausendertrennzeichenRadTextBox.Text, StringComparison.OrdinalIgnoreCase) Then
					MessageBoxManager.Show(gApp.Language.Text("norrovio_Voreinstellungen_Trennzeichen_DarfNichtGleichSein"), MsgBoxStyle.Exclamation, "NORROVIO")
					Return False
				End If
			End If
			Return True
		End Function

		Private Sub ReadData()
			ReadDataTabAllgemein()
			ReadDataTabAuswahlDesMotors()
			ReadDataTabAuswahlDesGetriebes()
			ReadDataTabAuswahlDesRitzel()
			ReadDataTabProxyServer()
		End Sub

		Private Sub ReadDataTabAllgemein()
			LambdaGrünTextBox.Value = gApp.Environment.Config.LambdaWertGruen
			LambdaGelbTextBox.Value = gApp.Environment.Config.LambdaWertGelb
			If gApp.Environment.Config.MessuhrenAnzeigen Then
				MessuhrenEinblendenRadioButton.IsChecked = True
			Else
				MessuhrenAusblendenRadioButton.IsChecked = True
			End If
			Dim dateiTypVerknuertMitNORROVIO = FileTypeAssociationHelper.GetApplication(".rsdx")
			Dim norrovioDateipfad = gApp.GetExePath
			' The registered application path is compared with the executable path ignoring case,
			' so paths that differ only in letter case still count as linked.
			_dateiendungVerknüpft = dateiTypVerknuertMitNORROVIO.Equals(norrovioDateipfad, StringComparison.OrdinalIgnoreCase)
			DateiendungVerknüpfenCheckBox.Checked = _dateiendungVerknüpft
			FensteranordnungWiederherstellenRadCheckBox.Checked = gApp.Environment.Config.FensteranordnungWiederherstellen
			ErgebnisseEingabefelderMarkierenRadCheckBox.Checked = gApp.Environment.Config.ErgebnisseEingabefelderMarkieren
			TrennzeichenVomBetriebssystemUebernehmenRadCheckBox.Checked = gApp.Environment.Config.TrennzeichenVomBetriebsSystemVerwenden
			' Must come after the checkbox is set above, because the method reads the checkbox to
			' decide between the operating-system and stored separators.
			ReadDezimalUndTausenderTrennzeichen()
			ReadSchrittmotor()
		End Sub

		Private Sub ReadSchrittmotor()
			GrenzwertSprungbeschleunigung_TechnischerWert.KalkWert = gApp.Environment.Config.GrenzwertSprungbeschleunigung
		End Sub

		Private Sub ReadDezimalUndTausenderTrennzeichen()
			' ZahlenformatManager returns the effective number format. When takeOver is True the
			' boxes show that format's separators and are disabled. Otherwise they show the values
			' derived from the stored configuration and stay editable.
			Dim takeOver As Boolean = TrennzeichenVomBetriebssystemUebernehmenRadCheckBox.Checked
			Dim nfi As NumberFormatInfo = ZahlenformatManager.GetEffektivesZahlenFormat(takeOver, gApp.Environment.Config.TausenderTrennzeichen, gApp.Environment.Config.DezimalTrennzeichen)
			DezimaltrennzeichenTextBox.Text = nfi.NumberDecimalSeparator
			TausendertrennzeichenRadTextBox.Text = nfi.NumberGroupSeparator
			nfi = Nothing
			DezimaltrennzeichenTextBox.Enabled = Not takeOver
			TausendertrennzeichenRadTextBox.Enabled = Not takeOver
		End Sub

		Private Sub ReadDataTabAuswahlDesMotors()
			' Motor columns are sorted by Seq before binding. Gearbox and pinion columns are bound
			' in the order the helper returns them.
			_motorspalten = (From s In GridColumnsHelper.GetAusblendbareMotorspalten Order By s.Seq).ToList
			MotorspaltenRadGridView.DataSource = _motorspalten
		End Sub

		Private Sub ReadDataTabAuswahlDesRitzel()
			_ritzelspalten = GridColumnsHelper.GetAusblendbareRitzelspalten
			RitzelspaltenRadGridView.DataSource = _ritzelspalten
		End Sub

		Private Sub ReadDataTabAuswahlDesGetriebes()
			_getriebespalten = GridColumnsHelper.GetAusblendbareGetriebespalten
			GetriebespaltenRadGridView.DataSource = _getriebespalten
		End Sub

		Private Sub ReadDataTabProxyServer()
			ProxyEinstellungen.Authentifizierung = gApp.Environment.Config.ProxyAuthentifizierung
			ProxyEinstellungen.Benutzer = gApp.Environment.Config.ProxyBenutzer
			ProxyEinstellungen.Passwort = gApp.Environment.Config.ProxyPasswort
			ProxyEinstellungen.Domäne = gApp.Environment.Config.ProxyDomäne
		End Sub

		Private Sub WriteData()
			' Collects flags from WriteDataTabAllgemein by reference. For example, changing both
			' lambda limits and the gauge display yields LambdaWert Or MessuhrenAnzeige, and a
			' single event carries both.
			Dim geaenderteEinstellungen As Einstellung
			WriteDataTabAllgemein(geaenderteEinstellungen)
			WriteDataTabAuswahlDesMotors()
			WriteDataTabAuswahlDesGetriebes()
			WriteDataTabAuswahlDesRitzels()
			WriteDataTabProxyServer()
			' Saving follows all tab writes, so one save stores every change, including column and
			' proxy settings that raise no flag.
			gApp.Environment.SaveConfiguration()
			' The change event is raised only when at least one flagged setting differs, and it
			' receives the already-updated configuration.
			If Not geaenderteEinstellungen = Einstellung.Keine Then
				Application.RaiseAnwendungseinstellungenGeaendert(Me, New EinstellungenGeaendertEventArgs(geaenderteEinstellungen), gApp.Environment.Config)
			End If
		End Sub

		Private Sub WriteDataTabAllgemein(ByRef geaenderteEinstellungen As Einstellung)
			Dim neuerLambdawertGruen = CInt(LambdaGrünTextBox.Value())
			Dim neuerLambdawertGelb = CInt(LambdaGelbTextBox.Value())
			' The flag is set when either limit changes. The new values are then stored
			' unconditionally, converted to Integer with CInt.
			If gApp.Environment.Config.LambdaWertGruen <> neuerLambdawertGruen OrElse gApp.Environment.Config.LambdaWertGelb <> neuerLambdawertGelb Then
				geaenderteEinstellungen = geaenderteEinstellungen Or Einstellung.LambdaWert
			End If
			gApp.Environment.Config.LambdaWertGruen = neuerLambdawertGruen
			gApp.Environment.Config.LambdaWertGelb = neuerLambdawertGelb
			If gApp.Environment.Config.MessuhrenAnzeigen <> MessuhrenEinblendenRadioButton.IsChecked Then
				geaenderteEinstellungen = geaenderteEinstellungen Or Einstellung.MessuhrenAnzeige
			End If
			gApp.Environment.Config.MessuhrenAnzeigen = MessuhrenEinblendenRadioButton.IsChecked
			' A link that did not exist at load and is now checked: any existing association for
			' .rsdx is removed first, then a new one is created pointing to this executable with a
			' translated description.
			If Not _dateiendungVerknüpft AndAlso DateiendungVerknüpfenCheckBox.Checked Then
				FileTypeAssociationHelper.DeleteAssociation(".rsdx")
				Dim norrovioDescription = gApp.Language.Text("norrovio_Regelstrecken")
				Dim dateipfad = gApp.GetExePath()
				FileTypeAssociationHelper.CreateAssociation("Fensania Calculation Program (NORROVIO)", norrovioDescription, dateipfad, ".rsdx")
			End If
			' A link that existed at load and is now unchecked is removed. When the checkbox
			' matches the loaded state, the registry association is left untouched.
			If _dateiendungVerknüpft AndAlso Not DateiendungVerknüpfenCheckBox.Checked Then
				FileTypeAssociationHelper.DeleteAssociation(".rsdx")
			End If
			' This setting is stored without adding a flag, so changing it alone does not raise
			' the change event.
			gApp.Environment.Config.FensteranordnungWiederherstellen = FensteranordnungWiederherstellenRadCheckBox.Checked
			If gApp.Environment.Config.ErgebnisseEingabefelderMarkieren <> ErgebnisseEingabefelderMarkierenRadCheckBox.Checked Then
				geaenderteEinstellungen = geaenderteEinstellungen Or Einstellung.ErgebnisEingabeFelderMarkieren
			End If
			gApp.Environment.Config.ErgebnisseEingabefelderMarkieren = ErgebnisseEingabefelderMarkierenRadCheckBox.Checked
			' Any change to the take-over option or to either separator text sets the Trennzeichen
			' flag, comparing the stored values with the box contents.
			If gApp.Environment.Config.TrennzeichenVomBetriebsSystemVerwenden <> TrennzeichenVomBetriebssystemUebernehmenRadCheckBox.Checked OrElse gApp.Environment.Config.DezimalTrennzeichen <> DezimaltrennzeichenTextBox.Text OrElse gApp.Environment.Config.TausenderTrennzeichen <> TausendertrennzeichenRadTextBox.Text Then
				geaenderteEinstellungen = geaenderteEinstellungen Or Einstellung.Trennzeichen
			End If
			gApp.Environment.Config.TrennzeichenVomBetriebsSystemVerwenden = TrennzeichenVomBetriebssystemUebernehmenRadCheckBox.Checked
			' Only the first character of each box is stored. For example, a box containing ".;"
			' stores '.'. CheckData ensures the boxes are not blank when they are edited by hand.
			gApp.Environment.Config.DezimalTrennzeichen = DezimaltrennzeichenTextBox.Text.Chars(0)
			gApp.Environment.Config.TausenderTrennzeichen = TausendertrennzeichenRadTextBox.Text.Chars(0)
			' The stepper-motor limit is compared through KalkWert, the same property
			' ReadSchrittmotor filled, and is written only when it differs.
			If GrenzwertSprungbeschleunigung_TechnischerWert.KalkWert <> gApp.Environment.Config.GrenzwertSprungbeschleunigung Then
				gApp.Environment.Config.GrenzwertSprungbeschleunigung = GrenzwertSprungbeschleunigung_TechnischerWert.KalkWert
				geaenderteEinstellungen = geaenderteEinstellungen Or Einstellung.GrenzwertSprungbeschleunigung
			End If
		End Sub

		Private Sub WriteDataTabAuswahlDesMotors()
			' Stores the FeldnameDB of every column marked Ausgewählt, in list order. If no column
			' is selected, an empty array is stored.
			gApp.Environment.Config.AnzeigeMotorspalten = (From spalte In _motorspalten Where spalte.Ausgewählt Select spalte.FeldnameDB).ToArray()
		End Sub

		Private Sub WriteDataTabAuswahlDesGetriebes()
			gApp.Environment.Config.AnzeigeGetriebespalten = (From spalte In _getriebespalten Where spalte.Ausgewählt Select spalte.FeldnameDB).ToArray()
		End Sub

		Private Sub WriteDataTabAuswahlDesRitzels()
			gApp.Environment.Config.AnzeigeRitzelspalten = (From spalte In _ritzelspalten Where spalte.Ausgewählt Select spalte.FeldnameDB).ToArray()
		End Sub

		Private Sub WriteDataTabProxyServer()
			gApp.Environment.Config.ProxyAuthentifizierung = ProxyEinstellungen.Authentifizierung
			gApp.Environment.Config.ProxyBenutzer = ProxyEinstellungen.Benutzer
			gApp.Environment.Config.ProxyPasswort = ProxyEinstellungen.Passwort
			gApp.Environment.Config.ProxyDomäne = ProxyEinstellungen.Domäne
		End Sub
	End Class
End Namespace
