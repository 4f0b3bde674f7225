' A WinForms control for the operating-duration load entry: operating hours (tB) or a cycle count
' (NZ), a duty-cycle percentage and an application factor (KA). Two radio choices pick whether
' hours or cycles drive the input, and their change handlers keep exactly one active and set which
' input is editable. Edits to any of the four inputs are forwarded as one ValueChanged event,
' unless the `_changeIntern` flag marks the change as internal. Values flow out through
' FillDriveControlEntityInstance, GetLast and DruckObjekte, and flow in through SetLast,
' SetDefaults and the LetzteKalkulation setter, which also pushes calculation results back into
' the fields.
Imports NORROVIO.DriveControl
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Rechner
Imports Telerik.WinControls.UI
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.EventArgs
Imports PELNOVAN.Tools
Imports NORROVIO.UI.Drucken
Imports NORROVIO.UI.Manager
Imports NORROVIO.UI.Manager.Lastfall
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Serialization

Namespace UI.Last.Controls
''' <summary>
''' Steuerung zur Eingabe der Einsatzdauer durch Aktivierung des Technischen Wertes.
''' Oder durch die Eingabe der Anzahl der Zyklen, Einschaltdauer oder Anwendungsfaktors
''' vom Benutzer.
''' </summary>
<System.ComponentModel.DefaultEvent("ValueChanged")>
Public Class Einsatzdauer
    Inherits NORROVIO.UI.Common.NorrovioControl
    Implements ILastSteuerelement, IDruckSteuerelement, ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.AppLast.Betriebsdaten), ILastFallInfo

#Region "Fields"

    ''' <summary>
    ''' The three plain labels share this width; the hours field gets its own width of 25 in the
    ''' constructor.
    ''' </summary>
    Private Const LabelWidth As Integer = 26

#End Region

#Region "Events"

    ''' <summary>
    ''' Trigert den Event-Handler der aufgerufen werden soll, wenn sich der Wert ändert.
    ''' </summary>
    Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged

#End Region

#Region "Ctor"

    ''' <summary>
    ''' Initialisiert das Control - Als Wert wird ein Technischer Wert erwartet.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Capping the cycle box at Long.MaxValue keeps typed cycle counts within the Long range
        ' that FillDriveControlEntityInstance writes to AnzahlZyklen.
        NZTextBox.Maximum = Long.MaxValue

        ' The key-to-field mapping is built only on the first access of the Lazy's Value, by
        ' GetTechnischerWertKalkulationsErgebnisKeysMapping.
        TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

        'Sorgt für den notwendigen Abstand zwischen den NUpDowns
        EinschaltdauerSpinEditor.Margin = New Padding(3, 0, 3, 0)

        ' Inner margins are cleared so the spin editor's own parts add no spacing beyond the outer
        ' 3-pixel left/right margin.
        EinschaltdauerSpinEditor.SpinElement.Margin = Padding.Empty
        EinschaltdauerSpinEditor.SpinElement.TextBoxItem.Margin = Padding.Empty

        LayoutButton.Height = 0

        FormattableLabel1.LabelWidth = LabelWidth
        FormattableLabel2.LabelWidth = LabelWidth
        FormattableLabel3.LabelWidth = LabelWidth
        tB_TechnischerWert.LabelWidth = 25

    End Sub

#End Region

#Region "Properties"
    ''' <summary>
    ''' Betriebsstunden
    ''' </summary>
    Public ReadOnly Property tB As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return tB_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' Zugewiesener Kalkulationswert für den aktuellen Lastfall von "Einschaltdauer"
    ''' Wird nur bei Änderung konkret übernommen.
    ''' </summary>
    ''' <value>
    ''' The t b kalk wert.
    ''' </value>
    Public WriteOnly Property tBKalkWert As Double
        Set(ByVal value As Double)
            ' A result of exactly 0 is ignored, so a zero from a calculation never overwrites the
            ' hours already held in the field.
            If Not value.Equals(0) Then
                tB_TechnischerWert.KalkWert = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Zyklenzahl
    ''' </summary>
    Public ReadOnly Property NZ As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return New NORROVIO.DriveControl.Einheiten.TechnischerWert(NZTextBox.Wert)
        End Get
    End Property

    ''' <summary>
    ''' Die Anzahl der Zyklen (NuZ), der kalkulierte Wert für den aktuellen Lastfall.
    ''' Wird nur bei Änderung konkret übernommen.
    ''' </summary>
    ''' <value>
    ''' The nz kalk wert.
    ''' </value>
    Public WriteOnly Property NzKalkWert As Double
        Set(ByVal value As Double)
            ' As with tBKalkWert, a zero cycle count from a calculation leaves the box unchanged.
            If Not value.Equals(0) Then
                NZTextBox.Wert = value
            End If
        End Set
    End Property

    Public ReadOnly Property Einschaltdauer As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            ' The spin value is rounded to a whole percent, with halves rounded away from zero, so
            ' 42.5 becomes 43 and 42.4 becomes 42; GetLast, printing and
            ' FillDriveControlEntityInstance all see this rounded value.
            Return New NORROVIO.DriveControl.Einheiten.TechnischerWert(Convert.ToDouble(Math.Round(EinschaltdauerSpinEditor.Value, 0, MidpointRounding.AwayFromZero)))
        End Get
    End Property

    ''' <summary>
    ''' Anwendungsfaktor
    ''' </summary>
    Public ReadOnly Property Anwendungsfaktor As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return New NORROVIO.DriveControl.Einheiten.TechnischerWert(KATextBox.Wert)
        End Get
    End Property

    ''' <summary>
    ''' So kann man konkret erkennen, ob der Anwender die Steuerung zur Eingabe über einen festen Wert oder über einen Kalkulations-Wert nutzt.
    ''' </summary>
    ''' <value> </value>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.ReadOnly(True)>
    Public Property EingabeTyp As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps.BetriebsdauerEingabeTyp
        Get
            ' The hours choice is checked first. If neither radio is set, the getter throws, so
            ' GetLast and FillDriveControlEntityInstance fail until one choice is active.
            Select Case True
                Case tB_TechnischerWert.RadioButtonChecked
                    Return NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps.BetriebsdauerEingabeTyp.BetriebZeit

                Case NZRadioButton.IsChecked
                    Return NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps.BetriebsdauerEingabeTyp.AnzahlZyklen

                Case Else
                    Throw New InvalidOperationException("Unbekannter Eingabetyp für die Einsatzdauer gewählt!")

            End Select
        End Get
        Set(ByVal value As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps.BetriebsdauerEingabeTyp)
            ' Only the chosen radio is switched on here; the change handlers below clear the other
            ' radio and update which input is editable.
            Select Case value
                Case NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps.BetriebsdauerEingabeTyp.BetriebZeit
                    tB_TechnischerWert.RadioButtonChecked = True

                Case NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps.BetriebsdauerEingabeTyp.AnzahlZyklen
                    NZRadioButton.IsChecked = True

                Case Else
                    Throw New UnhandledEnumValueException(value)
            End Select
        End Set
    End Property

#End Region

#Region "Event Handler"

    ''' <summary>
    ''' Acting only on the On state keeps the two handlers from re-triggering each other when each
    ''' clears the other radio.
    ''' </summary>
    Private Sub NZRadioButton_ToggleStateChanged(sender As Object, e As StateChangedEventArgs) Handles NZRadioButton.ToggleStateChanged
        If e.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
            tB_TechnischerWert.RadioButtonChecked = False
            SetTbNzAktivierung()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the cycle handler: checking the hours choice unchecks the cycle radio and
    ''' refreshes enablement.
    ''' </summary>
    Private Sub TBTechnischerWert_CheckedChanged(sender As Object, e As CheckChangeEventArgs) Handles tB_TechnischerWert.CheckedChanged

        If e.Checked Then
            NZRadioButton.IsChecked = False

            SetTbNzAktivierung()
        End If
    End Sub

    ''' <summary>
    ''' While True, input changes are not forwarded as ValueChanged; the LetzteKalkulation setter
    ''' uses it around values it writes itself.
    ''' </summary>
    Private _changeIntern As Boolean

    ''' <summary>
    ''' A single handler serves all four inputs, so any user edit reaches listeners as one
    ''' ValueChanged with empty arguments.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As EventArgs) Handles tB_TechnischerWert.ValueChanged, EinschaltdauerSpinEditor.ValueChanged, NZTextBox.ValueChanged, KATextBox.ValueChanged
        If _changeIntern Then
            Return
        End If

        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub

    ''' <summary>Nur ganzzahlige Angabe in 10 Schritten möglich</summary>
    Private Function FilterItem(ByVal item As Telerik.WinControls.UI.RadListDataItem) As Boolean
        ' Accepts only multiples of ten: an item with value 30 passes, 35 does not.
        If CInt(item.Value) Mod 10 = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Anpassung der verschiedenen Steuerelemente nach einem neuen Radio-Check.
    ''' </summary>
    Private Sub SetTbNzAktivierung()
        ' The hours field becomes read-only and the cycle box is disabled when their radio is not
        ' selected; duty cycle and KA stay untouched.
        tB_TechnischerWert.ReadOnly = Not tB_TechnischerWert.RadioButtonChecked
        NZTextBox.Enabled = NZRadioButton.IsChecked

    End Sub

    ''' <summary>
    ''' Verknüpft die aus dem Kalkulationsergebnis relevanten Werte mit den TechnischenWerten, um diese entsprechend darstellen zu können.
    ''' </summary>
    ''' <returns></returns>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))

        Dim dict As New Dictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))

        ' The one application-group result "MittlereAxialkraft" is linked to the hours field, so
        ' only that field takes part in result highlighting.
        Dim mittlereAxialkraftKey = New NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey(NORROVIO.DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittlereAxialkraft")
        dict.Add(mittlereAxialkraftKey, {Me.tB_TechnischerWert})

        Return dict

    End Function

#End Region

#Region "Interface ILastSteuerelement, IDruckSteuerelement, ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.AppLast.Betriebsdaten)"

    Public Property Getriebe As NORROVIO.DriveControl.Entities.Getriebe Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.AppLast.Betriebsdaten).Getriebe
    Public Property Umgebungsbedingungen As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.AppLast.Betriebsdaten).Umgebungsbedingungen
    Public Property Motor As NORROVIO.DriveControl.Entities.Motor Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.AppLast.Betriebsdaten).Motor
    Public Property RegelstreckenGuid As Guid Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.AppLast.Betriebsdaten).RegelstreckenGuid
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of NORROVIO.DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.AppLast.Betriebsdaten).TechnischerWertKalkulationsErgebnisKeysMapping

    ''' <summary>
    ''' Identifies this control as the Einsatzdauer load type.
    ''' </summary>
    Public ReadOnly Property UnterstuetzerLastTyp As NORROVIO.Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return LastTyp.Einsatzdauer
        End Get
    End Property

    Private _letzteKalkulation As RegelstreckeKalkuliertEventArgs
    Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.AppLast.Betriebsdaten).LetzteKalkulation
        Get
            Return _letzteKalkulation
        End Get
        Set(ByVal Value As RegelstreckeKalkuliertEventArgs)
            ' The calculation result's hours and cycles are pushed into the fields through the
            ' write-only setters, so zeros there are skipped.
            _letzteKalkulation = Value

            tBKalkWert = _letzteKalkulation.LastBerechnungsErgebnis.BasicAppLast.tB

            NzKalkWert = _letzteKalkulation.LastBerechnungsErgebnis.BasicAppLast.Nz

            ' In the KomplexeLast case, the duty cycle comes from the calculation and the editor
            ' is locked. In every other case, it is unlocked for user entry again.
            If Me.GetNorrovioApps().BetriebsTyp = NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KomplexeLast Then
                Me.EinschaltdauerSpinEditor.Enabled = False

                ' If the result carries no duty-cycle value, the editor keeps its previous value
                ' but stays disabled.
                Dim einschaltdauerWert As Double? = Me._letzteKalkulation?.KalkulationsKern.Ergebnisse.Werte.Einschaltdauer?.Wert
                If einschaltdauerWert.HasValue Then
                    ' The raw result is treated as a Wirkungsgrad value and converted to the
                    ' percent unit before it is placed in the spin editor.
                    Dim kDouble As NORROVIO.DriveControl.Einheiten.TechnischerWert = NORROVIO.DriveControl.Extensions.DoubleExtensions.ToTechnischerWert(einschaltdauerWert.Value, Maß.Wirkungsgrad)

                    Dim nDouble As NORROVIO.DriveControl.Einheiten.TechnischerWert = Einheitensystem.Instance.Umrechnen(kDouble, Einheitensystem.Instance.WirkungsgradProzent, Maß.Wirkungsgrad)

                    ' The previous flag is saved and restored in Finally, so an exception or a
                    ' nested internal update cannot leave ValueChanged suppressed or wrongly
                    ' re-enabled.
                    Dim changeInternSav = _changeIntern
                    Try
                        _changeIntern = True
                        Me.EinschaltdauerSpinEditor.Value = nDouble.Wert
                    Finally
                        _changeIntern = changeInternSav
                    End Try
                End If
            Else
                Me.EinschaltdauerSpinEditor.Enabled = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fügt die Steuerungs-Werte in die angegebene Entity-Instanz ein.
    ''' </summary>
    ''' <param name="driveControlEntityInstance"></param>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As NORROVIO.DriveControl.Regelstrecke.Last.AppLast.Betriebsdaten) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.AppLast.Betriebsdaten).FillDriveControlEntityInstance

        driveControlEntityInstance.AnwendungsFaktorKa = Anwendungsfaktor.Wert

        ' Long.MaxValue converts to the Double 2^63, one above the Long range, so >= is needed to
        ' catch values that would not fit when assigned to AnzahlZyklen.
        If NZ.Wert >= Long.MaxValue Then
            driveControlEntityInstance.AnzahlZyklen = Long.MaxValue
        Else
            driveControlEntityInstance.AnzahlZyklen = NZ.Wert
        End If

        ' The calculation value of the hours field is written, not the text shown, so the entity
        ' gets the unit-independent number.
        driveControlEntityInstance.Betriebsdauer = tB.GetKalkWert

        driveControlEntityInstance.BetriebsDauerEingabeTyp = Me.EingabeTyp

        ' The rounded whole-percent duty cycle is used here.
        driveControlEntityInstance.Einschaltdauer = (Einschaltdauer.Wert)

    End Sub

    ''' <summary>
    ''' Setzt alle Eintragungen zurück. Wird die Steuerung im Lastentext wieder eingebunden, wird dann der Standardwert angezeigt.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        Me.SetDefaults()
    End Sub

    ''' <summary>
    ''' Legt die Standardwerte der Steuerung fest.
    ''' </summary>
    Private Sub SetDefaults() Implements NORROVIO.UI.Controls.IContainerInformation.SetDefaults
        ' The value is cleared first, then the default hours are set in the field's current unit
        ' and measure, so a user-chosen unit stays in place.
        tB_TechnischerWert.ResetValue()
        tB_TechnischerWert.TechnischerWert = New NORROVIO.DriveControl.Einheiten.TechnischerWert(NORROVIO.Lib.Standardwerte.Betriebsdauer, tB_TechnischerWert.Einheit, tB_TechnischerWert.MassID)
        NZTextBox.Wert = NORROVIO.Lib.Standardwerte.AnzahlZyklen
        ' Defaults do not change which radio is selected.
        EinschaltdauerSpinEditor.Value = NORROVIO.Lib.Standardwerte.Einschaltdauer

        KATextBox.Wert = NORROVIO.Lib.Standardwerte.KA
    End Sub

    ''' <summary>
    ''' Bereitet für die Speicherung relevante Daten des Controls auf
    ''' </summary>
    ''' <returns></returns>
    Public Function GetLast() As LastObjekt Implements ILastControl.GetLast
        ' The snapshot takes the rounded duty cycle, and EingabeTyp throws if no radio is checked.
        Return New LastObjekte.Einsatzdauer With {
            .EingabeTyp = Me.EingabeTyp,
            .Betriebsdauer = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(tB),
            .AnzahlZyklen = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.NZ),
            .Einschaltdauer = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Einschaltdauer),
            .Anwendungsfaktor = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.Anwendungsfaktor)
        }
    End Function

    Public Sub SetLast(lastEntity As LastObjekt, norrovioApps As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
        ' DirectCast throws an InvalidCastException if a different load object type is passed.
        Dim einsatzdauerObjekt = DirectCast(lastEntity, LastObjekte.Einsatzdauer)
        ' The input type is set before the values so that the radio handlers have already set
        ' read-only and enabled states when the numbers arrive.
        Me.EingabeTyp = einsatzdauerObjekt.EingabeTyp

        ' Stored hours are rebuilt with this field's own measure ID.
        tB_TechnischerWert.TechnischerWert = einsatzdauerObjekt.Betriebsdauer.ToDriveControl(tB_TechnischerWert.MassID)
        NZTextBox.Wert = einsatzdauerObjekt.AnzahlZyklen.Wert
        EinschaltdauerSpinEditor.Value = einsatzdauerObjekt.Einschaltdauer.Wert
        KATextBox.Wert = einsatzdauerObjekt.Anwendungsfaktor.Wert
    End Sub

    ''' <summary>
    ''' Diese Eigenschaft steuert die Sichtbarkeit des Controls bei verschiedenen Last-Fällen
    ''' </summary>
    ''' <value> </value>
    ''' <returns> </returns>
    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            ' Every Applikation enum value is returned, so the control is shown in all
            ' applications.
            Return Tools.GetEnumValues(Of NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation)()
        End Get
    End Property

    ''' <summary>
    ''' Diese Eigenschaft steuert die Sichtbarkeit des Controls bei verschiedenen Last-Fällen
    ''' </summary>
    ''' <value> </value>
    ''' <returns> </returns>
    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            ' Likewise every Lastfall value, so no load case hides the control.
            Return Tools.GetEnumValues(Of NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)()
        End Get
    End Property

    Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
        Get
            ' Language key for the print caption.
            Return "Regelstrecke_Einsatzdauer"
        End Get
    End Property

    Public ReadOnly Property DruckObjekte As List(Of NORROVIO.UI.Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim druckobjektlist As New List(Of DruckElement)

            ' Four print rows are produced in a fixed order: hours, cycles, duty cycle and KA.
            Dim tBDp = tB_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim nZDp As Double = NZ.Wert
            Dim einschaltDauerDP As Double = Me.Einschaltdauer.Wert
            Dim anwendungsFaktorDP As Double = Me.Anwendungsfaktor.Wert
            ' Betriebsstunden
            druckobjektlist.Add(New DruckElement("NORROVIO_Druck_Betriebsstunden", "t<sub>B</sub>",
                                                 ZahlenformatManager.Instance.GetZahlFormatiert(Einheitensystem.Instance.Umrechnen(tBDp, Einheitensystem.Instance.Stunden, Maß.Zeit).Wert), "h"))
            ' NZ
            druckobjektlist.Add(New DruckElement("norrovio_Zyklenanzahl", "N<sub>Z</sub>",
                                                 ZahlenformatManager.Instance.GetZahlFormatiert(nZDp), Nothing))
            ' Einschaltdauer
            druckobjektlist.Add(New DruckElement("NORROVIO_Druck_Einschaltdauer", "ED",
                                                 ZahlenformatManager.Instance.GetZahlFormatiert(einschaltDauerDP), "%"))
            ' Anwendungsfaktor
            druckobjektlist.Add(New DruckElement("NORROVIO_Druck_AnwendungsFaktor", "K<sub>A</sub>",
                                                 ZahlenformatManager.Instance.GetZahlFormatiert(anwendungsFaktorDP), Nothing))

            Return druckobjektlist
        End Get
    End Property

    Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            ' No header text is supplied for printing.
            Return Nothing
        End Get
    End Property

#End Region

#Region "KATextBox"

    Private Sub KAButton_Click(sender As Object, e As EventArgs) Handles KAButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' The calculator dialog is disposed by Using; KA is replaced only when the dialog closes
        ' with OK, and Cancel leaves the field and listeners untouched.
        Using neueZahlDlg As New NORROVIO.UI.Rechner.Anwendungsfaktor()
            Dim result = neueZahlDlg.ShowDialog(Me)

            If result = DialogResult.OK Then
                KATextBox.Wert = neueZahlDlg.Anwendungsfaktor
                ' ValueChanged is raised here in addition to whatever the text box's own change
                ' handler raises.
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

#End Region
#Region "Lastfall"

    ''' <summary>
    ''' Holds the load case last passed to LastFallAktualisieren; it is read only through the
    ''' private ILastFallInfo property.
    ''' </summary>
    Private _lastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall

    ''' <summary>
    ''' Lastfall, zu dem das Control zugeordnet ist.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.ReadOnly(True)>
    Private ReadOnly Property Lastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall Implements ILastFallInfo.Lastfall
        Get
            Return _lastfall
        End Get
    End Property

    ''' <summary>
    ''' Gibt neuen <see cref="NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall"/> des Controls.
    ''' </summary>
    ''' <param name="neuerLastfall"></param>
    Public Sub LastFallAktualisieren(ByVal neuerLastfall As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastFallInfo.LastFallAktualisieren
        ' Only the stored case changes; visibility and inputs are not updated here.
        Me._lastfall = neuerLastfall
    End Sub

#End Region

End Class
End Namespace
