Imports System.Collections.ObjectModel
Imports Dapper
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Extensions
Imports Nova.Utility

Namespace Repositories
''' <summary>
''' Pinions for rack and pinion drives from the catalogue: the pinions (table Ritzel), which
''' gearbox series and size carries which pinion interface (Ritzel_Schnittstellen), and
''' which output shafts take which pinion types (Ritzel_Abtriebswellen). Each table is
''' read once per instance.
''' </summary>
Public Class RitzelRepository

    Private ReadOnly _dataFactory As DataFactory
    Private _ritzel As ReadOnlyCollection(Of Ritzel)
    Private _ritzelMitSchnittstellen As ReadOnlyCollection(Of Ritzel)
    Private _schnittstellen As List(Of RitzelzahnstangeSchnittstelle)
    Private _abtriebswellen As List(Of RitzelAbtriebswelle)

    ''' <summary>One row of Ritzel_Abtriebswellen: shaft code and pinion type.</summary>
    Private Class RitzelAbtriebswelle
        Public Property Abtriebswelle As String
        Public Property Ritzel_Typ As String
    End Class

    Public Sub New(dataFactory As DataFactory)
        _dataFactory = dataFactory
    End Sub

    Public Function GetRitzelzahnstangenListe() As ReadOnlyCollection(Of Ritzel)
        If _ritzel Is Nothing Then
            _ritzel = _dataFactory.Connection.Query(Of Ritzel)("SELECT * FROM Ritzel ORDER BY Ritzel_Typ, Modul, Zaehnezahl").ToList.AsReadOnly
        End If
        Return _ritzel
    End Function

    ''' <summary>
    ''' The same pinion objects, their AnbaubarAn listing the gearboxes they fit.
    ''' </summary>
    Public Function GetRitzelzahnstangenListeMitSchnittstellen() As ReadOnlyCollection(Of Ritzel)
        If _ritzelMitSchnittstellen Is Nothing Then
            Dim liste = GetRitzelzahnstangenListe().ToList
            For Each ritzel In liste
                ritzel.AnbaubarAn = GetRitzelZahnstangenSchnittstelleFormatiert(ritzel)
            Next
            _ritzelMitSchnittstellen = liste.AsReadOnly
        End If
        Return _ritzelMitSchnittstellen
    End Function

    ''' <summary>The pinion with this name on this gearbox interface, or Nothing.</summary>
    Public Function GetRitzel(ritzel As String, schnittstelleGetriebe As String) As Ritzel
        Return GetRitzelzahnstangenListe.FirstOrDefault(Function(r) r.mn = ritzel AndAlso r.Schnittstelle_Getriebe = schnittstelleGetriebe)
    End Function

    Private Function GetSchnittstellen() As List(Of RitzelzahnstangeSchnittstelle)
        If _schnittstellen Is Nothing Then
            _schnittstellen = _dataFactory.Connection.Query(Of RitzelzahnstangeSchnittstelle)("SELECT * FROM Ritzel_Schnittstellen ORDER BY Sortierung").ToList
        End If
        Return _schnittstellen
    End Function

    ''' <summary>The pinion interface of a gearbox series and size, or Nothing.</summary>
    Public Function GetRitzelzahnstangenSchnittstelle(serie As String, baugroesse As Integer) As RitzelzahnstangeSchnittstelle
        Return GetSchnittstellen.FirstOrDefault(Function(s) s.Serie = serie AndAlso s.Baugroesse = baugroesse)
    End Function

    ''' <summary>Every series and size that carries this pinion interface.</summary>
    Public Function GetRitzelzahnstangenSchnittstellen(schnittstelleGetriebe As String) As IEnumerable(Of RitzelzahnstangeSchnittstelle)
        Return GetSchnittstellen.Where(Function(s) s.Schnittstelle_Getriebe = schnittstelleGetriebe).ToList
    End Function

    ''' <summary>
    ''' The gearboxes a pinion fits, shown in the pinion table: series and size of every interface
    ''' row marked for display, e.g. "PL 70, PL 90".
    ''' </summary>
    Public Function GetRitzelZahnstangenSchnittstelleFormatiert(ritzel As Ritzel) As String
        Return String.Join(", ", GetRitzelzahnstangenSchnittstellen(ritzel.Schnittstelle_Getriebe) _
                                 .Where(Function(s) s.TabellenAnzeige) _
                                 .Select(Function(s) $"{s.Serie} {s.Baugroesse}"))
    End Function

    Private Function GetAbtriebswellen() As List(Of RitzelAbtriebswelle)
        If _abtriebswellen Is Nothing Then
            _abtriebswellen = _dataFactory.Connection.Query(Of RitzelAbtriebswelle)("SELECT Abtriebswelle, Ritzel_Typ FROM Ritzel_Abtriebswellen").ToList
        End If
        Return _abtriebswellen
    End Function

    ''' <summary>The output shaft codes (as in the product key) that take a pinion.</summary>
    Public Function GetRitzelAbtriebswellen() As String()
        Return GetAbtriebswellen.Select(Function(a) a.Abtriebswelle).Distinct.ToArray
    End Function

    ''' <summary>The output shaft codes that take this pinion type.</summary>
    Public Function GetAbtriebswelle(ritzelTyp As String) As String()
        Return GetAbtriebswellen.Where(Function(a) a.Ritzel_Typ = ritzelTyp).Select(Function(a) a.Abtriebswelle).Distinct.ToArray
    End Function

    ''' <summary>The pinion types this output shaft takes.</summary>
    Public Function GetSchnittstelleRitzelTyp(abtriebswelle As GetriebeAbtriebswelle) As String()
        Dim code = abtriebswelle.ToStringFast()
        Return GetAbtriebswellen.Where(Function(a) a.Abtriebswelle = code).Select(Function(a) a.Ritzel_Typ).Distinct.ToArray
    End Function

End Class
End Namespace
