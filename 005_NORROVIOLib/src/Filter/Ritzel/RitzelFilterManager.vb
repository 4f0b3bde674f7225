' Combines four pinion filters (product, column, utilisation and geometry) into one available list
' by intersecting their results. Each sub-filter is built lazily from the repository on first
' access; ResetFilterManager drops them so they are rebuilt later, while Reset keeps the instances
' and clears their settings. The field filter factory goes to the geometry filter and is refreshed
' together with the chosen gearbox.
Imports NORROVIO.DriveControl

Namespace Filter.Ritzel

Public Class RitzelFilterManager

    Private _ritzelFeldFilterFactory As RitzelFeldFilterFactory
    Private _produktfilter As RitzelProduktfilterManager
    Private _spaltenfilter As RitzelSpaltenfilterManager
    Private _auslastungsfilter As RitzelAuslastungsfilterManager
    Private _geometrieabgleich As RitzelGeometrieabgleich


    Public Sub New(ritzelFeldFilterFactory As RitzelFeldFilterFactory)
        _ritzelFeldFilterFactory = ritzelFeldFilterFactory
    End Sub

    Public ReadOnly Property VerfuegbareRitzel As ObjectModel.ReadOnlyCollection(Of Entities.Ritzel)
        Get
            Dim rProdukt = Produktfilter.VerfuegbareRitzel
            Dim rSpalten = Spaltenfilter.VerfuegbareRitzel
            Dim rAuslastung = Auslastungsfilter.VerfuegbareRitzel
            Dim rGeom = Geometrieabgleich.VerfuegbareRitzel
            ' Intersect keeps only pinions present in every list, in the order of the product
            ' list, without duplicates, using the default equality comparer for Ritzel.
            Return rProdukt.Intersect(rSpalten).Intersect(rGeom).Intersect(rAuslastung).ToList().AsReadOnly
        End Get
    End Property

    Public ReadOnly Property Produktfilter As RitzelProduktfilterManager
        Get
            If _produktfilter Is Nothing Then
                _produktfilter = New RitzelProduktfilterManager(Repositories.Repositories.Current.RitzelRepository.GetRitzelzahnstangenListe, Nothing)
            End If
            Return _produktfilter
        End Get
    End Property

    Public ReadOnly Property Spaltenfilter As RitzelSpaltenfilterManager
        Get
            If _spaltenfilter Is Nothing Then
                _spaltenfilter = New RitzelSpaltenfilterManager(Repositories.Repositories.Current.RitzelRepository.GetRitzelzahnstangenListeMitSchnittstellen, Nothing, Nothing)
            End If
            Return _spaltenfilter
        End Get
    End Property

    Public ReadOnly Property Auslastungsfilter As RitzelAuslastungsfilterManager
        Get
            If _auslastungsfilter Is Nothing Then
                ' Created without arguments or calculation, so defaults are installed and all
                ' pinions are kept until a calculation is assigned and the filter switched on.
                _auslastungsfilter = New RitzelAuslastungsfilterManager(Repositories.Repositories.Current.RitzelRepository.GetRitzelzahnstangenListe, Nothing, Nothing)
            End If
            Return _auslastungsfilter
        End Get
    End Property

    Public ReadOnly Property Geometrieabgleich As RitzelGeometrieabgleich
        Get
            If _geometrieabgleich Is Nothing Then
                _geometrieabgleich = New RitzelGeometrieabgleich(Repositories.Repositories.Current.RitzelRepository.GetRitzelzahnstangenListe, _ritzelFeldFilterFactory)
            End If
            Return _geometrieabgleich
        End Get
    End Property

    Default Public ReadOnly Property FilterAktiv(spaltenfilterBerücksichtigen As Boolean) As Boolean
        Get
            Dim aktiv As Boolean = Produktfilter.FilterAktiv OrElse Auslastungsfilter.FilterAktiv OrElse Geometrieabgleich.FilterAktiv

            If spaltenfilterBerücksichtigen Then
                ' When requested, column filtering counts as active as soon as any filter
                ' descriptor exists.
                Return aktiv OrElse Spaltenfilter.FilterDescriptors.Any()
            Else
                Return aktiv
            End If
        End Get
    End Property

    Public Sub ResetFilterManager()
        ' Dropped managers are rebuilt from the repository on next access; the column manager is
        ' recreated at once with its existing filter and sort descriptors carried over.
        _produktfilter = Nothing
        ' This reads the descriptors through the Spaltenfilter property, which builds the filter
        ' first if it has not been accessed yet.
        _spaltenfilter = New RitzelSpaltenfilterManager(Repositories.Repositories.Current.RitzelRepository.GetRitzelzahnstangenListeMitSchnittstellen, Spaltenfilter.FilterDescriptors, Spaltenfilter.SortDescriptors)
        _auslastungsfilter = Nothing
        _geometrieabgleich = Nothing
    End Sub


    Public Sub Reset()
        Produktfilter.Reset()
        Spaltenfilter.Reset()
        Auslastungsfilter.Reset()
        ' Switching the flag off after resetting arguments makes the utilisation filter keep all
        ' pinions again.
        Auslastungsfilter.FilterAktiv = False
        Geometrieabgleich.FilterAktiv = False
    End Sub

    Public Sub AktualisiereRitzelFeldFilterFactory(ritzelFeldFilterFactory As RitzelFeldFilterFactory,
                                                   gewaehltesGetriebe As Entities.Getriebe)
        _ritzelFeldFilterFactory = ritzelFeldFilterFactory
        ' Passing the gearbox on makes the geometry filter recompute its list immediately through
        ' its Getriebe setter.
        Geometrieabgleich.AktualisiereRitzelFeldFilterFactory(_ritzelFeldFilterFactory, gewaehltesGetriebe)
    End Sub

End Class
End Namespace
