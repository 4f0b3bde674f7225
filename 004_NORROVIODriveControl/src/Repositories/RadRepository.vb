Imports System.Collections.ObjectModel
Imports Dapper
Imports NORROVIO.DriveControl.Entities
Imports Nova.Utility

Namespace Repositories
''' <summary>
''' Wheels for travel drives from the catalogue (table Rad) and which gearbox series and size carries
''' which wheel interface (Rad_Schnittstellen). Each table is read once per instance.
''' </summary>
Public Class RadRepository

    Private ReadOnly _dataFactory As DataFactory
    Private _raeder As ReadOnlyCollection(Of Rad)
    Private _schnittstellen As List(Of RadSchnittstelle)

    Public Sub New(dataFactory As DataFactory)
        _dataFactory = dataFactory
    End Sub

    Public Function GetRaederListe() As ReadOnlyCollection(Of Rad)
        If _raeder Is Nothing Then
            _raeder = _dataFactory.Connection.Query(Of Rad)("SELECT * FROM Rad ORDER BY Durchmesser").ToList.AsReadOnly
        End If
        Return _raeder
    End Function

    ''' <summary>The wheel with this name, or Nothing.</summary>
    Public Function GetRad(benennung As String) As Rad
        Return GetRaederListe.FirstOrDefault(Function(r) r.Benennung = benennung)
    End Function

    Public Function GetRadSchnittstellen() As IEnumerable(Of RadSchnittstelle)
        If _schnittstellen Is Nothing Then
            _schnittstellen = _dataFactory.Connection.Query(Of RadSchnittstelle)("SELECT * FROM Rad_Schnittstellen").ToList
        End If
        Return _schnittstellen
    End Function

    ''' <summary>Every series and size that carries this wheel interface.</summary>
    Public Function GetRadSchnittstellen(schnittstelleGetriebe As String) As IEnumerable(Of RadSchnittstelle)
        Return GetRadSchnittstellen().Where(Function(s) s.Schnittstelle_Getriebe = schnittstelleGetriebe).ToList
    End Function

    ''' <summary>The wheel interface of a gearbox series and size, or Nothing.</summary>
    Public Function GetRadSchnittstelle(serie As String, baugroesse As Integer) As RadSchnittstelle
        Return GetRadSchnittstellen.FirstOrDefault(Function(s) s.Serie = serie AndAlso s.Baugroesse = baugroesse)
    End Function

End Class
End Namespace
