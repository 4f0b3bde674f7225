' A WinForms control that edits the load of a spindle drive as two values, an additional process
' force (FP) and a load mass (M), each held by its own child TechnischerWert control. SetLast
' fills both children from a serialized V5 spindle load and rebuilds the stored mass-inertia
' system, while GetLast writes the children and that system back into a new serialized object.
' FillDriveControlEntityInstance copies the current calc values into the drive-control Spindel
' entity. A change in either child, or a confirmed run of the mass-inertia calculator, raises
' ValueChanged. The control also supplies print elements and a lazily built map from
' calculation-result keys to the two inputs.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Drucken
Imports NORROVIO.UI.Interfaces
Imports NORROVIO.UI.Rechner
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.UI.Manager
Imports NORROVIO.UI.Common
Imports NORROVIO.Extensions
Imports NORROVIO.[Lib].EventArgs

Namespace UI.Last.Controls.Spindel
''' <summary>
''' Makes ValueChanged the event the designer wires up when the control is double-clicked.
''' </summary>
<System.ComponentModel.DefaultEvent("ValueChanged")>
Public Class Last
    Inherits NorrovioControl
    Implements ILastSteuerelement, IDruckSteuerelement, ILastControl(Of DriveControl.Regelstrecke.Last.Spindel.Spindel)

    ''' <summary>
    ''' Applied to both child controls in the constructor so their labels line up.
    ''' </summary>
    Private Const LabelWidth As Integer = 25
    ''' <summary>
    ''' Holds the calculator's last result. It is Nothing until the dialog is confirmed or SetLast
    ''' runs, and it is handed back to the dialog so the dialog reopens with the previous system.
    ''' </summary>
    Dim _massenTraegheitGesamtsystem As [Lib].Rechner.Mtr.Gesamtsystem
    ''' <summary>
    ''' Always raised with Empty arguments, so listeners must read FP and M again to get the new
    ''' values.
    ''' </summary>
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastControl.ValueChanged

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' The mapping holds references to FP_TechnischerWert and M_TechnischerWert, so it must be
        ' created after InitializeComponent. Lazy also defers building it until first access.
        TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)
        FP_TechnischerWert.LabelWidth = LabelWidth
        M_TechnischerWert.LabelWidth = LabelWidth
    End Sub

    <ComponentModel.Browsable(False)>
    <ComponentModel.ReadOnly(True)>
    Public ReadOnly Property FP As DriveControl.Einheiten.TechnischerWert
        Get
            Return FP_TechnischerWert.TechnischerWert
        End Get
    End Property

    <ComponentModel.Browsable(False)>
    <ComponentModel.ReadOnly(True)>
    Public ReadOnly Property M As DriveControl.Einheiten.TechnischerWert
        Get
            Return M_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' Shows the calculator modally. On Cancel, both the mass field and the stored system are left
    ''' unchanged.
    ''' </summary>
    Private Sub BerechneMButton_Click(sender As Object, e As EventArgs) Handles BerechneMButton.Click
        Cursor.Current = Cursors.WaitCursor

        Using berechnerForm As New MassentraegheitsRechner(False, True) With {
                .GesamtSystem = _massenTraegheitGesamtsystem
                }
            If berechnerForm.ShowDialog(Me) = DialogResult.OK Then
                ' The wait cursor is set again after the dialog closes so it covers the update
                ' that follows.
                Cursor.Current = Cursors.WaitCursor
                _massenTraegheitGesamtsystem = berechnerForm.GesamtSystem
                ' Only the mass of the computed total system is carried into the mass input, as
                ' its calc value.
                M_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Masse

                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' A single handler serves both child controls; their own event arguments are discarded.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles M_TechnischerWert.ValueChanged, FP_TechnischerWert.ValueChanged
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

    Public ReadOnly Property UnterstuetzerLastTyp As Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return Serialization.LastTyp.Last
        End Get
    End Property

    Public Sub FillDriveControlEntityInstance(ByVal driveControlEntityInstance As DriveControl.Regelstrecke.Last.Spindel.Spindel) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Spindel.Spindel).FillDriveControlEntityInstance
        ' Uses each child's calc value (GetKalkWert), not the displayed TechnischerWert.
        driveControlEntityInstance.m = M.GetKalkWert()
        driveControlEntityInstance.Fp = FP.GetKalkWert()
    End Sub
    ''' <summary>
    ''' Clears only the two inputs. _massenTraegheitGesamtsystem survives, so a later GetLast still
    ''' serializes the earlier inertia system.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        FP_TechnischerWert.ResetValue()
        M_TechnischerWert.ResetValue()
    End Sub

    ''' <summary>
    ''' Intentionally empty; this load sets no defaults.
    ''' </summary>
    Public Sub SetDefaults() Implements ILastSteuerelement.SetDefaults
    End Sub

    ''' <summary>
    ''' Returns a fresh object on each call. Because of the ?. operator, a missing inertia system is
    ''' passed as Nothing to AusEntitaetEinlesen.
    ''' </summary>
    Public Function GetLast() As Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
        Dim lastEntity = New Serialization.V5.Regelstrecke.LastObjekte.Spindel.Last

        lastEntity.ZusätzlicheProzesskraft = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(FP)
        lastEntity.MasseLast = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(M)

        ' Temporär hinzugefügt - Wird bereits bei Berechnung gespeichert
        lastEntity.MassentraegheitGesamtsystem =
            Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystem?.Entity)
        Return lastEntity
    End Function
    ''' <summary>
    ''' DirectCast throws InvalidCastException for any LastObjekt that is not a spindle Last. Each
    ''' stored value is converted using the MassID of its target child. A new Gesamtsystem is always
    ''' created, even when the serialized inertia part is Nothing.
    ''' </summary>
    Public Sub SetLast(lastEntity As Serialization.V5.Regelstrecke.LastObjekt, norrovioApps As NORROVIOApps) Implements ILastControl.SetLast
        Dim spindelLast As Serialization.V5.Regelstrecke.LastObjekte.Spindel.Last = DirectCast(lastEntity, Serialization.V5.Regelstrecke.LastObjekte.Spindel.Last)

        FP_TechnischerWert.TechnischerWert = spindelLast.ZusätzlicheProzesskraft.ToDriveControl(FP_TechnischerWert.MassID)
        M_TechnischerWert.TechnischerWert = spindelLast.MasseLast.ToDriveControl(M_TechnischerWert.MassID)

        ' Temporär hinzugefügt - Wird bereits bei Berechnung gespeichert
        _massenTraegheitGesamtsystem = New [Lib].Rechner.Mtr.Gesamtsystem(spindelLast.MassentraegheitGesamtsystem?.InEntitaetLaden())
    End Sub

    ''' <summary>
    ''' Builds a new one-element list on every read; the only entry is Spindel.
    ''' </summary>
    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of Applikation) Implements ILastControl.ZugeordneteApplikationen
        Get
            Return New Applikation() {Applikation.Spindel}.ToList()
        End Get
    End Property

    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of Lastfall) Implements ILastControl.ZugeordneteLastfälle
        Get
            ' The load cases this control is offered for: constant speed, triangular and
            ' trapezoidal operation.
            Return New Lastfall() {Lastfall.KonstDrehzahl, Lastfall.Dreieckbetrieb, Lastfall.Trapezbetrieb}.ToList()
        End Get
    End Property

    Public Property Getriebe As Entities.Getriebe Implements ILastControl.Getriebe
    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl.Umgebungsbedingungen
    Public Property Motor As DriveControl.Entities.Motor Implements ILastControl.Motor
    Public Property RegelstreckenGuid As Guid Implements ILastControl.RegelstreckenGuid
    Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastControl.LetzteKalkulation
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastControl.TechnischerWertKalkulationsErgebnisKeysMapping

    ''' <summary>
    ''' All three keys, each made of the Applikation group plus a result name, map to the same pair
    ''' of inputs. Highlighting any of those results therefore marks both the force and mass fields.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        Dim dictionary As New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        dictionary.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"), New IHighlightErgebnisHover() {FP_TechnischerWert, M_TechnischerWert})
        dictionary.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"), New IHighlightErgebnisHover() {FP_TechnischerWert, M_TechnischerWert})
        dictionary.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAxialkraft"), New IHighlightErgebnisHover() {FP_TechnischerWert, M_TechnischerWert})
        Return dictionary
    End Function

#Region "Drucken"

    ''' <summary>
    ''' Rebuilt on every read. Each value is converted to its display unit, its number is formatted
    ''' by ZahlenformatManager, and it is paired with the unit's name.
    ''' </summary>
    Public ReadOnly Property DruckObjekte As List(Of DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim drucken As New List(Of DruckElement)
            Dim fpWert = FP_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim mWert = M_TechnischerWert.TechnischerWert.ToAnzeigeWert
            drucken.Add(New DruckElement("norrovio_RZS_Fp", "F<sub>P</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(fpWert.Wert), fpWert.Einheit.Einheit))
            drucken.Add(New DruckElement("norrovio_TTLastmasse", "m", ZahlenformatManager.Instance.GetZahlFormatiert(mWert.Wert), mWert.Einheit.Einheit))

            Return drucken
        End Get
    End Property

    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            ' No header text is supplied for this control.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' Code of the caption used for this control's print section.
            Return "Regelstrecke_Last"
        End Get
    End Property
#End Region

End Class
End Namespace
