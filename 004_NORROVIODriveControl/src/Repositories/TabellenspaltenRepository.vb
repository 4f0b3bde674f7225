' Loads every row of the TabellenSpalten table once through Dapper, ordered by Seq, and serves
' filtered views of that cached list. Motor, gearbox and pinion lists filter by TabellenName, and
' the Anzeigbare variants further keep only columns that are hideable or shown by default.
' Single-column lookups match both table name and FeldnameDB against the same cache, so every
' public method triggers the query on first use.
Imports System.Linq
Imports Dapper
Imports Nova.Utility
Imports NORROVIO.DriveControl.Entities

Namespace Repositories
Public Class TabellenspaltenRepository
    Private ReadOnly _dataFactory As DataFactory
    Private _tabellenspaltenMotor As List(Of Tabellenspalte)
    Private _tabellenspaltenGetriebe As List(Of Tabellenspalte) 
    ''' <summary>
    ''' Stays Nothing until the first lookup; this class never reloads it afterwards.
    ''' </summary>
    Private _tabellenSpalten As List(Of Tabellenspalte)
    ''' <summary>
    ''' Table names for pinion and wheel columns; the motor and gearbox names are written inline.
    ''' </summary>
    Private Const Ritzel As String = "Ritzel"
    Private Const Rad As String = "Rad"


    Sub New(dataFactory As DataFactory)
        _dataFactory = dataFactory
    End Sub

    Public Function GetAnzeigbareTabellenSpaltenMotor() As List(Of Tabellenspalte)
        Dim tablSpalten = GetTabellenspaltenMotor()
        ' A column with both Ausblendbar and StandardAnzeige false is left out.
        Return tablSpalten.Where(Function(s) s.Ausblendbar OrElse s.StandardAnzeige).AsList()
    End Function

    Public Function GetAnzeigbareTabellenSpaltenGetriebe() As List(Of Tabellenspalte)
        Dim tablSpalten = GetTabellenspaltenGetriebe()
        Return tablSpalten.Where(Function(s) s.Ausblendbar OrElse s.StandardAnzeige).AsList()
    End Function

     Public Function GetAnzeigbareTabellenSpaltenRitzel() As List(Of Tabellenspalte)
        Dim tablSpalten = GetTabellenspaltenRitzel()
        Return tablSpalten.Where(Function(s) s.Ausblendbar OrElse s.StandardAnzeige).AsList()
    End Function

    Public Function GetTabellenspaltenMotor() As List(Of Tabellenspalte)
            Dim sp = GetTabellenspalten()
            ' Where plus AsList builds a new list on each call, so adding or removing entries
            ' leaves the cache unchanged.
            Return sp.Where(Function(t) t.TabellenName = "Motoren").AsList()
    End Function
  
    Public Function GetTabellenspaltenGetriebe() As List(Of Tabellenspalte)
        Dim sp = GetTabellenspalten()
        Return sp.Where(Function(t) t.TabellenName = "Getriebe").AsList()
    End Function

    Public Function GetTabellenspaltenRitzel() As List(Of Tabellenspalte)
        Dim sp = GetTabellenspalten()
        Return sp.Where(Function(t) t.TabellenName = Ritzel).AsList()
    End Function
  
    Private Function GetTabellenspalten() As List(Of Tabellenspalte)
        ' The query runs on the first call only; later calls reuse the list even if the table
        ' changes.
        If _tabellenSpalten Is Nothing Then
            Dim sql = "SELECT * FROM TabellenSpalten
                           ORDER BY Seq"
            ' Dapper maps each row's columns to Tabellenspalte properties by name.
            _tabellenSpalten = _dataFactory.Connection.Query(Of Tabellenspalte)(sql).ToList()
        End If

        Return _tabellenSpalten
    End Function

    Private Function GetTabellenSpalte(feldName As String, tabellenName As String) As Tabellenspalte
        ' Single throws InvalidOperationException when no column, or more than one, matches the
        ' pair.
        Return GetTabellenspalten().Single(Function(t) t.TabellenName = tabellenName AndAlso t.FeldnameDB = feldName)
    End Function

    Public Function GetGetriebeTabellenSpalte(feldName As String) As Tabellenspalte
        Return GetTabellenSpalte(feldName, "Getriebe")
    End Function

    Public Function GetMotorTabellenSpalte(feldName As String) As Tabellenspalte
        Return GetTabellenSpalte(feldName, "Motoren")
    End Function

    Public Function GetRitzelTabellenSpalte(feldName As String) As Tabellenspalte
        Return GetTabellenSpalte(feldName, Ritzel)
    End Function

    ''' <summary>
    ''' Rad columns have only this single lookup, with no list method.
    ''' </summary>
    Public Function GetRadTabellenSpalte(feldName As String) As Tabellenspalte
        Return GetTabellenSpalte(feldName, Rad)
    End Function
End Class
End Namespace
