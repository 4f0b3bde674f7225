' Carries an activation key string together with a success flag; the constructor fills both, and
' both remain publicly settable afterwards.
Imports NORROVIO.Lib.KeyGeneration

Namespace ServiceResults.Activation
    Public Class ActivationKey
        Public Property Success() As Boolean
        Public Property ActivationKey() As String

        Public Sub New(ByVal success As Boolean, ByVal activationKey As String)
            Me.Success = success
            Me.ActivationKey = activationKey
        End Sub
    End Class
End Namespace
