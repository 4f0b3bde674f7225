' Edits a general load case made of four technical values: process torque (TP), total-system
' inertia (J2), radial force (FR) and axial force (FA), each held by its own child value control.
' The values leave the control in three ways: FillDriveControlEntityInstance copies them into the
' drive-control entity, GetLast and SetLast convert them to and from the V5 serialization object,
' and DruckObjekte formats them for printing. A separate Gesamtsystem from the inertia calculator
' is kept beside J2; SetLast restores it, the calculator dialog takes and returns it, and GetLast
' serializes it. Every edit, whether typed or from either calculator dialog, is passed on as one
' ValueChanged event with empty arguments.
Imports System.ComponentModel
Imports NORROVIO.UI.Controls
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.UI.Common
Imports NORROVIO.Extensions

Namespace UI.Last.Controls.AllgemeinerLastfall
<DefaultEvent("ValueChanged")>
Partial Public Class Last
    Inherits NorrovioControl
    Implements ILastSteuerelement
    Implements IDruckSteuerelement
    Implements ILastControl(Of DriveControl.Regelstrecke.Last.AllgemeineLast.AllgemeineLast)


    ''' <summary>
    ''' Applied to all four value controls in the constructor so that their labels share one width.
    ''' </summary>
    Private Const LabelWidth As Integer = 25

    ''' <summary>
    ''' Inertia calculator state kept between dialog openings; it stays Nothing until SetLast runs
    ''' or the calculator dialog is confirmed, and GetLast copes with that through the
    ''' null-conditional access.
    ''' </summary>
    Private _massenTraegheitGesamtsystem As [Lib].Rechner.Mtr.Gesamtsystem

#Region "LastControl"

    ''' <summary>
    ''' Raised with LastControlValueChangedEventArgs.Empty for every kind of change, so handlers
    ''' learn only that something changed, not which value.
    ''' </summary>
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastControl.ValueChanged

    Public Property RegelstreckenGuid As Guid Implements ILastControl.RegelstreckenGuid
    Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastControl.Getriebe
    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl.Umgebungsbedingungen
    Public Property Motor As DriveControl.Entities.Motor Implements ILastControl.Motor

    ''' <summary>
    ''' Set in the constructor; the Lazy wrapper delays
    ''' GetTechnischerWertKalkulationsErgebnisKeysMapping until Value is first read, which is after
    ''' the child controls it references exist.
    ''' </summary>
    Private _TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))

    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastSteuerelement.TechnischerWertKalkulationsErgebnisKeysMapping
        Get
            Return _TechnischerWertKalkulationsErgebnisKeysMapping
        End Get
    End Property

    ''' <summary>
    ''' Set from outside; KraftzerlegungsrechnerButton_Click reads the Getriebe from it and passes
    ''' Nothing while no calculation has been stored yet.
    ''' </summary>
    Public Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs Implements ILastSteuerelement.LetzteKalkulation

    ''' <summary>
    ''' Marks this control as the handler for LastTyp.Last, which matches the AllgemeineLast.Last
    ''' object built by GetLast.
    ''' </summary>
    Public ReadOnly Property UnterstuetzerLastTyp As NORROVIO.Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return NORROVIO.Serialization.LastTyp.Last
        End Get
    End Property

    Public Sub SetDefaults() Implements ILastSteuerelement.SetDefaults
        ' Hier keine Anpassung der Default Werte (wie z.B. FR/FA) nötig.
    End Sub

    ''' <summary>
    ''' Resets only the four value controls; _massenTraegheitGesamtsystem keeps whatever it held.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        Me.TP_TechnischerWert.ResetValue()
        Me.J2_TechnischerWert.ResetValue()
        Me.FR_TechnischerWert.ResetValue()
        Me.FA_TechnischerWert.ResetValue()
    End Sub

    ''' <summary>
    ''' Reads the same TechnischerWert objects exposed by TP, J2, FR and FA through GetKalkWert;
    ''' each of the four fields is independent, so their order does not matter.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.AllgemeineLast.AllgemeineLast) Implements ILastControl(Of DriveControl.Regelstrecke.Last.AllgemeineLast.AllgemeineLast).FillDriveControlEntityInstance
        driveControlEntityInstance.Tp = Me.TP.GetKalkWert
        driveControlEntityInstance.J2 = Me.J2.GetKalkWert
        driveControlEntityInstance.Fr = Me.FR.GetKalkWert
        driveControlEntityInstance.Fa = Me.FA.GetKalkWert
    End Sub


#Region "Serialization"

    ''' <summary>
    ''' Two nearly identical property names are used here: MassenträgheitGesamtsystem (with umlaut)
    ''' takes the J2 value, while MassentraegheitGesamtsystem (with ae) takes the calculator state.
    ''' </summary>
    Public Function GetLast() As NORROVIO.Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
        Dim l = New Serialization.V5.Regelstrecke.LastObjekte.AllgemeineLast.Last

        l.Prozessmoment = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.TP)
        l.MassenträgheitGesamtsystem = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.J2)
        l.Radialkraft = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.FR)
        l.Axialkraft = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.FA)

        ' When no calculator state exists, the null-conditional access passes Nothing to
        ' AusEntitaetEinlesen.
        l.MassentraegheitGesamtsystem = NORROVIO.Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(Me._massenTraegheitGesamtsystem?.Entity)

        Return l
    End Function

    Public Sub SetLast(lastEntity As Serialization.V5.Regelstrecke.LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
        ' CType needs the concrete AllgemeineLast.Last; any other LastObjekt type throws
        ' InvalidCastException before any control is changed.
        Dim l = CType(lastEntity, NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.AllgemeineLast.Last)

        ' Each serialized value is converted with the MassID of the control it goes into, so every
        ' control receives its value in terms of its own MassID.
        Me.TP_TechnischerWert.TechnischerWert = l.Prozessmoment.ToDriveControl(Me.TP_TechnischerWert.MassID)
        Me.J2_TechnischerWert.TechnischerWert = l.MassenträgheitGesamtsystem.ToDriveControl(Me.J2_TechnischerWert.MassID)
        Me.FR_TechnischerWert.TechnischerWert = l.Radialkraft.ToDriveControl(FR_TechnischerWert.MassID)
        Me.FA_TechnischerWert.TechnischerWert = l.Axialkraft.ToDriveControl(Me.FA_TechnischerWert.MassID)

        ' A new Gesamtsystem is always built, even if the file held no calculator state (then
        ' Nothing is passed in), and Berechne runs at once so the state is calculated before the
        ' dialog or GetLast uses it.
        Me._massenTraegheitGesamtsystem = New NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(l.MassentraegheitGesamtsystem?.InEntitaetLaden)
        Me._massenTraegheitGesamtsystem.Berechne()
    End Sub

    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            ' This control serves only the general application.
            Return {DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein}
        End Get
    End Property

    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            ' Offered for exactly three load cases: constant speed, triangular and trapezoidal
            ' operation.
            Return {DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KonstDrehzahl, DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Dreieckbetrieb, DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Trapezbetrieb}
        End Get
    End Property

#End Region

#End Region

#Region "IDruckSteuerelement"

    ''' <summary>
    ''' Builds a new list on each read, with four entries in the fixed order T, J, F_R, F_A. Each
    ''' entry holds a language code, a label that may contain HTML subscript markup, the number
    ''' formatted by ZahlenformatManager, and the unit text.
    ''' </summary>
    Public ReadOnly Property DruckObjekte As List(Of Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim druckObjekteListe As New List(Of Drucken.DruckElement)

            ' The display values are taken first so that each number and its unit come from the
            ' same conversion.
            Dim TP = Me.TP_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim J2 = Me.J2_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim FR = Me.FR_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim FA = Me.FA_TechnischerWert.TechnischerWert.ToAnzeigeWert

            druckObjekteListe.Add(New Drucken.DruckElement("norrovio_Prozessmoment", "T", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(TP.Wert), TP.Einheit.Einheit))
            druckObjekteListe.Add(New Drucken.DruckElement("norrovio_lblMassentraegheit", "J", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(J2.Wert), J2.Einheit.Einheit))
            druckObjekteListe.Add(New Drucken.DruckElement("norrovio_Radialkraft", "F<sub>R</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(FR.Wert), FR.Einheit.Einheit))
            druckObjekteListe.Add(New Drucken.DruckElement("norrovio_Axialkraft", "F<sub>A</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(FA.Wert), FA.Einheit.Einheit))

            Return druckObjekteListe
        End Get
    End Property

    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            ' This control adds no header line to the printout.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' Language code for the title of this printed section.
            Return "Regelstrecke_Last"
        End Get
    End Property


#End Region

    ''' <summary>
    ''' InitializeComponent must run first because the LabelWidth assignments below reach into the
    ''' child controls it creates.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me._TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

        Me.TP_TechnischerWert.LabelWidth = LabelWidth
        Me.J2_TechnischerWert.LabelWidth = LabelWidth
        Me.FR_TechnischerWert.LabelWidth = LabelWidth
        Me.FA_TechnischerWert.LabelWidth = LabelWidth
    End Sub


    ''' <summary>
    ''' Radialkraft bezzogen auf TechnischerWert
    ''' </summary>
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property FR As DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.FR_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' Axialkraft bezzogen auf TechnischerWert
    ''' </summary>
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property FA As DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.FA_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' Prozessmoment bezzogen auf TechnischerWert
    ''' </summary>
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property TP As DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.TP_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' Massenträgheitsmoment bezzogen auf TechnischerWert
    ''' </summary>
    <Browsable(False)>
    <[ReadOnly](True)>
    Public ReadOnly Property J2 As DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.J2_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' Gives the calculator the current Gesamtsystem, which may be Nothing. Only on OK is the
    ''' returned system kept and its Traegheit written into J2 as KalkWert, followed by
    ''' ValueChanged. A cancelled dialog leaves both the state and J2 as they were. The wait cursor
    ''' is set again before the results are applied.
    ''' </summary>
    Private Sub BerechneJ2Button_Click(sender As Object, e As EventArgs) Handles BerechneJ2Button.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Using Rechner As New UI.Rechner.MassentraegheitsRechner(False, True)

            Rechner.GesamtSystem = Me._massenTraegheitGesamtsystem
            If Rechner.ShowDialog(Me) = DialogResult.OK Then
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Me._massenTraegheitGesamtsystem = Rechner.GesamtSystem
                Me.J2_TechnischerWert.KalkWert = Me._massenTraegheitGesamtsystem.Entity.Traegheit

                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The calculator gets the Getriebe of the last calculation, or Nothing if none exists. On OK
    ''' both forces are written as KalkWert and one ValueChanged is raised; Cancel changes nothing.
    ''' </summary>
    Private Sub KraftzerlegungsrechnerButton_Click(sender As Object, e As EventArgs) Handles KraftzerlegungsrechnerButton.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Using Rechner As New UI.Rechner.KraftzerlegungsRechner(Me.LetzteKalkulation?.Regelstrecke?.Getriebe)

            If Rechner.ShowDialog(Me) = DialogResult.OK Then
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Me.FR_TechnischerWert.KalkWert = Rechner.RadialKraft
                Me.FA_TechnischerWert.KalkWert = Rechner.AxialKraft

                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' All four child controls use this one handler, and their specific event arguments are dropped
    ''' in favour of the control's own empty arguments.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As [Lib].EventArgs.TechnischerWertValueChangedEventArgs) Handles TP_TechnischerWert.ValueChanged, J2_TechnischerWert.ValueChanged, FR_TechnischerWert.ValueChanged, FA_TechnischerWert.ValueChanged
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub
#Region "Kalkulationsergebnis Mapping"
    ''' <summary>
    ''' Maps each calculation-result key in group Applikation to the controls that show the input
    ''' behind it. Both torque results point to J2 and TP together, while each force result points
    ''' only to its own force control. Dictionary.Add throws on a repeated key, so each result name
    ''' may appear only once.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        Dim mapping = New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))

        ' Prozessmoment / T
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"), {J2_TechnischerWert, TP_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"), {J2_TechnischerWert, TP_TechnischerWert})

        ' Radialkraft / FR
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxRadialkraft"), {FR_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittlereRadialkraft"), {FR_TechnischerWert})

        ' Axialkraft / FA
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAxialkraft"), {FA_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittlereAxialkraft"), {FA_TechnischerWert})

        Return mapping
    End Function

#End Region
End Class
End Namespace
