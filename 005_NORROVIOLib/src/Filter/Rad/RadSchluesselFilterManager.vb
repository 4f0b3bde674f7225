' Manages the choice of a wheel by diameter. It keeps the full wheel list and three lazily
' computed caches, which are reset together. The first cache holds the wheels passed by the
' diameter field filter. The second holds their distinct diameters. The third holds those wheels
' after the filters of all other fields. Field filters come from the injected factory through
' FeldFilterHelper, which reads the current selection back through GetAusgewaehlterWert. Setting
' AlleRaeder or the diameter resets the caches. Setting RadVerwenden or a non-zero diameter
' re-picks the selected wheel as the smallest-diameter available wheel with that diameter.
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports PELNOVAN.Tools.Extensions

Namespace Filter.Rad

    Public Class RadSchluesselFilterManager


        Private _alleRaeder As IReadOnlyCollection(Of DriveControl.Entities.Rad)
        Private _ausgewaehlterDurchmesser As Double
        Private _vorherigerDurchmesser As Double
        ''' <summary>
        ''' Both this cache and the available-wheels cache read the diameter-filtered cache, so all
        ''' three must be reset together to stay consistent.
        ''' </summary>
        Private ReadOnly _verfuegbareRaederDurchmesser As New ResettableLazy(Of List(Of Double))(AddressOf GetVerfuegbareRaederFuerRadDurchmesserAuswahl)
        Private ReadOnly _verfuegbareRaeder As New ResettableLazy(Of IReadOnlyCollection(Of DriveControl.Entities.Rad))(AddressOf GetVerfuegbareRaeder)
        Private ReadOnly _verfuegbareRaederFuerRadDurchmesserAuswahl As New ResettableLazy(Of DriveControl.Entities.Rad())(Function() GetVerfuegbareRadDurchmesser.ToArray)
        Private ReadOnly _feldFilterHelper As FeldFilterHelper(Of RadFeld, DriveControl.Entities.Rad)
        Private _ausgewaehltesRad As DriveControl.Entities.Rad
        Private _radVerwenden As Boolean
        Private _getriebe As Getriebe

        Public Sub New(raederListe As IReadOnlyCollection(Of DriveControl.Entities.Rad), feldFilterFactory As IFeldFilterFactory(Of RadFeld, DriveControl.Entities.Rad))
            ' The factory is checked before the helper is built with it.
            feldFilterFactory.Check4ArgumentNull(NameOf(feldFilterFactory), Nothing)
            _alleRaeder = raederListe
            ' The helper calls GetAusgewaehlterWert whenever a filter needs the current selection,
            ' so filter results depend on AusgewaehlterRadDurchmesser.
            _feldFilterHelper = New FeldFilterHelper(Of RadFeld, DriveControl.Entities.Rad)(feldFilterFactory, AddressOf GetAusgewaehlterWert)
        End Sub

        ''' <summary>
        ''' The fields are set directly, bypassing the property setters, so the selection is
        ''' computed only once, after both values are in place.
        ''' </summary>
        Public Sub New(raederListe As IReadOnlyCollection(Of DriveControl.Entities.Rad), radVerwenden As Boolean, durchmesser As Double, feldFilterFactory As IFeldFilterFactory(Of RadFeld, DriveControl.Entities.Rad))
            Me.New(raederListe, feldFilterFactory)
            _radVerwenden = radVerwenden
            _ausgewaehlterDurchmesser = durchmesser
            ' Reading VerfuegbareRaeder inside this call fills the caches from the initial list.
            AktualisiereGewaehltesRad()
        End Sub

        Public Property AlleRaeder As IReadOnlyCollection(Of DriveControl.Entities.Rad)
            Get
                Return _alleRaeder
            End Get
            Set
                ' The caches are reset, but the selected wheel keeps its value until RadVerwenden
                ' or the diameter is set again.
                _alleRaeder = Value
                AktualisiereVerfuegbareRaeder()
            End Set
        End Property

        Public Property RadVerwenden As Boolean
            Get
                Return _radVerwenden
            End Get
            Set
                _radVerwenden = Value
                AktualisiereGewaehltesRad()
            End Set
        End Property

        Public Property AusgewaehlterRadDurchmesser As Double
            Get
                Return _ausgewaehlterDurchmesser
            End Get
            Set
                _vorherigerDurchmesser = _ausgewaehlterDurchmesser
                _ausgewaehlterDurchmesser = Value
                ' A diameter of zero only resets the caches and leaves AusgewaehltesRad unchanged.
                ' A non-zero value also picks a new wheel from the refreshed available wheels.
                If (Value = 0) Then
                    AktualisiereVerfuegbareRaeder()
                Else
                    AktualisiereVerfuegbareRaeder()
                    AktualisiereGewaehltesRad()
                End If
            End Set
        End Property

        Public ReadOnly Property VerfuegbareRaeder As IReadOnlyCollection(Of DriveControl.Entities.Rad)
            Get
                Return _verfuegbareRaeder.Value
            End Get
        End Property

        Public ReadOnly Property VerfuegbareDurchmesser As List(Of Double)
            Get
                Return _verfuegbareRaederDurchmesser.Value
            End Get
        End Property

        Public Property AusgewaehltesRad As DriveControl.Entities.Rad
            Get
                Return _ausgewaehltesRad
            End Get
            Private Set
                _ausgewaehltesRad = Value
            End Set
        End Property

        Public Sub AktualisiereVerfuegbareRaeder()
            _verfuegbareRaederFuerRadDurchmesserAuswahl.Reset()
            _verfuegbareRaederDurchmesser.Reset()
            _verfuegbareRaeder.Reset()
        End Sub

        ''' <summary>
        ''' Returns the available wheel with the smallest diameter, or Nothing if there is none.
        ''' With a gearbox, only wheels whose interface matches the repository's interface for its
        ''' series and size are considered.
        ''' </summary>
        Public Function GetPriorisiertesRad(getriebe As Getriebe) As DriveControl.Entities.Rad
            If getriebe Is Nothing Then
                Return GetRadSortiert(VerfuegbareRaeder)
            Else
                Dim schnittstelle = Repositories.Current.RadRepository.GetRadSchnittstelle(getriebe.Serie, getriebe.Baugroesse)
                Return GetRadSortiert(VerfuegbareRaeder.Where(Function(rad) rad.Schnittstelle_Getriebe.Equals(schnittstelle?.Schnittstelle_Getriebe)))
            End If
        End Function

        ''' <summary>
        ''' Derives the distinct diameters from the diameter-filtered wheels, so the diameter choice
        ''' offers only values that pass that filter.
        ''' </summary>
        Private Function GetVerfuegbareRaederFuerRadDurchmesserAuswahl() As List(Of Double)
            Dim raeder = _verfuegbareRaederFuerRadDurchmesserAuswahl.Value
            Return raeder.Select(Function(rad As DriveControl.Entities.Rad) rad.Durchmesser).Distinct.ToList
        End Function

        ''' <summary>
        ''' When the wheel is not used, the diameter is cleared. Otherwise a zero diameter defaults
        ''' to the smallest one in the full list, not the available list. For example, all wheels
        ''' 250 and 300 but only 300 available: the diameter becomes 250 and AusgewaehltesRad
        ''' becomes Nothing. Diameters are compared by exact Double equality.
        ''' </summary>
        Private Sub AktualisiereGewaehltesRad()
            If Not RadVerwenden Then
                ' Writing the fields directly skips the property setters, so the caches are not
                ' reset here.
                _ausgewaehlterDurchmesser = 0
                AusgewaehltesRad = Nothing
                Exit Sub
            End If
            If _ausgewaehlterDurchmesser = 0 Then
                Dim rad = GetRadSortiert(_alleRaeder)
                If rad IsNot Nothing Then
                    _ausgewaehlterDurchmesser = rad.Durchmesser
                End If
            End If
            AusgewaehltesRad = GetRadSortiert(VerfuegbareRaeder.Where(Function(rad) rad.Durchmesser = _ausgewaehlterDurchmesser))
        End Sub

        Private Function GetVerfuegbareRaeder() As IReadOnlyCollection(Of DriveControl.Entities.Rad)
            ' The starting point is the diameter-filtered cache, so the diameter filter is not
            ' applied twice.
            Dim source = GetRaederMitAuswahlFilter(_verfuegbareRaederFuerRadDurchmesserAuswahl.Value, RadFeld.Durchmesser)
            ' Every RadFeld value except Durchmesser, so adding a field to the enum brings its
            ' filter into this step.
            Dim übrigeRadFelder = PELNOVAN.Tools.Enums.Tools.GetEnumValuesExcept(Of RadFeld)(New RadFeld() {RadFeld.Durchmesser})
            source = _feldFilterHelper.FeldFilterAnwenden(source, übrigeRadFelder)
            Return source.ToArray
        End Function

        Private Function GetVerfuegbareRadDurchmesser() As IEnumerable(Of DriveControl.Entities.Rad)
            ' Applies only the diameter field filter to the full list, with no parent selection
            ' filter.
            Return GetRaederMitFilter(_alleRaeder, RadFeld.Durchmesser, Nothing)
        End Function

        Private Function GetRaederMitFilter(source As IEnumerable(Of DriveControl.Entities.Rad), radFeld As RadFeld, parentFeldAuswahlFilter As RadFeld?) As IEnumerable(Of DriveControl.Entities.Rad)
            If parentFeldAuswahlFilter.HasValue Then
                source = GetRaederMitAuswahlFilter(source, parentFeldAuswahlFilter.Value)
            End If
            Return _feldFilterHelper.FeldFilterAnwenden(source, radFeld)
        End Function

        ''' <summary>
        ''' Returns the source unchanged for any field.
        ''' </summary>
        Private Function GetRaederMitAuswahlFilter(source As IEnumerable(Of DriveControl.Entities.Rad), radFeld As RadFeld) As IEnumerable(Of DriveControl.Entities.Rad)
            Return source
        End Function

        ''' <summary>
        ''' Supplies the current selection as text to the field filters. For example, a diameter of
        ''' 0 gives "0". Double.ToString follows the current culture.
        ''' </summary>
        Private Function GetAusgewaehlterWert(feld As RadFeld) As String
            Select Case feld
                Case RadFeld.Durchmesser
                    Return AusgewaehlterRadDurchmesser.ToString
                Case Else
                    Throw New PELNOVAN.Tools.UnhandledEnumValueException(feld)
            End Select
        End Function

        ''' <summary>
        ''' OrderBy is stable, so among equal diameters the first wheel in input order wins. An
        ''' empty input gives Nothing.
        ''' </summary>
        Private Function GetRadSortiert(raederListe As IEnumerable(Of DriveControl.Entities.Rad)) As DriveControl.Entities.Rad
            Return raederListe.OrderBy(Function(r) r.Durchmesser).FirstOrDefault
        End Function

    End Class

End Namespace
