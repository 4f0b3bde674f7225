' Edits the application data of a Förderband load: a belt type, twelve TechnischerWert inputs and
' a plain friction value. It moves those values to the Foerderband entity
' (FillDriveControlEntityInstance), to and from the V5 serialization object (GetLast/SetLast) and
' into print elements (DruckObjekte). Every edit ends in the single ValueChanged event, and the
' _changeIntern flag mutes the field handlers while SetRiemenOptions rewrites dependent fields.
' Calculator dialogs fill A, d, JT, JA and JS, and the three inertia setups behind JT, JA and JS
' are kept in fields so they can be reopened and serialized. The last calculation passed in picks
' the screen tip image for A and hands its gear to the A calculator.
Imports System.ComponentModel
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Serialization
Imports NORROVIO.UI.Drucken
Imports NORROVIO.UI.Manager
Imports NORROVIO.UI.Rechner
Imports NORROVIO.UI.Common
Imports NORROVIO.Extensions

Namespace UI.Last.Controls.Förderband
    ''' <summary>
    ''' Makes ValueChanged the event the WinForms designer wires up when the control is
    ''' double-clicked.
    ''' </summary>
    <DefaultEvent("ValueChanged")>
    Public Class Applikationsdaten
        Inherits NorrovioControl
        Implements ILastSteuerelement, IDruckSteuerelement, ILastControl(Of DriveControl.Regelstrecke.Last.Foerderband.Foerderband), IKraftangriffspunktSupport

        ''' <summary>
        ''' Shared label width for the value rows, so their input boxes line up in one column.
        ''' </summary>
        Private Const LabelWidth As Integer = 25
        ''' <summary>
        ''' Last friction value taken from the Mi box, by its ValueChanged handler or by SetLast.
        ''' SetRiemenOptions writes it back into the box for every belt type except Zahnriemen.
        ''' </summary>
        Private _reibwert As Double
        ''' <summary>
        ''' While True, the value handlers do not raise ValueChanged. SetRiemenOptions sets it
        ''' around its own writes, so one belt type switch gives one notification and not several.
        ''' </summary>
        Private _changeIntern As Boolean
        ''' <summary>
        ''' Inertia setup last confirmed in the JT calculator dialog, or loaded by SetLast. It is
        ''' Nothing until one of these has run, and it is handed back to the dialog on each reopen.
        ''' </summary>
        Private _massenTraegheitGesamtsystemJT As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem
        ''' <summary>
        ''' Same role as the JT setup, for the JA calculator.
        ''' </summary>
        Private _massenTraegheitGesamtsystemJA As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem
        ''' <summary>
        ''' Same role as the JT setup, for the JS calculator.
        ''' </summary>
        Private _massenTraegheitGesamtsystemJS As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem
        ''' <summary>
        ''' Backing store for LetzteKalkulation. Its setter also updates the screen tip, so assign
        ''' through the property.
        ''' </summary>
        Private _letzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs

        ''' <summary>
        ''' Builds the designer controls, prepares the lazy result-to-input mapping and gives all
        ''' value rows the same label width.
        ''' </summary>
        Public Sub New()

            ' Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()
            ' Lazy defers building the mapping dictionary until
            ' TechnischerWertKalkulationsErgebnisKeysMapping.Value is first read. Each later read
            ' then reuses that one dictionary.
            _TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)
            ' Thirteen rows get the width here, the Mi text box included.
            Mi_TechnischerWertTextBox.LabelWidth = LabelWidth
            Eta_TechnischerWert.LabelWidth = LabelWidth
            Gamma_TechnischerWert.LabelWidth = LabelWidth
            JS_TechnischerWert.LabelWidth = LabelWidth
            DS_TechnischerWert.LabelWidth = LabelWidth
            MB_TechnischerWert.LabelWidth = LabelWidth
            Alpha_TechnischerWert.LabelWidth = LabelWidth
            FV_TechnischerWert.LabelWidth = LabelWidth
            JA_TechnischerWert.LabelWidth = LabelWidth
            JT_TechnischerWert.LabelWidth = LabelWidth
            D_TechnischerWert.LabelWidth = LabelWidth
            A_TechnischerWert.LabelWidth = LabelWidth
            Linearsteifigkeit_TechnischerWert.LabelWidth = LabelWidth
        End Sub

        ''' <summary>
        ''' Belt type currently chosen in RiementypControl. DruckObjekte and
        ''' FillDriveControlEntityInstance read it.
        ''' </summary>
        Public ReadOnly Property Riementyp As DriveControl.Regelstrecke.Last.Einstellungen.Riementyp
            Get
                Return RiementypControl.AusgewählterRiementyp
            End Get
        End Property

        ''' <summary>
        ''' True only for Keilriemen. It decides whether Gamma stays editable and which standard
        ''' Gamma value SetStandardGammaWert receives.
        ''' </summary>
        Private ReadOnly Property IstKeilriemen() As Boolean
            Get
                Return RiementypControl.AusgewählterRiementyp = DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.Keilriemen
            End Get
        End Property

        ''' <summary>
        ''' True only for Zahnriemen. For that type SetRiemenOptions forces Mi to 1 and locks its
        ''' box.
        ''' </summary>
        Private ReadOnly Property IstZahnriemen() As Boolean
            Get
                Return RiementypControl.AusgewählterRiementyp = DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.Zahnriemen
            End Get
        End Property

        ''' <summary>
        ''' These getters pass through the TechnischerWert of the matching input control. They are
        ''' hidden from the property grid because they are views of the controls and not settable
        ''' design-time properties.
        ''' </summary>
        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property d As TechnischerWert
            Get
                Return D_TechnischerWert.TechnischerWert
            End Get
        End Property
        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property JT As TechnischerWert
            Get
                Return JT_TechnischerWert.TechnischerWert
            End Get
        End Property
        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property JA As TechnischerWert
            Get
                Return JA_TechnischerWert.TechnischerWert
            End Get
        End Property
        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property FV As TechnischerWert
            Get
                Return FV_TechnischerWert.TechnischerWert
            End Get
        End Property
        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property Alpha As TechnischerWert
            Get
                Return Alpha_TechnischerWert.TechnischerWert
            End Get
        End Property
        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property MB As TechnischerWert
            Get
                Return MB_TechnischerWert.TechnischerWert
            End Get
        End Property
        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property DS As TechnischerWert
            Get
                Return DS_TechnischerWert.TechnischerWert
            End Get
        End Property
        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property JS As TechnischerWert
            Get
                Return JS_TechnischerWert.TechnischerWert
            End Get
        End Property
        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property Gamma As TechnischerWert
            Get
                Return Gamma_TechnischerWert.TechnischerWert
            End Get
        End Property
        ''' <summary>
        ''' Mi is the only value not held by a TechnischerWert control. It wraps the plain number
        ''' from its text box, and the two Nothing arguments give it no further unit data. This is
        ''' also why DruckObjekte prints it without a unit.
        ''' </summary>
        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property Mi As TechnischerWert
            Get
                Return New TechnischerWert(Mi_TechnischerWertTextBox.Wert, Nothing, Nothing)
            End Get
        End Property
        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property Eta As TechnischerWert
            Get
                Return Eta_TechnischerWert.TechnischerWert
            End Get
        End Property
        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property Linearsteifigkeit As TechnischerWert
            Get
                Return Linearsteifigkeit_TechnischerWert.TechnischerWert
            End Get
        End Property

#Region " < Methode > Rechner Button Handler "

        ''' <summary>
        ''' Opens the force application point calculator and, on OK, writes its result into A and
        ''' notifies listeners. Cancel leaves A unchanged.
        ''' </summary>
        Private Sub BerechneAButton_Click(sender As Object, e As EventArgs) Handles BerechneAButton.Click
            ' Shows the wait cursor while the dialog is being built.
            Cursor.Current = Cursors.WaitCursor
            ' The gear of the last calculation is passed along. It is Nothing if no calculation
            ' has been set yet or if that calculation has no Regelstrecke or Getriebe.
            Using rechner As New KraftangriffspunktRechner(LetzteKalkulation?.Regelstrecke?.Getriebe)
                If rechner.ShowDialog(Me) = DialogResult.OK Then
                    ' Set again after the dialog closes, because the modal dialog's message loop
                    ' can restore the normal cursor while KalkWert is written.
                    Cursor.Current = Cursors.WaitCursor
                    Me.A_TechnischerWert.KalkWert = rechner.KraftAngriffsPunkt
                    ' Raised directly, so listeners learn of the calculator result whether or not
                    ' _changeIntern is set at that moment.
                    RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
                End If
            End Using
        End Sub
        ''' <summary>
        ''' Same pattern as the A button, using the pitch calculator. Only the KalkWert of its
        ''' diameter result is taken into d.
        ''' </summary>
        Private Sub BerechneDButton_Click(sender As Object, e As EventArgs) Handles BerechneDButton.Click
            Cursor.Current = Cursors.WaitCursor
            Using rechner As New TeilungsRechner()
                If rechner.ShowDialog(Me) = DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    ' Only the calculation value is copied, so D_TechnischerWert keeps its own
                    ' unit setting.
                    Me.D_TechnischerWert.KalkWert = rechner.DurchmesserTechnischerWert.KalkWert
                    RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
                End If
            End Using
        End Sub
        ''' <summary>
        ''' Opens the inertia calculator on the JT setup saved before. On OK it keeps the new setup
        ''' and writes its total inertia into JT.
        ''' </summary>
        Private Sub BerechneJTButton_Click(sender As Object, e As EventArgs) Handles BerechneJTButton.Click
            Cursor.Current = Cursors.WaitCursor
            Using rechner As New MassentraegheitsRechner(False, True)
                ' Before the first OK or SetLast this field is Nothing, so the dialog starts from
                ' whatever default it applies to a Nothing setup.
                rechner.GesamtSystem = Me._massenTraegheitGesamtsystemJT
                If rechner.ShowDialog(Me) = DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    ' The setup is replaced only on OK, so a later GetLast serializes the setup
                    ' that produced the JT value shown.
                    Me._massenTraegheitGesamtsystemJT = rechner.GesamtSystem
                    ' Entity.Traegheit is read right after the replacement, so this needs
                    ' rechner.GesamtSystem to be non-Nothing after OK.
                    Me.JT_TechnischerWert.KalkWert = Me._massenTraegheitGesamtsystemJT.Entity.Traegheit
                    RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
                End If
            End Using
        End Sub
        ''' <summary>
        ''' Same flow as the JT button, for JA and its own setup field. The three setups never share
        ''' an instance.
        ''' </summary>
        Private Sub BerechneJAButton_Click(sender As Object, e As EventArgs) Handles BerechneJAButton.Click
            Cursor.Current = Cursors.WaitCursor
            Using rechner As New MassentraegheitsRechner(False, True)
                rechner.GesamtSystem = Me._massenTraegheitGesamtsystemJA
                If rechner.ShowDialog(Me) = DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    Me._massenTraegheitGesamtsystemJA = rechner.GesamtSystem
                    Me.JA_TechnischerWert.KalkWert = Me._massenTraegheitGesamtsystemJA.Entity.Traegheit
                    RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
                End If
            End Using
        End Sub
        ''' <summary>
        ''' Same flow as the JT button, for JS and its own setup field.
        ''' </summary>
        Private Sub BerechneJSButton_Click(sender As Object, e As EventArgs) Handles BerechneJSButton.Click
            Cursor.Current = Cursors.WaitCursor
            Using rechner As New MassentraegheitsRechner(False, True)
                rechner.GesamtSystem = Me._massenTraegheitGesamtsystemJS
                If rechner.ShowDialog(Me) = DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    Me._massenTraegheitGesamtsystemJS = rechner.GesamtSystem
                    Me.JS_TechnischerWert.KalkWert = Me._massenTraegheitGesamtsystemJS.Entity.Traegheit
                    RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
                End If
            End Using
        End Sub

#End Region

        ''' <summary>
        ''' One handler for all twelve TechnischerWert controls. It turns any field change into the
        ''' control-level ValueChanged unless a bulk update is running.
        ''' </summary>
        Private Sub TechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) Handles A_TechnischerWert.ValueChanged, _
                                                                       D_TechnischerWert.ValueChanged, JT_TechnischerWert.ValueChanged, _
                                                                       JA_TechnischerWert.ValueChanged, FV_TechnischerWert.ValueChanged, _
                                                                       Alpha_TechnischerWert.ValueChanged, MB_TechnischerWert.ValueChanged, _
                                                                       DS_TechnischerWert.ValueChanged, JS_TechnischerWert.ValueChanged, _
                                                                       Gamma_TechnischerWert.ValueChanged, Eta_TechnischerWert.ValueChanged, _
                                                                       Linearsteifigkeit_TechnischerWert.ValueChanged
            ' Muted while SetRiemenOptions runs, so its Gamma write does not raise a separate
            ' notification.
            If _changeIntern = False Then RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Keeps _reibwert in step with the Mi box. This runs even while _changeIntern is set, so
        ''' writes made by SetRiemenOptions also reach _reibwert.
        ''' </summary>
        Private Sub Mi_TechnischerWertTextBox_ValueChanged(sender As Object, e As EventArgs) Handles Mi_TechnischerWertTextBox.ValueChanged
            Me._reibwert = Mi_TechnischerWertTextBox.Wert
            If Me._changeIntern = False Then RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
        End Sub

        ''' <summary>
        ''' A belt type change first adjusts the dependent Mi and Gamma fields, then raises one
        ''' ValueChanged for the whole change.
        ''' </summary>
        Private Sub RiementypControl_ValueChanged(sender As Object, e As EventArgs) Handles RiementypControl.ValueChanged
            Cursor.Current = Cursors.WaitCursor
            ' Runs under _changeIntern, so the Mi and Gamma writes inside it stay silent.
            Me.SetRiemenOptions()
            ' Raised directly, without checking _changeIntern, because the field handlers were
            ' muted during the update.
            RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Chooses the screen tip picture for A. The flange gear version is used only when the gear
        ''' passed to LetzteKalkulation reports HatFlanschWelle.
        ''' </summary>
        Private Sub SetScreenTips(hatFlanschWelle As Boolean)
            If (hatFlanschWelle = True) Then
                Me.ScreenTipExtender.SetScreenTipImage(Me.A_TechnischerWert, My.Resources.Res_ScreenTips.Förderband_Radialer_Lastangriffspunkt_Flanschgetriebe)
            Else
                Me.ScreenTipExtender.SetScreenTipImage(Me.A_TechnischerWert, My.Resources.Res_ScreenTips.Förderband_Radialer_Lastangriffspunkt)
            End If
        End Sub

        ''' <summary>
        ''' Applies the rules that depend on the belt type: the standard Gamma value, Mi fixed at 1
        ''' and locked for Zahnriemen, and Gamma editable only for Keilriemen. Callers decide
        ''' whether a ValueChanged follows.
        ''' </summary>
        Private Sub SetRiemenOptions()
            ' Saves the previous flag so a nested call does not clear a mute set by an outer
            ' caller.
            Dim tmp = _changeIntern
            Try
                ' Set before the first write, so none of the field handlers below raise
                ' ValueChanged.
                _changeIntern = True
                ' Receives the Gamma control and the Keilriemen flag. Any Gamma value set earlier
                ' is rewritten here, which is why SetLast loads Gamma only after calling this
                ' method.
                Riemen.Applikationsdaten.SetStandardGammaWert(Gamma_TechnischerWert, IstKeilriemen)
                'Mu und Gamma Wert:
                If IstZahnriemen Then
                    ' For Zahnriemen the friction value is fixed at 1 and not taken from the user.
                    Mi_TechnischerWertTextBox.Wert = 1
                Else
                    ' For the other belt types the box is refilled from _reibwert.
                    Mi_TechnischerWertTextBox.Wert = _reibwert
                End If
                ' Mi is editable for every belt type except Zahnriemen. Example: switching from
                ' Zahnriemen to GlatterRiemen enables the box again and refills it from _reibwert.
                Mi_TechnischerWertTextBox.Enabled = Not IstZahnriemen
                'Gamma-Winkel kann nur bei Keilriemen verändert werden - ansonsten grau
                Gamma_TechnischerWert.Enabled = IstKeilriemen
            Finally
                ' Restored in Finally, so an exception during the update cannot leave ValueChanged
                ' muted for good.
                _changeIntern = tmp
            End Try
        End Sub

        ''' <summary>
        ''' Builds the table that links each calculation result key in the Applikation group to the
        ''' input controls that feed it. Only the six keys added here have entries.
        ''' </summary>
        Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))
            Dim result As New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))

            ' Dictionary.Add throws on a duplicate key, so every new entry needs a key that is not
            ' already in the table.
            result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehzahl"),
                            {D_TechnischerWert})
            result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittlereAbtriebsdrehzahl"),
                           {D_TechnischerWert})
            ' A result can point to several inputs. This torque result lists d, JT, JA and Alpha.
            result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"),
                           {D_TechnischerWert, JT_TechnischerWert, JA_TechnischerWert, Alpha_TechnischerWert})
            result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"),
                            {D_TechnischerWert, JT_TechnischerWert, JA_TechnischerWert, Alpha_TechnischerWert})
            result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "MittlereAxialkraft"),
                           {A_TechnischerWert, D_TechnischerWert})
            result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, "DynWellenauslastung"),
                           {A_TechnischerWert})
            Return result
        End Function

#Region " < Property > Field Radialer Lastangriffspunkt "

        ''' <summary>
        ''' Füllt: 
        ''' + <see cref="A_TechnischerWert"/>  
        ''' + <see cref="BerechneAButton"/> 
        ''' </summary>
        <Browsable(False), [ReadOnly](True)>
        Public Property RadialerLastangriffspunktVerfuegbar As Boolean Implements IKraftangriffspunktSupport.RadialerLastangriffspunktVerfuegbar
            Get
                ' Reports the ReadOnly state of the A control, which the setter below changes
                ' together with the calculator button.
                Return Me.A_TechnischerWert.ReadOnly
            End Get
            Set(value As Boolean)
                ' A and its calculator button are switched together. When A becomes read-only, the
                ' button is disabled, so the dialog cannot write to A.
                Me.A_TechnischerWert.ReadOnly = value
                Me.BerechneAButton.Enabled = Not value
            End Set
        End Property

        <Browsable(False), [ReadOnly](True)>
        Public Property AKalkWert() As Double Implements IKraftangriffspunktSupport.AKalkWert
            Get
                ' Reads the calculation value, not the displayed value.
                ' FillDriveControlEntityInstance uses it for the entity's A.
                Return Me.A_TechnischerWert.TechnischerWert.GetKalkWert
            End Get
            Set(value As Double)
                Me.A_TechnischerWert.KalkWert = value
            End Set
        End Property

#End Region

#Region " < Property > Field BildQuelle "

        ''' <summary>
        ''' Greift auf das Image des <see cref="BerechneAButton"/> zu.
        ''' </summary>
        Public Property BildQuelle As Image Implements IKraftangriffspunktSupport.BildQuelle
            Get
                ' The image lives on the A calculator button itself, so setting it changes that
                ' button's appearance.
                Return Me.BerechneAButton.Image
            End Get
            Set(value As Image)
                Me.BerechneAButton.Image = value
            End Set
        End Property

#End Region

#Region " Interface ILastSteuerelement"
        ''' <summary>
        ''' The single change notification of this control. It is raised by the field handlers, the
        ''' belt type handler and the calculator buttons.
        ''' </summary>
        Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

        Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastSteuerelement.Getriebe

        Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastSteuerelement.Umgebungsbedingungen
        Public Property Motor As DriveControl.Entities.Motor Implements ILastSteuerelement.Motor
        Public Property RegelstreckenGuid As Guid Implements ILastSteuerelement.RegelstreckenGuid

        ''' <summary>
        ''' Assigned only in the constructor, so callers always get the same Lazy instance.
        ''' </summary>
        Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))) Implements ILastSteuerelement.TechnischerWertKalkulationsErgebnisKeysMapping

        ''' <summary>
        ''' Stores the last calculation and refreshes the A screen tip to match its gear. Value must
        ''' not be Nothing, because the setter reads Regelstrecke from it directly.
        ''' </summary>
        Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastSteuerelement.LetzteKalkulation
            Get
                Return Me._letzteKalkulation
            End Get
            Set(Value As RegelstreckeKalkuliertEventArgs)
                Me._letzteKalkulation = Value
                ' The ?. covers a missing Regelstrecke or Getriebe, and both cases fall back to
                ' the picture without a flange.
                If Me._letzteKalkulation.Regelstrecke?.Getriebe Is Nothing Then
                    SetScreenTips(False)
                Else
                    SetScreenTips(Me._letzteKalkulation.Regelstrecke.Getriebe.HatFlanschWelle)
                End If
            End Set
        End Property

        ''' <summary>
        ''' This control always reports itself as the Applikationsdaten load type.
        ''' </summary>
        Public ReadOnly Property UnterstuetzerLastTyp As LastTyp Implements ILastControl.UnterstuetzerLastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

        ''' <summary>
        ''' Copies the current calculation values into an existing Foerderband entity. The caller
        ''' owns the instance and creates it.
        ''' </summary>
        Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.Foerderband.Foerderband) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Foerderband.Foerderband).FillDriveControlEntityInstance
            driveControlEntityInstance.Riementyp = Riementyp
            ' A goes through AKalkWert, which reads the same calculation value as the other
            ' fields.
            driveControlEntityInstance.A = AKalkWert
            driveControlEntityInstance.d = d.GetKalkWert
            driveControlEntityInstance.JT = JT.GetKalkWert
            driveControlEntityInstance.JA = JA.GetKalkWert
            driveControlEntityInstance.FV = FV.GetKalkWert
            driveControlEntityInstance.Alpha = Alpha.GetKalkWert
            driveControlEntityInstance.mB = MB.GetKalkWert
            driveControlEntityInstance.ds = DS.GetKalkWert
            driveControlEntityInstance.Js = JS.GetKalkWert
            driveControlEntityInstance.Gamma = Gamma.GetKalkWert
            ' Mi has no separate calculation value, so the plain number from its text box is
            ' copied.
            driveControlEntityInstance.Mi = Mi.Wert
            driveControlEntityInstance.Eta = Eta.GetKalkWert
            driveControlEntityInstance.Linearsteifigkeit = Linearsteifigkeit.GetKalkWert
        End Sub
#End Region 'Interface ILastSteuerelement

#Region "Interface IContainerInformation"
        ''' <summary>
        ''' Writes the standard efficiency, drum diameter, Mi, belt type and linear stiffness, then
        ''' derives Gamma from the new belt type.
        ''' </summary>
        Private Sub SetDefaults() Implements NORROVIO.UI.Controls.IContainerInformation.SetDefaults
            Eta_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Wirkungsgrad
            D_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.DurchmesserTrommel
            Mi_TechnischerWertTextBox.Wert = NORROVIO.Lib.Standardwerte.MiFörderband
            ' Setting the belt type can trigger RiementypControl_ValueChanged and with it
            ' SetRiemenOptions. That is why Gamma is set again explicitly below.
            RiementypControl.AusgewählterRiementyp = DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.GlatterRiemen
            Linearsteifigkeit_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Linearsteifigkeit
            ' IstKeilriemen is False here because GlatterRiemen was just chosen, so Gamma gets the
            ' standard value for a non-Keilriemen.
            Riemen.Applikationsdaten.SetStandardGammaWert(Gamma_TechnischerWert, IstKeilriemen)
        End Sub
        ''' <summary>
        ''' Clears the twelve TechnischerWert controls and then applies the defaults. Mi, which is
        ''' not among them, gets its value from SetDefaults.
        ''' </summary>
        Public Sub Reset() Implements ILastControl.Reset
            A_TechnischerWert.ResetValue()
            D_TechnischerWert.ResetValue()
            JT_TechnischerWert.ResetValue()
            JA_TechnischerWert.ResetValue()
            FV_TechnischerWert.ResetValue()
            Alpha_TechnischerWert.ResetValue()
            MB_TechnischerWert.ResetValue()
            DS_TechnischerWert.ResetValue()
            JS_TechnischerWert.ResetValue()
            Eta_TechnischerWert.ResetValue()
            Gamma_TechnischerWert.ResetValue()
            Linearsteifigkeit_TechnischerWert.ResetValue()
            ' Must come after the resets so the standard values are not cleared again.
            SetDefaults()
        End Sub
#End Region

#Region "Drive 5"

        ''' <summary>
        ''' Builds a new V5 Förderband Applikation object from the current fields. SetLast reads the
        ''' same mapping back.
        ''' </summary>
        Public Function GetLast() As Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
            Dim lastEntity As New V5.Regelstrecke.LastObjekte.Förderband.Applikation()
            lastEntity.Riementyp = RiementypControl.AusgewählterRiementyp
            ' The A control is stored as AxialerLastangriffspunkt. SetLast reads that same member
            ' back into A, so both sides must change together.
            lastEntity.AxialerLastangriffspunkt = V5.Regelstrecke.TechnischerWert.FromDriveControl(A_TechnischerWert.TechnischerWert)
            lastEntity.DurchmesserTrommel = V5.Regelstrecke.TechnischerWert.FromDriveControl(d)
            lastEntity.MassenträgheitTrommel = V5.Regelstrecke.TechnischerWert.FromDriveControl(JT)
            lastEntity.MassenträgheitAnbauteile = V5.Regelstrecke.TechnischerWert.FromDriveControl(JA)
            lastEntity.Vorspannkraft = V5.Regelstrecke.TechnischerWert.FromDriveControl(FV)
            lastEntity.Neigung = V5.Regelstrecke.TechnischerWert.FromDriveControl(Alpha)
            lastEntity.MasseBand = V5.Regelstrecke.TechnischerWert.FromDriveControl(MB)

            lastEntity.DurchmesserSpannrolle = V5.Regelstrecke.TechnischerWert.FromDriveControl(DS)
            lastEntity.MassenträgheitSpannrolle = V5.Regelstrecke.TechnischerWert.FromDriveControl(JS)
            lastEntity.Rillenwinkel = V5.Regelstrecke.TechnischerWert.FromDriveControl(Gamma)
            lastEntity.Reibung = V5.Regelstrecke.TechnischerWert.FromDriveControl(Mi)
            lastEntity.Wirkungsgrad = V5.Regelstrecke.TechnischerWert.FromDriveControl(Eta)

            lastEntity.Linearsteifigkeit = V5.Regelstrecke.TechnischerWert.FromDriveControl(Linearsteifigkeit)

            ' ?. passes Nothing when no setup exists yet, for example before any JT calculator OK
            ' or SetLast.
            lastEntity.MassentraegheitGesamtsystemJT = V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(Me._massenTraegheitGesamtsystemJT?.Entity)
            lastEntity.MassentraegheitGesamtsystemJA = V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(Me._massenTraegheitGesamtsystemJA?.Entity)
            lastEntity.MassentraegheitGesamtsystemJS = V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(Me._massenTraegheitGesamtsystemJS?.Entity)
            Return lastEntity
        End Function

        ''' <summary>
        ''' Achtung: gefahr von Attribut-Vererbung!!!! äquivalente konverter-klassen prüfen!!!
        ''' z.B. für die Verwendung von Entity.Lastart in kinderklassen
        ''' </summary>
        Public Sub SetLast(lastEntity As V5.Regelstrecke.LastObjekt, norrovioApps As NORROVIOApps) Implements ILastControl.SetLast
            ' DirectCast throws InvalidCastException if the object is any other LastObjekt type.
            Dim baseLastEntity = DirectCast(lastEntity, V5.Regelstrecke.LastObjekte.Förderband.Applikation)
            ' The belt type is set first, because SetRiemenOptions further down reads it.
            RiementypControl.AusgewählterRiementyp = baseLastEntity.Riementyp
            ' Each value is converted to the MassID of its target control, so it shows in that
            ' control's unit.
            A_TechnischerWert.TechnischerWert = baseLastEntity.AxialerLastangriffspunkt.ToDriveControl(A_TechnischerWert.MassID)
            D_TechnischerWert.TechnischerWert = baseLastEntity.DurchmesserTrommel.ToDriveControl(D_TechnischerWert.MassID)
            JT_TechnischerWert.TechnischerWert = baseLastEntity.MassenträgheitTrommel.ToDriveControl(JT_TechnischerWert.MassID)
            JA_TechnischerWert.TechnischerWert = baseLastEntity.MassenträgheitAnbauteile.ToDriveControl(JA_TechnischerWert.MassID)
            FV_TechnischerWert.TechnischerWert = baseLastEntity.Vorspannkraft.ToDriveControl(FV_TechnischerWert.MassID)
            Alpha_TechnischerWert.TechnischerWert = baseLastEntity.Neigung.ToDriveControl(Alpha_TechnischerWert.MassID)
            MB_TechnischerWert.TechnischerWert = baseLastEntity.MasseBand.ToDriveControl(MB_TechnischerWert.MassID)
            DS_TechnischerWert.TechnischerWert = baseLastEntity.DurchmesserSpannrolle.ToDriveControl(DS_TechnischerWert.MassID)
            JS_TechnischerWert.TechnischerWert = baseLastEntity.MassenträgheitSpannrolle.ToDriveControl(JS_TechnischerWert.MassID)
            Linearsteifigkeit_TechnischerWert.TechnischerWert = baseLastEntity.Linearsteifigkeit.ToDriveControl(Linearsteifigkeit_TechnischerWert.MassID)

            ' Runs before Gamma and Mi are loaded, so the standard values it writes are
            ' overwritten by the stored ones, not the other way round.
            SetRiemenOptions()
            ' Loaded after SetRiemenOptions, so a stored Gamma survives the standard value written
            ' there.
            Gamma_TechnischerWert.TechnischerWert = baseLastEntity.Rillenwinkel.ToDriveControl(Gamma_TechnischerWert.MassID)
            ' For Zahnriemen this overwrites the 1 that SetRiemenOptions wrote with the stored
            ' friction value.
            Mi_TechnischerWertTextBox.Wert = baseLastEntity.Reibung.Wert
            ' Keeps _reibwert equal to the loaded Mi, so a later belt type switch refills the box
            ' from the loaded value.
            Me._reibwert = Mi_TechnischerWertTextBox.Wert
            Eta_TechnischerWert.TechnischerWert = baseLastEntity.Wirkungsgrad.ToDriveControl(Eta_TechnischerWert.MassID)

            ' When the file has no stored setup, ?. yields Nothing and that is what the
            ' constructor receives. A new Gesamtsystem instance is assigned either way.
            Me._massenTraegheitGesamtsystemJT = New NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(baseLastEntity.MassentraegheitGesamtsystemJT?.InEntitaetLaden)
            Me._massenTraegheitGesamtsystemJA = New NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(baseLastEntity.MassentraegheitGesamtsystemJA?.InEntitaetLaden)
            Me._massenTraegheitGesamtsystemJS = New NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(baseLastEntity.MassentraegheitGesamtsystemJS?.InEntitaetLaden)
        End Sub

        ''' <summary>
        ''' This control serves only the Förderband application.
        ''' </summary>
        Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
            Get
                Return {Applikation.Förderband}
            End Get
        End Property

        ''' <summary>
        ''' Every value of the Lastfall enum is listed, so the control is offered for all load
        ''' cases.
        ''' </summary>
        Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
            Get
                Return GetEnumValues(Of Lastfall)()
            End Get
        End Property

#End Region


#Region "IDruckSteuerelement"

        ''' <summary>
        ''' Builds a new list of print elements on every read: first the belt type text, then each
        ''' value formatted by ZahlenformatManager with its display unit.
        ''' </summary>
        Public ReadOnly Property DruckObjekte As List(Of DruckElement) Implements NORROVIO.UI.IDruckSteuerelement.DruckObjekte
            Get
                Dim druckObjekteListe As New List(Of DruckElement)

                ' ToAnzeigeWert gives the value in the unit shown to the user, which is what gets
                ' printed.
                Dim A = A_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim DTrommel = D_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim JT = JT_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim JA = JA_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim FV = FV_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim Alpha = Alpha_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim MB = MB_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim DS = DS_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim JS = JS_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim Gamma = Gamma_TechnischerWert.TechnischerWert.ToAnzeigeWert
                ' Me. is needed because the local Mi being declared hides the Mi property inside
                ' its own initializer.
                Dim Mi = Me.Mi.Wert
                Dim Eta = Eta_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim Riementyp As String = ""
                Dim Linearsteifigkeit = Linearsteifigkeit_TechnischerWert.TechnischerWert.ToAnzeigeWert

                ' The printed belt type name is taken from the screen tip text code of the
                ' matching radio button, so the print uses the same wording as the tooltip in the
                ' current language.
                Select Case Me.Riementyp
                    Case DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.GlatterRiemen
                        Riementyp = Main.gApp.Language.Text(RiementypControl.ScreenTipExtender.GetScreenTipTextCode(RiementypControl.GlatterRiemenRadioButton))
                    Case DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.Keilriemen
                        Riementyp = Main.gApp.Language.Text(RiementypControl.ScreenTipExtender.GetScreenTipTextCode(RiementypControl.KeilriemenRadioButton))
                    Case DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.Zahnriemen
                        Riementyp = Main.gApp.Language.Text(RiementypControl.ScreenTipExtender.GetScreenTipTextCode(RiementypControl.ZahnriemenRadioButton))
                    Case Else
                        ' Any Riementyp value other than the three handled above stops the print
                        ' with this exception.
                        Throw New PELNOVAN.Tools.UnhandledEnumValueException(Me.Riementyp)
                End Select

                ' The belt type row has no symbol and no unit, only the translated name.
                druckObjekteListe.Add(New DruckElement("norrovio_Druck_RiemenTyp", Nothing, Riementyp, Nothing))
                druckObjekteListe.Add(New DruckElement("norrovio_lblALN_x2", "A", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(A.Wert), A.Einheit.Einheit))
                druckObjekteListe.Add(New DruckElement("norrovio_lblDTrommel", "d", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(DTrommel.Wert), DTrommel.Einheit.Einheit))
                druckObjekteListe.Add(New DruckElement("norrovio_lblMTTromel", "J<sub>T</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(JT.Wert), JT.Einheit.Einheit))
                druckObjekteListe.Add(New DruckElement("norrovio_lblMTAnbauteile", "J<sub>A</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(JA.Wert), JA.Einheit.Einheit))
                druckObjekteListe.Add(New DruckElement("norrovio_lblVorspannkraft", "F<sub>V</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(FV.Wert), FV.Einheit.Einheit))
                druckObjekteListe.Add(New DruckElement("norrovio_Walpha", "α", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(Alpha.Wert), Alpha.Einheit.Einheit))
                druckObjekteListe.Add(New DruckElement("norrovio_lblMasseBand", "m<sub>B</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(MB.Wert), MB.Einheit.Einheit))
                druckObjekteListe.Add(New DruckElement("norrovio_lblDMSpannrolle", "d<sub>S</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(DS.Wert), DS.Einheit.Einheit))
                druckObjekteListe.Add(New DruckElement("norrovio_lblMTSpannrolle", "J<sub>S</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(JS.Wert), JS.Einheit.Einheit))
                druckObjekteListe.Add(New DruckElement("norrovio_Druck_Gamma", "ε", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(Gamma.Wert), Gamma.Einheit.Einheit))
                ' Mi is printed as a bare number with no unit, because its property carries no
                ' unit data.
                druckObjekteListe.Add(New DruckElement("norrovio_TTReibkoeffizient", "µ", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(Mi), Nothing))
                druckObjekteListe.Add(New DruckElement("Maß_Wirkungsgrad", "η", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(Eta.Wert), Eta.Einheit.Einheit))
                ' The linear stiffness row has no formula symbol, only its text code, value and
                ' unit.
                druckObjekteListe.Add(New DruckElement("Mass_Linearsteifigkeit", Nothing, NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(Linearsteifigkeit.Wert), Linearsteifigkeit.Einheit.Einheit))

                Return druckObjekteListe
            End Get
        End Property

        ''' <summary>
        ''' Nothing means this control supplies no extra header text for printing.
        ''' </summary>
        Public ReadOnly Property HeaderInfo As String Implements NORROVIO.UI.IDruckSteuerelement.HeaderInfo
            Get
                Return Nothing
            End Get
        End Property


        ''' <summary>
        ''' Language code for the title of this block in printouts.
        ''' </summary>
        Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
            Get
                Return "Regelstrecke_Applikationsdaten"
            End Get
        End Property

#End Region

    End Class

End Namespace
