' A form control that edits one mass value and keeps a whole-system mass-inertia model behind it.
' The user can type the value into MC_TechnischerWert or press BerechneMButton. That button opens
' a MassentraegheitsRechner dialog, and when the dialog is confirmed the system's mass becomes the
' value. Both paths raise ValueChanged. SetLast and GetLast move the value and the inertia model
' to and from a V5 Lastausgleich object. FillDriveControlEntityInstance copies the calculation
' value into a Fahrantrieb entity, and DruckObjekte turns the displayed value into a print row.
Imports System.ComponentModel
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb
Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Fahrantrieb
Imports NORROVIO.UI.Drucken
Imports NORROVIO.UI.Rechner

Namespace UI.Last.Controls.Fahrantrieb
''' <summary>
''' Double-clicking the control in the WinForms designer wires up ValueChanged.
''' </summary>
<DefaultEvent("ValueChanged")>
Public Class Lastausgleich
    Implements ILastSteuerelement
    Implements IDruckSteuerelement
    Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb)

    ''' <summary>
    ''' Applied to the label of MC_TechnischerWert in the constructor.
    ''' </summary>
    Private Const LabelWidth As Integer = 25

    ''' <summary>
    ''' Holds the inertia model between dialog runs. It stays Nothing until SetLast runs or the
    ''' dialog is confirmed, so GetLast and the button handler must both cope with Nothing.
    ''' </summary>
    Private _massenTraegheitGesamtsystem As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem

    Sub New()
        Me.InitializeComponent()

        ' The delegate reads MC_TechnischerWert only when the Lazy value is first read. By then
        ' InitializeComponent has created the control, so the mapping never holds Nothing.
        Me._TechnischerWertKalkulationsErgebnisKeysMapping = New System.Lazy(Of IDictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover)))(New Func(Of IDictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping))

        Me.MC_TechnischerWert.LabelWidth = LabelWidth
    End Sub

    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property Mc As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.MC_TechnischerWert.TechnischerWert
        End Get
    End Property

    Private Sub BerechneMButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechneMButton.Click


        ' Cursor.Current holds only until WinForms next handles messages. That is why it is set
        ' again after the modal dialog returns.
        Cursor.Current = Cursors.WaitCursor

        ' The Using block disposes the dialog whether it closes with OK or with Cancel.
        Using Mr = New MassentraegheitsRechner(False, True)

            'Alle Daten neu an Mr übergeben um MC zu errechnen
            Mr.GesamtSystem = Me._massenTraegheitGesamtsystem

            ' Any result other than OK leaves both the stored model and the displayed value
            ' unchanged.
            If Mr.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                Cursor.Current = Cursors.WaitCursor

                ''Ausgleichsmasse im Lastausgleich setzen
                Me._massenTraegheitGesamtsystem = Mr.GesamtSystem
                ' The model's mass goes into the calculation value. ValueChanged is then raised
                ' explicitly so listeners see the change made by the dialog.
                Me.MC_TechnischerWert.KalkWert = Me._massenTraegheitGesamtsystem.Entity.Masse

                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If

        End Using

    End Sub


    ''' <summary>
    ''' Passes edits typed into the value control on as the control's own ValueChanged.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) Handles MC_TechnischerWert.ValueChanged
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

#Region "Last"

    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))) Implements ILastSteuerelement.TechnischerWertKalkulationsErgebnisKeysMapping

    ''' <summary>
    ''' All four calculation results map to the same field. Hovering over maximum or mean output
    ''' torque, or maximum or mean radial force, therefore highlights this one value. Dictionary.Add
    ''' throws on a repeated key, so each key needs a distinct result name.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))
        Dim mapping = New Dictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))
        mapping.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MaxAbtriebsdrehmoment)), {Me.MC_TechnischerWert})
        mapping.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MittleresAbtriebsdrehmoment7)), {Me.MC_TechnischerWert})
        mapping.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MaxRadialkraft)), {Me.MC_TechnischerWert})
        mapping.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MittlereRadialkraft)), {Me.MC_TechnischerWert})
        Return mapping
    End Function

    Public Property Getriebe As NORROVIO.DriveControl.Entities.Getriebe Implements ILastSteuerelement.Getriebe

    Public Property Umgebungsbedingungen As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastSteuerelement.Umgebungsbedingungen

    Public Property Motor As NORROVIO.DriveControl.Entities.Motor Implements ILastSteuerelement.Motor

    Public Property RegelstreckenGuid As Guid Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).RegelstreckenGuid

    Public Property LetzteKalkulation As NORROVIO.UI.Manager.RegelstreckeKalkuliertEventArgs Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).LetzteKalkulation

    ''' <summary>
    ''' Tells callers which serialized load type this control handles.
    ''' </summary>
    Public ReadOnly Property UnterstuetzerLastTyp As NORROVIO.Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return LastTyp.Lastausgleich
        End Get
    End Property


    ''' <summary>
    ''' Clears only the displayed value and leaves the stored inertia model as it is.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        Me.MC_TechnischerWert.ResetValue()
    End Sub

    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).FillDriveControlEntityInstance
        ' Uses the calculation value, not the display value, so the entity receives it in the unit
        ' used for calculation.
        driveControlEntityInstance.mc = Me.Mc.GetKalkWert()
    End Sub

    ''' <summary>
    ''' Empty, so this control applies no defaults.
    ''' </summary>
    Public Sub SetDefaults() Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).SetDefaults
    End Sub

    ''' <summary>
    ''' Packs the current value and the inertia model into a new serialization object on each call.
    ''' The ?. operator passes Nothing when no model is held.
    ''' </summary>
    Public Function GetLast() As NORROVIO.Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
        Dim lastEntity As New NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Fahrantrieb.Lastausgleich
        lastEntity.Ausgleichsmasse = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Mc)
        lastEntity.MassentraegheitGesamtsystem = NORROVIO.Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(Me._massenTraegheitGesamtsystem?.Entity)

        Return lastEntity

    End Function

    ''' <summary>
    ''' The CType cast throws InvalidCastException for any other LastObjekt subtype. The saved value
    ''' is converted using the control's MassID. A new Gesamtsystem is always created, even when the
    ''' saved model is missing and ?. yields Nothing.
    ''' </summary>
    Public Sub SetLast(lastEntity As NORROVIO.Serialization.V5.Regelstrecke.LastObjekt, norrovioApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast

        Dim alaEntity = CType(lastEntity, NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Fahrantrieb.Lastausgleich)
        Me.MC_TechnischerWert.TechnischerWert = alaEntity.Ausgleichsmasse.ToDriveControl(Me.MC_TechnischerWert.MassID)
        Me._massenTraegheitGesamtsystem = New NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(alaEntity.MassentraegheitGesamtsystem?.InEntitaetLaden())

    End Sub

    ''' <summary>
    ''' Offered only for the Fahrantrieb application.
    ''' </summary>
    ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            Return {DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Fahrantrieb}
        End Get
    End Property

    ''' <summary>
    ''' Enumerates every Lastfall value, so the control applies to all load cases.
    ''' </summary>
    ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            Return Tools.GetEnumValues(Of Lastfall)()
        End Get
    End Property

#End Region

#Region "Druck"

    ''' <summary>
    ''' Builds a new list on each read and does not cache it.
    ''' </summary>
    ReadOnly Property DruckObjekte As List(Of DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get

            Dim dElements = New List(Of DruckElement)

            Dim molWert As NORROVIO.DriveControl.Einheiten.TechnischerWert

            ' Converts the value to its display unit, so the printed number and unit match what
            ' the user sees.
            molWert = Me.MC_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            ' The label uses HTML subscript markup, and the number is formatted by the shared
            ' ZahlenformatManager.
            dElements.Add(New DruckElement("norrovio_RZS_cm", "m<sub>C</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(molWert.Wert), molWert.Einheit.Einheit))

            Return dElements
        End Get
    End Property


    ''' <summary>
    ''' Returning Nothing means this control adds no header text.
    ''' </summary>
    ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Language code used to look up this control's caption in printouts.
    ''' </summary>
    ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            Return "Regelstrecke_Lastausgleich"
        End Get
    End Property
#End Region

End Class
End Namespace
