' A WinForms control edits four load values (M, Fp, Fz and Alpha), each held in its own
' technical-value field, plus a moment-of-inertia system kept in a field. Typing in any field, or
' confirming one of the three calculator dialogs, raises the single ValueChanged event. Values
' leave the control through FillDriveControlEntityInstance (into a drive-control entity) or
' GetLast (into a V5 serialization object), and come back in through SetLast. An application-wide
' drive-type event enables or disables the Fz input and its calculator, and that enabled state
' also decides whether Fz is printed.
Imports System.ComponentModel
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen
Imports NORROVIO.Extensions
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.V5.Regelstrecke

Namespace UI.Last.Controls.Fahrantrieb
''' <summary>
''' Makes ValueChanged the event the forms designer wires up by default.
''' </summary>
<DefaultEvent(NameOf(Last.ValueChanged))>
Public Class Last
    Inherits Common.NorrovioControl
    Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb)
    Implements ILastSteuerelement
    Implements IDruckSteuerelement

    ''' <summary>
    ''' The same width is applied to all four fields in the constructor so their labels line up.
    ''' </summary>
    Const LabelWidth = 25
    ''' <summary>
    ''' Stays Nothing until the inertia calculator is confirmed or SetLast runs. It is kept between
    ''' dialog openings so the calculator reopens with the previous input, and GetLast serializes
    ''' it.
    ''' </summary>
    Dim _massenTraegheitGesamtsystem As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem

    ''' <summary>
    ''' Always raised with empty arguments, so listeners must read the values back through the
    ''' properties below.
    ''' </summary>
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

    Public Sub New()
        InitializeComponent()
        ' The Fz field and its calculator button follow the drive type chosen elsewhere in the
        ' application. Until that event first fires, they keep their designer state.
        AddHandler Application.FahrantriebTypGeaendert, AddressOf SetFzEnabled
        Me.FZ_TechnischerWert.LabelWidth = LabelWidth
        Me.M_TechnischerWert.LabelWidth = LabelWidth
        Me.FP_TechnischerWert.LabelWidth = LabelWidth
        Me.Alpha_TechnischerWert.LabelWidth = LabelWidth

        ' The incline calculator is offered only when the application runs as NORROVIO45.
        If Not Main.gApp.IstNORROVIO45 Then
            Me.BerechneAlphaRadButton.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the field's live value; hidden from the designer property grid. M, Fp and Fz below
    ''' follow the same pattern.
    ''' </summary>
    <Browsable(False), [ReadOnly](True)>
    Public ReadOnly Property Alpha As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return Alpha_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False), [ReadOnly](True)>
    Public ReadOnly Property M As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return M_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False), [ReadOnly](True)>
    Public ReadOnly Property Fp As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return FP_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False), [ReadOnly](True)>
    Public ReadOnly Property Fz As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return FZ_TechnischerWert.TechnischerWert
        End Get
    End Property

    Private Sub BerechneAlphaRadButton_Click(sender As Object, e As EventArgs) Handles BerechneAlphaRadButton.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        OpenSteigungsRechner(Me.Alpha_TechnischerWert)
    End Sub

    Private Sub BerechneMButton_Click(sender As Object, e As EventArgs) Handles BerechneMButton.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' The stored system is handed in so the dialog starts from the last confirmed input. Only
        ' on OK is the edited system kept and its entity's mass written into M's KalkWert; Cancel
        ' leaves everything unchanged and raises nothing.
        Using rechner As New UI.Rechner.MassentraegheitsRechner(False, True)
            rechner.GesamtSystem = _massenTraegheitGesamtsystem
            If rechner.ShowDialog(Me) = DialogResult.OK Then
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                _massenTraegheitGesamtsystem = rechner.GesamtSystem
                Me.M_TechnischerWert.KalkWert = Me._massenTraegheitGesamtsystem.Entity.Masse
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' All four fields share this handler and simply forward their change as the control's own
    ''' event.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) Handles M_TechnischerWert.ValueChanged,
        FP_TechnischerWert.ValueChanged,
        FZ_TechnischerWert.ValueChanged,
        Alpha_TechnischerWert.ValueChanged
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

    Private Sub ZentripetalkraftRechnerRadButton_Click(sender As Object, e As EventArgs) Handles ZentripetalkraftRechnerRadButton.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim dcEntity = Me.GetDriveControlEntity
        ' The calculator gets m and m_F from the current drive-control entity, and n2 from the
        ' last calculation. Because ?. short-circuits the whole chain, a missing LetzteKalkulation
        ' yields Nothing, which GetValueOrDefault turns into 0.
        Using rechner As New UI.Rechner.ZentripetalkraftRechner(dcEntity.m, dcEntity.m_F, (Me.LetzteKalkulation?.LastBerechnungsErgebnis.AppLast.Dynamik.n2).GetValueOrDefault())
            If rechner.ShowDialog(Me) = DialogResult.OK Then
                Me.FZ_TechnischerWert.KalkWert = rechner.Zentripetalkraft
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub


    ''' <summary>
    ''' The target field is passed in. Only on OK is the dialog's angle KalkWert copied into it and
    ''' ValueChanged raised.
    ''' </summary>
    Private Sub OpenSteigungsRechner(tw As NORROVIO.UI.Controls.TechnischerWert)
        Using rechner As New UI.Rechner.SteigungsRechner()
            If rechner.ShowDialog(Me) = DialogResult.OK Then
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                tw.KalkWert = rechner.WinkelTechnischerWert.KalkWert
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Links four Applikation result keys to the M, FP and FZ fields, so hovering a result
    ''' highlights those inputs. Alpha is in none of the lists.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of UI.Controls.IHighlightErgebnisHover))
        Dim mapping = New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of UI.Controls.IHighlightErgebnisHover))
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"), {M_TechnischerWert, FP_TechnischerWert, FZ_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"), {M_TechnischerWert, FP_TechnischerWert, FZ_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxRadialkraft"), {M_TechnischerWert, FP_TechnischerWert, FZ_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittlereRadialkraft"), {M_TechnischerWert, FP_TechnischerWert, FZ_TechnischerWert})
        Return mapping
    End Function

    Private Sub SetFzEnabled(sender As Object, e As NORROVIO.Lib.EventArgs.FahrantriebTypGeaendertEventArgs)
        ' Only Direkt and Gefedert enable Fz; every other drive type disables both the field and
        ' its calculator button. Disabling does not clear the value.
        Dim mitAntrieb = e.FahrantriebTyp = FahrantriebTyp.Direkt OrElse e.FahrantriebTyp = FahrantriebTyp.Gefedert
        Me.FZ_TechnischerWert.Enabled = mitAntrieb
        Me.ZentripetalkraftRechnerRadButton.Enabled = mitAntrieb
    End Sub

#Region "ILastSteuerelement"
    Public Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs Implements ILastSteuerelement.LetzteKalkulation
    Public Property Getriebe As NORROVIO.DriveControl.Entities.Getriebe Implements ILastSteuerelement.Getriebe
    Public Property Umgebungsbedingungen As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastSteuerelement.Umgebungsbedingungen
    Public Property Motor As NORROVIO.DriveControl.Entities.Motor Implements ILastSteuerelement.Motor
    Public Property RegelstreckenGuid As Guid Implements ILastSteuerelement.RegelstreckenGuid
    ''' <summary>
    ''' The mapping is built on first access and the same dictionary is returned after that.
    ''' </summary>
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of UI.Controls.IHighlightErgebnisHover))) = New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of UI.Controls.IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping) Implements ILastSteuerelement.TechnischerWertKalkulationsErgebnisKeysMapping

    Public ReadOnly Property UnterstuetzerLastTyp As LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return LastTyp.Last
        End Get
    End Property
    ''' <summary>
    ''' Copies each field's KalkWert into the entity. Fz is written even while its field is
    ''' disabled.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).FillDriveControlEntityInstance
        driveControlEntityInstance.m = Me.M.GetKalkWert
        driveControlEntityInstance.Fp = Me.Fp.GetKalkWert
        driveControlEntityInstance.Fz = Me.Fz.GetKalkWert
        driveControlEntityInstance.alpha = Me.Alpha.GetKalkWert
    End Sub

    ''' <summary>
    ''' Resets only the four fields; the stored inertia system is left as it is.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        M_TechnischerWert.ResetValue()
        FP_TechnischerWert.ResetValue()
        FZ_TechnischerWert.ResetValue()
        Alpha_TechnischerWert.ResetValue()
    End Sub

    ''' <summary>
    ''' Empty, so calling it leaves all fields unchanged.
    ''' </summary>
    Public Sub SetDefaults() Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Fahrantrieb.Fahrantrieb).SetDefaults
    End Sub

    Public Function GetLast() As LastObjekt Implements ILastControl.GetLast
        Dim lastEntity As New NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Fahrantrieb.Last
        lastEntity.Masse = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.M)
        lastEntity.ZusätzlicheProzesskraft = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Fp)
        lastEntity.Zentripetalkraft = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Fz)
        ' With no inertia system set, ?. passes Nothing to AusEntitaetEinlesen.
        lastEntity.MassentraegheitGesamtsystem = NORROVIO.Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystem?.Entity)
        lastEntity.Neigung = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Alpha)
        Return lastEntity
    End Function


    Public Sub SetLast(lastEntity As LastObjekt, norrovioApps As NORROVIOApps) Implements ILastControl.SetLast
        ' CType throws InvalidCastException if a different LastObjekt subtype is passed.
        Dim fahrantriebLast = CType(lastEntity, NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Fahrantrieb.Last)
        ' Each conversion uses the receiving field's own MassID. Masse, ZusätzlicheProzesskraft
        ' and Zentripetalkraft are dereferenced without a Nothing check.
        Me.M_TechnischerWert.TechnischerWert = fahrantriebLast.Masse.ToDriveControl(Me.M_TechnischerWert.MassID)
        Me.FP_TechnischerWert.TechnischerWert = fahrantriebLast.ZusätzlicheProzesskraft.ToDriveControl(Me.FP_TechnischerWert.MassID)
        Me.FZ_TechnischerWert.TechnischerWert = fahrantriebLast.Zentripetalkraft.ToDriveControl(Me.FZ_TechnischerWert.MassID)

        ' Neigung is optional in the stored object. When it is Nothing, Alpha keeps its current
        ' value instead of being reset.
        If fahrantriebLast.Neigung IsNot Nothing Then
            Me.Alpha_TechnischerWert.TechnischerWert = fahrantriebLast.Neigung.ToDriveControl(Me.Alpha_TechnischerWert.MassID)
        End If

        ' A new Gesamtsystem is always created, built from Nothing when the stored object has no
        ' inertia system.
        _massenTraegheitGesamtsystem = New NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(fahrantriebLast.MassentraegheitGesamtsystem?.InEntitaetLaden)
    End Sub

    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            ' Fixed: this control serves only Applikation.Fahrantrieb.
            Return New Applikation() {Applikation.Fahrantrieb}
        End Get
    End Property

    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            ' Fixed set of three load cases this control is offered for.
            Return New Lastfall() {Lastfall.KonstDrehzahl, Lastfall.Dreieckbetrieb, Lastfall.Trapezbetrieb}
        End Get
    End Property
#End Region


#Region "IDruckSteuerelement"
    Public ReadOnly Property DruckObjekte As List(Of UI.Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim druckElemente = New List(Of UI.Drucken.DruckElement)()

            ' Printing uses display values, whose number and unit are then formatted by
            ' ZahlenformatManager.
            Dim M = Me.M_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim Fp = Me.FP_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim Fz = Me.FZ_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim Alpha = Me.Alpha_TechnischerWert.TechnischerWert.ToAnzeigeWert


            ' Print order is m, FP, α, then FZ when it is included.
            druckElemente.Add(New UI.Drucken.DruckElement("Maß_Masse", "m", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(M.Wert), M.Einheit.Einheit))
            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_Prozessmoment", "F<sub>P</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(Fp.Wert), Fp.Einheit.Einheit))
            druckElemente.Add(New UI.Drucken.DruckElement("norrovio_Walpha", "α", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(Alpha.Wert), Alpha.Einheit.Einheit))
            ' Fz is printed only while its field is enabled, that is, after a Direkt or Gefedert
            ' drive type was signalled.
            If Me.FZ_TechnischerWert.Enabled = True Then
                druckElemente.Add(New UI.Drucken.DruckElement("norrovio_RZS_Fz", "F<sub>Z</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(Fz.Wert), Fz.Einheit.Einheit))
            End If

            Return druckElemente
        End Get
    End Property

    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            ' No header text is supplied for this print section.
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' Language code used as the print section's caption.
            Return "Regelstrecke_Last"
        End Get
    End Property

#End Region


End Class
End Namespace
