' A WinForms control that edits two compensation values, MC and FC, for a RitzelZahnstange drive
' path, each in its own technical-value input. Edits in either input, and a confirmed run of the
' Massentraegheits calculator, both raise the single ValueChanged event with empty arguments. The
' calculator's Gesamtsystem is kept in a private field between dialog openings and round-trips
' through GetLast and SetLast together with both values. FillDriveControlEntityInstance writes
' only the two calculated values into the drive-control entity. The control also supplies print
' rows and a lazily built map from calculation result keys to the inputs that should be
' highlighted.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Manager
Imports NORROVIO.Lib.Rechner.Mtr
Imports System.Drawing.Drawing2D
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Extensions

Namespace UI.Last.Controls.RitzelZahnstange
<System.ComponentModel.DefaultEvent("ValueChanged")>
Partial Public Class Lastausgleich
    Inherits NorrovioControl
    Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange), ILastSteuerelement, IDruckSteuerelement

#Region "Member"

    ''' <summary>
    ''' Shared label width so the MC and FC inputs line up; it is applied to both in the
    ''' constructor.
    ''' </summary>
    Private Const LabelWidth = 25

    ''' <summary>
    ''' Calculator state that is handed to the dialog and replaced when the dialog returns OK. It is
    ''' Nothing until SetLast runs or the dialog is confirmed, which is why GetLast reads its Entity
    ''' with ?. instead of a plain member access.
    ''' </summary>
    Private _massenTraegheitGesamtsystem As Gesamtsystem
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

#End Region

#Region "Konstruktoren"
    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf Me.GetTechnischerWertKalkulationsErgebnisKeysMapping)
        ' Both inputs get the same width so their labels stay aligned.
        FC_TechnischerWert.LabelWidth = LabelWidth
        MC_TechnischerWert.LabelWidth = LabelWidth
    End Sub
#End Region

#Region "Eigenschaften"

    ''' <summary>
    ''' Hidden from the designer because the value lives in the input control rather than being set
    ''' through this property.
    ''' </summary>
    <System.ComponentModel.ReadOnly(True), System.ComponentModel.Browsable(False)>
    Public ReadOnly Property MC As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return MC_TechnischerWert.TechnischerWert
        End Get
    End Property

    <System.ComponentModel.ReadOnly(True), System.ComponentModel.Browsable(False)>
    Public ReadOnly Property FC As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return FC_TechnischerWert.TechnischerWert
        End Get
    End Property

#End Region

#Region "Events"
    ''' <summary>
    ''' One handler serves both inputs, so listeners cannot tell which value changed; the input's
    ''' own event data is dropped.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) Handles MC_TechnischerWert.ValueChanged, FC_TechnischerWert.ValueChanged
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Opens the calculator seeded with the previous Gesamtsystem so earlier entries reappear. On
    ''' OK the returned system replaces the field, its Entity.Masse becomes MC's KalkWert, and
    ''' ValueChanged is raised; on any other result nothing changes.
    ''' </summary>
    Private Sub BerechneMCButton_Click(sender As Object, e As EventArgs) Handles BerechneMCButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' Using disposes the dialog whether or not it was confirmed.
        Using massentraegheitsrechner As New NORROVIO.UI.Rechner.MassentraegheitsRechner(False, True)
            massentraegheitsrechner.GesamtSystem = _massenTraegheitGesamtsystem

            If massentraegheitsrechner.ShowDialog(Me) = DialogResult.OK Then
                ' Sets the wait cursor again for the updates that run after the modal dialog
                ' closes.
                Cursor.Current = Cursors.WaitCursor

                _massenTraegheitGesamtsystem = massentraegheitsrechner.GesamtSystem
                MC_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Masse

                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

#End Region

#Region "Mapping Ergebnisanzeige"

    ''' <summary>
    ''' Builds the lookup once; the constructor wraps it in a Lazy, so it runs on first access to
    ''' Value. All four Applikation result keys map to both inputs, so hovering any of these results
    ''' highlights MC and FC together.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))

        Dim result = New Dictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))

        result.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {Me.MC_TechnischerWert, Me.FC_TechnischerWert})
        result.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {Me.MC_TechnischerWert, Me.FC_TechnischerWert})
        result.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxRadialkraft"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {Me.MC_TechnischerWert, Me.FC_TechnischerWert})
        result.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittlereRadialkraft"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {Me.MC_TechnischerWert, Me.FC_TechnischerWert})
        Return result
    End Function

    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastControl.TechnischerWertKalkulationsErgebnisKeysMapping

#End Region

#Region "Interfacemethoden"

    ''' <summary>
    ''' These host-supplied properties are stored only; nothing in this control reads them.
    ''' </summary>
    Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).Getriebe
    Public Property Umgebungsbedingungen As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).Umgebungsbedingungen
    Public Property Motor As DriveControl.Entities.Motor Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).Motor
    Public Property RegelstreckenGuid As Guid Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).RegelstreckenGuid
    Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).LetzteKalkulation

    Public ReadOnly Property UnterstuetzerLastTyp As NORROVIO.Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return NORROVIO.Serialization.LastTyp.Lastausgleich
        End Get
    End Property

    ''' <summary>
    ''' Copies only the calculated values of the two inputs and leaves the calculator state out of
    ''' the entity.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(ByVal driveControlEntityInstance As NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).FillDriveControlEntityInstance
        With driveControlEntityInstance
            .mC = MC.GetKalkWert
            .Fc = FC.GetKalkWert
        End With
    End Sub

    ''' <summary>
    ''' Clears both inputs but keeps the calculator's Gesamtsystem, so the next dialog opening still
    ''' shows the old system.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        MC_TechnischerWert.ResetValue()
        FC_TechnischerWert.ResetValue()
    End Sub

    Public Sub SetDefaults() Implements ILastSteuerelement.SetDefaults

    End Sub

    ''' <summary>
    ''' Saves both values together with the calculator system. If no system has been set yet,
    ''' Nothing is passed on as the entity.
    ''' </summary>
    Public Function GetLast() As NORROVIO.Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
        Dim result = New NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.RitzelZahnstange.Lastausgleich()
        result.Ausgleichsmasse = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.MC)
        result.Ausgleichskraft = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(FC)
        result.MassentraegheitGesamtsystem = NORROVIO.Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystem?.Entity)
        Return result
    End Function

    Public Sub SetLast(lastEntity As NORROVIO.Serialization.V5.Regelstrecke.LastObjekt, norrovioApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
        ' DirectCast throws InvalidCastException if the host passes any other LastObjekt type.
        Dim entity = DirectCast(lastEntity, NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.RitzelZahnstange.Lastausgleich)
        ' Each saved value is converted to the unit set (MassID) of the receiving input, so it
        ' loads correctly whichever units were active when it was saved.
        Me.MC_TechnischerWert.TechnischerWert = entity.Ausgleichsmasse.ToDriveControl(Me.MC_TechnischerWert.MassID)
        Me.FC_TechnischerWert.TechnischerWert = entity.Ausgleichskraft.ToDriveControl(Me.FC_TechnischerWert.MassID)
        ' After SetLast the field always holds a new Gesamtsystem. When the saved object has no
        ' system, the ?. yields Nothing and that is what the constructor receives.
        _massenTraegheitGesamtsystem = New Gesamtsystem(entity.MassentraegheitGesamtsystem?.InEntitaetLaden())
    End Sub

    ''' <summary>
    ''' Offered only for the RitzelZahnstange application.
    ''' </summary>
    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            Return {NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.RitzelZahnstange}
        End Get
    End Property

    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            ' Available in every Lastfall, because the enum's full value list is returned.
            Return Tools.GetEnumValues(Of NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)
        End Get
    End Property

    ''' <summary>
    ''' Each access builds a fresh list of two rows, one for MC and one for FC.
    ''' </summary>
    Public ReadOnly Property DruckObjekte As List(Of NORROVIO.UI.Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim result = New List(Of NORROVIO.UI.Drucken.DruckElement)

            ' Converted to display values so that the printed number and its unit match what the
            ' inputs show on screen.
            Dim mcAnzeige = Me.MC_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim fcAnzeige = Me.FC_TechnischerWert.TechnischerWert.ToAnzeigeWert()

            ' The number is formatted by the shared ZahlenformatManager, so printouts follow the
            ' same number format as the rest of the application.
            result.Add(New NORROVIO.UI.Drucken.DruckElement("norrovio_RZS_cm", "m<sub>C</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(mcAnzeige.Wert), mcAnzeige.Einheit.Einheit))
            result.Add(New NORROVIO.UI.Drucken.DruckElement("norrovio_RZS_Fv", "F<sub>C</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(fcAnzeige.Wert), fcAnzeige.Einheit.Einheit))

            Return result
        End Get
    End Property

    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            ' This control adds no extra header text to its print section.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' Language code that the print output uses to look up this section's title.
            Return "Regelstrecke_Lastausgleich"
        End Get
    End Property

#End Region

End Class
End Namespace
