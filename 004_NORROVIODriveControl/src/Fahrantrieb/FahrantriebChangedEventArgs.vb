' Event arguments carrying the wheel affected by a drive change, together with its change token.
' Both are set in the constructor but remain publicly settable.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke

Namespace Fahrantrieb
    Public Class FahrantriebChangedEventArgs : Inherits EventArgs

        Public Sub New(rad As Rad, token As MotorGetriebeChangeToken)
            Me.Rad = rad
            Me.Token = token
        End Sub

        Public Property Rad() As Rad
        Public Property Token As MotorGetriebeChangeToken
    End Class
End Namespace
