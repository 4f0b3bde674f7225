' Provides a WinForms user control for entering winder application data: three two-state switches
' for winding type, winding direction and motion, plus eight unit-bearing technical values. Data
' enters through SetLast from a serialized Applikation object. It leaves through GetLast for
' serialization and through FillDriveControlEntityInstance for the calculation entity, and both
' read the same switch and value controls. Every edit, and every result accepted from the
' force-application-point or mass-inertia calculator dialogs, is forwarded as one ValueChanged
' event; a motion change raises BewegungChanged first. Assigning LetzteKalkulation picks the
' screen-tip images, and the mass-inertia dialog's whole-system setup is kept in a field so it
' survives GetLast/SetLast and can be reopened.
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.Rechner
Imports NORROVIO.Serialization.V5.MassentraegheitsRechner
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Wickler

Namespace UI.Last.Controls.Wickler
    ''' <summary>
    ''' ValueChanged is the designer's default event, so double-clicking the control in the designer
    ''' wires that handler.
    ''' </summary>
    <System.ComponentModel.DefaultEvent("ValueChanged")>
    Public Class Applikationsdaten
        Inherits NORROVIO.UI.Common.NorrovioControl
        Implements ILastSteuerelement
        Implements IDruckSteuerelement
        Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler)
        Implements IKraftangriffspunktSupport

        ''' <summary>
        ''' Width handed to every technical-value field's label in the constructor, so all eight
        ''' rows align their input boxes at the same offset.
        ''' </summary>
        Private Const LabelWidth As Integer = 25

        ''' <summary>
        ''' Raised only when the motion switch changes, and always before the general ValueChanged,
        ''' so listeners that rearrange the UI for rotary versus linear motion run first.
        ''' </summary>
        Public Event BewegungChanged As EventHandler

        ''' <summary>
        ''' Whole-system setup returned by the mass-inertia dialog; it stays Nothing until SetLast
        ''' runs or the dialog is confirmed, and it is passed back into the dialog each time so
        ''' earlier input can be edited again.
        ''' </summary>
        Private _massenTraegheitGesamtsystem As Mtr.Gesamtsystem
        ''' <summary>
        ''' Backing field for LetzteKalkulation; its setter also refreshes the screen tips.
        ''' </summary>
        Private _letzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs
        ''' <summary>
        ''' Single change notification for all inputs; every handler in this class raises it with
        ''' LastControlValueChangedEventArgs.Empty, so listeners cannot tell which field changed.
        ''' </summary>
        Public Event ValueChanged(sender As Object, e As LastControlValueChangedEventArgs) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).ValueChanged

        ''' <summary>
        ''' The constructor order matters: child controls must exist (InitializeComponent) before
        ''' translations, theming, the lazy mapping delegate and label widths are applied to them.
        ''' </summary>
        Public Sub New()

            MyBase.New()

            'Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()

            ' Set up any initialization after the InitializeComponent() call.
            AddHandler Application.SpracheGeändert, AddressOf SetTranslations
            ' Turning this off on each switch keeps the switches on their own theme instead of
            ' following the application-wide theme name.
            WickelartSwitch.ElementTree.EnableApplicationThemeName = False
            RichtungSwitch.ElementTree.EnableApplicationThemeName = False
            BewegungSwitch.ElementTree.EnableApplicationThemeName = False
            ' Called once directly because the language event only fires on later changes, not for
            ' the language current at construction.
            SetTranslations()

            ' Created lazily so the dictionary, which holds references to the value controls, is
            ' built only on first access, when those controls are certain to exist.
            _TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

            'Setzt die LabelWidth .....
            A_TechnischerWert.LabelWidth = LabelWidth
            DWK_TechnischerWert.LabelWidth = LabelWidth
            DS_TechnischerWert.LabelWidth = LabelWidth
            JWK_TechnischerWert.LabelWidth = LabelWidth
            MWK_TechnischerWert.LabelWidth = LabelWidth
            Alpha_TechnischerWert.LabelWidth = LabelWidth
            Eta_TechnischerWert.LabelWidth = LabelWidth
            Torsionssteifigkeit_TechnischerWert.LabelWidth = LabelWidth
        End Sub

        <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
        Public Property Wickelart() As DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt
            Get
                ' The switch is a Boolean: True means coil (eSpule), False means band (eBand), so
                ' the getter can only yield one of these two values.
                Return If(WickelartSwitch.Value, DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule, DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eBand)
            End Get
            Set(ByVal value As DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt)
                ' The first = assigns and the second compares, so the switch is set to True only
                ' for eSpule; any other value, for example eBand, sets it to False and reads back
                ' as eBand.
                WickelartSwitch.Value = value = DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule
            End Set
        End Property

        <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
        Public Property Richtung() As DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung
            Get
                ' True on the direction switch means unwinding (eAbwickeln), False means winding
                ' up (eAufwickeln).
                Return If(RichtungSwitch.Value, DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung.eAbwickeln, DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung.eAufwickeln)
            End Get
            Set(ByVal value As DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung)
                ' Same assign-a-comparison pattern: only eAbwickeln turns the switch on; every
                ' other value turns it off.
                RichtungSwitch.Value = value = DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelRichtung.eAbwickeln
            End Set
        End Property

        <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
        Public Property Bewegung() As DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp
            Get
                ' True on the motion switch means linear motion, False means rotation.
                Return If(BewegungSwitch.Value, DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Linear, DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Rotation)
            End Get
            Set(ByVal value As DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp)
                ' Only Linear sets the switch; any other BewegungsTyp maps to False and reads back
                ' as Rotation.
                BewegungSwitch.Value = value = DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Linear
            End Set
        End Property

        ''' <summary>
        ''' Each of these read-only properties exposes the live TechnischerWert of its field, with
        ''' value and unit, and is used by GetLast and FillDriveControlEntityInstance.
        ''' </summary>
        Public ReadOnly Property DWK() As DriveControl.Einheiten.TechnischerWert
            Get
                Return DWK_TechnischerWert.TechnischerWert
            End Get
        End Property

        Public ReadOnly Property DS() As DriveControl.Einheiten.TechnischerWert
            Get
                Return DS_TechnischerWert.TechnischerWert
            End Get
        End Property

        Public ReadOnly Property JWK() As DriveControl.Einheiten.TechnischerWert
            Get
                Return JWK_TechnischerWert.TechnischerWert
            End Get
        End Property

        Public ReadOnly Property MWK() As DriveControl.Einheiten.TechnischerWert
            Get
                Return MWK_TechnischerWert.TechnischerWert
            End Get
        End Property

        Public ReadOnly Property Alpha() As DriveControl.Einheiten.TechnischerWert
            Get
                Return Alpha_TechnischerWert.TechnischerWert
            End Get
        End Property

        Public ReadOnly Property Eta() As DriveControl.Einheiten.TechnischerWert
            Get
                Return Eta_TechnischerWert.TechnischerWert
            End Get
        End Property

        Public ReadOnly Property Torsionssteifigkeit() As DriveControl.Einheiten.TechnischerWert
            Get
                Return Torsionssteifigkeit_TechnischerWert.TechnischerWert
            End Get
        End Property

        ''' <summary>
        ''' Recomputes the label width whenever the panel is resized and truncates the three switch
        ''' captions with an ellipsis so they never push the switch pictures out of their column.
        ''' </summary>
        Private Sub TableLayoutPanel2_SizeChanged(sender As Object, e As EventArgs) Handles TableLayoutPanel2.SizeChanged
            ' Forces layout first so the panel and picture box widths read below already reflect
            ' the new size.
            TableLayoutPanel2.PerformLayout()

            Dim column = TableLayoutPanel2.GetColumn(WickelartLabel)
            ' The column style's Width is taken as a percentage: for example a style width of 50
            ' gives percent 0.5.
            Dim percent As Double = CInt(TableLayoutPanel2.ColumnStyles(column).Width) / 100
            'Which column are we working on?
            'How many percentage points do we have to work with?
            Dim columnwidth As Integer = CInt((TableLayoutPanel2.Width - (BandPictureBox.Width * 2)) * percent)

            ' Texts are re-read from the language resources, not from the labels, so a caption
            ' shortened at a narrow width regains its full text when the panel grows again; the
            ' one width computed from WickelartLabel's column is used for all three labels.
            LabelTextKuerzenWennZuLang(WickelartLabel, gApp.Language.Text("Regelstrecke_Wickelart"), columnwidth)
            LabelTextKuerzenWennZuLang(WickelrichtungLabel, gApp.Language.Text("Regelstrecke_Wickelrichtung"), columnwidth)
            LabelTextKuerzenWennZuLang(BewegungLabel, gApp.Language.Text("norrovio_Bewegung"), columnwidth)
        End Sub

        Private Sub Applikationsdaten_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
            RemoveHandler Application.SpracheGeändert, AddressOf SetTranslations
        End Sub

        ''' <summary>
        ''' Opens the force-application-point calculator and, on OK only, takes over its result into
        ''' the A field; Cancel leaves A unchanged and raises no event.
        ''' </summary>
        Private Sub BerechneAButton_Click(sender As Object, e As EventArgs) Handles BerechneAButton.Click
            Cursor.Current = Cursors.WaitCursor

            ' The dialog receives the gear of the last calculation; the null-conditional chain
            ' hands it Nothing when no calculation or no gear exists yet, and Using disposes the
            ' dialog after it closes.
            Using radialerKraftAngriffspunktRechner As New Rechner.KraftangriffspunktRechner(Me.LetzteKalkulation?.Regelstrecke?.Getriebe)
                If radialerKraftAngriffspunktRechner.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' The wait cursor is set again because it was set before a modal dialog and is
                    ' needed for the work after the dialog closes.
                    Cursor.Current = Cursors.WaitCursor
                    A_TechnischerWert.KalkWert = radialerKraftAngriffspunktRechner.KraftAngriffsPunkt
                    ' Setting KalkWert programmatically is followed by an explicit ValueChanged so
                    ' listeners learn of the calculator result.
                    RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Opens the mass-inertia calculator seeded with the stored whole-system setup; on OK the
        ''' setup is kept and its inertia and mass fill the JWK and MWK fields.
        ''' </summary>
        Private Sub BerechneJWKButton_Click(sender As Object, e As EventArgs) Handles BerechneJWKButton.Click
            Cursor.Current = Cursors.WaitCursor

            Using massentraegheitsRechner As New Rechner.MassentraegheitsRechner(False, True)
                ' On the first use after construction this field is still Nothing, so the dialog
                ' starts without a prior setup.
                massentraegheitsRechner.GesamtSystem = _massenTraegheitGesamtsystem
                If massentraegheitsRechner.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Cursor.Current = Cursors.WaitCursor
                    ' The returned system replaces the stored one only on OK, so GetLast later
                    ' serializes exactly the setup that produced the JWK and MWK values.
                    _massenTraegheitGesamtsystem = massentraegheitsRechner.GesamtSystem

                    JWK_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Traegheit
                    MWK_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Masse
                    RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Collects the change events of all eight value fields and of the winding-type and
        ''' direction switches into the one ValueChanged event; the motion switch has its own
        ''' handler below.
        ''' </summary>
        Private Sub TechnischeWerte_ValueChanged(sender As Object, e As EventArgs) _
            Handles A_TechnischerWert.ValueChanged, DWK_TechnischerWert.ValueChanged,
            DS_TechnischerWert.ValueChanged, JWK_TechnischerWert.ValueChanged, MWK_TechnischerWert.ValueChanged,
            Alpha_TechnischerWert.ValueChanged, Eta_TechnischerWert.ValueChanged,
            Torsionssteifigkeit_TechnischerWert.ValueChanged,
            WickelartSwitch.ValueChanged, RichtungSwitch.ValueChanged
            RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
        End Sub

        Private Sub BewegungSwitch_ValueChanged(sender As Object, e As EventArgs) Handles BewegungSwitch.ValueChanged
            ' BewegungChanged is raised before ValueChanged, so motion-specific listeners have
            ' reacted by the time general listeners recalculate.
            RaiseEvent BewegungChanged(Me, New EventArgs)
            RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Shortens the text with an ellipsis measured in the label's own font so it fits
        ''' columnWidth pixels, then fixes the label to that width so it does not auto-size past the
        ''' column.
        ''' </summary>
        Private Sub LabelTextKuerzenWennZuLang(label As Telerik.WinControls.UI.RadLabel, text As String, columnWidth As Integer)
            label.Text = Helpers.StringMessureHelper.TruncateTextWithEllipsis(label, text, label.Font, columnWidth)
            label.Width = columnWidth
        End Sub

        ''' <summary>
        ''' Signature-compatible overload for the Application.SpracheGeändert event; the
        ''' parameterless version does the work so the constructor can call it directly.
        ''' </summary>
        Private Sub SetTranslations(sender As Object, e As EventArgs)
            SetTranslations()
        End Sub

        ''' <summary>
        ''' Sets the three switch captions and the tooltips of the six switch pictures from the
        ''' current language; the captions are set at full length and are shortened again only by
        ''' the next panel resize.
        ''' </summary>
        Private Sub SetTranslations()
            WickelartLabel.Text = gApp.Language.Text("Regelstrecke_Wickelart")
            ToolTip.SetToolTip(BandPictureBox, gApp.Language.Text("norrovio_WWArtBand"))
            ToolTip.SetToolTip(SpulePictureBox, gApp.Language.Text("norrovio_WWArtSpule"))

            WickelrichtungLabel.Text = gApp.Language.Text("Regelstrecke_Wickelrichtung")
            ToolTip.SetToolTip(AufwickelnPictureBox, gApp.Language.Text("norrovio_Waufwickeln"))
            ToolTip.SetToolTip(AbwickelnPictureBox, gApp.Language.Text("norrovio_Wabwickeln"))

            BewegungLabel.Text = gApp.Language.Text("norrovio_Bewegung")
            ToolTip.SetToolTip(RotationPictureBox, gApp.Language.Text("norrovio_W_AntriebDyn"))
            ToolTip.SetToolTip(LinearPictureBox, gApp.Language.Text("norrovio_W_AbtriebDyn"))
        End Sub

#Region "ILastEditorControl"

        ''' <summary>
        ''' Plain auto-properties required by ILastControl; they hold whatever the caller assigns.
        ''' </summary>
        Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).Getriebe
        Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).Umgebungsbedingungen
        Public Property Motor As DriveControl.Entities.Motor Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).Motor
        Public Property RegelstreckenGuid As Guid Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).RegelstreckenGuid

        Private _TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover)))
        ''' <summary>
        ''' Returns the Lazy wrapper itself, so callers decide when the dictionary is built by
        ''' reading .Value.
        ''' </summary>
        Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).TechnischerWertKalkulationsErgebnisKeysMapping
            Get
                Return _TechnischerWertKalkulationsErgebnisKeysMapping
            End Get
        End Property

        ''' <summary>
        ''' Assigning a calculation result also chooses the screen-tip images, picking the
        ''' flange-gear variant of the A tip when that calculation's gear has a flange shaft.
        ''' </summary>
        Public Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).LetzteKalkulation
            Get
                Return _letzteKalkulation
            End Get
            Set(value As Manager.RegelstreckeKalkuliertEventArgs)
                _letzteKalkulation = value
                ' A missing Regelstrecke or Getriebe is treated like a gear without a flange
                ' shaft.
                If _letzteKalkulation.Regelstrecke?.Getriebe Is Nothing Then
                    SetScreenTips(False)
                Else
                    SetScreenTips(_letzteKalkulation.Regelstrecke.Getriebe.HatFlanschWelle)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Maps each calculation result of group Applikation to the value fields that feed it, so
        ''' hovering a result can highlight its inputs; for example MaxAbtriebsdrehmoment highlights
        ''' both DS and JWK.
        ''' </summary>
        Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))
            ' Dictionary.Add throws on a repeated key, so each result name in this list may appear
            ' only once.
            Dim Keys As New Dictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))

            Keys.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehzahl"), {DS_TechnischerWert})
            Keys.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittlereAbtriebsdrehzahl"), {DS_TechnischerWert})
            Keys.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"), {DS_TechnischerWert, JWK_TechnischerWert})
            Keys.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"), {DS_TechnischerWert, JWK_TechnischerWert})
            Keys.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxAxialkraft"), {Alpha_TechnischerWert})
            Keys.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittlereAxialkraft"), {A_TechnischerWert, DS_TechnischerWert})
            Keys.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "DynWellenauslastung"), {A_TechnischerWert})
            Keys.Add(New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "StatWellenauslastung"), {A_TechnischerWert})
            Return Keys
        End Function

        ''' <summary>
        ''' Selects screen-tip images for A, DWK, DS, JWK, MWK and Alpha by application type, then
        ''' winding type, then, for A only, the flange-shaft flag; Eta and Torsionssteifigkeit get
        ''' no image here.
        ''' </summary>
        Private Sub SetScreenTips(hatFlanschWelle As Boolean)
            ' The application type comes from the NORROVIO apps this control is attached to, read
            ' through an extension in NORROVIO.Extensions.
            Dim applikationsTyp = Me.GetNorrovioApps.AppType
            ' Only contact and centre winders are handled; for any other application type no
            ' branch matches and the existing tips stay as they are.
            Select Case applikationsTyp
                Case DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Kontaktwickler
                    ' Wickelart is read from the switch at this moment; tips are chosen only when
                    ' LetzteKalkulation is assigned, so they follow the switch position at that
                    ' time.
                    Select Case Wickelart
                        Case DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eBand
                            If hatFlanschWelle Then
                                ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Radialer_Lastangriffspunkt_Flanschgetriebe)
                            Else
                                ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Radialer_Lastangriffspunkt)
                            End If

                            ScreenTipExtender.SetScreenTipImage(DWK_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Kerndurchmesser)
                            ScreenTipExtender.SetScreenTipImage(DS_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Startdurchmesser)
                            ScreenTipExtender.SetScreenTipImage(JWK_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Massentraegheit_Wickelkern)
                            ScreenTipExtender.SetScreenTipImage(MWK_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Masse_Wickelkern)
                            ScreenTipExtender.SetScreenTipImage(Alpha_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Neigung)
                        Case DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule
                            If hatFlanschWelle Then
                                ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Radialer_Lastangriffspunkt_Flanschgetriebe)
                            Else
                                ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Radialer_Lastangriffspunkt)
                            End If

                            ScreenTipExtender.SetScreenTipImage(DWK_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Kerndurchmesser)
                            ScreenTipExtender.SetScreenTipImage(DS_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Startdurchmesser)
                            ScreenTipExtender.SetScreenTipImage(JWK_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Massentraegheit_Wickelkern)
                            ScreenTipExtender.SetScreenTipImage(MWK_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Masse_Wickelkern)
                            ScreenTipExtender.SetScreenTipImage(Alpha_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Neigung)
                        ' Wickelart derives from a Boolean switch, so one of the two cases above
                        ' applies.
                        Case Else
                            Throw New PELNOVAN.Tools.UnhandledEnumValueException(Me.Wickelart)
                    End Select

                ' Mirrors the contact-winder branch with the centre-winder image set.
                Case DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Zentrumswickler
                    Select Case Wickelart
                        Case DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eBand
                            If hatFlanschWelle Then
                                ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Radialer_Lastangriffspunkt_Flanschgetriebe)
                            Else
                                ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Radialer_Lastangriffspunkt_)
                            End If

                            ScreenTipExtender.SetScreenTipImage(DWK_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Kerndurchmesser)
                            ScreenTipExtender.SetScreenTipImage(DS_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Startdurchmesser)
                            ScreenTipExtender.SetScreenTipImage(JWK_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Massentraegheit_Wickelkern)
                            ScreenTipExtender.SetScreenTipImage(MWK_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Masse_Wickelkern)
                            ScreenTipExtender.SetScreenTipImage(Alpha_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Neigung)
                        Case DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule
                            If hatFlanschWelle Then
                                ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Radialer_Lastangriffspunkt_Flanschgetriebe)
                            Else
                                ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Radialer_Lastangriffspunkt)
                            End If
                            ScreenTipExtender.SetScreenTipImage(DWK_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Kerndurchmesser)
                            ScreenTipExtender.SetScreenTipImage(DS_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Startdurchmesser)
                            ScreenTipExtender.SetScreenTipImage(JWK_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Massentraegheit_Wickelkern)
                            ScreenTipExtender.SetScreenTipImage(MWK_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Masse_Wickelkern)
                            ScreenTipExtender.SetScreenTipImage(Alpha_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Neigung)
                        Case Else
                            Throw New PELNOVAN.Tools.UnhandledEnumValueException(Me.Wickelart)
                    End Select
            End Select
        End Sub
#End Region

#Region "IKraftangriffspunktSupport"
        ''' <summary>
        ''' Setting True makes A read-only and disables its calculator button; False makes A
        ''' editable and enables the button; the getter reports the read-only state.
        ''' </summary>
        <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
        Public Property RadialerLastangriffspunktVerfuegbar As Boolean Implements IKraftangriffspunktSupport.RadialerLastangriffspunktVerfuegbar
            Set(value As Boolean)
                A_TechnischerWert.ReadOnly = value
                BerechneAButton.Enabled = Not value
            End Set
            Get
                Return A_TechnischerWert.ReadOnly
            End Get
        End Property

        <System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
        Public Property AKalkWert As Double Implements IKraftangriffspunktSupport.AKalkWert
            Get
                Return A_TechnischerWert.TechnischerWert.GetKalkWert
            End Get
            Set(value As Double)
                A_TechnischerWert.KalkWert = value
            End Set
        End Property

        ''' <summary>
        ''' Stores the image directly on the A calculator button, so the getter returns whatever
        ''' image the button currently shows.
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

#Region "ILastSteuerelement"
        ''' <summary>
        ''' Fixed type identifier that marks this control as the editor for Applikationsdaten loads.
        ''' </summary>
        Public ReadOnly Property UnterstuetzerLastTyp As Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
            Get
                Return Serialization.LastTyp.Applikationsdaten
            End Get
        End Property

        ''' <summary>
        ''' Copies the switches and all eight values, in calculation units via GetKalkWert, into an
        ''' existing calculation entity supplied by the caller; the stored mass-inertia system is
        ''' not copied.
        ''' </summary>
        Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.Wickler.Wickler) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Wickler.Wickler).FillDriveControlEntityInstance

            driveControlEntityInstance.WickelArt = Me.Wickelart
            driveControlEntityInstance.Richtung = Me.Richtung
            driveControlEntityInstance.Bewegung = Me.Bewegung
            ' A goes through AKalkWert, which reads the same field as A_TechnischerWert.TechnischerWert.
            driveControlEntityInstance.A = Me.AKalkWert
            driveControlEntityInstance.Dwk = Me.DWK.GetKalkWert()
            driveControlEntityInstance.Ds = Me.DS.GetKalkWert()
            driveControlEntityInstance.Jwk = Me.JWK.GetKalkWert()
            driveControlEntityInstance.mWK = Me.MWK.GetKalkWert()
            driveControlEntityInstance.Alpha = Me.Alpha.GetKalkWert()
            driveControlEntityInstance.Eta = Me.Eta.GetKalkWert()
            driveControlEntityInstance.Torsionssteifigkeit = Me.Torsionssteifigkeit.GetKalkWert()
        End Sub

        ''' <summary>
        ''' Only DWK, DS, Eta and Torsionssteifigkeit get library defaults; A, JWK, MWK and Alpha
        ''' stay as ResetValue left them.
        ''' </summary>
        Private Sub SetDefaults() Implements NORROVIO.UI.Controls.IContainerInformation.SetDefaults
            DWK_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Kerndurchmesser
            DS_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Startdurchmesser
            Eta_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Wirkungsgrad
            Torsionssteifigkeit_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.Torsionssteifigkeit
        End Sub

        ''' <summary>
        ''' Clears all eight fields, then applies the defaults; the defaults must come second or
        ''' ResetValue would wipe them again. Switches and the stored mass-inertia system are not
        ''' touched.
        ''' </summary>
        Public Sub Reset() Implements ILastControl.Reset
            A_TechnischerWert.ResetValue()
            DWK_TechnischerWert.ResetValue()
            DS_TechnischerWert.ResetValue()
            JWK_TechnischerWert.ResetValue()
            MWK_TechnischerWert.ResetValue()
            Alpha_TechnischerWert.ResetValue()
            Eta_TechnischerWert.ResetValue()
            Torsionssteifigkeit_TechnischerWert.ResetValue()

            Me.SetDefaults()
        End Sub

        ''' <summary>
        ''' Builds a serializable Applikation from the current switch positions and field values,
        ''' with each value converted from the UI unit type by TechnischerWert.FromDriveControl.
        ''' </summary>
        Public Function GetLast() As LastObjekt Implements ILastControl.GetLast
            Dim lastEntity As New Applikation
            lastEntity.Wickelart = Wickelart
            lastEntity.Wickelrichtung = Richtung
            lastEntity.Bewegung = Bewegung
            lastEntity.AxialerLastangriffspunkt = TechnischerWert.FromDriveControl(A_TechnischerWert.TechnischerWert)
            lastEntity.Kerndurchmesser = TechnischerWert.FromDriveControl(DWK)
            lastEntity.Startdurchmesser = TechnischerWert.FromDriveControl(DS)
            lastEntity.MassenträgheitWickelkern = TechnischerWert.FromDriveControl(JWK)
            lastEntity.MasseWickelkern = TechnischerWert.FromDriveControl(MWK)
            lastEntity.Neigung = TechnischerWert.FromDriveControl(Alpha)
            lastEntity.Wirkungsgrad = TechnischerWert.FromDriveControl(Eta)
            lastEntity.Torsionssteifigkeit = TechnischerWert.FromDriveControl(Torsionssteifigkeit)
            ' The null-conditional passes Nothing to AusEntitaetEinlesen when no mass-inertia
            ' system has been set yet.
            lastEntity.MassentraegheitGesamtsystem = GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystem?.Entity)

            Return lastEntity
        End Function

        ''' <summary>
        ''' DirectCast throws InvalidCastException if the caller passes a load object that is not an
        ''' Applikation.
        ''' </summary>
        Public Sub SetLast(lastEntity As LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
            Dim lastObj = DirectCast(lastEntity, Applikation)

            ' The switches are restored before the values, and each switch change may itself raise
            ' ValueChanged.
            Wickelart = lastObj.Wickelart
            Richtung = lastObj.Wickelrichtung
            Bewegung = lastObj.Bewegung
            ' Each stored value is converted with the target field's own MassID, so it arrives in
            ' that field's unit.
            A_TechnischerWert.TechnischerWert = lastObj.AxialerLastangriffspunkt.ToDriveControl(A_TechnischerWert.MassID)
            DWK_TechnischerWert.TechnischerWert = lastObj.Kerndurchmesser.ToDriveControl(DWK_TechnischerWert.MassID)
            DS_TechnischerWert.TechnischerWert = lastObj.Startdurchmesser.ToDriveControl(DS_TechnischerWert.MassID)
            JWK_TechnischerWert.TechnischerWert = lastObj.MassenträgheitWickelkern.ToDriveControl(JWK_TechnischerWert.MassID)
            MWK_TechnischerWert.TechnischerWert = lastObj.MasseWickelkern.ToDriveControl(MWK_TechnischerWert.MassID)
            Alpha_TechnischerWert.TechnischerWert = lastObj.Neigung.ToDriveControl(Alpha_TechnischerWert.MassID)
            Eta_TechnischerWert.TechnischerWert = lastObj.Wirkungsgrad.ToDriveControl(Eta_TechnischerWert.MassID)
            Torsionssteifigkeit_TechnischerWert.TechnischerWert = lastObj.Torsionssteifigkeit.ToDriveControl(Torsionssteifigkeit_TechnischerWert.MassID)

            ' A new Gesamtsystem is always created, from InEntitaetLaden or from Nothing when the
            ' stored object has no system, so a later mass-inertia dialog starts from the loaded
            ' setup instead of a previous one.
            _massenTraegheitGesamtsystem = New Mtr.Gesamtsystem(lastObj.MassentraegheitGesamtsystem?.InEntitaetLaden)
        End Sub

        ''' <summary>
        ''' Contact and centre winders are exactly the two application types that SetScreenTips
        ''' handles.
        ''' </summary>
        Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
            Get
                Return {
                    DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Zentrumswickler,
                    DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Kontaktwickler
                }
            End Get
        End Property

        ''' <summary>
        ''' Every value of the Lastfall enumeration applies, so this control is offered for all load
        ''' cases.
        ''' </summary>
        Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
            Get
                Return Tools.GetEnumValues(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)()
            End Get
        End Property

#End Region

#Region "IDruckSteuerelement"
        ''' <summary>
        ''' Builds a new list on every read with one print line per value field, always in the same
        ''' order: A, DWK, DS, JWK, MWK, Alpha, Eta, Torsionssteifigkeit.
        ''' </summary>
        Public ReadOnly Property DruckObjekte() As System.Collections.Generic.List(Of Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
            Get
                Dim elemente As New List(Of Drucken.DruckElement)

                ' ToAnzeigeWert turns each value into its display form, so printouts show the
                ' number and unit the user sees, not calculation units.
                Dim aAnzeigeWert = A_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim dwkAnzeigeWert = DWK_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim dsAnzeigeWert = DS_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim jwkAnzeigeWert = JWK_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim mwkAnzeigeWert = MWK_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim alphaAnzeigeWert = Alpha_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim etaAnzeigeWert = Eta_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim torsionAnzeigeWert = Torsionssteifigkeit_TechnischerWert.TechnischerWert.ToAnzeigeWert

                ' Each element holds a language key for the caption, a symbol (sub tags mark
                ' subscripts), the number formatted by the shared ZahlenformatManager, and the
                ' unit text.
                elemente.Add(New Drucken.DruckElement("norrovio_lblALN_x2", "A", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(aAnzeigeWert.Wert), aAnzeigeWert.Einheit.Einheit))
                elemente.Add(New Drucken.DruckElement("norrovio_lblWDwk", "D<sub>WK</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(dwkAnzeigeWert.Wert), dwkAnzeigeWert.Einheit.Einheit))
                elemente.Add(New Drucken.DruckElement("norrovio_lblWDst", "D<sub>S</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(dsAnzeigeWert.Wert), dsAnzeigeWert.Einheit.Einheit))
                elemente.Add(New Drucken.DruckElement("norrovio_lblWJwk", "J<sub>WK</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(jwkAnzeigeWert.Wert), jwkAnzeigeWert.Einheit.Einheit))
                elemente.Add(New Drucken.DruckElement("norrovio_lblWmwk", "m<sub>WK</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(mwkAnzeigeWert.Wert), mwkAnzeigeWert.Einheit.Einheit))
                elemente.Add(New Drucken.DruckElement("norrovio_Walpha", "α", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(alphaAnzeigeWert.Wert), alphaAnzeigeWert.Einheit.Einheit))
                elemente.Add(New Drucken.DruckElement("Maß_Wirkungsgrad", "η", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(etaAnzeigeWert.Wert), etaAnzeigeWert.Einheit.Einheit))
                elemente.Add(New Drucken.DruckElement("Mass_Torsionssteifigkeit", "c", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(torsionAnzeigeWert.Wert), torsionAnzeigeWert.Einheit.Einheit))

                Return elemente
            End Get
        End Property

        Public ReadOnly Property HeaderInfo() As String Implements IDruckSteuerelement.HeaderInfo
            Get
                ' Nothing means this control contributes no header line to the printout.
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property BezeichnungSprachcode() As String Implements IDruckSteuerelement.BezeichnungSprachcode
            Get
                ' Language key for the section title of this control's printed block.
                Return "Regelstrecke_Applikationsdaten"
            End Get
        End Property
#End Region
        Private Sub TechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs)

        End Sub

    End Class
End Namespace
