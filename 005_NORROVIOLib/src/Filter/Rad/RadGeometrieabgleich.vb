' Narrows a private copy of the wheel list to the wheels whose gearbox interface matches the
' interface the repository returns for the current gearbox's series and size. The result is
' recomputed whenever FilterAktiv or Getriebe is set. The narrowing itself reads only the gearbox,
' not the FilterAktiv value.
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.DriveControl.Entities

Namespace Filter.Rad

    Public Class RadGeometrieabgleich

        Private ReadOnly _alleRaeder As List(Of DriveControl.Entities.Rad)
        Private _verfuegbareRaeder As IReadOnlyCollection(Of DriveControl.Entities.Rad)
        Private _radFeldFilterFactory As RadFeldFilterFactory
        Private _getriebe As Getriebe
        Private _filterAktiv As Boolean

        Public Sub New(raederListe As IReadOnlyCollection(Of DriveControl.Entities.Rad), radFeldFilterFactory As RadFeldFilterFactory)
            ' The list is copied so that recomputations always start from the full original set.
            _alleRaeder = raederListe.ToList
            ' Until a property is first set, the available wheels are the passed collection
            ' itself.
            _verfuegbareRaeder = raederListe
            _radFeldFilterFactory = radFeldFilterFactory
        End Sub

        Public ReadOnly Property VerfuegbareRaeder As IReadOnlyCollection(Of DriveControl.Entities.Rad)
            Get
                Return _verfuegbareRaeder
            End Get
        End Property

        Public Property FilterAktiv As Boolean
            Get
                Return _filterAktiv
            End Get
            Set
                _filterAktiv = Value
                RaederEinschraenken()
            End Set
        End Property

        Public Property Getriebe As Getriebe
            Get
                Return _getriebe
            End Get
            Set
                _getriebe = Value
                RaederEinschraenken()
            End Set
        End Property

        Private Sub RaederEinschraenken()
            If _getriebe IsNot Nothing Then
                Dim serieGroesseInterface = Repositories.Current.RadRepository.GetRadSchnittstelle(_getriebe.Serie, _getriebe.Baugroesse)
                ' The null-conditional passes Nothing to Equals when the repository has no
                ' interface, so a missing entry does not throw here.
                _verfuegbareRaeder = _alleRaeder.Where(Function(rad As DriveControl.Entities.Rad) rad.Schnittstelle_Getriebe.Equals(serieGroesseInterface?.Schnittstelle_Getriebe)).ToArray
            Else
                ' Without a gearbox, every wheel is available again, returned as a fresh array.
                _verfuegbareRaeder = _alleRaeder.ToArray
            End If

        End Sub

        Public Sub Reset()
            Me.FilterAktiv = False
        End Sub

        Public Sub AktualisiereRadFeldFilterFactory(radFeldFilterFactory As RadFeldFilterFactory, gewaehltesGetriebe As Getriebe)
            _radFeldFilterFactory = radFeldFilterFactory
            ' Assigning through the property, not the field, triggers the recomputation.
            Getriebe = gewaehltesGetriebe
        End Sub

    End Class

End Namespace
