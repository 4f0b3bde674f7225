' Windows Forms control for entering belt-drive application data: pulley and tensioner diameters
' and inertias, preload force, belt mass, groove angle, friction, efficiency, torsional stiffness
' and the load point A. Edits in the value boxes, results taken from the calculator dialogs and
' belt-type changes all end in the ValueChanged event, which tells the host that inputs changed.
' The host reads the inputs through FillDriveControlEntityInstance for calculation, GetLast and
' SetLast for saving and loading, and DruckObjekte for printing. Shared state is the _changeIntern
' flag, which mutes events during internal updates, the remembered friction value _reibwert, and
' the three inertia-calculator systems that are kept between dialog openings and written to the
' file. SetLast depends on its call order: belt type first, then SetRiemenOptions, then groove
' angle and friction, so the loaded values replace the type defaults.
Imports System.ComponentModel
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports Nova.Tools
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Extensions
Imports Telerik.WinControls.UI
Imports NORROVIO.Lib.EventArgs

Namespace UI.Last.Controls.Riemen
''' <summary>
''' Makes ValueChanged the event the form designer picks by default for this control, matching the
''' interface event declared further down.
''' </summary>
<DefaultEvent("ValueChanged")>
Public Class Applikationsdaten
    Inherits Common.NorrovioControl
    Implements ILastSteuerelement, IDruckSteuerelement, ILastControl(Of DriveControl.Regelstrecke.Last.Riemen.Riemen), IKraftangriffspunktSupport

    ''' <summary>
    ''' Label width in pixels given to the label part of every value box in the constructor, so the
    ''' input columns line up.
    ''' </summary>
    Private Const LabelWidth As Integer = 25

    ''' <summary>
    ''' Friction value to restore when the belt type leaves the toothed belt. SetRiemenOptions
    ''' writes it back into the Mi box, and SetLast sets it from the file.
    ''' </summary>
    Private _reibwert As Double
    ''' <summary>
    ''' True while SetRiemenOptions writes values itself. The change handlers then skip raising
    ''' ValueChanged, so programmatic updates do not look like user edits.
    ''' </summary>
    Private _changeIntern As Boolean

    ''' <summary>
    ''' Calculator state behind J1. It stays Nothing until the inertia dialog returns OK or SetLast
    ''' loads it. It is handed back to the dialog on the next opening and serialized by GetLast.
    ''' </summary>
    Private _massenTraegheitGesamtsystemJ1 As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem
    ''' <summary>
    ''' Calculator state behind J2, handled the same way as the J1 state.
    ''' </summary>
    Private _massenTraegheitGesamtsystemJ2 As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem
    ''' <summary>
    ''' Calculator state behind the tensioner inertia JS, handled the same way as the J1 state.
    ''' </summary>
    Private _massenTraegheitGesamtsystemJS As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem

    ''' <summary>
    ''' Sets the range and value of a groove-angle box for the belt type. A V/ribbed belt gets the
    ''' range 1 to 89 and the library default. Any other type gets the range -1 to 1 with value 0.
    ''' Shared so other code can apply the same rule to its own box.
    ''' </summary>
    Public Shared Sub SetStandardGammaWert(twc As NORROVIO.UI.Controls.TechnischerWert, istKeilRiemen As Boolean)
        If istKeilRiemen Then
            ' Aktualisierung des Kalkulationswertes von 0 auf 32 damit die Messageboxsperre nicht die Grenzen überschreiten kann beim setzen.
            twc.KalkWert = 0
            ' Maximum is raised before Minimum is raised, so Minimum never exceeds Maximum along
            ' the way. Example: from -1..1, Max becomes 89 (range -1..89), then Min becomes 1
            ' (range 1..89).
            twc.Maximum = 89
            twc.Minimum = 1
            ' The default is written only after both bounds are in place, so it is checked against
            ' the V-belt range.
            twc.KalkWert = NORROVIO.Lib.Standardwerte.Gamma
        Else
            ' Werte updaten
            twc.KalkWert = 0
            ' Here Minimum is lowered first for the same reason. Example: from 1..89, Min becomes
            ' -1 (range -1..89), then Max becomes 1 (range -1..1).
            twc.Minimum = -1
            twc.Maximum = 1
            ' For belts without grooves the angle is fixed at 0, and the box is disabled by
            ' SetRiemenOptions.
            twc.KalkWert = 0
        End If
    End Sub

    ''' <summary>
    ''' Builds the designer controls first. Everything after that, including the lazy mapping,
    ''' refers to those control instances.
    ''' </summary>
    Sub New()
        InitializeComponent()

        ' Assigns the backing field of the read-only auto property
        ' TechnischerWertKalkulationsErgebnisKeysMapping. The dictionary is built only on the
        ' first read of Value, after the controls exist.
        _TechnischerWertKalkulationsErgebnisKeysMapping =
            New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

        'Label Width anpassen
        A_TechnischerWert.LabelWidth = LabelWidth
        D1_TechnischerWert.LabelWidth = LabelWidth
        J1_TechnischerWert.LabelWidth = LabelWidth
        D2_TechnischerWert.LabelWidth = LabelWidth
        J2_TechnischerWert.LabelWidth = LabelWidth
        FV_TechnischerWert.LabelWidth = LabelWidth
        MR_TechnischerWert.LabelWidth = LabelWidth
        DS_TechnischerWert.LabelWidth = LabelWidth
        JS_TechnischerWert.LabelWidth = LabelWidth
        Gamma_TechnischerWert.LabelWidth = LabelWidth
        Eta_TechnischerWert.LabelWidth = LabelWidth
        ' The friction box is a plain value box without a unit, but it gets the same label width
        ' so it lines up with the others.
        Mi_TechnischerWertTextBox.LabelWidth = LabelWidth
        Torsionssteifigkeit_TechnischerWert.LabelWidth = LabelWidth
    End Sub

#Region "Riementypauswahl"

    ''' <summary>
    ''' Riementyp
    ''' </summary>
    Public ReadOnly Property Riementyp As DriveControl.Regelstrecke.Last.Einstellungen.Riementyp
        Get
            ' Read straight from the selector on every access, with no cached copy, so callers
            ' always get the current choice.
            Return RiementypControl.AusgewählterRiementyp
        End Get
    End Property

    ''' <summary>
    ''' Gibt an ob der anwender einen Keilriemen/Rippenriemen ausgewählt hat
    ''' </summary>
    Private ReadOnly Property IstKeilriemen As Boolean
        Get
            ' True for the V/ribbed belt entry. It decides the groove-angle range and whether the
            ' angle box is enabled.
            Return RiementypControl.AusgewählterRiementyp = DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.Keilriemen
        End Get
    End Property

    Private ReadOnly Property IstZahnriemen As Boolean
        Get
            ' True for the toothed belt. SetRiemenOptions then fixes friction at 1 and disables
            ' the friction box.
            Return RiementypControl.AusgewählterRiementyp = DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.Zahnriemen
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Each of these read-only properties returns the current value object of its input box. They
    ''' are hidden from the designer property grid and are used by FillDriveControlEntityInstance,
    ''' GetLast and DruckObjekte.
    ''' </summary>
    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public ReadOnly Property D1 As Einheiten.TechnischerWert
        Get
            Return D1_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public ReadOnly Property D2 As Einheiten.TechnischerWert
        Get
            Return D2_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public ReadOnly Property J1 As Einheiten.TechnischerWert
        Get
            Return J1_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public ReadOnly Property J2 As Einheiten.TechnischerWert
        Get
            Return J2_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public ReadOnly Property FV As Einheiten.TechnischerWert
        Get
            Return FV_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public ReadOnly Property MR As Einheiten.TechnischerWert
        Get
            Return MR_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public ReadOnly Property DS As Einheiten.TechnischerWert
        Get
            Return DS_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public ReadOnly Property JS As Einheiten.TechnischerWert
        Get
            Return JS_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public ReadOnly Property Gamma As Einheiten.TechnischerWert
        Get
            Return Gamma_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public ReadOnly Property Mi As Einheiten.TechnischerWert
        Get
            ' The friction box holds only a raw number, so a new value object with no unit is
            ' built on every read. This lets GetLast and DruckObjekte treat it like the other
            ' values.
            Return New Einheiten.TechnischerWert(Mi_TechnischerWertTextBox.Wert, Nothing, 0)
        End Get
    End Property

    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public ReadOnly Property Eta As Einheiten.TechnischerWert
        Get
            Return Eta_TechnischerWert.TechnischerWert
        End Get
    End Property

    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public ReadOnly Property Torsionssteifigkeit As Einheiten.TechnischerWert
        Get
            Return Torsionssteifigkeit_TechnischerWert.TechnischerWert
        End Get
    End Property

#Region "Eventbehandlung Rechner"

    ''' <summary>
    ''' Click Event des Kraftangriffspunktrechners. 
    ''' </summary>
    Private Sub BerechneAButton_Click(sender As Object, e As EventArgs) Handles BerechneAButton.Click
        ' Shows a wait cursor while the dialog is built from the gearbox data.
        Cursor.Current = Cursors.WaitCursor ' Cursor umschalten

        ' Passes the gearbox of the last calculation. With no calculation or no system, the
        ' null-conditional chain gives Nothing and the dialog opens without a gearbox.
        Using dialog As New UI.Rechner.KraftangriffspunktRechner(LetzteKalkulation?.Regelstrecke?.Getriebe)

            ' The point is taken only on OK. Cancel leaves A and the event untouched.
            If dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                ' Set again after the modal dialog closes, because its message loop has run in the
                ' meantime.
                Cursor.Current = Cursors.WaitCursor ' Cursor umschalten

                'Den ausgewählten Wert übernehmen
                A_TechnischerWert.KalkWert = dialog.KraftAngriffsPunkt
                ' Tells the host explicitly that A changed through the calculator.
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' D1 and D2 use the same pitch calculator. Only the target box passed in differs.
    ''' </summary>
    Private Sub BerechneD1Button_Click(sender As Object, e As EventArgs) Handles BerechneD1Button.Click
        Cursor.Current = Cursors.WaitCursor ' Cursor umschalten
        OeffneTeilungsRechner(D1_TechnischerWert)
    End Sub

    Private Sub BerechneD2Button_Click(sender As Object, e As EventArgs) Handles BerechneD2Button.Click
        Cursor.Current = Cursors.WaitCursor ' Cursor umschalten
        OeffneTeilungsRechner(D2_TechnischerWert)
    End Sub

    ''' <summary>
    ''' Click Event des Massenträgheitsrechners J1
    ''' </summary>
    Private Sub BerechneJ1Button_Click(sender As Object, e As EventArgs) Handles BerechneJ1Button.Click
        Cursor.Current = Cursors.WaitCursor ' Cursor umschalten
        ' A fresh dialog is created on each click. Continuity comes only from the stored
        ' calculator system.
        Using dialog As New Rechner.MassentraegheitsRechner(False, True)

            ' Starts the dialog with the previous J1 input, or Nothing on the first opening or
            ' after a load without calculator data.
            dialog.GesamtSystem = _massenTraegheitGesamtsystemJ1
            If dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor ' Cursor umschalten
                'Die Werte vom Rechner übernehmen
                _massenTraegheitGesamtsystemJ1 = dialog.GesamtSystem
                J1_TechnischerWert.KalkWert = _massenTraegheitGesamtsystemJ1.Entity.Traegheit
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Click Event des Massenträgheitsrechners J2
    ''' </summary>
    Private Sub BerechneJ2Button_Click(sender As Object, e As EventArgs) Handles BerechneJ2Button.Click
        Cursor.Current = Cursors.WaitCursor ' Cursor umschalten
        Using dialog As New Rechner.MassentraegheitsRechner(False, True)

            ' Same flow as J1, but reads and writes the J2 state.
            dialog.GesamtSystem = _massenTraegheitGesamtsystemJ2
            If dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor ' Cursor umschalten
                'Den ausgewählten Wert übernehmen
                _massenTraegheitGesamtsystemJ2 = dialog.GesamtSystem
                J2_TechnischerWert.KalkWert = _massenTraegheitGesamtsystemJ2.Entity.Traegheit
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Click Event des Massenträgheitsrechners JS
    ''' </summary>
    Private Sub BerechneJSButton_Click(sender As Object, e As EventArgs) Handles BerechneJSButton.Click
        Cursor.Current = Cursors.WaitCursor ' Cursor umschalten
        Using dialog As New Rechner.MassentraegheitsRechner(False, True)

            ' Same flow again for the tensioner inertia, using the JS state.
            dialog.GesamtSystem = _massenTraegheitGesamtsystemJS
            If dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor ' Cursor umschalten
                'Die Werte vom Rechner übernehmen
                _massenTraegheitGesamtsystemJS = dialog.GesamtSystem
                JS_TechnischerWert.KalkWert = _massenTraegheitGesamtsystemJS.Entity.Traegheit
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If

        End Using
    End Sub

#End Region

#Region "Eventbehandlung WertChanged TextBoxen und Formatwert"

    ''' <summary>
    ''' Value Changed Event technischerWertTextBox
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles Eta_TechnischerWert.ValueChanged, FV_TechnischerWert.ValueChanged, _
        A_TechnischerWert.ValueChanged, D1_TechnischerWert.ValueChanged, D2_TechnischerWert.ValueChanged, DS_TechnischerWert.ValueChanged, _
        J1_TechnischerWert.ValueChanged, J2_TechnischerWert.ValueChanged, JS_TechnischerWert.ValueChanged, Gamma_TechnischerWert.ValueChanged, _
        MR_TechnischerWert.ValueChanged, Torsionssteifigkeit_TechnischerWert.ValueChanged
        ' Internal updates made by SetRiemenOptions end here without notifying the host.
        If _changeIntern Then Exit Sub

        'Methode auslösen
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Value Changed Event Anzeigen des Reibwertes
    ''' </summary>
    Private Sub Mi_TechnischerWertTextBox_ValueChanged(sender As Object, e As EventArgs) Handles Mi_TechnischerWertTextBox.ValueChanged
        ' Recorded before the guard, so _reibwert follows every change the friction box reports,
        ' internal ones included.
        _reibwert = Mi_TechnischerWertTextBox.Wert

        If _changeIntern Then Exit Sub

        'Methode auslösen
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

#End Region

#Region "RiementypenSteuerelement"

    ''' <summary>
    ''' Value Changed Event Anzeigen der Parameter Keil/Rippenriemen
    ''' </summary>
    Private Sub RiementypControl_ValueChanged(sender As Object, e As EventArgs) Handles RiementypControl.ValueChanged
        ' A type change reconfigures the groove angle and friction with events muted, then sends
        ' one notification to the host.
        Cursor.Current = Cursors.WaitCursor ' Cursor umschalten
        SetRiemenOptions()
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Picks the help image for A. Gearboxes with a flange shaft get their own image.
    ''' </summary>
    Private Sub SetScreenTips(hatFlanschWelle As Boolean)
        If hatFlanschWelle Then
            ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.Riemen_Radialer_Lastangriffspunkt_Flanschgetriebe)
        Else
            ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.Riemen_Radialer_Lastangriffspunkt)
        End If
    End Sub

    ''' <summary>
    ''' Elemente Ein-/Ausblenden 
    ''' </summary>
    Private Sub SetRiemenOptions()
        ' Saves the previous flag and restores it in Finally instead of clearing it. An outer
        ' internal update stays muted, and an exception cannot leave events muted for good.
        Dim changeIntern As Boolean = _changeIntern
        Try
            _changeIntern = True

            ' Resets the groove angle to the type default on every call. A user-entered angle is
            ' lost, so SetLast writes the saved angle only after this call.
            SetStandardGammaWert(Gamma_TechnischerWert, IstKeilriemen)

            ' A toothed belt uses a fixed friction of 1. Other types get back the remembered
            ' value.
            If IstZahnriemen Then
                Mi_TechnischerWertTextBox.Wert = 1
            Else
                Mi_TechnischerWertTextBox.Wert = _reibwert
            End If

            ' Friction is editable for every type except the toothed belt.
            Mi_TechnischerWertTextBox.Enabled = Not IstZahnriemen
            ' Only the V/ribbed belt has an editable groove angle. For other types it stays at 0.
            Gamma_TechnischerWert.Enabled = IstKeilriemen
        Finally
            _changeIntern = changeIntern
        End Try
    End Sub

#End Region

#Region "Eventbehandlung Rechner und Ergebnis ausgeben"

    ''' <summary>
    ''' Opens the pitch calculator and, on OK, copies only its diameter value into the box passed
    ''' in. Unlike the inertia calculators, no calculator state is kept between openings.
    ''' </summary>
    Private Sub OeffneTeilungsRechner(durchmesserTechnischerWert As NORROVIO.UI.Controls.TechnischerWert)
        Using Dialog As New Rechner.TeilungsRechner

            If Dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor ' Cursor umschalten
                'Den ausgewählten Wert übernehmen
                durchmesserTechnischerWert.KalkWert = Dialog.DurchmesserTechnischerWert.KalkWert
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

#End Region

#Region "Initialisiere TechnischerWert - KalkulationsErgebnisKey Mapping"

    ''' <summary>
    ''' Maps each calculation-result key to the input boxes that affect it, so those boxes can be
    ''' highlighted for a result. Each key is the Applikation group plus a result name.
    ''' Dictionary.Add throws on a duplicate, so each name may appear only once.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))

        Dim mapping = New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))

        ' Output speeds depend only on the pulley ratio, so only d1 and d2 are linked.
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehzahl"),
                    New NORROVIO.UI.Controls.IHighlightErgebnisHover() {D1_TechnischerWert, D2_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittlereAbtriebsdrehzahl"),
                    New NORROVIO.UI.Controls.IHighlightErgebnisHover() {D1_TechnischerWert, D2_TechnischerWert})

        ' Torque results also depend on the rotating masses, so the inertias, belt mass and
        ' tensioner are linked as well (seven boxes).
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"),
                    New NORROVIO.UI.Controls.IHighlightErgebnisHover() {D1_TechnischerWert, D2_TechnischerWert, J1_TechnischerWert, J2_TechnischerWert, MR_TechnischerWert, DS_TechnischerWert, JS_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"),
                    New NORROVIO.UI.Controls.IHighlightErgebnisHover() {D1_TechnischerWert, D2_TechnischerWert, J1_TechnischerWert, J2_TechnischerWert, MR_TechnischerWert, DS_TechnischerWert, JS_TechnischerWert})

        ' Radial force results link to the preload force only.
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxRadialkraft"),
                    New NORROVIO.UI.Controls.IHighlightErgebnisHover() {FV_TechnischerWert})
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittlereRadialkraft"),
                    New NORROVIO.UI.Controls.IHighlightErgebnisHover() {FV_TechnischerWert})

        ' Axial force and dynamic shaft load both link to the load point A.
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittlereAxialkraft"),
                    New NORROVIO.UI.Controls.IHighlightErgebnisHover() {A_TechnischerWert})

        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "DynWellenauslastung"),
                    New NORROVIO.UI.Controls.IHighlightErgebnisHover() {A_TechnischerWert})

        ' Thermal load links to the two pulley diameters.
        mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "ThermischeAuslastung"),
                    New NORROVIO.UI.Controls.IHighlightErgebnisHover() {D1_TechnischerWert, D2_TechnischerWert})

        Return mapping
    End Function

#End Region


#Region "IKraftangriffspunktSupport"

    ''' <summary>
    ''' True locks A for editing and disables its calculator button. The getter returns that locked
    ''' state.
    ''' </summary>
    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public Property RadialerLastangriffspunktVerfuegbar As Boolean Implements IKraftangriffspunktSupport.RadialerLastangriffspunktVerfuegbar
        Get
            Return A_TechnischerWert.ReadOnly
        End Get
        Set(value As Boolean)
            A_TechnischerWert.ReadOnly = value
            BerechneAButton.Enabled = Not value
        End Set
    End Property

    <Browsable(False)>
    <ReadOnlyAttribute(True)>
    Public Property AKalkWert As Double Implements IKraftangriffspunktSupport.AKalkWert
        Get
            ' Returns the calculation value of A rather than the displayed value.
            ' FillDriveControlEntityInstance uses it.
            Return A_TechnischerWert.TechnischerWert.GetKalkWert
        End Get
        Set(value As Double)
            A_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to the image of the A calculator button.
    ''' </summary>
    Public Property BildQuelle As Image Implements IKraftangriffspunktSupport.BildQuelle
        Set(value As Image)
            BerechneAButton.Image = value
        End Set
        Get
            Return BerechneAButton.Image
        End Get
    End Property

#End Region

#Region "ILastSteuerelement, ILastControl(Of DriveControl.Regelstrecke.Last.Riemen.Riemen)"


    ''' <summary>
    ''' Raised after user edits to any value box, calculator results and belt-type changes, but not
    ''' during muted internal updates.
    ''' </summary>
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

    ''' <summary>
    ''' Context properties set by the host. This class stores them but does not read them.
    ''' </summary>
    Public Property Getriebe As Entities.Getriebe Implements ILastSteuerelement.Getriebe

    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastSteuerelement.Umgebungsbedingungen

    Public Property Motor As Entities.Motor Implements ILastSteuerelement.Motor

    Public Property RegelstreckenGuid As Guid Implements ILastSteuerelement.RegelstreckenGuid

    ''' <summary>
    ''' Lazy mapping created in the constructor. Its dictionary is built once, on the first read of
    ''' Value.
    ''' </summary>
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of System.Collections.Generic.IDictionary(Of Entities.KalkulationsErgebnisKey, System.Collections.Generic.IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))) Implements ILastSteuerelement.TechnischerWertKalkulationsErgebnisKeysMapping

    Private _letzteKalkulation As UI.Manager.RegelstreckeKalkuliertEventArgs
    ''' <summary>
    ''' Besides storing the calculation, the setter updates the A help image. BerechneAButton_Click
    ''' reads the gearbox from it.
    ''' </summary>
    Public Property LetzteKalkulation As UI.Manager.RegelstreckeKalkuliertEventArgs Implements ILastControl(Of DriveControl.Regelstrecke.Last.Riemen.Riemen).LetzteKalkulation
        Set(value As UI.Manager.RegelstreckeKalkuliertEventArgs)
            _letzteKalkulation = value

            ' With no system or no gearbox the standard image is used. Otherwise the image depends
            ' on whether the gearbox has a flange shaft.
            If _letzteKalkulation.Regelstrecke?.Getriebe Is Nothing Then
                SetScreenTips(False)
            Else
                SetScreenTips(_letzteKalkulation.Regelstrecke.Getriebe.HatFlanschWelle)
            End If
        End Set
        Get
            Return _letzteKalkulation
        End Get
    End Property

    ''' <summary>
    ''' Identifies the saved load type this control reads and writes.
    ''' </summary>
    Public ReadOnly Property UnterstuetzerLastTyp As Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return NORROVIO.Serialization.LastTyp.Applikationsdaten
        End Get
    End Property

    ''' <summary>
    ''' Private, so it is reached only through the IContainerInformation interface. The belt type is
    ''' set to smooth before the groove-angle defaults, so IstKeilriemen is False and the angle gets
    ''' the range -1..1 with value 0.
    ''' </summary>
    Private Sub SetDefaults() Implements NORROVIO.UI.Controls.IContainerInformation.SetDefaults
        Eta_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Wirkungsgrad
        D1_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.DurchmesserScheiben
        D2_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.DurchmesserScheiben
        DS_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.DurchmesserSpannrolle
        Mi_TechnischerWertTextBox.Wert = NORROVIO.Lib.Standardwerte.MiRiemen
        Torsionssteifigkeit_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Torsionssteifigkeit
        RiementypControl.AusgewählterRiementyp = DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.GlatterRiemen
        SetStandardGammaWert(Gamma_TechnischerWert, IstKeilriemen)
    End Sub

    ''' <summary>
    ''' Resets each value box, then applies the defaults. The three inertia-calculator systems and
    ''' _reibwert are not cleared here.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        A_TechnischerWert.ResetValue()
        D1_TechnischerWert.ResetValue()
        D2_TechnischerWert.ResetValue()
        J1_TechnischerWert.ResetValue()
        J2_TechnischerWert.ResetValue()
        FV_TechnischerWert.ResetValue()
        MR_TechnischerWert.ResetValue()
        DS_TechnischerWert.ResetValue()
        JS_TechnischerWert.ResetValue()
        Eta_TechnischerWert.ResetValue()
        Gamma_TechnischerWert.ResetValue()
        Torsionssteifigkeit_TechnischerWert.ResetValue()

        ' The friction box is not reset above. SetDefaults gives it the standard value.
        SetDefaults()
    End Sub

    ''' <summary>
    ''' Copies the calculation values (GetKalkWert) into the supplied entity. Friction goes over as
    ''' the raw number because it has no unit.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.Riemen.Riemen) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Riemen.Riemen).FillDriveControlEntityInstance
        'Alle Werte in die Regelstreckenklasse Riemen schreiben
        driveControlEntityInstance.Riementyp = Riementyp
        driveControlEntityInstance.A = AKalkWert
        driveControlEntityInstance.d1 = D1.GetKalkWert
        driveControlEntityInstance.d2 = D2.GetKalkWert
        driveControlEntityInstance.J1 = J1.GetKalkWert
        driveControlEntityInstance.J2 = J2.GetKalkWert
        driveControlEntityInstance.Fv = FV.GetKalkWert
        driveControlEntityInstance.mR = MR.GetKalkWert
        driveControlEntityInstance.ds = DS.GetKalkWert
        driveControlEntityInstance.Js = JS.GetKalkWert
        driveControlEntityInstance.Gamma = Gamma.GetKalkWert
        driveControlEntityInstance.Mi = Mi.Wert
        driveControlEntityInstance.Eta = Eta.GetKalkWert
        driveControlEntityInstance.Torsionssteifigkeit = Torsionssteifigkeit.GetKalkWert
    End Sub

    ''' <summary>
    ''' Builds a new serialization object with each value in its own unit via FromDriveControl.
    ''' </summary>
    Public Function GetLast() As Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
        Dim lastEntity As New Serialization.V5.Regelstrecke.LastObjekte.Riemen.Applikation

        lastEntity.Riementyp = RiementypControl.AusgewählterRiementyp
        lastEntity.AxialerLastangriffspunkt = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(A_TechnischerWert.TechnischerWert)
        lastEntity.DurchmesserScheibe1 = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(D1)
        lastEntity.DurchmesserScheibe2 = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(D2)
        lastEntity.MassenträgheitScheibe1 = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(J1)
        lastEntity.MassenträgheitScheibe2 = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(J2)
        lastEntity.Vorspannkraft = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(FV)
        lastEntity.MasseRiemen = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(MR)
        lastEntity.DurchmesserSpannrolle = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(DS)
        lastEntity.MassenträgheitSpannrolle = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(JS)
        lastEntity.Rillenwinkel = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Gamma)
        lastEntity.Reibung = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Mi)
        lastEntity.Wirkungsgrad = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Eta)
        lastEntity.Torsionssteifigkeit = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Torsionssteifigkeit)

        ' Null-conditional access passes Nothing when a calculator system was never set.
        lastEntity.MassentraegheitGesamtsystemJ1 = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystemJ1?.Entity)
        lastEntity.MassentraegheitGesamtsystemJ2 = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystemJ2?.Entity)
        lastEntity.MassentraegheitGesamtsystemJS = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystemJS?.Entity)

        Return lastEntity
    End Function

    ''' <summary>
    ''' Loads a saved object. DirectCast throws if it is not the belt application type.
    ''' </summary>
    Public Sub SetLast(lastEntity As Serialization.V5.Regelstrecke.LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
        Dim riemenLastEntity = DirectCast(lastEntity, NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Riemen.Applikation)

        ' The belt type is set first so that SetRiemenOptions below reads the loaded type.
        RiementypControl.AusgewählterRiementyp = riemenLastEntity.Riementyp

        A_TechnischerWert.TechnischerWert = riemenLastEntity.AxialerLastangriffspunkt.ToDriveControl(A_TechnischerWert.MassID)
        D1_TechnischerWert.TechnischerWert = riemenLastEntity.DurchmesserScheibe1.ToDriveControl(D1_TechnischerWert.MassID)
        D2_TechnischerWert.TechnischerWert = riemenLastEntity.DurchmesserScheibe2.ToDriveControl(D2_TechnischerWert.MassID)
        J1_TechnischerWert.TechnischerWert = riemenLastEntity.MassenträgheitScheibe1.ToDriveControl(J1_TechnischerWert.MassID)
        J2_TechnischerWert.TechnischerWert = riemenLastEntity.MassenträgheitScheibe2.ToDriveControl(J2_TechnischerWert.MassID)
        FV_TechnischerWert.TechnischerWert = riemenLastEntity.Vorspannkraft.ToDriveControl(FV_TechnischerWert.MassID)
        MR_TechnischerWert.TechnischerWert = riemenLastEntity.MasseRiemen.ToDriveControl(MR_TechnischerWert.MassID)
        DS_TechnischerWert.TechnischerWert = riemenLastEntity.DurchmesserSpannrolle.ToDriveControl(DS_TechnischerWert.MassID)
        JS_TechnischerWert.TechnischerWert = riemenLastEntity.MassenträgheitSpannrolle.ToDriveControl(JS_TechnischerWert.MassID)
        Torsionssteifigkeit_TechnischerWert.TechnischerWert = riemenLastEntity.Torsionssteifigkeit.ToDriveControl(Torsionssteifigkeit_TechnischerWert.MassID)

        'Element aktivieren oder deaktivieren
        SetRiemenOptions()
        ' Written after the type bounds are set, so the saved angle is checked against the
        ' matching range.
        Gamma_TechnischerWert.TechnischerWert = riemenLastEntity.Rillenwinkel.ToDriveControl(Gamma_TechnischerWert.MassID)
        Mi_TechnischerWertTextBox.Wert = riemenLastEntity.Reibung.Wert
        ' Records the loaded friction so later type changes restore the file value.
        _reibwert = Mi_TechnischerWertTextBox.Wert
        Eta_TechnischerWert.TechnischerWert = riemenLastEntity.Wirkungsgrad.ToDriveControl(Eta_TechnischerWert.MassID)

        ' A new system is always created, also when the file holds none and Nothing is passed in.
        _massenTraegheitGesamtsystemJ1 = New NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(riemenLastEntity.MassentraegheitGesamtsystemJ1?.InEntitaetLaden)
        _massenTraegheitGesamtsystemJ2 = New NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(riemenLastEntity.MassentraegheitGesamtsystemJ2?.InEntitaetLaden)
        _massenTraegheitGesamtsystemJS = New NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(riemenLastEntity.MassentraegheitGesamtsystemJS?.InEntitaetLaden)
    End Sub

    Public ReadOnly Property ZugeordneteApplikationen As System.Collections.Generic.IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            ' This control serves the belt application only.
            Return New DriveControl.Regelstrecke.Last.Einstellungen.Applikation() {DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Riemen}
        End Get
    End Property

    Public ReadOnly Property ZugeordneteLastfälle As System.Collections.Generic.IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            ' Offered for every load case value of the enum.
            Return Tools.GetEnumValues(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)()
        End Get
    End Property

#End Region

#Region "IDruckSteuerelement"

    ''' <summary>
    ''' Builds a new print list on each read. Values are converted to display units and formatted by
    ''' the shared number formatter. The belt type comes first, followed by the values in a fixed
    ''' order.
    ''' </summary>
    Public ReadOnly Property DruckObjekte As List(Of Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim druckliste As New List(Of Drucken.DruckElement)

            Dim a As Einheiten.TechnischerWert = A_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim d1Anzeige As Einheiten.TechnischerWert = D1_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim d2Anzeige As Einheiten.TechnischerWert = D2_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim j1Anzeige As Einheiten.TechnischerWert = J1_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim j2Anzeige As Einheiten.TechnischerWert = J2_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim fvAnzeige As Einheiten.TechnischerWert = FV_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim mrAnzeige As Einheiten.TechnischerWert = MR_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim dsAnzeige As Einheiten.TechnischerWert = DS_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim jsAnzeige As Einheiten.TechnischerWert = JS_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim gammaAnzeige As Einheiten.TechnischerWert = Gamma_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim miWert As Double = Mi.Wert
            Dim etaAnzeige As Einheiten.TechnischerWert = Eta_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim RiementypText As String = ""
            Dim torsionssteifigkeitAnzeige As Einheiten.TechnischerWert = Torsionssteifigkeit_TechnischerWert.TechnischerWert.ToAnzeigeWert

            ' The belt type text is the localized screen-tip text of the matching radio button.
            Select Case Riementyp
                Case DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.GlatterRiemen
                    RiementypText = Main.gApp.Language.Text(RiementypControl.ScreenTipExtender.GetScreenTipTextCode(RiementypControl.GlatterRiemenRadioButton))
                Case DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.Keilriemen
                    RiementypText = Main.gApp.Language.Text(RiementypControl.ScreenTipExtender.GetScreenTipTextCode(RiementypControl.KeilriemenRadioButton))
                Case DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.Zahnriemen
                    RiementypText = Main.gApp.Language.Text(RiementypControl.ScreenTipExtender.GetScreenTipTextCode(RiementypControl.ZahnriemenRadioButton))
                Case Else
                    ' Any belt type not listed above, such as a newly added one, stops printing
                    ' with an exception.
                    Throw New PELNOVAN.Tools.UnhandledEnumValueException(Riementyp)
            End Select

            druckliste.Add(New Drucken.DruckElement("norrovio_Druck_RiemenTyp", "", RiementypText, ""))
            druckliste.Add(New Drucken.DruckElement("norrovio_lblALN_x2", "A", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(a.Wert), a.Einheit.Einheit))
            druckliste.Add(New Drucken.DruckElement("norrovio_lblDMScheibe1", "d<sub>1</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(d1Anzeige.Wert), d1Anzeige.Einheit.Einheit))
            druckliste.Add(New Drucken.DruckElement("norrovio_lblDMScheibe2", "d<sub>2</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(d2Anzeige.Wert), d2Anzeige.Einheit.Einheit))
            druckliste.Add(New Drucken.DruckElement("norrovio_lblMTScheibe1", "J<sub>1</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(j1Anzeige.Wert), j1Anzeige.Einheit.Einheit))
            druckliste.Add(New Drucken.DruckElement("norrovio_lblMTScheibe2", "J<sub>2</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(j2Anzeige.Wert), j2Anzeige.Einheit.Einheit))
            druckliste.Add(New Drucken.DruckElement("norrovio_lblVorspannkraft", "F<sub>V</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(fvAnzeige.Wert), fvAnzeige.Einheit.Einheit))
            druckliste.Add(New Drucken.DruckElement("norrovio_lblMasseRiemen", "m<sub>R</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(mrAnzeige.Wert), mrAnzeige.Einheit.Einheit))
            druckliste.Add(New Drucken.DruckElement("norrovio_lblDMSpannrolle", "d<sub>S</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(dsAnzeige.Wert), dsAnzeige.Einheit.Einheit))
            druckliste.Add(New Drucken.DruckElement("norrovio_lblMTSpannrolle", "J<sub>S</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(jsAnzeige.Wert), jsAnzeige.Einheit.Einheit))
            ' The groove angle is printed under the symbol ε.
            druckliste.Add(New Drucken.DruckElement("norrovio_Druck_Gamma", "ε", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(gammaAnzeige.Wert), gammaAnzeige.Einheit.Einheit))
            ' Friction has no unit, so Nothing is passed as the unit text.
            druckliste.Add(New Drucken.DruckElement("norrovio_TTReibkoeffizient", "µ", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(miWert), Nothing))
            druckliste.Add(New Drucken.DruckElement("Maß_Wirkungsgrad", "η", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(etaAnzeige.Wert), etaAnzeige.Einheit.Einheit))
            druckliste.Add(New Drucken.DruckElement("Mass_Torsionssteifigkeit", "c", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(torsionssteifigkeitAnzeige.Wert), torsionssteifigkeitAnzeige.Einheit.Einheit))

            Return druckliste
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
            ' Language code for the printed section title.
            Return "Regelstrecke_Applikationsdaten"
        End Get
    End Property

#End Region

End Class
End Namespace
