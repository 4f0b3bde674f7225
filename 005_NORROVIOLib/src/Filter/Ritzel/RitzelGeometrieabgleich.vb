Imports NORROVIO.DriveControl

Namespace Filter.Ritzel

''' <summary>
''' Restricts pinions to the chosen gearbox. It recalculates whenever FilterAktiv or Getriebe is
''' set, even to the same value.
''' </summary>
Public Class RitzelGeometrieabgleich

    Private ReadOnly _alleRitzel As List(Of Entities.Ritzel)
    Private _verfuegbareRitzel As ObjectModel.ReadOnlyCollection(Of Entities.Ritzel)
    Private _ritzelFeldFilterFactory As RitzelFeldFilterFactory
    Private _getriebe As Entities.Getriebe
    Private _filterAktiv As Boolean

    Public Sub New(ritzelListe As ObjectModel.ReadOnlyCollection(Of Entities.Ritzel),
                   ritzelFeldFilterFactory As RitzelFeldFilterFactory)
        ' Keeps its own copy of the full list. Until a gearbox is set, every pinion is available.
        _alleRitzel = ritzelListe.ToList()
        _verfuegbareRitzel = ritzelListe
        _ritzelFeldFilterFactory = ritzelFeldFilterFactory
    End Sub

    Public ReadOnly Property VerfuegbareRitzel As ObjectModel.ReadOnlyCollection(Of Entities.Ritzel)
        Get
            Return _verfuegbareRitzel
        End Get
    End Property

    Public Property FilterAktiv As Boolean
        Get
            Return _filterAktiv
        End Get
        Set(value As Boolean)
            _filterAktiv = value
            RitzelEinschraenken()
        End Set
    End Property

    Public Property Getriebe As Entities.Getriebe
        Get
            Return _getriebe
        End Get
        Set(value As Entities.Getriebe)
            _getriebe = value
            RitzelEinschraenken()
        End Set
    End Property

    ''' <summary>
    ''' Three cases: no gearbox gives all pinions; active gives pinions matching the gearbox
    ''' interface; inactive gives pinions whose type the repository lists for OP_AbW, queried once
    ''' per pinion.
    ''' </summary>
    Private Sub RitzelEinschraenken()
        If _getriebe IsNot Nothing Then
            'Es wurde ein Getriebe gewählt!
            If _filterAktiv Then
                'Es soll auf die Schnittstelle gefiltert werden!
                'Filtert die Ritzel auf die übergebene Getriebeseite und Baugröße:
                Dim ritzelzahnstange As Entities.RitzelzahnstangeSchnittstelle =
                    Repositories.Repositories.Current.RitzelRepository.GetRitzelzahnstangenSchnittstelle(_getriebe.Serie, _getriebe.Baugroesse)
                ' The interface is looked up once per recalculation. If none exists, the result is
                ' empty.
                _verfuegbareRitzel =
                    _alleRitzel.Where(Function(ritzel) ritzelzahnstange IsNot Nothing AndAlso ritzel.Schnittstelle_Getriebe.Equals(ritzelzahnstange.Schnittstelle_Getriebe)).ToList.AsReadOnly
            Else
                'Der Filter ist nicht aktiv. Alle Ritzel können ausgewählt werden
                'Die Liste der verfügbaren Ritzeltypen wird der DB entsprechend abgefragt:
                ' -> Macht die Liste dynamisch
                _verfuegbareRitzel =
                    _alleRitzel.Where(Function(ritzel) Repositories.Repositories.Current.RitzelRepository.GetSchnittstelleRitzelTyp(_getriebe.OP_AbW).Any(Function(r) r = ritzel.Ritzel_Typ)).ToList.AsReadOnly
            End If
        Else
            'Es wurde noch kein Getriebe gewählt. Alle Ritzel können ausgewählt werden
            _verfuegbareRitzel = _alleRitzel.AsReadOnly
        End If
    End Sub

    ''' <summary>
    ''' Only deactivates the filter. A gearbox that is already set still limits the pinion types.
    ''' </summary>
    Public Sub Reset()
        FilterAktiv = False
    End Sub

    '''<summary>
    ''' Übergibt die RitzelFeldfilterFactory, welche die Filterparameter enthält.
    ''' </summary>
    Public Sub AktualisiereRitzelFeldFilterFactory(ritzelFeldFilterFactory As RitzelFeldFilterFactory,
                                                   gewaehltesGetriebe As Entities.Getriebe)
        _ritzelFeldFilterFactory = ritzelFeldFilterFactory
        ' Assigning through the property triggers the recalculation.
        Me.Getriebe = gewaehltesGetriebe
    End Sub

End Class
End Namespace
