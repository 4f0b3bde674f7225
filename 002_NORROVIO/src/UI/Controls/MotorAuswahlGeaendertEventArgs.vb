' Event data carrying the Motor passed to its constructor, exposed read-only.
Imports NORROVIO.DriveControl.Entities

Namespace UI.Controls

Public Class MotorAuswahlGeaendertEventArgs
    Inherits EventArgs

    Public ReadOnly Property Motor As DriveControl.Entities.Motor

    Public Sub New(motor As DriveControl.Entities.Motor)
        _Motor = motor
    End Sub

End Class
End Namespace
