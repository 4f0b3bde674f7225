' Provides the input panel for a belt (Riemen) load: process torque TP and load inertia JL, each
' entered in its own technical-value field. JL can also come from the inertia calculator dialog,
' whose state is kept in _massenTraegheitGesamtsystem so that the next dialog opens with it and it
' is saved with the load. Every edit, including one from the dialog, is passed on as this
' control's ValueChanged. The same two values are saved to and loaded from the V5 belt load
' object, copied into the DriveControl belt entity, mapped to calculation result keys for
' highlighting, and turned into print elements.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Extensions
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.V5
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Riemen
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Drucken
Imports NORROVIO.UI.Rechner
Imports NORROVIO.UI.Manager

Namespace UI.Last.Controls.Riemen
''' <summary>
''' Letzte Steuerelemente für Last Typ Band/Riemen
''' </summary>
''' <remarks></remarks>
<ComponentModel.DefaultEvent("ValueChanged")>
Public Class Last
    Inherits NorrovioControl
    Implements ILastSteuerelement
    Implements IDruckSteuerelement
    Implements ILastControl(Of DriveControl.Regelstrecke.Last.Riemen.Riemen)

#Region "Fields"

    ''' <summary>
    ''' Applied to both input fields in the constructor so their labels line up.
    ''' </summary>
    Private Const LabelWidth As Integer = 25

    'Die Rechnergruppe
    Private _massenTraegheitGesamtsystem As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem

#End Region 'Fields

    Public Sub New()
        InitializeComponent()
        ' Lazy means the mapping is built on first access to Value. It refers to the two fields
        ' that InitializeComponent creates.
        TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)
        TP_TechnischerWert.LabelWidth = LabelWidth
        JL_TechnischerWert.LabelWidth = LabelWidth
    End Sub

#Region "Calc Properties"

    ' Einheit: Nm
    <ComponentModel.Browsable(False)>
    <ComponentModel.ReadOnly(True)>
    Public ReadOnly Property TP As DriveControl.Einheiten.TechnischerWert
        Get
            ' Returns the field's current value object; the Nm unit is only what the comment above
            ' states.
            Return TP_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' Raised with empty arguments, so handlers cannot tell which value changed and must read TP
    ''' and JL again.
    ''' </summary>
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

    ' Einheit: kgm²
    <ComponentModel.Browsable(False)>
    <ComponentModel.ReadOnly(True)>
    Public ReadOnly Property JL As DriveControl.Einheiten.TechnischerWert
        Get
            Return JL_TechnischerWert.TechnischerWert
        End Get
    End Property

#End Region 'Calc Properties

#Region "Event methods"

    Private Sub BerechneJLButton_Click(sender As Object, e As System.EventArgs) Handles BerechneJLButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' The current calculator state is handed to the dialog, so earlier calculator entries are
        ' shown again; Using disposes the dialog afterwards.
        Using rechnerDialog = New NORROVIO.UI.Rechner.MassentraegheitsRechner(False, True) With {.GesamtSystem = _massenTraegheitGesamtsystem}
            ' On Cancel, both the stored calculator state and JL stay unchanged.
            If rechnerDialog.ShowDialog(owner:=Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                _massenTraegheitGesamtsystem = rechnerDialog.GesamtSystem
                ' Only the total inertia from the calculator is kept as JL's calculation value; TP
                ' is not touched.
                JL_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Traegheit
                ' Raised explicitly so that hosts learn of the dialog result whatever the field
                ' itself reports.
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Both fields share this handler and forward any change as the control-level event.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) Handles TP_TechnischerWert.ValueChanged, JL_TechnischerWert.ValueChanged
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

#End Region 'Event methods


#Region "Zur Parametrierung von Letzten Controls für den Calc"

    ''' <summary>
    ''' Both result keys belong to the Applikation group, and each maps to both fields, so a hover
    ''' over either result highlights TP and JL together.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        ' Mapping definieren
        Dim mapping = New Dictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))

        mapping.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"), {Me.TP_TechnischerWert, Me.JL_TechnischerWert})
        mapping.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"), {Me.TP_TechnischerWert, Me.JL_TechnischerWert})

        Return mapping
    End Function

    ''' <summary>
    ''' This and the following properties are filled in by the host; nothing in this class reads
    ''' them.
    ''' </summary>
    Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastControl(Of DriveControl.Regelstrecke.Last.Riemen.Riemen).Getriebe

    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of DriveControl.Regelstrecke.Last.Riemen.Riemen).Umgebungsbedingungen

#Region "register values into regelstrecke"

    Public Property Motor As DriveControl.Entities.Motor Implements ILastControl(Of DriveControl.Regelstrecke.Last.Riemen.Riemen).Motor

    Public Property RegelstreckenGuid As Guid Implements ILastControl(Of DriveControl.Regelstrecke.Last.Riemen.Riemen).RegelstreckenGuid

    Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastControl(Of DriveControl.Regelstrecke.Last.Riemen.Riemen).LetzteKalkulation

#End Region 'return changes into regelstrecke

    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Riemen.Riemen).TechnischerWertKalkulationsErgebnisKeysMapping

#End Region 'Zur Parametrierung von Letzten Controls für den Calc

#Region "Implementation of ILastSteuerelement"

    Public ReadOnly Property UnterstuetzerLastTyp As LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            ' Returned unconditionally; the type does not depend on the entered values.
            Return LastTyp.Last
        End Get
    End Property

#End Region 'Implementation of ILastSteuerelement

#Region "Implementation of ILastControl(Of Riemen)"

    ''' <summary>
    ''' Copies only the calculation values of TP and JL. Other properties of the passed entity are
    ''' left as they are.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.Riemen.Riemen) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Riemen.Riemen).FillDriveControlEntityInstance
        driveControlEntityInstance.Tp = TP.GetKalkWert()
        driveControlEntityInstance.JL = JL.GetKalkWert()
    End Sub

#End Region 'Implementation of ILastControl

#Region "Implementation of ISerialisierung(Of LastObjekt)"

    ''' <summary>
    ''' Only the two fields are reset. The calculator state stays, so a later GetLast still carries
    ''' the earlier calculator data.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        'Einfach alles auf die default Werte zurücksetzen
        TP_TechnischerWert.ResetValue()
        JL_TechnischerWert.ResetValue()
    End Sub

    ''' <summary>
    ''' Empty; the fields keep whatever defaults they have themselves.
    ''' </summary>
    Public Sub SetDefaults() Implements IContainerInformation.SetDefaults
    End Sub

    Public Function GetLast() As LastObjekt Implements ILastControl.GetLast
        Dim riemenLast As New NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Riemen.Last()
        ' Stores each field's value through FromDriveControl in the serialization format.
        riemenLast.Prozessmoment = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(TP)
        riemenLast.MassenträgheitLast = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(JL)
        ' With ?. the converter receives Nothing when no calculator state exists yet.
        riemenLast.MassentraegheitGesamtsystem = GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystem?.Entity)
        Return riemenLast
    End Function

    'Deserialize the values into the corresponding Controls
    Public Sub SetLast(lastEntity As LastObjekt, apps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
        ' The cast fails with an InvalidCastException for any other LastObjekt type; the apps
        ' argument is not used.
        Dim riemenLast As NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Riemen.Last = CType(lastEntity, NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Riemen.Last)

        ' Each value is converted with the field's own MassID, so it is shown in that field's
        ' unit.
        TP_TechnischerWert.TechnischerWert = riemenLast.Prozessmoment.ToDriveControl(TP_TechnischerWert.MassID)
        ' Like TP, the inertia is converted with the MassID of its own field.
        JL_TechnischerWert.TechnischerWert = riemenLast.MassenträgheitLast.ToDriveControl(JL_TechnischerWert.MassID)

        ' A new Gesamtsystem is created every time, even when the saved load has no calculator
        ' data, so the previous state is always replaced.
        _massenTraegheitGesamtsystem = New NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(riemenLast.MassentraegheitGesamtsystem?.InEntitaetLaden())

    End Sub

#End Region 'Implementation of ISerialisierung(Of LastObjekt)

#Region "Implementation of IApplikationAdapter"

    'Diese Last kann nur zur "Förderanlage Riemen" gehören
    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            ' The only application this load can belong to.
            Return {DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Riemen}
        End Get
    End Property

#End Region 'Implementation of IApplikationAdapter

#Region "Implementation of ILastfallAdapter"

#Region "Back-End Interface"

    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            ' Three load cases are supported: constant speed, triangular operation and trapezoidal
            ' operation.
            Return {Lastfall.KonstDrehzahl, Lastfall.Dreieckbetrieb, Lastfall.Trapezbetrieb}
        End Get
    End Property

#End Region 'Back-End Interface

#End Region 'Implementation of ILastfallAdapter

#Region "Implementation of IDruckelement"

    Public ReadOnly Property DruckObjekte As List(Of DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim druckElemente As New List(Of DruckElement)
            'ZU DRUCKENDE WERTE BESCHAFFEN           
            'Kalk Wert 1
            Dim prozessmoment As DriveControl.Einheiten.TechnischerWert = TP_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim massentraegheit As DriveControl.Einheiten.TechnischerWert = JL_TechnischerWert.TechnischerWert.ToAnzeigeWert
            'NEUES DRUCKELEMENT AN LISTE ANHÄNGEN    
            druckElemente.Add(New DruckElement("norrovio_Prozessmoment", "T<sub>P</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(prozessmoment.Wert), prozessmoment.Einheit.Einheit))
            ' Same structure as the TP element, using the inertia's display value and unit.
            druckElemente.Add(New DruckElement("norrovio_lblMassentraegheitLast", "J<sub>L</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(massentraegheit.Wert), massentraegheit.Einheit.Einheit))
            Return druckElemente
        End Get
    End Property

    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            ' Nothing: this section prints no extra header text.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' Language code used for the title of this print section.
            Return "Regelstrecke_Last"
        End Get
    End Property

#End Region 'Implementation of IDruckelement

End Class
End Namespace
