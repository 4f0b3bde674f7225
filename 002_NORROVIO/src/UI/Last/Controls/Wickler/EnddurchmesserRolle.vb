' A Windows Forms control for the end-diameter settings of a winder load: an optional preset end
' diameter, a cycle count N, and two calculated diameters (after n and after n-1 cycles) chosen
' through two radio buttons. FillDriveControlEntityInstance writes the values into the drive
' entity, GetLast packs them for serialization, and DruckObjekte formats them for printing.
' SetLast and the LetzteKalkulation setter push values back into the child editors. The shared
' _changeIntern flag keeps ValueChanged quiet while the control updates its own children. DAuswahl
' and StopZyklusTyp are two views of the same radio-button state.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Entities
Imports System.ComponentModel
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen
Imports NORROVIO.Extensions
Imports PELNOVAN.Tools

Namespace UI.Last.Controls.Wickler
<DefaultEvent("ValueChanged")>
Partial Public Class EnddurchmesserRolle
    Inherits NORROVIO.UI.Common.NorrovioControl
    Implements NORROVIO.UI.Last.Controls.ILastSteuerelement
    Implements NORROVIO.UI.IDruckSteuerelement
    Implements NORROVIO.UI.Last.Controls.ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler)

    ''' <summary>
    ''' Applied to all four value editors in the constructor so their labels take the same width.
    ''' </summary>
    Private Const LabelWidth As Integer = 40

    ''' <summary>
    ''' Starts True so that events fired while InitializeComponent and the constructor set up the
    ''' children raise no ValueChanged. While it is True, every change handler in this class stays
    ''' silent. Setters that raise it save and restore the old value instead of forcing False, so
    ''' nested internal updates stay suppressed.
    ''' </summary>
    Private _changeIntern As Boolean = True

    ''' <summary>
    ''' Holds the last calculation passed to LetzteKalkulation and may be Nothing.
    ''' </summary>
    Private _letzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs

    Public Sub New()
        InitializeComponent()
        ' Collapses the layout button so it takes no height.
        LayoutButton.Height = 0

        ' The mapping is built only on the first read of Value. Its factory refers to
        ' DEnd_TechnischerWert, which already exists because InitializeComponent ran above.
        _TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

        DEnd_TechnischerWert.LabelWidth = EnddurchmesserRolle.LabelWidth
        N_TechnischerWertTextBox.LabelWidth = EnddurchmesserRolle.LabelWidth
        Dn1_TechnischerWert.LabelWidth = EnddurchmesserRolle.LabelWidth
        Dn_TechnischerWert.LabelWidth = EnddurchmesserRolle.LabelWidth

        ' From here on, user edits in the child editors raise ValueChanged.
        _changeIntern = False
    End Sub

    ''' <summary>
    ''' Set True when the user picks a radio button and False after a calculation result is loaded.
    ''' It is passed on to the entity unchanged in FillDriveControlEntityInstance.
    ''' </summary>
    Private _KeepCalcCycleCount As Boolean
    Public Property KeepCalcCycleCount As Boolean
        Get
            Return _KeepCalcCycleCount
        End Get
        Set(value As Boolean)
            _KeepCalcCycleCount = value
        End Set
    End Property

    Public ReadOnly Property DEnd As DriveControl.Einheiten.TechnischerWert
        Get
            Return DEnd_TechnischerWert.TechnischerWert
        End Get
    End Property

    Public ReadOnly Property DEndAktiv As Boolean
        Get
            Return DEnd_TechnischerWert.Checked
        End Get
    End Property

    ''' <summary>
    ''' The getter builds a fresh value from the text box number, with no unit and Maß.Undefiniert.
    ''' The setter copies only Wert, so any unit on the incoming value is dropped.
    ''' </summary>
    <Browsable(False), [ReadOnly](True)> Public Property N As DriveControl.Einheiten.TechnischerWert
        Get
            Return New DriveControl.Einheiten.TechnischerWert(N_TechnischerWertTextBox.Wert, Nothing, Einheiten.Maß.Undefiniert)
        End Get
        Set(value As DriveControl.Einheiten.TechnischerWert)
            N_TechnischerWertTextBox.Wert = value.Wert
        End Set
    End Property

    Public ReadOnly Property Dn As DriveControl.Einheiten.TechnischerWert
        Get
            Return Dn_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' Writes straight into the editor's KalkWert; the LetzteKalkulation setter uses it to show
    ''' calculated diameters.
    ''' </summary>
    WriteOnly Property DnDouble As Double
        Set(value As Double)
            Dn_TechnischerWert.KalkWert = value
        End Set
    End Property

    Public ReadOnly Property Dn1 As DriveControl.Einheiten.TechnischerWert
        Get
            Return Dn1_TechnischerWert.TechnischerWert
        End Get
    End Property

    WriteOnly Property Dn1Double As Double
        Set(value As Double)
            Dn1_TechnischerWert.KalkWert = value
        End Set
    End Property

    ''' <summary>
    ''' The getter tests Dn1 first, so if both buttons were checked it would report Dn1. If neither
    ''' is checked it throws. The setter checks at most one button: Dn1 for Dn1, Dn for Dn, and it
    ''' unchecks both for any other value.
    ''' </summary>
    <Browsable(False), [ReadOnly](True)> Public Property DAuswahl As DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl
        Get
            Dim value As DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl
            Select Case True
                Case Dn1_TechnischerWert.RadioButtonChecked : value = DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl.Dn1
                Case Dn_TechnischerWert.RadioButtonChecked : value = DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl.Dn
                Case Else : Throw New InvalidOperationException("Nicht unterstützte RadioButton-Auswahl beim Enddurchmesser!")
            End Select
            Return value
        End Get
        Set(value As DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl)
            Dn1_TechnischerWert.RadioButtonChecked = (value = DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl.Dn1)
            Dn_TechnischerWert.RadioButtonChecked = (value = DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl.Dn)
        End Set
    End Property

    ''' <summary>
    ''' Mirrors DAuswahl one to one: Dn1 maps to EnMinus1 and Dn maps to En. Reading it throws under
    ''' the same no-selection condition.
    ''' </summary>
    Public Property StopZyklusTyp As AppLast.StopZyklusTyp
        Get
            Dim value As AppLast.StopZyklusTyp
            Select Case True
                Case Dn1_TechnischerWert.RadioButtonChecked : value = AppLast.StopZyklusTyp.EnMinus1
                Case Dn_TechnischerWert.RadioButtonChecked : value = AppLast.StopZyklusTyp.En
                Case Else : Throw New InvalidOperationException("Nicht unterstützte RadioButton-Auswahl beim Enddurchmesser!")
            End Select
            Return value
        End Get
        Set(value As AppLast.StopZyklusTyp)
            ' Suppresses the ValueChanged that the DAuswahl radio changes would otherwise cause.
            ' Finally restores the flag even when an unhandled enum value throws.
            Dim changeInternBefore = _changeIntern
            Try
                _changeIntern = True
                Select Case value
                    Case AppLast.StopZyklusTyp.En : Me.DAuswahl = DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl.Dn
                    Case AppLast.StopZyklusTyp.EnMinus1 : Me.DAuswahl = DriveControl.Regelstrecke.Last.Einstellungen.WicklerEnddurchmesserAuswahl.Dn1
                    Case Else : Throw New UnhandledEnumValueException(value)
                End Select
            Finally
                _changeIntern = changeInternBefore
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Every value edit in any of the four editors is forwarded as one ValueChanged with this
    ''' control as sender.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As EventArgs) Handles DEnd_TechnischerWert.ValueChanged, N_TechnischerWertTextBox.ValueChanged, Dn1_TechnischerWert.ValueChanged, Dn_TechnischerWert.ValueChanged
        If Not _changeIntern Then
            RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' The preset diameter is editable only while its check box is on. Here the sender passed on is
    ''' the child editor, not Me. When _changeIntern is set, ReadOnly is not updated either.
    ''' </summary>
    Private Sub DEnd_TechnischerWert_CheckedChanged(sender As Object, e As NORROVIO.Lib.EventArgs.CheckChangeEventArgs) Handles DEnd_TechnischerWert.CheckedChanged
        If Not _changeIntern Then
            DEnd_TechnischerWert.ReadOnly = Not DEnd_TechnischerWert.Checked
            RaiseEvent ValueChanged(sender, LastControlValueChangedEventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' The two radio buttons live in separate child controls, so exclusivity is kept by hand. Only
    ''' a button becoming checked acts. It marks the cycle count to be kept, unchecks the peer
    ''' inside a BooleanTempValue scope over _changeIntern, and raises a single ValueChanged. The
    ''' peer's uncheck may re-enter this handler, but then that button is unchecked and nothing
    ''' happens. Example: clicking Dn clears Dn1, and one event is raised with sender
    ''' Dn_TechnischerWert.
    ''' </summary>
    Private Sub RadioButtons_CheckStateChanged(sender As Object, e As EventArgs) Handles Dn1_TechnischerWert.CheckedChanged, Dn_TechnischerWert.CheckedChanged
        Dim senderRadioButton = DirectCast(sender, TechnischerWertMitRadioButton)
        If Not _changeIntern Then
            If senderRadioButton.RadioButtonChecked Then
                KeepCalcCycleCount = True
                Using New BooleanTempValue(Me._changeIntern, Sub(value) Me._changeIntern = value, Nothing)
                    If senderRadioButton Is Dn_TechnischerWert Then
                        Dn1_TechnischerWert.RadioButtonChecked = False
                    Else
                        Dn_TechnischerWert.RadioButtonChecked = False
                    End If
                End Using
                RaiseEvent ValueChanged(sender, LastControlValueChangedEventArgs.Empty)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Links four Applikation result keys (maximum and mean output speed and torque) to the
    ''' preset-diameter editor. NameOf keeps each key text equal to the matching
    ''' AbtriebsrollelKennwerte property name.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        Dim result = New Dictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.LastProfiler.AbtriebsrollelKennwerte.MaxAbtriebsdrehzahl)), {DEnd_TechnischerWert})
        result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.LastProfiler.AbtriebsrollelKennwerte.MittlereAbtriebsdrehzahl)), {DEnd_TechnischerWert})
        result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.LastProfiler.AbtriebsrollelKennwerte.MaxAbtriebsdrehmoment)), {DEnd_TechnischerWert})
        result.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Applikation, NameOf(NORROVIO.Calc.LastProfiler.AbtriebsrollelKennwerte.MittleresAbtriebsdrehmoment7)), {DEnd_TechnischerWert})
        Return result
    End Function

    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

    Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).Getriebe

    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).Umgebungsbedingungen
    Public Property Motor As Entities.Motor Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).Motor
    Public Property RegelstreckenGuid As Guid Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).RegelstreckenGuid

    ''' <summary>
    ''' The setter always stores the value. It returns early when there is no calculation or
    ''' BasicAppLast is Nothing. Otherwise it copies the cycle count, stop type and both diameters
    ''' from the winder result, then picks the screen tip.
    ''' </summary>
    Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).LetzteKalkulation
        Get
            Return _letzteKalkulation
        End Get
        Set(Value As Manager.RegelstreckeKalkuliertEventArgs)
            _letzteKalkulation = Value
            Dim lastProfiler = CType(LetzteKalkulation?.LastBerechnungsErgebnis.BasicAppLast, NORROVIO.Load.LastProfiler.NORROVIOWickler)
            If lastProfiler Is Nothing Then Return
            ' Passes a count unit here, but the N setter keeps only the number.
            Me.N = New DriveControl.Einheiten.TechnischerWert(lastProfiler.AnzahlLastZyklen, Einheiten.Einheitensystem.GetStandardEinheit(Einheiten.Maß.Anzahl), Einheiten.Maß.Anzahl)
            StopZyklusTyp = lastProfiler.StopZyklusTyp
            DnDouble = lastProfiler.DEnd_n
            Dn1Double = lastProfiler.DEnd_n1
            ' Cleared after loading; only a later radio-button click by the user sets it again.
            KeepCalcCycleCount = False
            Dim entity = Me.GetDriveControlEntity()
            ' The tip image depends on both application and winding type. Applications other than
            ' the two winders leave the tip unchanged. An unknown WickelArt throws for either
            ' winder.
            Select Case Me.GetNorrovioApps.AppType
                Case Applikation.Zentrumswickler
                    Select Case entity.WickelArt
                        Case NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eBand : Me.ScreenTipExtender1.SetScreenTipImage(DEnd_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Band_Vorgabe_Enddurchmesser)
                        Case NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule : Me.ScreenTipExtender1.SetScreenTipImage(DEnd_TechnischerWert, My.Resources.Res_ScreenTips.Zentrumswickler_Spule_Vorgabe_Enddurchmesser)
                        Case Else : Throw New UnhandledEnumValueException(entity.WickelArt)
                    End Select

                Case Applikation.Kontaktwickler
                    Select Case entity.WickelArt
                        Case NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eBand : Me.ScreenTipExtender1.SetScreenTipImage(DEnd_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Vorgabe_Enddurchmesser)
                        Case NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule : Me.ScreenTipExtender1.SetScreenTipImage(DEnd_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Vorgabe_Enddurchmesser)
                        Case Else : Throw New UnhandledEnumValueException(entity.WickelArt)
                    End Select
            End Select
        End Set
    End Property

    Public ReadOnly Property UnterstuetzerLastTyp As LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return LastTyp.EnddurchmesserRolle
        End Get
    End Property

    Private _TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))

    ''' <summary>
    ''' Exposes the lazily built map. Consumers should read Value only after construction has
    ''' finished.
    ''' </summary>
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastSteuerelement.TechnischerWertKalkulationsErgebnisKeysMapping
        Get
            Return _TechnischerWertKalkulationsErgebnisKeysMapping
        End Get
    End Property

    ''' <summary>
    ''' Copies the current editor state into the entity. N.Wert goes through CType to Integer, so it
    ''' must fit the Integer range. Reading StopZyklusTyp throws if no radio button is selected.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).FillDriveControlEntityInstance
        With driveControlEntityInstance
            .DendAktiv = DEndAktiv
            .Dend = DEnd.GetKalkWert
            .Dend_n = Dn.GetKalkWert
            .Dend_n_1 = Dn1.GetKalkWert
            .AnzahlLastzyklen = CType(N.Wert, Integer)
            .KeepCalcCycleCount = KeepCalcCycleCount
            .StopZyklusTyp = StopZyklusTyp
        End With
    End Sub

    ''' <summary>
    ''' Leaves the preset unchecked, N at 1 and Dn selected. Dn1 is not unchecked here directly.
    ''' That relies on RadioButtons_CheckStateChanged, which acts only if the Dn change raises
    ''' CheckedChanged while _changeIntern is False.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        DEnd_TechnischerWert.Checked = False
        DEnd_TechnischerWert.ResetValue()
        N_TechnischerWertTextBox.Wert = 1
        Dn1_TechnischerWert.ResetValue()
        Dn_TechnischerWert.RadioButtonChecked = True
        Dn_TechnischerWert.ResetValue()
    End Sub

    ''' <summary>
    ''' Intentionally empty; this control has no defaults beyond Reset.
    ''' </summary>
    Public Sub SetDefaults() Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).SetDefaults
    End Sub

    ''' <summary>
    ''' Packs the current values into the V5 serialization object, keeping the preset together with
    ''' its checked state. It throws like DAuswahl if no radio button is selected.
    ''' </summary>
    Public Function GetLast() As LastObjekt Implements ILastControl.GetLast
        Return New LastObjekte.Wickler.EnddurchmesserRolle With {
            .VorgabeEnddurchmesser = New TechnischerWertMitCheckstate(Me.DEnd, Me.DEnd_TechnischerWert.Checked),
            .AnzahlNotwendigerZyklen = V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.N),
            .DurchmesserNachN1Zyklen = V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Dn1),
            .DurchmesserNachNZyklen = V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Dn),
            .DurchmesserAuswahl = Me.DAuswahl
        }
    End Function

    ''' <summary>
    ''' Restores only the preset diameter, its checked state and the radio selection; N, Dn and Dn1
    ''' come from LetzteKalkulation instead. The cast throws InvalidCastException for any other
    ''' LastObjekt type. Checked is set without suppression, so its handler can update ReadOnly and
    ''' raise ValueChanged, while the selection change is kept quiet.
    ''' </summary>
    Public Sub SetLast(lastEntity As LastObjekt, norrovioApps As NORROVIOApps) Implements ILastControl.SetLast
        Dim entity = CType(lastEntity, V5.Regelstrecke.LastObjekte.Wickler.EnddurchmesserRolle)
        Me.DEnd_TechnischerWert.TechnischerWert = entity.VorgabeEnddurchmesser.ToDriveControl(Me.DEnd_TechnischerWert.MassID)
        Me.DEnd_TechnischerWert.Checked = entity.VorgabeEnddurchmesser.Checked
        Dim changeInternBefore = _changeIntern
        Try
            _changeIntern = True
            Me.DAuswahl = entity.DurchmesserAuswahl
        Finally
            _changeIntern = changeInternBefore
        End Try
    End Sub

    ''' <summary>
    ''' The control is offered only for center winders and contact winders.
    ''' </summary>
    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).ZugeordneteApplikationen
        Get
            Return {Applikation.Zentrumswickler, Applikation.Kontaktwickler}
        End Get
    End Property

    ''' <summary>
    ''' Returns every Lastfall value, so no load case excludes this control.
    ''' </summary>
    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of Lastfall) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).ZugeordneteLastfälle
        Get
            Return GetEnumValues(Of Lastfall)()
        End Get
    End Property

    ''' <summary>
    ''' Builds one print row per value, each with a language key, a label with subscript markup, the
    ''' number formatted by ZahlenformatManager, and its display unit. The cycle count n has no
    ''' unit, so Nothing is passed. The values are taken from the editors at the moment of the call.
    ''' </summary>
    Public ReadOnly Property DruckObjekte As List(Of Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim Result As New List(Of Drucken.DruckElement)
            Dim letzterDend = Me.DEnd_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim letzterDnull = Me.Dn1_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim letzterDn = Me.Dn_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Result.Add(New Drucken.DruckElement("norrovio_lblWDendInput", "D<sub>End</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(letzterDend.Wert), letzterDend.Einheit.Einheit))
            Result.Add(New Drucken.DruckElement("norrovio_lblWnZyklen", "n", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(N.Wert), Nothing))
            Result.Add(New Drucken.DruckElement("norrovio_lblWDend_n_1", "D<sub>(n-1)</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(letzterDnull.Wert), letzterDnull.Einheit.Einheit))
            Result.Add(New Drucken.DruckElement("norrovio_lblWDend_n", "D<sub>(n)</sub>", NORROVIO.DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(letzterDn.Wert), letzterDn.Einheit.Einheit))
            Return Result
        End Get
    End Property

    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            ' Nothing means this control contributes no header text to the printout.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' Language key used for this control's title in the printout.
            Return "Regelstrecke_EnddurchmesserRolle"
        End Get
    End Property

End Class
End Namespace
