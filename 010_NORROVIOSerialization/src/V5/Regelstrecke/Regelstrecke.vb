' Serializable V5 root record of a controlled system, holding title, comment, application and load
' case, gearbox key, motor choice, load objects, accessories, connection elements and ambient
' conditions. It joins the version upgrade chain by naming the V4_4 type as its predecessor.
' Copying from that type is left to the base class.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.Serialization.V5.Regelstrecke.EigeneMotoren
Imports NORROVIO.Serialization.V5.Regelstrecke.Zubehoer

Namespace V5.Regelstrecke
Public Class Regelstrecke
	Inherits UpgradableEntity

#Region "Properties"

	Public Property Titel As String
	Public Property Kommentar As String

	Public Property Applikation As DriveControl.Regelstrecke.Last.Einstellungen.Applikation

	''' <summary>
	'''     Berechnungszweck
	''' </summary>
	Public Property Lastfall As DriveControl.Regelstrecke.Last.Einstellungen.Lastfall

	Public Property GetriebeProduktschlüssel As String

	Public Property SonderAbtriebswelle As SonderAbtriebswelle

	Public Property MotorID As Nullable(Of Integer)

	Public Property SchrittmotorSchrittzahl As Nullable(Of Double)

	Public Property CustomerMotor As CustomerMotor

	Public Property Last As List(Of LastObjekt)

	Public Property Zubehoere As List(Of Zubehoer.Zubehoer)

	Public Property Verbindungselemente As Verbindungselemente

	Public Property Umgebungsbedingungen As Umgebungsbedingungen

#End Region

	''' <summary>
	''' Tells the upgrade mechanism which older type a stored document must be read as before its
	''' data is moved into this one.
	''' </summary>
	Public Overrides Function GetPreviousEntityType() As Type
		Return GetType(Serialization.V4_4.Regelstrecke.Regelstrecke)
	End Function

	''' <summary>
	''' Adds no mapping of its own, so what comes over from the V4_4 object is whatever the base
	''' implementation copies.
	''' </summary>
	Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
		MyBase.FillFromPreviousVersion(previousVersion)
	End Sub

End Class
End Namespace
