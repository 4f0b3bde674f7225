' Holds the two connecting elements of a drive train, each typed as the polymorphic base class.
Imports Di = NORROVIO.Serialization.V4_3.Regelstrecke

Namespace V4_4.Regelstrecke
	Public Class Verbindungselemente
		Inherits UpgradableEntity(Of Di.Verbindungselemente)

		''' <summary>
		''' XmlSerializer needs a public parameterless constructor to create instances while
		''' reading.
		''' </summary>
		Public Sub New()
		End Sub

		Public Sub New(ByVal aMotorGetriebe As Verbindungselement, ByVal aGetriebeLast As Verbindungselement)
			Me.MotorGetriebe = aMotorGetriebe
			Me.GetriebeLast = aGetriebeLast
		End Sub

		Public Property MotorGetriebe As Verbindungselement
		Public Property GetriebeLast As Verbindungselement
	End Class
End Namespace
