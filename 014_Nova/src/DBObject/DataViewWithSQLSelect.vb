Namespace DBObject
    ''' <summary>
    ''' A DataView over the rows an SQL select returns. The select is kept with the view, so the
    ''' records it lists can be read again from the database.
    ''' </summary>
    Public Class DataViewWithSQLSelect
        Inherits DataView

        Public Sub New(pDataFactory As DataFactory, pstrSQLSelect As String)
            MyBase.New(pDataFactory.GetDataTable(pstrSQLSelect))
            SQLSelect = pstrSQLSelect
        End Sub

        Public ReadOnly Property SQLSelect As String
    End Class
End Namespace
