' A WinForms control that edits five technical values of a Drehtisch load: A, Alpha, Phi, Eta and
' Torsionssteifigkeit. Values arrive through SetLast from a V5 serialization object. They leave
' through GetLast, through FillDriveControlEntityInstance into a DriveControl Drehtisch entity,
' and through DruckObjekte as print rows. An edit in any of the five fields, or a value accepted
' from the force-application-point calculator, raises the one ValueChanged event. The
' LetzteKalkulation setter stores the last calculation, which picks the screen-tip image for A and
' supplies the gearbox to the calculator.
Imports System.ComponentModel
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Drehtisch
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Extensions
Imports NORROVIO.Serialization.V5
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Drucken
Imports NORROVIO.UI.Last.Controls.Extensions
Imports NORROVIO.UI.Last.Controls.Laststeuerelemente
Imports NORROVIO.UI.Manager
Imports NORROVIO.UI.Rechner

Namespace UI.Last.Controls.Drehtisch
''' <summary>
''' Makes ValueChanged the event the WinForms designer wires up when the control is double-clicked.
''' </summary>
<DefaultEvent("ValueChanged")>
Public Class Applikationsdaten
    Inherits NorrovioControl
    Implements ILastSteuerelement, IDruckSteuerelement, ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch), IKraftangriffspunktSupport

    ''' <summary>
    ''' Applied to all five value fields in the constructor so that their labels share one width.
    ''' </summary>
    Private Const LabelWidth = 25

    ''' <summary>
    ''' Backing field for LetzteKalkulation and Nothing until that property is first set; the
    ''' calculator button reads it null-tolerantly with ?.
    ''' </summary>
    Private _letzteKalkulation As RegelstreckeKalkuliertEventArgs

    ''' <summary>
    ''' Every raise passes LastControlValueChangedEventArgs.Empty, so subscribers learn that
    ''' something changed but not which field.
    ''' </summary>
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged


    ''' <summary>
    ''' InitializeComponent has to run first, because the value fields that get their label widths
    ''' here are created inside it.
    ''' </summary>
    Public Sub New()
        Call Me.InitializeComponent()
        Me.Eta_TechnischerWert.LabelWidth = LabelWidth
        Me.A_TechnischerWert.LabelWidth = LabelWidth
        Me.Alpha_TechnischerWert.LabelWidth = LabelWidth
        Me.Phi_TechnischerWert.LabelWidth = LabelWidth
        Me.Torsionssteifigkeit_TechnischerWert.LabelWidth = LabelWidth
    End Sub

    ''' <summary>
    ''' Hidden from the property grid; returns the field's current TechnischerWert, which
    ''' FillDriveControlEntityInstance, GetLast and the other getters below build on.
    ''' </summary>
    <Browsable(False), [ReadOnly](True)>
    Public ReadOnly Property A As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.A_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False), [ReadOnly](True)>
    Public ReadOnly Property Alpha As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.Alpha_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False), [ReadOnly](True)>
    Public ReadOnly Property Phi As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.Phi_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False), [ReadOnly](True)>
    Public ReadOnly Property Eta As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.Eta_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False), [ReadOnly](True)>
    Public ReadOnly Property Torsionssteifigkeit As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return Me.Torsionssteifigkeit_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' Chooses the help image shown over the A field; the flange-gearbox variant is used only when
    ''' the caller passes True.
    ''' </summary>
    Private Sub SetScreenTips(ByVal hatFlanschWelle As Boolean)
        If hatFlanschWelle Then
            Me.ScreenTipExtender.SetScreenTipImage(Me.A_TechnischerWert,
                                                   My.Resources.Res_ScreenTips.Drehtisch_Radialer_Lastangriffspunkt_Flanschgetriebe)
        Else
            Me.ScreenTipExtender.SetScreenTipImage(Me.A_TechnischerWert,
                                                   My.Resources.Res_ScreenTips.Drehtisch_Radialer_Lastangriffspunkt)
        End If
    End Sub

    ''' <summary>
    ''' Opens the calculator modally with the gearbox of the last calculation, or Nothing if no
    ''' calculation is set yet. The Using block disposes the dialog afterwards. A result is taken
    ''' only on OK.
    ''' </summary>
    Private Sub BerechneAButton_Click(sender As Object, e As EventArgs) Handles BerechneAButton.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Using kalkulatorForm = New KraftangriffspunktRechner(Me.LetzteKalkulation?.Regelstrecke?.Getriebe)
            If kalkulatorForm.ShowDialog = DialogResult.OK Then
                ' Writes the calculator's result as the calculation value of A.
                Me.A_TechnischerWert.KalkWert = kalkulatorForm.KraftAngriffsPunkt

                ' Raised explicitly here so listeners see the calculator result even on paths
                ' where the field itself raises nothing.
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' One handler for all five fields turns any field edit into this control's single ValueChanged
    ''' event.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) Handles _
        Eta_TechnischerWert.ValueChanged,
        Phi_TechnischerWert.ValueChanged,
        Alpha_TechnischerWert.ValueChanged,
        A_TechnischerWert.ValueChanged,
        Torsionssteifigkeit_TechnischerWert.ValueChanged

        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)

    End Sub

    ''' <summary>
    ''' Built once, on the first access to Value, so the mapping is filled only after the fields
    ''' exist. Each key is a calculation result in the Applikation group; its value is the input
    ''' fields to highlight when that result is hovered.
    ''' </summary>
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As _
        Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) =
            New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping) Implements ILastSteuerelement.TechnischerWertKalkulationsErgebnisKeysMapping

    ''' <summary>
    ''' Dictionary.Add throws on a duplicate key, so each result name may appear only once. The last
    ''' two keys are string literals and, unlike the NameOf keys, are not checked by the compiler.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        Dim mapping As New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MaxAbtriebsdrehmoment)),
                    {Me.Alpha_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MittleresAbtriebsdrehmoment7)),
                    {Me.Alpha_TechnischerWert})

        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MaxRadialkraft)),
                    {Me.Alpha_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MittlereRadialkraft)),
                    {Me.Alpha_TechnischerWert})

        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MaxAxialkraft)),
                    {Me.Alpha_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MittlereAxialkraft)),
                    {Me.A_TechnischerWert})

        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "DynWellenauslastung"),
                    {Me.A_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "StatWellenauslastung"),
                    {Me.A_TechnischerWert})

        Return mapping
    End Function


#Region "ILastSteuerelement"

    ''' <summary>
    ''' The getter reports the read-only state of the A field. Setting True locks A and also
    ''' disables the calculator button, so the two always switch together.
    ''' </summary>
    <Browsable(False), [ReadOnly](True)>
    Public Property RadialerLastangriffspunktVerfuegbar As Boolean Implements IKraftangriffspunktSupport.RadialerLastangriffspunktVerfuegbar
        Get
            Return Me.A_TechnischerWert.ReadOnly
        End Get
        Set
            Me.A_TechnischerWert.ReadOnly = Value
            Me.BerechneAButton.Enabled = Not Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes A in its calculation unit. Setting it changes KalkWert directly and does
    ''' not go through the calculator.
    ''' </summary>
    <Browsable(False), [ReadOnly](True)>
    Public Property AKalkWert As Double Implements IKraftangriffspunktSupport.AKalkWert
        Get
            Return Me.A_TechnischerWert.TechnischerWert.GetKalkWert()
        End Get
        Set
            Me.A_TechnischerWert.KalkWert = Value
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to the calculator button's image.
    ''' </summary>
    Public Property BildQuelle As Image Implements IKraftangriffspunktSupport.BildQuelle
        Get
            Return Me.BerechneAButton.Image
        End Get
        Set
            Me.BerechneAButton.Image = Value
        End Set
    End Property

    ''' <summary>
    ''' Plain auto-properties required by ILastSteuerelement; nothing in this class reads them.
    ''' </summary>
    Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastSteuerelement.Getriebe
    Public Property Umgebungsbedingungen As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastSteuerelement.Umgebungsbedingungen
    Public Property Motor As DriveControl.Entities.Motor Implements ILastSteuerelement.Motor
    Public Property RegelstreckenGuid As Guid Implements ILastSteuerelement.RegelstreckenGuid

    ''' <summary>
    ''' Setting this both stores the calculation and refreshes the A screen tip.
    ''' </summary>
    Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastSteuerelement.LetzteKalkulation
        Get
            Return Me._letzteKalkulation
        End Get
        Set
            Me._letzteKalkulation = Value
            ' A missing Regelstrecke or Getriebe falls back to the non-flange image. The setter
            ' still dereferences Value itself, so Value must not be Nothing.
            If Me._letzteKalkulation.Regelstrecke?.Getriebe Is Nothing Then
                Me.SetScreenTips(False)
            Else
                Me.SetScreenTips(Me._letzteKalkulation.Regelstrecke.Getriebe.HatFlanschWelle)
            End If

        End Set
    End Property

    ''' <summary>
    ''' Fixed: this control always serves the Applikationsdaten load type.
    ''' </summary>
    Public ReadOnly Property UnterstuetzerLastTyp As Serialization.LastTyp Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch).UnterstuetzerLastTyp
        Get
            Return Serialization.LastTyp.Applikationsdaten
        End Get
    End Property

    ''' <summary>
    ''' Copies calculation values into the entity under differing names: A goes to X2, Phi to
    ''' StartWinkel and Alpha to Neigung. Eta and Torsionssteifigkeit keep their names.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As NORROVIO.DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch).FillDriveControlEntityInstance
        driveControlEntityInstance.X2 = Me.A.GetKalkWert
        driveControlEntityInstance.StartWinkel = Me.Phi.GetKalkWert
        driveControlEntityInstance.Neigung = Me.Alpha.GetKalkWert
        driveControlEntityInstance.Eta = Me.Eta.GetKalkWert
        driveControlEntityInstance.Torsionssteifigkeit = Me.Torsionssteifigkeit.GetKalkWert
    End Sub

    ''' <summary>
    ''' Each field is cleared first. SetDefaults then reapplies the standard efficiency and
    ''' stiffness, so only those two fields end up with non-reset values.
    ''' </summary>
    Public Sub Reset() Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch).Reset
        Me.A_TechnischerWert.ResetValue()
        Me.Alpha_TechnischerWert.ResetValue()
        Me.Phi_TechnischerWert.ResetValue()
        Me.Eta_TechnischerWert.ResetValue()
        Me.Torsionssteifigkeit_TechnischerWert.ResetValue()
        Me.SetDefaults()
    End Sub

    ''' <summary>
    ''' Private, so it can be reached from outside only through the interface. It writes the
    ''' standard values as calculation values.
    ''' </summary>
    Private Sub SetDefaults() Implements IContainerInformation.SetDefaults
        Me.Eta_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Wirkungsgrad
        Me.Torsionssteifigkeit_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Torsionssteifigkeit
    End Sub

    ''' <summary>
    ''' Builds a new serialization object on each call; A is stored as AxialerLastangriffspunkt, and
    ''' SetLast reads it back from the same property, so the two round-trip.
    ''' </summary>
    Public Function GetLast() As Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch).GetLast
        Return New Serialization.V5.Regelstrecke.LastObjekte.Drehtisch.Applikation() With
        {
            .AxialerLastangriffspunkt = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.A),
            .Neigung = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Alpha),
            .Startwinkel = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Phi),
            .Wirkungsgrad = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Eta),
            .Torsionssteifigkeit = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Torsionssteifigkeit)}
    End Function

    ''' <summary>
    ''' The cast throws an InvalidCastException unless lastEntity is a Drehtisch Applikation object.
    ''' Each value is converted into the measure (MassID) its field already uses.
    ''' </summary>
    Public Sub SetLast(ByVal lastEntity As Serialization.V5.Regelstrecke.LastObjekt, ByVal norrovioApps As NORROVIOApps) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch).SetLast
        Dim drehtisch As Serialization.V5.Regelstrecke.LastObjekte.Drehtisch.Applikation =
                CType(lastEntity, Serialization.V5.Regelstrecke.LastObjekte.Drehtisch.Applikation)

        Me.A_TechnischerWert.TechnischerWert = drehtisch.AxialerLastangriffspunkt.ToDriveControl(Me.A_TechnischerWert.MassID)
        Me.Alpha_TechnischerWert.TechnischerWert = drehtisch.Neigung.ToDriveControl(Me.Alpha_TechnischerWert.MassID)
        Me.Phi_TechnischerWert.TechnischerWert = drehtisch.Startwinkel.ToDriveControl(Me.Phi_TechnischerWert.MassID)
        Me.Eta_TechnischerWert.TechnischerWert = drehtisch.Wirkungsgrad.ToDriveControl(Me.Eta_TechnischerWert.MassID)
        Me.Torsionssteifigkeit_TechnischerWert.TechnischerWert = drehtisch.Torsionssteifigkeit.ToDriveControl(Me.Torsionssteifigkeit_TechnischerWert.MassID)

    End Sub

    ''' <summary>
    ''' The control is offered only for the Drehtisch application.
    ''' </summary>
    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            Return {NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Drehtisch}
        End Get
    End Property

    ''' <summary>
    ''' Returns every value of Lastfall, so the control is not limited to particular load cases.
    ''' </summary>
    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            Return GetEnumValues(Of Lastfall)()
        End Get
    End Property

#End Region 'ILastSteuerelement

    ''' <summary>
    ''' Builds a new list on each access, with rows in the order A, α, φ, η, c. Each row holds the
    ''' field's display value, formatted by the shared number-format manager, and its display unit.
    ''' </summary>
    Public ReadOnly Property DruckObjekte As List(Of DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim druckObj As New List(Of DruckElement)

            Dim aAnzeige = Me.A_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim alphaAnzeige = Me.Alpha_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim phiAnzeige = Me.Phi_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim etaAnzeige = Me.Eta_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim c = Me.Torsionssteifigkeit_TechnischerWert.TechnischerWert.ToAnzeigeWert

            ' The first argument is the row identifier, the second the symbol printed next to the
            ' value.
            druckObj.Add(New DruckElement("norrovio_lblALN_x2", "A", ZahlenformatManager.Instance.GetZahlFormatiert(aAnzeige.Wert), aAnzeige.Einheit.Einheit))
            druckObj.Add(New DruckElement("norrovio_Walpha", "α", ZahlenformatManager.Instance.GetZahlFormatiert(alphaAnzeige.Wert), alphaAnzeige.Einheit.Einheit))
            druckObj.Add(New DruckElement("norrovio_Startwinkel", "φ", ZahlenformatManager.Instance.GetZahlFormatiert(phiAnzeige.Wert), phiAnzeige.Einheit.Einheit))
            druckObj.Add(New DruckElement("Maß_Wirkungsgrad", "η", ZahlenformatManager.Instance.GetZahlFormatiert(etaAnzeige.Wert), etaAnzeige.Einheit.Einheit))
            druckObj.Add(New DruckElement("Mass_Torsionssteifigkeit", "c", ZahlenformatManager.Instance.GetZahlFormatiert(c.Wert), c.Einheit.Einheit))

            Return druckObj
        End Get
    End Property

    ''' <summary>
    ''' Nothing means this control contributes no header text to the printout.
    ''' </summary>
    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Language code from which the print section title is resolved.
    ''' </summary>
    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            Return "Regelstrecke_Applikationsdaten"
        End Get
    End Property
End Class
End Namespace
