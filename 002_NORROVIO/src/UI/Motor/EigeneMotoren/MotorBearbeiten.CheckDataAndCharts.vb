' Validates the motor edit form and draws its characteristic-curve charts. CheckData is the entry
' point. It commits pending edits and runs the section checks for nominal data, maps and geometry.
' It marks each tab page with a pass or fail image through SetTabPageImage and gathers the
' outcomes in _checkDataErfolgreich. It then requires the four identity text fields and, for a new
' or copied motor, rejects a key that already exists. Every chart refresh follows one order:
' RefreshXyChart styles the chart, SetXYAxis labels it, DrawPointAndGetLastValue fills a 201-row
' point array and SetEmptyPoints pads the unused rows. CheckAlleNachfolger compares input controls
' against a bound and keeps an error collection up to date.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports Nova.Extensions
Imports PELNOVAN.Tools
Imports Telerik.WinControls.UI
Imports XYChartNet

Namespace UI.Motor.EigeneMotoren
Partial Public Class MotorBearbeiten
	Inherits NorrovioForm

	''' <summary>
	''' Überprüft, ob alle Pflichtfelder in der Geometrie versorgt sind
	''' </summary>
	Private Function CheckDataGeometrie() As Boolean
		' Every check is evaluated, not stopped at the first failure. The list only gathers
		' outcomes, and the function returns False if any gathered outcome is False.
		Dim checkErfolgreichList = New List(Of Boolean)()

		' The second argument is the field's caption, fetched by GetSpaltenSprachcode, which runs
		' one database query per field each time this check runs.
		checkErfolgreichList.AddIfNotContains(CheckTechnischerWertAngegeben(DLochkreis_TechnischerWert.TechnischerWertControl, GetSpaltenSprachcode(MotorenTabellenName, "DLochkreis")))
		checkErfolgreichList.AddIfNotContains(CheckTechnischerWertAngegeben(NutzbareMotorwellenlaenge_TechnischerWert.TechnischerWertControl, GetSpaltenSprachcode(MotorenTabellenName, "NutzbareMotorwellenlänge")))
		checkErfolgreichList.AddIfNotContains(CheckTechnischerWertAngegeben(DMotorwelle_TechnischerWert.TechnischerWertControl, GetSpaltenSprachcode(MotorenTabellenName, "DMotorwelle")))

		checkErfolgreichList.AddIfNotContains(CheckTechnischerWertAngegeben(DZentrierbund_TechnischerWert.TechnischerWertControl, GetSpaltenSprachcode(MotorenTabellenName, "DZentrierbund")))
		checkErfolgreichList.AddIfNotContains(CheckTechnischerWertAngegeben(DurchmesserVierkantmass_TechnischerWert.TechnischerWertControl, GetSpaltenSprachcode(MotorenTabellenName, "DurchmesserVierkantmaß")))
		checkErfolgreichList.AddIfNotContains(CheckTechnischerWertAngegeben(Zentrierbundlaenge_TechnischerWert.TechnischerWertControl, GetSpaltenSprachcode(MotorenTabellenName, "Zentrierbundlänge")))
		checkErfolgreichList.AddIfNotContains(CheckTechnischerWertAngegeben(Motorwellenlaenge_TechnischerWert.TechnischerWertControl, GetSpaltenSprachcode(MotorenTabellenName, "Motorwellenlänge")))
		checkErfolgreichList.AddIfNotContains(CheckTechnischerWertAngegeben(Motorgehaeuselaenge_TechnischerWert.TechnischerWertControl, GetSpaltenSprachcode(MotorenTabellenName, "Motorgehäuselänge")))
		' The mounting thread is the only geometry entry checked as a dropdown selection rather
		' than a technical value.
		checkErfolgreichList.AddIfNotContains(CheckIfDropDownAusgewaehlt(GewindeMotorMontageRadDropDownList))
		Return checkErfolgreichList.All(Function(c) c)
	End Function

	''' <summary>
	''' Überprüft, ob alle Pflichtfelder in der Temperatur versorgt sind
	''' </summary>
	Private Function CheckDataTemperatur() As Boolean
		' Validity depends only on whether the error collection is empty, so
		' CheckTemperaturTechnischeWerte must run first to bring it up to date, as CheckServomotor
		' does.
		Return Not _fehlerhafteEingabenTemperatur.Any()
	End Function

	''' <summary>
	''' Überprüft, ob alle Pflichtfelder in der Aufstellhoehe versorgt sind
	''' </summary>
	Private Function CheckDataAufstellhoehe() As Boolean
		' Same pattern as the temperature check: CheckAufstellhoeheTechnischeWerte must refresh
		' the collection before this result means anything.
		Return Not _fehlerhafteEingabenAufstellhoehe.Any()
	End Function

	''' <summary>
	''' Sends the tab marking to the check for the current motor type and returns the nominal
	''' voltage and voltage type, which CheckData needs to build the MotorKey. Any other motor type
	''' throws.
	''' </summary>
	Private Function CheckMotoren(ByVal checkNennDaten As Boolean, ByVal checkNennkennfeld As Boolean, ByVal checkMaximalkennfeld As Boolean) As (Nennspannung As Double, Spannungstyp As String)

		Select Case _motorTyp
			Case Motortyp.Servomotor
				Return CheckServomotor(checkNennDaten, checkNennkennfeld, checkMaximalkennfeld)

			Case Motortyp.Schrittmotor
				Return CheckSchrittmotor(checkNennDaten, checkNennkennfeld, checkMaximalkennfeld)

			Case Else
				Throw New UnhandledEnumValueException(_motorTyp)
		End Select
	End Function

	''' <summary>
	''' The nominal data tab is always marked. The map, temperature and installation-altitude tabs
	''' are only evaluated when KennlinienauslegungRadioButton is checked. The temperature and
	''' altitude results go straight into _checkDataErfolgreich, so CheckData must have reset that
	''' list beforehand.
	''' </summary>
	Private Function CheckServomotor(ByVal checkNennDaten As Boolean, ByVal checkNennkennfeld As Boolean, ByVal checkMaximalkennfeld As Boolean) As (Nennspannung As Double, Spannungstyp As String)

		SetTabPageImage(NenndatenServomotorTabPage, checkNennDaten)
		If KennlinienauslegungRadioButton.IsChecked Then

			SetTabPageImage(NennkennfeldServomotorTabPage, checkNennkennfeld)
			SetTabPageImage(MaximalkennfeldServomotorTabPage, checkMaximalkennfeld)

			' Refreshes the temperature error collection before CheckDataTemperatur reads it.
			' Swapping these two calls would evaluate stale errors.
			CheckTemperaturTechnischeWerte()
			Dim tempck As Boolean = Me.CheckDataTemperatur()
			SetTabPageImage(TemperaturTabPage, tempck)
			_checkDataErfolgreich.AddIfNotContains(tempck)

			CheckAufstellhoeheTechnischeWerte()
			Dim auhocheck As Boolean = Me.CheckDataAufstellhoehe()
			SetTabPageImage(AufstellhoeheTabPage, auhocheck)
			_checkDataErfolgreich.AddIfNotContains(auhocheck)
		End If

		' The voltage comes from the servo U field and the voltage type from the servo dropdown's
		' selected value as text. Both feed the duplicate-key lookup.
		Return (Nennspannung:=Servomotor_U_TechnischerWert.TechnischerWert.Wert, Spannungstyp:=SpannungstypServomotorRadDropDownList.SelectedValue.ToString())
	End Function

	''' <summary>
	''' For stepper motors all three tabs are marked regardless of the radio button. The nominal-map
	''' result is shown on the start-stop map tab, and no temperature or altitude check takes place.
	''' </summary>
	Private Function CheckSchrittmotor(ByVal checkNennDaten As Boolean, ByVal checkNennkennfeld As Boolean, ByVal checkMaximalkennfeld As Boolean) As (Nennspannung As Double, Spannungstyp As String)

		SetTabPageImage(NenndatenSchrittmotorTabPage, checkNennDaten)
		SetTabPageImage(StartStoppKennfeldSchrittmotorTabPage, checkNennkennfeld)
		SetTabPageImage(MaximalkennfeldSchrittmotorTabPage, checkMaximalkennfeld)

		Return (Nennspannung:=Schrittmotor_U_TechnischerWert.TechnischerWert.Wert, Spannungstyp:=SpannungstypSchrittmotorRadDropDownList.SelectedValue.ToString())
	End Function

	''' <summary>
	''' Returns False if an identity field is missing or the motor key already exists;
	''' showMessageBox controls whether the user is told. The section results do not enter the
	''' return value. They stay in _checkDataErfolgreich and on the tab images.
	''' </summary>
	Private Function CheckData(ByVal showMessageBox As Boolean) As Boolean
		' Commits pending edits so that every value read below reflects what the user typed.
		Me.EndEdit()
		' A fresh list on each run prevents outcomes from an earlier validation from lingering.
		' CheckServomotor appends to it later.
		_checkDataErfolgreich = New List(Of Boolean)()

		Dim isNennDatenOK As Boolean = CheckDataNennDaten()
		_checkDataErfolgreich.Add(isNennDatenOK)
		' The value-level checks for continuous and step-count inputs run before the map check
		' that follows them. The same applies to the maximum-value checks before the maximum map
		' check.
		CheckContTechnischeWerte()
		CheckSchrittmotorSchrittzahlTechnischeWerte()
		Dim isNennKennfeldOK As Boolean = CheckDataNennkennfeld()
		CheckServomotorMaxTechnischeWerte()
		CheckSchrittmotorMaxTechnischeWerte()
		Dim isMaximalKennfeldOK As Boolean = CheckDataMaximalkennfeld()
		Dim isGeometrieOK As Boolean = CheckDataGeometrie()
		' Runs after all section checks because it needs their results for the tab images, and it
		' supplies the voltage part of the motor key used below.
		Dim motorDaten = CheckMotoren(isNennDatenOK, isNennKennfeldOK, isMaximalKennfeldOK)

		' The geometry tab is marked here rather than in CheckMotoren because geometry applies to
		' both motor types.
		SetTabPageImage(GeometrieTabPage, isGeometrieOK)

		' The nominal data result was already added above, so this adds nothing new for it.
		_checkDataErfolgreich.AddIfNotContains(isNennDatenOK)
		' Map results only count when characteristic-curve design is selected. Otherwise an
		' incomplete map does not mark the form as failed.
		If KennlinienauslegungRadioButton.IsChecked Then
			_checkDataErfolgreich.AddIfNotContains(isNennKennfeldOK)
			_checkDataErfolgreich.AddIfNotContains(isMaximalKennfeldOK)
		End If
		_checkDataErfolgreich.AddIfNotContains(isGeometrieOK)

		' The four identity fields are checked in order and the first missing one ends validation,
		' so the user sees at most one message here.
		If Not Tools.CheckData(HerstellerTextBox, "Regelstrecke_MotorHersteller", showMessageBox) Then Return False
		If Not Tools.CheckData(BaureiheTextBox, "Regelstrecke_Baureihe", showMessageBox) Then Return False
		If Not Tools.CheckData(GrundtypTextBox, "norrovio_lblGrundtyp", showMessageBox) Then Return False
		If Not Tools.CheckData(SpezialtypTextbox, "Regelstrecke_MotorSpezialtyp", showMessageBox) Then Return False

		' The duplicate check only runs for a motor without a record (Nothing or MotorenNr 0) or
		' for a copy. Editing an existing motor skips it, so the motor's own stored key is not
		' reported as a duplicate.
		If Me.Motor Is Nothing OrElse Me.Motor.MotorenNr = 0 OrElse _motorKopie Then
			' Looks up the full six-part key: manufacturer, series, base type, special type,
			' voltage and voltage type.
			Dim dbMotor As NORROVIO.DriveControl.Entities.Motor = NORROVIO.DriveControl.Repositories.Repositories.Current.MotorRepository.GetMotor(New MotorKey(HerstellerTextBox.Text, BaureiheTextBox.Text, GrundtypTextBox.Text, SpezialtypTextbox.Text, motorDaten.Nennspannung, motorDaten.Spannungstyp))
			Dim currentMotorkey As New MotorKey(HerstellerTextBox.Text, BaureiheTextBox.Text, GrundtypTextBox.Text, SpezialtypTextbox.Text, motorDaten.Nennspannung, motorDaten.Spannungstyp)
			' A second lookup over the user's own motors compares all six key fields. Spannung
			' uses exact Double equality.
			Dim isDuplicateEigenermotor As Boolean = NORROVIO.DriveControl.Repositories.Repositories.Current.MotorRepository.GetEigeneMotoren().Any(Function(m) m.Hersteller = currentMotorkey.Hersteller AndAlso m.Baureihe = currentMotorkey.Baureihe AndAlso m.GrundTyp = currentMotorkey.GrundTyp AndAlso m.SpezialTyp = currentMotorkey.SpezialTyp AndAlso m.Spannung = currentMotorkey.Spannung AndAlso m.Spannungstyp = currentMotorkey.Spannungstyp)
			' A match in either lookup rejects the input, regardless of whether a message box is
			' shown.
			If dbMotor IsNot Nothing OrElse isDuplicateEigenermotor Then
				If showMessageBox Then NORROVIO.DriveControl.Manager.MessageBoxManager.Show(Main.gApp.Language.Text("NORROVIO_MotorBereitsVorhanden"), MsgBoxStyle.Exclamation, "NORROVIO")
				Return False
			End If
		End If
		Return True

	End Function

	''' <summary>
	''' Setzt bei HerstellerEigen das TabPage ImageIndex abhängig von den Eingaben für Nenndaten und Kennfeld auf True oder False
	''' </summary>
	Private Sub SetTabPageImage(tabPage As TabPage, checkDataErfolgreich As Boolean)

		' Index 0 is the passing image and index 1 the failing image in the tab page's image list.
		If checkDataErfolgreich Then
			tabPage.ImageIndex = 0
		Else
			tabPage.ImageIndex = 1
		End If

	End Sub

	''' <summary>
	''' Parameterized query that returns the SpcCaption of one column in the given table, converted
	''' to text, for use as the field label in check messages.
	''' </summary>
	Private Function GetSpaltenSprachcode(ByVal tabellenName As String, ByVal feldname As String) As String
		Return Main.gApp.DataFactory.Executer($"SELECT SpcCaption FROM TabellenSpalten
						 WHERE TabellenName = @TabellenName
						 AND FeldnameDB = @Feldname;", New With {.TabellenName = tabellenName, .Feldname = feldname}).ToString()
	End Function

	''' <summary>
	''' A value of exactly zero is treated as not entered and replaced by the fallback. For example,
	''' Wert 0 with valueIfZero 1.5 gives 1.5, while Wert 2 gives 2. Negative values are returned
	''' unchanged.
	''' </summary>
	Private Function GetWertIfValueIsNotZero(ByVal technischerWert As Controls.TechnischerWert, ByVal valueIfZero As Double) As Double
		If technischerWert.Wert = 0 Then
			Return valueIfZero
		End If

		Return technischerWert.Wert
	End Function

	''' <summary>
	''' Both axes are shown on a normal scale with labels of the form "localized text [unit]",
	''' falling back to the default text. The Y tick colour is copied from profile 0's line colour,
	''' so RefreshXyChart must set that colour before this runs, as every refresh method does.
	''' </summary>
	Private Sub SetXYAxis(ByVal xyChart As XYChartNETCtl, ByVal sprachCodeXaxis As String, ByVal defaultTextXaxis As String, ByVal einheitXaxis As String, ByVal sprachCodeYaxis As String, ByVal defaultTextYaxis As String, ByVal einheitYaxis As String)
		With xyChart
			With .XAxis(0).Scale
				.Visible = True
				.Label = String.Format("{0} [{1}]", Main.gApp.Language.Text(sprachCodeXaxis, defaultTextXaxis), einheitXaxis)
				.ScaleMode = XYChartNETCtl.ScaleModes.SM_Normal
			End With

			With .YAxis(0)
				.Grid.LineOption = XYChartNETCtl.LineOptions.LO_None
				With .Scale
					.Visible = True
					.Label = String.Format("{0} [{1}]", Main.gApp.Language.Text(sprachCodeYaxis, defaultTextYaxis), einheitYaxis)
					.LabelColor = Color.Black
					.TicksColor = xyChart.Profile(0).LineColor
					.ScaleMode = XYChartNETCtl.ScaleModes.SM_Normal
				End With
			End With
		End With
	End Sub

	''' <summary>
	''' Writes one point into row xValue, with X in column 0 and Y in column 1. It returns the last
	''' entered point so the next call can carry it forward.
	''' </summary>
	Private Function DrawPointAndGetLastValue(ByVal drawingPoints As Double(,), ByVal technischerWertX As Controls.TechnischerWert, ByVal technischerWertY As Controls.TechnischerWert, ByVal lastValue As Double(), ByVal xValue As Integer) As Double()
		drawingPoints(xValue, 0) = technischerWertX.Wert
		drawingPoints(xValue, 1) = technischerWertY.Wert
		Return GetLastValue(technischerWertX, technischerWertY, lastValue)
	End Function

	''' <summary>
	''' Loops over all 201 rows, including ones beyond the entered points. Example: rows (100,5),
	''' (200,4), then zeros. Rows 2 to 200 become (200,4), so the curve stays at its last point
	''' instead of dropping back to the origin. A genuine (0,0) entry is overwritten the same way.
	''' </summary>
	Private Sub SetEmptyPoints(ByVal drawingPoints As Double(,), ByVal lastValue As Double())
		For yValue = 0 To 200
			If drawingPoints(yValue, 0) = 0 AndAlso drawingPoints(yValue, 1) = 0 Then
				drawingPoints(yValue, 0) = lastValue(0)
				drawingPoints(yValue, 1) = lastValue(1)
			End If
		Next
	End Sub

	''' <summary>
	''' Plots ten frequency/torque pairs of the stepper maximum map in red.
	''' </summary>
	Private Sub RefreshMaximalkennfeldSchrittmotorXyChart()
		RefreshXyChart(MaximalkennfeldSchrittmotorXyChartNETCtl, Color.Red)
		With MaximalkennfeldSchrittmotorXyChartNETCtl
			SetXYAxis(MaximalkennfeldSchrittmotorXyChartNETCtl, "norrovio_Frequenz", "Frequenz", Einheiten.Einheitensystem.Instance.DrehzahlHertz.Einheit, "Maß_Drehmoment", "Drehmoment", Einheiten.Einheitensystem.Instance.DrehmomentNm.Einheit)

			' Only rows 0 to 9 come from inputs. The remaining rows exist to be padded by
			' SetEmptyPoints.
			Dim drawingPoints = New Double(200, 1) {}
			' Starts at (0,0). If no pair has a positive coordinate, the padding keeps every row
			' at the origin.
			Dim lastValue = New Double(1) {}
			lastValue = DrawPointAndGetLastValue(drawingPoints, Schrittmotor_Max0f_TechnischerWert, Schrittmotor_Max0T_TechnischerWert, lastValue, 0)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Schrittmotor_Max1f_TechnischerWert, Schrittmotor_Max1T_TechnischerWert, lastValue, 1)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Schrittmotor_Max2f_TechnischerWert, Schrittmotor_Max2T_TechnischerWert, lastValue, 2)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Schrittmotor_Max3f_TechnischerWert, Schrittmotor_Max3T_TechnischerWert, lastValue, 3)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Schrittmotor_Max4f_TechnischerWert, Schrittmotor_Max4T_TechnischerWert, lastValue, 4)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Schrittmotor_Max5f_TechnischerWert, Schrittmotor_Max5T_TechnischerWert, lastValue, 5)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Schrittmotor_Max6f_TechnischerWert, Schrittmotor_Max6T_TechnischerWert, lastValue, 6)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Schrittmotor_Max7f_TechnischerWert, Schrittmotor_Max7T_TechnischerWert, lastValue, 7)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Schrittmotor_Max8f_TechnischerWert, Schrittmotor_Max8T_TechnischerWert, lastValue, 8)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Schrittmotor_Max9f_TechnischerWert, Schrittmotor_Max9T_TechnischerWert, lastValue, 9)

			SetEmptyPoints(drawingPoints, lastValue)

			.ChartData = drawingPoints
			.YAxis(0).Scale.ScaleMode = XYChartNETCtl.ScaleModes.SM_Normal
		End With
		MaximalkennfeldSchrittmotorXyChartNETCtl.Refresh()
	End Sub

	''' <summary>
	''' A point counts as entered if either coordinate is positive. For example, (0,3) replaces the
	''' previous point, while (0,0) or (-5,0) keeps it.
	''' </summary>
	Private Function GetLastValue(ByVal technischerWertX As Controls.TechnischerWert, ByVal technischerWertY As Controls.TechnischerWert, ByVal lastValue As Double()) As Double()
		If technischerWertX.Wert > 0 OrElse technischerWertY.Wert > 0 Then
			Return {technischerWertX.Wert, technischerWertY.Wert}
		Else
			Return lastValue
		End If
	End Function

	''' <summary>
	''' Plots five ambient-temperature/load-factor pairs. The Y unit is the configured efficiency
	''' unit.
	''' </summary>
	Private Sub RefreshTemperaturXyChart()
		RefreshXyChart(TemperaturXyChartNETCtl, Color.Red)
		With TemperaturXyChartNETCtl
			SetXYAxis(TemperaturXyChartNETCtl, "Maß_Temperatur", "Temperatur", Einheiten.Einheitensystem.Instance.TemperaturC.Einheit, "norrovio_Lastfaktor", "Lastfaktor", Tools.GetKonfigurationseinheit(Einheiten.Maß.Wirkungsgrad).Einheit)

			' Same 201-row layout as the other charts. Only rows 0 to 4 hold inputs here, so
			' padding starts at row 5.
			Dim drawingPoints = New Double(200, 1) {}
			Dim lastValue = New Double(1) {}
			lastValue = DrawPointAndGetLastValue(drawingPoints, Umgebungstemperatur0_TechnischerWert, TemperaturLastfaktor0_TechnischerWert, lastValue, 0)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Umgebungstemperatur1_TechnischerWert, TemperaturLastfaktor1_TechnischerWert, lastValue, 1)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Umgebungstemperatur2_TechnischerWert, TemperaturLastfaktor2_TechnischerWert, lastValue, 2)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Umgebungstemperatur3_TechnischerWert, TemperaturLastfaktor3_TechnischerWert, lastValue, 3)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Umgebungstemperatur4_TechnischerWert, TemperaturLastfaktor4_TechnischerWert, lastValue, 4)

			SetEmptyPoints(drawingPoints, lastValue)

			.ChartData = drawingPoints
			.YAxis(0).Scale.ScaleMode = XYChartNETCtl.ScaleModes.SM_Normal
		End With
		TemperaturXyChartNETCtl.Refresh()
	End Sub

	''' <summary>
	''' Plots ten speed/torque pairs of the servo maximum map in red, using the same padding scheme.
	''' </summary>
	Private Sub RefreshMaximalkennfeldServomotorXyChart()
		RefreshXyChart(MaximalkennfeldServomotorXyChartNETCtl, Color.Red)
		With MaximalkennfeldServomotorXyChartNETCtl
			SetXYAxis(MaximalkennfeldServomotorXyChartNETCtl, "Maß_Drehzahl", "Drehzahl", Einheiten.Einheitensystem.Instance.DrehzahlUproMin.Einheit, "Maß_Drehmoment", "Drehmoment", Einheiten.Einheitensystem.Instance.DrehmomentNm.Einheit)

			Dim drawingPoints = New Double(200, 1) {}
			Dim lastValue = New Double(1) {}
			lastValue = DrawPointAndGetLastValue(drawingPoints, Servomotor_Max0n_TechnischerWert, Servomotor_Max0T_TechnischerWert, lastValue, 0)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Servomotor_Max1n_TechnischerWert, Servomotor_Max1T_TechnischerWert, lastValue, 1)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Servomotor_Max2n_TechnischerWert, Servomotor_Max2T_TechnischerWert, lastValue, 2)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Servomotor_Max3n_TechnischerWert, Servomotor_Max3T_TechnischerWert, lastValue, 3)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Servomotor_Max4n_TechnischerWert, Servomotor_Max4T_TechnischerWert, lastValue, 4)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Servomotor_Max5n_TechnischerWert, Servomotor_Max5T_TechnischerWert, lastValue, 5)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Servomotor_Max6n_TechnischerWert, Servomotor_Max6T_TechnischerWert, lastValue, 6)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Servomotor_Max7n_TechnischerWert, Servomotor_Max7T_TechnischerWert, lastValue, 7)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Servomotor_Max8n_TechnischerWert, Servomotor_Max8T_TechnischerWert, lastValue, 8)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Servomotor_Max9n_TechnischerWert, Servomotor_Max9T_TechnischerWert, lastValue, 9)

			SetEmptyPoints(drawingPoints, lastValue)

			.ChartData = drawingPoints
			.YAxis(0).Scale.ScaleMode = XYChartNETCtl.ScaleModes.SM_Normal
		End With
		MaximalkennfeldServomotorXyChartNETCtl.Refresh()
	End Sub

	''' <summary>
	''' Plots the ten continuous-operation speed/torque pairs in blue, which sets this nominal map
	''' apart from the red maximum maps.
	''' </summary>
	Private Sub RefreshNennkennfeldXyChart()
		RefreshXyChart(NennkennfeldServomotorXyChartNETCtl, Color.Blue)
		With NennkennfeldServomotorXyChartNETCtl
			SetXYAxis(NennkennfeldServomotorXyChartNETCtl, "Maß_Drehzahl", "Drehzahl", Einheiten.Einheitensystem.Instance.DrehzahlUproMin.Einheit, "Maß_Drehmoment", "Drehmoment", Einheiten.Einheitensystem.Instance.DrehmomentNm.Einheit)

			Dim drawingPoints = New Double(200, 1) {}
			Dim lastValue = New Double(1) {}
			lastValue = DrawPointAndGetLastValue(drawingPoints, Cont0n_TechnischerWert, Cont0T_TechnischerWert, lastValue, 0)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Cont1n_TechnischerWert, Cont1T_TechnischerWert, lastValue, 1)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Cont2n_TechnischerWert, Cont2T_TechnischerWert, lastValue, 2)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Cont3n_TechnischerWert, Cont3T_TechnischerWert, lastValue, 3)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Cont4n_TechnischerWert, Cont4T_TechnischerWert, lastValue, 4)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Cont5n_TechnischerWert, Cont5T_TechnischerWert, lastValue, 5)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Cont6n_TechnischerWert, Cont6T_TechnischerWert, lastValue, 6)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Cont7n_TechnischerWert, Cont7T_TechnischerWert, lastValue, 7)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Cont8n_TechnischerWert, Cont8T_TechnischerWert, lastValue, 8)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Cont9n_TechnischerWert, Cont9T_TechnischerWert, lastValue, 9)

			SetEmptyPoints(drawingPoints, lastValue)

			.ChartData = drawingPoints
			.YAxis(0).Scale.ScaleMode = XYChartNETCtl.ScaleModes.SM_Normal
		End With
		NennkennfeldServomotorXyChartNETCtl.Refresh()
	End Sub

	''' <summary>
	''' Plots five installation-altitude/load-factor pairs. Altitude is in metres and the load
	''' factor uses the configured efficiency unit.
	''' </summary>
	Private Sub RefreshAufstellhoeheXyChart()
		RefreshXyChart(AufstellhoeheXyChartNETCtl, Color.Red)
		With AufstellhoeheXyChartNETCtl
			SetXYAxis(AufstellhoeheXyChartNETCtl, "norrovio_lblAufstellhoehe", "Aufstellhöhe", Einheiten.Einheitensystem.Instance.LaengeM.Einheit, "norrovio_Lastfaktor", "Lastfaktor", Tools.GetKonfigurationseinheit(Einheiten.Maß.Wirkungsgrad).Einheit)

			Dim drawingPoints = New Double(200, 1) {}
			Dim lastValue = New Double(1) {}
			lastValue = DrawPointAndGetLastValue(drawingPoints, Aufstellhoehe_0_TechnischerWert, AufstellhoeheLastfaktor_0_TechnischerWert, lastValue, 0)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Aufstellhoehe_1_TechnischerWert, AufstellhoeheLastfaktor_1_TechnischerWert, lastValue, 1)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Aufstellhoehe_2_TechnischerWert, AufstellhoeheLastfaktor_2_TechnischerWert, lastValue, 2)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Aufstellhoehe_3_TechnischerWert, AufstellhoeheLastfaktor_3_TechnischerWert, lastValue, 3)
			lastValue = DrawPointAndGetLastValue(drawingPoints, Aufstellhoehe_4_TechnischerWert, AufstellhoeheLastfaktor_4_TechnischerWert, lastValue, 4)

			SetEmptyPoints(drawingPoints, lastValue)

			.ChartData = drawingPoints
			.YAxis(0).Scale.ScaleMode = XYChartNETCtl.ScaleModes.SM_Normal
		End With
		AufstellhoeheXyChartNETCtl.Refresh()
	End Sub

	''' <summary>
	''' Applies the shared chart styling. The profile label is blank, the legend and toolbar are
	''' hidden, and the gradient starts and ends with white, so the plot looks flat.
	''' </summary>
	Private Sub RefreshXyChart(ByVal xyChart As XYChartNETCtl, ByVal lineColor As Color)
		xyChart.Profile(0).Label = " "
		xyChart.Profile(0).LineWidth = XYChartNETCtl.WidthOptions.WO_Rectangle
		xyChart.Toolbar.Visible = False

		xyChart.BackColor = Color.White
		xyChart.Legend.Visible = False
		Dim chartBackColor = Color.White
		' Me is the form, so each chart refresh also sets the form's background to white.
		Me.BackColor = chartBackColor
		With xyChart
			.Gradient.GradientOption = XYChartNETCtl.GradientOptions.GO_AllPlot
			.Gradient.StartColor = chartBackColor
			.Gradient.EndColor = chartBackColor
			.Gradient.Orientation = XYChartNETCtl.OrientationOptions.OO_Ascending

			.Profile(0).LineColor = lineColor
			' The chart is refreshed before the plot border settings below are applied.
			.Refresh()
			.Plot.Border.LineOption = XYChartNETCtl.LineOptions.LO_Solid
			.Plot.Border.LineWidth = XYChartNETCtl.WidthOptions.WO_1pt
		End With
	End Sub

	''' <summary>
	''' Prüft, ob alle Nachfolger des Startwertes noch größer gleich dem vorherigen Wert sind
	''' </summary>
	Private Sub CheckAlleNachfolger(ByVal pruefWert As Double, ByVal pruefListe As List(Of Controls.TechnischerWert), ByVal fehlerListe As ICollection(Of Controls.TechnischerWert), ByVal pruefTyp As PruefTyp)
		' If every value in the list is zero, the group counts as not filled in: each control gets
		' a passing border and leaves the error collection.
		If pruefListe.All(Function(p) p.Wert = 0) Then
			For Each technischerWert In pruefListe
				If Not _readOnlyModus Then
					SetTextBoxBorders(technischerWert, True)
				End If
				fehlerListe.Remove(technischerWert)
			Next
		Else
			For Each technischerWert In pruefListe
				Dim istKorrekterWert As Boolean

				Select Case pruefTyp
					' Example: with pruefWert 100 and GroesserGleich, a value of 120 passes and 80
					' fails. In a partly filled group an empty 0 also fails, since 0 < 100.
					Case PruefTyp.GroesserGleich
						istKorrekterWert = (technischerWert.Wert >= pruefWert)
					Case PruefTyp.KleinerGleich
						istKorrekterWert = (technischerWert.Wert <= pruefWert)
					Case Else
						Throw New UnhandledEnumValueException(pruefTyp)
				End Select

				If istKorrekterWert Then
					If Not _readOnlyModus Then
						SetTextBoxBorders(technischerWert, True)
					End If
					fehlerListe.Remove(technischerWert)
				Else
					' In read-only mode only non-zero failing values get the error border. In
					' editable mode every failing value does.
					If _readOnlyModus AndAlso technischerWert.Wert <> 0 Then
						SetTextBoxBorders(technischerWert, False)
					End If
					If Not _readOnlyModus Then
						SetTextBoxBorders(technischerWert, False)
					End If
					' A passing value is removed and a failing one added, so the collection always
					' reflects the current failures. The temperature and altitude checks rely on
					' exactly that emptiness.
					fehlerListe.AddIfNotContains(technischerWert)
				End If
			Next
		End If
	End Sub

End Class
End Namespace
