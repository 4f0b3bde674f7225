' A WinForms control for entering the application data of a rack-and-pinion load in eight value
' fields. Four of those fields can also be filled from calculator dialogs. Any edit or confirmed
' dialog raises ValueChanged. The values go into a drive-control entity through
' FillDriveControlEntityInstance, into a V5 Applikation object through GetLast, and into print
' elements through DruckObjekte; SetLast loads them back. The last calculation, set through
' LetzteKalkulation, decides which fields are locked and which screen tip A shows. The inertia
' Gesamtsystem is shared by the JR dialog, GetLast and SetLast, so a saved and reloaded load
' reopens that dialog with its earlier input.
Imports Nova.LogHelper
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen
Imports NORROVIO.Extensions
Imports NORROVIO.Lib
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.RitzelZahnstange
Imports NORROVIO.Serialization.V5.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.UI.Drucken
Imports NORROVIO.UI.Manager
Imports NORROVIO.UI.Rechner

Namespace UI.Last.Controls.RitzelZahnstange
	''' <summary>
	''' Makes ValueChanged the event the WinForms designer wires up by default for this control.
	''' </summary>
	<System.ComponentModel.DefaultEvent("ValueChanged")>
	Public Class Applikationsdaten
		Inherits NORROVIO.UI.Common.NorrovioControl
		Implements ILastSteuerelement
		Implements IDruckSteuerelement
		Implements ILastControl(Of DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange)
		Implements IKraftangriffspunktSupport

		''' <summary>
		''' Applied to all eight value fields in the constructor so that their label columns line
		''' up.
		''' </summary>
		Private Const LabelWidth As Integer = 25
		''' <summary>
		''' Holds the Beta value confirmed in the last TeilkreisRechner dialog and stays Nothing
		''' until that dialog is confirmed once; SetLast and Reset leave it unchanged.
		''' </summary>
		Private _fuerTeilkreisBerechnungBenutzterWinkel As Double? = Nothing
		''' <summary>
		''' Nothing until the JR dialog is confirmed or SetLast runs; it is handed back into the
		''' dialog each time so earlier input reappears there.
		''' </summary>
		Private _massenTraegheitGesamtsystem As Gesamtsystem
		''' <summary>
		''' Backing store for LetzteKalkulation, which the A dialog reads for its gearbox.
		''' </summary>
		Private _letzteKalkulation As RegelstreckeKalkuliertEventArgs
		''' <summary>
		''' Raised after each confirmed calculator dialog and after every change in any of the eight
		''' value fields.
		''' </summary>
		Public Event ValueChanged As EventHandler(Of LastControlValueChangedEventArgs) Implements ILastControl(Of DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).ValueChanged

		Public Sub New()
			Call MyBase.New()

			InitializeComponent()

			' The mapping function reads field controls created by InitializeComponent, so the
			' Lazy is created after that call and builds the dictionary only on first access to
			' Value.
			_TechnischerWertKalkulationsErgebnisKeysMapping = New Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover)))(AddressOf GetTechnischerWertKalkulationsErgebnisKeysMapping)

			Eta_TechnischerWert.LabelWidth = LabelWidth
			A_TechnischerWert.LabelWidth = LabelWidth
			D_TechnischerWert.LabelWidth = LabelWidth
			JR_TechnischerWert.LabelWidth = LabelWidth
			Beta_TechnischerWert.LabelWidth = LabelWidth
			Alpha_TechnischerWert.LabelWidth = LabelWidth
			Mi_TechnischerWertTextBox.LabelWidth = LabelWidth
			Linearsteifigkeit_TechnischerWert.LabelWidth = LabelWidth

		End Sub

		''' <summary>
		''' Like the properties below, this passes the current value of its field control straight
		''' through and is hidden from the designer's property grid.
		''' </summary>
		<System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
		Public ReadOnly Property D As NORROVIO.DriveControl.Einheiten.TechnischerWert
			Get
				Return D_TechnischerWert.TechnischerWert
			End Get
		End Property

		<System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
		Public ReadOnly Property JR As NORROVIO.DriveControl.Einheiten.TechnischerWert
			Get
				Return JR_TechnischerWert.TechnischerWert
			End Get
		End Property

		<System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
		Public ReadOnly Property Beta As NORROVIO.DriveControl.Einheiten.TechnischerWert
			Get
				Return Beta_TechnischerWert.TechnischerWert
			End Get
		End Property

		<System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
		Public ReadOnly Property Alpha As NORROVIO.DriveControl.Einheiten.TechnischerWert
			Get
				Return Alpha_TechnischerWert.TechnischerWert
			End Get
		End Property

		<System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
		Public ReadOnly Property Mi() As NORROVIO.DriveControl.Einheiten.TechnischerWert
			Get
				' Built anew on every read from the text box's plain number, with no unit and the
				' dimensionless measure, so that callers get the same type as for the other
				' fields.
				Return New NORROVIO.DriveControl.Einheiten.TechnischerWert(Mi_TechnischerWertTextBox.Wert, Nothing, Einheiten.Maß.Dimensionslos)
			End Get
		End Property

		<System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
		Public ReadOnly Property Eta As NORROVIO.DriveControl.Einheiten.TechnischerWert
			Get
				Return Eta_TechnischerWert.TechnischerWert
			End Get
		End Property

		<System.ComponentModel.Browsable(False), System.ComponentModel.ReadOnly(True)>
		Public ReadOnly Property Linearsteifigkeit As NORROVIO.DriveControl.Einheiten.TechnischerWert
			Get
				Return Linearsteifigkeit_TechnischerWert.TechnischerWert
			End Get
		End Property

		''' <summary>
		''' Opens the KraftangriffspunktRechner with the gearbox of the last calculation; the ?.
		''' chain passes Nothing when no calculation or no Regelstrecke is set yet.
		''' </summary>
		Private Sub BerechneAButton_Click(sender As System.Object, e As System.EventArgs) Handles BerechneAButton.Click
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			Using r = New KraftangriffspunktRechner(LetzteKalkulation?.Regelstrecke?.Getriebe)
				If r.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
					' The wait cursor is set again after the modal dialog, because Cursor.Current
					' does not survive the dialog's message loop.
					System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
					A_TechnischerWert.KalkWert = r.KraftAngriffsPunkt

					RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
				End If
			End Using
		End Sub

		''' <summary>
		''' Hands D's unit and Beta's value and unit to the TeilkreisRechner. On OK, both D and Beta
		''' are taken back, so the dialog can change the angle as well as the diameter; on cancel,
		''' nothing changes.
		''' </summary>
		Private Sub BerechneDButton_Click(sender As System.Object, e As System.EventArgs) Handles BerechneDButton.Click
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			Using r = New TeilkreisRechner
				With r
					.TeilkreisDurchmesserTechnischerWert.Einheit = D_TechnischerWert.Einheit
					.WinkelTechnischerWert.Einheit = Beta_TechnischerWert.Einheit
					.WinkelTechnischerWert.KalkWert = Beta_TechnischerWert.KalkWert

					If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
						System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
						D_TechnischerWert.KalkWert = .Durchmesser
						D_TechnischerWert.Einheit = .TeilkreisDurchmesserTechnischerWert.Einheit

						Beta_TechnischerWert.KalkWert = .WinkelTechnischerWert.KalkWert
						Beta_TechnischerWert.Einheit = .WinkelTechnischerWert.Einheit

						' Records the angle D was computed with; for example, if the dialog
						' changes Beta from 20 to 15, this holds 15 and Beta shows 15.
						_fuerTeilkreisBerechnungBenutzterWinkel = .WinkelTechnischerWert.KalkWert

						RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
					End If

				End With
			End Using
		End Sub

		''' <summary>
		''' The previous Gesamtsystem goes into the dialog. On OK, the returned system replaces it
		''' and JR takes the inertia of its entity. On cancel, both JR and the stored system keep
		''' their old values.
		''' </summary>
		Private Sub BerechneJRButton_Click(sender As System.Object, e As System.EventArgs) Handles BerechneJRButton.Click
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			Using r = New MassentraegheitsRechner(False, True)
				r.GesamtSystem = _massenTraegheitGesamtsystem

				If r.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
					System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
					_massenTraegheitGesamtsystem = r.GesamtSystem
					JR_TechnischerWert.KalkWert = _massenTraegheitGesamtsystem.Entity.Traegheit

					RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
				End If
			End Using
		End Sub

		''' <summary>
		''' Passes Beta's value and unit to the WinkelRechner and writes both back only on OK.
		''' </summary>
		Private Sub BerechneBetaButton_Click(sender As Object, e As System.EventArgs) Handles BerechneBetaButton.Click
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			Using r = New WinkelRechner
				With r
					.WinkelKalkWert = Beta_TechnischerWert.KalkWert
					.WinkelEinheit = Beta_TechnischerWert.Einheit

					If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
						System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
						Beta_TechnischerWert.KalkWert = .WinkelKalkWert
						Beta_TechnischerWert.Einheit = .WinkelEinheit

						VergleicheWinkelMitTeilkreisBerechnungsgrundlage()

						RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)
					End If
				End With
			End Using
		End Sub

		''' <summary>
		''' One handler for all eight fields: it forwards any field change as this control's
		''' ValueChanged, and for Beta it then also runs the angle comparison, after the event has
		''' been raised.
		''' </summary>
		Private Sub TechnischeWerte_ValueChanged(sender As System.Object, e As System.EventArgs) Handles A_TechnischerWert.ValueChanged,
																										D_TechnischerWert.ValueChanged,
																										JR_TechnischerWert.ValueChanged,
																										Beta_TechnischerWert.ValueChanged,
																										Alpha_TechnischerWert.ValueChanged,
																										Mi_TechnischerWertTextBox.ValueChanged,
																										Eta_TechnischerWert.ValueChanged,
																										Linearsteifigkeit_TechnischerWert.ValueChanged
			RaiseEvent ValueChanged(Me, LastControlValueChangedEventArgs.Empty)

			If sender Is Beta_TechnischerWert Then
				VergleicheWinkelMitTeilkreisBerechnungsgrundlage()
			End If
		End Sub

		''' <summary>
		''' Picks the screen-tip image of field A by whether the gearbox has a flange shaft;
		''' LetzteKalkulation passes False when no gearbox is known.
		''' </summary>
		Private Sub SetScreenTips(hatFlanschWelle As Boolean)
			If hatFlanschWelle Then
				ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.RitzelZahnstange_Radialer_Lastangriffspunkt_Flanschgetriebe)
			Else
				ScreenTipExtender.SetScreenTipImage(A_TechnischerWert, My.Resources.Res_ScreenTips.RitzelZahnstange_Radialer_Lastangriffspunkt)
			End If
		End Sub

		''' <summary>
		''' When the drive-control entity uses FensaniaRitzel, A, D, JR and Beta become read-only
		''' and their four calculator buttons are disabled; Alpha, Mi, Eta and Linearsteifigkeit
		''' stay editable either way.
		''' </summary>
		Private Sub SetFensaniaRitzelReadOnly()
			A_TechnischerWert.ReadOnly = Me.GetDriveControlEntity().FensaniaRitzelVerwenden
			D_TechnischerWert.ReadOnly = Me.GetDriveControlEntity().FensaniaRitzelVerwenden
			JR_TechnischerWert.ReadOnly = Me.GetDriveControlEntity().FensaniaRitzelVerwenden
			Beta_TechnischerWert.ReadOnly = Me.GetDriveControlEntity().FensaniaRitzelVerwenden

			BerechneAButton.Enabled = Not Me.GetDriveControlEntity().FensaniaRitzelVerwenden
			BerechneDButton.Enabled = Not Me.GetDriveControlEntity().FensaniaRitzelVerwenden
			BerechneJRButton.Enabled = Not Me.GetDriveControlEntity().FensaniaRitzelVerwenden
			BerechneBetaButton.Enabled = Not Me.GetDriveControlEntity().FensaniaRitzelVerwenden

			' Processes pending window messages at once so the new states repaint; event handlers
			' can run re-entrantly during this call.
			System.Windows.Forms.Application.DoEvents()
		End Sub

		Private Sub VergleicheWinkelMitTeilkreisBerechnungsgrundlage()
			If (_fuerTeilkreisBerechnungBenutzterWinkel.HasValue) Then
				If Not Beta_TechnischerWert.KalkWert.Equals(_fuerTeilkreisBerechnungBenutzterWinkel.Value) Then
				End If
			End If
		End Sub

		''' <summary>
		''' Maps each calculation result key of group Getriebe to the fields that feed it; for
		''' example, "MaxAbtriebsdrehmoment" maps to D, JR and Alpha. Dictionary.Add throws on a
		''' repeated key, so each result name may appear only once here.
		''' </summary>
		Private Function GetTechnischerWertKalkulationsErgebnisKeysMapping() As IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))
			Dim mapping = New Dictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))

			mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MaxAbtriebsdrehzahl"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {D_TechnischerWert})
			mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MittlereAbtriebsdrehzahl"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {D_TechnischerWert})
			mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MaxAbtriebsdrehmoment"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {D_TechnischerWert, JR_TechnischerWert, Alpha_TechnischerWert})
			mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MittleresAbtriebsdrehmoment7"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {D_TechnischerWert, JR_TechnischerWert, Alpha_TechnischerWert})
			mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MaxAxialkraft"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {Beta_TechnischerWert})
			mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "MittlereAxialkraft"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {A_TechnischerWert, D_TechnischerWert})
			mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "DynWellenauslastung"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {A_TechnischerWert})
			mapping.Add(New KalkulationsErgebnisKey(KalkulationsErgebnisItemGruppe.Getriebe, "StatWellenauslastung"), New NORROVIO.UI.Controls.IHighlightErgebnisHover() {A_TechnischerWert})

			Return mapping
		End Function

		''' <summary>
		''' The setter locks A and disables its button for True, and does the opposite for False.
		''' With FensaniaRitzel, A is always locked and the getter always returns False; without it,
		''' setting True makes the getter return True.
		''' </summary>
		<System.ComponentModel.Browsable(False)>
		<System.ComponentModel.ReadOnly(True)>
		Public Property RadialerLastangriffspunktVerfuegbar As Boolean Implements IKraftangriffspunktSupport.RadialerLastangriffspunktVerfuegbar
			Get
				If Me.GetDriveControlEntity().FensaniaRitzelVerwenden Then
					Return False
				End If

				Return A_TechnischerWert.ReadOnly
			End Get
			Set(value As Boolean)
				If Me.GetDriveControlEntity().FensaniaRitzelVerwenden Then
					A_TechnischerWert.ReadOnly = True
					BerechneAButton.Enabled = False
				Else
					A_TechnischerWert.ReadOnly = value
					BerechneAButton.Enabled = Not value
				End If
			End Set
		End Property

		''' <summary>
		''' FillDriveControlEntityInstance uses this property both to load A from a FensaniaRitzel
		''' entity and to write A back.
		''' </summary>
		<System.ComponentModel.Browsable(False)>
		<System.ComponentModel.ReadOnly(True)>
		Public Property AKalkWert As Double Implements IKraftangriffspunktSupport.AKalkWert
			Get
				' Reads through TechnischerWert, while the setter writes KalkWert.
				Return A_TechnischerWert.TechnischerWert.GetKalkWert()
			End Get
			Set(value As Double)
				A_TechnischerWert.KalkWert = value
			End Set
		End Property

		''' <summary>
		''' The image is stored on the A calculator button itself, so reading and writing go through
		''' that button.
		''' </summary>
		Public Property BildQuelle As Drawing.Image Implements IKraftangriffspunktSupport.BildQuelle
			Get
				Return BerechneAButton.Image
			End Get
			Set(value As Drawing.Image)
				BerechneAButton.Image = value
			End Set
		End Property

		Public Property Getriebe As Entities.Getriebe Implements ILastControl(Of DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).Getriebe

		Public Property Umgebungsbedingungen As NORROVIO.DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen Implements ILastControl(Of DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).Umgebungsbedingungen

		Public Property Motor As Entities.Motor Implements ILastControl(Of DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).Motor

		Public Property RegelstreckenGuid As Guid Implements ILastControl(Of DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).RegelstreckenGuid

		''' <summary>
		''' Assigned through its backing field in the constructor, which VB allows for a read-only
		''' auto-property.
		''' </summary>
		Public ReadOnly Property TechnischerWertKalkulationsErgebnisKeysMapping As Lazy(Of IDictionary(Of KalkulationsErgebnisKey, IEnumerable(Of NORROVIO.UI.Controls.IHighlightErgebnisHover))) Implements ILastControl(Of DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).TechnischerWertKalkulationsErgebnisKeysMapping

		''' <summary>
		''' The value must not be Nothing, because the setter reads its Regelstrecke without a null
		''' check. The read-only state is refreshed before the screen tip is chosen.
		''' </summary>
		Public Property LetzteKalkulation As RegelstreckeKalkuliertEventArgs Implements ILastControl(Of DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).LetzteKalkulation
			Get
				Return _letzteKalkulation
			End Get
			Set(Value As RegelstreckeKalkuliertEventArgs)
				_letzteKalkulation = Value
				SetFensaniaRitzelReadOnly()
				If _letzteKalkulation.Regelstrecke?.Getriebe Is Nothing Then
					SetScreenTips(False)
				Else
					SetScreenTips(_letzteKalkulation.Regelstrecke.Getriebe.HatFlanschWelle)
				End If
			End Set
		End Property

		''' <summary>
		''' For a FensaniaRitzel entity, A, d and Jr are first read from the entity into the fields.
		''' Each is interpreted in the unit named by its ritzel table column and turned into a
		''' calculation value, while Beta is copied unconverted. After that, all eight values are
		''' written from the fields back into the entity, so in that case these four make a round
		''' trip through the fields.
		''' </summary>
		Public Sub FillDriveControlEntityInstance(driveControlEntityInstance As DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange) Implements ILastControl(Of DriveControl.Regelstrecke.Last.RitzelZahnstange.RitzelZahnstange).FillDriveControlEntityInstance
			If driveControlEntityInstance.FensaniaRitzelVerwenden Then
				' The three column names select the table column whose EinheitenID supplies the
				' unit for the matching entity value.
				Dim radialerLastangriffspunkt = NORROVIO.DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetRitzelTabellenSpalte("Waelzkreisdurchmesser")
				Dim massentraegheit = NORROVIO.DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetRitzelTabellenSpalte("J_Ritzel")
				Dim axialerLastangriffspunkt = NORROVIO.DriveControl.Repositories.Repositories.Current.TabellenspaltenRepository.GetRitzelTabellenSpalte("Lastangriffspunkt_A")

				Me.AKalkWert = driveControlEntityInstance.A.ToTechnischerWert(DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Einheiten.Maß.Länge, axialerLastangriffspunkt.EinheitenID), Einheiten.Maß.Länge).GetKalkWert
				D_TechnischerWert.KalkWert = driveControlEntityInstance.d.ToTechnischerWert(DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Einheiten.Maß.Länge, radialerLastangriffspunkt.EinheitenID), Einheiten.Maß.Länge).GetKalkWert
				JR_TechnischerWert.KalkWert = driveControlEntityInstance.Jr.ToTechnischerWert(DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(Einheiten.Maß.Trägheit, massentraegheit.EinheitenID), Einheiten.Maß.Trägheit).GetKalkWert
				Beta_TechnischerWert.KalkWert = driveControlEntityInstance.Beta
			End If

			driveControlEntityInstance.A = Me.AKalkWert
			driveControlEntityInstance.d = Me.D.GetKalkWert
			driveControlEntityInstance.Jr = Me.JR.GetKalkWert
			driveControlEntityInstance.Beta = Me.Beta.GetKalkWert

			driveControlEntityInstance.Alpha = Me.Alpha.GetKalkWert
			' Mi has no unit, so its plain number is written directly.
			driveControlEntityInstance.Mi = Mi.Wert
			driveControlEntityInstance.Eta = Me.Eta.GetKalkWert
			driveControlEntityInstance.Linearsteifigkeit = Me.Linearsteifigkeit.GetKalkWert
		End Sub


		''' <summary>
		''' Only Eta, D, Mi and Linearsteifigkeit get default values; A, JR, Beta and Alpha keep
		''' whatever ResetValue left in them.
		''' </summary>
		Private Sub SetDefaults() Implements NORROVIO.UI.Controls.IContainerInformation.SetDefaults
			Eta_TechnischerWert.KalkWert = Standardwerte.Wirkungsgrad
			D_TechnischerWert.KalkWert = Standardwerte.Teilkreisdurchmesser
			Mi_TechnischerWertTextBox.Wert = Standardwerte.MiRitzelZahnstange
			Linearsteifigkeit_TechnischerWert.KalkWert = Standardwerte.Linearsteifigkeit
		End Sub

		''' <summary>
		''' Resets seven fields but not Mi, whose value is set by SetDefaults instead. The defaults
		''' run last so that ResetValue cannot overwrite them. The stored Gesamtsystem and the
		''' recorded D angle are not cleared.
		''' </summary>
		Public Sub Reset() Implements ILastControl.Reset
			A_TechnischerWert.ResetValue()
			D_TechnischerWert.ResetValue()
			JR_TechnischerWert.ResetValue()
			Beta_TechnischerWert.ResetValue()
			Alpha_TechnischerWert.ResetValue()

			Eta_TechnischerWert.ResetValue()
			Linearsteifigkeit_TechnischerWert.ResetValue()
			Call SetDefaults()
		End Sub

		Public ReadOnly Property UnterstuetzerLastTyp As LastTyp Implements ILastControl.UnterstuetzerLastTyp
			Get
				Return LastTyp.Applikationsdaten
			End Get
		End Property

		''' <summary>
		''' A is read directly from its field and the other seven through their properties. Mi goes
		''' through the TechnischerWert built by its property. A missing Gesamtsystem passes Nothing
		''' to AusEntitaetEinlesen through the ?. operator.
		''' </summary>
		Public Function GetLast() As LastObjekt Implements ILastControl.GetLast
			Dim last = New NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.RitzelZahnstange.Applikation
			last.AxialerLastangriffspunkt = V5.Regelstrecke.TechnischerWert.FromDriveControl(A_TechnischerWert.TechnischerWert)
			last.Teilkreisdurchmesser = V5.Regelstrecke.TechnischerWert.FromDriveControl(D)
			last.MassenträgheitRitzel = V5.Regelstrecke.TechnischerWert.FromDriveControl(JR)
			last.SchrägungswinkelRitzel = V5.Regelstrecke.TechnischerWert.FromDriveControl(Beta)
			last.Neigung = V5.Regelstrecke.TechnischerWert.FromDriveControl(Alpha)
			last.Reibung = V5.Regelstrecke.TechnischerWert.FromDriveControl(Mi)
			last.Wirkungsgrad = V5.Regelstrecke.TechnischerWert.FromDriveControl(Eta)
			last.Linearsteifigkeit = V5.Regelstrecke.TechnischerWert.FromDriveControl(Linearsteifigkeit)

			last.MassentraegheitGesamtsystem = V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(_massenTraegheitGesamtsystem?.Entity)
			Return last
		End Function

		Public Sub SetLast(lastEntity As LastObjekt, norrovioApps As NORROVIOApps) Implements ILastControl.SetLast
			' DirectCast throws InvalidCastException if the passed load object is not a V5
			' RitzelZahnstange Applikation.
			Dim last = DirectCast(lastEntity, NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.RitzelZahnstange.Applikation)
			' Each stored value is converted with the measure ID of the field it goes into; Mi
			' only takes a plain number.
			A_TechnischerWert.TechnischerWert = last.AxialerLastangriffspunkt.ToDriveControl(A_TechnischerWert.MassID)
			D_TechnischerWert.TechnischerWert = last.Teilkreisdurchmesser.ToDriveControl(D_TechnischerWert.MassID)
			JR_TechnischerWert.TechnischerWert = last.MassenträgheitRitzel.ToDriveControl(JR_TechnischerWert.MassID)
			Beta_TechnischerWert.TechnischerWert = last.SchrägungswinkelRitzel.ToDriveControl(Beta_TechnischerWert.MassID)
			Alpha_TechnischerWert.TechnischerWert = last.Neigung.ToDriveControl(Alpha_TechnischerWert.MassID)
			Mi_TechnischerWertTextBox.Wert = last.Reibung.Wert
			Eta_TechnischerWert.TechnischerWert = last.Wirkungsgrad.ToDriveControl(Eta_TechnischerWert.MassID)
			Linearsteifigkeit_TechnischerWert.TechnischerWert = last.Linearsteifigkeit.ToDriveControl(Linearsteifigkeit_TechnischerWert.MassID)

			' A new Gesamtsystem is always created, even when the saved system is missing and
			' Nothing reaches its constructor.
			_massenTraegheitGesamtsystem = New Gesamtsystem(last.MassentraegheitGesamtsystem?.InEntitaetLaden())
		End Sub

		Public ReadOnly Property ZugeordneteApplikationen As IEnumerable(Of NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation) Implements ILastSteuerelement.ZugeordneteApplikationen
			Get
				' This control serves only the RitzelZahnstange application.
				Return {NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.RitzelZahnstange}
			End Get
		End Property

		Public ReadOnly Property ZugeordneteLastfälle As IEnumerable(Of Lastfall) Implements ILastSteuerelement.ZugeordneteLastfälle
			Get
				' It is offered for every defined Lastfall value.
				Return GetEnumValues(Of Lastfall)()
			End Get
		End Property

		''' <summary>
		''' Builds a new list on every read with eight print elements in fixed order. Each holds a
		''' language key, a symbol, the formatted display value and the unit text. Mi has no unit,
		''' and Linearsteifigkeit has an empty symbol.
		''' </summary>
		Public ReadOnly Property DruckObjekte As System.Collections.Generic.List(Of DruckElement) Implements IDruckSteuerelement.DruckObjekte
			Get
				Dim l = New List(Of DruckElement)

				' All values are taken in their display form first, so the printout shows the
				' units chosen in the fields.
				Dim aTW = A_TechnischerWert.TechnischerWert.ToAnzeigeWert
				Dim dTW = D_TechnischerWert.TechnischerWert.ToAnzeigeWert
				Dim jrTW = JR_TechnischerWert.TechnischerWert.ToAnzeigeWert
				Dim betaTW = Beta_TechnischerWert.TechnischerWert.ToAnzeigeWert
				Dim alphaTW = Alpha_TechnischerWert.TechnischerWert.ToAnzeigeWert
				Dim miW = Mi.Wert
				Dim etaTW = Eta_TechnischerWert.TechnischerWert.ToAnzeigeWert
				Dim collinearsteifigkeitTW = Linearsteifigkeit_TechnischerWert.TechnischerWert.ToAnzeigeWert

				l.Add(
				New DruckElement(
						"norrovio_lblALN_x2",
						"A",
						ZahlenformatManager.Instance.GetZahlFormatiert(aTW.Wert),
						aTW.Einheit.Einheit))
				l.Add(
				New DruckElement(
						"norrovio_TTTeilkreisD",
						"d",
						ZahlenformatManager.Instance.GetZahlFormatiert(dTW.Wert),
						dTW.Einheit.Einheit))
				l.Add(
				New DruckElement(
						"norrovio_lblMassentraegheitRitzel",
						"J<sub>R</sub>",
						ZahlenformatManager.Instance.GetZahlFormatiert(jrTW.Wert),
						jrTW.Einheit.Einheit))
				l.Add(
				New DruckElement(
						"norrovio_RZS_betta",
						"β",
						ZahlenformatManager.Instance.GetZahlFormatiert(betaTW.Wert),
						betaTW.Einheit.Einheit))
				l.Add(
				New DruckElement(
						"norrovio_Walpha",
						"α",
						ZahlenformatManager.Instance.GetZahlFormatiert(alphaTW.Wert),
						alphaTW.Einheit.Einheit))
				l.Add(
				New DruckElement(
						"norrovio_TTReibkoeffizient",
						"µ",
						ZahlenformatManager.Instance.GetZahlFormatiert(miW),
						Nothing))
				l.Add(
				New DruckElement(
						"Maß_Wirkungsgrad",
						"η",
						ZahlenformatManager.Instance.GetZahlFormatiert(etaTW.Wert),
						etaTW.Einheit.Einheit))
				l.Add(
				New DruckElement(
						"Mass_Linearsteifigkeit",
						"",
						ZahlenformatManager.Instance.GetZahlFormatiert(collinearsteifigkeitTW.Wert),
						collinearsteifigkeitTW.Einheit.Einheit))
				Return l
			End Get
		End Property

		Public ReadOnly Property HeaderInfo As String Implements IDruckSteuerelement.HeaderInfo
			Get
				' No extra header text is supplied for the printout.
				Return Nothing
			End Get
		End Property

		Public ReadOnly Property BezeichnungSprachcode() As String Implements IDruckSteuerelement.BezeichnungSprachcode
			Get
				Return "Regelstrecke_Applikationsdaten"
			End Get
		End Property

		Private Sub TechnischeWerte_ValueChanged(sender As Object, e As TechnischerWertValueChangedEventArgs) Handles A_TechnischerWert.ValueChanged, D_TechnischerWert.ValueChanged, Alpha_TechnischerWert.ValueChanged, Beta_TechnischerWert.ValueChanged, JR_TechnischerWert.ValueChanged, Mi_TechnischerWertTextBox.ValueChanged, Eta_TechnischerWert.ValueChanged, Linearsteifigkeit_TechnischerWert.ValueChanged

		End Sub
	End Class
End Namespace
