' Keeps a case-insensitive map from module name to stored version, loaded from the DBParameter
' table when it exists and empty otherwise; callers read and replace versions through the default
' indexer, where unknown modules read 0.
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports Nova.Utility
Imports Dapper

Namespace DBUpdate
Public Class DbModuleVersions

  Private ReadOnly _dbModuleVersions As Dictionary(Of String, Double)

  Public Shared Function FromDb(dataFactory As DataFactory) As DbModuleVersions
    If dataFactory.Exists("DBParameter") Then
      Return New DbModuleVersions(GetDbModuleVersions(dataFactory))
    Else
      Return New DbModuleVersions(
        New Dictionary(Of String, Double)(StringComparer.OrdinalIgnoreCase))
    End If
  End Function

  ''' <summary>
  ''' Holt aus der Datenbank alle in der Tabelle "DBParameter" definierten Module samt ihrer Versionen.
  ''' </summary>
  Private Shared Function GetDbModuleVersions(dataFactory As DataFactory) As Dictionary(Of String, Double)
    Dim responseDictionary = New Dictionary(Of String, Double)(StringComparer.OrdinalIgnoreCase)

    Dim sql = "SELECT ModulName, Version FROM DBParameter"

    Using command As IDbCommand = dataFactory.GetCommand(sql)
      Using dataReader = command.ExecuteReader()
        While dataReader.Read()
          ' Values pass through Decimal before Double; a second row whose name differs only in
          ' case makes Add throw.
          responseDictionary.Add(dataReader.GetString(0), Convert.ToDouble(CDec(dataReader.GetValue(1))))
        End While
      End Using
    End Using

    Return responseDictionary
  End Function

  Private Sub New(dbModuleVersions As Dictionary(Of String, Double))
    _dbModuleVersions = dbModuleVersions
  End Sub

  Default Public Property ModuleVersion(modulName As String) As Double
    Get
      Dim responseDecimal As Double

      If _dbModuleVersions.TryGetValue(modulName, responseDecimal) Then
        Return responseDecimal
      End If

      Return 0D
    End Get

    Set(ByVal value As Double)
      ' Only an existing entry is replaced, re-keyed with the caller's casing; for an unknown
      ' module nothing is stored. Exit For leaves right after the dictionary changes, so the
      ' enumerator is not advanced afterwards.
      For Each _
        kvp _
        As KeyValuePair(Of String, Double) In _
            _dbModuleVersions

        If String.Equals(kvp.Key, modulName, StringComparison.OrdinalIgnoreCase) Then
          _dbModuleVersions.Remove(modulName)
          _dbModuleVersions.Add(modulName, value)
          Exit For
        End If
      Next
    End Set
  End Property

End Class
End Namespace
