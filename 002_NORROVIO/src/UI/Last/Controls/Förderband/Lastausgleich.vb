' Edits the compensation mass of a conveyor belt control path and keeps it in the
' MC_TechnischerWert field. The mass can be typed in or taken from the mass-inertia calculator
' dialog. The calculator's total system is kept in _massenTraegheitGesamtsystem between dialog
' openings, and GetLast and SetLast store and restore it together with the mass. Edits from either
' source are passed on as the ValueChanged event. The control also maps four calculation results
' to the mass field for highlighting and supplies one print element for the mass.
Imports System.ComponentModel
Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Drucken
Imports NORROVIO.UI.Last.Controls.Highlight
Imports NORROVIO.UI.Manager

Namespace UI.Last.Controls.Förderband
''' <summary>
''' Steuerelement zum bearbeiten Last - Lastausgleich einer Förderband Regelstrecke
''' </summary>
<DefaultEvent("ValueChanged")>
Public Class Lastausgleich
    Inherits NorrovioControl
    Implements ILastSteuerelement
    Implements IDruckSteuerelement
    Implements ILastControl(Of DriveControl.Regelstrecke.Last.Foerderband.Foerderband)

#Region "Eigenschaften"


    ''' <summary>
    ''' Liefert die eingestellte Ausgleichsmasse des Förderbandes.
    ''' </summary>
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property MC() As DriveControl.Einheiten.TechnischerWert

        Get
            ' Reads straight from the editing field, so FillDriveControlEntityInstance and GetLast
            ' always see what the field currently shows.
            Return MC_TechnischerWert.TechnischerWert
        End Get
    End Property


#End Region

#Region "Eigenschaften"

    ''' <summary>
    ''' The constructor applies this to the mass field's label.
    ''' </summary>
    Const LabelWidth As Integer = 25
    ''' <summary>
    ''' Die zu unterstützende Last
    ''' </summary>
    Public ReadOnly Property UnterstuetzerLastTyp() As Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return Serialization.LastTyp.Lastausgleich
        End Get
    End Property

#End Region

#Region "Membervariablen"
    ''' <summary>
    ''' Nothing until the calculator dialog returns OK or SetLast runs. It is handed back to the
    ''' dialog on the next opening, so the user continues from the last calculated system.
    ''' </summary>
    Private _massenTraegheitGesamtsystem As [Lib].Rechner.Mtr.Gesamtsystem

#End Region

#Region "Events"
    ''' <summary>
    ''' Raised both for direct edits of the mass field and after the calculator dialog is confirmed.
    ''' </summary>
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Foerderband.Foerderband).ValueChanged

#End Region

#Region "IContainerInformation"

    Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastSteuerelement.LetzteKalkulation

    Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastSteuerelement.Getriebe

    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastSteuerelement.Umgebungsbedingungen

    Public Property Motor As DriveControl.Entities.Motor Implements ILastSteuerelement.Motor

    Public Property RegelstreckenGuid As Guid Implements ILastSteuerelement.RegelstreckenGuid

#End Region

#Region "Events"

    Private Sub BerechneMButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechneMButton.Click
        ' The wait cursor covers the construction of the calculator dialog.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Using MassentraegheitsRechner As New UI.Rechner.MassentraegheitsRechner(False, True)
            ' Passes the remembered system so the dialog starts from it. On first use this is
            ' still Nothing.
            MassentraegheitsRechner.GesamtSystem = _massenTraegheitGesamtsystem
            ' Cancel leaves both the remembered system and the mass field untouched.
            If MassentraegheitsRechner.ShowDialog(Me) = DialogResult.OK Then
                ' Set again after the modal dialog closes, because the dialog can change the
                ' current cursor.
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                _massenTraegheitGesamtsystem = MassentraegheitsRechner.GesamtSystem

                ' Only the total mass of the calculated system goes into the field, as its
                ' calculated value.
                MC_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Masse
                ' Raised explicitly here, so a confirmed calculation is always announced to
                ' listeners.
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Passes edits of the mass field on as this control's own event, with empty arguments.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(ByVal sender As Object, ByVal e As [Lib].EventArgs.TechnischerWertValueChangedEventArgs) Handles _
       MC_TechnischerWert.ValueChanged
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub
#End Region

#Region "Interface"
    ''' <summary>
    ''' Kalkulationsergebnisse die in dem Steurelement angezeigt werden 
    ''' und gehighlightet werden können
    ''' </summary>
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping() As _
        Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) _
        Implements ILastControl(Of DriveControl.Regelstrecke.Last.Foerderband.Foerderband).TechnischerWertKalkulationsErgebnisKeysMapping

    ''' <summary>
    ''' Stellt einen Mapping zwischen Kalkulationsergebnisse und Steuerelemente zur verfügung,
    ''' die die Kalkulationsergebnisse anzeigen 
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        ' Built once through the Lazy in the constructor. Each key names an application result by
        ' its property name on Berechnungsergebnisse.
        Dim result = New Dictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))


        ' All four results (maximum and mean output torque, maximum and mean radial force) point
        ' at the single mass field, so highlighting any of them marks that field.
        result.Add(
            New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation,
                                           NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.
                                               MaxAbtriebsdrehmoment)), {MC_TechnischerWert})
        result.Add(
            New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation,
                                                NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.
                                                    MittleresAbtriebsdrehmoment7)), {MC_TechnischerWert})
        result.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation,
                                           NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.
                                               MaxRadialkraft)), {MC_TechnischerWert})
        result.Add(
            New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation,
                                                NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.
                                                    MittlereRadialkraft)), {MC_TechnischerWert})
        Return result

    End Function

#End Region

#Region "Konstruktor"

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' The Lazy defers building the dictionary until Value is first read. By then
        ' InitializeComponent has created MC_TechnischerWert, which the entries reference.
        TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)
        MC_TechnischerWert.LabelWidth = LabelWidth
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

#End Region

    ''' <summary>
    ''' Only the field is reset. The remembered calculator system stays and is still used by the
    ''' next dialog and by GetLast.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        MC_TechnischerWert.ResetValue()
    End Sub

    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.Foerderband.Foerderband) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Foerderband.Foerderband).FillDriveControlEntityInstance
        With driveControlEntityInstance
            ' Writes the calculated value of the mass into the entity's mc field.
            .mc = MC.GetKalkWert
        End With
    End Sub

    Public Sub SetDefaults() Implements ILastControl(Of DriveControl.Regelstrecke.Last.Foerderband.Foerderband).SetDefaults

    End Sub

#Region "Interface ILastSteuerelement"

    Public Function GetLast() As Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
        Dim r As New Serialization.V5.Regelstrecke.LastObjekte.Förderband.Lastausgleich()
        ' Stores the mass as a serializable technical value.
        r.Ausgleichsmasse = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(MC)
        ' The null-conditional passes Nothing as the entity when no calculator system exists yet.
        r.MassentraegheitGesamtsystem = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystem?.Entity)

        Return r
    End Function

    Public Sub SetLast(lastEntity As Serialization.V5.Regelstrecke.LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
        ' The cast throws if a load object of another type is passed in.
        Dim l = CType(lastEntity, Serialization.V5.Regelstrecke.LastObjekte.Förderband.Lastausgleich)
        ' Rebuilds the technical value in the unit given by the field's MassID.
        MC_TechnischerWert.TechnischerWert = l.Ausgleichsmasse.ToDriveControl(MC_TechnischerWert.MassID)
        ' A new Gesamtsystem is created even when the stored system is missing; in that case the
        ' constructor receives Nothing.
        Me._massenTraegheitGesamtsystem = New [Lib].Rechner.Mtr.Gesamtsystem(l.MassentraegheitGesamtsystem?.InEntitaetLaden)

    End Sub


    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen

        Get
            ' Offers this control only for the conveyor belt application.
            Return {DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Förderband}
        End Get
    End Property

    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle

        Get
            ' Every value of the Lastfall enumeration is accepted, so the control is offered for
            ' every load case.
            Return Tools.GetEnumValues(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)()
        End Get
    End Property

#End Region

#Region "IDruckSteuerelement"

    Public ReadOnly Property DruckObjekte As List(Of DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim result As New List(Of DruckElement)

            ' Converts to the display value, so the printed number and unit match what the field
            ' shows.
            Dim tw = MC_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            ' Labels the entry m with subscript C, using the HTML sub tag. The number is formatted
            ' by the shared number-format manager.
            result.Add(New DruckElement("norrovio_RZS_cm", "m<sub>C</sub>",
                                        DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(tw.Wert),
                                        tw.Einheit.Einheit))

            Return result
        End Get
    End Property

    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            ' This control prints no header text.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' Language code looked up for the printed caption of this load.
            Return "Regelstrecke_Lastausgleich"
        End Get
    End Property

#End Region
End Class
End Namespace
