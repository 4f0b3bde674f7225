' Narrows a gear list through three chained selections (Baureihe, then Baugröße, then
' Übersetzung), offering for each level the values still selectable and, at the end, the gears
' that remain. Each level is a lazily cached stage built from the one above it. All gears pass the
' Baureihe field filter. That result is cut to the chosen Baureihe and passes the Baugröße field
' filter. That result in turn is cut to the chosen Baugröße and passes the Übersetzung field
' filter. Setting a selection or the gear list resets every cache, and changing a higher selection
' re-picks the lower ones.
Imports System.Collections.ObjectModel
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports PELNOVAN.Tools

Namespace Filter.Auswahl
''' <summary>
''' Holds one field filter factory and hands it to each manager it creates, either with preset
''' selections or with none.
''' </summary>
Public Class GetriebeSchluesselFilterManagerFactory

    Private ReadOnly _getriebeFeldFilterFactory As IFeldFilterFactory(Of GetriebeFeld, Getriebe)

    Public Sub New(getriebeFeldFilterFactory As IFeldFilterFactory(Of GetriebeFeld, Getriebe))
        _getriebeFeldFilterFactory = getriebeFeldFilterFactory
    End Sub


    Public Function Create(getriebeListe As ReadOnlyCollection(Of Getriebe), baureihe As String, baugröße As Integer?, übersetzung As Double?) As GetriebeSchlüsselFilterManager
        Return New GetriebeSchlüsselFilterManager(getriebeListe, baureihe, baugröße, übersetzung, _getriebeFeldFilterFactory)
    End Function

    Public Function Create(getriebeListe As ReadOnlyCollection(Of Getriebe)) As GetriebeSchlüsselFilterManager
        Return New GetriebeSchlüsselFilterManager(getriebeListe, _getriebeFeldFilterFactory)
    End Function

End Class

Public Class GetriebeSchlüsselFilterManager

    ''' <summary>
    ''' Series records loaded once from the repository, used only to turn the gears' Serie values
    ''' into sortable GetriebeBaureihe entries.
    ''' </summary>
    Private ReadOnly _alleBaureihen As List(Of GetriebeBaureihe)

    Private _ausgewählteBaureihe As String
    Private _vorherigeBaureihe As String
    Private _ausgewählteBaugröße As Integer?
    Private _vorherigeBaugröße As Integer?
    Private _ausgewählteÜbersetzung As Double?
    Private _vorherigeÜbersetzung As Double?

    Private _alleGetriebe As ReadOnlyCollection(Of Getriebe)
    Private _feldFilterHelper As FeldFilterHelper(Of GetriebeFeld, Getriebe)

    ''' <summary>
    ''' Choice lists derived from the stage arrays below; they are reset together with them.
    ''' </summary>
    Private ReadOnly _verfuegbareBaureihen As ResettableLazy(Of List(Of GetriebeBaureihe))
    Private ReadOnly _verfuegbareBaugroessen As ResettableLazy(Of List(Of Integer))
    Private ReadOnly _verfuegbareUebersetzungen As ResettableLazy(Of List(Of Double))
    Private ReadOnly _verfuegbareGetriebe As ResettableLazy(Of ReadOnlyCollection(Of Getriebe))

    ''' <summary>
    ''' Stage arrays, each built from the previous stage's array, so the three form a chain from all
    ''' gears down to the Übersetzung level.
    ''' </summary>
    Private ReadOnly _verfuegbareGetriebeFuerBaureihenAuswahl As ResettableLazy(Of Getriebe())
    Private ReadOnly _verfuegbareGetriebeFuerBaugroessenAuswahl As ResettableLazy(Of Getriebe())
    Private ReadOnly _verfuegbareGetriebeFuerUebersetzungenAuswahl As ResettableLazy(Of Getriebe())

    Public Sub New(getriebeListe As ReadOnlyCollection(Of Getriebe), getriebeFeldFilterFactory As IFeldFilterFactory(Of GetriebeFeld, Getriebe))

        ' Runs first so the helper exists before any stage can be computed; the helper is given
        ' GetAusgewaehlterWert as a callback into this manager's selections.
        FeldFilterHelperAktualisieren(getriebeFeldFilterFactory)

        Me._alleGetriebe = getriebeListe
        Me._alleBaureihen = Repositories.Current.GetriebeRepository.GetGetriebeBaureihen().ToList()

        ' These lambdas refer to stage fields that are assigned further down, which works only
        ' because the values are computed on first read and not here.
        Me._verfuegbareBaureihen = New ResettableLazy(Of List(Of GetriebeBaureihe))(
            Function()
                ' The inner join drops gears whose Serie has no repository record. Distinct
                ' collapses the repeated matches when several gears share a series, and Sortierung
                ' sets the order.
                Return (From g In _verfuegbareGetriebeFuerBaureihenAuswahl.Value
                        Join reihe In _alleBaureihen
                        On g.Serie Equals reihe.Serie
                        Select reihe).
                    Distinct().
                    OrderBy(Function(b) b.Sortierung).
                    ToList()
            End Function)

        Me._verfuegbareBaugroessen = New ResettableLazy(Of List(Of Integer))(
            Function()
                Return (From g In _verfuegbareGetriebeFuerBaugroessenAuswahl.Value
                        Select g.Baugroesse).
                    Distinct().
                    OrderBy(Function(z) z).
                    ToList()
            End Function)

        Me._verfuegbareUebersetzungen = New ResettableLazy(Of List(Of Double))(
            Function()
                Return (From g In _verfuegbareGetriebeFuerUebersetzungenAuswahl.Value
                        Select g.Uebersetzung).
                    Distinct().
                    OrderBy(Function(z) z).
                    ToList()
            End Function)

        ' The final gear list is built separately from the three choice lists.
        Me._verfuegbareGetriebe = New ResettableLazy(Of ReadOnlyCollection(Of Getriebe))(AddressOf GetVerfuegbareGetriebe)

        Me._verfuegbareGetriebeFuerBaureihenAuswahl = New ResettableLazy(Of Getriebe())(Function() GetVerfuegbareBaureihen.ToArray())
        Me._verfuegbareGetriebeFuerBaugroessenAuswahl = New ResettableLazy(Of Getriebe())(Function() GetVerfuegbareBaugroessen.ToArray())
        Me._verfuegbareGetriebeFuerUebersetzungenAuswahl = New ResettableLazy(Of Getriebe())(Function() GetVerfuegbareUebersetzungen.ToArray())

    End Sub

    Public Sub New(getriebeListe As ReadOnlyCollection(Of Getriebe), baureihe As String, baugröße As Integer?, übersetzung As Double?, getriebeFeldFilterFactory As IFeldFilterFactory(Of GetriebeFeld, Getriebe))
        ' Builds the full lazy chain first; the selections are then stored directly below.
        Me.New(getriebeListe, getriebeFeldFilterFactory)

        ' Bypassing the setters means no defaults are picked, so the given values may lie outside
        ' the offered lists, and the Rot flags then report them.
        Me._ausgewählteBaureihe = baureihe
        Me._ausgewählteBaugröße = baugröße
        Me._ausgewählteÜbersetzung = übersetzung
    End Sub

    Public Property AusgewählteBaureihe As String
        Get
            Return Me._ausgewählteBaureihe
        End Get
        Set
            ' The old value is recorded before the new one is stored.
            _vorherigeBaureihe = _ausgewählteBaureihe
            _ausgewählteBaureihe = Value

            ' Clearing the Baureihe leaves the lower selections as they are and only refreshes the
            ' caches.
            If String.IsNullOrEmpty(Value) Then
                AktualisiereVerfügbareGetriebe()
            Else
                ' The lower selections are cleared before the reset, so the recomputed Baugröße
                ' list is built without them. Afterwards each old value is kept if it is still
                ' offered; otherwise the first offered value is taken. For example, an old
                ' Baugröße of 5 with a new list of [3, 7] gives 3.
                Dim bisherigeBaugröße As Integer?
                Dim bisherigeÜbersetzung As Double?

                bisherigeBaugröße = _ausgewählteBaugröße
                _ausgewählteBaugröße = Nothing
                bisherigeÜbersetzung = _ausgewählteÜbersetzung
                _ausgewählteÜbersetzung = Nothing

                AktualisiereVerfügbareGetriebe()

                If Not bisherigeBaugröße.HasValue OrElse Not VerfügbareBaugrößen.Contains(bisherigeBaugröße.Value) Then
                    _ausgewählteBaugröße = GetStandardBaugröße()
                Else
                    _ausgewählteBaugröße = bisherigeBaugröße.Value
                End If

                ' This is read only after the Baugröße is settled, so the Übersetzung list
                ' reflects the newly chosen Baugröße.
                If Not bisherigeÜbersetzung.HasValue OrElse Not VerfügbareÜbersetzungen.Contains(bisherigeÜbersetzung.Value) Then
                    _ausgewählteÜbersetzung = GetStandardÜbersetzung()
                Else
                    _ausgewählteÜbersetzung = bisherigeÜbersetzung.Value
                End If
            End If

        End Set
    End Property

    Public Property AusgewählteBaugröße As Integer?
        Get
            Return Me._ausgewählteBaugröße
        End Get
        Set
            _vorherigeBaugröße = _ausgewählteBaugröße
            _ausgewählteBaugröße = Value

            ' Clearing the Baugröße keeps the Übersetzung as it is.
            If Not _ausgewählteBaugröße.HasValue Then
                AktualisiereVerfügbareGetriebe()
            Else
                Dim bisherigeÜbersetzung As Double?

                ' Same keep-or-default step as in the Baureihe setter, applied to the one level
                ' below.
                bisherigeÜbersetzung = _ausgewählteÜbersetzung
                _ausgewählteÜbersetzung = Nothing

                AktualisiereVerfügbareGetriebe()

                If Not bisherigeÜbersetzung.HasValue OrElse Not VerfügbareÜbersetzungen.Contains(bisherigeÜbersetzung.Value) Then
                    _ausgewählteÜbersetzung = GetStandardÜbersetzung()
                Else
                    _ausgewählteÜbersetzung = bisherigeÜbersetzung.Value
                End If
            End If
        End Set
    End Property

    Public Property AusgewählteÜbersetzung As Double?
        Get
            Return Me._ausgewählteÜbersetzung
        End Get
        Set
            _vorherigeÜbersetzung = _ausgewählteÜbersetzung
            _ausgewählteÜbersetzung = Value
            ' This is the lowest level, so there is nothing beneath it to re-pick.
            AktualisiereVerfügbareGetriebe()
        End Set
    End Property

    Public Property AlleGetriebe As ReadOnlyCollection(Of Getriebe)
        Get
            Return Me._alleGetriebe
        End Get
        Set
            ' Selections are kept; if they no longer fit the new list, the Rot flags show it.
            Me._alleGetriebe = Value
            AktualisiereVerfügbareGetriebe()
        End Set
    End Property

    Public ReadOnly Property VerfügbareGetriebe() As ReadOnlyCollection(Of Getriebe)
        Get
            Return _verfuegbareGetriebe.Value
        End Get
    End Property

    Public ReadOnly Property VerfügbareBaureihen As List(Of GetriebeBaureihe)
        Get
            Return _verfuegbareBaureihen.Value
        End Get
    End Property

    Public ReadOnly Property VerfügbareBaugrößen As List(Of Integer)
        Get
            Return _verfuegbareBaugroessen.Value
        End Get
    End Property

    Public ReadOnly Property VerfügbareÜbersetzungen As List(Of Double)
        Get
            Return _verfuegbareUebersetzungen.Value
        End Get
    End Property

    ''' <summary>
    ''' True when a Baureihe is chosen but is not among the offered ones; an empty choice is never
    ''' red.
    ''' </summary>
    Public ReadOnly Property BaureiheRot As Boolean
        Get
            If String.IsNullOrEmpty(_ausgewählteBaureihe) Then Return False
            Return Not VerfügbareBaureihen.Select(Function(b) b.Serie).Contains(_ausgewählteBaureihe)
        End Get
    End Property

    Public ReadOnly Property BaugrößeRot As Boolean
        Get
            If Not _ausgewählteBaugröße.HasValue Then Return False
            ' Red propagates downward: a red Baureihe makes any set Baugröße red, and a red
            ' Baugröße makes any set Übersetzung red.
            Return Not VerfügbareBaugrößen.Contains(_ausgewählteBaugröße.Value) OrElse BaureiheRot
        End Get
    End Property

    Public ReadOnly Property ÜbersetzungRot As Boolean
        Get
            If Not _ausgewählteÜbersetzung.HasValue Then Return False
            Return Not VerfügbareÜbersetzungen.Contains(_ausgewählteÜbersetzung.Value) OrElse BaugrößeRot
        End Get
    End Property

    ''' <summary>
    ''' Only discards the cached stages and lists; each is rebuilt from the current selections on
    ''' its next read.
    ''' </summary>
    Public Sub AktualisiereVerfügbareGetriebe()
        Me._verfuegbareGetriebeFuerBaureihenAuswahl.Reset()
        Me._verfuegbareBaureihen.Reset()

        Me._verfuegbareGetriebeFuerBaugroessenAuswahl.Reset()
        Me._verfuegbareBaugroessen.Reset()

        Me._verfuegbareGetriebeFuerUebersetzungenAuswahl.Reset()
        Me._verfuegbareUebersetzungen.Reset()

        Me._verfuegbareGetriebe.Reset()
    End Sub

    Private Function GetVerfuegbareBaureihen() As IEnumerable(Of Getriebe)
        Return GetGetriebeMitFilter(_alleGetriebe, GetriebeFeld.Baureihe, Nothing)
    End Function

    Private Function GetVerfuegbareBaugroessen() As IEnumerable(Of Getriebe)
        Return GetGetriebeMitFilter(_verfuegbareGetriebeFuerBaureihenAuswahl.Value, GetriebeFeld.Baugröße, GetriebeFeld.Baureihe)
    End Function

    Private Function GetVerfuegbareUebersetzungen() As IEnumerable(Of Getriebe)
        Return GetGetriebeMitFilter(_verfuegbareGetriebeFuerBaugroessenAuswahl.Value, GetriebeFeld.Übersetzung, GetriebeFeld.Baugröße)
    End Function

    ''' <summary>
    ''' Applies the parent level's selection first and then the field filter for this level's own
    ''' field. With no parent, as for the Baureihe stage, the source goes straight to the field
    ''' filter.
    ''' </summary>
    Private Function GetGetriebeMitFilter(source As IEnumerable(Of Getriebe), feld As GetriebeFeld, parentFeldAuswahlFilter As GetriebeFeld?) As IEnumerable(Of Getriebe)
        Dim result = source

        If parentFeldAuswahlFilter.HasValue Then
            result = GetGetriebeMitAuswahlFilter(result, parentFeldAuswahlFilter.Value)
        End If

        Return _feldFilterHelper.FeldFilterAnwenden(result, feld)
    End Function

    Private Function GetGetriebeMitAuswahlFilter(source As IEnumerable(Of Getriebe), feld As GetriebeFeld) As IEnumerable(Of Getriebe)
        Dim wert = GetAusgewaehlterWert(feld)

        ' No selection means no narrowing at this level.
        If String.IsNullOrEmpty(wert) Then Return source

        ' Matching compares strings: a gear passes only if its field's OptionSelector yields
        ' exactly the text from GetAusgewaehlterWert, for example the Double's ToString output for
        ' Übersetzung.
        Return source.Where(Function(g) GetriebeFeldEinstellungen.Instance.GetFeldEinstellung(feld).OptionSelector.Invoke(g) = wert)

    End Function

    ''' <summary>
    ''' Returns the first offered size, which is the smallest because the list is sorted ascending;
    ''' First raises InvalidOperationException if nothing is offered.
    ''' </summary>
    Private Function GetStandardBaugröße() As Integer
        Return VerfügbareBaugrößen.First()
    End Function

    ''' <summary>
    ''' Returns the smallest offered ratio, under the same empty-list behaviour as
    ''' GetStandardBaugröße.
    ''' </summary>
    Private Function GetStandardÜbersetzung() As Double
        Return VerfügbareÜbersetzungen.First()
    End Function

    ''' <summary>
    ''' Gives each selection as text for filtering; an unset nullable value yields Nothing, which
    ''' the callers treat as no selection.
    ''' </summary>
    Private Function GetAusgewaehlterWert(feld As GetriebeFeld) As String
        Select Case feld
            Case GetriebeFeld.Baureihe
                Return AusgewählteBaureihe
            Case GetriebeFeld.Baugröße
                Return AusgewählteBaugröße?.ToString()
            Case GetriebeFeld.Übersetzung
                Return AusgewählteÜbersetzung?.ToString()
            Case Else
                ' Any other field has no selection kept in this manager.
                Throw New UnhandledEnumValueException(feld)
        End Select
    End Function

    ''' <summary>
    ''' Applies the Übersetzung selection to the last stage, then the field filters for every other
    ''' GetriebeFeld value. The result is copied into a read-only list so the cached value does not
    ''' re-run the query.
    ''' </summary>
    Private Function GetVerfuegbareGetriebe() As ReadOnlyCollection(Of Getriebe)

        Dim result = GetGetriebeMitAuswahlFilter(_verfuegbareGetriebeFuerUebersetzungenAuswahl.Value, GetriebeFeld.Übersetzung)

        result = _feldFilterHelper.FeldFilterAnwenden(result, PELNOVAN.Tools.Enums.Tools.GetEnumValuesExcept({GetriebeFeld.Baureihe, GetriebeFeld.Baugröße, GetriebeFeld.Übersetzung}))

        Return result.ToList().AsReadOnly()
    End Function

    ''' <summary>
    ''' The constructor calls this before the lazy stages are set up.
    ''' </summary>
    Private Sub FeldFilterHelperAktualisieren(factory As IFeldFilterFactory(Of GetriebeFeld, Getriebe))
        Me._feldFilterHelper = New FeldFilterHelper(Of GetriebeFeld, Getriebe)(factory, AddressOf GetAusgewaehlterWert)
    End Sub

End Class
End Namespace
