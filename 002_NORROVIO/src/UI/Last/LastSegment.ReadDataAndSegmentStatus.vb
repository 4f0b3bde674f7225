' Fills the load-segment form with translated captions, copies a stored single segment or a
' movement into its input controls, and checks the entered segment values to produce a status
' text. ReadData and CheckStatus both branch on ZeitintervallTyp: Bewegung takes the movement
' path, and every other value takes the segment path. Both readers finish by redrawing the chart.
' The segment check writes _status and may clear _calcStatus, then SetStatusInfoLabel combines
' these with the start and end position warnings into one label. The fields _status, _calcStatus,
' _warnungWrongStartPos and _warnungWrongEndPos are shared between the checks and the label.
Option Strict On
Option Explicit On
Option Infer Off

Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.Extensions
Imports NORROVIO.Load
Imports NORROVIO.Load.GetriebeTypen
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.UI.Common
Imports Nova.UI
Imports Nova.WinForms
Imports Nova.WinForms.TelerikExt
Imports Nova.WinForms.TelerikExt.Extensions
Imports PELNOVAN.Tools
Imports Telerik.WinControls.UI


Namespace UI.Last
Partial Class LastSegment
	Inherits NorrovioForm

	''' <summary>
	''' Builds the window title as "&lt;form caption&gt;: &lt;prefix&gt;&lt;designation&gt; -
	''' &lt;type name&gt;". For example, a movement in a non-Allgemein application reads
	''' "&lt;caption&gt;: &lt;application text&gt; &lt;designation&gt; - &lt;movement text&gt;". It
	''' then translates every page, label, check box, button and toolbar tooltip on both tabs,
	''' whichever interval type is shown.
	''' </summary>
	Private Sub SetTranslations()
		Dim formText As String = ""

		' The application prefix is left out for Allgemein, so the title then starts directly
		' with the designation.
		If NorrovioApps.AppType <> DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein Then
			formText = Main.gApp.Language.Text("Regelstrecke_Applikation") & " "
		End If

		' The designation comes from the current application defaults and is appended after the
		' optional prefix.
		formText &= NorrovioApps.CurrentAppDefaults.Applikation.GetBezeichnung()
		Dim typName As String
		' Only Bewegung gets the movement text. Any other interval type, including Segment, gets
		' the segment text.
		If Me.ZeitintervallTyp = ZeitintervallTyp.Bewegung Then
			typName = Main.gApp.Language.Text("norrovio_Bewegung", False)
		Else
			typName = Main.gApp.Language.Text("norrovio_Segment", False)
		End If


		Me.Text = Main.gApp.Language.Text("norrovio_frmLastSegment") & ": " & formText & " - " & typName


		SegmentprofilRadPageViewPage.Text = Main.gApp.Language.Text("norrovio_TabLP_Segmentprofil", False)
		BewegungsprofilRadPageViewPage.Text = Main.gApp.Language.Text("Regelstrecke_Bewegungsprofil", False)
		ZusätzlicheDatenSegmentRadPageViewPage.Text = Main.gApp.Language.Text("Regelstrecke_Last", False)
		fraBewZD.Text = Main.gApp.Language.Text("Regelstrecke_Last", False)

		SegmentTitelLabel.Text = Main.gApp.Language.Text("norrovio_Segment", False)
		HinweiseTitelLabel.Text = Main.gApp.Language.Text("norrovio_lblStatus", False)

		lblProfiltypSegment.Text = Main.gApp.Language.Text("norrovio_Profiltype", False)

		SegmentZeitCheckBox.Text = Main.gApp.Language.Text("Maß_Zeit", False)
		SegmentWegCheckBox.Text = Main.gApp.Language.Text("Maß_Weg", False)
		SegmentGeschwindigkeitCheckBox.Text = Main.gApp.Language.Text("Maß_Geschwindigkeit", False)
		SegmentBeschleunigungCheckBox.Text = Main.gApp.Language.Text("Maß_Beschleunigung", False)
		SegmentBeschleunigungLabel.Text = Main.gApp.Language.Text("norrovio_Beschl")
		SegmentRuckCheckBox.Text = Main.gApp.Language.Text("Maß_Ruck", False)

		BewegungLabel.Text = Main.gApp.Language.Text("norrovio_Bewegung", False)
		HinweiseLabel.Text = Main.gApp.Language.Text("norrovio_lblStatus", False)

		lblProfiltypBewegung.Text = Main.gApp.Language.Text("norrovio_Beschleunigungsregel", False)

		ZeitBewegungCheckBox.Text = Main.gApp.Language.Text("Maß_Zeit", False)
		WegBewegungCheckBox.Text = Main.gApp.Language.Text("Maß_Weg", False)
		GeschwindigkeitBewegungCheckBox.Text = Main.gApp.Language.Text("Maß_Geschwindigkeit", False)
		BewegungBeschleunigungCheckBox.Text = Main.gApp.Language.Text("Maß_Beschleunigung")
		BewegungBeschleunigungBeschlLabel.Text = Main.gApp.Language.Text("norrovio_Beschl")
		BewegungBeschleunigungBremsenLabel.Text = Main.gApp.Language.Text("norrovio_lblBremsen")

		RuckBewegungCheckBox.Text = Main.gApp.Language.Text("Maß_Ruck")
		lblStartRuck.Text = Main.gApp.Language.Text("norrovio_Beschl")
		lblEndRuck.Text = Main.gApp.Language.Text("norrovio_lblBremsen")

		PruefenButton.Text = Main.gApp.Language.Text("NORROVIO_Prüfen", False)
		UebernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen", False)
		AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen", False)

		' Uses the same language code as the KonstanteGeschwindigkeit profile type, so this
		' field's label matches the name shown in the profile dropdown.
		KonstanteGeschwindigkeitBewegung_TechnischerWert.Bezeichnung =
			Main.gApp.Language.Text(ZeitProfile.GetZeitintervallNameSprachcode(ZeitintervallProfiltyp.KonstanteGeschwindigkeit))
		lblSegConst.Text = Main.gApp.Language.Text("norrovio_Const")
		lblSegZDAnfang.Text = Main.gApp.Language.Text("norrovio_lblZDataAnfang", False)
		lblSegZDEnde.Text = Main.gApp.Language.Text("norrovio_lblZDataEnde", False)

		lblConst.Text = Main.gApp.Language.Text("norrovio_Const")
		lblPhase1.Text = Main.gApp.Language.Text("norrovio_Phase1Beschl")
		lblPhase2.Text = Main.gApp.Language.Text("norrovio_Phase2KonstFahrt")
		lblPhase3.Text = Main.gApp.Language.Text("norrovio_Phase3Bremsen")
		lblPhase4.Text = Main.gApp.Language.Text("norrovio_Phase4KonstGeschw")


		tsbCrosshair.ToolTipText = Main.gApp.Language.Text("norrovio_Fadenkreuz", "Fadenkreuz")
		tsbDeltaCross.ToolTipText = Main.gApp.Language.Text("norrovio_DeltaFadenkreuz")
		tsbZoomIn.ToolTipText = Main.gApp.Language.Text("norrovio_ZoomEin", "Zoom einschalten")
		tsbZoomOut.ToolTipText = Main.gApp.Language.Text("norrovio_ZoomOriginal", "Originalgröße")
		tsbMove.ToolTipText = Main.gApp.Language.Text("norrovio_Verschieben", "Verschieben")
		tsbSettings.ToolTipText = Main.gApp.Language.Text("norrovio_DiagrammOpt", "Diagrammoptionen")


		PositionshinweiseRadPageViewPage.Text = Main.gApp.Language.Text("norrovio_HelpHinweise", False)

		lblHPosStart.Text = Main.gApp.Language.Text("norrovio_HelpPosStart", False)
		lblHPosMinMax.Text = Main.gApp.Language.Text("norrovio_HelpPosMinMax", False)
		lblHBewRichtung.Text = Main.gApp.Language.Text("norrovio_HelpBewRichtung", False)
		SchubkurbelBewegungsrichtungPositivRadioButton.Text = Main.gApp.Language.Text("norrovio_HelpRPositiv", False)
		SchubkurbelBewegungsrichtungNegativRadioButton.Text = Main.gApp.Language.Text("norrovio_HelpRNegativ", False)
		lblHMaxWeg.Text = Main.gApp.Language.Text("norrovio_HelpMaxWeg", False)

		SegmentStartLabel.Text = Main.gApp.Language.Text("norrovio_lblZdataAnfang", False)
		SegmentEndeLabel.Text = Main.gApp.Language.Text("norrovio_lblZDataEnde", False)

		SegmentBeschleunigungStartRadioButton.Text = Main.gApp.Language.Text("norrovio_lblZdataAnfang", False)
		SegmentBeschleunigungEndeRadioButton.Text = Main.gApp.Language.Text("norrovio_lblZDataEnde", False)

		' The suffixes number the labels as start (1), maximum (2), end (3) and extra duration
		' (4), which is not the order in which these lines appear.
		BewegungStartLabel.Text = Main.gApp.Language.Text("norrovio_lblZdataAnfang", False) & " (1)"
		BewegungEndeLabel.Text = Main.gApp.Language.Text("norrovio_lblZDataEnde", False) & " (3)"
		BewegungMaximumLabel.Text = Main.gApp.Language.Text("norrovio_LastBewegung_MaximumLabel", False) & " (2)"
		BewegungZusDauerEndgeschwLabel.Text = Main.gApp.Language.Text("norrovio_LastBewegung_ZusDauerEndgeschwLabel", False) & " (4)"

	End Sub

	''' <summary>
	''' Dispatches to the segment or movement reader. selektierteEinheitBeibehalten only affects the
	''' movement path. Any other ZeitintervallTyp throws UnhandledEnumValueException.
	''' </summary>
	Private Sub ReadData(selektierteEinheitBeibehalten As Boolean)

        ' _changeIntern is raised before any control is written. The Finally block clears it
        ' again, even when a reader or the enum check throws.
        _changeIntern = True
		Try
			Select Case Me.ZeitintervallTyp
				Case DriveControl.Regelstrecke.Last.Einstellungen.ZeitintervallTyp.Segment
					Me.ReadDataSegment()

				Case DriveControl.Regelstrecke.Last.Einstellungen.ZeitintervallTyp.Bewegung
					Me.ReadDataBewegung(selektierteEinheitBeibehalten)

				Case Else
					Throw New UnhandledEnumValueException(Me.ZeitintervallTyp)
			End Select
		Finally
			_changeIntern = False
		End Try
	End Sub

	''' <summary>
	''' Copies EinzelSegment into the segment tab. Only the path is scaled (by WegFaktor), and only
	''' the ruck values are rounded. The chart is redrawn last, so it reflects all of the values
	''' just written.
	''' </summary>
	Private Sub ReadDataSegment()
		Dim eingelesenerProfiltyp As Zeitverlauf.Profiltyp
		ZeitintervallNameTextBox.Text = EinzelSegment.Beschreibung
        ' Der Profiltyp, der eingelesen wird, wird übersetzt:
        eingelesenerProfiltyp = New Zeitverlauf.Profiltyp With {.Name = Main.gApp.Language.Text(ZeitProfile.GetZeitintervallNameSprachcode(EinzelSegment.ProfileType)),
                                             .Typ = EinzelSegment.ProfileType}
        ' The type is selected only if the list holds an entry with the same Typ;
        ' otherwise the dropdown keeps its previous selection. The translated Name plays no part
        ' in the match. DataSource must be a List(Of Profiltyp), otherwise the cast or Any throws.
        If CType(ProfiltypSegmentDropDown.DataSource, List(Of Zeitverlauf.Profiltyp)).Any(Function(pt As Zeitverlauf.Profiltyp) As Boolean
														   Return pt.Typ = eingelesenerProfiltyp.Typ
													   End Function) Then
			ProfiltypSegmentDropDown.SetNullableValue(Of Zeitverlauf.Profiltyp)(eingelesenerProfiltyp)
		End If

		' The ruck check box and the two radio-button pairs below are set before the numeric
		' fields.
		SegmentRuckCheckBox.Checked = EinzelSegment.MitRuck

		' Any input type other than Prozentual selects the absolute ruck button.
		If EinzelSegment.RuckInputType = RuckEingabetyp.Prozentual Then
			SegmentRuckProzentual_TechnischerWert.RadioButtonChecked = True
		Else
			SegmentRuckAbsolut_TechnischerWert.RadioButtonChecked = True
		End If

		' Any acceleration type other than Start selects the end button.
		If EinzelSegment.BeschleunigungType = Beschleunigungsart.Start Then
			SegmentBeschleunigungStartRadioButton.Checked = True
		Else
			SegmentBeschleunigungEndeRadioButton.Checked = True
		End If

		SegmentZeit_TechnischerWert.KalkWert = EinzelSegment.Zeit
		' The path is scaled by WegFaktor before display. For example, if WegFaktor were 1000, a
		' stored 0.5 would show as 500. Time and speeds are written unscaled.
		SegmentWeg_TechnischerWert.KalkWert = EinzelSegment.Weg * WegFaktor
		SegmentStartGeschwindigkeit_TechnischerWert.KalkWert = EinzelSegment.StartGeschwindigkeit
		SegmentEndGeschwindigkeit_TechnischerWert.KalkWert = EinzelSegment.EndGeschwindigkeit
		SegmentBeschlMax_TechnischerWert.KalkWert = EinzelSegment.BeschleunigungMax

		' The stored S-curve percentage is wrapped in a TechnischerWert using the
		' WirkungsgradProzent unit. The control receives the Wert of ToKalkWert, not the stored
		' number directly.
		Dim twProz As New TechnischerWert(EinzelSegment.SKurveProz, Einheitensystem.Instance.WirkungsgradProzent, Einheiten.Maß.Wirkungsgrad)
		SegmentRuckProzentual_TechnischerWert.KalkWert = twProz.ToKalkWert.Wert

		' Both ruck values pass through ZahlAufrunden before display, unlike the other fields.
		SegmentRuckAbsolut_TechnischerWert.KalkWert = ZahlenformatManager.ZahlAufrunden(EinzelSegment.Ruck)
		SegmentRuckMax_TechnischerWert.KalkWert = ZahlenformatManager.ZahlAufrunden(EinzelSegment.RuckMax)

		DrawXyChart()
	End Sub

	''' <summary>
	''' Copies Bewegung into the movement tab. The start and end speed fields get their ReadOnly
	''' state from _bewegungStartEndeReadOnly before their values are set. The acceleration rule is
	''' cached in _bewBeschlRegel. Synchronisation, chart drawing and the optional SetMaxWegRichtung
	''' run after the values they depend on are in place.
	''' </summary>
	Private Sub ReadDataBewegung(selektierteEinheitBeibehalten As Boolean)

		ZeitintervallNameTextBox.Text = Bewegung.Beschreibung

		' Only AnfangsRuckInputType decides the radio button, so one choice covers both the start
		' and the end ruck.
		If Bewegung.AnfangsRuckInputType = RuckEingabetyp.Prozentual Then
			RuckProzentualBewegungRadioButton.Checked = True
		Else
			RuckAbsolutBewegungRadioButton.Checked = True
		End If

		ZeitBewegung_TechnischerWert.KalkWert = Bewegung.Zeit
		' The path is scaled by WegFaktor, just as in the segment reader.
		WegBewegung_TechnischerWert.KalkWert = Bewegung.Weg * WegFaktor

		GeschwindkeitStartBewegung_TechnischerWert.ReadOnly = _bewegungStartEndeReadOnly
		GeschwindkeitStartBewegung_TechnischerWert.KalkWert = Bewegung.StartGeschwindigkeit

		GeschwindigkeitMaxBewegung_TechnischerWert.KalkWert = Bewegung.MaxGeschwindigkeit

		GeschwindigkeitEndeBewegung_TechnischerWert.ReadOnly = _bewegungStartEndeReadOnly
		GeschwindigkeitEndeBewegung_TechnischerWert.KalkWert = Bewegung.EndGeschwindigkeit

		' The rule is stored in the field first, because the dropdown entry below builds both its
		' Typ and its translated Name from it.
		_bewBeschlRegel = Bewegung.BeschlRegel

		BeschleunigungsregelBewegungDropDown.SetNullableValue(Of Zeitverlauf.BeschlRegel)(New Zeitverlauf.BeschlRegel With {.Name = Main.gApp.Language.Text(Bewegung.GetBeschleunigungsregelNameSprachcode(_bewBeschlRegel)), .Typ = _bewBeschlRegel})

		RuckBewegungCheckBox.Checked = Bewegung.MitRuck
		' Both accelerations are scaled by BeschlFaktor. The speeds above are written unscaled.
		BeschleunigungBewegungAbsolut_TechnischerWert.KalkWert = Bewegung.AnfangsBeschleinigung * BeschlFaktor
		BremsenBewegungAbsolut_TechnischerWert.KalkWert = Bewegung.EndBeschleinigung * BeschlFaktor

		' Runs after the rule and both acceleration values have been written, so it sees the newly
		' loaded values rather than the previous ones.
		SynchronisiereBewegungBeschleunigung()
		Dim twProz As New TechnischerWert(Bewegung.AnfangsSKurveProz, Einheitensystem.Instance.WirkungsgradProzent, Einheiten.Maß.Wirkungsgrad)
		RuckStartProzentual_TechnischerWert.KalkWert = twProz.ToKalkWert.Wert

		' twProz is reused for the end percentage. It is converted the same way as the start
		' value.
		twProz = New TechnischerWert(Bewegung.EndSKurveProz, Einheitensystem.Instance.WirkungsgradProzent, Einheiten.Maß.Wirkungsgrad)
		RuckEndeProzentual_TechnischerWert.KalkWert = twProz.ToKalkWert.Wert

		RuckStartAbsolut_TechnischerWert.KalkWert = ZahlenformatManager.ZahlAufrunden(Bewegung.AnfangsRuck)
		RuckEndeAbsolut_TechnischerWert.KalkWert = ZahlenformatManager.ZahlAufrunden(Bewegung.EndRuck)
		' The stored Pause value goes into the constant-speed field.
		KonstanteGeschwindigkeitBewegung_TechnischerWert.KalkWert = Bewegung.Pause

		DrawXyChart()

		' SetMaxWegRichtung runs only when the caller passes True, and only after the chart has
		' been drawn.
		If selektierteEinheitBeibehalten Then
			SetMaxWegRichtung()
		End If
	End Sub

#Region "Status"

	''' <summary>
	''' Only Bewegung uses the movement check. Every other interval type, including Segment, uses
	''' the segment check.
	''' </summary>
	Private Sub CheckStatus()
		If Me.ZeitintervallTyp = DriveControl.Regelstrecke.Last.Einstellungen.ZeitintervallTyp.Bewegung Then
			CheckBewegungStatus()
		Else
			CheckSegmentStatus()
		End If
	End Sub

	''' <summary>
	''' A non-empty _calcStatus replaces everything else. Otherwise the label shows _status plus at
	''' most one warning, and the start-position warning wins. For example, if _calcStatus is empty,
	''' _status is "OK" and both warnings are set, the label shows "OK", a line break and the start
	''' warning, and the end warning is dropped.
	''' </summary>
	Private Sub SetStatusInfoLabel()

		Dim lbl As RadLabel
		If Me.ZeitintervallTyp = DriveControl.Regelstrecke.Last.Einstellungen.ZeitintervallTyp.Bewegung Then
			lbl = lblBewStatus
		Else
			lbl = lblStatus
		End If

		Dim r As String
		If Not String.IsNullOrEmpty(_calcStatus) Then
			r = _calcStatus
		Else
			r = _status
			' Len returns 0 for Nothing as well as for "", so an unset warning is skipped just
			' like an empty one.
			If Len(_warnungWrongStartPos) > 0 Then
				r &= vbNewLine & _warnungWrongStartPos
			ElseIf Not String.IsNullOrEmpty(_warnungWrongEndPos) Then
				r &= vbNewLine & _warnungWrongEndPos
			End If
		End If
		lbl.Text = r
	End Sub


	''' <summary>
	''' Builds the status text s for the current segment profile type. Most branches append messages
	''' separated by line breaks, but some assign directly and replace earlier text. An empty result
	''' becomes "OK". A non-empty result clears _calcStatus so the validation message is shown. The
	''' outcome goes to _status and then to the label.
	''' </summary>
	Private Sub CheckSegmentStatus()
		' Resets the end-position warning before every check. The start-position warning is not
		' touched here.
		_warnungWrongEndPos = ""
		Dim s As String = ""

		Select Case _segProfileType
			Case ZeitintervallProfiltyp.Sinus
				' Select Case takes the first matching branch, so Sinus always ends here as "OK"
				' without any field checks.
				s = "OK"

			Case ZeitintervallProfiltyp.Vaj
				' The comparison is exact, so for example 1.0 and 1.0000001 count as different
				' speeds.
				If SegmentStartGeschwindigkeit_TechnischerWert.KalkWert.Equals(SegmentEndGeschwindigkeit_TechnischerWert.KalkWert) Then
					If Len(s) > 0 Then s &= vbNewLine
					s &= Main.gApp.Language.Text("norrovio_Status_GleicheGeschw", False)
				End If

				If SegmentBeschlMax_TechnischerWert.KalkWert.Equals(0.0) Then
					If Len(s) > 0 Then s &= vbNewLine
					s &= Main.gApp.Language.Text("norrovio_Status_Beschl_gr_Null", "Beschleunigung darf nicht 0 sein!")
				End If

				' And evaluates both operands. The value is converted between the control's MassID
				' and WinkelruckProzent before the test. Here 0 and 100 are both allowed; the
				' Linear branch below rejects 0.
				If SegmentRuckCheckBox.Checked And SegmentRuckProzentual_TechnischerWert.RadioButtonChecked Then
					Dim d As Double = Einheitensystem.Instance.Umrechnen(SegmentRuckProzentual_TechnischerWert.TechnischerWert, Einheitensystem.Instance.WinkelruckProzent, SegmentRuckProzentual_TechnischerWert.MassID).Wert
					If d < 0 Or d > 100 Then
						If Len(s) > 0 Then s &= vbNewLine
						s &= Main.gApp.Language.Text("norrovio_Status_ProzRuck_zw_NullHundert", "Der prozentuale Ruck muss zwischen 0 und 100 liegen!")
					End If
				End If

			Case ZeitintervallProfiltyp.KonstanteGeschwindigkeit
				' Called before _linearInputType is read by the nested Select.
				SetSegmentLinearEingabetyp()

				Select Case _linearInputType
					Case DriveControl.Regelstrecke.Last.Einstellungen.LinearInputType.NotDef
						' Assigns rather than appends, so this message stands alone.
						s = Main.gApp.Language.Text("norrovio_Status_Zu_weing_Param", "Aufgabe nicht lösbar! Zu wenig Eingangsinformationen.")

					Case DriveControl.Regelstrecke.Last.Einstellungen.LinearInputType.VandT
						' Zeit ist Null
						If SegmentZeit_TechnischerWert.KalkWert.Equals(0.0) Then
							s = Main.gApp.Language.Text("norrovio_Status_Zeit_gr_Null", "Zeit darf nicht gleich 0 sein!")
						End If

					Case DriveControl.Regelstrecke.Last.Einstellungen.LinearInputType.VandS
						' Weg ist Null
						If SegmentWeg_TechnischerWert.KalkWert.Equals(0.0) Then
							' Example: with Weg 0 and speed 2, this message is set. Then 0 / 2 = 0
							' <= 0 also appends the direction message. With Weg 10 and speed -2,
							' 10 / -2 = -5 gives only the direction message.
							s = Main.gApp.Language.Text("norrovio_Status_Weg_gr_Null", "Weg darf nicht gleich 0 sein")
						End If

						' Konstante Geschwindigkeit darf nicht Null sein
						If SegmentStartGeschwindigkeit_TechnischerWert.KalkWert.Equals(0.0) Then
							If Len(s) > 0 Then s &= vbNewLine
							s &= Main.gApp.Language.Text("norrovio_Status_ConstGeschw_gr_Null", False)
						ElseIf SegmentWeg_TechnischerWert.KalkWert / SegmentStartGeschwindigkeit_TechnischerWert.KalkWert <= 0 Then
							If Len(s) > 0 Then s &= vbNewLine
							s &= Main.gApp.Language.Text("norrovio_Status_WegGeschw_gl_Richtung", "Weg und Geschwindigkeiten müssen gleiche Richtung haben!")
						End If

					Case DriveControl.Regelstrecke.Last.Einstellungen.LinearInputType.SandT
						' Zeit ist Null
						If SegmentZeit_TechnischerWert.KalkWert.Equals(0.0) Then
							s = Main.gApp.Language.Text("norrovio_Status_Zeit_gr_Null", "Zeit darf nicht gleich 0 sein!")
						End If
				End Select

			Case ZeitintervallProfiltyp.Linear
				SetSegmentLinearEingabetyp()

				Select Case _linearInputType
					Case NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.LinearInputType.NotDef
						s = Main.gApp.Language.Text("norrovio_Status_Zu_weing_Param", "Aufgabe nicht lösbar! Zu wenig Eingangsinformationen.")

					Case NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.LinearInputType.VandT
						' Zeit ist Null
						If SegmentZeit_TechnischerWert.KalkWert.Equals(0.0) Then
							s = Main.gApp.Language.Text("norrovio_Status_Zeit_gr_Null", "Zeit darf nicht gleich 0 sein!")
						End If

					Case NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.LinearInputType.VandS
						' Weg ist Null
						If SegmentWeg_TechnischerWert.KalkWert.Equals(0.0) Then
							s = Main.gApp.Language.Text("norrovio_Status_Weg_gr_Null", "Weg darf nicht gleich 0 sein")
						End If

						' Geschwindigkeits-Vorzeichen sind unterschiedlich?
						If Math.Abs(Math.Sign(SegmentStartGeschwindigkeit_TechnischerWert.KalkWert) -
									Math.Sign(SegmentEndGeschwindigkeit_TechnischerWert.KalkWert)) > 1 Then
							If Len(s) > 0 Then s &= vbNewLine
							s &= Main.gApp.Language.Text("norrovio_Status_Geschw_gl_Richtung", "Geschwindigkeiten müssen gleiche Richtung haben!")
						ElseIf (SegmentStartGeschwindigkeit_TechnischerWert.KalkWert + SegmentEndGeschwindigkeit_TechnischerWert.KalkWert).Equals(0.0) Then
							If Len(s) > 0 Then s &= vbNewLine
							s &= Main.gApp.Language.Text("norrovio_Status_SummeGeschw_gr_Null", "Summe der Geschwindigkeiten darf nicht 0 sein!")
						ElseIf SegmentWeg_TechnischerWert.KalkWert / (SegmentStartGeschwindigkeit_TechnischerWert.KalkWert + SegmentEndGeschwindigkeit_TechnischerWert.KalkWert) <= 0 Then
							If Len(s) > 0 Then s &= vbNewLine
							s &= Main.gApp.Language.Text("norrovio_Status_WegGeschw_gl_Richtung", "Weg und Geschwindigkeiten müssen gleiche Richtung haben!")
						End If

					Case NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.LinearInputType.SandT
						' Zeit ist Null
						If SegmentZeit_TechnischerWert.KalkWert.Equals(0.0) Then
							s = Main.gApp.Language.Text("norrovio_Status_Zeit_gr_Null", "Zeit darf nicht gleich 0 sein!")
						End If

						' Weg ist ungleich Null:
						If Not SegmentWeg_TechnischerWert.KalkWert.Equals(0.0) Then
							' aber konstante Geschwindigkeit ist ungleich Null:
							If Not SegmentStartGeschwindigkeit_TechnischerWert.KalkWert.Equals(0.0) Then
								If SegmentWeg_TechnischerWert.KalkWert / SegmentStartGeschwindigkeit_TechnischerWert.KalkWert <= 0 Then
									If Len(s) > 0 Then s &= vbNewLine
									s &= Main.gApp.Language.Text("norrovio_Status_WegGeschw_gl_Richtung", "Weg und Geschwindigkeiten müssen gleiche Richtung haben!")
								End If
							End If
						End If
				End Select

				' Unlike the Vaj branch, this one rejects 0 (d <= 0). The range test is appended
				' after whatever the input-type checks produced.
				If SegmentRuckCheckBox.Checked And SegmentRuckProzentual_TechnischerWert.RadioButtonChecked Then
					Dim d As Double = Einheitensystem.Instance.Umrechnen(SegmentRuckProzentual_TechnischerWert.TechnischerWert, Einheitensystem.Instance.WinkelruckProzent, SegmentRuckProzentual_TechnischerWert.MassID).Wert
					If d <= 0 Or d > 100 Then
						If Len(s) > 0 Then s &= vbNewLine
						s &= Main.gApp.Language.Text("norrovio_Status_ProzRuck_zw_NullHundert", "Der prozentuale Ruck muss zwischen 0 und 100 liegen!")
					End If
				End If

			Case ZeitintervallProfiltyp.Subsegment,
				 ZeitintervallProfiltyp.GenSinus,
				 ZeitintervallProfiltyp.ModSinus,
				 ZeitintervallProfiltyp.ModTrapez,
				 ZeitintervallProfiltyp.Polynom3Ordnung,
				 ZeitintervallProfiltyp.Polynom5Ordnung,
				 ZeitintervallProfiltyp.Sinus,
				 ZeitintervallProfiltyp.Polynom7Ordnung,
				 ZeitintervallProfiltyp.Pause

				' These profile types check only for zero time or zero path. NotDef adds nothing
				' here, unlike the Linear and constant-speed branches. Each helper returns Nothing
				' when its check passes.
				SetSegmentLinearEingabetyp()

				Select Case _linearInputType
					Case DriveControl.Regelstrecke.Last.Einstellungen.LinearInputType.NotDef

					Case DriveControl.Regelstrecke.Last.Einstellungen.LinearInputType.VandT
						' Zeit ist Null
						s = CheckIfZeitNull()

					Case DriveControl.Regelstrecke.Last.Einstellungen.LinearInputType.SandT
						' Zeit ist Null
						s = CheckIfZeitNull()
						' For SandT, a zero time takes precedence, so at most one of the two
						' messages is shown.
						If String.IsNullOrEmpty(s) Then
							s = CheckIfWegNull()
						End If

					Case DriveControl.Regelstrecke.Last.Einstellungen.LinearInputType.VandS
						' Weg ist Null
						s = CheckIfWegNull()

					Case Else
						' An input type outside the four listed values throws rather than being
						' treated as valid.
						Throw New UnhandledEnumValueException(_linearInputType)
				End Select

			Case Else
				' Any profile type not listed above throws UnhandledEnumValueException.
				Throw New UnhandledEnumValueException(_segProfileType)
		End Select

		'Statusmeldung ggf. noch erzeugen:
		If Len(s) = 0 Then
			s = "OK"
		Else
			' On success, _calcStatus is kept and still takes precedence in SetStatusInfoLabel. On
			' failure, it is cleared so the validation message appears instead.
			_calcStatus = ""
		End If
		_status = s

		' Status ausgeben:
		SetStatusInfoLabel()
	End Sub

	''' <summary>
	''' Returns Nothing rather than "" when the time is non-zero. Callers treat the two alike
	''' through Len and IsNullOrEmpty.
	''' </summary>
	Private Function CheckIfZeitNull() As String
		If SegmentZeit_TechnischerWert.KalkWert.Equals(0.0) Then
			Return Main.gApp.Language.Text("norrovio_Status_Zeit_gr_Null", "Zeit darf nicht gleich 0 sein!")
		End If
		Return Nothing
	End Function

	''' <summary>
	''' Same pattern as CheckIfZeitNull, but for the path field, using an exact comparison with 0.0.
	''' </summary>
	Private Function CheckIfWegNull() As String
		' Weg ist Null / keine Bewegung
		If SegmentWeg_TechnischerWert.KalkWert.Equals(0.0) Then
			Return Main.gApp.Language.Text("norrovio_Status_Weg_gr_Null", "Weg darf nicht gleich 0 sein")
		End If
		Return Nothing
	End Function

#End Region

	''' <summary>
	''' Takes the Typ of the selected dropdown entry without checking whether one exists, so it
	''' expects a selection like the one ReadDataBewegung sets.
	''' </summary>
	Private Function GetBewegungsBeschleunigungsregel() As Beschleunigungsregel
		Return BeschleunigungsregelBewegungDropDown.GetSelectedValue(Of Zeitverlauf.BeschlRegel)().Value.Typ
	End Function

End Class
End Namespace
