' Loads strings into a temp table with one nvarchar(max) Id column. Each value is wrapped in a
' StringId object, and those objects go with the column definition to the generic SqlTempTable
' base.
Namespace Utility
    Public Class StringsSqlTempTable
        Inherits SqlTempTable(Of StringsSqlTempTable.StringId)

        Public Sub New(dataFactory As DataFactory, values As IEnumerable(Of String))
            MyBase.New(dataFactory, GetStringIds(values), GetColumnDefinitions())
        End Sub

        Public Sub New(dataFactory As DataFactory, tempTableName As String, values As IEnumerable(Of String))
            MyBase.New(dataFactory, tempTableName, GetStringIds(values), GetColumnDefinitions())
        End Sub

        Private Shared Function GetStringIds(values As IEnumerable(Of String)) As IEnumerable(Of StringId)
            ' The projection is lazy, so values are enumerated only when the base reads the
            ' returned sequence.
            Return values.Select(Function(s) New StringId With {.Id = s})
        End Function

        Private Shared Function GetColumnDefinitions() As ColumnDefinition()
            Dim definition As New ColumnDefinition With {
                .ColumnName = "Id",
                .SqlDataType = "nvarchar(max)"
            }
            Return New ColumnDefinition() {definition}
        End Function

        Public Class StringId
            Public Property Id As String

        End Class

    End Class
End Namespace
