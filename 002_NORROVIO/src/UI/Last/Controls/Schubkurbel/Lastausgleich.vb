' Edits four values (MA, JA, LA, DA) of a load on a slider crank, each held by its own
' TechnischerWert input control, and moves them between those inputs, the drive entity, the
' serialized load object and print elements. Edits in any input, or a confirmed run of the inertia
' calculator dialog, are passed on as one ValueChanged event with empty arguments. The
' _massenTraegheitGesamtsystem field keeps the calculator's state between dialog openings. GetLast
' saves that state with the load and SetLast restores it, so a reopened dialog starts from the
' last result.
Imports System.ComponentModel.Container
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Last
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen
Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.Serialization.V5.Regelstrecke

Namespace UI.Last.Controls.Schubkurbel
''' <summary>
''' Makes ValueChanged the event the designer wires up on double-click.
''' </summary>
<System.ComponentModel.DefaultEvent("ValueChanged")>
Public Class Lastausgleich
    Implements ILastSteuerelement
    Implements IDruckSteuerelement
    Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel)

    ''' <summary>
    ''' Shared label width, set on all four inputs so their captions line up.
    ''' </summary>
    Private Const LabelWidth As Integer = 25
    ''' <summary>
    ''' Calculator state. It is Nothing until the dialog is confirmed or SetLast runs, and is then
    ''' handed back to the dialog on its next opening.
    ''' </summary>
    Private _massenTraegheitGesamtsystem As Gesamtsystem

    ''' <summary>
    ''' Always raised with LastControlValueChangedEventArgs.Empty, so handlers must read the current
    ''' values back from the control.
    ''' </summary>
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

    ''' <summary>
    ''' InitializeComponent must run first because it creates the four inputs configured below.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        DA_TechnischerWert.LabelWidth = LabelWidth
        MA_TechnischerWert.LabelWidth = LabelWidth
        JA_TechnischerWert.LabelWidth = LabelWidth
        LA_TechnischerWert.LabelWidth = LabelWidth
    End Sub

    ''' <summary>
    ''' Live value of the input control, read by FillDriveControlEntityInstance and GetLast.
    ''' </summary>
    <ComponentModel.Browsable(False)>
    <ComponentModel.[ReadOnly](True)>
    Public ReadOnly Property MA() As DriveControl.Einheiten.TechnischerWert
        Get
            Return MA_TechnischerWert.TechnischerWert
        End Get
    End Property
    <ComponentModel.Browsable(False)>
    <ComponentModel.[ReadOnly](True)>
    Public ReadOnly Property JA() As DriveControl.Einheiten.TechnischerWert
        Get
            Return JA_TechnischerWert.TechnischerWert
        End Get
    End Property
    <ComponentModel.Browsable(False)>
    <ComponentModel.[ReadOnly](True)>
    Public ReadOnly Property LA() As DriveControl.Einheiten.TechnischerWert
        Get
            Return LA_TechnischerWert.TechnischerWert
        End Get
    End Property
    <ComponentModel.Browsable(False)>
    <ComponentModel.[ReadOnly](True)>
    Public ReadOnly Property DA() As DriveControl.Einheiten.TechnischerWert
        Get
            Return DA_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' Both buttons open the same dialog, and a confirmed run updates MA and JA together, whichever
    ''' button was pressed. On Cancel nothing changes and no event is raised.
    ''' </summary>
    Private Sub BerechneMtRechner_Click(sender As Object, e As System.EventArgs) Handles BerechneMAButton.Click, BerechneJAButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' The Using block disposes the modal dialog on every path, including Cancel.
        Using massentraegheitsRechner As Rechner.MassentraegheitsRechner = New Rechner.MassentraegheitsRechner(False, True)
            massentraegheitsRechner.GesamtSystem = _massenTraegheitGesamtsystem

            If massentraegheitsRechner.ShowDialog(Me) = DialogResult.OK Then
                ' The wait cursor is set again after the modal dialog closes, before the results
                ' are applied.
                Cursor.Current = Cursors.WaitCursor
                _massenTraegheitGesamtsystem = massentraegheitsRechner.GesamtSystem

                ' Only the KalkWert of each input is replaced. LA and DA are not touched by the
                ' calculator.
                MA_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Masse
                JA_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Traegheit

                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' All four inputs funnel into this control's single ValueChanged event.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles MA_TechnischerWert.ValueChanged, JA_TechnischerWert.ValueChanged, LA_TechnischerWert.ValueChanged, DA_TechnischerWert.ValueChanged
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of UI.Controls.IHighlightErgebnisHover))
        Dim mapping As New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of UI.Controls.IHighlightErgebnisHover))

        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"), New UI.Controls.IHighlightErgebnisHover() {MA_TechnischerWert, JA_TechnischerWert, LA_TechnischerWert, DA_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"), New UI.Controls.IHighlightErgebnisHover() {MA_TechnischerWert, LA_TechnischerWert, DA_TechnischerWert})

        Return mapping
    End Function

    ''' <summary>
    ''' Copies the value from GetKalkWert of each input onto the entity. The entity's other members
    ''' are left as they were.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).FillDriveControlEntityInstance
        driveControlEntityInstance.mA = MA.GetKalkWert
        driveControlEntityInstance.JA = JA.GetKalkWert
        driveControlEntityInstance.lA = LA.GetKalkWert
        driveControlEntityInstance.dA = DA.GetKalkWert
    End Sub

    ''' <summary>
    ''' Clears only the four inputs. _massenTraegheitGesamtsystem is kept, so the next calculator
    ''' opening still starts from the earlier state.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        MA_TechnischerWert.ResetValue()
        JA_TechnischerWert.ResetValue()
        LA_TechnischerWert.ResetValue()
        DA_TechnischerWert.ResetValue()
    End Sub

    ''' <summary>
    ''' Does nothing. The interface requires it, and this control sets no defaults.
    ''' </summary>
    Public Sub SetDefaults() Implements ILastSteuerelement.SetDefaults
    End Sub

    ''' <summary>
    ''' Tells the host which serialized load type this control handles.
    ''' </summary>
    Public ReadOnly Property UnterstuetzerLastTyp As Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return Serialization.LastTyp.Lastausgleich
        End Get
    End Property

    ''' <summary>
    ''' Builds a new serialized object from the current values on each call. The ?. operator passes
    ''' Nothing for the calculator state when the dialog has never been confirmed and SetLast has
    ''' not run.
    ''' </summary>
    Public Function GetLast() As LastObjekt Implements ILastControl.GetLast
        Dim lastausgleichObjekt As New LastObjekte.Schubkurbel.Lastausgleich() With {
            .AusgleichsmasseKurbel = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(MA),
            .MassenträgheitAusgleichsmasse = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(JA),
            .AbstandAusgleichsmasseKurbeldrehpunkt = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(LA),
            .WinkelAusgleichsmasseKurbel = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(DA),
            .MassentraegheitGesamtsystem = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystem?.Entity)
        }

        Return lastausgleichObjekt
    End Function

    Public Sub SetLast(lastEntity As LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
        ' Implicit narrowing conversion. An InvalidCastException is thrown if lastEntity is not a
        ' Lastausgleich.
        Dim lastausgleichObjekt As LastObjekte.Schubkurbel.Lastausgleich = lastEntity
        ' Each stored value is converted using the MassID of its own input control.
        MA_TechnischerWert.TechnischerWert = lastausgleichObjekt.AusgleichsmasseKurbel.ToDriveControl(MA_TechnischerWert.MassID)
        JA_TechnischerWert.TechnischerWert = lastausgleichObjekt.MassenträgheitAusgleichsmasse.ToDriveControl(JA_TechnischerWert.MassID)
        LA_TechnischerWert.TechnischerWert = lastausgleichObjekt.AbstandAusgleichsmasseKurbeldrehpunkt.ToDriveControl(LA_TechnischerWert.MassID)
        DA_TechnischerWert.TechnischerWert = lastausgleichObjekt.WinkelAusgleichsmasseKurbel.ToDriveControl(DA_TechnischerWert.MassID)

        ' A new Gesamtsystem is created on every call. When the stored object has no calculator
        ' state, the ?. operator passes Nothing to its constructor.
        _massenTraegheitGesamtsystem = New Gesamtsystem(lastausgleichObjekt.MassentraegheitGesamtsystem?.InEntitaetLaden)
    End Sub

    ''' <summary>
    ''' Offers this control only for the Schubkurbel application.
    ''' </summary>
    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            Return {DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Schubkurbel}
        End Get
    End Property

    ''' <summary>
    ''' Returns every value of the Lastfall enum, so no load case excludes this control.
    ''' </summary>
    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            Return Tools.GetEnumValues(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)
        End Get
    End Property

    ''' <summary>
    ''' Builds a new list on each read with four elements, in the order MA, JA, LA, DA. Each value
    ''' is converted by ToAnzeigeWert and formatted with ZahlenformatManager, and the unit text
    ''' comes from the converted value.
    ''' </summary>
    Public ReadOnly Property DruckObjekte As List(Of Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim druckElemente As List(Of Drucken.DruckElement) = New List(Of Drucken.DruckElement)

            Dim maAnzeige = MA_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim jaAnzeige = JA_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim laAnzeige = LA_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim daAnzeige = DA_TechnischerWert.TechnischerWert.ToAnzeigeWert

            druckElemente.Add(New Drucken.DruckElement("norrovio_lblMAusgleichKurbel", "m<sub>A</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(maAnzeige.Wert), maAnzeige.Einheit.Einheit))
            druckElemente.Add(New Drucken.DruckElement("norrovio_lblJAusgleichKurbel", "J<sub>A</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(jaAnzeige.Wert), jaAnzeige.Einheit.Einheit))
            druckElemente.Add(New Drucken.DruckElement("norrovio_lblLAusgleichmasse", "l<sub>A</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(laAnzeige.Wert), laAnzeige.Einheit.Einheit))
            druckElemente.Add(New Drucken.DruckElement("norrovio_WinkelAMzurKurbel", "d<sub>A</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(daAnzeige.Wert), daAnzeige.Einheit.Einheit))

            Return druckElemente
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing, so no header text is supplied for printing.
    ''' </summary>
    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Getriebe, Umgebungsbedingungen, Motor, RegelstreckenGuid and LetzteKalkulation are set by
    ''' the host through the interface. Nothing in this control reads them.
    ''' </summary>
    Public Property Getriebe As Entities.Getriebe Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).Getriebe

    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).Umgebungsbedingungen

    Public Property Motor As Entities.Motor Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).Motor

    Public Property RegelstreckenGuid As Guid Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).RegelstreckenGuid

    Public Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).LetzteKalkulation

    ''' <summary>
    ''' The mapping is built on first access through AddressOf and then cached for the control's
    ''' lifetime.
    ''' </summary>
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of UI.Controls.IHighlightErgebnisHover))) = New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of UI.Controls.IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).TechnischerWertKalkulationsErgebnisKeysMapping

    ''' <summary>
    ''' Fixed code string returned to the host through ILastSteuerelement.
    ''' </summary>
    Public ReadOnly Property BezeichnungSprachcode As String Implements ILastSteuerelement.BezeichnungSprachcode
        Get
            Return "Regelstrecke_Lastausgleich"
        End Get
    End Property
End Class
End Namespace
