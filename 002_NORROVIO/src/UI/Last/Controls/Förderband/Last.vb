' Provides a WinForms control for editing two load values, the mass m and an additional process
' force FP, each held by its own technical-value sub-control. Edits in either sub-control, or a
' result accepted from the mass-inertia calculator dialog, raise this control's ValueChanged
' event. The same two values leave the control in three ways: into the drive entity through
' FillDriveControlEntityInstance, into a serialized LastObjekt through GetLast (restored by
' SetLast), and into print elements through DruckObjekte. The calculator's whole-system state is
' kept in a private field, so reopening the dialog or saving the load carries it along.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.Extensions

Namespace UI.Last.Controls.Förderband
''' <summary>
''' Double-clicking the control in the designer wires a handler for ValueChanged.
''' </summary>
<System.ComponentModel.DefaultEvent("ValueChanged")>
Public Class Last
    Inherits Common.NorrovioControl
    Implements ILastSteuerelement, IDruckSteuerelement, ILastControl(Of Foerderband.Foerderband)

#Region "Felder"
    ''' <summary>
    ''' Both sub-controls get the same label width so their labels line up.
    ''' </summary>
    Const LabelWidth As Int32 = 25

    ''' <summary>
    ''' Holds the calculator state. It is Nothing until the dialog is accepted or SetLast runs, and
    ''' it is handed back to the dialog so earlier inputs reappear.
    ''' </summary>
    Private _massenTraegheitGesamtsystem As Gesamtsystem
#End Region


#Region "Nitializer"
    Public Sub New()
        InitializeComponent()

        ' This must run after InitializeComponent, because the sub-controls are created there.
        FP_TechnischerWert.LabelWidth = LabelWidth
        M_TechnischerWert.LabelWidth = LabelWidth

    End Sub

#End Region
#Region "Properties"
    <ComponentModel.Browsable(False), ComponentModel.ReadOnly(True)>
    Public ReadOnly Property M As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return M_TechnischerWert.TechnischerWert
        End Get
    End Property

    <ComponentModel.Browsable(False), ComponentModel.ReadOnly(True)>
    Public ReadOnly Property FP As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return FP_TechnischerWert.TechnischerWert
        End Get
    End Property
#End Region
#Region "Öffentliche Methoden"
#End Region
#Region "Private Methoden"
    Private Sub BerechneMButton_Click(sender As Object, e As EventArgs) Handles BerechneMButton.Click

        ' Shows the wait cursor while the calculator dialog is built.
        Cursor.Current = Cursors.WaitCursor

        Using rechnerDialog = New Rechner.MassentraegheitsRechner(False, True)
            ' Seeds the dialog with the previous state, which may be Nothing on first use.
            rechnerDialog.GesamtSystem = _massenTraegheitGesamtsystem
            Dim res = rechnerDialog.ShowDialog(Me)

            ' On any result other than OK, neither the field nor M changes and no event is raised.
            If (res = DialogResult.OK) Then
                Cursor.Current = Cursors.WaitCursor

                _massenTraegheitGesamtsystem = rechnerDialog.GesamtSystem
                ' Only the calculated mass is taken from the calculator and written as M's
                ' calculated value. FP stays as it was.
                M_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Masse
                ' Notifies listeners once the new mass has been applied.
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' One handler serves both sub-controls and forwards empty args, so listeners cannot tell which
    ''' value changed.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As [Lib].[EventArgs].TechnischerWertValueChangedEventArgs) Handles M_TechnischerWert.ValueChanged, FP_TechnischerWert.ValueChanged
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

#End Region

#Region "Events & Delegates & Shared Members"
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged
#End Region

    ''' <summary>
    ''' Maps four application result keys to the inputs that are highlighted on hover. Every key
    ''' lists both M and FP, so hovering any of these results highlights both fields.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))
        Dim mapping = New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))()

        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {Me.M_TechnischerWert, Me.FP_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {Me.M_TechnischerWert, Me.FP_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxRadialkraft"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {Me.M_TechnischerWert, Me.FP_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittlereRadialkraft"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {Me.M_TechnischerWert, Me.FP_TechnischerWert})

        Return mapping
    End Function

#Region "ILastSteuerelement"
    Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastSteuerelement.Getriebe

    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastSteuerelement.Umgebungsbedingungen

    Public Property Motor As DriveControl.Entities.Motor Implements ILastSteuerelement.Motor

    Public Property RegelstreckenGuid As Guid Implements ILastSteuerelement.RegelstreckenGuid

    Public Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs Implements ILastSteuerelement.LetzteKalkulation

    ''' <summary>
    ''' Lazy defers building the map until first access, and the same dictionary is reused for this
    ''' instance afterwards.
    ''' </summary>
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))) = New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover)))(AddressOf Me.GetTechnischerWertKalkulationsErgebnisKeysMapping) Implements ILastSteuerelement.TechnischerWertKalkulationsErgebnisKeysMapping

    Public ReadOnly Property UnterstuetzerLastTyp As NORROVIO.Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return Serialization.LastTyp.Last
        End Get
    End Property

    ''' <summary>
    ''' Clears both values but keeps _massenTraegheitGesamtsystem, so the calculator still opens
    ''' with its last state.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        Me.M_TechnischerWert.ResetValue()
        Me.FP_TechnischerWert.ResetValue()
    End Sub

    ''' <summary>
    ''' Copies the calculated values of M and FP into the entity's m and Fp.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As Foerderband.Foerderband) Implements ILastControl(Of Foerderband.Foerderband).FillDriveControlEntityInstance
        driveControlEntityInstance.m = Me.M.GetKalkWert
        driveControlEntityInstance.Fp = Me.FP.GetKalkWert
    End Sub

    ''' <summary>
    ''' Adds no defaults beyond what the sub-controls already hold.
    ''' </summary>
    Public Sub SetDefaults() Implements ILastControl(Of Foerderband.Foerderband).SetDefaults

    End Sub

    Public Function GetLast() As Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
        Dim lastObjekt = New Serialization.V5.Regelstrecke.LastObjekte.Förderband.Last()

        lastObjekt.Masse = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.M)
        lastObjekt.ZusätzlicheProzesskraft = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.FP)

        ' The null-conditional passes Nothing when no calculator state exists yet.
        lastObjekt.MassentraegheitGesamtsystem = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(Me._massenTraegheitGesamtsystem?.Entity)

        Return lastObjekt
    End Function

    Public Sub SetLast(lastEntity As Serialization.V5.Regelstrecke.LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
        ' The cast throws InvalidCastException if the object is a different LastObjekt subtype.
        Dim lastObjekt = CType(lastEntity, Serialization.V5.Regelstrecke.LastObjekte.Förderband.Last)

        ' Conversion uses each sub-control's own MassID, so the stored value is read in the unit
        ' that field expects.
        Me.M_TechnischerWert.TechnischerWert = lastObjekt.Masse.ToDriveControl(Me.M_TechnischerWert.MassID)
        Me.FP_TechnischerWert.TechnischerWert = lastObjekt.ZusätzlicheProzesskraft.ToDriveControl(Me.FP_TechnischerWert.MassID)

        ' A new Gesamtsystem is always created, wrapping Nothing when the saved state is absent.
        ' After SetLast the field is therefore never Nothing.
        Me._massenTraegheitGesamtsystem = New Gesamtsystem(lastObjekt.MassentraegheitGesamtsystem?.InEntitaetLaden())
    End Sub

    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            ' This control applies to exactly one application.
            Return {DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Förderband}
        End Get
    End Property

    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            ' These three load cases are supported.
            Return {DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KonstDrehzahl,
                    DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Dreieckbetrieb,
                    DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Trapezbetrieb}
        End Get
    End Property

#End Region

#Region "IDruckSteuerelement"
    Public ReadOnly Property DruckObjekte As List(Of UI.Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim liste = New List(Of UI.Drucken.DruckElement)()
            ' Print values use the display form of each value, meaning its number and its display
            ' unit.
            Dim mAnzeige = Me.M_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim fpAnzeige = Me.FP_TechnischerWert.TechnischerWert.ToAnzeigeWert

            ' The number is formatted through the shared number-format manager. The first argument
            ' is a language code for the label.
            liste.Add(New UI.Drucken.DruckElement("Maß_Masse", "m", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(mAnzeige.Wert), mAnzeige.Einheit.Einheit))
            liste.Add(New UI.Drucken.DruckElement("norrovio_Prozessmoment", "F<sub>P</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(fpAnzeige.Wert), fpAnzeige.Einheit.Einheit))

            Return liste
        End Get
    End Property

    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            ' No header line is printed for this control.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' Language code used as the printed section title.
            Return "Regelstrecke_Last"
        End Get
    End Property
#End Region

End Class

End Namespace
