Imports System.ComponentModel
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Verbindungselemente
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Rechner
Imports PELNOVAN.Tools

Namespace UI.Verbindungselemente.Controls
Partial Public Class Riemenstufe
    Inherits NorrovioControl

    Private _einbauOrt As VerbindungselementEinbauOrt
    Private ReadOnly _isInDesignMode As Boolean
    Private _ChangeIntern As Boolean
    Private _MassenTraegheitGesamtsystemJM4 As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem
    Private _MassenTraegheitGesamtsystemJM3 As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem
    Private _Getriebe As DriveControl.Entities.Getriebe

#Region "Konstruktor"
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' DesignMode is not yet set inside the constructor, so the LicenseManager usage mode is
        ' checked as well.
        _isInDesignMode = DesignMode OrElse ComponentModel.LicenseManager.UsageMode = LicenseUsageMode.Designtime
    End Sub
#End Region

#Region "Steuerelement Ereignisse"

    Private Sub BerechneDM4Button_Click(sender As Object, e As EventArgs) _
        Handles BerechneDM4Button.Click
        Cursor.Current = Cursors.WaitCursor

        ' The DM4 button fills DM1, and the DM3 button fills DM2.
        BerechneDMitTeilungsRechner(DM1_TechnischerWert)
    End Sub

    Private Sub BerchneDM3Button_Click(sender As Object, e As EventArgs) _
        Handles BerchneDM3Button.Click
        Cursor.Current = Cursors.WaitCursor

        BerechneDMitTeilungsRechner(DM2_TechnischerWert)
    End Sub

    Private Sub BerechneJM4Button_Click(sender As Object, e As EventArgs) _
        Handles BerechneJM4Button.Click
        Cursor.Current = Cursors.WaitCursor
        Using r As New MassentraegheitsRechner(False, True)
            ' The calculator opens with the last accepted system, so earlier input can be edited
            ' again.
            r.GesamtSystem = MassenTraegheitGesamtsystemJM4
            If r.ShowDialog(Me) = DialogResult.OK Then
                ' The cursor set before the dialog does not outlast the modal message loop, so it
                ' is set again for the update.
                Cursor.Current = Cursors.WaitCursor
                MassenTraegheitGesamtsystemJM4 = r.GesamtSystem
                ' The JM4 calculator feeds JM1. On Cancel, both the stored system and JM1 stay
                ' unchanged.
                JM1 = MassenTraegheitGesamtsystemJM4.Entity.Traegheit
            End If
        End Using
    End Sub

    Private Sub BerechneJM3Button_Click(sender As Object, e As EventArgs) _
        Handles BerechneJM3Button.Click
        Cursor.Current = Cursors.WaitCursor
        Using r As New MassentraegheitsRechner(False, True)
            r.GesamtSystem = MassenTraegheitGesamtsystemJM3
            If r.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                MassenTraegheitGesamtsystemJM3 = r.GesamtSystem
                ' The JM3 calculator feeds JM2. Only OK replaces the stored system.
                JM2 = MassenTraegheitGesamtsystemJM3.Entity.Traegheit
            End If
        End Using
    End Sub

    Private Sub BerechneAButton_Click(sender As Object, e As EventArgs) _
        Handles BerechneAButton.Click
        Cursor.Current = Cursors.WaitCursor
        Using r As New KraftangriffspunktRechner(Me.Getriebe)

            If r.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            ' The point is written only when the dialog returns OK.
            Me.A_TechnischerWert.KalkWert = r.KraftAngriffsPunkt
        End Using
    End Sub

    Private Sub Eta_TechnischerWert_ValueChanged(sender As Object,
                                                 e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) _
        Handles Eta_TechnischerWert.ValueChanged

        ' Only values above 100 % are clamped. Writing 100 raises ValueChanged again, and that
        ' call stops here because 100 is not above 100.
        If Not EtaProzent > 100 Then Exit Sub

        EtaProzent = 100
    End Sub

    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs) _
        Handles Fv_TechnischerWert.CheckedChanged, FR_TechnischerWert.CheckedChanged
        Dim rb As TechnischerWertMitRadioButton = DirectCast(sender, TechnischerWertMitRadioButton)

        ' Only the newly checked button acts. The event raised by the button being unchecked is
        ' ignored, as are all events raised while ChangeIntern is set.
        If ChangeIntern OrElse Not rb.RadioButtonChecked Then
            Exit Sub
        End If

        ' While this scope is open, _ChangeIntern is true, so unchecking the other radio button
        ' re-enters this handler and returns at once. The Fv and FR value handlers are also muted
        ' for that time.
        Using New BooleanTempValue(
                  _ChangeIntern, (Sub(v) _ChangeIntern = v), Nothing)
            If rb Is Fv_TechnischerWert Then
                FR_TechnischerWert.RadioButtonChecked = False
            Else
                Fv_TechnischerWert.RadioButtonChecked = False
            End If
        End Using
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor

        SetStandardwerte()
    End Sub
#End Region

#Region "Eigenschaften"
    ''' <summary>
    ''' While true, the Fv/FR coupling and the radio exclusivity are suspended. Callers can set both
    ''' forces without one overwriting the other.
    ''' </summary>
    Public Property ChangeIntern() As Boolean
        Get
            Return _ChangeIntern
        End Get
        Set(value As Boolean)
            _ChangeIntern = value
        End Set
    End Property

    Public Property EinbauOrt As VerbindungselementEinbauOrt
        Get
            Return _einbauOrt
        End Get
        Set(value As VerbindungselementEinbauOrt)
            _einbauOrt = value
            ' The force application point and its calculator are shown only for the Stange
            ' mounting location. In every other case both are hidden but keep their value.
            Dim guiVisible As Boolean = VerbindungselementEinbauOrt.GetriebeLast = value
            A_TechnischerWert.Visible = guiVisible
            BerechneAButton.Visible = guiVisible
        End Set
    End Property

    ''' <summary>
    ''' Hole oder setze Teilkreisdurchmesser DM1 der Riemenstufe in m
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DM1 As Double
        Get
            Return DM1_TechnischerWert.KalkWert
        End Get
        Set(value As Double)
            DM1_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' Hole oder setze Teilkreisdurchmesser DM2 der Riemenstufe in m
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DM2 As Double
        Get
            Return DM2_TechnischerWert.KalkWert
        End Get
        Set(value As Double)
            DM2_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' Hole oder setze Massenträgheit JM1 der Riemenstufe
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property JM1 As Double
        Get
            Return JM1_TechnischerWert.KalkWert
        End Get
        Set(value As Double)
            JM1_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' Hole oder setze Massenträgheit JM2 der Riemenstufe
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property JM2 As Double
        Get
            Return JM2_TechnischerWert.KalkWert
        End Get
        Set(value As Double)
            JM2_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' Hole oder setze die Riemenfedersteifigkeit in N/m
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property C As Double
        Get
            Return C_TechnischerWert.KalkWert
        End Get
        Set(value As Double)
            C_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' Hole oder setze die Vorspannkraft in N
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FR As Double
        Get
            Return FR_TechnischerWert.KalkWert
        End Get
        Set(value As Double)
                FR_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' Hole oder setze die Riemenvorspannkraft in N
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Fv As Double
        Get
            Return Fv_TechnischerWert.KalkWert
        End Get
        Set(value As Double)
            Fv_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' FV Mode - Bei der Auswahl dieses Modus wird die Riemenvorspannkraft
    ''' angezeigt und kann bei einem Aufruf des SinDyn berechnet werden. Wenn dieser Modus nicht ausgewählt
    ''' ist, wird die Vorspannkraft angezeigt und auch mit dem SinDyn berechnet.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FVMode As Boolean
        Get
            Return Fv_TechnischerWert.RadioButtonChecked
        End Get
        Set(value As Boolean)
            ' Both buttons are set explicitly, so FVMode = False selects FR even when no
            ' CheckedChanged handler runs.
            Fv_TechnischerWert.RadioButtonChecked = value
            FR_TechnischerWert.RadioButtonChecked = Not value
        End Set
    End Property

    ''' <summary>
    ''' Hole oder setze den Trägheitsanteil des Motormoments TR in Nm
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TR As Double
        Get
            Return TR_TechnischerWert.KalkWert
        End Get
        Set(value As Double)
            TR_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' Hole oder setze den Wirkungsgrad der Riemenstufe eta in Prozent
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property EtaProzent As Double
        Get
            ' The field value is returned in percent, the unit the clamp and the defaults use.
            Return Einheiten.Einheitensystem.Instance _
                .Umrechnen(Eta_TechnischerWert.TechnischerWert,
                           Einheiten.Einheitensystem.Instance.WirkungsgradProzent,
                           Einheiten.Maß.Wirkungsgrad) _
                .Wert
        End Get
        Set(value As Double)
            ' Writes are ignored in the designer, so the unit system is never used there.
            If _isInDesignMode Then Return

            Dim tw = New Einheiten.TechnischerWert(value,
                                                   Einheiten.Einheitensystem.Instance.WirkungsgradProzent,
                                                   Einheiten.Maß.Wirkungsgrad)
            Eta_TechnischerWert.KalkWert = tw.ToKalkWert.Wert
        End Set
    End Property

    ''' <summary>
    ''' Hole oder setze den Verdrehspielwinkel S der Riemenstufe in arcmin
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property S As Double
        Get
            Return S_TechnischerWert.KalkWert
        End Get
        Set(value As Double)
            S_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' Hole oder setze den Kraftangriffspunkt A am Belastungselement in m
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property A As Double
        Get
            Return A_TechnischerWert.KalkWert
        End Get
        Set(value As Double)
            A_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' Hole oder setze die Massenträgheit für Motorseite aus dem Rechner in kgm²
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MassenTraegheitGesamtsystemJM4 As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem
        Get
            Return _MassenTraegheitGesamtsystemJM4
        End Get
        Set(value As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem)
            _MassenTraegheitGesamtsystemJM4 = value
        End Set
    End Property

    ''' <summary>
    ''' Hole oder setze die Massenträgheit für Lastseite aus dem Rechner in kgm²
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MassenTraegheitGesamtsystemJM3 As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem
        Get
            Return _MassenTraegheitGesamtsystemJM3
        End Get
        Set(value As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem)
            _MassenTraegheitGesamtsystemJM3 = value
        End Set
    End Property


    Public Property Getriebe As DriveControl.Entities.Getriebe
        Get
            Return _Getriebe
        End Get
        Set(value As DriveControl.Entities.Getriebe)
            _Getriebe = value
        End Set
    End Property
#End Region

#Region "Methoden"
    ''' <summary>
    ''' This runs on Load, so any DM1, DM2 or EtaProzent assigned before the control is loaded is
    ''' replaced. The diameters become 0.1 m (100 mm) and the efficiency 100 %.
    ''' </summary>
    Private Sub SetStandardwerte()
        DM1          = NORROVIO.Lib.Standardwerte.Dm1
        DM2          = NORROVIO.Lib.Standardwerte.Dm2
        EtaProzent = NORROVIO.Lib.Standardwerte.Eta
    End Sub

    ''' <summary>
    ''' Schaltet bei Radio-Button Gruppen die Sichtbarkeit der einzelnen Werte (u.U. ReadOnly)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RadioButtons_CheckStateChanged(sender As Object, e As EventArgs) Handles Fv_TechnischerWert.CheckedChanged, FR_TechnischerWert.CheckedChanged
        ' Both radio buttons raise CheckedChanged on every switch. Only the checked one updates
        ' ReadOnly, so the editable field is always the one selected by FVMode.
        If Not DirectCast(sender, TechnischerWertMitRadioButton).RadioButtonChecked Then
            Return
        End If

        Fv_TechnischerWert.ReadOnly = Not FVMode
        FR_TechnischerWert.ReadOnly = FVMode
    End Sub

    ''' <summary>
    ''' Setzt den Wert der anderen Vorspannkraft, passiv berechnet (readonly), aktiv berechnet wenn ReadOnly False
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FR_TechnischerWert_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) Handles FR_TechnischerWert.ValueChanged
        If ChangeIntern Then Return
        If FVMode Then Return
        ' Inverse of the Fv handler, e.g. FR = 1000 N gives Fv = 500 N. It runs only outside FV
        ' mode, so only the editable field drives the read-only one.
        Fv_TechnischerWert.KalkWert = FR_TechnischerWert.KalkWert / 2
    End Sub

    ''' <summary>
    ''' Setzt den Wert der anderen Vorspannkraft, passiv berechnet (readonly), aktiv berechnet wenn ReadOnly False
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Fv_TechnischerWert_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) Handles Fv_TechnischerWert.ValueChanged
        If ChangeIntern Then Return
        If Not FVMode Then Return

        ' FR is kept at twice Fv, e.g. Fv = 500 N gives FR = 1000 N. Writing FR fires its
        ' ValueChanged, which returns because FVMode is set, so the two handlers do not loop.
        FR_TechnischerWert.KalkWert = Fv_TechnischerWert.KalkWert * 2
    End Sub

    Private Sub BerechneDMitTeilungsRechner(durchmesser As NORROVIO.UI.Controls.TechnischerWert)
        Using r As New TeilungsRechner
            ' The target field is written only on OK, and Cancel leaves it as it was.
            If r.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                durchmesser.KalkWert = r.DurchmesserTechnischerWert.KalkWert
                Return
            End If
        End Using
    End Sub
#End Region
End Class
End Namespace
