' Writes the values entered on the load form back into the edited time-interval objects: one path
' fills a single segment (EinzelSegment), the other a whole motion (Bewegung). Each write method
' runs its status check first and continues only when _status is "OK". It then copies the fields
' that the profile type and the checked pair of inputs call for, runs Calculate, copies the
' additional-data rows and calls ReadData(True) so the form shows the object's recalculated
' values. The SetCheckBoxen methods work the other way, setting which input checkboxes are enabled
' and checked from the profile type or acceleration rule and the stored InputType. The remaining
' helpers switch the jerk inputs and pick the picture for the acceleration rule.
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.DriveControl
Imports NORROVIO.UI.Last.Controls

Namespace UI.Last
Partial Public Class LastSegment
    Inherits NORROVIO.UI.Common.NorrovioForm

#Region "Methoden"

    ''' <summary>
    ''' Copies the single-segment inputs into EinzelSegment and recalculates it. Which properties
    ''' are written depends on ProfileType, and for most types on which two of time, distance and
    ''' speed are checked. Properties outside the chosen branch keep their previous values in the
    ''' segment.
    ''' </summary>
    Private Sub WriteDataSegment()
        ' CheckSegmentStatus is expected to set _status; any value other than "OK" skips the whole
        ' write, so the segment is left unchanged.
        CheckSegmentStatus()
        If _status = "OK" Then
            EinzelSegment.Beschreibung = ZeitintervallNameTextBox.Text
            ' ProfileType is assigned before the branch below so that the branch follows the
            ' form's current choice rather than the type previously stored on the segment.
            EinzelSegment.ProfileType = _segProfileType

            If EinzelSegment.ProfileType = ZeitintervallProfiltyp.Pause Then
                ' A pause is defined by its duration alone, so no speed or distance is written.
                EinzelSegment.Zeit = SegmentZeit_TechnischerWert.KalkWert
            ElseIf EinzelSegment.ProfileType = ZeitintervallProfiltyp.KonstanteGeschwindigkeit Then
                ' Exactly one of these pairs is expected to be checked. If none matches, InputType
                ' and the values stay as they were. Later branches are tested only when earlier
                ' ones fail.
                If SegmentZeitCheckBox.Checked And SegmentGeschwindigkeitCheckBox.Checked Then
                    EinzelSegment.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                    EinzelSegment.Zeit = SegmentZeit_TechnischerWert.KalkWert
                    EinzelSegment.StartGeschwindigkeit = SegmentStartGeschwindigkeit_TechnischerWert.KalkWert
                    EinzelSegment.EndGeschwindigkeit = SegmentEndGeschwindigkeit_TechnischerWert.KalkWert

                ElseIf SegmentWegCheckBox.Checked And SegmentGeschwindigkeitCheckBox.Checked Then
                    EinzelSegment.InputType = ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                    ' Distances are divided by WegFaktor before they are stored. Every Weg
                    ' assignment in this file does the same, so all distances are written to the
                    ' object on one scale.
                    EinzelSegment.Weg = SegmentWeg_TechnischerWert.KalkWert / WegFaktor
                    EinzelSegment.StartGeschwindigkeit = SegmentStartGeschwindigkeit_TechnischerWert.KalkWert
                    EinzelSegment.EndGeschwindigkeit = SegmentEndGeschwindigkeit_TechnischerWert.KalkWert

                ElseIf SegmentZeitCheckBox.Checked And SegmentWegCheckBox.Checked Then
                    ' In the time-plus-distance case only the start speed is written;
                    ' EndGeschwindigkeit is not touched and keeps its old value.
                    EinzelSegment.InputType = ZeitWegGeschwEingabetyp.ZeitWeg
                    EinzelSegment.Zeit = SegmentZeit_TechnischerWert.KalkWert
                    EinzelSegment.StartGeschwindigkeit = SegmentStartGeschwindigkeit_TechnischerWert.KalkWert
                    EinzelSegment.Weg = SegmentWeg_TechnischerWert.KalkWert / WegFaktor

                End If

            ElseIf EinzelSegment.ProfileType = ZeitintervallProfiltyp.Linear Then
                EinzelSegment.MitRuck = SegmentRuckCheckBox.Checked


                If SegmentRuckProzentual_TechnischerWert.RadioButtonChecked Then
                    EinzelSegment.RuckInputType = Zeitverlauf.RuckEingabetyp.Prozentual
                    ' The percentage jerk is passed through the unit system from
                    ' WirkungsgradProzent to the Wirkungsgrad measure, and the resulting Wert is
                    ' stored. WriteDataBewegung scales its percentage values by multiplying by 100
                    ' instead.
                    EinzelSegment.SKurveProz = Einheiten.Einheitensystem.Instance.Umrechnen(SegmentRuckProzentual_TechnischerWert.TechnischerWert, Einheiten.Einheitensystem.Instance.WirkungsgradProzent, Einheiten.Maß.Wirkungsgrad).Wert
                Else
                    EinzelSegment.RuckInputType = Zeitverlauf.RuckEingabetyp.Absolut
                    EinzelSegment.Ruck = SegmentRuckAbsolut_TechnischerWert.KalkWert
                End If

                ' With jerk enabled, the minimum acceleration is forced to 0 whatever was stored
                ' before.
                If EinzelSegment.MitRuck = True Then
                    EinzelSegment.BeschleunigungMin = 0
                End If

                ' The time, distance and speed combinations here repeat those of the
                ' constant-speed branch.
                If SegmentZeitCheckBox.Checked And SegmentGeschwindigkeitCheckBox.Checked Then
                    EinzelSegment.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                    EinzelSegment.Zeit = SegmentZeit_TechnischerWert.KalkWert
                    EinzelSegment.StartGeschwindigkeit = SegmentStartGeschwindigkeit_TechnischerWert.KalkWert
                    EinzelSegment.EndGeschwindigkeit = SegmentEndGeschwindigkeit_TechnischerWert.KalkWert

                ElseIf SegmentWegCheckBox.Checked And SegmentGeschwindigkeitCheckBox.Checked Then
                    EinzelSegment.InputType = ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                    EinzelSegment.Weg = SegmentWeg_TechnischerWert.KalkWert / WegFaktor
                    EinzelSegment.StartGeschwindigkeit = SegmentStartGeschwindigkeit_TechnischerWert.KalkWert
                    EinzelSegment.EndGeschwindigkeit = SegmentEndGeschwindigkeit_TechnischerWert.KalkWert

                ElseIf SegmentZeitCheckBox.Checked And SegmentWegCheckBox.Checked Then
                    EinzelSegment.InputType = ZeitWegGeschwEingabetyp.ZeitWeg
                    EinzelSegment.Zeit = SegmentZeit_TechnischerWert.KalkWert
                    EinzelSegment.StartGeschwindigkeit = SegmentStartGeschwindigkeit_TechnischerWert.KalkWert
                    EinzelSegment.Weg = SegmentWeg_TechnischerWert.KalkWert / WegFaktor

                End If


            ElseIf EinzelSegment.ProfileType = ZeitintervallProfiltyp.Vaj Then

                ' The Vaj profile uses the same jerk handling as Linear but no time or distance
                ' input. It is defined by start and end speed plus a maximum acceleration.
                EinzelSegment.MitRuck = SegmentRuckCheckBox.Checked

                If SegmentRuckProzentual_TechnischerWert.RadioButtonChecked Then
                    EinzelSegment.RuckInputType = Zeitverlauf.RuckEingabetyp.Prozentual
                    EinzelSegment.SKurveProz = Einheiten.Einheitensystem.Instance.Umrechnen(SegmentRuckProzentual_TechnischerWert.TechnischerWert, Einheiten.Einheitensystem.Instance.WirkungsgradProzent, Einheiten.Maß.Wirkungsgrad).Wert
                Else
                    EinzelSegment.RuckInputType = Zeitverlauf.RuckEingabetyp.Absolut
                    EinzelSegment.Ruck = SegmentRuckAbsolut_TechnischerWert.KalkWert
                End If
                If EinzelSegment.MitRuck = True Then
                    EinzelSegment.BeschleunigungMin = 0
                End If


                EinzelSegment.StartGeschwindigkeit = SegmentStartGeschwindigkeit_TechnischerWert.KalkWert

                EinzelSegment.EndGeschwindigkeit = SegmentEndGeschwindigkeit_TechnischerWert.KalkWert
                ' BeschleunigungMax is taken as KalkWert directly, without the BeschlFaktor
                ' division used for the motion accelerations further down.
                EinzelSegment.BeschleunigungMax = SegmentBeschlMax_TechnischerWert.KalkWert

            Else

                ' Remaining profile types (for example Sinus, ModSinus, Subsegment) record whether
                ' the acceleration sits at the start or the end of the segment, based on the start
                ' radio button.
                If SegmentBeschleunigungStartRadioButton.Checked Then
                    EinzelSegment.BeschleunigungType = Zeitverlauf.Beschleunigungsart.Start
                Else
                    EinzelSegment.BeschleunigungType = Zeitverlauf.Beschleunigungsart.Ende
                End If


                If SegmentZeitCheckBox.Checked And SegmentGeschwindigkeitCheckBox.Checked Then
                    EinzelSegment.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                    EinzelSegment.Zeit = SegmentZeit_TechnischerWert.KalkWert
                    EinzelSegment.StartGeschwindigkeit = SegmentStartGeschwindigkeit_TechnischerWert.KalkWert
                    EinzelSegment.EndGeschwindigkeit = SegmentEndGeschwindigkeit_TechnischerWert.KalkWert

                ElseIf SegmentWegCheckBox.Checked And SegmentGeschwindigkeitCheckBox.Checked Then
                    EinzelSegment.InputType = ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                    EinzelSegment.Weg = SegmentWeg_TechnischerWert.KalkWert / WegFaktor
                    EinzelSegment.StartGeschwindigkeit = SegmentStartGeschwindigkeit_TechnischerWert.KalkWert
                    EinzelSegment.EndGeschwindigkeit = SegmentEndGeschwindigkeit_TechnischerWert.KalkWert

                ElseIf SegmentZeitCheckBox.Checked And SegmentWegCheckBox.Checked Then
                    EinzelSegment.InputType = ZeitWegGeschwEingabetyp.ZeitWeg
                    EinzelSegment.Zeit = SegmentZeit_TechnischerWert.KalkWert
                    EinzelSegment.StartGeschwindigkeit = SegmentStartGeschwindigkeit_TechnischerWert.KalkWert
                    EinzelSegment.Weg = SegmentWeg_TechnischerWert.KalkWert / WegFaktor

                End If
                ' MitRuck is written after the input values here; the ruck percentage or absolute
                ' values are not copied in this branch.
                EinzelSegment.MitRuck = SegmentRuckCheckBox.Checked
            End If

            ' _calcStatus is cleared before each calculation so that only a failure from this run
            ' is reported.
            _calcStatus = ""
            ' If Calculate fails, the failure status is set and the segment time is reset to zero.
            ' The additional data below is copied in both cases.
            If EinzelSegment.Calculate = False Then
                SetCalcNotFountStatus()
                EinzelSegment.ResetSegmentTimeToZero()
            End If

            Dim segZusatzDatenRow As SegmentZusatzDatenRow

            ' One row control is expected per entry in ZusatzDatenDefaults, named "SZDR" plus its
            ' index (SZDR0, SZDR1, …). With three defaults, rows SZDR0 to SZDR2 are read into
            ' ZusatzDatenItem(0) to (2).
            For i = 0 To NorrovioApps.CurrentAppDefaults.ZusatzDatenDefaults.Count - 1
                segZusatzDatenRow = CType(ZusaetzlicheDaten1TableLayoutPanel.Controls("SZDR" & i), SegmentZusatzDatenRow)
                EinzelSegment.ZusatzDatenItem(i) = segZusatzDatenRow.ZusatzDatenItem
            Next

            ' ReadData(True) reloads the form from the segment, so the user sees the values
            ' produced by Calculate.
            ReadData(True)

        End If

    End Sub


    ''' <summary>
    ''' Shows either the percentage and absolute jerk inputs or the single maximum-jerk input, never
    ''' both groups together.
    ''' </summary>
    Private Sub ChangeSegmentRuckControlsVisibility(visible As Boolean)
        If visible Then
            ' On showing, Height is restored before AutoSize is turned on, so the control grows
            ' back from its collapsed zero height.
            SegmentRuckProzentual_TechnischerWert.Height = TechnischerWertDefaultHeight
            SegmentRuckProzentual_TechnischerWert.AutoSize = True
            SegmentRuckProzentual_TechnischerWert.Visible = True
            SegmentRuckAbsolut_TechnischerWert.Height = TechnischerWertDefaultHeight
            SegmentRuckAbsolut_TechnischerWert.AutoSize = True
            SegmentRuckAbsolut_TechnischerWert.Visible = True

            ' AutoSize is switched off before Height is set to 0, so automatic sizing cannot
            ' override the collapse. The hidden control then takes no room in the layout.
            SegmentRuckMax_TechnischerWert.AutoSize = False
            SegmentRuckMax_TechnischerWert.Height = 0
            SegmentRuckMax_TechnischerWert.Visible = False
        Else
            SegmentRuckProzentual_TechnischerWert.AutoSize = False
            SegmentRuckProzentual_TechnischerWert.Height = 0
            SegmentRuckProzentual_TechnischerWert.Visible = False
            SegmentRuckAbsolut_TechnischerWert.AutoSize = False
            SegmentRuckAbsolut_TechnischerWert.Height = 0
            SegmentRuckAbsolut_TechnischerWert.Visible = False

            SegmentRuckMax_TechnischerWert.Height = TechnischerWertDefaultHeight
            SegmentRuckMax_TechnischerWert.AutoSize = True
            SegmentRuckMax_TechnischerWert.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' Copies the motion inputs into Bewegung and recalculates it. The flow matches
    ''' WriteDataSegment, but with start and end jerk, maximum speed, accelerations and the
    ''' acceleration rule.
    ''' </summary>
    Private Sub WriteDataBewegung()
        ' The row variable is declared before the status check but is used only in the
        ' additional-data loop.
        Dim segZusatzDatenRow As BewegungZusatzDatenRow
        CheckBewegungStatus()
        If _status = "OK" Then

            Bewegung.Beschreibung = ZeitintervallNameTextBox.Text
            Bewegung.MitRuck = RuckBewegungCheckBox.Checked
            ' One radio button sets both the start and end jerk to percentage or to absolute; they
            ' cannot differ.
            If RuckProzentualBewegungRadioButton.Checked Then
                Bewegung.AnfangsRuckInputType = Zeitverlauf.RuckEingabetyp.Prozentual
                Bewegung.EndRuckInputType = Zeitverlauf.RuckEingabetyp.Prozentual
                ' Percentage jerk is KalkWert times 100. For example, a KalkWert of 0.25 is stored
                ' as 25.
                Bewegung.AnfangsSKurveProz = RuckStartProzentual_TechnischerWert.KalkWert * 100
                Bewegung.EndSKurveProz = RuckEndeProzentual_TechnischerWert.KalkWert * 100
            Else
                Bewegung.AnfangsRuckInputType = Zeitverlauf.RuckEingabetyp.Absolut
                Bewegung.AnfangsRuck = RuckStartAbsolut_TechnischerWert.KalkWert
                Bewegung.EndRuckInputType = Zeitverlauf.RuckEingabetyp.Absolut
                Bewegung.EndRuck = RuckEndeAbsolut_TechnischerWert.KalkWert
            End If


            ' As for segments, only the first matching checked pair is applied. Accelerations are
            ' divided by BeschlFaktor, just as distances are divided by WegFaktor.
            If ZeitBewegungCheckBox.Checked And GeschwindigkeitBewegungCheckBox.Checked Then
                Bewegung.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                Bewegung.Zeit = ZeitBewegung_TechnischerWert.KalkWert
                Bewegung.StartGeschwindigkeit = GeschwindkeitStartBewegung_TechnischerWert.KalkWert
                Bewegung.MaxGeschwindigkeit = GeschwindigkeitMaxBewegung_TechnischerWert.KalkWert
                Bewegung.EndGeschwindigkeit = GeschwindigkeitEndeBewegung_TechnischerWert.KalkWert
                Bewegung.AnfangsBeschleinigung = BeschleunigungBewegungAbsolut_TechnischerWert.KalkWert / BeschlFaktor
                Bewegung.EndBeschleinigung = BremsenBewegungAbsolut_TechnischerWert.KalkWert / BeschlFaktor

            ElseIf WegBewegungCheckBox.Checked And GeschwindigkeitBewegungCheckBox.Checked Then
                Bewegung.InputType = ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                Bewegung.Weg = WegBewegung_TechnischerWert.KalkWert / WegFaktor
                Bewegung.StartGeschwindigkeit = GeschwindkeitStartBewegung_TechnischerWert.KalkWert
                Bewegung.MaxGeschwindigkeit = GeschwindigkeitMaxBewegung_TechnischerWert.KalkWert
                Bewegung.EndGeschwindigkeit = GeschwindigkeitEndeBewegung_TechnischerWert.KalkWert
                Bewegung.AnfangsBeschleinigung = BeschleunigungBewegungAbsolut_TechnischerWert.KalkWert / BeschlFaktor
                Bewegung.EndBeschleinigung = BremsenBewegungAbsolut_TechnischerWert.KalkWert / BeschlFaktor

            ElseIf ZeitBewegungCheckBox.Checked And WegBewegungCheckBox.Checked Then
                ' The time-plus-distance case writes no MaxGeschwindigkeit, so the stored maximum
                ' speed is kept.
                Bewegung.InputType = ZeitWegGeschwEingabetyp.ZeitWeg
                Bewegung.Zeit = ZeitBewegung_TechnischerWert.KalkWert
                Bewegung.StartGeschwindigkeit = GeschwindkeitStartBewegung_TechnischerWert.KalkWert
                Bewegung.EndGeschwindigkeit = GeschwindigkeitEndeBewegung_TechnischerWert.KalkWert
                Bewegung.AnfangsBeschleinigung = BeschleunigungBewegungAbsolut_TechnischerWert.KalkWert / BeschlFaktor
                Bewegung.EndBeschleinigung = BremsenBewegungAbsolut_TechnischerWert.KalkWert / BeschlFaktor
                Bewegung.Weg = WegBewegung_TechnischerWert.KalkWert / WegFaktor
            End If


            ' The rule, the constant-speed time (Pause), and the over-time flag and durations
            ' (DtA, DtC) are written whatever input pair is checked.
            Bewegung.BeschlRegel = GetBewegungsBeschleunigungsregel()
            Bewegung.Pause = KonstanteGeschwindigkeitBewegung_TechnischerWert.KalkWert
            Bewegung.BeschleunigungBewegungUeberZeit = BeschleunigungBewegungUeberZeitRadioButton.Checked
            Bewegung.DtA = BeschleunigungBewegungUeberZeit_TechnischerWert.KalkWert
            Bewegung.DtC = BremsenBewegungUeberZeit_TechnischerWert.KalkWert
            _calcStatus = ""
            ' On failure, every segment's time in the motion is reset to zero. On success, the
            ' distance is checked against the position range via CheckWegInBereichPosMinMax.
            If Bewegung.Calculate = False Then
                SetCalcNotFountStatus()
                Bewegung.ResetAllSegmentsTimeToZero()
            Else
                CheckWegInBereichPosMinMax()
            End If

            ' The motion rows live in a different panel and use the prefix "BZDR"; otherwise this
            ' loop has the same naming rule as the segment loop.
            For i = 0 To NorrovioApps.CurrentAppDefaults.ZusatzDatenDefaults.Count - 1
                segZusatzDatenRow = CType(ZusaetzlicheDaten2TableLayoutPanel.Controls("BZDR" & i), BewegungZusatzDatenRow)
                Bewegung.ZusatzDatenItem(i) = segZusatzDatenRow.ZusatzDatenItem
            Next

            ReadData(True)

        End If

    End Sub

    ''' <summary>
    ''' Sets the segment input checkboxes from _segProfileType and the segment's stored InputType.
    ''' The method first returns everything to a known disabled, unchecked state.
    ''' </summary>
    Private Sub SetCheckBoxenSegment()
        Me.SegmentZeitCheckBox.Enabled = False
        Me.SegmentZeitCheckBox.CheckState = CheckState.Unchecked
        Me.SegmentWegCheckBox.Enabled = False
        Me.SegmentWegCheckBox.CheckState = CheckState.Unchecked
        Me.SegmentGeschwindigkeitCheckBox.Enabled = False
        Me.SegmentGeschwindigkeitCheckBox.CheckState = CheckState.Unchecked
        Me.SegmentBeschleunigungCheckBox.Enabled = False
        Me.SegmentBeschleunigungCheckBox.CheckState = CheckState.Unchecked
        Me.SegmentRuckCheckBox.Enabled = False
        Me.SegmentRuckCheckBox.CheckState = CheckState.Unchecked
        ' The change handlers are called directly after unchecking, so controls that depend on the
        ' speed and jerk checkboxes match the cleared state.
        CheckBoxSegGeschwChanged()
        CheckBoxSegRuckChanged()
        BeschleunigungstypTableLayoutPanel.Visible = False

        ' The percentage and absolute jerk inputs are the default view. Only the Case Else branch
        ' switches to the maximum-jerk input.
        ChangeSegmentRuckControlsVisibility(True)

        SegmentRuckMax_TechnischerWert.Visible = False

        Select Case _segProfileType
            Case ZeitintervallProfiltyp.Pause ' Stufe ohne Beschleunigung
                Me.SegmentZeitCheckBox.Enabled = True
                Me.SegmentZeitCheckBox.CheckState = CheckState.Checked
            ' Constant speed and linear share their checkbox setup. Only linear enables the jerk
            ' checkbox.
            Case ZeitintervallProfiltyp.KonstanteGeschwindigkeit, ZeitintervallProfiltyp.Linear
                Me.SegmentZeitCheckBox.Enabled = True
                Me.SegmentWegCheckBox.Enabled = True
                Me.SegmentGeschwindigkeitCheckBox.Enabled = True
                If _segProfileType = ZeitintervallProfiltyp.Linear Then
                    Me.SegmentRuckCheckBox.Enabled = True
                End If
                ' The cast to ZeitIntervall gives access to InputType. Its stored value decides
                ' which pair of boxes is pre-checked, so reopening a segment restores the user's
                ' earlier choice.
                Select Case CType(EinzelSegment, ZeitIntervall).InputType

                    Case ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                        Me.SegmentZeitCheckBox.Checked = True
                        Me.SegmentGeschwindigkeitCheckBox.Checked = True

                    Case ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                        Me.SegmentWegCheckBox.Checked = True
                        Me.SegmentGeschwindigkeitCheckBox.Checked = True

                    Case ZeitWegGeschwEingabetyp.ZeitWeg
                        Me.SegmentZeitCheckBox.Checked = True
                        Me.SegmentWegCheckBox.Checked = True
                End Select

            ' For Vaj, speed, acceleration and jerk are always checked, and time and distance stay
            ' disabled.
            Case ZeitintervallProfiltyp.Vaj

                Me.SegmentGeschwindigkeitCheckBox.Enabled = True
                Me.SegmentBeschleunigungCheckBox.Enabled = True
                Me.SegmentRuckCheckBox.Enabled = True
                Me.SegmentGeschwindigkeitCheckBox.CheckState = CheckState.Checked
                Me.SegmentBeschleunigungCheckBox.CheckState = CheckState.Checked
                Me.SegmentRuckCheckBox.CheckState = CheckState.Checked


            Case Else

                ' Remaining profile types show the maximum-jerk input in place of the percentage
                ' and absolute inputs, and disable the jerk checkbox by default.
                ChangeSegmentRuckControlsVisibility(False)
                SegmentRuckMax_TechnischerWert.Visible = True
                Me.SegmentZeitCheckBox.Enabled = True
                Me.SegmentWegCheckBox.Enabled = True
                Me.SegmentGeschwindigkeitCheckBox.Enabled = True
                Me.SegmentRuckCheckBox.Enabled = False


                Select Case CType(EinzelSegment, ZeitIntervall).InputType

                    Case ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                        Me.SegmentZeitCheckBox.Checked = True
                        Me.SegmentGeschwindigkeitCheckBox.Checked = True

                    Case ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                        Me.SegmentWegCheckBox.Checked = True
                        Me.SegmentGeschwindigkeitCheckBox.Checked = True

                    Case ZeitWegGeschwEingabetyp.ZeitWeg
                        Me.SegmentZeitCheckBox.Checked = True
                        Me.SegmentWegCheckBox.Checked = True

                End Select

                ' Sinus and ModSinus keep the acceleration-type panel hidden. The other remaining
                ' types show it, with "start" preselected.
                If (_segProfileType <> ZeitintervallProfiltyp.Sinus) And (_segProfileType <> ZeitintervallProfiltyp.ModSinus) Then
                    SegmentBeschleunigungStartRadioButton.Checked = True
                    BeschleunigungstypTableLayoutPanel.Visible = True
                End If

                ' Subsegment is the one remaining type for which jerk can be chosen; it starts
                ' unchecked.
                If _segProfileType = ZeitintervallProfiltyp.Subsegment Then
                    Me.SegmentRuckCheckBox.Enabled = True
                    Me.SegmentRuckCheckBox.Checked = False
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Sets the motion checkboxes. The acceleration box shows whether the rule is Manuell, and the
    ''' time, distance and speed boxes follow the motion's stored InputType.
    ''' </summary>
    Private Sub SetCheckBoxenBewegung()
        If _bewBeschlRegel = Beschleunigungsregel.Manuell Then
            Me.BewegungBeschleunigungCheckBox.CheckState = CheckState.Checked
        Else
            Me.BewegungBeschleunigungCheckBox.CheckState = CheckState.Unchecked
        End If
        ' The boxes are disabled and unchecked first, then enabled again below, so every box
        ' starts unchecked before the InputType selection is applied.
        Me.ZeitBewegungCheckBox.Enabled = False
        Me.ZeitBewegungCheckBox.CheckState = CheckState.Unchecked
        Me.WegBewegungCheckBox.Enabled = False
        Me.WegBewegungCheckBox.CheckState = CheckState.Unchecked
        Me.GeschwindigkeitBewegungCheckBox.Enabled = False
        Me.GeschwindigkeitBewegungCheckBox.CheckState = CheckState.Unchecked
        Me.RuckBewegungCheckBox.Enabled = False
        Me.RuckBewegungCheckBox.CheckState = CheckState.Unchecked

        Me.ZeitBewegungCheckBox.Enabled = True
        Me.WegBewegungCheckBox.Enabled = True
        Me.GeschwindigkeitBewegungCheckBox.Enabled = True
        Me.RuckBewegungCheckBox.Enabled = True

        Select Case CType(Bewegung, ZeitIntervall).InputType
            Case ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                Me.ZeitBewegungCheckBox.CheckState = CheckState.Checked
                Me.GeschwindigkeitBewegungCheckBox.CheckState = CheckState.Checked
            Case ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                Me.WegBewegungCheckBox.CheckState = CheckState.Checked
                Me.GeschwindigkeitBewegungCheckBox.CheckState = CheckState.Checked
            Case ZeitWegGeschwEingabetyp.ZeitWeg
                Me.ZeitBewegungCheckBox.CheckState = CheckState.Checked
                Me.WegBewegungCheckBox.CheckState = CheckState.Checked
        End Select

        ' Runs the segment status check once the motion boxes are set.
        CheckSegmentStatus()

    End Sub

    ''' <summary>
    ''' Shows the motion diagram matching _bewBeschlRegel. Any rule value without a case here throws
    ''' UnhandledEnumValueException, so a new rule also needs its own image case.
    ''' </summary>
    Private Sub SetBewegungImage()
        Select Case _bewBeschlRegel
            Case NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Regel_1_2
                BewegungPictureBox.Image = My.Resources.Res_Last.Bewegung_Dreieck
            Case NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Regel_1_3
                BewegungPictureBox.Image = My.Resources.Res_Last.Bewegung_Trapez
            Case NORROVIO.Load.Zeitverlauf.Beschleunigungsregel.Manuell
                BewegungPictureBox.Image = My.Resources.Res_Last.Bewegung_manuell
            Case Else
                Throw New PELNOVAN.Tools.UnhandledEnumValueException(_bewBeschlRegel)
        End Select
    End Sub

#End Region

End Class

End Namespace
