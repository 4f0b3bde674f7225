' Serialized ambient conditions: three temperatures and the installation altitude Aufstellhöhe.
' DriveControl holds them as bare doubles. Each one is wrapped with its measure, converted with
' ToKalkWert and then stored. ToDriveControl reverses this by resolving the stored unit,
' converting to the calculation unit and passing on only the number.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions

Namespace V5.Regelstrecke
Public Class Umgebungsbedingungen
	Inherits UpgradableEntity(Of V4_4.Regelstrecke.Umgebungsbedingungen)

	''' <summary>
	''' Used for deserialization. It leaves all four values Nothing, and ToDriveControl needs every
	''' one of them set.
	''' </summary>
	Sub New()

	End Sub

	''' <summary>
	''' Fills all four values at once from the DriveControl object.
	''' </summary>
	Sub New(umgebungsbedingungenDriveControl As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen)
		FromDriveControl(umgebungsbedingungenDriveControl)
	End Sub

	Public Property TemperaturUmgebung As TechnischerWert
	Public Property TemperaturGetriebe As TechnischerWert
	Public Property GetriebeStarttemperatur As TechnischerWert

	Public Property Aufstellhöhe As TechnischerWert

	Public Function ToDriveControl() As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen
		Return New DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen With {
			.TemperaturUmgebung = TemperaturUmgebung.ToDriveControl(Maß.Temperatur).ToKalkWert().Wert,
			.TemperaturGetriebe = TemperaturGetriebe.ToDriveControl(Maß.Temperatur).ToKalkWert().Wert,
			.GetriebeStarttemperatur = GetriebeStarttemperatur.ToDriveControl(Maß.Temperatur).ToKalkWert().Wert,
			.Aufstellhöhe = Aufstellhöhe.ToDriveControl(Maß.Länge).ToKalkWert().Wert
		}
	End Function

	''' <summary>
	''' Aufstellhöhe uses the length measure and the others use the temperature measure;
	''' ToDriveControl must use the same pairs.
	''' </summary>
	Private Sub FromDriveControl(umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen)
		TemperaturUmgebung = TechnischerWert.FromDriveControl(umgebungsbedingungen.TemperaturUmgebung.ToTechnischerWert(Maß.Temperatur).ToKalkWert())
		TemperaturGetriebe = TechnischerWert.FromDriveControl(umgebungsbedingungen.TemperaturGetriebe.ToTechnischerWert(Maß.Temperatur).ToKalkWert())
		GetriebeStarttemperatur = TechnischerWert.FromDriveControl(umgebungsbedingungen.GetriebeStarttemperatur.ToTechnischerWert(Maß.Temperatur).ToKalkWert())
		Aufstellhöhe = TechnischerWert.FromDriveControl(umgebungsbedingungen.Aufstellhöhe.ToTechnischerWert(Maß.Länge).ToKalkWert())
	End Sub

End Class
End Namespace
