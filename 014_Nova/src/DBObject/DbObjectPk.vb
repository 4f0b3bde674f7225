' Wraps an integer primary key; the type parameter T keeps keys of different DBObject types apart.
Namespace DBObject
    Public Class DbObjectPk(Of T As DBObject)
        Public Sub New(id As Integer)
            _id = id
        End Sub

        ReadOnly Property Id As Integer
            Get
                Return _id
            End Get
        End Property

        Private ReadOnly _id As Integer
    End Class
End Namespace
