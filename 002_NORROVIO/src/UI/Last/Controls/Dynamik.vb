' Edits the dynamics input of a load through four value fields (t, s2, n2, alpha2), each with a
' check box; the user checks two of them, that pair becomes Dynamikauswahl, and the other fields
' show calculated values. Each result passed to LetzteKalkulation first switches units and labels
' to the reported motion type (rotation or linear), caching and restoring the calculated values
' per type, and then fills the unchecked fields from the first time interval. SetLast and GetLast
' move the inputs to and from the serialized load object, and FillDriveControlEntityInstance
' writes them back into the calculation entity. The _changeIntern flag keeps check and value
' changes made by the control itself from raising ValueChanged.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Dynamik
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.Collections
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Drucken
Imports NORROVIO.UI.Manager
Imports NORROVIO.UI.Manager.Lastfall
Imports PELNOVAN.Tools

Namespace UI.Last.Controls
''' <summary>
''' The designer's default event is ValueChanged, which is raised for user edits to any check box or
''' value of the four fields.
''' </summary>
<System.ComponentModel.DefaultEvent("ValueChanged")>
Public Class Dynamik
    Inherits Common.NorrovioControl

    Implements ILastSteuerelement, IDruckSteuerelement, ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik), IMeldungenProvider, ILastFallInfo

    ''' <summary>
    ''' The constructor gives all four value fields this same label width.
    ''' </summary>
    Const LabelWidth = 25
    <System.ComponentModel.Description("Tritt ein, wenn Datenprüfungen durchgeführt werden müssen.")>
    Public Event CheckDataNeeded As EventHandler
    ''' <summary>
    ''' These fields take part in the check-box rule of SetCheckBoxAktivierung.
    ''' InitLasteingabeControls rebuilds the list for each load case, and it is Nothing until
    ''' SetDefaults or LastFallAktualisieren has run.
    ''' </summary>
    Private _technischeWertControls As List(Of TechnischerWertMitCheckBox)
    Private _lastFall As Lastfall
    ''' <summary>
    ''' Calculated values are cached per motion type. BewegungstypabhaengigeWerteSpeichern fills the
    ''' set of the type being left, and BewegungstypUmschalten copies the set of the new type back
    ''' into the fields, so switching rotation to linear and back restores the earlier numbers.
    ''' </summary>
    Private _s2KalkWertRotation As Double
    Private _s2KalkWertLinear As Double
    Private _n2KalkWertRotation As Double
    Private _n2KalkWertLinear As Double
    Private _a2KalkWertRotation As Double
    Private _a2KalkWertLinear As Double
    ''' <summary>
    ''' Holds the last result given to LetzteKalkulation; it is only stored and handed back.
    ''' </summary>
    Private _letzteKalkulation As RegelstreckeKalkuliertEventArgs
    ''' <summary>
    ''' While this is True, the CheckedChanged and ValueChanged handlers below raise no
    ''' ValueChanged.
    ''' </summary>
    Private _changeIntern As Boolean

    Public Sub New()

        ' BooleanTempValue receives the current _changeIntern and a setter for it, scoped to this
        ' Using block around InitializeComponent; the handlers only raise ValueChanged while the
        ' flag is False.
        Using New PELNOVAN.Tools.BooleanTempValue(_changeIntern, Sub(c) _changeIntern = c, Nothing)

            ' Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()

            ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

            LayoutButton.Height = 0

            ' The dictionary is built lazily, so it references the value fields only when first
            ' read, after InitializeComponent has created them.
            _TechnischerWertKalkulationsErgebnisKeysMapping =
                New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(
                    Function() GetTechnischerWertKalkulationsErgebnisKeysMapping())

            t_TechnischerWert.LabelWidth = LabelWidth
            s2_TechnischerWert.LabelWidth = LabelWidth
            n2_TechnischerWert.LabelWidth = LabelWidth
            alpha_TechnischerWert.LabelWidth = LabelWidth

        End Using

    End Sub

    ''' <summary>
    ''' This value is not stored: it is derived on each read from the four check boxes, so it always
    ''' matches the currently checked pair.
    ''' </summary>
    Public ReadOnly Property Dynamikauswahl As Dynamikauswahl
        Get
            Return Helper.GetDynamikAuswahl(t_TechnischerWert.Checked, s2_TechnischerWert.Checked, n2_TechnischerWert.Checked, alpha_TechnischerWert.Checked)
        End Get
    End Property

#Region "Technische Werte"
    Public ReadOnly Property t As DriveControl.Einheiten.TechnischerWert
        Get
            Return t_TechnischerWert.TechnischerWert
        End Get
    End Property
    Public ReadOnly Property s2 As DriveControl.Einheiten.TechnischerWert
        Get
            Return s2_TechnischerWert.TechnischerWert
        End Get
    End Property
    Public ReadOnly Property n2 As DriveControl.Einheiten.TechnischerWert
        Get
            Return n2_TechnischerWert.TechnischerWert
        End Get
    End Property
    Public ReadOnly Property alpha2 As DriveControl.Einheiten.TechnischerWert
        Get
            Return alpha_TechnischerWert.TechnischerWert
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Runs for any of the four check boxes. When _changeIntern is set, only the wait cursor is
    ''' applied.
    ''' </summary>
    Private Sub TechnischeWerte_CheckedChanged(sender As Object, e As CheckChangeEventArgs) Handles alpha_TechnischerWert.CheckedChanged,
                                                                                                    n2_TechnischerWert.CheckedChanged,
                                                                                                    s2_TechnischerWert.CheckedChanged,
                                   t_TechnischerWert.CheckedChanged

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        If Not _changeIntern Then

            ' Field enabling is updated before listeners are told, so the new Dynamikauswahl and
            ' the field states agree when ValueChanged arrives.
            Me.SetCheckBoxAktivierung()
            RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)

        End If

    End Sub

    ''' <summary>
    ''' Every value edit in the four fields is forwarded as ValueChanged, unless the change is
    ''' internal.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles alpha_TechnischerWert.ValueChanged,
                                                                                                                  n2_TechnischerWert.ValueChanged,
                                                                                                                  s2_TechnischerWert.ValueChanged,
                                   t_TechnischerWert.ValueChanged

        If Not _changeIntern Then
            RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
        End If

    End Sub

#Region "Kalkulierte Werte"

    Private Sub SetKalkWert_t(wert As Double)
        t_TechnischerWert.KalkWert = wert
    End Sub

    Private Sub SetKalkWert_alpha2(wert As Double)
        ' Calculated accelerations arrive in segment units and are scaled by the factor for the
        ' field's current motion type; FillDriveControlEntityInstance divides by the same factor.
        alpha_TechnischerWert.KalkWert = wert * SegmentFaktoren.a
    End Sub

    Private Sub SetKalkWert_n2(wert As Double)
        n2_TechnischerWert.KalkWert = wert
    End Sub

    Private Sub SetKalkWert_S2(wert As Double)
        ' Uses the same scaling as alpha2, but with the travel factor s.
        s2_TechnischerWert.KalkWert = wert * SegmentFaktoren.s
    End Sub

    ''' <summary>
    ''' The segments' path and acceleration (1/min·s or m, 1/min/s or m/s²) to the fields' units (° or mm,
    ''' rad/s² or m/s²), for the motion type the fields were switched to (known before the first calculation too).
    ''' </summary>
    Private Function SegmentFaktoren() As (s As Double, a As Double, r As Double)
        ' The motion type is read from s2's unit: Weg means linear and any other unit means
        ' rotation. The factors therefore follow whatever SetBewegungsTyp last set.
        Return LastGridColumnsHelper.GetSegmentFaktoren(If(s2_TechnischerWert.MassID = Einheiten.Maß.Weg, BewegungsTyp.Linear, BewegungsTyp.Rotation))
    End Function
#End Region

#Region "Dynamik"
    ''' <summary>
    ''' Clears all four boxes, then checks exactly the pair named by the selection; Ungültig leaves
    ''' all of them unchecked, and any other value throws. Each change passes through
    ''' TechnischeWerte_CheckedChanged, so unless _changeIntern is set, ValueChanged may be raised
    ''' several times.
    ''' </summary>
    Private Sub SetAusgewählteDynamikOptionen(dynamikOptionen As Dynamikauswahl)

        t_TechnischerWert.Checked = False
        s2_TechnischerWert.Checked = False
        n2_TechnischerWert.Checked = False
        alpha_TechnischerWert.Checked = False

        Select Case dynamikOptionen

            Case Dynamikauswahl.t_s2
                t_TechnischerWert.Checked = True
                s2_TechnischerWert.Checked = True

            Case Dynamikauswahl.t_n2
                t_TechnischerWert.Checked = True
                n2_TechnischerWert.Checked = True

            Case Dynamikauswahl.t_a2
                t_TechnischerWert.Checked = True
                alpha_TechnischerWert.Checked = True

            Case Dynamikauswahl.s2_n2
                s2_TechnischerWert.Checked = True
                n2_TechnischerWert.Checked = True

            Case Dynamikauswahl.s2_a2
                s2_TechnischerWert.Checked = True
                alpha_TechnischerWert.Checked = True

            Case Dynamikauswahl.n2_a2
                n2_TechnischerWert.Checked = True
                alpha_TechnischerWert.Checked = True

            Case Dynamikauswahl.Ungültig

            Case Else
                Throw New UnhandledEnumValueException(dynamikOptionen)
        End Select

    End Sub
#End Region

#Region "Private Methoden"

    ''' <summary>
    ''' KonstDrehzahl and KomplexeLast leave the acceleration field out of the list, so
    ''' SetCheckBoxAktivierung never touches it there. Dreieckbetrieb and Trapezbetrieb include all
    ''' four fields, and any other load case throws.
    ''' </summary>
    Private Sub InitLasteingabeControls()

        Select Case _lastFall

            Case Lastfall.KonstDrehzahl, Lastfall.KomplexeLast
                _technischeWertControls = New List(Of TechnischerWertMitCheckBox) From {
                    t_TechnischerWert, s2_TechnischerWert, n2_TechnischerWert}

            Case Lastfall.Dreieckbetrieb, Lastfall.Trapezbetrieb
                _technischeWertControls = New List(Of TechnischerWertMitCheckBox) From {
                    t_TechnischerWert, s2_TechnischerWert, n2_TechnischerWert, alpha_TechnischerWert}

            Case Else
                Throw New UnhandledEnumValueException(_lastFall)

        End Select

    End Sub

    ''' <summary>
    ''' Two checked fields lock the rest. With fewer than two checked, every listed field is enabled
    ''' and the unchecked ones are read-only; with two checked, the unchecked ones are disabled.
    ''' Example: only t checked leaves t editable and s2 and n2 enabled but read-only, while t and
    ''' n2 checked disables s2.
    ''' </summary>
    Private Sub SetCheckBoxAktivierung()

        Dim technischerEingabeWertCount = (From c In _technischeWertControls
                                           Where c.Checked).Count

        For Each technischerWertControl In _technischeWertControls

            technischerWertControl.ControlsEnabled = technischerEingabeWertCount < 2 OrElse technischerWertControl.Checked

            If technischerWertControl.ControlsEnabled Then
                ' ReadOnly is only set on enabled fields; a disabled field keeps whatever ReadOnly
                ' value it had.
                technischerWertControl.ReadOnly = (technischerEingabeWertCount < 2 AndAlso Not technischerWertControl.Checked)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Stores the fields' current calculated values under the motion type being left, which is the
    ''' opposite of neuerBewegungstyp: switching to Rotation saves them as linear values, and vice
    ''' versa. SetBewegungsTyp calls this before changing the units.
    ''' </summary>
    Private Sub BewegungstypabhaengigeWerteSpeichern(neuerBewegungstyp As BewegungsTyp)

        Select Case neuerBewegungstyp

            Case BewegungsTyp.Rotation
                _s2KalkWertLinear = s2_TechnischerWert.KalkWert
                _n2KalkWertLinear = n2_TechnischerWert.KalkWert
                _a2KalkWertLinear = alpha_TechnischerWert.KalkWert

            Case BewegungsTyp.Linear
                _s2KalkWertRotation = s2_TechnischerWert.KalkWert
                _n2KalkWertRotation = n2_TechnischerWert.KalkWert
                _a2KalkWertRotation = alpha_TechnischerWert.KalkWert

            Case Else
                Throw New UnhandledEnumValueException(neuerBewegungstyp)
        End Select

    End Sub

    ''' <summary>
    ''' Writes back the values cached for the new motion type; any type that has not been stored yet
    ''' gives 0.
    ''' </summary>
    Private Sub BewegungstypUmschalten(neuerBewegungstyp As BewegungsTyp)

        Select Case neuerBewegungstyp

            Case BewegungsTyp.Rotation
                s2_TechnischerWert.KalkWert = _s2KalkWertRotation
                n2_TechnischerWert.KalkWert = _n2KalkWertRotation
                alpha_TechnischerWert.KalkWert = _a2KalkWertRotation

            Case BewegungsTyp.Linear
                s2_TechnischerWert.KalkWert = _s2KalkWertLinear
                n2_TechnischerWert.KalkWert = _n2KalkWertLinear
                alpha_TechnischerWert.KalkWert = _a2KalkWertLinear

            Case Else
                Throw New UnhandledEnumValueException(neuerBewegungstyp)
        End Select

    End Sub

    ''' <summary>
    ''' Maps each of six Applikation result keys, named via NameOf after Berechnungsergebnisse
    ''' members, to the value fields tied to it. ThermischeAuslastung is the only key with two
    ''' fields (n2 and t), and Add throws on a duplicate key.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))

        Dim ergebnis As New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))

        ergebnis.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MaxAbtriebsdrehzahl)), {Me.n2_TechnischerWert})
        ergebnis.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MittlereAbtriebsdrehzahl)), {Me.n2_TechnischerWert})
        ergebnis.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MaxAbtriebsdrehmoment)), {Me.alpha_TechnischerWert})
        ergebnis.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MittleresAbtriebsdrehmoment7)), {Me.alpha_TechnischerWert})
        ergebnis.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.MittlereAxialkraft)), {Me.n2_TechnischerWert})
        ergebnis.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.Ergebnisse.Berechnungsergebnisse.ThermischeAuslastung)), {Me.n2_TechnischerWert, Me.t_TechnischerWert})

        Return ergebnis

    End Function

    Private Sub SetBewegungsTyp(neuerBewegungstyp As BewegungsTyp)

        ' The switch is skipped when GetNorrovioApps yields apps whose current default motion type
        ' already equals the requested one; when no apps are found, it always switches.
        If Me.GetNorrovioApps Is Nothing OrElse Me.GetNorrovioApps.CurrentAppDefaults.Bewegungstyp <> neuerBewegungstyp Then

            ' The values are cached under the old type before the units change, and
            ' BewegungstypUmschalten then loads the new type's cache.
            BewegungstypabhaengigeWerteSpeichern(neuerBewegungstyp)

            Select Case neuerBewegungstyp
                Case BewegungsTyp.Rotation
                    ' Unit, label and screen tip change together for each motion type;
                    ' SegmentFaktoren later reads the s2 unit set here.
                    s2_TechnischerWert.MassID = Einheiten.Maß.Winkel
                    n2_TechnischerWert.MassID = Einheiten.Maß.Drehzahl
                    n2_TechnischerWert.Bezeichnung = "n<sub>2</sub>"
                    ScreenTipExtender.SetScreenTipTextCode(n2_TechnischerWert, "Maß_Drehzahl")
                    alpha_TechnischerWert.MassID = Einheiten.Maß.Winkelbeschleunigung
                    alpha_TechnischerWert.Bezeichnung = "α<sub>2</sub>"
                Case BewegungsTyp.Linear
                    s2_TechnischerWert.MassID = Einheiten.Maß.Weg
                    n2_TechnischerWert.MassID = Einheiten.Maß.Geschwindigkeit
                    n2_TechnischerWert.Bezeichnung = "v<sub>2</sub>"
                    ScreenTipExtender.SetScreenTipTextCode(n2_TechnischerWert, "Maß_Geschwindigkeit")
                    alpha_TechnischerWert.MassID = Einheiten.Maß.Beschleunigung
                    alpha_TechnischerWert.Bezeichnung = "a<sub>2</sub>"

                Case Else
                    Throw New UnhandledEnumValueException(neuerBewegungstyp)
            End Select

            BewegungstypUmschalten(neuerBewegungstyp)

        End If

    End Sub

    ''' <summary>
    ''' Only Bewegung and EinzelSegment are handled. Nothing shows nothing, and any other interval
    ''' type throws InvalidOperationException.
    ''' </summary>
    Private Sub ZeitintervallDatenAnzeigen(intervall As ZeitIntervall)

        If intervall Is Nothing Then
            Exit Sub
        ElseIf TypeOf intervall Is Bewegung Then
            BewegungsDatenAnzeigen(DirectCast(intervall, Bewegung))
        ElseIf TypeOf intervall Is EinzelSegment Then
            EinzelSegmentDatenAnzeigen(DirectCast(intervall, EinzelSegment))
        Else
            Throw New InvalidOperationException($"Unbekannter Zeitintervall-Typ [{intervall.GetType.FullName}]")
        End If

    End Sub

    ''' <summary>
    ''' A single segment fills one unchecked field. For t_a2, or any selection not listed, the
    ''' fields stay unchanged.
    ''' </summary>
    Private Sub EinzelSegmentDatenAnzeigen(segment As EinzelSegment)

        Select Case Me.Dynamikauswahl

            Case Dynamikauswahl.t_n2
                SetKalkWert_S2(segment.Weg)

            Case Dynamikauswahl.t_s2
                SetKalkWert_n2(segment.EndGeschwindigkeit)

            Case Dynamikauswahl.s2_n2
                SetKalkWert_t(segment.Zeit)

            Case Dynamikauswahl.t_a2

        End Select

    End Sub

    ''' <summary>
    ''' Fills both unchecked fields from the movement; for example, t_n2 puts Weg into s2 and
    ''' AnfangsBeschleinigung into alpha2. Ungültig falls to Case Else and leaves the fields
    ''' unchanged.
    ''' </summary>
    Private Sub BewegungsDatenAnzeigen(aktuelleBewegung As Bewegung)

        Select Case Me.Dynamikauswahl

            Case Dynamikauswahl.t_n2
                SetKalkWert_S2(aktuelleBewegung.Weg)
                SetKalkWert_alpha2(aktuelleBewegung.AnfangsBeschleinigung)

            Case Dynamikauswahl.t_s2
                SetKalkWert_n2(aktuelleBewegung.MaxGeschwindigkeit)
                SetKalkWert_alpha2(aktuelleBewegung.AnfangsBeschleinigung)

            Case Dynamikauswahl.s2_n2
                SetKalkWert_t(aktuelleBewegung.Zeit)
                SetKalkWert_alpha2(aktuelleBewegung.AnfangsBeschleinigung)

            Case Dynamikauswahl.t_a2
                SetKalkWert_n2(aktuelleBewegung.MaxGeschwindigkeit)
                SetKalkWert_S2(aktuelleBewegung.Weg)

            Case Dynamikauswahl.n2_a2
                SetKalkWert_t(aktuelleBewegung.Zeit)
                SetKalkWert_S2(aktuelleBewegung.Weg)

            Case Dynamikauswahl.s2_a2
                SetKalkWert_t(aktuelleBewegung.Zeit)
                SetKalkWert_n2(aktuelleBewegung.MaxGeschwindigkeit)

            Case Else
        End Select

    End Sub

#End Region

#Region "Interface-Methoden"

    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik).ValueChanged
    Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik).Getriebe
    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik).Umgebungsbedingungen
    Public Property Motor As DriveControl.Entities.Motor Implements ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik).Motor
    Public Property RegelstreckenGuid As Guid Implements ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik).RegelstreckenGuid

    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) _
        Implements ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik).TechnischerWertKalkulationsErgebnisKeysMapping

    Public ReadOnly Property UnterstuetzerLastTyp As Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return Serialization.LastTyp.Dynamik
        End Get
    End Property

    Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs  Implements ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik).LetzteKalkulation
        Get
            Return _letzteKalkulation
        End Get
        Set(Value As RegelstreckeKalkuliertEventArgs)

            ' Units switch first, so the SegmentFaktoren used in the display step scale by the
            ' reported motion type. Value must not be Nothing, because its members are read before
            ' it is stored.
            SetBewegungsTyp(Value.LastBerechnungsErgebnis.NorrovioApps.CurrentAppDefaults.Bewegungstyp)

            _letzteKalkulation = Value

            ' Only the first time interval is shown; an empty list gives Nothing and leaves the
            ' fields unchanged.
            ZeitintervallDatenAnzeigen(_letzteKalkulation.LastBerechnungsErgebnis.BasicAppLast.CalcLastFall.ZeitIntervalle.FirstOrDefault)

        End Set
    End Property
    ''' <summary>
    ''' Copies the selection and the four calculated values into the entity. s2 and alpha2 are
    ''' divided by the segment factors, undoing the scaling of SetKalkWert_S2 and
    ''' SetKalkWert_alpha2; for example, with a factor of 2, a displayed 10 is written as 5.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.Dynamik.Dynamik) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik).FillDriveControlEntityInstance

        driveControlEntityInstance.Dynamikauswahl = Me.Dynamikauswahl
        driveControlEntityInstance.t = t.GetKalkWert
        driveControlEntityInstance.n2 = n2.GetKalkWert
        driveControlEntityInstance.s2 = s2.GetKalkWert / SegmentFaktoren.s
        driveControlEntityInstance.alpha2 = alpha2.GetKalkWert / SegmentFaktoren.a

    End Sub

    ''' <summary>
    ''' Each field is reset through ResetValue; the per-motion-type caches and LetzteKalkulation
    ''' stay as they are.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset

        t_TechnischerWert.ResetValue()
        s2_TechnischerWert.ResetValue()
        n2_TechnischerWert.ResetValue()
        alpha_TechnischerWert.ResetValue()

    End Sub

    ''' <summary>
    ''' Packs the current Dynamikauswahl and the four field values into a new serialized Dynamik
    ''' object; SetLast reads the same members back.
    ''' </summary>
    Public Function GetLast() As LastObjekt Implements ILastControl.GetLast

        Return New Serialization.V5.Regelstrecke.LastObjekte.Dynamik With {
            .DynamikAuswahl = Me.Dynamikauswahl,
            .Zeit = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(t),
            .Strecke = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(s2),
            .Drehzahl = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(n2),
            .Beschleunigung = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(alpha2)}

    End Function

    Public Sub SetLast(lastEntity As LastObjekt, norrovioApps As NORROVIOApps) Implements ILastControl.SetLast

        ' A missing load leaves the control as it is.
        If lastEntity Is Nothing Then
            Exit Sub
        End If

        ' Units are switched first, because ToDriveControl below converts each stored value into
        ' the field's current MassID.
        SetBewegungsTyp(norrovioApps.CurrentAppDefaults.Bewegungstyp)

        ' Throws InvalidCastException if the load is not a LastObjekte.Dynamik.
        Dim dynamikLast = DirectCast(lastEntity, LastObjekte.Dynamik)

        Me.t_TechnischerWert.TechnischerWert = dynamikLast.Zeit.ToDriveControl(Me.t_TechnischerWert.MassID)
        Me.s2_TechnischerWert.TechnischerWert = dynamikLast.Strecke.ToDriveControl(Me.s2_TechnischerWert.MassID)
        Me.n2_TechnischerWert.TechnischerWert = dynamikLast.Drehzahl.ToDriveControl(Me.n2_TechnischerWert.MassID)
        Me.alpha_TechnischerWert.TechnischerWert = dynamikLast.Beschleunigung.ToDriveControl(Me.alpha_TechnischerWert.MassID)

        ' Caches the fields' calculated values under the current motion type by naming the
        ' opposite type, because BewegungstypabhaengigeWerteSpeichern files values under the type
        ' being left. For example, Rotation stores them in the Rotation fields.
        Select Case norrovioApps.CurrentAppDefaults.Bewegungstyp

            Case BewegungsTyp.Rotation
                BewegungstypabhaengigeWerteSpeichern(BewegungsTyp.Linear)

            Case BewegungsTyp.Linear
                BewegungstypabhaengigeWerteSpeichern(BewegungsTyp.Rotation)

            Case Else
                Throw New UnhandledEnumValueException(norrovioApps.CurrentAppDefaults.Bewegungstyp)
        End Select

        ' Checks are set last, after the values and units are in place. This runs without setting
        ' _changeIntern, so the check handlers may raise ValueChanged.
        SetAusgewählteDynamikOptionen(dynamikLast.DynamikAuswahl)

    End Sub

    ''' <summary>
    ''' Builds the field list for the current _lastFall, which SetCheckBoxAktivierung needs before
    ''' it can run.
    ''' </summary>
    Private Sub SetDefaults() Implements IContainerInformation.SetDefaults
        InitLasteingabeControls()
    End Sub

    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of Applikation) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik).ZugeordneteApplikationen
        Get
            ' The control is offered for every Applikation value.
            Return Tools.GetEnumValues(Of Applikation)()
        End Get
    End Property

    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of Lastfall) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik).ZugeordneteLastfälle
        Get
            Return {Lastfall.KonstDrehzahl, Lastfall.Dreieckbetrieb, Lastfall.Trapezbetrieb}
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik).BezeichnungSprachcode
        Get
            Return "Regelstrecke_Dynamik"
        End Get
    End Property

    ''' <summary>
    ''' Builds the print rows from the display values of the four fields, each with a language code,
    ''' a symbol, a number formatted by ZahlenformatManager and a unit. The list is built anew on
    ''' each read.
    ''' </summary>
    Public ReadOnly Property DruckObjekte As List(Of DruckElement) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik).DruckObjekte
        Get

            Dim elemente = New List(Of DruckElement)

            Dim tWertAnz = t_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim s2WertAnz = s2_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim n2WertAnz = n2_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim alpha2WertAnz = alpha_TechnischerWert.TechnischerWert.ToAnzeigeWert

            elemente.Add(New DruckElement("NORROVIO_Druck_Gesamtzeit", "t", ZahlenformatManager.Instance.GetZahlFormatiert(tWertAnz.Wert), tWertAnz.Einheit.Einheit))
            elemente.Add(New DruckElement("Maß_Strecke", "s<sub>2</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(s2WertAnz.Wert), s2WertAnz.Einheit.Einheit))
            elemente.Add(New DruckElement("Maß_Drehzahl", "n<sub>2</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(n2WertAnz.Wert), n2WertAnz.Einheit.Einheit))
            elemente.Add(New DruckElement("Maß_Beschleunigung", "α<sub>2</sub>", ZahlenformatManager.Instance.GetZahlFormatiert(alpha2WertAnz.Wert), alpha2WertAnz.Einheit.Einheit))

            Return elemente

        End Get
    End Property
    Public ReadOnly Property HeaderInfo As String Implements ILastControl(Of DriveControl.Regelstrecke.Last.Dynamik.Dynamik).HeaderInfo
    Public ReadOnly Property Lastfall As Lastfall Implements ILastFallInfo.Lastfall
        Get
            Return _lastFall
        End Get
    End Property

    Public Sub LastFallAktualisieren(neuerLastfall As Lastfall) Implements ILastFallInfo.LastFallAktualisieren

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The previous flag is saved and restored in Finally, so neither an exception nor an
        ' enclosing internal change leaves _changeIntern set to True or clears it early.
        Dim changeInternAlt = _changeIntern
        Try
            _changeIntern = True

            Me._lastFall = neuerLastfall

            ' The list is rebuilt first and enabling is applied second, so SetCheckBoxAktivierung
            ' iterates the list for the new case.
            Me.InitLasteingabeControls()
            Me.SetCheckBoxAktivierung()

            ' The acceleration field is not in the list for these cases, so it is unchecked,
            ' disabled and its calculated value zeroed here. Unchecking it raises no ValueChanged,
            ' because _changeIntern is True.
            If _lastFall = Lastfall.KonstDrehzahl OrElse _lastFall = Lastfall.KomplexeLast Then
                alpha_TechnischerWert.Checked = False
                alpha_TechnischerWert.ControlsEnabled = False
                alpha_TechnischerWert.KalkWert = 0
            End If

        Finally
            _changeIntern = changeInternAlt
        End Try

    End Sub

    ''' <summary>
    ''' Lazily yields messages for the current selection. A zero in a checked input yields that
    ''' input's message, Ungültig yields one message, and an unknown selection throws only when the
    ''' sequence is enumerated.
    ''' </summary>
    Public Iterator Function MeldungenErmitteln() As IEnumerable(Of DriveControl.Regelstrecke.Meldungen.Meldung) Implements IMeldungenProvider.MeldungenErmitteln

        Select Case Me.Dynamikauswahl

            Case Dynamikauswahl.t_s2
                If Not t.Wert.Equals(0) Then
                Else
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_ZeitGroesserNull")
                End If

                If Not s2.Wert.Equals(0) Then
                Else
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_WegGroesserNull")
                End If

            Case Dynamikauswahl.t_n2
                If Not t.Wert.Equals(0) Then
                Else
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_ZeitGroesserNull")
                End If

                If Not n2.Wert.Equals(0) Then
                Else
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_GeschwindigkeitGroesserNull")
                End If

            Case Dynamikauswahl.t_a2
                If Not t.Wert.Equals(0) Then
                Else
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_ZeitGroesserNull")
                End If

                If Not alpha2.Wert.Equals(0) Then
                Else
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_BeschleunigungGroesserNull")
                End If

            Case Dynamikauswahl.s2_n2
                If Not s2.Wert.Equals(0) Then
                Else
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_WegGroesserNull")
                End If

                If Not n2.Wert.Equals(0) Then
                Else
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_GeschwindigkeitGroesserNull")
                End If

            Case Dynamikauswahl.n2_a2

                ' This flag is set once a zero message has been yielded, so the direction message
                ' is suppressed.
                Dim die_richtigen_Mmeldungen_wurden_bereits_geliefert As Boolean = False

                If Not n2.Wert.Equals(0) Then
                Else
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_GeschwindigkeitGroesserNull")
                    die_richtigen_Mmeldungen_wurden_bereits_geliefert = True
                End If

                If Not alpha2.Wert.Equals(0) Then
                Else
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_BeschleunigungGroesserNull")
                    die_richtigen_Mmeldungen_wurden_bereits_geliefert = True
                End If

                ' The direction check runs only when both inputs are nonzero: the sum of the signs
                ' is 0 exactly when the signs differ. Example: n2 = 100 and alpha2 = -5 give 1 +
                ' -1 = 0, which is below 1, so the message is yielded; 100 and 5 give 2, so
                ' nothing is yielded.
                If Not die_richtigen_Mmeldungen_wurden_bereits_geliefert AndAlso
                    Math.Abs(Math.Sign(n2.Wert) + Math.Sign(alpha2.Wert)) < 1 Then
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_GeschwindigkeitBeschleunigungGleicheRichtung")
                End If

            Case Dynamikauswahl.s2_a2

                Dim die_richtigen_Mmeldungen_wurden_bereits_geliefert As Boolean = False

                If Not s2.Wert.Equals(0) Then
                Else
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_WegGroesserNull")
                    die_richtigen_Mmeldungen_wurden_bereits_geliefert = True
                End If

                If Not alpha2.Wert.Equals(0) Then
                Else
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_BeschleunigungGroesserNull")
                    die_richtigen_Mmeldungen_wurden_bereits_geliefert = True
                End If

                ' Applies the same sign check to travel and acceleration; for example, s2 = -3 and
                ' alpha2 = 2 give -1 + 1 = 0 and yield the message.
                If Not die_richtigen_Mmeldungen_wurden_bereits_geliefert AndAlso
                    Math.Abs(Math.Sign(s2.Wert) + Math.Sign(alpha2.Wert)) < 1 Then
                    Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_WegBeschleunigungGleicheRichtung")
                End If

            Case Dynamikauswahl.Ungültig
                Yield New DriveControl.Regelstrecke.Meldungen.Meldung("Dynamik_BerechnungNichtMoeglich")

            Case Else
                Throw New UnhandledEnumValueException(Me.Dynamikauswahl)

        End Select

    End Function

#End Region
End Class
End Namespace
