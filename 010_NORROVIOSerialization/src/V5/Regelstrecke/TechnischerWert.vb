' Serializable value-and-unit pair standing in for DriveControl's TechnischerWert. Only the number
' and a unit ID are stored, and the caller supplies the measure when converting back. A derived
' class adds a checked flag for display and editing in the UI.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Repositories

Namespace V5.Regelstrecke
Public Class TechnischerWert
	Inherits UpgradableEntity

	Public Sub New()
	End Sub

	Public Property Wert As Double

	Public Property EinheitenID As Short

	''' <summary>
	''' Looks up the measure first, then the unit by its stored ID within that measure. The remap
	''' below rewrites EinheitenID on this object itself, so the changed ID remains after the call.
	''' </summary>
	Public Function ToDriveControl(maßID As DriveControl.Einheiten.Maß) As DriveControl.Einheiten.TechnischerWert
		Dim maßEintrag = Repositories.Current.EinheitRepository.GetMaß(maßID)
		' Achtung, Grad Celsius und Kelvin haben gleiches Maß
		' Wir müssen hier mappen wegen Serialisierung
		' Siehe AktuatorTemperatur
		If maßEintrag.PhysikalischeGroessenID = 22 AndAlso EinheitenID = 2 Then EinheitenID = 1
		Dim einheit = Repositories.Current.EinheitRepository.GetEinheit(maßEintrag, EinheitenID)
		Return New DriveControl.Einheiten.TechnischerWert(Wert, einheit, maßID)
	End Function

	Public Shared Function FromDriveControl(technischerWert As DriveControl.Einheiten.TechnischerWert) As TechnischerWert
		Dim ergebnis As New TechnischerWert
		ergebnis.FillFromDriveControl(technischerWert)
		Return ergebnis
	End Function

	Protected Sub FillFromDriveControl(source As DriveControl.Einheiten.TechnischerWert)
		Me.Wert = source.Wert
		' Without a unit, the ID keeps its previous value, which for a freshly created object is
		' the Short default.
		If source.Einheit IsNot Nothing Then
			Me.EinheitenID = source.Einheit.EinheitenID
		End If
	End Sub

	Public Overrides Function GetPreviousEntityType() As Type
		Return GetType(Serialization.V4_4.Regelstrecke.TechnischerWert)
	End Function
End Class


''' <summary>
''' Hilfsklasse, um ein TechnischerWert-Property mit Checkstate anzuzeigen
''' Dient nur zur Anzeige und Bearbeitung im UI
''' </summary>
Public Class TechnischerWertMitCheckstate
	Inherits TechnischerWert

	Public Sub New()
	End Sub
	''' <summary>
	''' Goes through FromDriveControl so the missing-unit case is handled in one place, then copies
	''' both fields onto this instance.
	''' </summary>
	Public Sub New(technischerWert As DriveControl.Einheiten.TechnischerWert, [checked] As Boolean)
		Dim quelle = FromDriveControl(technischerWert)
		Me.EinheitenID = quelle.EinheitenID
		Me.Wert = quelle.Wert
		Me.Checked = [checked]
	End Sub
	Public Property [Checked] As Boolean

	Public Overrides Function GetPreviousEntityType() As Type
		Return GetType(Serialization.V4_4.Regelstrecke.TechnischerWertMitCheckstate)
	End Function
End Class
End Namespace
