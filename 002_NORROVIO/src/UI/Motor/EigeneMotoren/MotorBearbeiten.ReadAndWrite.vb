' Moves motor data between the Motor entity and this edit form's value controls, in both
' directions. The Read methods fill controls from Me.Motor through
' Tabellenspalte.GetMotorKalkWert, passing each value with its column name, and they reset the
' controls when no motor is loaded. The Write methods convert control values with
' Tools.ToMotorWert and assign them back to Me.Motor. Both directions share Me.Motor and the
' _motorTyp field, which chooses between the servo and stepper control sets, and an unexpected
' motor type throws. The Write methods use Me.Motor without a null check, so a motor must be
' assigned before any of them runs.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Common
Imports MotorMotortyp = NORROVIO.UI.Controls.Tools.MotorMotortyp
Imports NORROVIO.Load
Imports Nova.Tools.ExtensionMethods
Imports Nova.UI
Imports PELNOVAN.Tools
Imports System.Runtime.InteropServices

Namespace UI.Motor.EigeneMotoren

Partial Public Class MotorBearbeiten
	Inherits NorrovioForm

#Region "Data to controls"

	''' <summary>
	''' Fills the 20 maximum-curve controls of the current motor type: ten speed or frequency points
	''' and ten torque points, indexed 0 to 9.
	''' </summary>
	Private Sub ReadMaximalkennfeld()

		' With no motor loaded, both the servo and the stepper sets are reset whatever _motorTyp
		' holds, so neither set keeps values from a motor shown earlier.
		If Me.Motor Is Nothing Then
			Servomotor_Max0n_TechnischerWert.ResetValue()
			Servomotor_Max1n_TechnischerWert.ResetValue()
			Servomotor_Max2n_TechnischerWert.ResetValue()
			Servomotor_Max3n_TechnischerWert.ResetValue()
			Servomotor_Max4n_TechnischerWert.ResetValue()
			Servomotor_Max5n_TechnischerWert.ResetValue()
			Servomotor_Max6n_TechnischerWert.ResetValue()
			Servomotor_Max7n_TechnischerWert.ResetValue()
			Servomotor_Max8n_TechnischerWert.ResetValue()
			Servomotor_Max9n_TechnischerWert.ResetValue()
			Servomotor_Max0T_TechnischerWert.ResetValue()
			Servomotor_Max1T_TechnischerWert.ResetValue()
			Servomotor_Max2T_TechnischerWert.ResetValue()
			Servomotor_Max3T_TechnischerWert.ResetValue()
			Servomotor_Max4T_TechnischerWert.ResetValue()
			Servomotor_Max5T_TechnischerWert.ResetValue()
			Servomotor_Max6T_TechnischerWert.ResetValue()
			Servomotor_Max7T_TechnischerWert.ResetValue()
			Servomotor_Max8T_TechnischerWert.ResetValue()
			Servomotor_Max9T_TechnischerWert.ResetValue()

			Schrittmotor_Max0f_TechnischerWert.ResetValue()
			Schrittmotor_Max1f_TechnischerWert.ResetValue()
			Schrittmotor_Max2f_TechnischerWert.ResetValue()
			Schrittmotor_Max3f_TechnischerWert.ResetValue()
			Schrittmotor_Max4f_TechnischerWert.ResetValue()
			Schrittmotor_Max5f_TechnischerWert.ResetValue()
			Schrittmotor_Max6f_TechnischerWert.ResetValue()
			Schrittmotor_Max7f_TechnischerWert.ResetValue()
			Schrittmotor_Max8f_TechnischerWert.ResetValue()
			Schrittmotor_Max9f_TechnischerWert.ResetValue()
			Schrittmotor_Max0T_TechnischerWert.ResetValue()
			Schrittmotor_Max1T_TechnischerWert.ResetValue()
			Schrittmotor_Max2T_TechnischerWert.ResetValue()
			Schrittmotor_Max3T_TechnischerWert.ResetValue()
			Schrittmotor_Max4T_TechnischerWert.ResetValue()
			Schrittmotor_Max5T_TechnischerWert.ResetValue()
			Schrittmotor_Max6T_TechnischerWert.ResetValue()
			Schrittmotor_Max7T_TechnischerWert.ResetValue()
			Schrittmotor_Max8T_TechnischerWert.ResetValue()
			Schrittmotor_Max9T_TechnischerWert.ResetValue()
		Else
			' Only the controls of the active type are filled here. The other type's controls keep
			' what they showed before this call, so switching _motorTyp later can reveal stale
			' values.
			Select Case _motorTyp
				Case Motortyp.Servomotor
					' The second argument is the column name, spelled exactly like the property
					' being read. When a point is added or renamed, keep the property and the
					' string in step.
					Servomotor_Max0n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_0n, "Max_0n")
					Servomotor_Max1n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_1n, "Max_1n")
					Servomotor_Max2n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_2n, "Max_2n")
					Servomotor_Max3n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_3n, "Max_3n")
					Servomotor_Max4n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_4n, "Max_4n")
					Servomotor_Max5n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_5n, "Max_5n")
					Servomotor_Max6n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_6n, "Max_6n")
					Servomotor_Max7n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_7n, "Max_7n")
					Servomotor_Max8n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_8n, "Max_8n")
					Servomotor_Max9n_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_9n, "Max_9n")
					' Max_0T to Max_9T are the same torque properties that the stepper branch
					' below reads into its own controls. Only the speed side differs between the
					' types: n here, f there.
					Servomotor_Max0T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_0T, "Max_0T")
					Servomotor_Max1T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_1T, "Max_1T")
					Servomotor_Max2T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_2T, "Max_2T")
					Servomotor_Max3T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_3T, "Max_3T")
					Servomotor_Max4T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_4T, "Max_4T")
					Servomotor_Max5T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_5T, "Max_5T")
					Servomotor_Max6T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_6T, "Max_6T")
					Servomotor_Max7T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_7T, "Max_7T")
					Servomotor_Max8T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_8T, "Max_8T")
					Servomotor_Max9T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_9T, "Max_9T")
				Case Motortyp.Schrittmotor
					' Stepper motors use the frequency points Max_0f to Max_9f where servo motors
					' use the speed points Max_0n to Max_9n.
					Schrittmotor_Max0f_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_0f, "Max_0f")
					Schrittmotor_Max1f_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_1f, "Max_1f")
					Schrittmotor_Max2f_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_2f, "Max_2f")
					Schrittmotor_Max3f_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_3f, "Max_3f")
					Schrittmotor_Max4f_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_4f, "Max_4f")
					Schrittmotor_Max5f_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_5f, "Max_5f")
					Schrittmotor_Max6f_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_6f, "Max_6f")
					Schrittmotor_Max7f_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_7f, "Max_7f")
					Schrittmotor_Max8f_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_8f, "Max_8f")
					Schrittmotor_Max9f_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_9f, "Max_9f")
					Schrittmotor_Max0T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_0T, "Max_0T")
					Schrittmotor_Max1T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_1T, "Max_1T")
					Schrittmotor_Max2T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_2T, "Max_2T")
					Schrittmotor_Max3T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_3T, "Max_3T")
					Schrittmotor_Max4T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_4T, "Max_4T")
					Schrittmotor_Max5T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_5T, "Max_5T")
					Schrittmotor_Max6T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_6T, "Max_6T")
					Schrittmotor_Max7T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_7T, "Max_7T")
					Schrittmotor_Max8T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_8T, "Max_8T")
					Schrittmotor_Max9T_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Max_9T, "Max_9T")
				Case Else
					' Any type other than servo or stepper throws before any control in this
					' method is changed.
					Throw New UnhandledEnumValueException(_motorTyp)
			End Select
		End If
	End Sub

	''' <summary>
	''' Fills the five ambient-temperature controls and the five temperature load-factor controls,
	''' indexes 0 to 4, or resets all ten when no motor is loaded.
	''' </summary>
	Private Sub ReadTemperatur()
		If Me.Motor Is Nothing Then
			Umgebungstemperatur0_TechnischerWert.ResetValue()
			Umgebungstemperatur1_TechnischerWert.ResetValue()
			Umgebungstemperatur2_TechnischerWert.ResetValue()
			Umgebungstemperatur3_TechnischerWert.ResetValue()
			Umgebungstemperatur4_TechnischerWert.ResetValue()
			TemperaturLastfaktor0_TechnischerWert.ResetValue()
			TemperaturLastfaktor1_TechnischerWert.ResetValue()
			TemperaturLastfaktor2_TechnischerWert.ResetValue()
			TemperaturLastfaktor3_TechnischerWert.ResetValue()
			TemperaturLastfaktor4_TechnischerWert.ResetValue()
			' The early return keeps the property reads below from running on a missing motor.
			Return
		End If

		' Each temperature value and each load factor goes through GetMotorKalkWert with its own
		' column name, in the same index order as the controls.
		Umgebungstemperatur0_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Umgebungstemperatur_0, "Umgebungstemperatur_0")
		Umgebungstemperatur1_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Umgebungstemperatur_1, "Umgebungstemperatur_1")
		Umgebungstemperatur2_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Umgebungstemperatur_2, "Umgebungstemperatur_2")
		Umgebungstemperatur3_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Umgebungstemperatur_3, "Umgebungstemperatur_3")
		Umgebungstemperatur4_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Umgebungstemperatur_4, "Umgebungstemperatur_4")

		TemperaturLastfaktor0_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.TemperaturLastfaktor_0, "TemperaturLastfaktor_0")
		TemperaturLastfaktor1_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.TemperaturLastfaktor_1, "TemperaturLastfaktor_1")
		TemperaturLastfaktor2_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.TemperaturLastfaktor_2, "TemperaturLastfaktor_2")
		TemperaturLastfaktor3_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.TemperaturLastfaktor_3, "TemperaturLastfaktor_3")
		TemperaturLastfaktor4_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.TemperaturLastfaktor_4, "TemperaturLastfaktor_4")
	End Sub

	''' <summary>
	''' Fills the five installation-altitude controls and their five load factors, or resets all ten
	''' when no motor is loaded.
	''' </summary>
	Private Sub ReadAufstellhoehe()
		If Me.Motor Is Nothing Then
			Aufstellhoehe_0_TechnischerWert.ResetValue()
			Aufstellhoehe_1_TechnischerWert.ResetValue()
			Aufstellhoehe_2_TechnischerWert.ResetValue()
			Aufstellhoehe_3_TechnischerWert.ResetValue()
			Aufstellhoehe_4_TechnischerWert.ResetValue()

			AufstellhoeheLastfaktor_0_TechnischerWert.ResetValue()
			AufstellhoeheLastfaktor_1_TechnischerWert.ResetValue()
			AufstellhoeheLastfaktor_2_TechnischerWert.ResetValue()
			AufstellhoeheLastfaktor_3_TechnischerWert.ResetValue()
			AufstellhoeheLastfaktor_4_TechnischerWert.ResetValue()
			' The early return means the altitude and load-factor reads below always have a motor.
			Return
		End If

		' Control names are spelled without umlauts, while the motor properties and column names
		' keep them. The string must match the property spelling, not the control name.
		' The altitude fields have no Maß, so KalkWert would store nothing there: the stored metres
		' go in as the field's number, which is how WriteAufstellhoehe reads them back.
		Aufstellhoehe_0_TechnischerWert.TechnischerWert = New Einheiten.TechnischerWert(Me.Motor.Aufstellhöhe_0, Aufstellhoehe_0_TechnischerWert.TechnischerWert.Einheit, Einheiten.Maß.Undefiniert)
		' Each new value reuses the Einheit the control already has, so the unit shown before the
		' call stays and only the number is replaced.
		Aufstellhoehe_1_TechnischerWert.TechnischerWert = New Einheiten.TechnischerWert(Me.Motor.Aufstellhöhe_1, Aufstellhoehe_1_TechnischerWert.TechnischerWert.Einheit, Einheiten.Maß.Undefiniert)
		Aufstellhoehe_2_TechnischerWert.TechnischerWert = New Einheiten.TechnischerWert(Me.Motor.Aufstellhöhe_2, Aufstellhoehe_2_TechnischerWert.TechnischerWert.Einheit, Einheiten.Maß.Undefiniert)
		Aufstellhoehe_3_TechnischerWert.TechnischerWert = New Einheiten.TechnischerWert(Me.Motor.Aufstellhöhe_3, Aufstellhoehe_3_TechnischerWert.TechnischerWert.Einheit, Einheiten.Maß.Undefiniert)
		Aufstellhoehe_4_TechnischerWert.TechnischerWert = New Einheiten.TechnischerWert(Me.Motor.Aufstellhöhe_4, Aufstellhoehe_4_TechnischerWert.TechnischerWert.Einheit, Einheiten.Maß.Undefiniert)

		' Unlike the altitudes, the altitude load factors go through GetMotorKalkWert like the
		' other groups, because they are written back through the regular conversion.
		AufstellhoeheLastfaktor_0_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.AufstellhöheLastfaktor_0, "AufstellhöheLastfaktor_0")
		AufstellhoeheLastfaktor_1_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.AufstellhöheLastfaktor_1, "AufstellhöheLastfaktor_1")
		AufstellhoeheLastfaktor_2_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.AufstellhöheLastfaktor_2, "AufstellhöheLastfaktor_2")
		AufstellhoeheLastfaktor_3_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.AufstellhöheLastfaktor_3, "AufstellhöheLastfaktor_3")
		AufstellhoeheLastfaktor_4_TechnischerWert.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.AufstellhöheLastfaktor_4, "AufstellhöheLastfaktor_4")
	End Sub

	''' <summary>
	''' Fills the flange and shaft geometry controls and the flange-type radio buttons with the
	''' matching thread text. With no motor loaded, it clears them and falls back to B5.
	''' </summary>
	Private Sub ReadGeometrie()
		If Me.Motor Is Nothing Then
			DLochkreis_TechnischerWert.ResetValue()
			Zentrierbundansatz_TechnischerWert.ResetValue()
			NutzbareMotorwellenlaenge_TechnischerWert.ResetValue()
			DMotorwelle_TechnischerWert.ResetValue()
			DZentrierbund_TechnischerWert.ResetValue()
			DurchmesserVierkantmass_TechnischerWert.ResetValue()
			' Setting the text to an empty string clears the thread selection. The flange default
			' is set a few lines below.
			GewindeMotorMontageRadDropDownList.Text = ""
			Motorgehaeuselaenge_TechnischerWert.ResetValue()
			Zentrierbundlaenge_TechnischerWert.ResetValue()
			Motorwellenlaenge_TechnischerWert.ResetValue()
			' B5 is the default flange for an empty form, the same choice the branch below makes
			' for a motor whose flange type is empty.
			FlanschtypB5RadRadioButton.IsChecked = True
			Return
		End If

		' The geometry fields are reached through their inner TechnischerWertControl. They are a
		' different control kind from the plain value controls used in the other groups.
		DLochkreis_TechnischerWert.TechnischerWertControl.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.DLochkreis, "DLochkreis")
		Zentrierbundansatz_TechnischerWert.TechnischerWertControl.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Zentrierbundansatz, "Zentrierbundansatz")
		NutzbareMotorwellenlaenge_TechnischerWert.TechnischerWertControl.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.NutzbareMotorwellenlänge, "NutzbareMotorwellenlänge")
		DMotorwelle_TechnischerWert.TechnischerWertControl.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.DMotorwelle, "DMotorwelle")
		DZentrierbund_TechnischerWert.TechnischerWertControl.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.DZentrierbund, "DZentrierbund")
		DurchmesserVierkantmass_TechnischerWert.TechnischerWertControl.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.DurchmesserVierkantmaß, "DurchmesserVierkantmaß")

		' Only "B5" and "B14" are recognized; a motor without a flange type (a new one) gets B5, as
		' an empty form does. Any other value leaves the radio buttons and the thread text as they
		' were before this call. The thread list shows the thread column that matches the flange type.
		If Me.Motor.Flanschtyp = "B5" OrElse String.IsNullOrEmpty(Me.Motor.Flanschtyp) Then
			' For example, a new motor with Flanschtyp "" lands here: B5 is checked and
			' GewindeMotormontageB5 is shown, which may itself be empty.
			FlanschtypB5RadRadioButton.IsChecked = True
			GewindeMotorMontageRadDropDownList.Text = Me.Motor.GewindeMotormontageB5
		ElseIf Me.Motor.Flanschtyp = "B14" Then
			' Only the exact text "B14" reaches this branch. The thread text then comes from the
			' B14 column, not from the B5 column.
			FlanschtypB14RadRadioButton.IsChecked = True
			GewindeMotorMontageRadDropDownList.Text = Me.Motor.GewindeMotormontageB14
		End If

		' The lengths are filled after the flange branch and do not depend on its outcome, so they
		' are set even when the flange type is unrecognized.
		Motorgehaeuselaenge_TechnischerWert.TechnischerWertControl.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Motorgehäuselänge, "Motorgehäuselänge")
		Zentrierbundlaenge_TechnischerWert.TechnischerWertControl.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Zentrierbundlänge, "Zentrierbundlänge")
		Motorwellenlaenge_TechnischerWert.TechnischerWertControl.KalkWert = Tabellenspalte.GetMotorKalkWert(Me.Motor.Motorwellenlänge, "Motorwellenlänge")
	End Sub

#End Region

#Region "Controls to data"

	''' <summary>
	''' Copies the four header texts into the motor exactly as typed. Nothing is trimmed or checked,
	''' so an empty box stores an empty string.
	''' </summary>
	Private Sub WriteKopfdaten()
		Me.Motor.Hersteller = HerstellerTextBox.Text
		Me.Motor.Baureihe = BaureiheTextBox.Text
		Me.Motor.GrundTyp = GrundtypTextBox.Text
		Me.Motor.SpezialTyp = SpezialtypTextbox.Text
	End Sub

	''' <summary>
	''' Maps the two design-mode radio buttons onto Motor.Motorauslegung. Exactly one of them is
	''' expected to be checked.
	''' </summary>
	Private Sub WriteMotorart()
		If KennlinienauslegungRadioButton.IsChecked Then
			Me.Motor.Motorauslegung = NORROVIO.DriveControl.Motorauslegung.Kennlinienauslegung
		ElseIf NenndatenauslegungRadRadioButton.IsChecked Then
			Me.Motor.Motorauslegung = NORROVIO.DriveControl.Motorauslegung.Nenndatenauslegung
		Else
			' Thrown when neither radio button is checked. The interpolated constant makes the
			' message read "Unknown control state at 'Motorauslegung'".
			Throw New UnknownControlStateException($"Unknown control state at '{"Motorauslegung"}'")
		End If
	End Sub

	''' <summary>
	''' Konvertiert den eingegebenen Wert in das Datenbank Format. Nur dann, wenn die Motordaten als Kennlinie erfasst werden.
	''' </summary>
	Private Function ToKennlinienMotorWert(ByVal technischerWert As TechnischerWert, ByVal feldname As String) As Double
		' Holds the converted value in curve-based design mode and 0.0 otherwise. The result is
		' returned at the single exit below.
		Dim result As Double
		' The decision reads the radio button directly, not Motor.Motorauslegung, so the result is
		' the same whether or not WriteMotorart has already run.
		If KennlinienauslegungRadioButton.IsChecked Then
			result = Tools.ToMotorWert(technischerWert.TechnischerWert, feldname)
		Else
			' For example, with rated-data design checked, a Cont_3n field showing a number is
			' still stored as 0.0, and its typed value is dropped.
			result = 0.0
		End If

		Return result
	End Function

	''' <summary>
	''' Writes the rated data for the active motor type. These values are always converted,
	''' whichever design mode is checked, unlike the curve fields in WriteNennkennfeld.
	''' </summary>
	Private Sub WriteNennDaten()
		Select Case _motorTyp
			Case Motortyp.Servomotor
				' Each call converts the control's TechnischerWert into the stored form, using the
				' property's column name as the key.
				Me.Motor.Nenndrehmoment = Tools.ToMotorWert(Servomotor_TNenn_TechnischerWert.TechnischerWert, "Nenndrehmoment") 'Nenndrehmoment
				Me.Motor.Nenndrehzahl = Tools.ToMotorWert(Servomotor_nNenn_TechnischerWert.TechnischerWert, "Nenndrehzahl") 'Nenndrehzahl nNenn
				Me.Motor.Max_Drehmoment = Tools.ToMotorWert(Servomotor_TMax_TechnischerWert.TechnischerWert, "Max_Drehmoment") 'Maximalmoment TMax
				Me.Motor.Max_Drehzahl = Tools.ToMotorWert(Servomotor_nMax_TechnischerWert.TechnischerWert, "Max_Drehzahl") ' Maximaldrehzahl nMax
				Me.Motor.Stillstandsdrehmoment = Tools.ToMotorWert(Servomotor_T0_TechnischerWert.TechnischerWert, "Stillstandsdrehmoment") 'Stillstandsdrehmoment T0
				Me.Motor.Massenträgheitsmoment = Tools.ToMotorWert(Servomotor_J_TechnischerWert.TechnischerWert, "Massenträgheitsmoment") ' Massenträgheitsmoment J
				Me.Motor.Masse = Tools.ToMotorWert(Servomotor_m_TechnischerWert.TechnischerWert, "Masse") ' Masse m
				Me.Motor.Leistung = Tools.ToMotorWert(Servomotor_P_TechnischerWert.TechnischerWert, "Leistung") ' Leistung P
				Me.Motor.Spannung = Tools.ToMotorWert(Servomotor_U_TechnischerWert.TechnischerWert, "Spannung") ' Spannung U
				' The drop-down needs a selected item, because SelectedValue is turned into text
				' with ToString without a check.
				Me.Motor.Spannungstyp = SpannungstypServomotorRadDropDownList.SelectedValue.ToString() ' Spannungstyp  String "AC" oder "DC"
				Me.Motor.Nennstrom = Tools.ToMotorWert(Servomotor_LN_TechnischerWert.TechnischerWert, "Nennstrom") ' Nennstrom LN
				Me.Motor.Drehmomentkonstante = Tools.ToMotorWert(Servomotor_kT_TechnischerWert.TechnischerWert, "Drehmomentkonstante") ' Drehmomentkonstante kT
				Me.Motor.Max_Strom = Tools.ToMotorWert(Servomotor_LMax_TechnischerWert.TechnischerWert, "Max_Strom") ' Maximalstrom LMax
				Me.Motor.Zeitkonstante = Tools.ToMotorWert(Servomotor_tM_TechnischerWert.TechnischerWert, "Zeitkonstante") ' Zeitkonstante tM
				Me.Motor.Stillstandsstrom = Tools.ToMotorWert(Servomotor_L0_TechnischerWert.TechnischerWert, "Stillstandsstrom") ' Stillstandsstrom L0
			' The stepper branch writes 8 numeric values plus the voltage type. Servo-only
			' properties such as Nenndrehzahl, Drehmomentkonstante, Zeitkonstante and
			' Stillstandsstrom are left as they were on the motor.
			Case Motortyp.Schrittmotor
				Me.Motor.Spannung = Tools.ToMotorWert(Schrittmotor_U_TechnischerWert.TechnischerWert, "Spannung") ' Spannung U
				Me.Motor.Spannungstyp = SpannungstypSchrittmotorRadDropDownList.SelectedValue.ToString  ' Spannungstyp  String "AC" oder "DC"
				Me.Motor.Leistung = Tools.ToMotorWert(Schrittmotor_P_TechnischerWert.TechnischerWert, "Leistung") ' Leistung P
				Me.Motor.Max_Drehmoment = Tools.ToMotorWert(Schrittmotor_TMax_TechnischerWert.TechnischerWert, "Max_Drehmoment") 'Maximalmoment TMax
				' The stepper's T0 control is stored as Haltemoment, while the servo's T0 control
				' above goes to Stillstandsdrehmoment.
				Me.Motor.Haltemoment = Tools.ToMotorWert(Schrittmotor_T0_TechnischerWert.TechnischerWert, "Haltemoment") 'Haltemoment T0
				Me.Motor.Max_Drehzahl = Tools.ToMotorWert(Schrittmotor_nMax_TechnischerWert.TechnischerWert, "Max_Drehzahl") ' Maximaldrehzahl nMax
				Me.Motor.Massenträgheitsmoment = Tools.ToMotorWert(Schrittmotor_J_TechnischerWert.TechnischerWert, "Massenträgheitsmoment") ' Massenträgheitsmoment J
				Me.Motor.Masse = Tools.ToMotorWert(Schrittmotor_m_TechnischerWert.TechnischerWert, "Masse") ' Masse m
				Me.Motor.Nennstrom = Tools.ToMotorWert(Schrittmotor_LN_TechnischerWert.TechnischerWert, "Nennstrom") ' Nennstrom LN
			Case Else
				' Any other motor type throws. Properties already assigned in an earlier call stay
				' unchanged, because no branch has run.
				Throw New UnhandledEnumValueException(_motorTyp)
		End Select
	End Sub

	''' <summary>
	''' Writes the continuous-duty curve and the start and curve-vector values through
	''' ToKennlinienMotorWert. There is no _motorTyp switch, so these properties are written for
	''' servo and stepper motors alike, and all of them become 0.0 in rated-data design mode.
	''' </summary>
	Private Sub WriteNennkennfeld()
		' Speed points Cont_0n to Cont_9n, one control each, indexed 0 to 9 like the maximum-curve
		' points read above.
		Me.Motor.Cont_0n = ToKennlinienMotorWert(Cont0n_TechnischerWert, "Cont_0n")
		Me.Motor.Cont_1n = ToKennlinienMotorWert(Cont1n_TechnischerWert, "Cont_1n")
		Me.Motor.Cont_2n = ToKennlinienMotorWert(Cont2n_TechnischerWert, "Cont_2n")
		Me.Motor.Cont_3n = ToKennlinienMotorWert(Cont3n_TechnischerWert, "Cont_3n")
		Me.Motor.Cont_4n = ToKennlinienMotorWert(Cont4n_TechnischerWert, "Cont_4n")
		Me.Motor.Cont_5n = ToKennlinienMotorWert(Cont5n_TechnischerWert, "Cont_5n")
		Me.Motor.Cont_6n = ToKennlinienMotorWert(Cont6n_TechnischerWert, "Cont_6n")
		Me.Motor.Cont_7n = ToKennlinienMotorWert(Cont7n_TechnischerWert, "Cont_7n")
		Me.Motor.Cont_8n = ToKennlinienMotorWert(Cont8n_TechnischerWert, "Cont_8n")
		Me.Motor.Cont_9n = ToKennlinienMotorWert(Cont9n_TechnischerWert, "Cont_9n")

		' Torque points Cont_0T to Cont_9T, paired by index with the speed points above.
		Me.Motor.Cont_0T = ToKennlinienMotorWert(Cont0T_TechnischerWert, "Cont_0T")
		Me.Motor.Cont_1T = ToKennlinienMotorWert(Cont1T_TechnischerWert, "Cont_1T")
		Me.Motor.Cont_2T = ToKennlinienMotorWert(Cont2T_TechnischerWert, "Cont_2T")
		Me.Motor.Cont_3T = ToKennlinienMotorWert(Cont3T_TechnischerWert, "Cont_3T")
		Me.Motor.Cont_4T = ToKennlinienMotorWert(Cont4T_TechnischerWert, "Cont_4T")
		Me.Motor.Cont_5T = ToKennlinienMotorWert(Cont5T_TechnischerWert, "Cont_5T")
		Me.Motor.Cont_6T = ToKennlinienMotorWert(Cont6T_TechnischerWert, "Cont_6T")
		Me.Motor.Cont_7T = ToKennlinienMotorWert(Cont7T_TechnischerWert, "Cont_7T")
		Me.Motor.Cont_8T = ToKennlinienMotorWert(Cont8T_TechnischerWert, "Cont_8T")
		Me.Motor.Cont_9T = ToKennlinienMotorWert(Cont9T_TechnischerWert, "Cont_9T")

		' The start frequency, rated frequency and start torque follow the same rule as the curve
		' points: they are stored only in curve-based design mode.
		Me.Motor.Max_Startfrequenz = ToKennlinienMotorWert(FS_TechnischerWert, "Max_Startfrequenz") 'Max_Startfrequenz Signalfrequenz Fs in Hertz
		Me.Motor.Frequenz_Ms = ToKennlinienMotorWert(FMS_TechnischerWert, "Frequenz_Ms") 'Frequenz_Ms Nennfrequenz FMs in Hertz
		Me.Motor.Max_Startmoment = ToKennlinienMotorWert(MS_TechnischerWert, "Max_Startmoment") 'Max_Startmoment Startmoment Ms in Nm
		' Ten support values As_1 to As_10. Unlike the Cont points, they are numbered from 1.
		Me.Motor.As_1 = ToKennlinienMotorWert(As1_TechnischerWert, "As_1") 'As_1  Stützwert a1 im Kennlinienvektor
		Me.Motor.As_2 = ToKennlinienMotorWert(As2_TechnischerWert, "As_2") ' As_2  Stützwert a2 im Kennlinienvektor 
		Me.Motor.As_3 = ToKennlinienMotorWert(As3_TechnischerWert, "As_3") ' As_3  Stützwert a3 im Kennlinienvektor
		Me.Motor.As_4 = ToKennlinienMotorWert(As4_TechnischerWert, "As_4") ' As_4  Stützwert a4 im Kennlinienvektor
		Me.Motor.As_5 = ToKennlinienMotorWert(As5_TechnischerWert, "As_5") ' As_5  Stützwert a5 im Kennlinienvektor
		Me.Motor.As_6 = ToKennlinienMotorWert(As6_TechnischerWert, "As_6") ' As_6  Stützwert a6 im Kennlinienvektor 
		Me.Motor.As_7 = ToKennlinienMotorWert(As7_TechnischerWert, "As_7") ' As_7  Stützwert a7 im Kennlinienvektor 
		Me.Motor.As_8 = ToKennlinienMotorWert(As8_TechnischerWert, "As_8") ' As_8  Stützwert a8 im Kennlinienvektor 
		Me.Motor.As_9 = ToKennlinienMotorWert(As9_TechnischerWert, "As_9") ' As_9  Stützwert a9 im Kennlinienvektor 
		Me.Motor.As_10 = ToKennlinienMotorWert(As10_TechnischerWert, "As_10") ' As_10 Stützwert a10 im Kennlinienvektor 
		' The maximum winding-temperature difference is also routed through the design-mode check,
		' so it is stored as 0.0 in rated-data design mode, like every other field in this method.
		Me.Motor.Max_Wicklungstemperaturdifferenz = ToKennlinienMotorWert(Wicklungstemperaturdifferenz_TechnischerWert, "Max_Wicklungstemperaturdifferenz")
	End Sub

#End Region
End Class

End Namespace
