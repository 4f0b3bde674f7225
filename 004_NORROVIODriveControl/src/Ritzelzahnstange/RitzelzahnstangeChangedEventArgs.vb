' Event data carrying a changed Ritzel and the kind of change; both properties stay writable after
' construction.
Imports NORROVIO.DriveControl.Regelstrecke

Namespace Ritzelzahnstange
Public Class RitzelzahnstangeChangedEventArgs
    Inherits EventArgs

    Public Sub New(ritzel As Entities.Ritzel, token As MotorGetriebeChangeToken)
        Me.Ritzel = ritzel
        Me.Token = token
    End Sub
    Public Property Ritzel As Entities.Ritzel
    Public Property Token As MotorGetriebeChangeToken

End Class
End Namespace
