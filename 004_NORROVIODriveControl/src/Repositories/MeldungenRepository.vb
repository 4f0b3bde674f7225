' Loads every row of the Meldungen table once through Dapper on the data factory's connection and
' keeps it as a read-only cache. Single messages are then looked up by code from that cache.
Imports NORROVIO.DriveControl.Entities
Imports Dapper
Imports System.Data.SqlClient
Imports System.Collections.ObjectModel

Namespace Repositories
''' <summary>
''' Tätigket: Kapselung an Repository für 
'''  - Meldungen 
''' </summary>
Public Class MeldungenRepository

    Private ReadOnly _dataFactory As Nova.Utility.DataFactory

    ' Cache
    Private _meldungen As ReadOnlyCollection(Of Meldung)

    Public Sub New(dataFactory As Nova.Utility.DataFactory)
        Me._dataFactory = dataFactory
    End Sub

    Public Function GetMeldungen() As ReadOnlyCollection(Of Meldung)
        ' Only the first call reaches the database. Later changes to the table stay invisible to
        ' this instance.
        If _meldungen Is Nothing Then
            _meldungen = Me._dataFactory.Connection _
                .Query(Of Meldung)("SELECT * FROM Meldungen") _
                .ToList _
                .AsReadOnly
        End If
        Return _meldungen
    End Function

    Public Function GetMeldung(meldungscode As String) As Meldung
        ' Yields Nothing when no message has the code, and throws when two rows share it.
        Return GetMeldungen.SingleOrDefault(Function(m) m.Meldungscode = meldungscode)
    End Function

End Class
End Namespace
