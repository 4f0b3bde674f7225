' Specialises the single-column SQL temp table for Integer ids by supplying only the column type
' "int". Both constructors pass the ids, and optionally a table name, straight to the base.
Namespace Utility
Public Class IdsSqlTempTable
    Inherits SingleFieldSqlTempTable(Of Integer)

    Public Sub New(ByVal dataFactory As DataFactory, ByVal ids As IEnumerable(Of Integer))
        MyBase.New(dataFactory, ids)
    End Sub

    Public Sub New(ByVal dataFactory As DataFactory, ByVal ids As IEnumerable(Of Integer), ByVal tempTableName As String)
        MyBase.New(dataFactory, ids, tempTableName)
    End Sub

    Protected Overrides ReadOnly Property SqlDataType() As String
        Get
            Return "int"
        End Get
    End Property

End Class

End Namespace
