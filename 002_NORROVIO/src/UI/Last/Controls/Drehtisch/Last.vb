' Edits a rotary-table load through four technical-value editors plus an inertia-calculator system
' kept in a field. It copies these values into a Drehtisch entity for calculation, into and out of
' a V5 serialization object, and into print elements. Every editor change, and every accepted
' calculator dialog, is reported through the single ValueChanged event. The calculator system is
' shared state: the dialog reads and replaces it, GetLast serializes it and SetLast rebuilds it.
' SetLast must be given the V5 Drehtisch load type, because it casts without checking.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Extensions
Imports NORROVIO.[Lib].Rechner.Mtr
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.UI.Common

Namespace UI.Last.Controls.Drehtisch
''' <summary>
''' Laststeuerelement für eine Last
''' </summary>
<ComponentModel.DefaultEvent("ValueChanged")>
Partial Public Class Last
    Inherits NorrovioControl
    Implements ILastSteuerelement, IDruckSteuerelement, ILastControl(Of DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch)

    ''' <summary>
    ''' Applied to all four editors in the constructor so that their labels line up.
    ''' </summary>
    Private Const LabelWidth As Integer = 25

    ''' <summary>
    ''' Nothing until the calculator dialog is confirmed or SetLast runs. It is handed back to the
    ''' dialog so that the dialog reopens with the previous system.
    ''' </summary>
    Private _massenTraegheitGesamtsystem As Gesamtsystem

    ''' <summary>
    ''' Lazy defers building the dictionary until Value is first read, which is after
    ''' InitializeComponent has created the editors. Field initializers run before the constructor
    ''' body, so building it here directly would fill the arrays with Nothing.
    ''' </summary>
    Private ReadOnly _TechnischerWertKalkulationsErgebnisKeysMapping As New Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of UI.Controls.IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        'Danach können Sie jede Initialisierung in der InitializeComponent()-Anweisung hinzufügen.
        Rer_TechnischerWert.LabelWidth = LabelWidth
        TP_TechnischerWert.LabelWidth = LabelWidth
        J2_TechnischerWert.LabelWidth = LabelWidth
        mexz_TechnischerWert.LabelWidth = LabelWidth
    End Sub

    ''' <summary>
    ''' Tp, J2, mexz and Rer return each editor's current value and are hidden from the designer's
    ''' property grid.
    ''' </summary>
    <ComponentModel.Browsable(False)>
    <ComponentModel.ReadOnly(True)>
    Public ReadOnly Property Tp As DriveControl.Einheiten.TechnischerWert
        Get
            Return TP_TechnischerWert.TechnischerWert
        End Get
    End Property

    <ComponentModel.Browsable(False)>
    <ComponentModel.ReadOnly(True)>
    Public ReadOnly Property J2 As DriveControl.Einheiten.TechnischerWert
        Get
            Return J2_TechnischerWert.TechnischerWert
        End Get
    End Property

    <ComponentModel.Browsable(False)>
    <ComponentModel.ReadOnly(True)>
    Public ReadOnly Property mexz As DriveControl.Einheiten.TechnischerWert
        Get
            Return mexz_TechnischerWert.TechnischerWert
        End Get
    End Property

    <ComponentModel.Browsable(False)>
    <ComponentModel.ReadOnly(True)>
    Public ReadOnly Property Rer As DriveControl.Einheiten.TechnischerWert
        Get
            Return Rer_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' One handler serves all three buttons. Whichever button is clicked, an OK result overwrites
    ''' J2, mexz and Rer together, and Tp is never touched.
    ''' </summary>
    Private Sub BerechneMtRechner_Click(sender As Object, e As EventArgs) Handles BerechneRButton.Click, BerechneMExzButton.Click, BerechneJ2Button.Click
        Cursor.Current = Cursors.WaitCursor
        ' Using disposes the modal dialog on every path, including Cancel.
        Using frmMTR As New Rechner.MassentraegheitsRechner(False, True)
            frmMTR.GesamtSystem = _massenTraegheitGesamtsystem

            If frmMTR.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                ' Runs only on OK. Cancelling leaves the field and the editors unchanged.
                _massenTraegheitGesamtsystem = frmMTR.GesamtSystem
                J2_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Traegheit
                mexz_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Masse
                Rer_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.ErsatzRadius
                ' Raised once after all three values have been written.
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Forwards an edit in any of the four editors as a control-level change with empty arguments.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As [Lib].EventArgs.TechnischerWertValueChangedEventArgs) Handles TP_TechnischerWert.ValueChanged, J2_TechnischerWert.ValueChanged, mexz_TechnischerWert.ValueChanged, Rer_TechnischerWert.ValueChanged
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

    Public Property Getriebe() As DriveControl.Entities.Getriebe Implements ILastSteuerelement.Getriebe

    Public Property Umgebungsbedingungen() As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastSteuerelement.Umgebungsbedingungen

    Public Property Motor() As DriveControl.Entities.Motor Implements ILastSteuerelement.Motor

    Public Property RegelstreckenGuid As Guid Implements ILastSteuerelement.RegelstreckenGuid

    Public Property LetzteKalkulation() As Manager.RegelstreckeKalkuliertEventArgs Implements ILastSteuerelement.LetzteKalkulation

    ''' <summary>
    ''' Maps each calculation-result key to the editors whose inputs feed that result. Output torque
    ''' results (maximum and mean) map to all four editors, while radial and axial force results map
    ''' only to mass and radius. Keys must be distinct, because Dictionary.Add throws on a
    ''' duplicate.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of UI.Controls.IHighlightErgebnisHover))
        Dim dict = New Dictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of UI.Controls.IHighlightErgebnisHover))

        dict.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MaxAbtriebsdrehmoment)), {TP_TechnischerWert, J2_TechnischerWert, mexz_TechnischerWert, Rer_TechnischerWert})
        dict.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"), {TP_TechnischerWert, J2_TechnischerWert, mexz_TechnischerWert, Rer_TechnischerWert})
        dict.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MaxRadialkraft)), {mexz_TechnischerWert, Rer_TechnischerWert})
        dict.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittlereRadialkraft"), {mexz_TechnischerWert, Rer_TechnischerWert})
        dict.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MaxAxialkraft)), {mexz_TechnischerWert, Rer_TechnischerWert})

        Return dict
    End Function

    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of UI.Controls.IHighlightErgebnisHover))) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch).TechnischerWertKalkulationsErgebnisKeysMapping
        Get
            Return _TechnischerWertKalkulationsErgebnisKeysMapping
        End Get
    End Property

    ''' <summary>
    ''' Liefert den Lasttyp, welchen dieses Userinterface-Control unterstützt
    ''' </summary>
    Public ReadOnly Property UnterstuetzerLastTyp As LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            ' Tells callers that this control handles the plain Last load type.
            Return LastTyp.Last
        End Get
    End Property

    ''' <summary>
    ''' setzt alle Eingabewerte auf 0 zurück
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        ' Clears the four editors only. _massenTraegheitGesamtsystem is kept, so the calculator
        ' still opens with the earlier system.
        TP_TechnischerWert.ResetValue()
        J2_TechnischerWert.ResetValue()
        mexz_TechnischerWert.ResetValue()
        Rer_TechnischerWert.ResetValue()
    End Sub

    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch).FillDriveControlEntityInstance
        ' Reads each editor through GetKalkWert. The equivalent radius Rer is stored in the
        ' entity's Y2 property.
        driveControlEntityInstance.Tp = Tp.GetKalkWert
        driveControlEntityInstance.J2 = J2.GetKalkWert
        driveControlEntityInstance.Mexz = mexz.GetKalkWert
        driveControlEntityInstance.Y2 = Rer.GetKalkWert
    End Sub

    ''' <summary>
    ''' Sets no defaults, so the editors keep whatever values they hold.
    ''' </summary>
    Public Sub SetDefaults() Implements ILastControl(Of DriveControl.Regelstrecke.Last.Drehtisch.Drehtisch).SetDefaults
    End Sub

    ''' <summary>
    ''' Builds a fresh V5 object on each call. MassenträgheitGesamtsystem (spelled with ä) receives
    ''' the J2 editor value, while MassentraegheitGesamtsystem (spelled ae) receives the calculator
    ''' system. The ?. operator passes Nothing when no system exists yet.
    ''' </summary>
    Public Function GetLast() As LastObjekt Implements ILastControl.GetLast
        Dim ui = New Serialization.V5.Regelstrecke.LastObjekte.Drehtisch.Last()
        ui.Prozessmoment = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Tp)
        ui.MassenträgheitGesamtsystem = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(J2)
        ui.ExzentrischeMasse = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(mexz)
        ui.Ersatzradius = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Rer)
        ui.MassentraegheitGesamtsystem = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystem?.Entity)

        Return ui
    End Function

    Public Sub SetLast(lastEntity As LastObjekt, norrovioApps As NORROVIOApps) Implements ILastControl.SetLast
        ' DirectCast throws InvalidCastException when the load object is of another type.
        Dim ds = DirectCast(lastEntity, Serialization.V5.Regelstrecke.LastObjekte.Drehtisch.Last)

        ' Each stored value is converted using the target editor's own MassID, so it arrives in
        ' that editor's quantity.
        TP_TechnischerWert.TechnischerWert = ds.Prozessmoment.ToDriveControl(TP_TechnischerWert.MassID)
        J2_TechnischerWert.TechnischerWert = ds.MassenträgheitGesamtsystem.ToDriveControl(J2_TechnischerWert.MassID)
        mexz_TechnischerWert.TechnischerWert = ds.ExzentrischeMasse.ToDriveControl(mexz_TechnischerWert.MassID)
        Rer_TechnischerWert.TechnischerWert = ds.Ersatzradius.ToDriveControl(Rer_TechnischerWert.MassID)
        ' A new Gesamtsystem is created even when the stored system is missing, so after SetLast
        ' the field is never Nothing.
        _massenTraegheitGesamtsystem = New Gesamtsystem(ds.MassentraegheitGesamtsystem?.InEntitaetLaden)
    End Sub

    ''' <summary>
    ''' Gibt an, für welche Applikationen dieses Laststeuerelement geeignet ist.
    ''' </summary>
    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            ' Offered only for the Drehtisch application.
            Return {Applikation.Drehtisch}
        End Get
    End Property

    ''' <summary>
    ''' Gibt an, für welche Lastfälle dieses Laststeuerelement geeignet ist.
    ''' </summary>
    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            ' Offered only for constant-speed, triangular and trapezoidal load cases.
            Return {Lastfall.KonstDrehzahl, Lastfall.Dreieckbetrieb, Lastfall.Trapezbetrieb}
        End Get
    End Property

    ''' <summary>
    ''' Liefert die zu druckenden Objekte des Steuerelements
    ''' </summary>
    Public ReadOnly Property DruckObjekte As List(Of UI.Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            ' Builds a new list on every read, with one element per editor in a fixed order.
            Dim lst As New List(Of UI.Drucken.DruckElement)

            ' Values are converted to display units before formatting, so the printout matches
            ' what the editors show.
            Dim tpWert = TP_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim j2Wert = J2_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim mexzWert = mexz_TechnischerWert.TechnischerWert.ToAnzeigeWert()
            Dim rerWert = Rer_TechnischerWert.TechnischerWert.ToAnzeigeWert()

            ' Each element receives a text key, a symbol that uses sub tags for subscripts, the
            ' value formatted by the shared number format manager, and the unit text.
            lst.Add(New NORROVIO.UI.Drucken.DruckElement("norrovio_Prozessmoment", "T<sub>P</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(tpWert.Wert), tpWert.Einheit.Einheit))
            lst.Add(New NORROVIO.UI.Drucken.DruckElement("norrovio_lblMassentraegheit", "J", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(j2Wert.Wert), j2Wert.Einheit.Einheit))
            lst.Add(New NORROVIO.UI.Drucken.DruckElement("Maß_Masse", "m", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(mexzWert.Wert), mexzWert.Einheit.Einheit))
            lst.Add(New NORROVIO.UI.Drucken.DruckElement("norrovio_Ersatzradius", "R<sub>er</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(rerWert.Wert), rerWert.Einheit.Einheit))

            Return lst
        End Get
    End Property

    ''' <summary>
    ''' Kopfdaten des Steuerelements (null, wenn keine)
    ''' </summary>
    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            ' This control prints no header block.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' Text key for the caption printed for this control.
            Return "Regelstrecke_Last"
        End Get
    End Property
End Class
End Namespace
