' Models temp tables that hold one non-null Id column. The non-generic class registers that column
' with the SQL type a subclass supplies, and it builds both raw SQL and a SqlKata query that
' select only Id. The generic class checks and stores the ids, then creates the table inside its
' constructor. GetTempTableDataTable builds the rows. The whole setup therefore runs during
' construction.
Imports PELNOVAN.Tools.Extensions

Namespace Utility
    Public MustInherit Class SingleFieldSqlTempTable
        Inherits SqlTempTable

        Public Const IdColumnName As String = "Id"

        Protected MustOverride ReadOnly Property SqlDataType As String

        Protected Sub New(factory As DataFactory, tableName As String)
            MyBase.New(factory, tableName)
            ' SqlDataType is overridable and is read here during base construction, so an override
            ' must return its value without relying on derived-class fields.
            ColumnDefinitions.Add(New ColumnDefinition With {
                .ColumnName = IdColumnName,
                .SqlDataType = SqlDataType,
                .AllowNull = False
            })
        End Sub

        Public Overrides Function GetSelectSql() As String
            ' For a table named T this yields "SELECT T.Id FROM T".
            Return String.Concat("SELECT " & TempTableName, ".Id FROM " & TempTableName)
        End Function

        Public Overrides Function GetQuery(Optional tableAlias As String = Nothing) As SqlKata.Query
            Return MyBase.GetQuery(tableAlias) _
                .Select(IdColumnName)
        End Function
    End Class

    Public MustInherit Class SingleFieldSqlTempTable(Of TPrimaryKey As Structure)
        Inherits SingleFieldSqlTempTable

        Private ReadOnly _ids As ICollection(Of TPrimaryKey)

        Protected Sub New(dataFactory As DataFactory, ids As IEnumerable(Of TPrimaryKey))
            ' A generated table name is used when the caller gives none.
            Me.New(dataFactory, ids, GetRandomTableName())
        End Sub

        Protected Sub New(dataFactory As DataFactory, ids As IEnumerable(Of TPrimaryKey), tempTableName As String)
            MyBase.New(dataFactory, tempTableName)
            ' A null ids argument is rejected here, before CreateTempTable runs, so no table is
            ' created for it.
            _ids = ids.Check4ArgumentNull(NameOf(ids), Nothing).AsCollection()
            CreateTempTable()
        End Sub

        Protected Overrides Function GetTempTableDataTable() As DataTable
            Dim idTable As New DataTable()
            ' The column's CLR type is the key type, which pairs with the subclass's SQL type, for
            ' example Short with smallint.
            idTable.Columns.Add(IdColumnName, GetType(TPrimaryKey))

            ' Duplicate ids are added as separate rows, and an empty collection yields a table
            ' with no rows.
            For Each id In _ids
                Dim row = idTable.NewRow()
                row.SetField(IdColumnName, id)
                idTable.Rows.Add(row)
            Next

            Return idTable
        End Function
    End Class
End Namespace
