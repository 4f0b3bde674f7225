' Pairs a success flag with INI content text; both are set by the constructor and remain publicly
' settable.
Imports NORROVIO.Lib.KeyGeneration

Namespace ServiceResults.Activation
    Public Class Restore
        Public Property Success() As Boolean
        Public Property IniContent() As String

        Public Sub New(ByVal success As Boolean, ByVal iniContent As String)
            Me.Success = success
            Me.IniContent = iniContent
        End Sub
    End Class
End Namespace
