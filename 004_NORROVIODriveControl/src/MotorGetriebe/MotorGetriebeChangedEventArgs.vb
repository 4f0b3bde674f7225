' Event arguments for a change to either a motor or a gearbox, plus the change token. Each
' constructor fills only one of the two objects and leaves the other Nothing, so handlers can tell
' which one changed.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Regelstrecke

Namespace MotorGetriebe
    Public Class MotorGetriebeChangedEventArgs : Inherits EventArgs

        Public Sub New(motor As Motor, token As MotorGetriebeChangeToken)
            Me.Motor = motor
            Me.Token = token
        End Sub

        Public Sub New(getriebe As Getriebe, token As MotorGetriebeChangeToken)
            Me.Getriebe = getriebe
            Me.Token = token
        End Sub

        Public Property Motor() As Motor
        Public Property Getriebe() As Getriebe
        Public Property Token As MotorGetriebeChangeToken
    End Class
End Namespace
