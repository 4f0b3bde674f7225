' Edits the motion profile of a slider-crank load. One switch chooses Rotation or Linear movement
' and a second chooses the crank position Oben or unten. Four technical-value fields hold AlphaS,
' SL, PosMin and PosMax. Every switch or field change ends in the single ValueChanged event.
' Switching Bewegung also enables or locks the position switch and decides which start value is
' editable. The state is read out by FillDriveControlEntityInstance, GetLast, DruckObjekte and
' HeaderInfo, and written back by SetLast, Reset and LetzteKalkulation, whose switch assignments
' trigger the same handlers as user input.
Imports System.ComponentModel
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Last.Schubkurbel
Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Schubkurbel
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Drucken
Imports NORROVIO.UI.Manager
Imports PELNOVAN.Tools
Imports Telerik.WinControls.Themes
Imports Telerik.WinControls.UI

Namespace UI.Last.Controls.Schubkurbel

    ''' <summary>
    ''' With ValueChanged as the default event, double-clicking the control in the designer
    ''' generates a handler for the aggregated change event rather than a Click handler.
    ''' </summary>
    <DefaultEvent("ValueChanged")>
    Public Class Bewegungsprofil
        Inherits NorrovioControl
        Implements ILastSteuerelement, IDruckSteuerelement, ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel)

        ''' <summary>
        ''' Label width shared by the AlphaS and SL fields so their captions line up; PosMin and
        ''' PosMax use the wider value below.
        ''' </summary>
        Private Const LabelWidth As Int32 = 25
        Private Const LabelWidthWithoutWhiteSpace = 46

        ''' <summary>
        ''' Backing store for LetzteKalkulation; its setter also pushes the calculated values into
        ''' the fields.
        ''' </summary>
        Private _letzteKalkulation As RegelstreckeKalkuliertEventArgs
        ''' <summary>
        ''' Always raised with LastControlValueChangedEventArgs.Empty, so subscribers learn only
        ''' that something changed and must read the properties to find out what.
        ''' </summary>
        Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

        Public Sub New()

            ' Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()

            'Finaly Translation
            AddHandler Application.SpracheGeändert, AddressOf SetTranslations
            ' Keeps both switches out of the application-wide Telerik theme so they keep their own
            ' look.
            BewegungSwitch.ElementTree.EnableApplicationThemeName = False
            PositionSwitch.ElementTree.EnableApplicationThemeName = False
            ' Called once here so the labels and tooltips carry text before the first
            ' language-change notification arrives.
            SetTranslations()

            'Höhe anpassen, weil Wizard-Knopf nicht benötigt
            LayoutButton.Height = 0

            'Das Standard lazy der NORROVIOControl wollen wir nicht verwenden, stattdessen einen lokalen vozinitialisieren
            _TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

            'alle Werte vereinheitlichen
            PosMax_TechnischerWert.LabelWidth = LabelWidthWithoutWhiteSpace
            ' Only the label widths differ: AlphaS and SL get the narrower constant, PosMin and
            ' PosMax the wider one.
            AlphaS_TechnischerWert.LabelWidth = LabelWidth
            SL_TechnischerWert.LabelWidth = LabelWidth
            PosMin_TechnischerWert.LabelWidth = LabelWidthWithoutWhiteSpace
        End Sub

        ''' <summary>
        ''' Returns the field's whole technical value, with unit, not a bare number; hidden from the
        ''' designer's property grid.
        ''' </summary>
        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property AlphaS As Einheiten.TechnischerWert
            Get
                Return Me.AlphaS_TechnischerWert.TechnischerWert
            End Get
        End Property

        ''' <summary>
        ''' Write-only setters like this one put a raw number into the field's KalkWert, i.e. in
        ''' calculation form; LetzteKalkulation uses all four to show calculated results.
        ''' </summary>
        <Browsable(False), [ReadOnly](True)>
        Public WriteOnly Property AlphaSDouble As Double
            Set(value As Double)
                Me.AlphaS_TechnischerWert.KalkWert = value
            End Set
        End Property

        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property Sl As Einheiten.TechnischerWert
            Get
                Return Me.SL_TechnischerWert.TechnischerWert
            End Get
        End Property

        <Browsable(False), [ReadOnly](True)>
        Public WriteOnly Property SlDouble As Double
            Set(value As Double)
                Me.SL_TechnischerWert.KalkWert = value
            End Set
        End Property

        Public ReadOnly Property PosMin As Einheiten.TechnischerWert
            Get
                Return Me.PosMin_TechnischerWert.TechnischerWert
            End Get
        End Property

        <Browsable(False), [ReadOnly](True)>
        Public WriteOnly Property PosMinDouble As Double
            Set(value As Double)
                Me.PosMin_TechnischerWert.KalkWert = value
            End Set
        End Property

        <Browsable(False), [ReadOnly](True)>
        Public ReadOnly Property PosMax As Einheiten.TechnischerWert
            Get
                Return Me.PosMax_TechnischerWert.TechnischerWert
            End Get
        End Property

        <Browsable(False), [ReadOnly](True)>
        Public WriteOnly Property PosMaxDouble As Double
            Set(value As Double)
                Me.PosMax_TechnischerWert.KalkWert = value
            End Set
        End Property

        <Browsable(False), [ReadOnly](True)>
        Public Property Bewegung As BewegungsTyp
            Get
                ' Switch on means Rotation, and off means Linear.
                If BewegungSwitch.Value Then

                    Return BewegungsTyp.Rotation
                Else
                    Return BewegungsTyp.Linear
                End If
            End Get
            Set(value As BewegungsTyp)

                ' The first = assigns and the second compares. Only Rotation turns the switch
                ' on; every other value, including an undefined one, reads back as Linear.
                BewegungSwitch.Value = value = BewegungsTyp.Rotation

            End Set
        End Property

        <Browsable(False), [ReadOnly](True)>
        Public Property Position As SchubkurbelPosition
            Get
                ' Same on/off mapping idea as Bewegung: switch on reads as Oben, off as unten.
                If PositionSwitch.Value Then

                    Return SchubkurbelPosition.Oben
                Else
                    Return SchubkurbelPosition.unten
                End If
            End Get
            Set(value As SchubkurbelPosition)

                ' Only Oben turns the switch on; any other value leaves it off and reads back as
                ' unten.
                PositionSwitch.Value = value = SchubkurbelPosition.Oben

            End Set
        End Property

        ''' <summary>
        ''' The application-level language event holds a reference to this control until the handler
        ''' is removed, so unsubscribing here stops SetTranslations from running on a disposed
        ''' control.
        ''' </summary>
        Private Sub Bewegungsprofil_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

            RemoveHandler Application.SpracheGeändert, AddressOf SetTranslations

        End Sub

        Private Sub BewegungSwitch_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BewegungSwitch.ValueChanged

            With Cursor
                .Current = Cursors.WaitCursor

                ' True exactly when the switch reads as Rotation; only then may the crank position
                ' be chosen.
                Dim istStatischeBewegung = Bewegung = BewegungsTyp.Rotation

                ' Both crank pictures and the position switch are disabled under Linear, so the
                ' user cannot pick Oben there.
                KurbelObenPictureBox.Enabled = istStatischeBewegung
                KurbelUntenPictureBox.Enabled = istStatischeBewegung
                PositionSwitch.Enabled = istStatischeBewegung

                ' Under Linear the position is held at unten, with the switch turned off and
                ' disabled. This assignment also fires PositionSwitch.ValueChanged, so
                ' ValueChanged is raised twice in this case.
                If PositionSwitch.Value AndAlso Not istStatischeBewegung Then
                    PositionSwitch.Value = False
                End If

                ' Must run after the switch state is final, because it derives which start value
                ' is read-only from BewegungSwitch.Value.
                Call SetStartwinkelUndStartpositionAktivierung()
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)

            End With
        End Sub

        ''' <summary>
        ''' One handler for the four value fields and PositionSwitch; BewegungSwitch is not listed
        ''' because its own handler raises ValueChanged after updating the dependent controls.
        ''' </summary>
        Private Sub TechnischeWerte_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            AlphaS_TechnischerWert.ValueChanged, SL_TechnischerWert.ValueChanged, PosMin_TechnischerWert.ValueChanged, PosMax_TechnischerWert.ValueChanged, PositionSwitch.ValueChanged

            RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)

        End Sub

        ''' <summary>
        ''' Overload with the event-handler signature so it can be attached to and detached from
        ''' Application.SpracheGeändert; it ignores its arguments.
        ''' </summary>
        Private Sub SetTranslations(sender As Object, e As System.EventArgs)
            SetTranslations()
        End Sub

        ''' <summary>
        ''' Re-reads every caption and tooltip from the current language, so it can be called
        ''' repeatedly, once per language change.
        ''' </summary>
        Public Sub SetTranslations()

            BewegungLabel.Text = Main.gApp.Language.Text("norrovio_Bewegung")
            PositionLabel.Text = Main.gApp.Language.Text("Regelstrecke_Schubkurbelposition")
            ToolTip.SetToolTip(RotationPictureBox, Main.gApp.Language.Text("norrovio_SK_AntriebDyn"))
            ToolTip.SetToolTip(LinearPictureBox, Main.gApp.Language.Text("norrovio_SK_AbtriebDyn"))
            ToolTip.SetToolTip(KurbelObenPictureBox, Main.gApp.Language.Text("norrovio_SK_KurbelOben"))
            ToolTip.SetToolTip(KurbelUntenPictureBox, Main.gApp.Language.Text("norrovio_SK_KurbelUnten"))

        End Sub

        ''' <summary>
        ''' Exactly one of the two start values is editable: AlphaS under Linear (switch off), SL
        ''' under Rotation (switch on).
        ''' </summary>
        Private Sub SetStartwinkelUndStartpositionAktivierung()
            AlphaS_TechnischerWert.ReadOnly = BewegungSwitch.Value
            SL_TechnischerWert.ReadOnly = Not BewegungSwitch.Value
        End Sub

        ''' <summary>
        ''' Built lazily through the Lazy in the constructor, so this runs on first access to the
        ''' mapping. Both the maximum and the mean radial-force results map to the AlphaS field, so
        ''' hovering either result highlights that one field.
        ''' </summary>
        Private Shadows Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))

            Dim dict = New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))

            dict.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MaxRadialkraft)), New IHighlightErgebnisHover() {Me.AlphaS_TechnischerWert})
            dict.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MittlereRadialkraft)), New IHighlightErgebnisHover() {Me.AlphaS_TechnischerWert})

            Return dict
        End Function

#Region "Interface - ILastSteuerelement"

        Public Property Getriebe As Entities.Getriebe Implements ILastSteuerelement.Getriebe
        Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastSteuerelement.Umgebungsbedingungen

        Public Property Motor As Entities.Motor Implements ILastSteuerelement.Motor
        Public Property RegelstreckenGuid As Guid Implements ILastSteuerelement.RegelstreckenGuid

        Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastSteuerelement.TechnischerWertKalkulationsErgebnisKeysMapping

        Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastSteuerelement.LetzteKalkulation
            Get
                Return _letzteKalkulation
            End Get
            Set(Value As RegelstreckeKalkuliertEventArgs)
                Me._letzteKalkulation = Value
                ' BasicAppLast must be an NORROVIOSchubkurbel or Nothing, because any other type makes
                ' DirectCast throw. If LetzteKalkulation or BasicAppLast is Nothing, the fields
                ' keep their current values.
                Dim an As NORROVIOSchubkurbel = DirectCast(LetzteKalkulation?.LastBerechnungsErgebnis.BasicAppLast, NORROVIOSchubkurbel)
                If an IsNot Nothing Then
                    ' The calculated values go in as KalkWert, the calculation form, so they
                    ' replace whatever the user last typed in these four fields; the switches are
                    ' not touched.
                    AlphaSDouble = an.AlphaS
                    SlDouble = an.Sl
                    PosMinDouble = an.PosMin
                    PosMaxDouble = an.PosMax
                End If
            End Set
        End Property

        ''' <summary>
        ''' Identifies this control as the editor for the Bewegungsprofil load type.
        ''' </summary>
        Public ReadOnly Property UnterstuetzerLastTyp As LastTyp Implements ILastControl.UnterstuetzerLastTyp
            Get
                Return LastTyp.Bewegungsprofil
            End Get
        End Property

        ''' <summary>
        ''' Overwrites only these six members of the caller's existing entity. The four values are
        ''' handed over in calculation form via GetKalkWert, not in the displayed unit.
        ''' </summary>
        Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As NORROVIO.DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).FillDriveControlEntityInstance
            driveControlEntityInstance.Bewegung = Me.Bewegung
            driveControlEntityInstance.Position = Me.Position

            driveControlEntityInstance.AlphaS = Me.AlphaS.GetKalkWert()
            driveControlEntityInstance.SL = Me.Sl.GetKalkWert()
            driveControlEntityInstance.Posmin = Me.PosMin.GetKalkWert()
            driveControlEntityInstance.Posmax = Me.PosMax.GetKalkWert()
        End Sub

        ''' <summary>
        ''' Defaults are Linear, crank unten and SL 0.3 in calculation form.
        ''' </summary>
        Private Sub SetDefaults() Implements IContainerInformation.SetDefaults
            ' If this changes the switch, BewegungSwitch_ValueChanged runs and forces
            ' PositionSwitch off as well; only SL gets a value here, while AlphaS, PosMin and
            ' PosMax keep what they had.
            Me.BewegungSwitch.Value = False
            Me.PositionSwitch.Value = False
            Me.SL_TechnischerWert.KalkWert = Standardwerte.StartpositionLast
        End Sub

        Public Sub Reset() Implements ILastControl.Reset

            ' The four fields are reset first, then SetDefaults overrides SL and the switches;
            ' ValueChanged may fire several times along the way.
            Me.AlphaS_TechnischerWert.ResetValue()
            Me.SL_TechnischerWert.ResetValue()
            Me.PosMin_TechnischerWert.ResetValue()
            Me.PosMax_TechnischerWert.ResetValue()
            ' SetDefaults runs after the resets, so SL ends at 0.3 and both switches end off
            ' (Linear, unten), whatever ResetValue left.
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Serializes the full technical values, unit included, mapping AlphaS to
        ''' StartwinkelKurbel, Sl to StartpositionLast, PosMin to MinimalePosition and PosMax to
        ''' MaximalePosition; SetLast reads the same four members back.
        ''' </summary>
        Public Function GetLast() As LastObjekt Implements ILastControl.GetLast

            Return New NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Schubkurbel.Bewegungsprofil() With {
                .Bewegung = Me.Bewegung,
                .Position = Me.Position,
                .StartwinkelKurbel = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.AlphaS),
                .StartpositionLast = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Sl),
                .MinimalePosition = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.PosMin),
                .MaximalePosition = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.PosMax)
                }
        End Function

        ''' <summary>
        ''' Methode zum Einstellen der Werte aus einem geladenen/komprimierten <see cref="LastObjekt"/>
        ''' </summary>
        Public Sub SetLast(lastEntity As LastObjekt, norrovioApps As NORROVIOApps) Implements ILastControl.SetLast

            ' lastEntity must be a serialized Bewegungsprofil; any other LastObjekt makes
            ' DirectCast throw, and Nothing passes the cast but then fails on the first member
            ' access.
            Dim customLast = DirectCast(lastEntity, NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.Schubkurbel.Bewegungsprofil)

            ' Bewegung is set before Position because changing Bewegung to Linear forces
            ' PositionSwitch off in BewegungSwitch_ValueChanged. In this order the loaded Position
            ' is applied last and kept.
            Me.Bewegung = customLast.Bewegung
            Me.Position = customLast.Position

            ' Each value is converted with the MassID of the field it lands in, tying the loaded
            ' number to that field's measure.
            Me.AlphaS_TechnischerWert.TechnischerWert = customLast.StartwinkelKurbel.ToDriveControl(Me.AlphaS_TechnischerWert.MassID)
            Me.SL_TechnischerWert.TechnischerWert = customLast.StartpositionLast.ToDriveControl(Me.SL_TechnischerWert.MassID)
            Me.PosMin_TechnischerWert.TechnischerWert = customLast.MinimalePosition.ToDriveControl(Me.PosMin_TechnischerWert.MassID)
            Me.PosMax_TechnischerWert.TechnischerWert = customLast.MaximalePosition.ToDriveControl(Me.PosMax_TechnischerWert.MassID)

        End Sub

        Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
            Get
                ' Offers this control for the Schubkurbel application only.
                Return New DriveControl.Regelstrecke.Last.Einstellungen.Applikation() {DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Schubkurbel}
            End Get
        End Property

        Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
            Get
                ' No fixed subset: the load cases come from Tools.GetEnumValues over the Lastfall
                ' enumeration.
                Return Tools.GetEnumValues(Of Lastfall)
            End Get
        End Property

#End Region

#Region "Interface - IDruckSteuerelement"

        ''' <summary>
        ''' Builds a new list on every read, always in the order AlphaS, SL, PosMin, PosMax. Each
        ''' row carries a language key, a symbol with sub tags for the subscript, the number in
        ''' display form formatted by ZahlenformatManager, and the display unit. The two switch
        ''' states are not rows here; HeaderInfo reports the movement type.
        ''' </summary>
        Public ReadOnly Property DruckObjekte As List(Of DruckElement) Implements IDruckSteuerelement.DruckObjekte
            Get

                Dim erg = New List(Of DruckElement)

                Dim alphaSkurbelWert = Me.AlphaS_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim slWert = Me.SL_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim posMinWert = Me.PosMin_TechnischerWert.TechnischerWert.ToAnzeigeWert
                Dim posMaxWert = Me.PosMax_TechnischerWert.TechnischerWert.ToAnzeigeWert

                erg.Add(New DruckElement("norrovio_SK_StartWinkel", "α<sub>S</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(alphaSkurbelWert.Wert), alphaSkurbelWert.Einheit.Einheit))
                erg.Add(New DruckElement("norrovio_lblLinearStartPos", "S<sub>L</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(slWert.Wert), slWert.Einheit.Einheit))
                erg.Add(New DruckElement("norrovio_lblPosMin", "pos<sub>min</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(posMinWert.Wert), posMinWert.Einheit.Einheit))
                erg.Add(New DruckElement("norrovio_lblPosMax", "pos<sub>max</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(posMaxWert.Wert), posMaxWert.Einheit.Einheit))

                Return erg
            End Get
        End Property

        Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
            Get
                ' Linear prints the complex-movement profile heading and Rotation the
                ' constant-speed heading.
                Select Case Bewegung
                    Case BewegungsTyp.Linear
                        Return Main.gApp.Language.Text("NORROVIO_Druck_ProfilKomplexeBewegung")
                    Case BewegungsTyp.Rotation
                        Return Main.gApp.Language.Text("NORROVIO_Druck_ProfilKonstanteDrehzahl")
                    Case Else
                        ' The Bewegung getter only returns Linear or Rotation, so this
                        ' branch is reached only if that mapping gains another value.
                        Throw New UnhandledEnumValueException(Bewegung)
                End Select
            End Get
        End Property

        Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
            Get
                ' Language code for the section title; the text itself is looked up by the caller.
                Return "Regelstrecke_Bewegungsprofil"
            End Get
        End Property

#End Region

    End Class
End Namespace
