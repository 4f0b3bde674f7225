' Pairs the motor-to-gearbox and gearbox-to-load coupling elements. ToV4_1 converts both through
' their own ToV4_1, so both must be set before calling it.
Namespace V4.Regelstrecke
Public Class Verbindungselemente

    Public Sub New()

    End Sub

    Public Sub New(motorGetriebe As Verbindungselement, getriebeLast As Verbindungselement)
        Me.MotorGetriebe = motorGetriebe
        Me.GetriebeLast = getriebeLast
    End Sub

    Public Property MotorGetriebe As Verbindungselement
    Public Property GetriebeLast As Verbindungselement

    Public Function ToV4_1() As Serialization.V4_1.Regelstrecke.Verbindungselemente
        Return New V4_1.Regelstrecke.Verbindungselemente(Me.MotorGetriebe.ToV4_1, Me.GetriebeLast.ToV4_1)
    End Function

End Class
End Namespace
