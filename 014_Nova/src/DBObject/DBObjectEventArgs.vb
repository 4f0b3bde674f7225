' Event data holding one DBObject of type T, set in the constructor and exposed read-only.
Namespace DBObject
Public Class DBObjectEventArgs(Of T As DBObject)
    Inherits EventArgs

    Public Sub New(dbObject As T)
        _DBObject = dbObject
    End Sub

    Public ReadOnly Property DBObject As T
        Get
            Return Me._DBObject
        End Get
    End Property

    Private _DBObject As T

End Class
End Namespace
