' Edits the two inputs of a slider-crank load, the mass m and the thrust force FS, each held in
' its own value child control. Edits in either child, and a mass taken over from the
' moment-of-inertia calculator dialog, are all passed on as the one ValueChanged event of this
' control. The calculator system is kept in _massenTraegheitGesamtsystem, which is shared by the
' dialog, GetLast and SetLast, so it is saved and restored along with m and FS in the V5 load
' object. FillDriveControlEntityInstance copies the calculation values into the drive entity, and
' DruckObjekte turns the displayed values into print rows.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Schubkurbel
Imports NORROVIO.DriveControl
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Controls
Imports NORROVIO.UI.Drucken

Namespace UI.Last.Controls.Schubkurbel
''' <summary>
''' Last-Control für die Schubkurbel-Last
''' </summary>
''' <remarks></remarks>
<ComponentModel.DefaultEvent("ValueChanged")>
Public Class Last
    Inherits NorrovioControl
    Implements ILastSteuerelement
    Implements IDruckSteuerelement
    Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel)

    ''' <summary>
    ''' Shared caption width, given to both value controls in the constructor.
    ''' </summary>
    Private Const LabelWidth As Integer = 25
    ''' <summary>
    ''' GesamtsystemData für den Massenträgheitsrechner
    ''' </summary>
    ''' <remarks></remarks>
    Private _massenTraegheitGesamtsystem As NORROVIO.Lib.Rechner.Mtr.Gesamtsystem

    ''' <summary>
    ''' Occurs when [value changed].
    ''' </summary>
	Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastSteuerelement.ValueChanged


	Public Sub New()
        InitializeComponent()

        ' Created after InitializeComponent, so the child controls the dictionary refers to
        ' already exist; the dictionary itself is only built when Value is first read.
        TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

        ' Both children get the same label width, so their captions take the same space.
        FS_TechnischerWert.LabelWidth = LabelWidth
        M_TechnischerWert.LabelWidth = LabelWidth
    End Sub

    ''' <summary>
    ''' Liefert die Masse der Last m.
    ''' </summary>
    ''' <remarks></remarks>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.Browsable(False)>
    Public ReadOnly Property M As DriveControl.Einheiten.TechnischerWert
        Get
            Return M_TechnischerWert.TechnischerWert
        End Get
    End Property

    ''' <summary>
    ''' Liefert die Schubkraft FS.
    ''' </summary>
    ''' <remarks></remarks>
    <ComponentModel.ReadOnly(True)>
    <ComponentModel.Browsable(False)>
    Public ReadOnly Property FS As DriveControl.Einheiten.TechnischerWert
        Get
            Return FS_TechnischerWert.TechnischerWert
        End Get
    End Property

    Private Sub BerechneMButton_Click(sender As Object, e As EventArgs) Handles BerechneMButton.Click
        'Massenträgheitsrechner anzeigen
        Cursor.Current = Cursors.WaitCursor
        ' The dialog gets the stored system, which is Nothing until a calculator result or SetLast
        ' has filled it; Using disposes the form once the dialog has closed.
        Using successForm As New Rechner.MassentraegheitsRechner(False, True)
            'Daten übergeben
            successForm.GesamtSystem = _massenTraegheitGesamtsystem
            ' Only an OK result takes over the edited system. On cancel, the stored system and m
            ' stay as they were.
            If successForm.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                _massenTraegheitGesamtsystem = successForm.GesamtSystem
                ' The calculator's mass becomes the calculation value of m; FS is not touched by
                ' the calculator.
                M_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Masse
                ' Listeners get empty event args and must read M and FS themselves.
                RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
            End If
        End Using
    End Sub


    ''' <summary>
    ''' One handler serves both children. The child's event args are dropped, so a change to m and a
    ''' change to FS look the same to listeners.
    ''' </summary>
    Private Sub TechnischeWerte_ValueChanged(sender As Object, e As NORROVIO.Lib.EventArgs.TechnischerWertValueChangedEventArgs) Handles M_TechnischerWert.ValueChanged, FS_TechnischerWert.ValueChanged
        RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
    End Sub


    ''' <summary>
    ''' Mapping der Kalkulationsergebnisse auf die Steuerelemente.
    ''' </summary>
    Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))) Implements ILastSteuerelement.TechnischerWertKalkulationsErgebnisKeysMapping
    ''' <summary>
    ''' Liefert das Mapping wie die Steuerelemente bei einer Kalkulation zu aktualisieren sind.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover))
        ' All four results (maximum and mean output torque, maximum and mean radial force, all in
        ' the Applikation group) map to both m and FS, so any one of them highlights both controls
        ' together.
        Return New Dictionary(Of DriveControl.Entities.KalkulationsErgebnisKey, IEnumerable(Of IHighlightErgebnisHover)) From {
        {New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxAbtriebsdrehmoment"), {M_TechnischerWert, FS_TechnischerWert}},
        {New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittleresAbtriebsdrehmoment7"), {M_TechnischerWert, FS_TechnischerWert}},
        {New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MaxRadialkraft"), {M_TechnischerWert, FS_TechnischerWert}},
        {New DriveControl.Entities.KalkulationsErgebnisKey(DriveControl.Entities.KalkulationsErgebnisItemGruppe.Applikation, "MittlereRadialkraft"), {M_TechnischerWert, FS_TechnischerWert}}}
    End Function

#Region "Partial Implementations"

	Public Property Getriebe As DriveControl.Entities.Getriebe Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).Getriebe
	Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).Umgebungsbedingungen
	Public Property Motor As DriveControl.Entities.Motor Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).Motor
	Public Property RegelstreckenGuid As Guid Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).RegelstreckenGuid
	Public Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).LetzteKalkulation
	Public ReadOnly Property UnterstuetzerLastTyp As Serialization.LastTyp Implements ILastControl.UnterstuetzerLastTyp
		Get
			' This control always reports the fixed type LastTyp.Last.
			Return Serialization.LastTyp.Last
		End Get
	End Property

	''' <summary>
	''' Each entity field gets the calculation value (GetKalkWert) of its control. No other entity
	''' field is written here.
	''' </summary>
	Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel) Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).FillDriveControlEntityInstance
		driveControlEntityInstance.m = Me.M.GetKalkWert
		driveControlEntityInstance.Fs = Me.FS.GetKalkWert
	End Sub

	''' <summary>
	''' Only the two values are reset; the stored calculator system stays and is still written by
	''' GetLast.
	''' </summary>
	Public Sub Reset() Implements ILastControl.Reset
		Me.M_TechnischerWert.ResetValue()
		Me.FS_TechnischerWert.ResetValue()
	End Sub

	Public Sub SetDefaults() Implements ILastControl(Of DriveControl.Regelstrecke.Last.Schubkurbel.Schubkurbel).SetDefaults

	End Sub

#End Region


#Region "Implementation of ILastSteuerelement"

	Public Function GetLast() As Serialization.V5.Regelstrecke.LastObjekt Implements ILastControl.GetLast
		Dim result As New Serialization.V5.Regelstrecke.LastObjekte.Schubkurbel.Last
		' m and FS are turned into their serialized form straight from the child controls' current
		' values.
		result.MasseLast = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.M)
		result.Schubkraft = Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(Me.FS)
		' With no calculator system stored, the null-conditional passes Nothing to
		' AusEntitaetEinlesen instead of throwing.
		result.MassentraegheitGesamtsystem = Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(Me._massenTraegheitGesamtsystem?.Entity)
		Return result
	End Function

	Public Sub SetLast(lastEntity As Serialization.V5.Regelstrecke.LastObjekt, norrovioApps As DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps) Implements ILastControl.SetLast
		' DirectCast throws an InvalidCastException for any other load object type, so callers
		' must pass a Schubkurbel load. norrovioApps is not used here.
		Dim lastObjekt = DirectCast(lastEntity, Serialization.V5.Regelstrecke.LastObjekte.Schubkurbel.Last)
		' Each stored value is converted with the MassID of the control that will show it.
		Me.M_TechnischerWert.TechnischerWert = lastObjekt.MasseLast.ToDriveControl(Me.M_TechnischerWert.MassID)
		Me.FS_TechnischerWert.TechnischerWert = lastObjekt.Schubkraft.ToDriveControl(Me.FS_TechnischerWert.MassID)

		' A new Gesamtsystem is built even when the saved system is missing; in that case it is
		' constructed from Nothing, so after SetLast the field always holds an object.
		Me._massenTraegheitGesamtsystem = New NORROVIO.Lib.Rechner.Mtr.Gesamtsystem(lastObjekt.MassentraegheitGesamtsystem?.InEntitaetLaden())
	End Sub

	Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
		Get
			' Offered only for the Schubkurbel application.
			Return {DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Schubkurbel}
		End Get
	End Property

	Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of DriveControl.Regelstrecke.Last.Einstellungen.Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
		Get
			' Valid for three load cases: constant speed, triangular and trapezoidal operation.
			Return {DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.KonstDrehzahl, DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Dreieckbetrieb, DriveControl.Regelstrecke.Last.Einstellungen.Lastfall.Trapezbetrieb}
		End Get
	End Property

#End Region

#Region "Implementation of IDruckSteuerelement"

	Public ReadOnly Property DruckObjekte As List(Of DruckElement) Implements IDruckSteuerelement.DruckObjekte
		Get
			Dim result As New List(Of DruckElement)
			' Print rows use the display values (ToAnzeigeWert), so numbers and units match what
			' the user sees rather than the calculation units.
			Dim M_An = Me.M_TechnischerWert.TechnischerWert.ToAnzeigeWert
			Dim FS_An = Me.FS_TechnischerWert.TechnischerWert.ToAnzeigeWert
			' Arguments are a text key, the symbol (with HTML subscript for F<sub>S</sub>), the
			' number formatted by the shared ZahlenformatManager, and the unit text.
			result.Add(New DruckElement("norrovio_TTLastmasse", "m", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(M_An.Wert), M_An.Einheit.Einheit))
			result.Add(New DruckElement("norrovio_SK_Fs", "F<sub>S</sub>", DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(FS_An.Wert), FS_An.Einheit.Einheit))
			Return result
		End Get
	End Property

	Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
		Get
			' No extra header line is printed for this control.
			Return Nothing
		End Get
	End Property

	Public ReadOnly Property BezeichnungSprachcode As String Implements IDruckSteuerelement.BezeichnungSprachcode
		Get
			' Text code for the print heading of this section.
			Return "Regelstrecke_Last"
		End Get
	End Property

#End Region

End Class
End Namespace
