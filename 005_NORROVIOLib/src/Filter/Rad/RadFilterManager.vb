' Combines two wheel filters into one result: a product filter and a geometry match. Each is
' created lazily from the repository's full wheel list on first access. VerfuegbareRaeder returns
' the wheels both currently allow. ResetFilterManager drops both instances so the next access
' reloads the list. Reset keeps the instances and only clears their settings.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories

Namespace Filter.Rad

    Public Class RadFilterManager

        Private _produktfilter As RadProduktfilterManager
        Private _geometrieabgleich As RadGeometrieabgleich
        Private _radFeldFilterFactory As RadFeldFilterFactory

        Public Sub New(radFeldFilterFactory As RadFeldFilterFactory)
            _radFeldFilterFactory = radFeldFilterFactory
        End Sub

        ''' <summary>
        ''' Intersect keeps the product filter's order and returns each matching wheel once,
        ''' comparing Rad by its own equality. A new array is built on every read.
        ''' </summary>
        Public ReadOnly Property VerfuegbareRaeder As IReadOnlyCollection(Of DriveControl.Entities.Rad)
            Get
                Dim produktfilterRaeder = Me.Produktfilter.VerfuegbareRaeder
                Dim geometrieabgleichRaeder = Me.Geometrieabgleich.VerfuegbareRaeder
                Return produktfilterRaeder.Intersect(geometrieabgleichRaeder).ToArray()
            End Get
        End Property

        Public ReadOnly Property Produktfilter As RadProduktfilterManager
            Get
                If (_produktfilter Is Nothing) Then
                    ' Passing Nothing makes the product filter start from its standard settings.
                    _produktfilter = New RadProduktfilterManager(Repositories.Current.RadRepository.GetRaederListe(), Nothing)
                End If
                Return _produktfilter
            End Get
        End Property

        Public ReadOnly Property Geometrieabgleich As RadGeometrieabgleich
            Get
                If (_geometrieabgleich Is Nothing) Then
                    _geometrieabgleich = New RadGeometrieabgleich(Repositories.Current.RadRepository.GetRaederListe(), _radFeldFilterFactory)
                End If
                Return _geometrieabgleich
            End Get
        End Property

        ''' <summary>
        ''' The next access to either property builds a fresh instance from a fresh repository list.
        ''' </summary>
        Public Sub ResetFilterManager()
            _produktfilter = Nothing
            _geometrieabgleich = Nothing
        End Sub

        Public Sub Reset()
            Produktfilter.Reset()
            ' Setting FilterAktiv makes the geometry match recompute its wheels.
            Geometrieabgleich.FilterAktiv = False
        End Sub

        ''' <summary>
        ''' The new factory is also kept for a Geometrieabgleich created later. The current one,
        ''' built here first if needed, receives the factory and the gearbox.
        ''' </summary>
        Public Sub AktualisiereRadFeldFilterFactory(radFeldFilterFactory As RadFeldFilterFactory, gewaehltesGetriebe As Getriebe)
            _radFeldFilterFactory = radFeldFilterFactory
            Me.Geometrieabgleich.AktualisiereRadFeldFilterFactory(Me._radFeldFilterFactory, gewaehltesGetriebe)
        End Sub

    End Class

End Namespace
