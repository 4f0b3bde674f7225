' Handles the events of a dialog that edits either a single load segment or a movement built from
' segments, chosen by ZeitintervallTyp. Checkbox handlers decide which input values are editable
' and then call the status checks. Value and unit handlers keep paired unit controls in step and
' redraw or rescale the chart. The shared _changeIntern flag makes handlers ignore changes while
' it is True, and the Prüfen and OK buttons both call WriteData. Inertia results reach registered
' additional-data rows through the lists below, and ZentripetalkraftDatenVervollstaendigen
' supplies rows with vehicle mass and speed.
Imports Nova.WinForms.TelerikExt.Extensions.RadDropDownListExtensions
Imports NVT = PELNOVAN.Tools
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.Lib.EventArgs

Namespace UI.Last
Partial Public Class LastSegment
    Inherits NORROVIO.UI.Common.NorrovioForm

    Private TechnischerWertDefaultHeight As Integer = 21
    ''' <summary>
    ''' Additional-data rows grouped by the event they take part in. The two
    ''' MassenTraegheitGeaendert lists are walked by the inertia handlers below. All lists start
    ''' empty, so until rows are added those handlers only store the new entity.
    ''' </summary>
    Private _zentripetalkraftEventSenderSegment As New List(Of SegmentZusatzDatenRow)
    Private _massenTraegheitGeaendertEventSegment As New List(Of SegmentZusatzDatenRow)
    Private _zentripetalkraftEventEmpfaengerSegment As New List(Of SegmentZusatzDatenRow)
    Private _zentripetalkraftEventSenderBewegung As New List(Of BewegungZusatzDatenRow)
    Private _zentripetalkraftEventEmpfaengerBewegung As New List(Of BewegungZusatzDatenRow)
    Private _massenTraegheitGeaendertEventBewegung As New List(Of BewegungZusatzDatenRow)

    ''' <summary>
    ''' Stores the edit mode and the read-only and position flags before any handler that reads them
    ''' can run. Changed is reset after InitializeComponent so the dialog opens as unmodified, and
    ''' both layout labels start empty.
    ''' </summary>
    Public Sub New(profiltyp As DriveControl.Regelstrecke.Last.Einstellungen.ZeitintervallTyp, posInfosZeigen As Boolean,
                   bewegungStartEndeReadOnly As Boolean, driveControlEntity As Object)
        InitializeComponent()

        Me.ZeitintervallTyp = profiltyp
        _posInfosZeigen = posInfosZeigen
        _bewegungStartEndeReadOnly = bewegungStartEndeReadOnly
        _driveControlEntity = driveControlEntity
        Changed = False

        Me.SegmentLayoutLabel.Text = ""
        Me.BewegungLayoutLabel.Text = ""

    End Sub

#Region "BewegungBeschleunigungen bzw. Massentraeheitsmoment des Gesamtsystems"

    ''' <summary>
    ''' Passes the new whole-system inertia result to every segment row registered for it, then
    ''' stores its entity on EinzelSegment. A Nothing argument is ignored entirely, so neither the
    ''' rows nor the segment change. EinzelSegment must already be set when a result arrives.
    ''' </summary>
    Public Sub MassenTraegheitsRechnerGeaendertSegment(sender As Object, e As [Lib].Rechner.Mtr.Gesamtsystem)
        If e IsNot Nothing Then
            For Each row In _massenTraegheitGeaendertEventSegment
                row.SetWert(e)
            Next
            Me.EinzelSegment.Massentraegheitsrechner = e.Entity
        End If
    End Sub

    ''' <summary>
    ''' Movement counterpart of the handler above: updates the registered movement rows, then
    ''' Bewegung.Massentraegheitsrechner. Bewegung must be set before a non-Nothing result arrives.
    ''' </summary>
    Public Sub MassenTraegheitsRechnerGeaendertBewegung(sender As Object, e As [Lib].Rechner.Mtr.Gesamtsystem)
        If e IsNot Nothing Then
            For Each row In _massenTraegheitGeaendertEventBewegung
                row.SetWert(e)
            Next
            Me.Bewegung.Massentraegheitsrechner = e.Entity
        End If
    End Sub
#End Region

#Region "Properties Last-Segment"

    ''' <summary> Der Bewegungstyp unterscheidet zwischen Einzelsegment und Bewegung </summary>
    ''' <remarks> Der Bewegungstyp legt fest, ob einzelne Segmente oder Bewegungen bearbeitet werden </remarks>
    Public Property ZeitintervallTyp As DriveControl.Regelstrecke.Last.Einstellungen.ZeitintervallTyp

    Public Property LastEndGeschwindigkeit As Double ' Letzte Endgeschwindigkeit des vorangehenden Segments

    Public Property VUebernahme As Boolean

    Public Property NorrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps

    ' Properties zur Bearbeitung eines einzelnen Segments

    Public Property EinzelSegment As EinzelSegment

    ' Properties zur Bearbeitung einer Bewegung (aus Segmenten) 

    Public Property Bewegung As Bewegung ' Bewegung, in der das Segment enthalten ist

    Public Property PosCheckTool As Load.LastProfiler.LastPositionChecking

    ''' <summary>
    ''' Write-only; the value is kept in _editModus for use elsewhere in the class.
    ''' </summary>
    Public WriteOnly Property Mode As [Lib].Last.EditModus
        Set(value As [Lib].Last.EditModus)
            _editModus = value
        End Set
    End Property
    Public WriteOnly Property ChartSettings As DriveControl.UI.Last.ChartSettings
        Set(value As DriveControl.UI.Last.ChartSettings)
            _chartSettings = value
        End Set
    End Property

    Public Property Changed As Boolean

#End Region

    ''' <summary>
    ''' Only changes made while _changeIntern is False set the change flag. This keeps the code's
    ''' own updates to controls from marking the dialog as modified.
    ''' </summary>
    Private Sub ChangeMonitorExtender_Changed(sender As Object, e As Nova.UI.Extender.ChangeMonitor.ChangedEventArgs) Handles _
        ChangeMonitorExtender.Changed

        If Not _changeIntern Then
            SetChangeFlag(True)
        End If
    End Sub

    ''' <summary>
    ''' Redraws the XY chart when the page changes, but only once the distance value for the current
    ''' mode exists.
    ''' </summary>
    Private Sub LastSegmentRadPageView_SelectedPageChanged(sender As Object, e As EventArgs) Handles LastSegmentRadPageView.SelectedPageChanged
        Select Case ZeitintervallTyp
            Case DriveControl.Regelstrecke.Last.Einstellungen.ZeitintervallTyp.Segment
                ' No chart is drawn while the distance control of the current mode has no TechnischerWert.
                If SegmentWeg_TechnischerWert.TechnischerWert Is Nothing Then Exit Sub
            Case DriveControl.Regelstrecke.Last.Einstellungen.ZeitintervallTyp.Bewegung
                If WegBewegung_TechnischerWert.TechnischerWert Is Nothing Then Exit Sub
            Case Else
                ' Any mode other than Segment or Bewegung throws, so a new mode needs its own
                ' branch here.
                Throw New NVT.UnhandledEnumValueException(ZeitintervallTyp)
        End Select
        DrawXyChart()
    End Sub

    ''' <summary>
    ''' Bound to PruefenButton. It runs WriteData and leaves the dialog open whatever status
    ''' results.
    ''' </summary>
    Private Sub ÜbernehmenButton_Click(sender As Object, e As EventArgs) Handles PruefenButton.Click
        Cursor.Current = Cursors.WaitCursor
        WriteData()
    End Sub

    ''' <summary>
    ''' Bound to UebernehmenButton. It closes the dialog with OK only when WriteData leaves _status
    ''' as "OK". Any other status keeps the dialog open so the user can correct the input.
    ''' </summary>
    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles UebernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor
        WriteData()
        If _status = "OK" Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Closes with Cancel without calling WriteData.
    ''' </summary>
    Private Sub AbbrechenButton_Click(sender As Object, e As EventArgs) Handles AbbrechenButton.Click
        Cursor.Current = Cursors.WaitCursor
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' One handler for all value controls of both modes. Nothing happens while _changeIntern is
    ''' True.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles _
        ZeitBewegung_TechnischerWert.ValueChanged, GeschwindkeitStartBewegung_TechnischerWert.ValueChanged,
        GeschwindigkeitMaxBewegung_TechnischerWert.ValueChanged, GeschwindigkeitEndeBewegung_TechnischerWert.ValueChanged,
        BeschleunigungBewegungAbsolut_TechnischerWert.ValueChanged, BeschleunigungBewegungUeberZeit_TechnischerWert.ValueChanged,
        BremsenBewegungAbsolut_TechnischerWert.ValueChanged, BremsenBewegungUeberZeit_TechnischerWert.ValueChanged,
        RuckStartProzentual_TechnischerWert.ValueChanged, RuckStartAbsolut_TechnischerWert.ValueChanged,
        RuckEndeProzentual_TechnischerWert.ValueChanged, RuckEndeAbsolut_TechnischerWert.ValueChanged,
        KonstanteGeschwindigkeitBewegung_TechnischerWert.ValueChanged, SegmentZeit_TechnischerWert.ValueChanged,
        SegmentWeg_TechnischerWert.ValueChanged, SegmentStartGeschwindigkeit_TechnischerWert.ValueChanged,
        SegmentEndGeschwindigkeit_TechnischerWert.ValueChanged, SegmentBeschlMax_TechnischerWert.ValueChanged,
        SegmentRuckProzentual_TechnischerWert.ValueChanged, SegmentRuckAbsolut_TechnischerWert.ValueChanged

        If Not _changeIntern Then
            Cursor.Current = Cursors.WaitCursor
            Dim technischerWert = TryCast(sender, NORROVIO.UI.Controls.TechnischerWert)
            ' Only the four acceleration and braking controls trigger synchronisation. It runs
            ' before CheckStatus, so the check sees the synchronised values. If the sender is not
            ' a TechnischerWert, TryCast yields Nothing, Contains is False, and only CheckStatus
            ' runs.
            If {BeschleunigungBewegungAbsolut_TechnischerWert, BremsenBewegungAbsolut_TechnischerWert,
                BeschleunigungBewegungUeberZeit_TechnischerWert, BremsenBewegungUeberZeit_TechnischerWert}.Contains(technischerWert) Then
                SynchronisiereBewegungBeschleunigung()
            End If
            CheckStatus()
        End If
    End Sub

    ''' <summary>
    ''' A unit change only rescales the chart; unlike a value change, it runs no status check.
    ''' </summary>
    Private Sub TechnischeWerte_EinheitChanged(sender As Object, e As EventArgs) Handles _
        WegBewegung_TechnischerWert.EinheitChanged, SegmentZeit_TechnischerWert.EinheitChanged,
        SegmentWeg_TechnischerWert.EinheitChanged, SegmentBeschlMax_TechnischerWert.EinheitChanged

        If Not _changeIntern Then
            Cursor.Current = Cursors.WaitCursor
            RescaleXyChart()
        End If
    End Sub

    ''' <summary>
    ''' Fills the event args that additional-data rows ask for: vehicle mass from the drive entity
    ''' and a speed picked from the sender type, Zeitpunkt and Phase. Example: a movement row asking
    ''' for Zeitpunkt.Ende of phase 3 gets the end speed of the movement.
    ''' </summary>
    Public Sub ZentripetalkraftDatenVervollstaendigen(sender As Object, e As NORROVIO.UI.Controls.ZentripetalkraftDatenEventArgs)
        ' The speed cannot be picked without a Zeitpunkt, so a missing one is rejected before
        ' anything is written to e.
        If Not e.Zeitpunkt.HasValue Then
            Throw New InvalidOperationException("Ein Zeitpunkt muss für die Zentripetalkraft angegeben werden.")
        End If
        ' DirectCast throws an InvalidCastException if the drive entity passed to the constructor
        ' is not a Fahrantrieb.
        e.MasseFahrzeug = DirectCast(_driveControlEntity, DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).m_F

        ' For a segment there are only two speeds: Start reads the start control and Ende reads
        ' the end control.
        If TypeOf sender Is SegmentZusatzDatenRow Then
            Select Case e.Zeitpunkt.Value
                Case Zeitpunkt.Start
                    e.Geschwindigkeit = SegmentStartGeschwindigkeit_TechnischerWert.KalkWert
                Case Zeitpunkt.Ende
                    e.Geschwindigkeit = SegmentEndGeschwindigkeit_TechnischerWert.KalkWert
                Case Else
                    Throw New NVT.UnhandledEnumValueException(e.Zeitpunkt.Value)
            End Select
        ElseIf TypeOf sender Is BewegungZusatzDatenRow Then
            ' A movement has four phases. Start speeds: phase 1 uses the start speed, phases 2 and
            ' 3 use the maximum, and phase 4 uses the end speed. End speeds: phases 1 and 2 reach
            ' the maximum, and phases 3 and 4 reach the end speed. Any other phase number throws
            ' NotImplementedException.
            Select Case e.Zeitpunkt
                Case Zeitpunkt.Start
                    Select Case e.Phase
                        Case 1
                            e.Geschwindigkeit = GeschwindkeitStartBewegung_TechnischerWert.KalkWert
                        Case 2
                            e.Geschwindigkeit = GeschwindigkeitMaxBewegung_TechnischerWert.KalkWert
                        Case 3
                            e.Geschwindigkeit = GeschwindigkeitMaxBewegung_TechnischerWert.KalkWert
                        Case 4
                            e.Geschwindigkeit = GeschwindigkeitEndeBewegung_TechnischerWert.KalkWert
                        Case Else
                            Throw New NotImplementedException(String.Format("Der Wert {0} für {1} ist nicht konfiguriert!", e.Phase, "Phase"))
                    End Select
                Case Zeitpunkt.Ende
                    Select Case e.Phase
                        Case 1
                            e.Geschwindigkeit = GeschwindigkeitMaxBewegung_TechnischerWert.KalkWert
                        Case 2
                            e.Geschwindigkeit = GeschwindigkeitMaxBewegung_TechnischerWert.KalkWert
                        Case 3
                            e.Geschwindigkeit = GeschwindigkeitEndeBewegung_TechnischerWert.KalkWert
                        Case 4
                            e.Geschwindigkeit = GeschwindigkeitEndeBewegung_TechnischerWert.KalkWert
                        Case Else
                            Throw New NotImplementedException(String.Format("Der Wert {0} für {1} ist nicht konfiguriert!", e.Phase, "Phase"))
                    End Select
                Case Else
                    Throw New NVT.UnhandledEnumValueException(e.Zeitpunkt.Value)
            End Select
        Else
            ' Only the two row types are served; any other sender throws.
            Throw New NotSupportedException(String.Format("'ZentripetalkraftDatenVervollstaendigen' wird nur für die Typen {0} und {1} unterstützt.",
                                                          "SegmentZusatzDatenRow", "BewegungZusatzDatenRow"))
        End If
    End Sub

    Private Sub ProfiltypSegmentDropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles ProfiltypSegmentDropDown.SelectedValueChanged
        Cursor.Current = Cursors.WaitCursor
        ' The chosen profile type is cached in _segProfileType before the image and checkboxes are
        ' updated. The checkbox handlers below read this field to force or limit their states.
        _segProfileType = ProfiltypSegmentDropDown.GetSelectedValue(Of Profiltyp)().Value.Typ
        SetSegmentImage()
        SetCheckBoxenSegment()
    End Sub

    ''' <summary>
    ''' A Pause profile forces the time checkbox on. If it was unchecked, setting the state raises
    ''' this event again, so the rest of the handler runs twice. A Vaj profile skips the input-count
    ''' limit entirely.
    ''' </summary>
    Private Sub SegmentZeitCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SegmentZeitCheckBox.CheckStateChanged
        If _segProfileType = ZeitintervallProfiltyp.Pause Then
            SegmentZeitCheckBox.CheckState = CheckState.Checked
        ElseIf _segProfileType <> ZeitintervallProfiltyp.Vaj Then
            SetSegmentZeitWegGeschwindigkeitAktiv()
            ' For any other profile, checking time while CheckSegLinearInputDataCount reports 3
            ' undoes the check and stops. The unchecking raises this handler again, which makes
            ' the time value read-only and checks the status.
            If SegmentZeitCheckBox.CheckState = CheckState.Checked AndAlso CheckSegLinearInputDataCount() = 3 Then
                SegmentZeitCheckBox.CheckState = CheckState.Unchecked
                Exit Sub
            End If
        End If
        If SegmentZeitCheckBox.CheckState = CheckState.Checked Then
            SegmentZeit_TechnischerWert.ReadOnly = False
        Else
            SegmentZeit_TechnischerWert.ReadOnly = True
        End If
        CheckSegmentStatus()
    End Sub

    ''' <summary>
    ''' A Pause profile forces distance off. Unlike the time box, the input-count limit applies here
    ''' to every profile.
    ''' </summary>
    Private Sub SegmentWegCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SegmentWegCheckBox.CheckStateChanged
        If _segProfileType = ZeitintervallProfiltyp.Pause Then
            SegmentWegCheckBox.CheckState = CheckState.Unchecked
        Else
            SetSegmentZeitWegGeschwindigkeitAktiv()
        End If
        If SegmentWegCheckBox.CheckState = CheckState.Checked AndAlso CheckSegLinearInputDataCount() = 3 Then
            SegmentWegCheckBox.CheckState = CheckState.Unchecked
            Exit Sub
        End If
        If SegmentWegCheckBox.CheckState = CheckState.Checked Then
            SegmentWeg_TechnischerWert.ReadOnly = False
        Else
            SegmentWeg_TechnischerWert.ReadOnly = True
        End If
        CheckSegmentStatus()
    End Sub

    ''' <summary>
    ''' Copies the previous segment's end speed into the start speed. The unit in use is saved first
    ''' and reassigned after the refresh, so the control ends with the unit it had before.
    ''' </summary>
    Private Sub SegmentStartGeschwindkeitHolenButton_Click(sender As Object, e As EventArgs) Handles SegmentStartGeschwindkeitHolenButton.Click
        Cursor.Current = Cursors.WaitCursor
        Dim aktuelleEinheit As DriveControl.Entities.Einheit = SegmentStartGeschwindigkeit_TechnischerWert.Einheit
        SegmentStartGeschwindigkeit_TechnischerWert.KalkWert = LastEndGeschwindigkeit
        SegmentStartGeschwindigkeit_TechnischerWert.Refresh()
        SegmentStartGeschwindigkeit_TechnischerWert.Einheit = aktuelleEinheit
    End Sub

    Private Sub SegmentGeschwindigkeitCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SegmentGeschwindigkeitCheckBox.CheckStateChanged
        CheckBoxSegGeschwChanged()
    End Sub

    ''' <summary>
    ''' Start and end speed share one unit. The guard skips the mirroring while _changeIntern is
    ''' True; otherwise the end handler below assigns the same unit back to start.
    ''' </summary>
    Private Sub SegmentStartGeschwindigkeit_TechnischerWert_EinheitChanged(sender As Object, e As EventArgs) Handles SegmentStartGeschwindigkeit_TechnischerWert.EinheitChanged
        If Not _changeIntern Then
            Cursor.Current = Cursors.WaitCursor
            SegmentEndGeschwindigkeit_TechnischerWert.Einheit = SegmentStartGeschwindigkeit_TechnischerWert.Einheit
            ReScaleSegmentXyChart()
        End If
    End Sub

    Private Sub SegmentEndGeschwindigkeit_TechnischerWert_EinheitChanged(sender As Object, e As EventArgs) Handles SegmentEndGeschwindigkeit_TechnischerWert.EinheitChanged
        If Not _changeIntern Then
            Cursor.Current = Cursors.WaitCursor
            SegmentStartGeschwindigkeit_TechnischerWert.Einheit = SegmentEndGeschwindigkeit_TechnischerWert.Einheit
            ReScaleSegmentXyChart()
        End If
    End Sub

    ''' <summary>
    ''' A Vaj profile always needs a maximum acceleration, so the checkbox is forced on before
    ''' editability is set.
    ''' </summary>
    Private Sub SegmentBeschleunigungCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SegmentBeschleunigungCheckBox.CheckStateChanged
        If _segProfileType = ZeitintervallProfiltyp.Vaj Then
            SegmentBeschleunigungCheckBox.CheckState = CheckState.Checked
        End If
        If SegmentBeschleunigungCheckBox.CheckState = CheckState.Checked Then
            SegmentBeschlMax_TechnischerWert.ReadOnly = False
        Else
            SegmentBeschlMax_TechnischerWert.ReadOnly = True
        End If
        CheckSegmentStatus()
    End Sub

    ''' <summary>
    ''' The absolute and maximum jerk controls share one unit. Unlike the speed pair, this pair has
    ''' no _changeIntern guard.
    ''' </summary>
    Private Sub SegmentRuckAbsolut_TechnischerWert_EinheitChanged(sender As Object, e As EventArgs) Handles SegmentRuckAbsolut_TechnischerWert.EinheitChanged
        Cursor.Current = Cursors.WaitCursor
        SegmentRuckMax_TechnischerWert.Einheit = SegmentRuckAbsolut_TechnischerWert.Einheit
        ReScaleSegmentXyChart()
    End Sub

    Private Sub SegmentRuckMax_TechnischerWert_EinheitChanged(sender As Object, e As EventArgs) Handles SegmentRuckMax_TechnischerWert.EinheitChanged
        Cursor.Current = Cursors.WaitCursor
        SegmentRuckAbsolut_TechnischerWert.Einheit = SegmentRuckMax_TechnischerWert.Einheit
        ReScaleSegmentXyChart()
    End Sub

    Private Sub SegmentRuckCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SegmentRuckCheckBox.CheckStateChanged
        CheckBoxSegRuckChanged()
    End Sub

    ''' <summary>
    ''' The percentage and absolute jerk radios exclude each other. Any change to this radio makes
    ''' the percentage value editable and the absolute value read-only. When it becomes checked, the
    ''' absolute radio is cleared inside a BooleanTempValue scope over _changeIntern.
    ''' </summary>
    Private Sub SegmentRuckProzentualRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles SegmentRuckProzentual_TechnischerWert.CheckedChanged
        If Not _changeIntern Then
            SegmentRuckProzentual_TechnischerWert.ReadOnly = False
            SegmentRuckAbsolut_TechnischerWert.ReadOnly = True
            If SegmentRuckProzentual_TechnischerWert.RadioButtonChecked Then
                Using New NVT.BooleanTempValue(_changeIntern, Sub(c) _changeIntern = c, Nothing)
                    SegmentRuckAbsolut_TechnischerWert.RadioButtonChecked = False
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the handler above for the absolute jerk radio.
    ''' </summary>
    Private Sub SegmentRuckAbsolutRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles SegmentRuckAbsolut_TechnischerWert.CheckedChanged
        If Not _changeIntern Then
            SegmentRuckProzentual_TechnischerWert.ReadOnly = True
            SegmentRuckAbsolut_TechnischerWert.ReadOnly = False
            If SegmentRuckAbsolut_TechnischerWert.RadioButtonChecked Then
                Using New NVT.BooleanTempValue(_changeIntern, Sub(c) _changeIntern = c, Nothing)
                    SegmentRuckProzentual_TechnischerWert.RadioButtonChecked = False
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Bound to the acceleration-rule dropdown. Manuell re-enables the choice between absolute and
    ''' time-based acceleration and clears the rule on Bewegung. Rules 1_2 and 1_3 lock all four
    ''' acceleration and braking values and both radios, and store the rule on Bewegung. Any other
    ''' rule throws. Bewegung must be set before this runs.
    ''' </summary>
    Private Sub ProfiltypBewegungDropDown_SelectedValueChanged(sender As Object, e As EventArgs) Handles BeschleunigungsregelBewegungDropDown.SelectedValueChanged
        Cursor.Current = Cursors.WaitCursor
        _bewBeschlRegel = GetBewegungsBeschleunigungsregel()
        SetBewegungImage()
        SetCheckBoxenBewegung()
        Select Case _bewBeschlRegel
            Case Beschleunigungsregel.Manuell
                BeschleunigungBewegungAbsolutRadioButton.Enabled = True
                BeschleunigungBewegungUeberZeitRadioButton.Enabled = True
                Bewegung.MitBeschlRegel = False
                SetBewegungBeschleunigungControlsEnabled()
            Case Beschleunigungsregel.Regel_1_2, Beschleunigungsregel.Regel_1_3
                BeschleunigungBewegungAbsolut_TechnischerWert.ReadOnly = True
                BeschleunigungBewegungUeberZeit_TechnischerWert.ReadOnly = True
                BremsenBewegungAbsolut_TechnischerWert.ReadOnly = True
                BremsenBewegungUeberZeit_TechnischerWert.ReadOnly = True
                BeschleunigungBewegungAbsolutRadioButton.Enabled = False
                BeschleunigungBewegungUeberZeitRadioButton.Enabled = False
                Bewegung.MitBeschlRegel = True
                Bewegung.BeschlRegel = _bewBeschlRegel
            Case Else
                Throw New NVT.UnhandledEnumValueException(_bewBeschlRegel)
        End Select
        CheckBewegungStatus()
    End Sub

    Private Sub ZeitBewegungCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ZeitBewegungCheckBox.CheckStateChanged
        ' The input-count limit for the movement time applies only to a Linear movement profile;
        ' other profiles just toggle editability.
        If Bewegung.ProfileType = ZeitintervallProfiltyp.Linear Then
            SetBewegungZeitWegGeschdinwigkeitAktiv()
            If ZeitBewegungCheckBox.CheckState = CheckState.Checked AndAlso CheckBewLinearInputDataCount() = 3 Then
                ZeitBewegungCheckBox.CheckState = CheckState.Unchecked
                Exit Sub
            End If
        End If
        If ZeitBewegungCheckBox.CheckState = CheckState.Checked Then
            ZeitBewegung_TechnischerWert.ReadOnly = False
        Else
            ZeitBewegung_TechnischerWert.ReadOnly = True
        End If
        CheckBewegungStatus()
    End Sub

    Private Sub WegBewegungCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles WegBewegungCheckBox.CheckStateChanged
        ' Unlike the time box, the distance box applies the input-count limit whatever the
        ' profile. Checking it while CheckBewLinearInputDataCount reports 3 undoes the check and
        ' stops.
        SetBewegungZeitWegGeschdinwigkeitAktiv()
        If WegBewegungCheckBox.CheckState = CheckState.Checked AndAlso CheckBewLinearInputDataCount() = 3 Then
            WegBewegungCheckBox.CheckState = CheckState.Unchecked
            Exit Sub
        End If
        If WegBewegungCheckBox.CheckState = CheckState.Checked Then
            WegBewegung_TechnischerWert.ReadOnly = False
        Else
            WegBewegung_TechnischerWert.ReadOnly = True
        End If
        CheckBewegungStatus()
    End Sub

    ''' <summary>
    ''' Runs the status check first, then SetMaxWegRichtung, for distance values the user enters.
    ''' </summary>
    Private Sub WegBewegung_TechnischerWert_ValueChanged(sender As Object, e As EventArgs) Handles WegBewegung_TechnischerWert.ValueChanged
        If Not _changeIntern Then
            Cursor.Current = Cursors.WaitCursor
            CheckBewegungStatus()
            SetMaxWegRichtung()
        End If
    End Sub

    Private Sub BewegungStartGeschwindigkeitHolenButton_Click(sender As Object, e As EventArgs) Handles BewegungStartGeschwindigkeitHolenButton.Click
        Cursor.Current = Cursors.WaitCursor
        Dim aktuelleEinheit As DriveControl.Entities.Einheit = GeschwindkeitStartBewegung_TechnischerWert.Einheit
        GeschwindkeitStartBewegung_TechnischerWert.KalkWert = LastEndGeschwindigkeit
        GeschwindkeitStartBewegung_TechnischerWert.Refresh()
        GeschwindkeitStartBewegung_TechnischerWert.Einheit = aktuelleEinheit
    End Sub

    ''' <summary>
    ''' nurLesen stays False, so the start and end speeds are read-only exactly when the
    ''' constructor's bewegungStartEndeReadOnly flag is set. That holds in both branches. Only the
    ''' maximum speed's editability follows the checkbox, and the fetch button ends enabled unless
    ''' the count limit cut the handler short.
    ''' </summary>
    Private Sub GeschwindigkeitBewegungCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles GeschwindigkeitBewegungCheckBox.CheckStateChanged
        Dim nurLesen As Boolean = False
        SetBewegungZeitWegGeschdinwigkeitAktiv()
        If GeschwindigkeitBewegungCheckBox.CheckState = CheckState.Checked AndAlso CheckBewLinearInputDataCount() = 3 Then
            GeschwindigkeitBewegungCheckBox.CheckState = CheckState.Unchecked
            Exit Sub
        End If
        BewegungStartGeschwindigkeitHolenButton.Enabled = False
        GeschwindigkeitMaxBewegung_TechnischerWert.ReadOnly = True
        If GeschwindigkeitBewegungCheckBox.CheckState = CheckState.Checked Then
            GeschwindkeitStartBewegung_TechnischerWert.ReadOnly = nurLesen Or _bewegungStartEndeReadOnly
            BewegungStartGeschwindigkeitHolenButton.Enabled = True
            GeschwindigkeitMaxBewegung_TechnischerWert.ReadOnly = False
            GeschwindigkeitEndeBewegung_TechnischerWert.ReadOnly = nurLesen Or _bewegungStartEndeReadOnly
        Else
            GeschwindkeitStartBewegung_TechnischerWert.ReadOnly = nurLesen Or _bewegungStartEndeReadOnly
            BewegungStartGeschwindigkeitHolenButton.Enabled = True
            GeschwindigkeitEndeBewegung_TechnischerWert.ReadOnly = nurLesen Or _bewegungStartEndeReadOnly
        End If
        CheckBewegungStatus()
    End Sub

    ''' <summary>
    ''' The start, maximum and end speeds of a movement share one unit, taken here from the start
    ''' control, and the chart is rescaled. There is no _changeIntern guard.
    ''' </summary>
    Private Sub GeschwindkeitStartBewegung_TechnischerWert_EinheitChanged(sender As Object, e As EventArgs) Handles GeschwindkeitStartBewegung_TechnischerWert.EinheitChanged
        Cursor.Current = Cursors.WaitCursor
        GeschwindigkeitMaxBewegung_TechnischerWert.Einheit = GeschwindkeitStartBewegung_TechnischerWert.Einheit
        GeschwindigkeitEndeBewegung_TechnischerWert.Einheit = GeschwindkeitStartBewegung_TechnischerWert.Einheit
        ReScaleBewegungXyChart()
    End Sub
End Class
End Namespace
