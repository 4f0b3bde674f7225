' Loads a set of Short values into a single-column SQL temp table whose Id column is declared
' smallint; both constructors pass straight to the generic base.
Namespace Utility
    Public Class ShortIdsSqlTempTable
        Inherits SingleFieldSqlTempTable(Of Short)

        Public Sub New(dataFactory As DataFactory, ids As IEnumerable(Of Short))
            MyBase.New(dataFactory, ids)
        End Sub

        Public Sub New(dataFactory As DataFactory, ids As IEnumerable(Of Short), tempTableName As String)
            MyBase.New(dataFactory, ids, tempTableName)
        End Sub

        Protected Overrides ReadOnly Property SqlDataType As String
            Get
                ' The base constructor reads this value before this class's constructor body runs,
                ' so it must stay a constant that does not depend on instance state.
                Return "smallint"
            End Get
        End Property
    End Class
End Namespace
