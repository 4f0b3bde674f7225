' Controls which inputs of the load-segment dialog are editable, keeps linked acceleration values
' consistent, and shows position and status information. It works in one of two modes, chosen by
' ZeitintervallTyp: Segment or Bewegung. InitTechnischeWertControls and RescaleXyChart branch on
' that mode and throw for any other value. Several fields are shared across the methods:
' _segProfileType, _bewBeschlRegel, _posInfosZeigen, _status, the two warning strings and
' PosCheckTool. SetSchubkurbelPosInfosPanel takes its unit from WegBewegung_TechnischerWert, so
' InitTechnischeWertControlsBewegung must run before it.
Imports Nova.UI
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.Load.Zeitverlauf
Imports PELNOVAN.Tools

Namespace UI.Last
Partial Public Class LastSegment : Inherits Common.NorrovioForm

#Region "Fields"

#End Region

#Region "Controls"

#End Region

#Region "Enabled-Inits"

	''' <summary>
	''' Of time, distance and velocity, at most two may be given. When exactly two boxes are
	''' checked, the unchecked one is disabled and the checked ones stay enabled so the user can
	''' clear one. For example, if Zeit and Weg are checked, only Geschwindigkeit is disabled. With
	''' 0, 1 or 3 boxes checked, all three are enabled.
	''' </summary>
	Private Sub SetBewegungZeitWegGeschdinwigkeitAktiv()
		If CheckBewLinearInputDataCount = 2 Then
			ZeitBewegungCheckBox.Enabled = ZeitBewegungCheckBox.CheckState <> CheckState.Unchecked
			WegBewegungCheckBox.Enabled = WegBewegungCheckBox.CheckState <> CheckState.Unchecked
			GeschwindigkeitBewegungCheckBox.Enabled = GeschwindigkeitBewegungCheckBox.CheckState <> CheckState.Unchecked
		Else
			ZeitBewegungCheckBox.Enabled = True
			WegBewegungCheckBox.Enabled = True
			GeschwindigkeitBewegungCheckBox.Enabled = True
		End If
	End Sub

	''' <summary>
	''' The counter is the function's own return variable, which starts at 0 on each call, so the
	''' result is always 0 to 3. CheckBox.Checked is also true for Indeterminate, so an
	''' indeterminate box is counted.
	''' </summary>
	Private Function CheckBewLinearInputDataCount() As Integer
		If ZeitBewegungCheckBox.Checked Then
			CheckBewLinearInputDataCount += 1
		End If
		If GeschwindigkeitBewegungCheckBox.Checked Then
			CheckBewLinearInputDataCount += 1
		End If
		If WegBewegungCheckBox.Checked Then
			CheckBewLinearInputDataCount += 1
		End If
	End Function
#End Region

#Region "Set status infos"
	''' <summary>
	''' Each call first resets the status to "OK" and clears the end-position warning. When position
	''' infos are hidden, only that reset is shown.
	''' </summary>
	Private Sub CheckWegInBereichPosMinMax()
		Dim status As String = "OK"
		_warnungWrongEndPos = ""
		If _posInfosZeigen Then

			' If the motion distance exceeds the absolute maximum in either direction, the status
			' becomes the localized error and the end-position check is skipped. For example, Weg
			' = -120 against a maximum of 100 gives Abs = 120 > 100, which is an error.
			If Math.Abs(Bewegung.Weg) > PosCheckTool.GetAbsoluteMaxWegWert() Then
				status = Main.gApp.Language.Text("norrovio_Status_CalcAbsMaxWegUeber", "Der berechneter Weg der Bewegung ist nicht zulässig!")
			Else
				SetEndPositionWarnung(Bewegung.Weg)
			End If

		End If
		' The status is written last, after any warning has been set, so that SetStatusInfoLabel
		' shows the current state.
		_status = status
		SetStatusInfoLabel()
	End Sub

	Private Sub SynchronisiereBewegungBeschleunigung()
		' Decides which of the two linked value pairs is the source and which is derived: absolute
		' acceleration/braking, or acceleration/braking duration.
		Select Case _bewBeschlRegel
			Case NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Manuell

				'BewBeschleunigungUeberZeitRadioButton und BewBeschleunigungAbsolut*RadioBotton sind immer synchron
				If BeschleunigungBewegungAbsolutRadioButton.Checked Then
					' The absolute values are the user's input here, so only the durations are
					' recomputed from them.
					SynchronisiereBewegungDauerZuBeschleunigungAbsolut()
				ElseIf BeschleunigungBewegungUeberZeitRadioButton.Checked Then
					' The durations are the user's input here, so the absolute accelerations are
					' derived from them.
					SynchronisiereBewegungBeschleunigungAbsolutZuDauer()
				Else
					' The code expects one of the two radio buttons to be checked; if neither is,
					' it throws.
					Throw New UnknownControlStateException("Unbekannter Bewegung-Beschleunigung-RadioButton-Zustand.")
				End If

			' For the fixed rules, both directions run in order: the durations are computed from
			' the current absolute values, then the absolute values are recomputed from those new
			' durations.
			Case NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Regel_1_2, Beschleunigungsregel.Regel_1_3

				'Change event tells progr. changed value -> change related controls
				SynchronisiereBewegungDauerZuBeschleunigungAbsolut()
				SynchronisiereBewegungBeschleunigungAbsolutZuDauer()

			' Any Beschleunigungsregel not listed above raises an exception, so a new rule must
			' get its own case.
			Case Else
				Throw New UnhandledEnumValueException(_bewBeschlRegel)
		End Select
	End Sub

	''' <summary>
	''' Computes the acceleration duration from the speed change between start and maximum speed,
	''' and the braking duration from the change between maximum and end speed.
	''' </summary>
	Private Sub SynchronisiereBewegungDauerZuBeschleunigungAbsolut()
		' Abs makes the speed difference non-negative. For example, a start speed of 0 and a
		' maximum of 1500 give 1500, whether or not the speed rises.
		BeschleunigungBewegungUeberZeit_TechnischerWert.KalkWert = WinkelbeschleunigungUmrechner.BerechneBeschleunigungsDauer(System.Math.Abs(GeschwindigkeitMaxBewegung_TechnischerWert.KalkWert - GeschwindkeitStartBewegung_TechnischerWert.KalkWert), BeschleunigungBewegungAbsolut_TechnischerWert.KalkWert)
		BremsenBewegungUeberZeit_TechnischerWert.KalkWert = WinkelbeschleunigungUmrechner.BerechneBeschleunigungsDauer(System.Math.Abs(GeschwindigkeitEndeBewegung_TechnischerWert.KalkWert - GeschwindigkeitMaxBewegung_TechnischerWert.KalkWert), BremsenBewegungAbsolut_TechnischerWert.KalkWert)
	End Sub

	Private Sub SynchronisiereBewegungBeschleunigungAbsolutZuDauer()
		' Unlike the duration direction, these speed differences are passed with their sign. When
		' the end speed is below the maximum, the braking difference is negative.
		BeschleunigungBewegungAbsolut_TechnischerWert.KalkWert = WinkelbeschleunigungUmrechner.BerechneBeschleunigung(GeschwindigkeitMaxBewegung_TechnischerWert.KalkWert - GeschwindkeitStartBewegung_TechnischerWert.KalkWert, BeschleunigungBewegungUeberZeit_TechnischerWert.KalkWert)
		BremsenBewegungAbsolut_TechnischerWert.KalkWert = WinkelbeschleunigungUmrechner.BerechneBeschleunigung(GeschwindigkeitEndeBewegung_TechnischerWert.KalkWert - GeschwindigkeitMaxBewegung_TechnischerWert.KalkWert, BremsenBewegungUeberZeit_TechnischerWert.KalkWert)
	End Sub


	''' <summary>
	''' The derived pair is locked and the source pair stays editable, matching how
	''' SynchronisiereBewegungBeschleunigung picks its direction.
	''' </summary>
	Private Sub SetBewegungBeschleunigungControlsEnabled()
		BeschleunigungBewegungAbsolut_TechnischerWert.ReadOnly = BeschleunigungBewegungUeberZeitRadioButton.Checked
		BremsenBewegungAbsolut_TechnischerWert.ReadOnly = BeschleunigungBewegungUeberZeitRadioButton.Checked

		BeschleunigungBewegungUeberZeit_TechnischerWert.ReadOnly = BeschleunigungBewegungAbsolutRadioButton.Checked
		BremsenBewegungUeberZeit_TechnischerWert.ReadOnly = BeschleunigungBewegungAbsolutRadioButton.Checked
	End Sub
#End Region

#Region "Init-Funktionen im Load-Event"

	''' <summary>
	''' Initiales Setzen der Anzeige
	''' </summary>
	''' <remarks>Diese Funktion wird nur einmal beim Laden aufgerufen</remarks>
	Private Sub SetSegmentImage()
		' Shows the preview image for the profile type. Any type not listed here throws, so every
		' new profile type needs an image.
		Select Case _segProfileType
			Case NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.Pause
				Me.SegmentPictureBox.Image = My.Resources.Res_Last.Segment_Pause
			Case NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.KonstanteGeschwindigkeit
				Me.SegmentPictureBox.Image = My.Resources.Res_Last.Segment_KonstGeschwindigkeit
			Case NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.Linear
				Me.SegmentPictureBox.Image = My.Resources.Res_Last.Segment_linear
			Case NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.VAJ
				Me.SegmentPictureBox.Image = My.Resources.Res_Last.Segment_vaj
			Case NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.SubSegment
				Me.SegmentPictureBox.Image = My.Resources.Res_Last.Segment_Subsegment
			Case NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.Sinus
				Me.SegmentPictureBox.Image = My.Resources.Res_Last.Segment_Sinus
			Case NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.GenSinus
				Me.SegmentPictureBox.Image = My.Resources.Res_Last.Segment_geneigterSinus
			Case NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.ModSinus
				Me.SegmentPictureBox.Image = My.Resources.Res_Last.Segment_modifizierterSinus
			Case NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.ModTrapez
				Me.SegmentPictureBox.Image = My.Resources.Res_Last.Segment_modifiziertesTrapez
			Case NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.Polynom3Ordnung
				Me.SegmentPictureBox.Image = My.Resources.Res_Last.Segment_Polynom3
			Case NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.Polynom5Ordnung
				Me.SegmentPictureBox.Image = My.Resources.Res_Last.Segment_Polynom5
			Case NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.Polynom7Ordnung
				Me.SegmentPictureBox.Image = My.Resources.Res_Last.Segment_Polynom7
			Case Else
				Throw New UnhandledEnumValueException(_segProfileType)
		End Select
	End Sub


	''' <summary>
	''' Applies the same two-of-three rule as the motion check boxes to the segment's time, distance
	''' and velocity boxes.
	''' </summary>
	Private Sub SetSegmentZeitWegGeschwindigkeitAktiv()
		If CheckSegLinearInputDataCount = 2 Then
			SegmentZeitCheckBox.Enabled = SegmentZeitCheckBox.CheckState <> CheckState.Unchecked
			SegmentWegCheckBox.Enabled = SegmentWegCheckBox.CheckState <> CheckState.Unchecked
			SegmentGeschwindigkeitCheckBox.Enabled = SegmentGeschwindigkeitCheckBox.CheckState <> CheckState.Unchecked
		Else
			SegmentZeitCheckBox.Enabled = True
			SegmentWegCheckBox.Enabled = True
			SegmentGeschwindigkeitCheckBox.Enabled = True
		End If
	End Sub

	''' <summary>
	''' Uses the same counting as CheckBewLinearInputDataCount: the return variable starts at 0 and
	''' an indeterminate box also counts.
	''' </summary>
	Private Function CheckSegLinearInputDataCount() As Integer
		If SegmentZeitCheckBox.Checked Then
			CheckSegLinearInputDataCount += 1
		End If
		If SegmentGeschwindigkeitCheckBox.Checked Then
			CheckSegLinearInputDataCount += 1
		End If
		If SegmentWegCheckBox.Checked Then
			CheckSegLinearInputDataCount += 1
		End If
	End Function
#End Region

#Region "Check check box states -> maybe enable / disable check boxes"
	Private Sub CheckBoxSegRuckChanged()
		' For VAJ, the jerk box is forced to checked each time this runs, so the user cannot clear
		' it in that profile.
		If _segProfileType = NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.VAJ Then
			'Vorgabe VAJ: hier ist der Checkstatus = CheckState.Checked. D.h. zum Setzen neuen Profiltyps muss Checkstatus zurück gesetzt werden,
			SegmentRuckCheckBox.CheckState = CheckState.Checked
		End If

		If SegmentRuckCheckBox.Checked Then
			' Checking the jerk box always selects the percentage input first.
			SegmentRuckProzentual_TechnischerWert.RadioButtonChecked = True
			SegmentRuckProzentual_TechnischerWert.Enabled = True
			SegmentRuckAbsolut_TechnischerWert.Enabled = True

			If SegmentRuckProzentual_TechnischerWert.RadioButtonChecked Then
				SegmentRuckProzentual_TechnischerWert.ReadOnly = False
				SegmentRuckAbsolut_TechnischerWert.ReadOnly = True
			Else
				SegmentRuckProzentual_TechnischerWert.ReadOnly = True
				SegmentRuckAbsolut_TechnischerWert.ReadOnly = False
			End If
		Else
			' Clearing jerk deselects both jerk inputs, makes them read-only and disables them.
			SegmentRuckAbsolut_TechnischerWert.RadioButtonChecked = False
			SegmentRuckProzentual_TechnischerWert.RadioButtonChecked = False
			SegmentRuckProzentual_TechnischerWert.ReadOnly = True
			SegmentRuckAbsolut_TechnischerWert.ReadOnly = True
			SegmentRuckProzentual_TechnischerWert.Enabled = False
			SegmentRuckAbsolut_TechnischerWert.Enabled = False
		End If

		' In SubSegment, the start/end acceleration choice is only available while jerk is
		' checked. All other profile types keep both radio buttons enabled.
		If _segProfileType = NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.SubSegment Then
			SegmentBeschleunigungStartRadioButton.Enabled = SegmentRuckCheckBox.Checked
			SegmentBeschleunigungEndeRadioButton.Enabled = SegmentRuckCheckBox.Checked
		Else
			SegmentBeschleunigungStartRadioButton.Enabled = True
			SegmentBeschleunigungEndeRadioButton.Enabled = True
		End If
	End Sub

	Private Sub CheckBoxSegGeschwChanged()
		' VAJ always requires velocity and Pause never allows it, so for these types the box state
		' is forced rather than checked against the two-of-three rule.
		If _segProfileType = NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.VAJ Then
			'Vorgabe VAJ: hier ist der Checkstatus = CheckState.Checked. D.h. zum Setzen neuen Profiltyps muss Checkstatus zurück gesetzt werden,
			SegmentGeschwindigkeitCheckBox.CheckState = CheckState.Checked
		ElseIf _segProfileType = NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.Pause Then
			SegmentGeschwindigkeitCheckBox.CheckState = CheckState.Unchecked
		Else
			SetSegmentZeitWegGeschwindigkeitAktiv()
			' If checking velocity would make all three inputs given, the check is reverted at
			' once. Exit Sub then skips the field updates and CheckSegmentStatus. For example,
			' with Zeit and Weg already checked, checking Geschwindigkeit gives a count of 3 and
			' is undone.
			If SegmentGeschwindigkeitCheckBox.CheckState = CheckState.Checked AndAlso CheckSegLinearInputDataCount() = 3 Then
				SegmentGeschwindigkeitCheckBox.CheckState = CheckState.Unchecked
				Exit Sub
			End If
		End If

		' Starts from everything locked, so each branch below only unlocks what its profile type
		' allows.
		SegmentStartGeschwindigkeit_TechnischerWert.ReadOnly = True
		SegmentStartGeschwindkeitHolenButton.Enabled = False
		SegmentEndGeschwindigkeit_TechnischerWert.ReadOnly = True
		If SegmentGeschwindigkeitCheckBox.CheckState = CheckState.Checked Then
			' With velocity checked, only the start speed and its fetch button are editable for
			' constant speed. VAJ and all other types also unlock the end speed.
			If (_segProfileType = NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.KonstanteGeschwindigkeit) Then
				SegmentStartGeschwindigkeit_TechnischerWert.ReadOnly = False
				SegmentStartGeschwindkeitHolenButton.Enabled = True

				SegmentEndGeschwindigkeit_TechnischerWert.ReadOnly = True

			ElseIf _segProfileType = NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.VAJ Then
				SegmentStartGeschwindigkeit_TechnischerWert.ReadOnly = False
				SegmentStartGeschwindkeitHolenButton.Enabled = True
				SegmentEndGeschwindigkeit_TechnischerWert.ReadOnly = False
			Else
				SegmentStartGeschwindigkeit_TechnischerWert.ReadOnly = False
				SegmentStartGeschwindkeitHolenButton.Enabled = True

				SegmentEndGeschwindigkeit_TechnischerWert.ReadOnly = False
			End If

		Else
			' With velocity unchecked, constant speed, Pause and VAJ lock both speeds. Other
			' profile types still allow the start speed.
			If _segProfileType = NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.KonstanteGeschwindigkeit Or
				_segProfileType = NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.Pause Then
				SegmentStartGeschwindigkeit_TechnischerWert.ReadOnly = True
				SegmentStartGeschwindkeitHolenButton.Enabled = False

				SegmentEndGeschwindigkeit_TechnischerWert.ReadOnly = True
			ElseIf _segProfileType = NORROVIO.Load.Zeitverlauf.ZeitintervallProfiltyp.VAJ Then
				SegmentStartGeschwindigkeit_TechnischerWert.ReadOnly = True
				SegmentStartGeschwindkeitHolenButton.Enabled = False
				SegmentEndGeschwindigkeit_TechnischerWert.ReadOnly = True
			Else
				SegmentStartGeschwindigkeit_TechnischerWert.ReadOnly = False
				SegmentStartGeschwindkeitHolenButton.Enabled = True
				SegmentEndGeschwindigkeit_TechnischerWert.ReadOnly = True
			End If
		End If

		' The segment status is rechecked on every path that does not leave early at the
		' three-input check.
		CheckSegmentStatus()

	End Sub
#End Region

#Region "Init TechnischerWert-Controls"
	Private Sub InitTechnischeWertControls()
		' Only Segment and Bewegung are handled; any other ZeitintervallTyp throws.
		Select Case ZeitintervallTyp
			Case NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.ZeitintervallTyp.Segment
				InitTechnischeWertControlsSegment()
			Case NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.ZeitintervallTyp.Bewegung
				InitTechnischeWertControlsBewegung()
			Case Else
				Throw New UnhandledEnumValueException(ZeitintervallTyp)
		End Select
	End Sub

	''' <summary>
	''' Units for distance, velocity, acceleration and jerk come from the application's current
	''' motion type. Time and percentage use fixed units.
	''' </summary>
	Private Sub InitTechnischeWertControlsSegment()
		SegmentZeit_TechnischerWert.Init(Maß.Zeit, "", 0, True)
		Dim bewegungstypManager As New BewegungstypManager(NorrovioApps.CurrentAppDefaults.Bewegungstyp)
		SegmentWeg_TechnischerWert.Init(bewegungstypManager.GetMaßIDWeg(), "", 0, True)
		SegmentStartGeschwindigkeit_TechnischerWert.Init(bewegungstypManager.GetMaßIDGeschwindigkeit(), Main.gApp.Language.Text("norrovio_lblZdataAnfang"), 0, True)
		SegmentEndGeschwindigkeit_TechnischerWert.Init(bewegungstypManager.GetMaßIDGeschwindigkeit(), Main.gApp.Language.Text("norrovio_lblZDataEnde"), 0, True)
		SegmentBeschlMax_TechnischerWert.Init(bewegungstypManager.GetMaßIDBeschleunigung(), Main.gApp.Language.Text("norrovio_lblSegBeschlMax"), 0, True)
		SegmentRuckProzentual_TechnischerWert.Init(Maß.Wirkungsgrad, "", 0, True)
		SegmentRuckAbsolut_TechnischerWert.Init(bewegungstypManager.GetMaßIDRuck(), "", 0, True)
		SegmentRuckMax_TechnischerWert.Init(bewegungstypManager.GetMaßIDRuck(), Main.gApp.Language.Text("norrovio_lblSegBeschlMax"), 0, True)
	End Sub

	''' <summary>
	''' Weg und Beschleunigung der Zeitintervalle rechnen in der Recheneinheit der Geschwindigkeit
	''' und in s (1/min·s, 1/min/s bzw. m, m/s²); die Felder zeigen Recheneinheiten von Weg und
	''' Beschleunigung (LastGridColumnsHelper.GetSegmentFaktor).
	''' </summary>
	Private ReadOnly Property SegmentFaktoren As (s As Double, a As Double, r As Double)
		Get
			' Evaluated anew on every access, so WegFaktor and BeschlFaktor each call
			' GetSegmentFaktoren separately and always follow the current motion type.
			Return Global.NORROVIO.Load.LastGridColumnsHelper.GetSegmentFaktoren(NorrovioApps.CurrentAppDefaults.Bewegungstyp)
		End Get
	End Property

	''' <summary>
	''' Takes the s part of SegmentFaktoren.
	''' </summary>
	Private ReadOnly Property WegFaktor As Double
		Get
			Return SegmentFaktoren.s
		End Get
	End Property

	''' <summary>
	''' Takes the a part of SegmentFaktoren.
	''' </summary>
	Private ReadOnly Property BeschlFaktor As Double
		Get
			Return SegmentFaktoren.a
		End Get
	End Property

	''' <summary>
	''' Here too the motion type supplies the units. Start and end speed are initialized with False
	''' as the last argument, unlike the other fields.
	''' </summary>
	Private Sub InitTechnischeWertControlsBewegung()
		ZeitBewegung_TechnischerWert.Init(Maß.Zeit, "", 0, True)
		Dim bewegungstypManager As New BewegungstypManager(NorrovioApps.CurrentAppDefaults.Bewegungstyp)
		WegBewegung_TechnischerWert.Init(bewegungstypManager.GetMaßIDWeg(), "", 0, True)
		GeschwindkeitStartBewegung_TechnischerWert.Init(bewegungstypManager.GetMaßIDGeschwindigkeit(), Main.gApp.Language.Text("norrovio_lblZdataAnfang"), 0, False)
		GeschwindigkeitMaxBewegung_TechnischerWert.Init(bewegungstypManager.GetMaßIDGeschwindigkeit(), Main.gApp.Language.Text("norrovio_lblSegBeschlMax"), 0, True)
		GeschwindigkeitMaxBewegung_TechnischerWert.Init(bewegungstypManager.GetMaßIDGeschwindigkeit(), Main.gApp.Language.Text("norrovio_lblSegBeschlMax"), 0, True)
		GeschwindigkeitEndeBewegung_TechnischerWert.Init(bewegungstypManager.GetMaßIDGeschwindigkeit(), Main.gApp.Language.Text("norrovio_lblZDataEnde"), 0, False)
		BeschleunigungBewegungAbsolut_TechnischerWert.Init(bewegungstypManager.GetMaßIDBeschleunigung(), "", 0, True)
		BremsenBewegungAbsolut_TechnischerWert.Init(bewegungstypManager.GetMaßIDBeschleunigung(), "", 0, True)
		BeschleunigungBewegungUeberZeit_TechnischerWert.Init(Maß.Zeit, "", 0, True)
		BremsenBewegungUeberZeit_TechnischerWert.Init(Maß.Zeit, "", 0, True)
		RuckStartProzentual_TechnischerWert.Init(Maß.Wirkungsgrad, "", 0, True)
		RuckEndeProzentual_TechnischerWert.Init(Maß.Wirkungsgrad, "", 0, True)
		RuckStartAbsolut_TechnischerWert.Init(bewegungstypManager.GetMaßIDRuck(), "", 0, True)
		RuckEndeAbsolut_TechnischerWert.Init(bewegungstypManager.GetMaßIDRuck(), "", 0, True)
	End Sub
#End Region

#Region "Positionsangaben"
	Private Sub SetSchubkurbelPosInfosPanelVisible()
		' When position infos are hidden, the page is removed and disposed. Later code must then
		' not use PositionshinweiseRadPageViewPage, and the page cannot simply be shown again.
		If _posInfosZeigen Then
			SetSchubkurbelPosInfosPanel()
		Else
			LastSegmentRadPageView.Pages.Remove(PositionshinweiseRadPageViewPage)
			PositionshinweiseRadPageViewPage.Dispose()
		End If
	End Sub

	Private Sub SetSchubkurbelPosInfosPanel()
		' All position fields take the unit of the motion distance field, which therefore has to
		' be initialized first.
		Dim massId As Maß = WegBewegung_TechnischerWert.TechnischerWert.MassID
		SchubkurbelPosMax_TechnischerWert.Init(massId, "", 0, True)
		SchubkurbelPosMin_TechnischerWert.Init(massId, "", 0, True)
		SchubkurbelAusgangsposition_TechnischerWert.Init(massId, "", 0, True)
		SchubkurbelMaxWeg_TechnischerWeg.Init(massId, "", 0, True)
		' Without PosCheckTool, the fields are initialized but keep their default values, and no
		' direction is selected.
		If PosCheckTool IsNot Nothing Then
			SchubkurbelPosMin_TechnischerWert.KalkWert = PosCheckTool.PosMin.ToTechnischerWert(Maß.Weg).Wert
			SchubkurbelPosMax_TechnischerWert.KalkWert = PosCheckTool.PosMax.ToTechnischerWert(Maß.Weg).Wert
			SchubkurbelAusgangsposition_TechnischerWert.KalkWert = PosCheckTool.PosStart.ToTechnischerWert(Maß.Weg).Wert
			SetMaxWegRichtung()
		End If
	End Sub

	Private Sub SetMaxWegRichtung()
		If _posInfosZeigen Then
			' Rounding to 9 decimals keeps floating-point noise at the limits from causing a false
			' warning. For example, a start position of 100.0000000001 with a maximum of 100
			' rounds to 100, which counts as inside.
			Dim posStart As Double = Math.Round(PosCheckTool.PosStart, 9)
			Dim posMin As Double = Math.Round(PosCheckTool.PosMin, 9)
			Dim posMax As Double = Math.Round(PosCheckTool.PosMax, 9)
			' A start position outside [posMin, posMax] sets the warning and disables both
			' direction radio buttons without selecting either of them.
			If posStart < posMin OrElse posStart > posMax Then
				_warnungWrongStartPos = Main.gApp.Language.Text("norrovio_Status_WarnungPosStart")
				SchubkurbelBewegungsrichtungPositivRadioButton.Enabled = False
				SchubkurbelBewegungsrichtungNegativRadioButton.Enabled = False
				Return
			End If
			_warnungWrongStartPos = ""
			' The direction follows the sign of the motion distance, and a distance of zero counts
			' as positive.
			If WegBewegung_TechnischerWert.TechnischerWert.GetKalkWert() >= 0 Then
				SchubkurbelBewegungsrichtungPositivRadioButton.Checked = True
			Else
				SchubkurbelBewegungsrichtungNegativRadioButton.Checked = True
			End If
		End If
	End Sub

	Private Sub BerechneMaximalenWeg(pRichtung As Load.LastProfiler.eWEGRichtung)
		' Asks PosCheckTool for the largest distance available in the given direction and shows it
		' in the Weg unit.
		SchubkurbelMaxWeg_TechnischerWeg.KalkWert = PosCheckTool.GetMaxWegInRichtung(pRichtung).ToTechnischerWert(Maß.Weg).Wert
	End Sub
#End Region

	Private Sub RescaleXyChart()
		' Rescales the chart of the current mode; any ZeitintervallTyp other than Segment or
		' Bewegung throws.
		Select Case ZeitintervallTyp
			Case NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.ZeitintervallTyp.Segment
				ReScaleSegmentXyChart()
			Case NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.ZeitintervallTyp.Bewegung
				ReScaleBewegungXyChart()
			Case Else
				Throw New UnhandledEnumValueException(ZeitintervallTyp)
		End Select
	End Sub

End Class

End Namespace
