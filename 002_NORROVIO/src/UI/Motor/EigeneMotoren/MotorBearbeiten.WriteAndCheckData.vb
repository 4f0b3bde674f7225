' Copies the motor editor's inputs into the Motor entity, saves it, and checks that required
' inputs are filled in, marking empty ones with a highlighted border. WriteData drives the save:
' it calls the section writers in a fixed order, stamps the motor type and change date, sets the
' data-quality flags from _checkDataErfolgreich, and then inserts or updates through the motor
' repository depending on MotorenNr. The CheckData* functions collect pass/fail results for the
' current _motorTyp through CheckIfDropDownAusgewaehlt and CheckTechnischerWertAngegeben, which
' both test a control and restyle its border. They read the _fehlerhafteEingaben* collections, and
' _motorTyp decides which control set every writer and checker uses.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Expressions
Imports NORROVIO.Globalization
Imports NORROVIO.Lib.Template.OpenXml
Imports NORROVIO.Serialization.Motors
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports GrafischeKennlinien = NORROVIO.UI.Motor.EigeneMotoren.MotorBearbeiten.GrafischeKennlinien
Imports LegendenPosition = NORROVIO.UI.Controls.NorrovioChart.LegendenPosition
Imports Nova.Expressions.Evaluator
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Template.Word
Imports NORROVIO.Load
Imports Nova.Extensions
Imports NORROVIO.UI.Motor.CustomElements
Imports Telerik.WinControls
Imports Telerik.WinControls.RadDialogs
Imports Telerik.WinControls.UI
Imports PELNOVAN.Tools
Imports NORROVIO.UI.PVE

Namespace UI.Motor.EigeneMotoren
Partial Public Class MotorBearbeiten
    Inherits NorrovioForm

    ''' <summary>
    ''' Writes the maximum characteristic map from the controls for the current motor type: servo
    ''' motors supply ten n/T point pairs and stepper motors ten f/T pairs. The Max_nT properties
    ''' are shared by both types but come from different controls in each branch. Properties that
    ''' belong only to the other type are not assigned here, so they keep whatever value the entity
    ''' already had.
    ''' </summary>
    Private Sub WriteMaximalkennfeld()
        Select Case _motorTyp
            Case Motortyp.Servomotor
                Motor.Max_0n = ToKennlinienMotorWert(Servomotor_Max0n_TechnischerWert, NameOf(Motor.Max_0n))
                Motor.Max_1n = ToKennlinienMotorWert(Servomotor_Max1n_TechnischerWert, NameOf(Motor.Max_1n))
                Motor.Max_2n = ToKennlinienMotorWert(Servomotor_Max2n_TechnischerWert, NameOf(Motor.Max_2n))
                Motor.Max_3n = ToKennlinienMotorWert(Servomotor_Max3n_TechnischerWert, NameOf(Motor.Max_3n))
                Motor.Max_4n = ToKennlinienMotorWert(Servomotor_Max4n_TechnischerWert, NameOf(Motor.Max_4n))
                Motor.Max_5n = ToKennlinienMotorWert(Servomotor_Max5n_TechnischerWert, NameOf(Motor.Max_5n))
                Motor.Max_6n = ToKennlinienMotorWert(Servomotor_Max6n_TechnischerWert, NameOf(Motor.Max_6n))
                Motor.Max_7n = ToKennlinienMotorWert(Servomotor_Max7n_TechnischerWert, NameOf(Motor.Max_7n))
                Motor.Max_8n = ToKennlinienMotorWert(Servomotor_Max8n_TechnischerWert, NameOf(Motor.Max_8n))
                Motor.Max_9n = ToKennlinienMotorWert(Servomotor_Max9n_TechnischerWert, NameOf(Motor.Max_9n))
                Motor.Max_0T = ToKennlinienMotorWert(Servomotor_Max0T_TechnischerWert, NameOf(Motor.Max_0T))
                Motor.Max_1T = ToKennlinienMotorWert(Servomotor_Max1T_TechnischerWert, NameOf(Motor.Max_1T))
                Motor.Max_2T = ToKennlinienMotorWert(Servomotor_Max2T_TechnischerWert, NameOf(Motor.Max_2T))
                Motor.Max_3T = ToKennlinienMotorWert(Servomotor_Max3T_TechnischerWert, NameOf(Motor.Max_3T))
                Motor.Max_4T = ToKennlinienMotorWert(Servomotor_Max4T_TechnischerWert, NameOf(Motor.Max_4T))
                Motor.Max_5T = ToKennlinienMotorWert(Servomotor_Max5T_TechnischerWert, NameOf(Motor.Max_5T))
                Motor.Max_6T = ToKennlinienMotorWert(Servomotor_Max6T_TechnischerWert, NameOf(Motor.Max_6T))
                Motor.Max_7T = ToKennlinienMotorWert(Servomotor_Max7T_TechnischerWert, NameOf(Motor.Max_7T))
                Motor.Max_8T = ToKennlinienMotorWert(Servomotor_Max8T_TechnischerWert, NameOf(Motor.Max_8T))
                Motor.Max_9T = ToKennlinienMotorWert(Servomotor_Max9T_TechnischerWert, NameOf(Motor.Max_9T))
            Case Motortyp.Schrittmotor
                Motor.Max_0f = ToKennlinienMotorWert(Schrittmotor_Max0f_TechnischerWert, NameOf(Motor.Max_0f))
                Motor.Max_1f = ToKennlinienMotorWert(Schrittmotor_Max1f_TechnischerWert, NameOf(Motor.Max_1f))
                Motor.Max_2f = ToKennlinienMotorWert(Schrittmotor_Max2f_TechnischerWert, NameOf(Motor.Max_2f))
                Motor.Max_3f = ToKennlinienMotorWert(Schrittmotor_Max3f_TechnischerWert, NameOf(Motor.Max_3f))
                Motor.Max_4f = ToKennlinienMotorWert(Schrittmotor_Max4f_TechnischerWert, NameOf(Motor.Max_4f))
                Motor.Max_5f = ToKennlinienMotorWert(Schrittmotor_Max5f_TechnischerWert, NameOf(Motor.Max_5f))
                Motor.Max_6f = ToKennlinienMotorWert(Schrittmotor_Max6f_TechnischerWert, NameOf(Motor.Max_6f))
                Motor.Max_7f = ToKennlinienMotorWert(Schrittmotor_Max7f_TechnischerWert, NameOf(Motor.Max_7f))
                Motor.Max_8f = ToKennlinienMotorWert(Schrittmotor_Max8f_TechnischerWert, NameOf(Motor.Max_8f))
                Motor.Max_9f = ToKennlinienMotorWert(Schrittmotor_Max9f_TechnischerWert, NameOf(Motor.Max_9f))
                Motor.Max_0T = ToKennlinienMotorWert(Schrittmotor_Max0T_TechnischerWert, NameOf(Motor.Max_0T))
                Motor.Max_1T = ToKennlinienMotorWert(Schrittmotor_Max1T_TechnischerWert, NameOf(Motor.Max_1T))
                Motor.Max_2T = ToKennlinienMotorWert(Schrittmotor_Max2T_TechnischerWert, NameOf(Motor.Max_2T))
                Motor.Max_3T = ToKennlinienMotorWert(Schrittmotor_Max3T_TechnischerWert, NameOf(Motor.Max_3T))
                Motor.Max_4T = ToKennlinienMotorWert(Schrittmotor_Max4T_TechnischerWert, NameOf(Motor.Max_4T))
                Motor.Max_5T = ToKennlinienMotorWert(Schrittmotor_Max5T_TechnischerWert, NameOf(Motor.Max_5T))
                Motor.Max_6T = ToKennlinienMotorWert(Schrittmotor_Max6T_TechnischerWert, NameOf(Motor.Max_6T))
                Motor.Max_7T = ToKennlinienMotorWert(Schrittmotor_Max7T_TechnischerWert, NameOf(Motor.Max_7T))
                Motor.Max_8T = ToKennlinienMotorWert(Schrittmotor_Max8T_TechnischerWert, NameOf(Motor.Max_8T))
                Motor.Max_9T = ToKennlinienMotorWert(Schrittmotor_Max9T_TechnischerWert, NameOf(Motor.Max_9T))
            ' Any motor type other than the two handled ones stops the save with an exception
            ' before any maximum value is written.
            Case Else
                Throw New UnhandledEnumValueException(_motorTyp)
        End Select
    End Sub

    ''' <summary>
    ''' Copies the five temperature points (load factor and ambient temperature for indices 0 to 4)
    ''' as characteristic values; the same set applies to both motor types.
    ''' </summary>
    Private Sub WriteTemperatur()
        Motor.TemperaturLastfaktor_0 = ToKennlinienMotorWert(TemperaturLastfaktor0_TechnischerWert, NameOf(Motor.TemperaturLastfaktor_0))
        Motor.TemperaturLastfaktor_1 = ToKennlinienMotorWert(TemperaturLastfaktor1_TechnischerWert, NameOf(Motor.TemperaturLastfaktor_1))
        Motor.TemperaturLastfaktor_2 = ToKennlinienMotorWert(TemperaturLastfaktor2_TechnischerWert, NameOf(Motor.TemperaturLastfaktor_2))
        Motor.TemperaturLastfaktor_3 = ToKennlinienMotorWert(TemperaturLastfaktor3_TechnischerWert, NameOf(Motor.TemperaturLastfaktor_3))
        Motor.TemperaturLastfaktor_4 = ToKennlinienMotorWert(TemperaturLastfaktor4_TechnischerWert, NameOf(Motor.TemperaturLastfaktor_4))
        Motor.Umgebungstemperatur_0 = ToKennlinienMotorWert(Umgebungstemperatur0_TechnischerWert, NameOf(Motor.Umgebungstemperatur_0))
        Motor.Umgebungstemperatur_1 = ToKennlinienMotorWert(Umgebungstemperatur1_TechnischerWert, NameOf(Motor.Umgebungstemperatur_1))
        Motor.Umgebungstemperatur_2 = ToKennlinienMotorWert(Umgebungstemperatur2_TechnischerWert, NameOf(Motor.Umgebungstemperatur_2))
        Motor.Umgebungstemperatur_3 = ToKennlinienMotorWert(Umgebungstemperatur3_TechnischerWert, NameOf(Motor.Umgebungstemperatur_3))
        Motor.Umgebungstemperatur_4 = ToKennlinienMotorWert(Umgebungstemperatur4_TechnischerWert, NameOf(Motor.Umgebungstemperatur_4))
    End Sub

    ''' <summary>
    ''' Copies the five installation-height points and their load factors. Like the temperature
    ''' table, this is independent of the motor type.
    ''' </summary>
    Private Sub WriteAufstellhoehe()
        Motor.Aufstellhöhe_0 = ToKennlinienMotorWert(Aufstellhoehe_0_TechnischerWert, NameOf(Motor.Aufstellhöhe_0))
        Motor.Aufstellhöhe_1 = ToKennlinienMotorWert(Aufstellhoehe_1_TechnischerWert, NameOf(Motor.Aufstellhöhe_1))
        Motor.Aufstellhöhe_2 = ToKennlinienMotorWert(Aufstellhoehe_2_TechnischerWert, NameOf(Motor.Aufstellhöhe_2))
        Motor.Aufstellhöhe_3 = ToKennlinienMotorWert(Aufstellhoehe_3_TechnischerWert, NameOf(Motor.Aufstellhöhe_3))
        Motor.Aufstellhöhe_4 = ToKennlinienMotorWert(Aufstellhoehe_4_TechnischerWert, NameOf(Motor.Aufstellhöhe_4))
        Motor.AufstellhöheLastfaktor_0 = ToKennlinienMotorWert(AufstellhoeheLastfaktor_0_TechnischerWert, NameOf(Motor.AufstellhöheLastfaktor_0))
        Motor.AufstellhöheLastfaktor_1 = ToKennlinienMotorWert(AufstellhoeheLastfaktor_1_TechnischerWert, NameOf(Motor.AufstellhöheLastfaktor_1))
        Motor.AufstellhöheLastfaktor_2 = ToKennlinienMotorWert(AufstellhoeheLastfaktor_2_TechnischerWert, NameOf(Motor.AufstellhöheLastfaktor_2))
        Motor.AufstellhöheLastfaktor_3 = ToKennlinienMotorWert(AufstellhoeheLastfaktor_3_TechnischerWert, NameOf(Motor.AufstellhöheLastfaktor_3))
        Motor.AufstellhöheLastfaktor_4 = ToKennlinienMotorWert(AufstellhoeheLastfaktor_4_TechnischerWert, NameOf(Motor.AufstellhöheLastfaktor_4))
    End Sub

    ''' <summary>
    ''' Unlike the characteristic writers, the geometry values go through ToMotorWert with the
    ''' control's inner TechnischerWert rather than with the control itself.
    ''' </summary>
    Private Sub WriteGeometrie()
        Motor.DLochkreis = ToMotorWert(DLochkreis_TechnischerWert.TechnischerWert, NameOf(Motor.DLochkreis))
        Motor.Zentrierbundansatz = ToMotorWert(Zentrierbundansatz_TechnischerWert.TechnischerWert, NameOf(Motor.Zentrierbundansatz))
        Motor.NutzbareMotorwellenlänge = ToMotorWert(NutzbareMotorwellenlaenge_TechnischerWert.TechnischerWert, NameOf(Motor.NutzbareMotorwellenlänge))
        Motor.DMotorwelle = ToMotorWert(DMotorwelle_TechnischerWert.TechnischerWert, NameOf(Motor.DMotorwelle))
        Motor.DZentrierbund = ToMotorWert(DZentrierbund_TechnischerWert.TechnischerWert, NameOf(Motor.DZentrierbund))
        Motor.DurchmesserVierkantmaß = ToMotorWert(DurchmesserVierkantmass_TechnischerWert.TechnischerWert, NameOf(Motor.DurchmesserVierkantmaß))
        Motor.Zentrierbundlänge = ToMotorWert(Zentrierbundlaenge_TechnischerWert.TechnischerWert, NameOf(Motor.Zentrierbundlänge))
        Motor.Motorwellenlänge = ToMotorWert(Motorwellenlaenge_TechnischerWert.TechnischerWert, NameOf(Motor.Motorwellenlänge))
        Motor.Motorgehäuselänge = ToMotorWert(Motorgehaeuselaenge_TechnischerWert.TechnischerWert, NameOf(Motor.Motorgehäuselänge))

        ' Exactly one flange type is stored, and its thread field gets the drop-down text while
        ' the other thread field is blanked. For example, with B14 checked and the drop-down
        ' showing M6, GewindeMotormontageB14 becomes M6 and GewindeMotormontageB5 becomes an empty
        ' string.
        If FlanschtypB5RadRadioButton.IsChecked Then
            Motor.Flanschtyp = "B5"
            Motor.GewindeMotormontageB5 = GewindeMotorMontageRadDropDownList.Text
            Motor.GewindeMotormontageB14 = ""
        ElseIf FlanschtypB14RadRadioButton.IsChecked Then
            Motor.Flanschtyp = "B14"
            Motor.GewindeMotormontageB5 = ""
            Motor.GewindeMotormontageB14 = GewindeMotorMontageRadDropDownList.Text
        Else
            Throw New Nova.UI.UnknownControlStateException("Unknown control state at 'FlanschTyp'")
        End If
    End Sub

    ''' <summary>
    ''' Saves the form: the section writers fill Motor first, then the metadata and quality flags
    ''' are set, and only then is the repository called. An exception from any writer or from the
    ''' radio-button checks ends the method before insert or update, so MotorGespeichert stays
    ''' unchanged.
    ''' </summary>
    Private Sub WriteData()
        WriteKopfdaten()
        WriteMotorart()
        WriteNennDaten()
        WriteNennkennfeld()
        WriteMaximalkennfeld()
        WriteTemperatur()
        WriteAufstellhoehe()
        WriteGeometrie()
        ' The motor type is set after the writers, which themselves branched on the same
        ' _motorTyp.
        Motor.Motortyp = _motorTyp

        Motor.Änderungsdatum = DateTime.Now

        ' Only the flag that matches the chosen design mode can be true. It is true only when
        ' every entry in _checkDataErfolgreich is true, and All also returns true for an empty
        ' collection. For example, with characteristic-curve design and results {True, False},
        ' both flags end up False.
        If KennlinienauslegungRadioButton.IsChecked Then
            Motor.Datenqualität_NORROVIO = False
            Motor.Datenqualität_Kennlinie_NORROVIO = _checkDataErfolgreich.All(Function(c) c)
        ElseIf NenndatenauslegungRadRadioButton.IsChecked Then
            Motor.Datenqualität_NORROVIO = _checkDataErfolgreich.All(Function(c) c)
            Motor.Datenqualität_Kennlinie_NORROVIO = False
        Else
            Throw New Nova.UI.UnknownControlStateException("Unknown control state at 'Motorart'-RadioButtons")
        End If

        ' A motor number of 0 marks a record that has not yet been stored. It gets a capture date
        ' and is inserted. Any other number is treated as an existing record and updated.
        If Motor.MotorenNr = 0 Then
            Motor.Erfassungsdatum = DateTime.Now

            Repositories.Current.MotorRepository.InsertMotor(Motor)
        Else
            ' The editor name written on update is built from the first and last name of the
            ' current license.
            Dim license As New Activation.License()

            Motor.MotorenNr = Motor.MotorenNr
            Motor.Bearbeiter = $"{license.Vorname} {license.Nachname}"
            Repositories.Current.MotorRepository.UpdateMotor(Motor)
        End If

        ' These flags are reached only after the repository call has returned, so they reflect a
        ' completed save.
        _motorKopie = False
        MotorGespeichert = True
    End Sub

    ''' <summary>
    ''' A drop-down counts as filled when it has a selected value or any non-empty typed text. The
    ''' border is updated as a side effect.
    ''' </summary>
    Private Function CheckIfDropDownAusgewaehlt(dropDown As RadDropDownList) As Boolean
        If dropDown.SelectedValue IsNot Nothing OrElse Not String.IsNullOrEmpty(dropDown.Text) Then
            ' In read-only mode a filled drop-down keeps its current border, while an empty one is
            ' still highlighted in the else branch.
            If Not _readOnlyModus Then SetTextDropDownBorders(dropDown, True)

            Return True
        Else
            SetTextDropDownBorders(dropDown, False)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Delegates the filled-in test to Tools.CheckData, passing the column's language code, and
    ''' mirrors the result in the text box border. As with drop-downs, read-only mode skips only the
    ''' reset for valid values.
    ''' </summary>
    Private Function CheckTechnischerWertAngegeben(technischerWert As TechnischerWert, sprachCode As String) As Boolean
        If Tools.CheckData(technischerWert, sprachCode, False) Then
            If Not _readOnlyModus Then SetTextBoxBorders(technischerWert, True)

            Return True
        Else
            SetTextBoxBorders(technischerWert, False)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Assumes the first child of the drop-down element is its BorderPrimitive. DirectCast throws
    ''' if the control's element tree puts something else first.
    ''' </summary>
    Private Sub SetTextDropDownBorders(dropDown As RadDropDownList, wertAngegeben As Boolean)
        Dim border = DirectCast(dropDown.DropDownListElement.Children.First(), Primitives.BorderPrimitive)

        ' Resetting the local values lets the border fall back to its themed width and colour
        ' instead of forcing a fixed default.
        If wertAngegeben Then
            border.ResetLocalValue(Primitives.BorderPrimitive.WidthProperty)
            border.ResetLocalValue(VisualElement.ForeColorProperty)
        Else
            ' A missing required value is shown with a two-pixel border in the shared
            ' required-field colour.
            border.Width = 2
            border.ForeColor = _pflichtfeldNichtAngegebenBorderColor
        End If
    End Sub

    ''' <summary>
    ''' Text-box counterpart of SetTextDropDownBorders: it resets the border to its defaults or
    ''' applies the two-pixel required-field colour.
    ''' </summary>
    Private Sub SetTextBoxBorders(textBox As TechnischerWert, wertAngegeben As Boolean)
        If wertAngegeben Then
            textBox.WertTextBox.ResetBorderWidth()
            textBox.WertTextBox.ResetBorderColor()
        Else
            textBox.WertTextBox.BorderWidth = 2
            textBox.WertTextBox.BorderColor = _pflichtfeldNichtAngegebenBorderColor
        End If
    End Sub

    ''' <summary>
    ''' Checks the required rated data for the current motor type and returns true only when every
    ''' check passed. Each check is evaluated, and restyles its control, before it is added, so all
    ''' missing fields are highlighted in one pass rather than stopping at the first failure.
    ''' </summary>
    Private Function CheckDataNennDaten() As Boolean
        Dim checkData = New List(Of Boolean)()

        Select Case _motorTyp
            Case Motortyp.Servomotor
                ' The voltage-type drop-down is checked alongside the numeric fields, and each
                ' type has its own drop-down instance.
                checkData.AddIfNotContains(CheckIfDropDownAusgewaehlt(SpannungstypServomotorRadDropDownList))

                ' Each language code is looked up from the motor table's column name, so a column
                ' renamed in the table must also be renamed here.
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Servomotor_TNenn_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Nenndrehmoment")))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Servomotor_TMax_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Max_Drehmoment")))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Servomotor_T0_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Stillstandsdrehmoment")))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Servomotor_J_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Massenträgheitsmoment")))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Servomotor_nNenn_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Nenndrehzahl")))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Servomotor_nMax_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Max_Drehzahl")))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Servomotor_m_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Masse")))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Servomotor_U_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Spannung")))
            ' Stepper motors check holding torque where servo motors check standstill torque, and
            ' they have no rated torque or rated speed field.
            Case Motortyp.Schrittmotor
                checkData.AddIfNotContains(CheckIfDropDownAusgewaehlt(SpannungstypSchrittmotorRadDropDownList))

                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Schrittmotor_TMax_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Max_Drehmoment")))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Schrittmotor_T0_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Haltemoment")))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Schrittmotor_J_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Massenträgheitsmoment")))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Schrittmotor_nMax_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Max_Drehzahl")))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Schrittmotor_m_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Masse")))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Schrittmotor_U_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Spannung")))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Schrittmotor_LN_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Masse")))
            Case Else
                Throw New UnhandledEnumValueException(_motorTyp)
        End Select

        Return checkData.All(Function(c) c)
    End Function

    ''' <summary>
    ''' Checks the required points of the continuous characteristic map: four n/T points plus the
    ''' winding temperature difference for servo motors, and a single As value for stepper motors.
    ''' </summary>
    Private Function CheckDataNennkennfeld() As Boolean
        Dim checkData = New List(Of Boolean)()

        Select Case _motorTyp
            Case Motortyp.Servomotor
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Cont1n_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, NameOf(Motor.Cont_1n))))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Cont2n_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, NameOf(Motor.Cont_2n))))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Cont0T_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, NameOf(Motor.Cont_0T))))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Cont1T_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, NameOf(Motor.Cont_1T))))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Wicklungstemperaturdifferenz_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, "Max_Wicklungstemperaturdifferenz")))
            Case Motortyp.Schrittmotor
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(As1_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, NameOf(Motor.As_1))))
            Case Else
                Throw New UnhandledEnumValueException(_motorTyp)
        End Select

        ' If any continuous or step-count entry has already been recorded as faulty, both re-check
        ' routines run, whatever the motor type, and the method returns False even when all
        ' required fields are filled. The per-field results collected above are discarded in that
        ' case.
        If _fehlerhafteEingabenCont.Any() OrElse _fehlerhafteEingabenSchrittzahl.Any() Then
            CheckContTechnischeWerte()
            CheckSchrittmotorSchrittzahlTechnischeWerte()

            Return False
        Else
            Return checkData.All(Function(c) c)
        End If
    End Function

    ''' <summary>
    ''' Checks only indices 1 and 2 of the speed or frequency axis and indices 0 and 1 of the torque
    ''' axis. All other maximum-map points written by WriteMaximalkennfeld are optional here.
    ''' </summary>
    Private Function CheckDataMaximalkennfeld() As Boolean
        Dim checkData = New List(Of Boolean)()

        Select Case _motorTyp
            Case Motortyp.Servomotor
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Servomotor_Max1n_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, NameOf(Motor.Max_1n))))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Servomotor_Max2n_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, NameOf(Motor.Max_2n))))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Servomotor_Max0T_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, NameOf(Motor.Max_0T))))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Servomotor_Max1T_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, NameOf(Motor.Max_1T))))
            Case Motortyp.Schrittmotor
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Schrittmotor_Max1f_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, NameOf(Motor.Max_1f))))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Schrittmotor_Max2f_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, NameOf(Motor.Max_2f))))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Schrittmotor_Max0T_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, NameOf(Motor.Max_0T))))
                checkData.AddIfNotContains(CheckTechnischerWertAngegeben(Schrittmotor_Max1T_TechnischerWert, GetSpaltenSprachcode(MotorenTabellenName, NameOf(Motor.Max_1T))))
            Case Else
                Throw New UnhandledEnumValueException(_motorTyp)
        End Select

        ' Recorded faulty maximum entries take precedence. The servo and stepper maximum checks
        ' are both re-run and the result is False, whatever checkData contains.
        If _fehlerhafteEingabenMax.Any() Then
            CheckServomotorMaxTechnischeWerte()
            CheckSchrittmotorMaxTechnischeWerte()

            Return False
        Else
            Return checkData.All(Function(c) c)
        End If
    End Function
End Class
End Namespace
