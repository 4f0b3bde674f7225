' Holds a success flag with an ActivationResult describing the file state, both assigned by the
' constructor and settable afterwards.
Imports NORROVIO.Lib.KeyGeneration

Namespace ServiceResults.Activation
    Public Class Signup
        Public Property Success() As Boolean
        Public Property FileState() As ActivationResult

        Public Sub New(ByVal success As Boolean, ByVal fileState As ActivationResult)
            Me.Success = success
            Me.FileState = fileState
        End Sub
    End Class
End Namespace
