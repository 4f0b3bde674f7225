' Turns a dictionary into rows of a two-column temp table handled by SqlTempTable, with one Kvp
' per entry. The K and V columns get their SQL types from TKey and TValue through
' Tools.GetSqlDbTypeString. GetQuery adds both columns to the base query.
Namespace Utility
Public Class DictionarySqlTempTable(Of TKey, TValue)
    Inherits SqlTempTable(Of Kvp)

    Public Class Kvp
        Public Property K As TKey
        Public Property V As TValue
    End Class

    Public Sub New(ByVal dataFactory As DataFactory, ByVal values As IDictionary(Of TKey, TValue))
        MyBase.New(dataFactory, GetKvps(values), GetColumnDefinitions)
    End Sub

    Public Sub New(ByVal dataFactory As DataFactory, ByVal tempTableName As String, ByVal values As IDictionary(Of TKey, TValue))
        MyBase.New(dataFactory, tempTableName, GetKvps(values), GetColumnDefinitions)
    End Sub

    Private Shared Function GetKvps(ByVal values As IDictionary(Of TKey, TValue)) As IEnumerable(Of Kvp)
        ' Select is deferred, so dictionary entries are read only when the resulting sequence is
        ' enumerated. A Nothing dictionary makes Select throw ArgumentNullException.
        Return values.Select(Function(kvp) New Kvp With {
                .K = kvp.Key,
                .V = kvp.Value
            })
    End Function

    Private Shared Function GetColumnDefinitions() As SqlTempTable.ColumnDefinition()
        ' The column names are kept identical to the Kvp property names K and V.
        Dim kDef = New SqlTempTable.ColumnDefinition With {
                .ColumnName = "K",
                .SqlDataType = Tools.GetSqlDbTypeString(GetType(TKey))
            }
        Dim vDef = New SqlTempTable.ColumnDefinition With {
                .ColumnName = "V",
                .SqlDataType = Tools.GetSqlDbTypeString(GetType(TValue))
            }
        Return {kDef, vDef}
    End Function


    Public Overrides Function GetQuery(Optional ByVal tableAlias As String = Nothing) As SqlKata.Query
        ' Selecting K and V explicitly matches the two column definitions given to the base
        ' constructor.
        Return MyBase.GetQuery(tableAlias) _
            .[Select]("K") _
            .[Select]("V")
    End Function
End Class
End Namespace
