' Edits the application data of a traction drive (wheel counts, diameters, inertias, vehicle mass,
' friction, rolling resistance, efficiency, drive type, contact force, linear stiffness) and moves
' it between its input controls, a drive-control Fahrantrieb entity and the serialized V5
' Applikation object. Values come in through SetLast or SetDefaults and go out through
' FillDriveControlEntityInstance, GetLast and DruckObjekte. User edits and calculator results
' funnel into RaiseValueChanged, which stays silent while the shared _changeIntern flag marks an
' internal change. Setting LetzteKalkulation reapplies the FensaniaRad locks, and with that
' setting on, FillDriveControlEntityInstance first pulls wheel data from the entity into the
' controls before writing everything back. Three Gesamtsystem fields keep the inertia calculator
' sessions across dialogs and are saved with the object.
Imports System.ComponentModel
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Drucken
Imports Telerik.WinControls.UI
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.UI.Manager
Imports NORROVIO.Extensions
Imports NORROVIO.DriveControl.Extensions
Imports PELNOVAN.Tools
Imports Nova.UI.Extensions
Imports Nova.WinForms.TelerikExt.Extensions

Namespace UI.Last.Controls.Fahrantrieb
''' <summary>Default Applikationsdaten für Fahrantriebe.</summary>
<DefaultEvent(NameOf(Applikationsdaten.ValueChanged))>
Public Class Applikationsdaten
    Inherits Common.NorrovioControl
    Implements ILastSteuerelement
    Implements IDruckSteuerelement
    Implements ILastControl(Of DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb)
    Implements IKraftangriffspunktSupport

    ''' <summary>
    ''' True while the control itself changes values. RaiseValueChanged checks it so those changes
    ''' do not reach ValueChanged subscribers, and the NORROVIO45 branch of SetTypDataSource returns
    ''' early on it. Callers save and restore the previous value instead of clearing it, so nested
    ''' internal changes keep the outer setting.
    ''' </summary>
    Private _changeIntern As Boolean
    Private Const LabelWidth As Integer = 25
    ''' <summary>
    ''' Calculator sessions for J_r, J_rg and m_F. OpenMassenTraegheitsRechner receives them ByRef
    ''' and replaces them after an OK, GetLast serializes their entities and SetLast rebuilds all
    ''' three; until one of these happens they are Nothing, which GetLast handles with the
    ''' null-conditional operator.
    ''' </summary>
    Private _massenTraegheitGesamtsystemJr, _massenTraegheitGesamtsystemJrg, _massenTraegheitGesamtsystemMf As [Lib].Rechner.Mtr.Gesamtsystem
    ''' <summary>
    ''' Backing store of LetzteKalkulation; its Regelstrecke's Getriebe is handed to the load point
    ''' calculator.
    ''' </summary>
    Private _letzteKalkulation As RegelstreckeKalkuliertEventArgs

    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

    Public Sub New()
        Me.InitializeComponent()
        If Not Me.IsDesignTime(Me.DesignMode) Then
            ' A language change rebuilds the translated type list and the button text;
            ' Applikationsdaten_Disposed removes this handler again.
            AddHandler Application.SpracheGeändert, AddressOf SetTranslations
            SetTranslations()
            ' Driven wheels are offered from 1 to 10 (Range(1, 10)), non-driven wheels from 0 to
            ' 10 (Range(0, 11) yields eleven values starting at 0). SetDropDownDataSource leaves
            ' both without a selection until SetLast or SetDefaults sets one.
            Call SetDropDownDataSource(NR_UpDownListMitLabel, Enumerable.Range(1, 10))
            Call SetDropDownDataSource(NRG_UpDownListMitLabel, Enumerable.Range(0, 11))

            ' Breiten der Labels setzen, um die Steuerelemente untereinander aufzureihen
            NR_UpDownListMitLabel.LabelWidth = LabelWidth
            FF_TechnischerWert.LabelWidth = LabelWidth
            Eta_TechnischerWert.LabelWidth = LabelWidth
            Cr_TechnischerWert.LabelWidth = LabelWidth
            MIR_TechnischerWert.LabelWidth = LabelWidth
            MF_TechnischerWert.LabelWidth = LabelWidth
            JRG_TechnischerWert.LabelWidth = LabelWidth
            DRG_TechnischerWert.LabelWidth = LabelWidth
            JR_TechnischerWert.LabelWidth = LabelWidth
            DR_TechnischerWert.LabelWidth = LabelWidth
            A_TechnischerWert.LabelWidth = LabelWidth
            NRG_UpDownListMitLabel.LabelWidth = LabelWidth
            Typ_UpDownListMitLabel.LabelWidth = LabelWidth
            Linearsteifigkeit_TechnischerWert.LabelWidth = LabelWidth

            ' Under NORROVIO45 the type list depends on the entity's FensaniaRad setting. It is rebuilt
            ' by SetFensaniaRadReadOnly once LetzteKalkulation is set.
            If Not gApp.IstNORROVIO45 Then SetTypDataSource(False)
        End If
    End Sub

#Region "Properties"

    ''' <exclude />
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property Nr As Integer
        Get
            Return NR_UpDownListMitLabel.SelectedValue
        End Get
    End Property

    ''' <exclude />
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property Dr As DriveControl.Einheiten.TechnischerWert
        Get
            Return DR_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <exclude />
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property Jr As DriveControl.Einheiten.TechnischerWert
        Get
            Return JR_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <exclude />
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property Nrg As Integer
        Get
            Return NRG_UpDownListMitLabel.SelectedValue
        End Get
    End Property

    ''' <exclude />
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property Drg As DriveControl.Einheiten.TechnischerWert
        Get
            Return DRG_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <exclude />
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property Jrg As DriveControl.Einheiten.TechnischerWert
        Get
            Return JRG_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <exclude />
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property Mf As DriveControl.Einheiten.TechnischerWert
        Get
            Return MF_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <exclude />
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property MiR As DriveControl.Einheiten.TechnischerWert
        Get
            Return MIR_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <exclude />
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property Cr As DriveControl.Einheiten.TechnischerWert
        Get
            Return Cr_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <exclude />
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property Eta As DriveControl.Einheiten.TechnischerWert
        Get
            Return Eta_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <exclude />
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property Typ As DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTyp
        Get
            Return Typ_UpDownListMitLabel.SelectedValue
        End Get
    End Property

    ''' <exclude />
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property Ff As DriveControl.Einheiten.TechnischerWert
        Get
            Return FF_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <exclude />
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property Linearsteifigkeit As DriveControl.Einheiten.TechnischerWert
        Get
            Return Linearsteifigkeit_TechnischerWert.TechnischerWert
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Detaches the language handler added in the constructor; otherwise the application-wide event
    ''' would keep calling SetTranslations on a disposed control.
    ''' </summary>
    Private Sub Applikationsdaten_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler Application.SpracheGeändert, AddressOf SetTranslations
    End Sub

    ''' <summary>
    ''' Each calculator button sets the wait cursor before opening its dialog, and the dialog's
    ''' result reaches the field only when confirmed with OK.
    ''' </summary>
    Private Sub BerechneAButton_Click(sender As Object, e As EventArgs) Handles BerechneAButton.Click
        Cursor.Current = Cursors.WaitCursor
        OpenKraftAngriffspunktRechner(A_TechnischerWert)
    End Sub

    Private Sub BerechneJRGButton_Click(sender As Object, e As EventArgs) Handles BerechneJRGButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Passing the field itself (ByRef) lets a confirmed dialog replace the stored session, so
        ' reopening the J_rg calculator starts from the previous inputs.
        OpenMassenTraegheitsRechner(_massenTraegheitGesamtsystemJrg, JRG_TechnischerWert)
    End Sub

    Private Sub BerechneJRButton_Click(sender As Object, e As EventArgs) Handles BerechneJRButton.Click
        Cursor.Current = Cursors.WaitCursor
        OpenMassenTraegheitsRechner(_massenTraegheitGesamtsystemJr, JR_TechnischerWert)
    End Sub

    Private Sub BerechneMFButton_Click(sender As Object, e As EventArgs) Handles BerechneMFButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Same flow for the vehicle mass; OpenMassenTraegheitsRechner recognizes
        ' MF_TechnischerWert by reference and takes the mass instead of the inertia.
        OpenMassenTraegheitsRechner(_massenTraegheitGesamtsystemMf, MF_TechnischerWert)
    End Sub

    ''' <summary>
    ''' An edit in any of these eleven value fields becomes one ValueChanged with no detail
    ''' (LastControlValueChangedEventArgs.Empty), subject to the _changeIntern filter in
    ''' RaiseValueChanged.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles DR_TechnischerWert.ValueChanged, _
        JR_TechnischerWert.ValueChanged, DRG_TechnischerWert.ValueChanged, JRG_TechnischerWert.ValueChanged, MF_TechnischerWert.ValueChanged, _
        MIR_TechnischerWert.ValueChanged, Cr_TechnischerWert.ValueChanged, FF_TechnischerWert.ValueChanged, Eta_TechnischerWert.ValueChanged, Linearsteifigkeit_TechnischerWert.ValueChanged, A_TechnischerWert.ValueChanged

        RaiseValueChanged()

    End Sub
    ''' <summary>
    ''' Shared by the three drop-downs. A selection change restores white on black, undoing the gray
    ''' marking that OeffneAnzahlAntriebsraederRadButton_Click applies to values taken from the
    ''' wheel selection dialog. Typ_UpDownListMitLabel has a second handler,
    ''' Typ_UpDownComboBox_SelectedValueChanged.
    ''' </summary>
    Private Sub NR_UpDownComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles NR_UpDownListMitLabel.SelectedValueChanged, NRG_UpDownListMitLabel.SelectedValueChanged, Typ_UpDownListMitLabel.SelectedValueChanged
        SetDropDownColors(Color.White, Color.Black)
        RaiseValueChanged()
    End Sub
    Private Sub OeffneAnzahlAntriebsraederRadButton_Click(sender As Object, e As EventArgs) Handles OeffneAnzahlAntriebsraederRadButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' The dialog is seeded with the current type, both wheel counts and the entity's
        ' FensaniaRad setting, and Using disposes it whatever the result.
        Using form As New FahrantriebsAnzahlAntriebsRaederAuswahlForm
            form.FahrantriebTyp = Me.Typ
            form.Nr = Me.Nr
            form.Nrg = Me.Nrg
            form.NGVRadVerwenden = Me.GetDriveControlEntity.FensaniaRadVerwenden
            If form.ShowDialog(Me) = DialogResult.OK Then
                ' Each of these assignments fires NR_UpDownComboBox_SelectedValueChanged, which
                ' resets the colors to white; gray is applied afterwards so it survives as a
                ' marker that the values came from the dialog. Example: after OK with Nr 4 and Nrg
                ' 2, all three lists stay gray until the user picks another value in any of them.
                NR_UpDownListMitLabel.SelectedValue = form.Nr
                NRG_UpDownListMitLabel.SelectedValue = form.Nrg
                ' CInt because the type list holds integer values, the same form SetLast uses.
                Typ_UpDownListMitLabel.SelectedValue = CInt(form.FahrantriebTyp)
                SetDropDownColors(Color.Gray, Color.White)
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Unlike the value handlers, this one does not check _changeIntern, so it also runs when
    ''' SetDefaults, SetLast or SetTypDataSource set the type, keeping the contact force field and
    ''' the application listeners in step with type changes.
    ''' </summary>
    Private Sub Typ_UpDownComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles Typ_UpDownListMitLabel.SelectedValueChanged
        If Me.IsDesignTime(Me.DesignMode) Then Exit Sub
        Dim typ As DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTyp
        ' Rebinding the list clears its selection; that Nothing is skipped so enablement and the
        ' application event only see actual types.
        If Typ_UpDownListMitLabel.SelectedValue Is Nothing Then Exit Sub
        typ = Typ_UpDownListMitLabel.SelectedValue
        ' The contact force F_f only applies to the sprung type; DruckObjekte also leaves it out
        ' of the printout while this field is disabled.
        FF_TechnischerWert.Enabled = typ = DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTyp.Gefedert
        Application.RaiseFahrantriebTypGeaendert(Me, typ)
    End Sub

    ''' <summary>
    ''' With FensaniaRad, load point, wheel diameter, wheel inertia and rolling resistance come from
    ''' the wheel table (see FillDriveControlEntityInstance). They are locked here along with the A
    ''' and J_r calculators.
    ''' </summary>
    Private Sub SetFensaniaRadReadOnly()
        ' The entity is fetched on each call rather than cached, so calling this after a new
        ' calculation picks up a changed setting.
        Dim fensaniaRadVerwenden = GetDriveControlEntity.FensaniaRadVerwenden
        DR_TechnischerWert.ReadOnly = fensaniaRadVerwenden
        A_TechnischerWert.ReadOnly = fensaniaRadVerwenden
        JR_TechnischerWert.ReadOnly = fensaniaRadVerwenden
        Cr_TechnischerWert.ReadOnly = fensaniaRadVerwenden
        ' The calculator buttons follow their fields, so a locked value cannot be overwritten
        ' through its calculator either; the J_rg and m_F calculators stay available.
        Me.BerechneAButton.Enabled = Not fensaniaRadVerwenden
        Me.BerechneJRButton.Enabled = Not fensaniaRadVerwenden
        ' Under NORROVIO45 the offered drive types depend on FensaniaRad, so the list is rebuilt here
        ' while the current type is kept.
        If Main.gApp.IstNORROVIO45 Then SetTypDataSource(True)

    End Sub

    ''' <summary>
    ''' Colors are applied to all three lists together, since the wheel dialog sets their values as
    ''' a group.
    ''' </summary>
    Private Sub SetDropDownColors(backColor As Color, foreColor As Color)
        NR_UpDownListMitLabel.DropDownList.BackColor = backColor
        NR_UpDownListMitLabel.DropDownList.ForeColor = foreColor

        NRG_UpDownListMitLabel.DropDownList.BackColor = backColor
        NRG_UpDownListMitLabel.DropDownList.ForeColor = foreColor

        Typ_UpDownListMitLabel.DropDownList.BackColor = backColor
        Typ_UpDownListMitLabel.DropDownList.ForeColor = foreColor
    End Sub
    Private Sub OpenKraftAngriffspunktRechner(tw As TechnischerWert)
        ' The null-conditional chain passes Nothing as Getriebe when no calculation has been
        ' stored yet.
        Using rechner As New Rechner.KraftangriffspunktRechner(Me.LetzteKalkulation?.Regelstrecke?.Getriebe)
            If rechner.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                ' The result is written as calculation value (KalkWert) and ValueChanged is raised
                ' explicitly, both only on OK, so a cancelled dialog changes nothing.
                tw.KalkWert = rechner.KraftAngriffsPunkt
                RaiseValueChanged()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The Gesamtsystem is ByRef so a confirmed dialog replaces the caller's field, not a local
    ''' copy of the reference; on Cancel the field keeps its previous session.
    ''' </summary>
    Private Sub OpenMassenTraegheitsRechner(ByRef system As [Lib].Rechner.Mtr.Gesamtsystem, tw As TechnischerWert)
        Using rechner As New Rechner.MassentraegheitsRechner(False, True)
            rechner.GesamtSystem = system
            If rechner.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                system = rechner.GesamtSystem
                ' Reference comparison picks the result: the mass field receives the system mass,
                ' any other field the system inertia.
                tw.KalkWert = If(tw Is MF_TechnischerWert, system.Entity.Masse, system.Entity.Traegheit)
                RaiseValueChanged()
            End If
        End Using
    End Sub

#Region "Drop Down Lists"
    ''' <summary>
    ''' Binds a new list with _changeIntern set, so the selection change caused by rebinding raises
    ''' no ValueChanged. The old flag value is restored in Finally, also when the disposed check
    ''' exits early, so a caller that had already set the flag keeps it.
    ''' </summary>
    Private Sub SetDropDownDataSource(dropDownControl As DropDownListMitLabel, dataSource As Object)
        Dim changeInternAlt As Boolean = _changeIntern
        Try
            _changeIntern = True
            If dropDownControl.IsDisposed Then Exit Sub
            dropDownControl.DataSource = dataSource
            ' Leaves the list without a selection; callers that want to keep the previous choice
            ' must read it beforehand and set it again, as SetTypDataSource does.
            dropDownControl.SelectedValue = Nothing
        Finally
            _changeIntern = changeInternAlt
        End Try
    End Sub

#Region "Fahrantrieb Typ"

    ''' <summary>
    ''' True only when the given entity uses FensaniaRad, a current entity exists, and the two
    ''' entities' Rad differ.
    ''' </summary>
    Private Function FensaniaRadChanged(vergleichsFahrantrieb As DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb) As Boolean
        ' vergleichsFahrantrieb is dereferenced first, so it must not be Nothing. Example: the
        ' passed entity uses FensaniaRad and its Rad equals the current entity's Rad, so the
        ' result is False and FillDriveControlEntityInstance imports nothing.
        Dim entity = GetDriveControlEntity()
        Return vergleichsFahrantrieb.FensaniaRadVerwenden AndAlso entity IsNot Nothing AndAlso Not vergleichsFahrantrieb.Rad.Equals(entity.Rad)
    End Function

    ''' <summary>
    ''' Signature matching the SpracheGeändert event; forwards to the parameterless overload the
    ''' constructor calls.
    ''' </summary>
    Private Sub SetTranslations(sender As Object, e As EventArgs)
        SetTranslations()
    End Sub

    Private Sub SetTranslations()
        'Label-Text setzen
        SetTypDataSource(True)
        Me.OeffneAnzahlAntriebsraederRadButton.Text = gApp.Language.Text("Fahrantrieb_RaederAntriebWaehlen")
    End Sub

    ''' <summary>
    ''' keepIdentity True restores the previous type after rebinding; False leaves the list without
    ''' a selection, to be filled later by SetDefaults or SetLast.
    ''' </summary>
    Public Sub SetTypDataSource(keepIdentity As Boolean)
        If Not gApp.IstNORROVIO45 Then
            ' The selection is read before SetDropDownDataSource, because rebinding clears it.
            Dim value As Integer = Typ_UpDownListMitLabel.SelectedValue
            SetDropDownDataSource(Typ_UpDownListMitLabel, DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTypMapping.GetFahrantriebe(gApp.Language, False))
            If keepIdentity Then Typ_UpDownListMitLabel.SelectedValue = value
        Else
            ' Returns at once while an internal change is running, for example during Reset, so
            ' the list is not rebuilt in the middle of another internal change.
            If _changeIntern Then Exit Sub
            Using New BooleanTempValue(_changeIntern, Sub(Value) _changeIntern = Value)
                Dim fensaniaRadVerwenden As Boolean? = Me.GetDriveControlEntity?.FensaniaRadVerwenden
                ' With no entity, the list is built as if FensaniaRad is not used.
                Dim typen = DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTypMapping.GetFahrantriebe(gApp.Language, If(fensaniaRadVerwenden, False))
                ' Read as Integer? before rebinding; no selection gives a Nullable without value.
                Dim selectedType As Integer? = Typ_UpDownListMitLabel.DropDownList.GetSelectedValue(Of Integer)
                SetDropDownDataSource(Typ_UpDownListMitLabel, typen)
                If keepIdentity Then
                    ' The previous type is kept only if the new list still offers it; otherwise,
                    ' and also when nothing was selected (Equals then finds no match), the default
                    ' type is chosen. Example: switching FensaniaRad on removes a selected type,
                    ' so the list afterwards shows the default type.
                    If Not Typ_UpDownListMitLabel.DropDownList.Items.Any(Function(i) selectedType.Equals(i.Value)) Then selectedType = NORROVIO.Lib.Standardwerte.FahrantriebTyp
                    Typ_UpDownListMitLabel.SelectedValue = selectedType
                End If
            End Using
        End If

    End Sub

    <Browsable(False)>
    <[ReadOnly](True)>
    Public Property RadialerLastangriffspunktVerfuegbar() As Boolean Implements IKraftangriffspunktSupport.RadialerLastangriffspunktVerfuegbar
        Get
            ' With FensaniaRad the load point counts as unavailable. Otherwise the getter returns
            ' A's read-only state, so after Set(v) it returns v.
            If Me.GetDriveControlEntity.FensaniaRadVerwenden Then
                Return False
            Else
                Return A_TechnischerWert.ReadOnly
            End If
        End Get
        Set(value As Boolean)
            ' With FensaniaRad, A stays read-only and its calculator stays disabled whatever value
            ' is passed.
            If Me.GetDriveControlEntity.FensaniaRadVerwenden Then
                A_TechnischerWert.ReadOnly = True
                Me.BerechneAButton.Enabled = False
            Else
                A_TechnischerWert.ReadOnly = value
                Me.BerechneAButton.Enabled = Not value
            End If
        End Set
    End Property

    <Browsable(False)>
    <[ReadOnly](True)>
    Public Property AKalkWert As Double Implements IKraftangriffspunktSupport.AKalkWert
        Get
            ' A is read and written as calculation value (KalkWert), the form
            ' FillDriveControlEntityInstance hands to the entity's A.
            Return A_TechnischerWert.TechnischerWert.GetKalkWert()
        End Get
        Set(value As Double)
            A_TechnischerWert.KalkWert = value
        End Set
    End Property

    Public Property BildQuelle As Image Implements IKraftangriffspunktSupport.BildQuelle
        Get
            ' The image is shown on the A calculator button, so the interface sets that button's
            ' picture.
            Return Me.BerechneAButton.Image
        End Get
        Set(value As Image)
            Me.BerechneAButton.Image = value
        End Set
    End Property
#End Region

#End Region

#Region "ILastControl"
    ''' <summary>
    ''' Plain stored context properties; among the ILastControl properties only LetzteKalkulation
    ''' has a side effect when set.
    ''' </summary>
    Public Property Getriebe As Entities.Getriebe Implements ILastControl(Of DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).Getriebe
    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).Umgebungsbedingungen
    Public Property Motor As Entities.Motor Implements ILastControl(Of DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).Motor
    Public Property RegelstreckenGuid As Guid Implements ILastControl(Of DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).RegelstreckenGuid
    ''' <summary>
    ''' Every new calculation re-applies the FensaniaRad read-only state and, under NORROVIO45, the type
    ''' list.
    ''' </summary>
    Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastControl(Of DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).LetzteKalkulation
        Set(Value As RegelstreckeKalkuliertEventArgs)
            _letzteKalkulation = Value
            SetFensaniaRadReadOnly()
        End Set
        Get
            Return _letzteKalkulation
        End Get
    End Property

    Public ReadOnly Property UnterstuetzerLastTyp As Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            ' Identifies the serialized content of this control as Applikationsdaten.
            Return Serialization.LastTyp.Applikationsdaten
        End Get
    End Property

    ''' <summary>
    ''' Built on first access of Value through GetTechnischerWertKalkulationsErgebnisKeysMapping,
    ''' which returns an empty dictionary, so no calculation result key is mapped to a field of this
    ''' control.
    ''' </summary>
    Private _TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) = New Lazy(Of IDictionary(Of Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) _
        (AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).TechnischerWertKalkulationsErgebnisKeysMapping
        Get
            Return _TechnischerWertKalkulationsErgebnisKeysMapping
        End Get
    End Property

    ''' <summary>
    ''' Copies the control values into the passed entity. Under FensaniaRad with a changed wheel,
    ''' the wheel data already on the passed entity is first pulled into the controls, so the
    ''' write-back below carries the new wheel's values instead of overwriting them with the old
    ''' ones.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).FillDriveControlEntityInstance
        If FensaniaRadChanged(driveControlEntityInstance) Then
            Dim rep = DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository
            Dim einheitenrepo = DriveControl.Repositories.Repositories.Current.EinheitRepository
            ' The wheel table keeps diameter, load point and inertia in the units of its columns;
            ' the entity values are interpreted in those units and converted to calculation values
            ' before they reach the fields.
            Dim uDurch = rep.GetRadTabellenSpalte("Durchmesser").EinheitenID
            Dim uLast = rep.GetRadTabellenSpalte("Lastangriff").EinheitenID
            Dim uTraegheit = rep.GetRadTabellenSpalte("Massentraegheit").EinheitenID
            AKalkWert = driveControlEntityInstance.A.ToTechnischerWert(einheitenrepo.GetEinheit(Einheiten.Maß.Länge, uLast), Einheiten.Maß.Länge).GetKalkWert()
            DR_TechnischerWert.KalkWert = driveControlEntityInstance.d_r.ToTechnischerWert(einheitenrepo.GetEinheit(Einheiten.Maß.Länge, uDurch), Einheiten.Maß.Länge).GetKalkWert()
            JR_TechnischerWert.KalkWert = driveControlEntityInstance.J_r.ToTechnischerWert(einheitenrepo.GetEinheit(Einheiten.Maß.Trägheit, uTraegheit), Einheiten.Maß.Trägheit).GetKalkWert()
            ' mi_R and c_R are taken as plain values (Wert) without a unit lookup.
            MIR_TechnischerWert.Wert = driveControlEntityInstance.mi_R
            Cr_TechnischerWert.Wert = driveControlEntityInstance.c_R
        End If

        ' From here every field is written regardless of FensaniaRad, so the five values imported
        ' above go back as calculation values.
        driveControlEntityInstance.A = AKalkWert
        driveControlEntityInstance.n_r = Nr
        driveControlEntityInstance.d_r = Dr.GetKalkWert
        driveControlEntityInstance.J_r = Jr.GetKalkWert
        driveControlEntityInstance.n_rg = Nrg
        driveControlEntityInstance.d_rg = Drg.GetKalkWert
        driveControlEntityInstance.J_rg = Jrg.GetKalkWert
        driveControlEntityInstance.m_F = Mf.GetKalkWert
        driveControlEntityInstance.mi_R = MiR.GetKalkWert
        driveControlEntityInstance.c_R = Cr.GetKalkWert
        driveControlEntityInstance.Eta = Eta.GetKalkWert
        driveControlEntityInstance.Typ = Typ
        ' F_f is written even while its field is disabled for a non-sprung type.
        driveControlEntityInstance.F_f = Ff.GetKalkWert()
        driveControlEntityInstance.Linearsteifigkeit = Linearsteifigkeit.GetKalkWert
    End Sub

    ''' <summary>
    ''' Restores the values for a new load. A, J_r, J_rg, m_F and F_f go back through ResetValue
    ''' before _changeIntern is set; the remaining fields come from SetDefaults with the flag set,
    ''' so only the latter are kept out of ValueChanged.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        A_TechnischerWert.ResetValue()
        JR_TechnischerWert.ResetValue()
        JRG_TechnischerWert.ResetValue()
        MF_TechnischerWert.ResetValue()
        FF_TechnischerWert.ResetValue()
        ' Saves the previous flag so a Reset inside another internal change leaves it set
        ' afterwards.
        Dim changeInternAlt As Boolean = _changeIntern
        Try
            _changeIntern = True
            SetDefaults()
        Finally
            _changeIntern = changeInternAlt
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Covers wheel counts, diameters, friction, rolling resistance, efficiency, type and linear
    ''' stiffness; the inertias, the mass, the load point and the contact force are left to the
    ''' ResetValue calls in Reset. MiR and Cr are set as Wert, the other values as KalkWert, and
    ''' setting the type also fires both type handlers.
    ''' </summary>
    Private Sub SetDefaults() Implements IContainerInformation.SetDefaults 'Werte für Neuanlage
        NR_UpDownListMitLabel.SelectedValue = NORROVIO.Lib.Standardwerte.Nr
        NRG_UpDownListMitLabel.SelectedValue = NORROVIO.Lib.Standardwerte.Nrg
        DR_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Dr
        DRG_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Drg
        MIR_TechnischerWert.Wert = NORROVIO.Lib.Standardwerte.MiR
        Cr_TechnischerWert.Wert = NORROVIO.Lib.Standardwerte.Cr
        Eta_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.FahrantriebEta
        Typ_UpDownListMitLabel.SelectedValue = NORROVIO.Lib.Standardwerte.FahrantriebTyp
        Linearsteifigkeit_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Linearsteifigkeit
    End Sub

    Public Function GetLast() As Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
        ' A new serialization object is built on each call; value fields are copied via
        ' TechnischerWert.FromDriveControl, the counts and the type directly.
        Dim last As New Serialization.V5.Regelstrecke.LastObjekte.Fahrantrieb.Applikation()
        last.RadialerLastangriffspunkt = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(A_TechnischerWert.TechnischerWert)
        last.AnzahlAntriebsraeder = Nr
        last.DurchmesserAntriebsraeder = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Dr)
        last.MassentraegheitAntriebsraeder = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Jr)
        last.AnzahlGetriebeneRaeder = Nrg
        last.DurchmesserGetriebeneRaeder = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Drg)
        last.MassentraegheitGetriebeneRaeder = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Jrg)
        last.MasseFahrzeugInklRaeder = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Mf)
        last.HaftreibungAmRad = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(MiR)
        last.Rollwiederstand = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Cr)
        last.Wirkungsgrad = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Eta)
        last.TypDesAntriebes = Typ
        last.Anpresskraft = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Ff)
        last.Linearsteifigkeit = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Linearsteifigkeit)
        ' A calculator that was never used leaves its field Nothing, so Nothing is passed to
        ' AusEntitaetEinlesen.
        last.MassentraegheitGesamtsystemJR = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystemJr?.Entity)
        last.MassentraegheitGesamtsystemJRG = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystemJrg?.Entity)
        last.MassentraegheitGesamtsystemMF = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystemMf?.Entity)
        Return last
    End Function

    Public Sub SetLast(lastEntity As Serialization.V5.Regelstrecke.LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
        ' Inverse of GetLast. lastEntity is converted to Applikation, so a different LastObjekt
        ' type raises an InvalidCastException. Each serialized value is converted with the target
        ' field's MassID. _changeIntern is not set here, so change events from these assignments
        ' reach RaiseValueChanged unfiltered.
        Dim last As Serialization.V5.Regelstrecke.LastObjekte.Fahrantrieb.Applikation = lastEntity
        A_TechnischerWert.TechnischerWert = last.RadialerLastangriffspunkt.ToDriveControl(A_TechnischerWert.MassID)
        NR_UpDownListMitLabel.SelectedValue = last.AnzahlAntriebsraeder
        DR_TechnischerWert.TechnischerWert = last.DurchmesserAntriebsraeder.ToDriveControl(DR_TechnischerWert.MassID)
        JR_TechnischerWert.TechnischerWert = last.MassentraegheitAntriebsraeder.ToDriveControl(JR_TechnischerWert.MassID)
        NRG_UpDownListMitLabel.SelectedValue = last.AnzahlGetriebeneRaeder
        DRG_TechnischerWert.TechnischerWert = last.DurchmesserGetriebeneRaeder.ToDriveControl(DRG_TechnischerWert.MassID)
        JRG_TechnischerWert.TechnischerWert = last.MassentraegheitGetriebeneRaeder.ToDriveControl(JRG_TechnischerWert.MassID)
        MF_TechnischerWert.TechnischerWert = last.MasseFahrzeugInklRaeder.ToDriveControl(MF_TechnischerWert.MassID)
        MIR_TechnischerWert.TechnischerWert = last.HaftreibungAmRad.ToDriveControl(MIR_TechnischerWert.MassID)
        Cr_TechnischerWert.TechnischerWert = last.Rollwiederstand.ToDriveControl(Cr_TechnischerWert.MassID)
        Eta_TechnischerWert.TechnischerWert = last.Wirkungsgrad.ToDriveControl(Eta_TechnischerWert.MassID)
        ' Set as Integer, the form of the type list's values; through
        ' Typ_UpDownComboBox_SelectedValueChanged this also updates F_f's enabled state.
        Typ_UpDownListMitLabel.SelectedValue = CInt(last.TypDesAntriebes)
        FF_TechnischerWert.TechnischerWert = last.Anpresskraft.ToDriveControl(FF_TechnischerWert.MassID)
        Linearsteifigkeit_TechnischerWert.TechnischerWert = last.Linearsteifigkeit.ToDriveControl(Linearsteifigkeit_TechnischerWert.MassID)
        ' All three sessions are replaced on every load; a missing serialized system passes
        ' Nothing to the Gesamtsystem constructor.
        _massenTraegheitGesamtsystemJr = New [Lib].Rechner.Mtr.Gesamtsystem(last.MassentraegheitGesamtsystemJR?.InEntitaetLaden())
        _massenTraegheitGesamtsystemJrg = New [Lib].Rechner.Mtr.Gesamtsystem(last.MassentraegheitGesamtsystemJRG?.InEntitaetLaden())
        _massenTraegheitGesamtsystemMf = New [Lib].Rechner.Mtr.Gesamtsystem(last.MassentraegheitGesamtsystemMF?.InEntitaetLaden())
    End Sub

    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            ' Offered only for the traction drive application.
            Return {DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Fahrantrieb}
        End Get
    End Property

    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            ' Applies to every load case the Lastfall enum defines.
            Return Tools.GetEnumValues(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)()
        End Get
    End Property

    Public ReadOnly Property DruckObjekte As List(Of DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            ' Print rows are built in a fixed order; each value is converted to its display unit
            ' (ToAnzeigeWert), formatted by ZahlenformatManager and printed with the unit of the
            ' converted value.
            Dim printList As New List(Of DruckElement)

            Dim aWert As DriveControl.Einheiten.TechnischerWert = A_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            ' Wheel counts are printed as their ToString text with an empty unit.
            Dim AnzahlAntriebsrad As Object = NR_UpDownListMitLabel.SelectedValue
            Dim drWert As DriveControl.Einheiten.TechnischerWert = DR_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim jrWert As DriveControl.Einheiten.TechnischerWert = JR_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim AnzahlGetriebeneRaeder As Object = NRG_UpDownListMitLabel.SelectedValue
            Dim drgWert As DriveControl.Einheiten.TechnischerWert = DRG_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim jrgWert As DriveControl.Einheiten.TechnischerWert = JRG_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim mfWert As DriveControl.Einheiten.TechnischerWert = MF_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim mirWert As DriveControl.Einheiten.TechnischerWert = MIR_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim crWert As DriveControl.Einheiten.TechnischerWert = Cr_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim etaWert As DriveControl.Einheiten.TechnischerWert = Eta_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim ffWert As DriveControl.Einheiten.TechnischerWert = FF_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim linearsteifigkeitWert As DriveControl.Einheiten.TechnischerWert = Linearsteifigkeit_TechnischerWert.TechnischerWert.ToAnzeigeWert()

            'A
            printList.Add(New DruckElement("norrovio_lblALN_x2", "A", ZahlenformatManager.Instance.GetZahlFormatiert(aWert.Wert), aWert.Einheit.Einheit))

            'AnzahlAntriebsrad
            printList.Add(New DruckElement("norrovio_lblFan_AnzahlAntriebsraeder", "n<sub>r</sub>", AnzahlAntriebsrad.ToString(), ""))

            'DurchmesserAntriebsraeder
            printList.Add(New DruckElement("norrovio_lblFan_DurchmesserAntriebsraeder", "d<sub>r</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(drWert.Wert), drWert.Einheit.Einheit))

            'Massentraegheit
            printList.Add(New DruckElement("norrovio_lblFan_MassentraegheitAntriebsraeder", "J<sub>r</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(jrWert.Wert), jrWert.Einheit.Einheit))

            'AnzahlGetriebeneRaeder
            printList.Add(New DruckElement("norrovio_lblFan_AnzahlGetriebeneRaeder", "n<sub>rg</sub>", AnzahlGetriebeneRaeder.ToString(), ""))

            'DurchmesserGetriebeneRaeder
            printList.Add(New DruckElement("norrovio_lblFan_DurchmesserGetriebeneRaeder", "d<sub>rg</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(drgWert.Wert), drgWert.Einheit.Einheit))

            'MassentraegheitGetriebeneRaeder
            printList.Add(New DruckElement("norrovio_lblFan_MassentraegheitGetriebeneRaeder", "J<sub>rg</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(jrgWert.Wert), jrgWert.Einheit.Einheit))

            'MasseFahrzeug
            printList.Add(New DruckElement("norrovio_lblFan_MasseFahrzeug", "m<sub>F</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(mfWert.Wert), mfWert.Einheit.Einheit))

            'Haftreibung
            printList.Add(New DruckElement("norrovio_lblFan_HaftreibungRad", "µ<sub>R</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(mirWert.Wert), mirWert.Einheit.Einheit))

            'Rollwiderstand
            printList.Add(New DruckElement("norrovio_lblFan_Rollwiderstand", "c<sub>R</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(crWert.Wert), crWert.Einheit.Einheit))

            'Wirkungsgrad
            printList.Add(New DruckElement("Maß_Wirkungsgrad", "η", ZahlenformatManager.Instance.GetZahlFormatiert(etaWert.Wert), etaWert.Einheit.Einheit))

            'TypDesAntriebes
            printList.Add(New DruckElement("norrovio_lblFan_TypAntrieb", "", Typ_UpDownListMitLabel.DropDownList.SelectedItem.DisplayValue.ToString(), ""))

            'Anpresskraft
            If FF_TechnischerWert.Enabled Then
                ' F_f is printed only while its field is enabled, which
                ' Typ_UpDownComboBox_SelectedValueChanged ties to the sprung type.
                printList.Add(New DruckElement("norrovio_lblFan_Anpresskraft", "F<sub>f</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(ffWert.Wert), ffWert.Einheit.Einheit))
            End If

            'Linearsteifigkeit
            printList.Add(New DruckElement("Mass_Linearsteifigkeit", "", ZahlenformatManager.Instance.GetZahlFormatiert(linearsteifigkeitWert.Wert), linearsteifigkeitWert.Einheit.Einheit))

            Return printList
        End Get
    End Property

    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            ' No extra header text for this section.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' Language key for the printed section's title.
            Return "Regelstrecke_Applikationsdaten"
        End Get
    End Property

    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        Return New Dictionary(Of Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
    End Function

    ''' <summary>
    ''' Value, drop-down and calculator changes all come through here, and nothing is raised while
    ''' _changeIntern is True.
    ''' </summary>
    Private Sub RaiseValueChanged()
        If Not _changeIntern Then
            RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
        End If
    End Sub

End Class

End Namespace
