Imports Nova.DBObject

Namespace Todo.Dbo
''' <summary>
''' The mapping uses the constants, so the table and key names are defined in one place.
''' </summary>
<DBMapping(Todo.DefaultTableName, Todo.DefaultPkName, DBMapping.MappingCheckID.Enabled)>
Public Class Todo
    Inherits Nova.DBObject.DBObject

    Public Const DefaultTableName As String = "Todos"
    Public Const DefaultPkName As String = "TodoId"

    Public Sub New()
    End Sub

    Public Sub New(dbObjectArgs As DBObjectArgs)
        MyBase.New(dbObjectArgs)
    End Sub

    Public Property Beschreibung As String
        Get
            Return GetStringValue("Beschreibung")
        End Get
        Set(value As String)
            SetStringValue("Beschreibung", value)
        End Set
    End Property

    ''' <summary>
    ''' A NULL column reads as 0. The setter always writes a value and never NULL, which matches the
    ''' NOT NULL column.
    ''' </summary>
    Public Property TodoTypeId As Integer
        Get
            Return GetNullableValue(Of Integer)("TodoTypeId").GetValueOrDefault
        End Get
        Set(value As Integer)
            SetNullableValue("TodoTypeId", CType(value, Integer?))
        End Set
    End Property

    ''' <summary>
    ''' A NULL column reads as Guid.Empty. The setter never writes NULL, which matches the NOT NULL
    ''' column.
    ''' </summary>
    Public Property ReferenceObjectGuid As Guid
        Get
            Return GetNullableValue(Of Guid)("ReferenceObjectGuid").GetValueOrDefault
        End Get
        Set(value As Guid)
            SetNullableValue("ReferenceObjectGuid", CType(value, Guid?))
        End Set
    End Property

    ''' <summary>
    ''' Unlike the properties above, the nullable properties pass NULL through in both directions.
    ''' </summary>
    Public Property ClientGuid As Guid?
        Get
            Return GetNullableValue(Of Guid)("ClientGuid")
        End Get
        Set(value As Guid?)
            SetNullableValue("ClientGuid", value)
        End Set
    End Property

    Public Property Language As Guid?
        Get
            Return GetNullableValue(Of Guid)("Language")
        End Get
        Set(value As Guid?)
            SetNullableValue("Language", value)
        End Set
    End Property

    Public Property FinishedUser As Integer?
        Get
            Return GetNullableValue(Of Integer)("FinishedUser")
        End Get
        Set(value As Integer?)
            SetNullableValue("FinishedUser", value)
        End Set
    End Property

    Public Property FinishedDate As DateTime?
        Get
            Return GetNullableValue(Of DateTime)("FinishedDate")
        End Get
        Set(value As DateTime?)
            SetNullableValue("FinishedDate", value)
        End Set
    End Property

End Class
End Namespace
