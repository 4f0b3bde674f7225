' Reads the help navigation entries from the "HelpNavi" table through the injected data factory.
Imports NORROVIO.DriveControl.Entities
Namespace Repositories
''' <summary>
''' Tätigket: Kapselung an Repository für 
'''  - HelpNaviEintrag 
''' </summary>
Public Class HelpNaviRepository
    Private _dataFactory As Nova.Utility.DataFactory

    Sub New(dataFactory As Nova.Utility.DataFactory)
        Me._dataFactory = dataFactory
    End Sub

    Public Function GetHelpNaviEintraege() As IEnumerable(Of HelpNaviEintrag)
        ' The query has no filter or ordering, so it selects every row of the table.
        Dim qry = New SqlKata.Query("HelpNavi")

        Return _dataFactory.Query(Of HelpNaviEintrag)(qry, True)
    End Function

End Class
End Namespace
