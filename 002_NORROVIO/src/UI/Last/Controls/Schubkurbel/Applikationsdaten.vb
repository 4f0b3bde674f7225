' Edits the application data of a Schubkurbel load: each parameter lives in its own
' TechnischerWert input, and read-only properties expose those values to the rest of the program.
' User edits pass through the ValueChanged handlers. When the SK or SS checkbox is ticked, these
' handlers re-derive that centre-of-gravity value from LK or LS, then raise this control's
' ValueChanged; the _changeIntern flag silences this path while SetDefaults writes values. GetLast
' and SetLast convert the inputs, including the mass-inertia systems kept from the calculator
' dialogs, to and from the V5 serialization object. FillDriveControlEntityInstance copies
' calculation values into a DriveControl Schubkurbel entity. LetzteKalkulation supplies the
' gearbox to the force-point calculator and selects the screen tip image shown for A.
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.Extensions

Namespace UI.Last.Controls.Schubkurbel
''' <summary>
''' Makes ValueChanged the event the Windows Forms designer wires up by default for this control.
''' </summary>
<System.ComponentModel.DefaultEvent("ValueChanged")>
Public Class Applikationsdaten
    Inherits Common.NorrovioControl
    Implements ILastSteuerelement, IDruckSteuerelement, NORROVIO.UI.Controls.IContainerInformation, ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel)
    Implements IKraftangriffspunktSupport

    ''' <summary>
    ''' Shared label width applied to every input in the constructor so the label columns line up.
    ''' </summary>
    Const LabelWidth As Integer = 25

    ''' <summary>
    ''' While True, the value-changed handlers return early. This lets SetDefaults write several
    ''' inputs without raising ValueChanged or re-deriving SK and SS midway.
    ''' </summary>
    Private _changeIntern As Boolean
    ''' <summary>
    ''' Mass-inertia system last accepted from the calculator opened by the MK or JK button. It is
    ''' handed back to the dialog on the next opening and serialized by GetLast. It is Nothing until
    ''' that dialog returns OK or SetLast runs.
    ''' </summary>
    Private _massenTraegheitGesamtsystemMKJK As Gesamtsystem
    ''' <summary>
    ''' Same as the MK/JK system, but for the MS and JS buttons.
    ''' </summary>
    Private _massenTraegheitGesamtsystemMSJS As Gesamtsystem
    ''' <summary>
    ''' Backing field for LetzteKalkulation. The Schubkurbel logic reads its Regelstrecke gearbox
    ''' through null-conditional access, so it may stay Nothing.
    ''' </summary>
    Private _letzteKalkulation As UI.Manager.RegelstreckeKalkuliertEventArgs

    ''' <summary>
    ''' Sets up the designer controls first, because the lazy mapping and the label widths both
    ''' refer to them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

        ' MiTextBox has the same label width as the TechnischerWert inputs, so the friction row
        ' aligns with the others.
        MiTextBox.LabelWidth = LabelWidth
        A_TechnischerWert.LabelWidth = LabelWidth
        LK_TechnischerWert.LabelWidth = LabelWidth
        MK_TechnischerWert.LabelWidth = LabelWidth
        JK_TechnischerWert.LabelWidth = LabelWidth
        SK_TechnischerWert.LabelWidth = LabelWidth
        LS_TechnischerWert.LabelWidth = LabelWidth
        MS_TechnischerWert.LabelWidth = LabelWidth
        JS_TechnischerWert.LabelWidth = LabelWidth
        SS_TechnischerWert.LabelWidth = LabelWidth
        Alpha_TechnischerWert.LabelWidth = LabelWidth
        X_TechnischerWert.LabelWidth = LabelWidth
        Eta_TechnischerWert.LabelWidth = LabelWidth
        Torsionssteifigkeit_TechnischerWert.LabelWidth = LabelWidth

    End Sub

    ''' <summary>
    ''' Each of these properties is hidden from the property grid and returns the TechnischerWert
    ''' currently held by its input, with unit and value.
    ''' </summary>
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property LK As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return LK_TechnischerWert.TechnischerWert
        End Get
    End Property
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property MK As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return MK_TechnischerWert.TechnischerWert
        End Get
    End Property
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property JK As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return JK_TechnischerWert.TechnischerWert
        End Get
    End Property
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property SK As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return SK_TechnischerWert.TechnischerWert
        End Get
    End Property
    ''' <summary>
    ''' True when the SK checkbox is ticked. In that state SK is read-only and derived as half of
    ''' LK.
    ''' </summary>
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property SKAktiv As Boolean
        Get
            Return SK_TechnischerWert.Checked
        End Get
    End Property
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property LS As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return LS_TechnischerWert.TechnischerWert
        End Get
    End Property
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property MS As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return MS_TechnischerWert.TechnischerWert
        End Get
    End Property
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property JS As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return JS_TechnischerWert.TechnischerWert
        End Get
    End Property
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property SS As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return SS_TechnischerWert.TechnischerWert
        End Get
    End Property
    ''' <summary>
    ''' True when the SS checkbox is ticked. In that state SS is read-only and derived as half of
    ''' LS.
    ''' </summary>
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property SSAktiv As Boolean
        Get
            Return SS_TechnischerWert.Checked
        End Get
    End Property

    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property Alpha As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return Alpha_TechnischerWert.TechnischerWert
        End Get
    End Property
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property X As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return X_TechnischerWert.TechnischerWert
        End Get
    End Property

    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property Eta As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return Eta_TechnischerWert.TechnischerWert
        End Get
    End Property
    ''' <summary>
    ''' MiTextBox holds a plain number. It is wrapped in a new TechnischerWert with Maß.Undefiniert,
    ''' so this value carries no unit and callers read it through Wert rather than GetKalkWert.
    ''' </summary>
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property Mi As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return New NORROVIO.DriveControl.Einheiten.TechnischerWert(MiTextBox.Wert, Nothing, NORROVIO.DriveControl.Einheiten.Maß.Undefiniert)
        End Get
    End Property
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property Torsionssteifigkeit As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return Torsionssteifigkeit_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' Both the MK and JK buttons open the same calculator. Accepting it overwrites both MK and JK
    ''' from a single Gesamtsystem, so the two values always come from one calculation.
    ''' </summary>
    Private Sub BerechneMtRechnerK_Click(sender As System.Object, e As System.EventArgs) Handles BerechneMKButton.Click, BerechneJKButton.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Using dialog = New UI.Rechner.MassentraegheitsRechner(False, True)
            ' Passing the previous system reopens the dialog with the user's earlier input. On
            ' first use this is Nothing.
            dialog.GesamtSystem = _massenTraegheitGesamtsystemMKJK
            If dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                ' The wait cursor is set again after the modal dialog returns, while the results
                ' are written back.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                _massenTraegheitGesamtsystemMKJK = dialog.GesamtSystem
                MK_TechnischerWert.KalkWert = _massenTraegheitGesamtsystemMKJK.Entity.Masse
                JK_TechnischerWert.KalkWert = _massenTraegheitGesamtsystemMKJK.Entity.Traegheit
                ' The new values are written as KalkWert, in the calculation unit, and then a
                ' single ValueChanged is raised for the pair.
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Mirror of the MK/JK handler for the MS and JS buttons. It uses its own stored system, so the
    ''' two calculators keep separate state.
    ''' </summary>
    Private Sub BerechneMtRechnerS_Click(sender As System.Object, e As System.EventArgs) Handles BerechneMSButton.Click, BerechneJSButton.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Using dialog = New UI.Rechner.MassentraegheitsRechner(False, True)
            dialog.GesamtSystem = _massenTraegheitGesamtsystemMSJS
            If dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                _massenTraegheitGesamtsystemMSJS = dialog.GesamtSystem
                MS_TechnischerWert.KalkWert = _massenTraegheitGesamtsystemMSJS.Entity.Masse
                JS_TechnischerWert.KalkWert = _massenTraegheitGesamtsystemMSJS.Entity.Traegheit
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Opens the force-application-point calculator. The gearbox comes from the last calculation
    ''' and is Nothing if no calculation, Regelstrecke or gearbox is known. On OK, the result is
    ''' written into A as KalkWert.
    ''' </summary>
    Private Sub BerechneAButton_Click(sender As System.Object, e As EventArgs) Handles BerechneAButton.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Using dialog = New UI.Rechner.KraftangriffspunktRechner(LetzteKalkulation?.Regelstrecke?.Getriebe)
            If dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Me.A_TechnischerWert.KalkWert = dialog.KraftAngriffsPunkt
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Common handler for every input. When _changeIntern is not set, it forwards any edit as this
    ''' control's ValueChanged with empty arguments.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As System.EventArgs) Handles A_TechnischerWert.ValueChanged, LK_TechnischerWert.ValueChanged, MK_TechnischerWert.ValueChanged, JK_TechnischerWert.ValueChanged, _
                                                                                  SK_TechnischerWert.ValueChanged, LS_TechnischerWert.ValueChanged, MS_TechnischerWert.ValueChanged, JS_TechnischerWert.ValueChanged, _
                                                                                  SS_TechnischerWert.ValueChanged, Alpha_TechnischerWert.ValueChanged, X_TechnischerWert.ValueChanged, Eta_TechnischerWert.ValueChanged, _
                                                                                  MiTextBox.ValueChanged, Torsionssteifigkeit_TechnischerWert.ValueChanged
        If _changeIntern Then
            Return
        End If
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Runs when LK changes or the SK checkbox toggles, so SK follows LK whenever the box is
    ''' ticked. An LK edit also reaches the common handler above.
    ''' </summary>
    Private Sub LK_SK_TechnischeWerte_Changed(sender As Object, e As EventArgs) Handles LK_TechnischerWert.ValueChanged, SK_TechnischerWert.CheckedChanged
        If _changeIntern Then
            Return
        End If

        ' SetSkTechnischerWert may write SK. The wait cursor covers that work before ValueChanged
        ' is raised.
        Cursor.Current = Cursors.WaitCursor
        SetSkTechnischerWert()
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Same as the LK/SK handler, but for the LS/SS pair.
    ''' </summary>
    Private Sub LS_SS_TechnischeWerte_Changed(sender As Object, e As EventArgs) Handles LS_TechnischerWert.ValueChanged, SS_TechnischerWert.CheckedChanged
        If _changeIntern Then
            Return
        End If

        Cursor.Current = Cursors.WaitCursor
        SetSsTechnischerWert()
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Chooses which illustration the screen tip on A shows, depending on whether the gearbox has a
    ''' flange shaft. It is called from the LetzteKalkulation setter.
    ''' </summary>
    Private Sub SetScreenTips(hatFlanschWelle As Boolean)
        If hatFlanschWelle Then
            ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.Schubkurbel_Radialer_Lastangriffspunkt_Flanschgetriebe)
        Else
            ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.Schubkurbel_Radialer_Lastangriffspunkt)
        End If
    End Sub

    ''' <summary>
    ''' When SK is ticked, SK is locked and set to half of LK in calculation units. For example, an
    ''' LK KalkWert of 200 gives SK 100. When unticked, SK becomes editable again and keeps its last
    ''' value.
    ''' </summary>
    Private Sub SetSkTechnischerWert()
        If SK_TechnischerWert.Checked Then
            'SK auf half von LK setzen
            SK_TechnischerWert.ReadOnly = True
            SK_TechnischerWert.KalkWert = (LK_TechnischerWert.KalkWert / 2)
        Else
            SK_TechnischerWert.ReadOnly = False
        End If
        ' The checkbox screen tip text is set on every call, whatever the checked state.
        ScreenTipExtender.SetScreenTipTextCode(SK_TechnischerWert.CheckBox, "norrovio_KurbelMitteUeber")
    End Sub

    ''' <summary>
    ''' Same rule as SK: when ticked, SS is locked at half of LS. For example, an LS of 600 gives SS
    ''' 300. When unticked, SS becomes editable again.
    ''' </summary>
    Private Sub SetSsTechnischerWert()
        If SS_TechnischerWert.Checked Then
            'SS auf half von LS setzen
            SS_TechnischerWert.ReadOnly = True
            SS_TechnischerWert.KalkWert = (LS_TechnischerWert.KalkWert / 2)
        Else
            SS_TechnischerWert.ReadOnly = False
        End If
        ScreenTipExtender.SetScreenTipTextCode(SS_TechnischerWert.CheckBox, "norrovio_SSMitteUeber")
    End Sub

    ''' <summary>
    ''' Maps each Applikation result key to the input controls associated with that result.
    ''' Dictionary.Add throws on a repeated key, so every result name here must be distinct.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))
        Dim d As New Dictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))

        ' The maximum output torque is linked to length, mass and inertia of both crank and rod,
        ' plus the inclination Alpha.
        d.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"),
            {LK_TechnischerWert, MK_TechnischerWert, JK_TechnischerWert,
                LS_TechnischerWert, MS_TechnischerWert, JS_TechnischerWert, Alpha_TechnischerWert})
        ' Same inputs as the maximum output torque, except JK.
        d.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"),
            {LK_TechnischerWert, MK_TechnischerWert,
                LS_TechnischerWert, MS_TechnischerWert, JS_TechnischerWert, Alpha_TechnischerWert})

        ' The radial-force results are linked to lengths, masses and Alpha only, without the
        ' inertias.
        d.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxRadialkraft"),
            {LK_TechnischerWert, MK_TechnischerWert,
                LS_TechnischerWert, MS_TechnischerWert, Alpha_TechnischerWert})
        d.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittlereRadialkraft"),
            {LK_TechnischerWert, MK_TechnischerWert,
                LS_TechnischerWert, MS_TechnischerWert, Alpha_TechnischerWert})

        ' The axial force and both shaft-utilisation results are linked only to A.
        d.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittlereAxialkraft"),
            {A_TechnischerWert})

        d.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "DynWellenauslastung"),
            {A_TechnischerWert})
        d.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "StatWellenauslastung"),
            {A_TechnischerWert})
        Return d
    End Function

    ''' <summary>
    ''' The getter reports whether A is read-only. Setting True locks A and disables the A
    ''' calculator button; setting False unlocks A and enables the button.
    ''' </summary>
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public Property RadialerLastangriffspunktVerfuegbar As Boolean Implements IKraftangriffspunktSupport.RadialerLastangriffspunktVerfuegbar
        Get
            Return A_TechnischerWert.ReadOnly
        End Get
        Set(value As Boolean)
            A_TechnischerWert.ReadOnly = value
            BerechneAButton.Enabled = Not value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes A directly in calculation units. FillDriveControlEntityInstance uses this
    ''' to fill the entity's A.
    ''' </summary>
    <ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Browsable(False)>
    Public Property AKalkWert As Double Implements IKraftangriffspunktSupport.AKalkWert
        Get
            Return A_TechnischerWert.TechnischerWert.GetKalkWert()
        End Get
        Set(value As Double)
            A_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' Image on the A calculator button, exposed so the IKraftangriffspunktSupport caller can
    ''' replace it.
    ''' </summary>
    Public Property BildQuelle As Image Implements IKraftangriffspunktSupport.BildQuelle
        Get
            Return Me.BerechneAButton.Image
        End Get
        Set(value As Image)
            Me.BerechneAButton.Image = value
        End Set
    End Property

    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastControl.ValueChanged
    Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastControl.Getriebe

    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl.Umgebungsbedingungen

    Public Property Motor As DriveControl.Entities.Motor Implements ILastControl.Motor

    Public Property RegelstreckenGuid As Guid Implements ILastControl.RegelstreckenGuid

    Private _TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover)))
    ''' <summary>
    ''' Returns the Lazy itself, not its Value, so callers decide when the mapping is built.
    ''' </summary>
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))) Implements ILastControl.TechnischerWertKalkulationsErgebnisKeysMapping
        Get
            Return _TechnischerWertKalkulationsErgebnisKeysMapping
        End Get
    End Property

    ''' <summary>
    ''' Storing a calculation also refreshes the screen tip on A. It falls back to the non-flange
    ''' image when the calculation has no Regelstrecke or no gearbox.
    ''' </summary>
    Public Property LetzteKalkulation As UI.Manager.RegelstreckeKalkuliertEventArgs Implements ILastControl.LetzteKalkulation
        Get
            Return _letzteKalkulation
        End Get
        Set(ByVal Value As UI.Manager.RegelstreckeKalkuliertEventArgs)
            _letzteKalkulation = Value

            If _letzteKalkulation.Regelstrecke?.Getriebe Is Nothing Then
                SetScreenTips(False)
            Else
                SetScreenTips(_letzteKalkulation.Regelstrecke.Getriebe.HatFlanschWelle)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Identifies the serialized load type this control handles.
    ''' </summary>
    Public ReadOnly Property UnterstuetzerLastTyp As NORROVIO.Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return Serialization.LastTyp.Applikationsdaten
        End Get
    End Property

    ''' <summary>
    ''' Copies each input's KalkWert, the value in the calculation unit, onto the entity. Mi has no
    ''' unit, so it is copied through Wert.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As NORROVIO.DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel) Implements NORROVIO.UI.Last.Controls.ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).FillDriveControlEntityInstance
        driveControlEntityInstance.A = AKalkWert
        driveControlEntityInstance.lk = LK.GetKalkWert()
        driveControlEntityInstance.mk = MK.GetKalkWert()
        driveControlEntityInstance.Jk = JK.GetKalkWert()
        driveControlEntityInstance.Sk = SK.GetKalkWert
        driveControlEntityInstance.Ls = LS.GetKalkWert()
        driveControlEntityInstance.ms = MS.GetKalkWert()
        driveControlEntityInstance.Js = JS.GetKalkWert()
        driveControlEntityInstance.Ss = SS.GetKalkWert
        driveControlEntityInstance.Alpha = Alpha.GetKalkWert()
        driveControlEntityInstance.x = X.GetKalkWert()
        driveControlEntityInstance.Mi = Mi.Wert
        driveControlEntityInstance.Eta = Eta.GetKalkWert()
        driveControlEntityInstance.Torsionssteifigkeit = Torsionssteifigkeit.GetKalkWert()
    End Sub

    ''' <summary>
    ''' Writes standard values while _changeIntern is set, so no ValueChanged is raised. The
    ''' previous flag value is restored in Finally, so an exception or a nested call does not leave
    ''' the handlers silenced. A, MK, JK, MS, JS, Alpha and X get no defaults here.
    ''' </summary>
    Private Sub SetDefaults() Implements NORROVIO.UI.Controls.IContainerInformation.SetDefaults
        Dim oldChangeIntern = _changeIntern
        _changeIntern = True
        Try
            LK_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.LängeKurbel
            LS_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.LängeSchubstange
            ' The SK default written here is replaced by SetSkTechnischerWert two lines below,
            ' because the checkbox is then ticked. The handlers are silenced, so the derivation
            ' has to be called explicitly.
            SK_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.SchwerpunktKurbel
            SK_TechnischerWert.Checked = True
            SetSkTechnischerWert()
            ' As with SK, the standard SS is overwritten by half of LS once SS is ticked and
            ' SetSsTechnischerWert runs.
            SS_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.SchwerpunktSchubstange
            SS_TechnischerWert.Checked = True
            SetSsTechnischerWert()
            Eta_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Wirkungsgrad
            MiTextBox.Wert = NORROVIO.Lib.Standardwerte.MiSchubkurbel
            Torsionssteifigkeit_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Torsionssteifigkeit
        Finally
            _changeIntern = oldChangeIntern
        End Try
    End Sub

    ''' <summary>
    ''' Clears every TechnischerWert input, then reapplies the standard values. MiTextBox is not
    ''' cleared here but receives its default in SetDefaults.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        A_TechnischerWert.ResetValue()
        LK_TechnischerWert.ResetValue()
        MK_TechnischerWert.ResetValue()
        JK_TechnischerWert.ResetValue()
        SK_TechnischerWert.ResetValue()
        LS_TechnischerWert.ResetValue()
        MS_TechnischerWert.ResetValue()
        JS_TechnischerWert.ResetValue()
        SS_TechnischerWert.ResetValue()
        Alpha_TechnischerWert.ResetValue()
        X_TechnischerWert.ResetValue()
        Eta_TechnischerWert.ResetValue()
        Torsionssteifigkeit_TechnischerWert.ResetValue()
        SetDefaults()
    End Sub

    ''' <summary>
    ''' Builds the V5 serialization object. Each input keeps its full TechnischerWert. SK and SS
    ''' also keep their checkbox state, so SetLast can restore the derived mode.
    ''' </summary>
    Public Function GetLast() As NORROVIO.Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
        Dim l As New NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Schubkurbel.Applikation

        l.AxialerLastangriffspunkt = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(A_TechnischerWert.TechnischerWert)
        l.LängeKurbel = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.LK)
        l.MasseKurbel = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.MK)
        l.MassenträgheitKurbel = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.JK)
        l.SchwerpunktKurbel = New NORROVIO.Serialization.V5.Regelstrecke.TechnischerWertMitCheckstate(Me.SK, Me.SKAktiv)

        l.LängeSchubstange = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.LS)
        l.MasseSchubstange = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.MS)
        l.MassenträgheitSchubstange = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.JS)
        l.SchwerpunktSchubstange = New NORROVIO.Serialization.V5.Regelstrecke.TechnischerWertMitCheckstate(Me.SS, Me.SSAktiv)

        l.Neigung = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Alpha)
        l.Offset = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.X)
        l.Wirkungsgrad = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Eta)
        l.Torsionssteifigkeit = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Torsionssteifigkeit)
        ' Mi is stored as the friction value through its unit-less TechnischerWert.
        l.Reibung = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Mi)
        ' The ?. passes Nothing when no calculator system exists yet, for example before the
        ' dialog was ever accepted.
        l.MassentraegheitGesamtsystemMKJK = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystemMKJK?.Entity)
        l.MassentraegheitGesamtsystemMSJS = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystemMSJS?.Entity)
        Return l
    End Function

    ''' <summary>
    ''' The DirectCast throws InvalidCastException unless the object is a Schubkurbel Applikation,
    ''' the type GetLast produces.
    ''' </summary>
    Public Sub SetLast(lastEntity As NORROVIO.Serialization.V5.Regelstrecke.LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
        Dim l = DirectCast(lastEntity, NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Schubkurbel.Applikation)

        ' Each stored value is converted to the unit of its input control via MassID.
        A_TechnischerWert.TechnischerWert = l.AxialerLastangriffspunkt.ToDriveControl(A_TechnischerWert.MassID)
        ' LK is assigned before SK's checked state. If the CheckedChanged handler re-derives SK,
        ' it then halves the loaded crank length.
        LK_TechnischerWert.TechnischerWert = l.LängeKurbel.ToDriveControl(LK_TechnischerWert.MassID)
        MK_TechnischerWert.TechnischerWert = l.MasseKurbel.ToDriveControl(MK_TechnischerWert.MassID)
        JK_TechnischerWert.TechnischerWert = l.MassenträgheitKurbel.ToDriveControl(JK_TechnischerWert.MassID)
        SK_TechnischerWert.TechnischerWert = l.SchwerpunktKurbel.ToDriveControl(SK_TechnischerWert.MassID)
        SK_TechnischerWert.Checked = l.SchwerpunktKurbel.Checked

        ' LS is likewise loaded before SS's checked state is applied.
        LS_TechnischerWert.TechnischerWert = l.LängeSchubstange.ToDriveControl(LS_TechnischerWert.MassID)
        MS_TechnischerWert.TechnischerWert = l.MasseSchubstange.ToDriveControl(MS_TechnischerWert.MassID)
        JS_TechnischerWert.TechnischerWert = l.MassenträgheitSchubstange.ToDriveControl(JS_TechnischerWert.MassID)
        SS_TechnischerWert.TechnischerWert = l.SchwerpunktSchubstange.ToDriveControl(SS_TechnischerWert.MassID)
        SS_TechnischerWert.Checked = l.SchwerpunktSchubstange.Checked

        Alpha_TechnischerWert.TechnischerWert = l.Neigung.ToDriveControl(Alpha_TechnischerWert.MassID)
        X_TechnischerWert.TechnischerWert = l.Offset.ToDriveControl(X_TechnischerWert.MassID)
        Eta_TechnischerWert.TechnischerWert = l.Wirkungsgrad.ToDriveControl(Eta_TechnischerWert.MassID)
        Torsionssteifigkeit_TechnischerWert.TechnischerWert = l.Torsionssteifigkeit.ToDriveControl(Torsionssteifigkeit_TechnischerWert.MassID)

        ' Only the number of the stored friction value is used, since MiTextBox has no unit.
        MiTextBox.Wert = l.Reibung.Wert

        ' A Gesamtsystem is created even when the file holds no system, in which case the ?.
        ' yields Nothing. After SetLast, both fields are therefore set.
        _massenTraegheitGesamtsystemMKJK = New Gesamtsystem(l.MassentraegheitGesamtsystemMKJK?.InEntitaetLaden())
        _massenTraegheitGesamtsystemMSJS = New Gesamtsystem(l.MassentraegheitGesamtsystemMSJS?.InEntitaetLaden())
    End Sub

    ''' <summary>
    ''' This control is offered only for the Schubkurbel application.
    ''' </summary>
    ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            Return {NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Schubkurbel}
        End Get
    End Property

    ''' <summary>
    ''' Lists every value of the Lastfall enumeration, so the control applies to all load cases.
    ''' </summary>
    ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            Return Tools.GetEnumValues(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)()
        End Get
    End Property

    ''' <summary>
    ''' Builds one print row per parameter: a language code, a formula symbol with subscript markup,
    ''' the number formatted by ZahlenformatManager, and the unit text.
    ''' </summary>
    ReadOnly Property DruckObjekte As System.Collections.Generic.List(Of UI.Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim druckElemente As New List(Of NORROVIO.UI.Drucken.DruckElement)

            ' Values are converted to their display units before formatting, so the printout
            ' matches what the inputs show.
            Dim AAnzeigeWert = A_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim LKAnzeigeWert = LK_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim MKAnzeigeWert = MK_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim JKAnzeigeWert = JK_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim SKAnzeigeWert = SK_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim LSAnzeigeWert = LS_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim MSAnzeigeWert = MS_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim JSAnzeigeWert = JS_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim SSAnzeigeWert = SS_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim AlphaAnzeigeWert = Alpha_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim XAnzeigeWert = X_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim EtaAnzeigeWert = Eta_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim cAnzeigeWert = Torsionssteifigkeit_TechnischerWert.TechnischerWert.ToAnzeigeWert()

            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_lblALN_x2",
                                                                  "A",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(AAnzeigeWert.Wert),
                                                                  AAnzeigeWert.Einheit.Einheit))

            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_lblLKurbel",
                                                                  "l<sub>K</sub>",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(LKAnzeigeWert.Wert),
                                                                  LKAnzeigeWert.Einheit.Einheit))
            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_lblMKurbel",
                                                                  "m<sub>K</sub>",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(MKAnzeigeWert.Wert),
                                                                  MKAnzeigeWert.Einheit.Einheit))
            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_lblJKurbel",
                                                                  "J<sub>K</sub>",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(JKAnzeigeWert.Wert),
                                                                  JKAnzeigeWert.Einheit.Einheit))
            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_lblMSchwerPtKurbel",
                                                                  "S<sub>K</sub>",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(SKAnzeigeWert.Wert),
                                                                  SKAnzeigeWert.Einheit.Einheit))
            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_lblLSchubstange",
                                                                  "L<sub>S</sub>",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(LSAnzeigeWert.Wert),
                                                                  LSAnzeigeWert.Einheit.Einheit))
            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_lblMSchubstange",
                                                                  "m<sub>S</sub>",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(MSAnzeigeWert.Wert),
                                                                  MSAnzeigeWert.Einheit.Einheit))
            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_lblJSchubstange",
                                                                  "J<sub>S</sub>",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(JSAnzeigeWert.Wert),
                                                                  JSAnzeigeWert.Einheit.Einheit))

            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_lblMSchwerPtSchubstange",
                                                                  "S<sub>S</sub>",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(SSAnzeigeWert.Wert),
                                                                  SSAnzeigeWert.Einheit.Einheit))

            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_Walpha",
                                                                  "α",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(AlphaAnzeigeWert.Wert),
                                                                  AlphaAnzeigeWert.Einheit.Einheit))
            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_lblSchubkurbelOffset",
                                                                  "x",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(XAnzeigeWert.Wert),
                                                                  XAnzeigeWert.Einheit.Einheit))
            ' The friction coefficient is printed from Mi with Nothing as its unit, because it has
            ' none.
            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_TTReibkoeffizient",
                                                                  "µ",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(Mi.Wert),
                                                                  Nothing))
            druckElemente.Add(New UI.Drucken.DruckElement("Maß_Wirkungsgrad",
                                                                  "η",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(EtaAnzeigeWert.Wert),
                                                                  EtaAnzeigeWert.Einheit.Einheit))
            druckElemente.Add(New UI.Drucken.DruckElement("Mass_Torsionssteifigkeit",
                                                                  "c",
                                                                  NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(cAnzeigeWert.Wert),
                                                                  cAnzeigeWert.Einheit.Einheit))

            Return druckElemente
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing, so no header text is supplied for printing.
    ''' </summary>
    ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Language code used for this control's caption.
    ''' </summary>
    ReadOnly Property BezeichnungSprachcode As String Implements ILastSteuerelement.BezeichnungSprachcode
        Get
            Return "Regelstrecke_Applikationsdaten"
        End Get
    End Property

    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) Handles A_TechnischerWert.ValueChanged, LK_TechnischerWert.ValueChanged, MK_TechnischerWert.ValueChanged, JK_TechnischerWert.ValueChanged, _
                                                                              SK_TechnischerWert.ValueChanged, LS_TechnischerWert.ValueChanged, MS_TechnischerWert.ValueChanged, JS_TechnischerWert.ValueChanged, _
                                                                              SS_TechnischerWert.ValueChanged, Alpha_TechnischerWert.ValueChanged, X_TechnischerWert.ValueChanged, Eta_TechnischerWert.ValueChanged, _
                                                                              MiTextBox.ValueChanged, Torsionssteifigkeit_TechnischerWert.ValueChanged

    End Sub
End Class
End Namespace
