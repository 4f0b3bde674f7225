' A WinForms control that edits a winder's drive roll as three technical-value fields: diameter
' DA, mass moment of inertia JA and mass MA. Values come in by typing, from the mass-inertia
' calculator dialog, or through SetLast from a serialized load object. They go out through
' FillDriveControlEntityInstance into a winder entity and through GetLast into a V5 load object.
' Field edits and accepted calculator runs both raise ValueChanged. The calculator's whole-system
' state is kept in a field so that GetLast and SetLast carry it and the dialog reopens with it.
Option Strict On
Imports System.ComponentModel
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Rechner
Imports NORROVIO.Serialization
Imports NORROVIO.UI.Controls
Imports NORROVIO.DriveControl.Regelstrecke.Last.Wickler
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.DriveControl.Entities

Namespace UI.Last.Controls.Wickler
<DefaultEvent("ValueChanged")>
Public Class Antriebswalze
	Implements ILastSteuerelement
    Implements IDruckSteuerelement
    Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler)

	''' <summary>
	''' One label width shared by all three fields, applied in the constructor so their captions
	''' line up.
	''' </summary>
	Private Const LabelWidth As Integer = 25

    ''' <summary>
    ''' Calculator state for the whole rotating system. It stays Nothing until the dialog is
    ''' accepted or SetLast runs. It is handed back to the dialog so earlier inputs reappear, and
    ''' GetLast serializes it.
    ''' </summary>
    Private _massenTraegheitGesamtsystem As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem
    ''' <summary>
    ''' Backing field for LetzteKalkulation, whose setter also switches screen-tip images.
    ''' </summary>
    Private _letzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs

	Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
		InitializeComponent()

		' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
		TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)
		' The lazy mapping above is built only on first access, by which point InitializeComponent
		' has created the fields it references.
		MA_TechnischerWert.LabelWidth = LabelWidth
		DA_TechnischerWert.LabelWidth = LabelWidth
		JA_TechnischerWert.LabelWidth = LabelWidth
    End Sub

	''' <summary>
	''' Returns the field's current value object. FillDriveControlEntityInstance reads its
	''' calculation value through GetKalkWert.
	''' </summary>
	<Browsable(False), [ReadOnly](True)> Public ReadOnly Property DA As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return DA_TechnischerWert.TechnischerWert
        End Get
    End Property

	<Browsable(False), [ReadOnly](True)> Public ReadOnly Property JA As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return JA_TechnischerWert.TechnischerWert
        End Get
    End Property

	<Browsable(False), [ReadOnly](True)> Public ReadOnly Property MA As NORROVIO.DriveControl.Einheiten.TechnischerWert
        Get
            Return MA_TechnischerWert.TechnischerWert
        End Get
    End Property

	''' <summary>
	''' Both calculator buttons share this handler. The dialog is seeded with the stored system. On
	''' OK, its inertia goes into JA and its mass into MA. On Cancel, fields and stored state stay
	''' unchanged.
	''' </summary>
	Private Sub BerechneMtrButton_Click(sender As Object, e As EventArgs) Handles BerechneMAButton.Click, BerechneJAButton.Click
		Cursor.Current = Cursors.WaitCursor

        ' Using disposes the dialog when the handler ends, including after Cancel.
        Using Rechner As New MassentraegheitsRechner(False, True)
            Rechner.GesamtSystem = _massenTraegheitGesamtsystem

            If Rechner.ShowDialog(Me) = DialogResult.OK Then
                ' The wait cursor is set again after the modal dialog closes, before the results
                ' are copied.
                Cursor.Current = Cursors.WaitCursor

                ' The accepted system replaces the stored one, so the next dialog opens with these
                ' inputs and GetLast serializes them.
                _massenTraegheitGesamtsystem = Rechner.GesamtSystem

                JA_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Traegheit
                MA_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Masse

                ' ValueChanged is raised explicitly after both fields are filled from the dialog.
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub

	''' <summary>
	''' Edits in any of the three fields are forwarded as one control-level ValueChanged with empty
	''' arguments, so listeners need not know which field changed.
	''' </summary>
	Private Sub TechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) Handles JA_TechnischerWert.ValueChanged, MA_TechnischerWert.ValueChanged, DA_TechnischerWert.ValueChanged
		RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
	End Sub

	Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).ValueChanged

    Public Property Getriebe As NORROVIO.DriveControl.Entities.Getriebe Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).Getriebe
    Public Property Umgebungsbedingungen As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).Umgebungsbedingungen
    Public Property Motor As NORROVIO.DriveControl.Entities.Motor Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).Motor
    Public Property RegelstreckenGuid As System.Guid Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).RegelstreckenGuid

	''' <summary>
	''' The setter stores the value first and only then may throw, so the new calculation is kept
	''' even if the winding type is unknown.
	''' </summary>
	Public Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).LetzteKalkulation
        Get
            Return _letzteKalkulation
        End Get
        Set(value As Manager.RegelstreckeKalkuliertEventArgs)
            _letzteKalkulation = value
            ' Not applies to the whole Is test here, and the null-conditional also covers a
            ' Nothing argument. Tips change only when a calculation with a control path is
            ' present.
            If Not _letzteKalkulation?.Regelstrecke Is Nothing Then
                ' Screen tips are switched only for the contact-winder application. For other
                ' application types the current images stay.
                Select Case Me.GetNorrovioApps().AppType
                    Case DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Kontaktwickler
                        Select Case Me.GetDriveControlEntity.WickelArt
                            ' Band and spool winding each get their own three images for diameter,
                            ' inertia and mass. Any other winding type throws.
                            Case NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eBand
                                ScreenTipExtender1.SetScreenTipImage(DA_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Durchmesser_Antriebswalze)
                                ScreenTipExtender1.SetScreenTipImage(JA_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Massentraegheit_Antriebswalze)
                                ScreenTipExtender1.SetScreenTipImage(MA_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Band_Masse_Antriebswalze)
                            Case NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWickelArt.eSpule
                                ScreenTipExtender1.SetScreenTipImage(DA_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Durchmesser_Antriebswalze)
                                ScreenTipExtender1.SetScreenTipImage(JA_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Massentraegheit_Antriebswalze)
                                ScreenTipExtender1.SetScreenTipImage(MA_TechnischerWert, My.Resources.Res_ScreenTips.Kontaktwickler_Spule_Masse_Antriebswalze)
                            Case Else
                                Throw New PELNOVAN.Tools.UnhandledEnumValueException(Me.GetDriveControlEntity.WickelArt)
                        End Select
                End Select
            End If
        End Set
    End Property

    ''' <summary>
    ''' Maps calculation-result keys to the fields that should be highlighted when that result is
    ''' hovered.
    ''' </summary>
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).TechnischerWertKalkulationsErgebnisKeysMapping

    ''' <summary>
    ''' Each key pairs the Applikation group with a result name, and the name must match the
    ''' result's name exactly. Torque results highlight both diameter and inertia. Force results
    ''' highlight mass, and speed results highlight diameter. Dictionary.Add throws if two keys are
    ''' equal.
    ''' </summary>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        Dim mapping As New Dictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        mapping.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehzahl"), {DA_TechnischerWert})
        mapping.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittlereAbtriebsdrehzahl"), {DA_TechnischerWert})
        mapping.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"), {DA_TechnischerWert, JA_TechnischerWert})
        mapping.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"), {DA_TechnischerWert, JA_TechnischerWert})
        mapping.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxRadialkraft"), {MA_TechnischerWert})
        mapping.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittlereRadialkraft"), {MA_TechnischerWert})
        mapping.Add(New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxAxialkraft"), {MA_TechnischerWert})
        Return mapping
    End Function

    Public ReadOnly Property UnterstuetzerLastTyp As LastTyp Implements ILastControl.UnterstuetzerLastTyp
        Get
            Return LastTyp.Antriebswalze
        End Get
    End Property

    ''' <summary>
    ''' Copies the calculation values of all three fields into the winder entity. It also marks the
    ''' entity as a contact winder, since this panel is assigned only to that application.
    ''' </summary>
    Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler) Implements ILastControl(Of NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler).FillDriveControlEntityInstance
        With driveControlEntityInstance
            ' Only the surface winder has this panel (ZugeordneteApplikationen).
            .WicklerBau = NORROVIO.DriveControl.Regelstrecke.Last.Wickler.Wickler.eWicklerBauType.eKontaktwickler
            ' GetKalkWert reads the calculation value of the field, not the displayed value.
            .Da = DA.GetKalkWert
            .Ja = JA.GetKalkWert
            .mA = MA.GetKalkWert
        End With
    End Sub

	''' <summary>
	''' Only the diameter has a standard value. Inertia and mass stay at their reset state.
	''' </summary>
	Private Sub SetDefaults() Implements IContainerInformation.SetDefaults
		DA_TechnischerWert.KalkWert = NORROVIO.Lib.Standardwerte.DurchmesserAntriebswalze
    End Sub

    ''' <summary>
    ''' The fields are reset before SetDefaults runs. In the other order the reset would wipe the
    ''' default diameter.
    ''' </summary>
    Public Sub Reset() Implements ILastControl.Reset
        DA_TechnischerWert.ResetValue()
        JA_TechnischerWert.ResetValue()
        MA_TechnischerWert.ResetValue()

        SetDefaults()
    End Sub

	''' <summary>
	''' Builds the V5 drive-roll object from the three fields and converts it to the general load
	''' type.
	''' </summary>
	Public Function GetLast() As LastObjekt Implements ILastControl.GetLast
        With New LastObjekte.Wickler.Antriebswalze
			.Durchmesser = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(DA)
			.Massenträgheit = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(JA)
			.Masse = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(MA)
            ' With no calculator state, the null-conditional passes Nothing to AusEntitaetEinlesen
            ' instead of failing.
            .MassentraegheitGesamtsystem = V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystem?.Entity)
			Return .ConvertTo(Of LastObjekt)
		End With
	End Function

	''' <summary>
	''' The inverse of GetLast. Each value is converted using the unit ID of the field that receives
	''' it.
	''' </summary>
	Public Sub SetLast(lastEntity As LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
        Dim typedEntity = lastEntity.ConvertTo(Of LastObjekte.Wickler.Antriebswalze)
		DA_TechnischerWert.TechnischerWert = typedEntity.Durchmesser.ToDriveControl(DA_TechnischerWert.MassID)
		JA_TechnischerWert.TechnischerWert = typedEntity.Massenträgheit.ToDriveControl(JA_TechnischerWert.MassID)
        MA_TechnischerWert.TechnischerWert = typedEntity.Masse.ToDriveControl(MA_TechnischerWert.MassID)

        ' A new system object is always created. When the serialized object carries no calculator
        ' state, Nothing is passed to its constructor.
        _massenTraegheitGesamtsystem = New NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(typedEntity.MassentraegheitGesamtsystem?.InEntitaetLaden)
    End Sub

    ''' <summary>
    ''' Shown only for the contact-winder application.
    ''' </summary>
    Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
        Get
            Return {DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Kontaktwickler}
        End Get
    End Property

    ''' <summary>
    ''' Offered for every load case defined in the Lastfall enum.
    ''' </summary>
    Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
        Get
            Return Tools.GetEnumValues(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall)
        End Get
    End Property

	''' <summary>
	''' Print elements are built fresh on each read from the displayed values and units. Each number
	''' is formatted by the shared number-format manager. Each entry has an id, a caption with
	''' subscript markup, a formatted value and a unit.
	''' </summary>
	Public ReadOnly Property DruckObjekte As List(Of Drucken.DruckElement) Implements IDruckSteuerelement.DruckObjekte
        Get
            Dim _druckElemente = New List(Of Drucken.DruckElement)

            Dim DATW = DA_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim JATW = JA_TechnischerWert.TechnischerWert.ToAnzeigeWert
            Dim MATW = MA_TechnischerWert.TechnischerWert.ToAnzeigeWert
            _druckElemente.Add(New Drucken.DruckElement("norrovio_lblWDa", "D<sub>A</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(DATW.Wert), DATW.Einheit.Einheit))
            _druckElemente.Add(New Drucken.DruckElement("norrovio_lblWJa", "J<sub>A</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(JATW.Wert), JATW.Einheit.Einheit))
            _druckElemente.Add(New Drucken.DruckElement("norrovio_lblWMa", "m<sub>A</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(MATW.Wert), MATW.Einheit.Einheit))

            Return _druckElemente
        End Get
	End Property

	''' <summary>
	''' This control contributes no print header text.
	''' </summary>
	Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
        Get
            Return Nothing
        End Get
	End Property

#Region "IContainerInfo"
    ''' <summary>
    ''' Language code used to look up the control's caption.
    ''' </summary>
    Public ReadOnly Property BezeichnungSprachcode As String Implements IContainerInformation.BezeichnungSprachcode
        Get
            Return "Regelstrecke_Antriebswalze"
        End Get
    End Property
#End Region
End Class
End Namespace
