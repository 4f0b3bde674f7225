' Combines five gearbox filters into one result list and one activity flag. Each filter is built
' on first access from the repository's gearbox list, so reading VerfügbareGetriebe or FilterAktiv
' creates any that are missing. ResetFilterManager discards the instances so they are rebuilt,
' while Reset only clears their settings. Dispose releases whichever filters exist.
Imports System.Collections.ObjectModel
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.DriveControl.Entities
Imports PELNOVAN.Tools
Imports Telerik.WinControls.Data

Namespace Filter.Getriebefilter
Public Class GetriebefilterManager
    Implements IDisposable

    Private _produktfilter As GetriebeProduktfilterManager
    Private _spaltenfilter As GetriebeSpaltenfilterManager
    Private _auslastungsfilter As GetriebeAuslastungsfilterManager
    Private _standardgetriebeFilter As StandardgetriebeFilterManager
    Private _geometrieabgleich As GetriebeGeometrieabgleich
    ''' <summary>
    ''' Decides whether Reset also resets the standard gearbox filter, and is passed to that filter
    ''' when it is built.
    ''' </summary>
    Private ReadOnly _istNORROVIO45 As Boolean
    ''' <summary>
    ''' Value handed to the Auslastungsfilter when its getter builds it lazily.
    ''' </summary>
    Private ReadOnly _initialLambda As Double

    Public Sub New(initialLambda As Double, istNORROVIO45 As Boolean)
        _initialLambda = initialLambda
        _istNORROVIO45 = istNORROVIO45
    End Sub

    Public ReadOnly Property VerfügbareGetriebe As ReadOnlyCollection(Of Getriebe)
        Get
            Dim produktListe = Produktfilter.VerfügbareGetriebe
            Dim spaltenListe = Spaltenfilter.VerfügbareGetriebe
            Dim standardgetriebeListe = StandardgetriebeFilter.VerfuegbareGetriebe
            Dim auslastungsListe = Auslastungsfilter.VerfuegbareGetriebe
            Dim geometrieabgleichListe = Geometrieabgleich.VerfügbareGetriebe

            ' Intersect keeps the product list's items that also occur in every other list,
            ' compared by Getriebe's equality. It drops duplicates and keeps the product list's
            ' order, so a gearbox missing from any one filter is excluded.
            Return produktListe.
                Intersect(spaltenListe).
                Intersect(standardgetriebeListe).
                Intersect(geometrieabgleichListe).
                Intersect(auslastungsListe).ToList.AsReadOnly
        End Get
    End Property

    Public ReadOnly Property Produktfilter As GetriebeProduktfilterManager
        Get
            If _produktfilter Is Nothing Then
                _produktfilter = New GetriebeProduktfilterManager(Repositories.Current.GetriebeRepository.GetGetriebe, Nothing)
            End If
            Return _produktfilter
        End Get
    End Property

    Public ReadOnly Property Spaltenfilter As GetriebeSpaltenfilterManager
        Get
            If _spaltenfilter Is Nothing Then
                _spaltenfilter = New GetriebeSpaltenfilterManager(Repositories.Current.GetriebeRepository.GetGetriebe, Nothing, Nothing)
            End If
            Return _spaltenfilter
        End Get
    End Property

    Public ReadOnly Property Auslastungsfilter As GetriebeAuslastungsfilterManager
        Get
            If _auslastungsfilter Is Nothing Then
                ' Uses the constructor's value, even if ReadAuslastungsfilter was called with
                ' another value before a reset.
                ReadAuslastungsfilter(_initialLambda)
            End If
            Return _auslastungsfilter
        End Get
    End Property

    Public ReadOnly Property StandardgetriebeFilter As StandardgetriebeFilterManager
        Get
            If _standardgetriebeFilter Is Nothing Then
                _standardgetriebeFilter = New StandardgetriebeFilterManager(Repositories.Current.GetriebeRepository.GetGetriebe, _istNORROVIO45)
            End If
            Return _standardgetriebeFilter
        End Get
    End Property

    Public ReadOnly Property Geometrieabgleich As GetriebeGeometrieabgleich
        Get
            If _geometrieabgleich Is Nothing Then
                _geometrieabgleich = New GetriebeGeometrieabgleich(Repositories.Current.GetriebeRepository.GetGetriebe)
            End If
            Return _geometrieabgleich
        End Get
    End Property

    Default Public ReadOnly Property FilterAktiv(spaltenfilterBerücksichtigen As Boolean) As Boolean
        Get
            ' Reading these properties creates any filter not yet built.
            Dim produktfilterAktiv As Boolean = Produktfilter.FilterAktiv OrElse Auslastungsfilter.FilterAktiv OrElse
                                                Geometrieabgleich.FilterAktiv OrElse StandardgetriebeFilter.FilterAktiv
            If spaltenfilterBerücksichtigen Then
                ' The column filter counts as active when it holds any filter descriptor. Sort
                ' descriptors alone do not count.
                Return produktfilterAktiv OrElse Spaltenfilter.FilterDescriptors.Any
            Else
                Return produktfilterAktiv
            End If
        End Get
    End Property

    Public Sub ResetFilterManager()
        _produktfilter?.Dispose()
        _produktfilter = Nothing
        _spaltenfilter?.Dispose()
        ' The right side is evaluated before the assignment, so the new column filter receives the
        ' disposed instance's filter and sort descriptors. On the first call both are Nothing.
        _spaltenfilter = New GetriebeSpaltenfilterManager(Repositories.Current.GetriebeRepository.GetGetriebe, _spaltenfilter?.FilterDescriptors, _spaltenfilter?.SortDescriptors)
        _auslastungsfilter?.Dispose()
        ' The other filters stay Nothing and are rebuilt from the repository list on their next
        ' access.
        _auslastungsfilter = Nothing
        _standardgetriebeFilter?.Dispose()
        _standardgetriebeFilter = Nothing
        _geometrieabgleich?.Dispose()
        _geometrieabgleich = Nothing
    End Sub

    ''' <summary>
    ''' Clears filter settings but keeps the instances. The standard gearbox filter is reset only
    ''' for NORROVIO45, but it is deactivated in every case.
    ''' </summary>
    Public Sub Reset()
        If _istNORROVIO45 Then
            StandardgetriebeFilter.Reset()
        End If
        Produktfilter.Reset()
        Auslastungsfilter.Reset()
        StandardgetriebeFilter.FilterAktiv = False
        ' Geometrieabgleich has no Reset. Clearing its flag turns its list back into the full
        ' gearbox list.
        Geometrieabgleich.FilterAktiv = False
    End Sub

    Public Sub ReadAuslastungsfilter(initialLambda As Double)
        _auslastungsfilter?.Dispose()
        ' The old instance is disposed before it is replaced. The lazy getter calls this with
        ' _initialLambda when the field is Nothing.
        _auslastungsfilter = New GetriebeAuslastungsfilterManager(Repositories.Current.GetriebeRepository.GetGetriebe, Nothing, Nothing, initialLambda)
    End Sub


    Public Sub Dispose() Implements IDisposable.Dispose
        _produktfilter?.Dispose()
        _spaltenfilter?.Dispose()
        _auslastungsfilter?.Dispose()
        _standardgetriebeFilter?.Dispose()
        _geometrieabgleich?.Dispose()
    End Sub
End Class
End Namespace
