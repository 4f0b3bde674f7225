' Pairs the two connection elements of a drive train, motor to gearbox and gearbox to load, and
' names its 4.2 counterpart through the generic base.
Imports NORROVIO.Serialization.V4_3.Regelstrecke.VerbindungselementTypen

Namespace V4_3.Regelstrecke
  ''' <summary>
  ''' Verbindungselemente
  ''' </summary>
  Public Class Verbindungselemente
    Inherits UpgradableEntity(Of V4_2.Regelstrecke.Verbindungselemente)

    ''' <summary>
    ''' XmlSerializer requires this parameterless constructor; it leaves both elements as Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(motorGetriebe As Verbindungselement, getriebeLast As Verbindungselement)
      Me.MotorGetriebe = motorGetriebe
      Me.GetriebeLast = getriebeLast
    End Sub

    Public Property MotorGetriebe As Verbindungselement
    Public Property GetriebeLast As Verbindungselement
  End Class
End Namespace
