' Resolves units of measure: the Einheiten, Masse and PhysikalischeGroessen tables are each read
' once through Dapper and then cached in fields. A Maß enum value is looked up in the Masse list.
' Its PhysikalischeGroessenID selects the matching units, sorted by EinheitenID, and the SI or
' calculation unit is picked from that set.
Imports Dapper
Imports Nova.Utility
Namespace Repositories
  Public Class EinheitRepository
    ''' <summary>
    ''' EinheitenID of the blank entry that GetEinheitenMitLeererEinheit puts at the top of a unit
    ''' list.
    ''' </summary>
    Public Const LeereEinheitenID As Short = 4433
    Private ReadOnly _dataFactory As Nova.Utility.DataFactory
    Private _einheiten As List(Of Entities.Einheit)
    Private _maße As List(Of Entities.Maß)
    Private _physikalischeGroessen As List(Of Entities.PhysikalischeGroesse)

    Public Sub New(dataFactoryNorrovio As DataFactory)
      _dataFactory = dataFactoryNorrovio
    End Sub

    Public Function GetEinheiten() As List(Of Entities.Einheit)
      If _einheiten Is Nothing Then
        _einheiten = _dataFactory.Connection.Query(Of Entities.Einheit)($"SELECT * FROM Einheiten").ToList()
      End If
      Return _einheiten
    End Function

    Public Function GetEinheit(physikalischeGroessenId As Short, einheitenId As Short) As Entities.Einheit
      ' Returns Nothing when no unit matches both IDs; if several match, the first one wins.
      Return GetEinheiten().FirstOrDefault(Function(e) e.PhysikalischeGroessenID = physikalischeGroessenId AndAlso e.EinheitenID = einheitenId)
    End Function

    Public Function GetEinheit(maß As Entities.Maß, einheitenID As Short) As Entities.Einheit
      Return GetEinheit(maß.PhysikalischeGroessenID, einheitenID)
    End Function

    ''' <summary>
    ''' massID must exist in Masse; otherwise GetMaß yields Nothing and the next overload fails
    ''' reading its PhysikalischeGroessenID.
    ''' </summary>
    Public Function GetEinheit(massID As Einheiten.Maß, einheitenID As Short) As Entities.Einheit
      Dim maß As Entities.Maß = GetMaß(massID)
      Return GetEinheit(maß, einheitenID)
    End Function

    ''' <summary>
    ''' Compares the unit text exactly; returns Nothing if none matches, and SingleOrDefault throws
    ''' if two units share the text.
    ''' </summary>
    Public Function GetEinheit(einheit As String) As Entities.Einheit
      Return GetEinheiten().SingleOrDefault(Function(e) e.Einheit = einheit)
    End Function

    Public Function GetMaße() As List(Of Entities.Maß)
      If _maße Is Nothing Then
        _maße = _dataFactory.Connection.Query(Of Entities.Maß)($"SELECT * FROM Masse").ToList()
      End If
      Return _maße
    End Function

    Public Function GetMaß(maß As Einheiten.Maß) As Entities.Maß
      Return GetMaße().FirstOrDefault(Function(m) m.MassID = maß)
    End Function

    ''' <summary>
    ''' The reverse, add, reverse sequence puts the blank unit first, e.g. [a, b, c] becomes [c, b,
    ''' a], then [c, b, a, blank], then [blank, a, b, c]. An unknown massID makes GetEinheiten
    ''' return Nothing, and Reverse then fails.
    ''' </summary>
    Public Function GetEinheitenMitLeererEinheit(massID As Einheiten.Maß) As List(Of Entities.Einheit)
      Dim einheiten = GetEinheiten(massID)
      Dim newEinheit As New Entities.Einheit()
      newEinheit.EinheitenID = LeereEinheitenID
      einheiten.Reverse()
      einheiten.Add(newEinheit)
      einheiten.Reverse()
      Return einheiten
    End Function

    ''' <summary>
    ''' Returns a fresh list, so callers such as GetEinheitenMitLeererEinheit can add or reorder
    ''' entries without changing the cached list.
    ''' </summary>
    Public Function GetEinheiten(massID As Einheiten.Maß) As List(Of Entities.Einheit)
      Dim maß As Entities.Maß = GetMaß(massID)

      If maß Is Nothing Then Return Nothing

      Return GetMassEinheiten(maß.PhysikalischeGroessenID).ToList()
    End Function

    Private Function GetMassEinheiten(physikalischeGroessenId As Short) As List(Of Entities.Einheit)
      Return GetEinheiten().Where(Function(eh) eh.PhysikalischeGroessenID = physikalischeGroessenId).OrderBy(Function(eh) eh.EinheitenID).ToList()
    End Function

    ''' <summary>
    ''' Single requires exactly one unit flagged SI for the quantity, and zero or several throw;
    ''' GetKalkEinheit below follows the same rule for KalkEinheit.
    ''' </summary>
    Public Function GetSiEinheit(massID As Einheiten.Maß) As Entities.Einheit
      Dim maß As Entities.Maß = GetMaß(massID)

      If maß Is Nothing Then Return Nothing

      Dim massEinheiten As List(Of Entities.Einheit) = GetMassEinheiten(maß.PhysikalischeGroessenID)
      Return massEinheiten.Single(Function(e) e.SI)
    End Function

    Public Function GetKalkEinheit(massID As Einheiten.Maß) As Entities.Einheit
      Dim maß As Entities.Maß = GetMaß(massID)
      If maß Is Nothing Then Return Nothing
      Dim massEinheiten As List(Of Entities.Einheit) = GetMassEinheiten(maß.PhysikalischeGroessenID)
      Return massEinheiten.Single(Function(e) e.KalkEinheit)
    End Function

    Public Function GetPhysikalischeGroessen() As List(Of Entities.PhysikalischeGroesse)
      If _physikalischeGroessen Is Nothing Then
        _physikalischeGroessen = _dataFactory.Connection.Query(Of Entities.PhysikalischeGroesse)($"SELECT * FROM PhysikalischeGroessen").ToList()
      End If
      Return _physikalischeGroessen
    End Function

  End Class
End Namespace
