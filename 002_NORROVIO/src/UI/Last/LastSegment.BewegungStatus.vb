' Validates the movement inputs of the load segment dialog and writes the dialog's values back to
' the segment or movement object. CheckBewegungStatus first derives _linearInputType from which
' two of time, path and speed are ticked. It then collects localized error messages line by line
' into _status, or sets it to "OK", and refreshes the status label. The end-position warning and
' the calculation status live in _warnungWrongEndPos and _calcStatus, which the validation and
' SetCalcNotFountStatus reset before the label is redrawn. WriteData dispatches on
' ZeitintervallTyp and copies fields into EinzelSegment or Bewegung only while _status holds "OK",
' the value validation leaves when it collected no message.
Imports Nova.Expressions.Evaluator
Imports Nova.Tools.Extensions
Imports Nova.UI
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports NORROVIO.Load
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Last.Controls
Imports PELNOVAN.Tools
Imports NLog

Namespace UI.Last
Partial Public Class LastSegment
    Inherits NorrovioForm

    ''' <summary>
    ''' Each check appends its message after a vbNewLine when sStatus already holds text, so several
    ''' errors show as separate lines; e.g. a zero time plus an out-of-range path in SandT mode
    ''' yields two lines.
    ''' </summary>
    Private Sub CheckBewegungStatus()
        ' Cleared first, so a warning from an earlier run only survives if SetEndPositionWarnung
        ' sets it again below.
        _warnungWrongEndPos = ""
        Dim sStatus As String = ""

        ' Must precede the Select, which branches on the _linearInputType this call sets from the
        ' Bewegung checkboxes.
        SetBewegungLinearEingabetyp()


        Select Case _linearInputType
            Case LinearInputType.NotDef
                sStatus = Main.gApp.Language.Text("norrovio_Status_Zu_weing_Param", "Aufgabe nicht lösbar! Zu wenig Eingangsinformationen.")

            Case LinearInputType.VandT, LinearInputType.SandT
                ' VandT and SandT share this zero-time check; the path and acceleration checks
                ' that follow apply only to SandT.
                If ZeitBewegung_TechnischerWert.TechnischerWert.Wert.Equals(0) Then
                    sStatus = Main.gApp.Language.Text("norrovio_Status_Zeit_gr_Null", "Zeit darf nicht gleich 0 sein!")
                End If
                If (_linearInputType = LinearInputType.SandT) Then
                    ' The path range is only checked while position info is shown; a path within
                    ' the absolute limit gets the softer end-position warning check instead of an
                    ' error.
                    If _posInfosZeigen Then
                        If (Math.Abs(WegBewegung_TechnischerWert.TechnischerWert.GetKalkWert) > PosCheckTool.GetAbsoluteMaxWegWert) Then
                            If Len(sStatus) > 0 Then sStatus = sStatus & vbNewLine
                            sStatus = sStatus & Main.gApp.Language.Text("norrovio_Status_AbsMaxWegUeber", "Der Weg der Bewegung ist nicht zulässig!")
                        Else
                            SetEndPositionWarnung(WegBewegung_TechnischerWert.TechnischerWert.GetKalkWert)
                        End If
                    End If
                    ' Acceleration is validated only for the manual rule with the absolute radio
                    ' selected. Exit Select leaves the case when both acceleration and braking are
                    ' nonzero, skipping the message, while the jerk check after End Select still
                    ' runs.
                    If (GetBewegungsBeschleunigungsregel() = Beschleunigungsregel.Manuell) And BeschleunigungBewegungAbsolutRadioButton.Checked Then
                        If Not BeschleunigungBewegungAbsolut_TechnischerWert.TechnischerWert.Wert.Equals(0) Then
                            If Not BremsenBewegungAbsolut_TechnischerWert.TechnischerWert.Wert.Equals(0) Then
                                Exit Select
                            End If
                        End If

                        If Len(sStatus) > 0 Then sStatus = sStatus & vbNewLine
                        sStatus = sStatus & Main.gApp.Language.Text("norrovio_Status_Beschl_gr_Null", "Beschleunigung darf nicht 0 sein!")
                    End If
                End If

            Case LinearInputType.VandS
                ' The zero test uses Wert, while the range limit below compares the calculated
                ' GetKalkWert.
                If WegBewegung_TechnischerWert.TechnischerWert.Wert.Equals(0) Then
                    sStatus = Main.gApp.Language.Text("norrovio_Status_Weg_gr_Null", "Weg darf nicht gleich 0 sein")
                End If
                If _posInfosZeigen Then
                    If (Math.Abs(WegBewegung_TechnischerWert.TechnischerWert.GetKalkWert) > PosCheckTool.GetAbsoluteMaxWegWert) Then
                        If Len(sStatus) > 0 Then sStatus = sStatus & vbNewLine
                        sStatus = sStatus & Main.gApp.Language.Text("norrovio_Status_AbsMaxWegUeber", "Der Weg der Bewegung ist nicht zulässig!")
                    Else
                        SetEndPositionWarnung(WegBewegung_TechnischerWert.TechnischerWert.GetKalkWert)
                    End If
                End If
                ' Math.Sign gives -1, 0 or 1, so a difference above 1 only occurs for opposite
                ' signs and a zero speed passes; e.g. start 5 and end -3 give |1-(-1)| = 2 and the
                ' direction message, while start 0 and max 5 give 1 and pass.
                If (Math.Abs(Math.Sign(GeschwindkeitStartBewegung_TechnischerWert.TechnischerWert.Wert) - Math.Sign(GeschwindigkeitEndeBewegung_TechnischerWert.TechnischerWert.Wert)) > 1 _
                Or Math.Abs(Math.Sign(GeschwindkeitStartBewegung_TechnischerWert.TechnischerWert.Wert) - Math.Sign(GeschwindigkeitMaxBewegung_TechnischerWert.TechnischerWert.Wert)) > 1 _
                Or Math.Abs(Math.Sign(GeschwindigkeitMaxBewegung_TechnischerWert.TechnischerWert.Wert) - Math.Sign(GeschwindigkeitEndeBewegung_TechnischerWert.TechnischerWert.Wert)) > 1) Then
                    If Len(sStatus) > 0 Then sStatus = sStatus & vbNewLine
                    sStatus = sStatus & Main.gApp.Language.Text("norrovio_Status_Geschw_gl_Richtung", "Geschwindigkeiten müssen gleiche Richtung haben!")
                ElseIf GeschwindigkeitMaxBewegung_TechnischerWert.TechnischerWert.Wert.Equals(0) Then
                    If Len(sStatus) > 0 Then sStatus = sStatus & vbNewLine
                    sStatus = sStatus & Main.gApp.Language.Text("norrovio_Status_GeschwMax_gr_Null", "Die maximale Geschwindigkeit darf nicht 0 sein!")
                ElseIf Math.Sign(WegBewegung_TechnischerWert.TechnischerWert.Wert) <> Math.Sign(GeschwindigkeitMaxBewegung_TechnischerWert.TechnischerWert.Wert) Then
                    If Len(sStatus) > 0 Then sStatus = sStatus & vbNewLine
                    sStatus = sStatus & Main.gApp.Language.Text("norrovio_Status_WegGeschw_gl_Richtung", "Weg und Geschwindigkeiten müssen gleiche Richtung haben!")
                End If
                ' Unlike SandT, VandS checks acceleration for the manual rule regardless of the
                ' absolute radio button.
                If (GetBewegungsBeschleunigungsregel() = Beschleunigungsregel.Manuell) Then
                    If Not BeschleunigungBewegungAbsolut_TechnischerWert.TechnischerWert.Wert.Equals(0) Then
                        If Not BremsenBewegungAbsolut_TechnischerWert.TechnischerWert.Wert.Equals(0) Then
                            Exit Select
                        End If
                    End If

                    If Len(sStatus) > 0 Then sStatus = sStatus & vbNewLine
                    sStatus = sStatus & Main.gApp.Language.Text("norrovio_Status_Beschl_gr_Null", "Beschleunigung darf nicht 0 sein!")
                End If

        End Select

        If RuckBewegungCheckBox.Checked Then
            Dim ruckProzError As Boolean = False
            If RuckProzentualBewegungRadioButton.Checked Then
                ' The percentage field is converted from the WirkungsgradProzent unit to
                ' Maß.Wirkungsgrad before the range test, so the 0 to 100 bound applies to the
                ' converted value.
                Dim ruckProzent As Double = Einheitensystem.Instance.Umrechnen(RuckStartProzentual_TechnischerWert.TechnischerWert, Einheitensystem.Instance.WirkungsgradProzent, Maß.Wirkungsgrad).Wert
                If ruckProzent < 0 Or ruckProzent > 100 Then
                    If Len(sStatus) > 0 Then sStatus = sStatus & vbNewLine
                    sStatus = sStatus & Main.gApp.Language.Text("norrovio_Status_ProzRuck_zw_NullHundert", "Der prozentuale Ruck muss zwischen 0 und 100 liegen!")
                    ruckProzError = True
                End If
            End If
            ' The end ruck is checked only in percent mode and if the start ruck passed, so the
            ' range message appears at most once.
            If RuckProzentualBewegungRadioButton.Checked And Not ruckProzError Then
                Dim ruckProzent As Double = Einheitensystem.Instance.Umrechnen(RuckEndeProzentual_TechnischerWert.TechnischerWert, Einheitensystem.Instance.WirkungsgradProzent, Maß.Wirkungsgrad).Wert
                If ruckProzent < 0 Or ruckProzent > 100 Then
                    If Len(sStatus) > 0 Then sStatus = sStatus & vbNewLine
                    sStatus = sStatus & Main.gApp.Language.Text("norrovio_Status_ProzRuck_zw_NullHundert", "Der prozentuale Ruck muss zwischen 0 und 100 liegen!")
                End If
            End If
        End If

        ' With no messages the status becomes "OK", which WriteData requires; otherwise the
        ' previous calculation status is emptied before the label is refreshed.
        If Len(sStatus) = 0 Then
            sStatus = "OK"
        Else
            _calcStatus = ""
        End If
        _status = sStatus
        SetStatusInfoLabel()
    End Sub

    ''' <summary>
    ''' Shows the localized not-found message as calculation status and drops any end-position
    ''' warning; _status is left unchanged.
    ''' </summary>
    Private Sub SetCalcNotFountStatus()
        Dim sError As String = Main.gApp.Language.Text("NORROVIO_Loesung_Nicht_Gefunden_Meldung", False)
        _warnungWrongEndPos = ""
        _calcStatus = sError
        SetStatusInfoLabel()
    End Sub

    ''' <summary>
    ''' Sets or clears the end-position warning for a path already within the absolute limit.
    ''' Positive paths are compared strictly against GetMaxWegWert without tolerance; negative paths
    ''' compare magnitudes against GetMinWegWert, ignoring the minimum's sign.
    ''' </summary>
    Private Sub SetEndPositionWarnung(weg As Double)

        _warnungWrongEndPos = ""
        If weg >= 0 Then
            If weg > PosCheckTool.GetMaxWegWert Then
                _warnungWrongEndPos = Main.gApp.Language.Text("norrovio_Status_WarnungPosEnde", False)
            End If
        Else
            ' The 1e-9 margin absorbs rounding; e.g. with minimum -500, a path of -500.0000000001
            ' exceeds it by 1e-10 and gives no warning, while -501 exceeds it by 1 and warns.
            If Math.Abs(weg) - Math.Abs(PosCheckTool.GetMinWegWert) > (10 ^ -9) Then
                _warnungWrongEndPos = Main.gApp.Language.Text("norrovio_Status_WarnungPosEnde", False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps the ticked Segment checkboxes to _linearInputType: NotDef unless
    ''' CheckSegLinearInputDataCount reports exactly two, then the first matching pair in the order
    ''' time+speed, path+speed, time+path. A count of 2 with none of these pairs ticked throws
    ''' UnknownControlStateException.
    ''' </summary>
    Private Sub SetSegmentLinearEingabetyp()
        If CheckSegLinearInputDataCount() <> 2 Then
            _linearInputType = LinearInputType.NotDef
            Exit Sub
        End If
        If SegmentZeitCheckBox.Checked And SegmentGeschwindigkeitCheckBox.Checked Then
            _linearInputType = LinearInputType.VandT
            Exit Sub
        End If
        If SegmentWegCheckBox.Checked And SegmentGeschwindigkeitCheckBox.Checked Then
            _linearInputType = LinearInputType.VandS
            Exit Sub
        End If
        If SegmentZeitCheckBox.Checked And SegmentWegCheckBox.Checked Then
            _linearInputType = LinearInputType.SandT
            Exit Sub
        End If
        Throw New UnknownControlStateException("Unknown control state")
    End Sub


    ''' <summary>
    ''' Same mapping for the Bewegung checkboxes and CheckBewLinearInputDataCount; both methods
    ''' write the shared _linearInputType, so whichever ran last decides the next validation.
    ''' </summary>
    Private Sub SetBewegungLinearEingabetyp()
        If CheckBewLinearInputDataCount() <> 2 Then
            _linearInputType = LinearInputType.NotDef
            Exit Sub
        End If
        If ZeitBewegungCheckBox.Checked And GeschwindigkeitBewegungCheckBox.Checked Then
            _linearInputType = LinearInputType.VandT
            Exit Sub
        End If
        If WegBewegungCheckBox.Checked And GeschwindigkeitBewegungCheckBox.Checked Then
            _linearInputType = LinearInputType.VandS
            Exit Sub
        End If
        If ZeitBewegungCheckBox.Checked And WegBewegungCheckBox.Checked Then
            _linearInputType = LinearInputType.SandT
            Exit Sub
        End If
        Throw New UnknownControlStateException("Unknown control state")
    End Sub

    Private Sub WriteData()
        ' Called before any control value is read below.
        Me.EndEdit()

        ' The type-specific write runs first and regardless of status; an unknown ZeitintervallTyp
        ' throws UnhandledEnumValueException before anything else is copied.
        Select Case ZeitintervallTyp
            Case ZeitintervallTyp.Segment
                WriteDataSegment()
            Case ZeitintervallTyp.Bewegung
                WriteDataBewegung()
            Case Else
                Throw New UnhandledEnumValueException(ZeitintervallTyp)
        End Select

        Dim segZDR As SegmentZusatzDatenRow
        Dim bewZDR As BewegungZusatzDatenRow

        ' With validation errors none of the assignments below run, so the object keeps its
        ' earlier field values.
        If _status = "OK" Then
            If ZeitintervallTyp = ZeitintervallTyp.Segment Then
                EinzelSegment.Beschreibung = ZeitintervallNameTextBox.Text
                EinzelSegment.ProfileType = _segProfileType
                ' If none of the three pairs is ticked, InputType keeps its previous value.
                If SegmentZeitCheckBox.Checked And SegmentGeschwindigkeitCheckBox.Checked Then
                    EinzelSegment.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                ElseIf SegmentWegCheckBox.Checked And SegmentGeschwindigkeitCheckBox.Checked Then
                    EinzelSegment.InputType = ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                ElseIf SegmentZeitCheckBox.Checked And SegmentWegCheckBox.Checked Then
                    EinzelSegment.InputType = ZeitWegGeschwEingabetyp.ZeitWeg
                End If
                EinzelSegment.MitRuck = SegmentRuckCheckBox.Checked
                If Me.SegmentRuckProzentual_TechnischerWert.RadioButtonChecked Then
                    EinzelSegment.RuckInputType = RuckEingabetyp.prozentual
                Else
                    EinzelSegment.RuckInputType = RuckEingabetyp.absolut
                End If
                EinzelSegment.Zeit = SegmentZeit_TechnischerWert.KalkWert
                ' Path is divided by WegFaktor, and for movements the accelerations by
                ' BeschlFaktor, so the object stores the control value scaled back by that factor;
                ' e.g. KalkWert 2000 with a factor of 1000 stores 2.
                EinzelSegment.Weg = SegmentWeg_TechnischerWert.KalkWert / WegFaktor
                EinzelSegment.StartGeschwindigkeit = SegmentStartGeschwindigkeit_TechnischerWert.KalkWert
                EinzelSegment.EndGeschwindigkeit = SegmentEndGeschwindigkeit_TechnischerWert.KalkWert
                EinzelSegment.BeschleunigungMax = SegmentBeschlMax_TechnischerWert.KalkWert
                ' The percent S-curve and the absolute jerk are both written whatever
                ' RuckInputType says.
                EinzelSegment.SKurveProz = Einheitensystem.Instance.Umrechnen(SegmentRuckProzentual_TechnischerWert.TechnischerWert, Einheitensystem.Instance.WirkungsgradProzent, Maß.Wirkungsgrad).Wert
                EinzelSegment.Ruck = SegmentRuckAbsolut_TechnischerWert.KalkWert

                ' Each extra-data default has a row control named SZDR plus its index, e.g. SZDR0
                ' to SZDR2 for three defaults; a missing name makes Controls return Nothing, and
                ' reading ZusatzDatenItem then throws.
                For i As Integer = 0 To NorrovioApps.CurrentAppDefaults.ZusatzDatenDefaults.Count - 1
                    segZDR = CType(ZusaetzlicheDaten1TableLayoutPanel.Controls("SZDR" & i), SegmentZusatzDatenRow)
                    EinzelSegment.ZusatzDatenItem(i) = segZDR.ZusatzDatenItem
                Next
            Else
                Bewegung.Beschreibung = ZeitintervallNameTextBox.Text
                If ZeitBewegungCheckBox.Checked And GeschwindigkeitBewegungCheckBox.Checked Then
                    Bewegung.InputType = ZeitWegGeschwEingabetyp.ZeitGeschwindigkeit
                ElseIf WegBewegungCheckBox.Checked And GeschwindigkeitBewegungCheckBox.Checked Then
                    Bewegung.InputType = ZeitWegGeschwEingabetyp.WegGeschwindigkeit
                ElseIf ZeitBewegungCheckBox.Checked And WegBewegungCheckBox.Checked Then
                    Bewegung.InputType = ZeitWegGeschwEingabetyp.ZeitWeg
                End If
                ' MitBeschlRegel is only forced to False for the manual rule; for other rules it
                ' keeps its current value, while BeschlRegel is updated in every case.
                If GetBewegungsBeschleunigungsregel() = Beschleunigungsregel.Manuell Then
                    Bewegung.MitBeschlRegel = False
                End If
                Bewegung.BeschlRegel = GetBewegungsBeschleunigungsregel()
                Bewegung.MitRuck = RuckBewegungCheckBox.Checked
                If Me.SegmentRuckProzentual_TechnischerWert.RadioButtonChecked Then
                    Bewegung.AnfangsRuckInputType = RuckEingabetyp.prozentual
                    Bewegung.EndRuckInputType = RuckEingabetyp.prozentual
                Else
                    Bewegung.AnfangsRuckInputType = RuckEingabetyp.absolut
                    Bewegung.EndRuckInputType = RuckEingabetyp.absolut
                End If
                Bewegung.Zeit = ZeitBewegung_TechnischerWert.KalkWert
                Bewegung.Weg = WegBewegung_TechnischerWert.KalkWert / WegFaktor
                Bewegung.StartGeschwindigkeit = GeschwindkeitStartBewegung_TechnischerWert.KalkWert
                Bewegung.MaxGeschwindigkeit = GeschwindigkeitMaxBewegung_TechnischerWert.KalkWert
                Bewegung.EndGeschwindigkeit = GeschwindigkeitEndeBewegung_TechnischerWert.KalkWert
                Bewegung.AnfangsBeschleinigung = BeschleunigungBewegungAbsolut_TechnischerWert.KalkWert / BeschlFaktor
                Bewegung.EndBeschleinigung = BremsenBewegungAbsolut_TechnischerWert.KalkWert / BeschlFaktor
                Bewegung.AnfangsSKurveProz = Einheitensystem.Instance.Umrechnen(RuckStartProzentual_TechnischerWert.TechnischerWert, Einheitensystem.Instance.WirkungsgradProzent, Maß.Wirkungsgrad).Wert
                Bewegung.EndSKurveProz = Einheitensystem.Instance.Umrechnen(RuckEndeProzentual_TechnischerWert.TechnischerWert, Einheitensystem.Instance.WirkungsgradProzent, Maß.Wirkungsgrad).Wert
                Bewegung.AnfangsRuck = RuckStartAbsolut_TechnischerWert.KalkWert
                Bewegung.EndRuck = RuckEndeAbsolut_TechnischerWert.KalkWert
                Bewegung.Pause = KonstanteGeschwindigkeitBewegung_TechnischerWert.KalkWert

                ' Same row lookup as for segments, using BZDR names in the second panel.
                For i As Integer = 0 To NorrovioApps.CurrentAppDefaults.ZusatzDatenDefaults.Count - 1
                    bewZDR = CType(ZusaetzlicheDaten2TableLayoutPanel.Controls("BZDR" & i), BewegungZusatzDatenRow)
                    Bewegung.ZusatzDatenItem(i) = bewZDR.ZusatzDatenItem
                Next
            End If
        End If
    End Sub

End Class
End Namespace
