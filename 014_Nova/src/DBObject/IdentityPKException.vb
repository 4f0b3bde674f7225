' Exception carrying only a message, passed unchanged to System.Exception.
Namespace DBObject
Public Class IdentityPKException
    Inherits System.Exception
    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
End Class
End Namespace
