' Maintains the working set of gears for a product filter: a full list kept in step with
' repository add and delete events, and a filtered read-only snapshot rebuilt from it. Each
' assignment to FilterAktiv or FilterArgs, each repository event and each swap of the field-filter
' factory ends in GetriebeEinschränken. That method applies the criteria from the args, then the
' field filter, stores the snapshot and derives VerfügbareOptionen from it. The field-filter
' helper must exist before any re-filter runs, so the constructor builds it first. Dispose
' detaches the repository handler registered in the constructor.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.MotorGetriebe
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Repositories
Imports NLog
Imports PELNOVAN.Tools

Namespace Filter.Getriebefilter

    Partial Public Class GetriebeProduktfilterManager
        Implements IDisposable

        ' === Felder === '

#Region "Felder"

        Private Shared ReadOnly Logger As Logger = LogManager.GetCurrentClassLogger()

        ''' <summary>
        ''' Full gear set, a copy of the constructor input that only GetriebeGeändert changes
        ''' afterwards; every filter run starts from it.
        ''' </summary>
        Private ReadOnly _alleGetriebe As List(Of Getriebe)
        ''' <summary>
        ''' Last filter result, replaced as a whole on each run rather than modified, so a snapshot
        ''' a caller already holds does not change.
        ''' </summary>
        Private _verfügbareGetriebe As ReadOnlyCollection(Of Getriebe)

        ''' <summary>
        ''' Rebuilt from _verfügbareGetriebe on every filter run; the two stay consistent only
        ''' because GetriebeEinschränken sets both together.
        ''' </summary>
        Private _verfügbareOptionen As VerfügbareOptionen

        Private _args As GetriebeProduktfilterArgs
        Private _filterAktiv As Boolean
        ''' <summary>
        ''' Applied after the criteria filter on every run, whether or not FilterAktiv is set.
        ''' </summary>
        Private _feldFilterHelper As FeldFilterHelper(Of Auswahl.GetriebeFeld, Getriebe)

#End Region ' Felder '


        ' === Konstruktor === '

#Region "Konstruktor"

        Public Sub New(startGetriebemenge As ReadOnlyCollection(Of Getriebe), args As GetriebeProduktfilterArgs)
            ' The copy lets repository events add and remove entries without touching the caller's
            ' collection; until the first filter run the snapshot is the caller's collection
            ' itself.
            _alleGetriebe = startGetriebemenge.ToList()
            _verfügbareGetriebe = startGetriebemenge
            ' The helper must exist before the setters below, because each of them runs
            ' GetriebeEinschränken, which calls it; False skips a run here since those setters
            ' re-filter anyway.
            FeldFilterHelperAktualisieren(NoFeldFilterFactory(Of Auswahl.GetriebeFeld, Getriebe).Instance, False)

            ' _filterAktiv is still False here, so this setter's run passes every gear straight to
            ' the field filter; the next line then runs the real criteria.
            FilterArgs = GetStandardEinstellungen(False)
            FilterAktiv = True

            ' Stays registered for the life of the instance until Dispose removes it.
            AddHandler GetriebeRepository.GetriebeGeändert, AddressOf GetriebeGeändert
        End Sub

#End Region ' Konstruktor '


        ' === Öffentliche Methoden === '

#Region "Öffentliche Methoden"

        ''' <summary>
        ''' Builds default args from the repository's gear details, with the lifecycle filter
        ''' limited to current gears; Reset and a Nothing assignment to FilterArgs both end up here.
        ''' </summary>
        Public Shared Function GetStandardEinstellungen(mitSondergetriebe As Boolean) As GetriebeProduktfilterArgs
            Return New GetriebeProduktfilterArgs(Repositories.Current.GetriebeRepository.GetGetriebeDetails, GetriebeLifecycleFilter.Aktuell)
        End Function

#End Region ' Öffentliche Methoden '


        ' === Eigenschaften === '

#Region "Eigenschaften"

        ''' <summary>
        ''' Wraps the live full list, so it reflects later add and delete events rather than the
        ''' filter result.
        ''' </summary>
        Public ReadOnly Property AlleGetriebe As ReadOnlyCollection(Of Getriebe)
            Get
                Return _alleGetriebe.AsReadOnly()
            End Get
        End Property

        ''' <summary>Alle verfügbaren, auch nicht passende</summary>
        Public ReadOnly Property VerfügbareGetriebe As ReadOnlyCollection(Of Getriebe)
            Get
                Return _verfügbareGetriebe
            End Get
        End Property

        ''' <summary>
        ''' Distinct ratios over all gears, ignoring the filter, sorted in the given direction; e.g.
        ''' ratios 10, 5, 10 give [5, 10] ascending and [10, 5] descending. As the default property
        ''' it is read as manager(direction).
        ''' </summary>
        Default Public ReadOnly Property AlleÜbersetzungen(sortOrder As ListSortDirection) As List(Of Double)
            Get
                Dim übersetzungen As IEnumerable(Of Double) = From g In AlleGetriebe
                                                              Select g.Uebersetzung
                                                              Distinct
                If sortOrder = ListSortDirection.Ascending Then
                    Return (From wert In übersetzungen Order By wert Ascending).ToList()
                Else
                    Return (From wert In übersetzungen Order By wert Descending).ToList()
                End If
            End Get
        End Property

        ''' <summary>
        ''' Same as the ratio list but for backlash values, also taken from the unfiltered set.
        ''' </summary>
        Public ReadOnly Property AlleVerdrehspiele(sortOrder As ListSortDirection) As List(Of Double)
            Get
                Dim verdrehspiele As IEnumerable(Of Double) = From g In AlleGetriebe
                                                              Select g.Verdrehspiel
                                                              Distinct
                If sortOrder = ListSortDirection.Ascending Then
                    Return (From wert In verdrehspiele Order By wert Ascending).ToList()
                Else
                    Return (From wert In verdrehspiele Order By wert Descending).ToList()
                End If
            End Get
        End Property

        Public Property FilterAktiv As Boolean
            Get
                Return _filterAktiv
            End Get
            Set(value As Boolean)
                ' Every assignment re-filters, even when the value does not change.
                _filterAktiv = value
                GetriebeEinschränken()
            End Set
        End Property

        Public Property FilterArgs As GetriebeProduktfilterArgs
            Get
                Return _args
            End Get
            Set(value As GetriebeProduktfilterArgs)
                ' Nothing means reset to defaults, so _args is never Nothing after this setter
                ' runs.
                If value Is Nothing Then
                    _args = GetStandardEinstellungen(Not FilterAktiv)
                Else
                    _args = value
                End If

                GetriebeEinschränken()
            End Set
        End Property

        Public ReadOnly Property VerfügbareOptionen As VerfügbareOptionen
            Get
                Return _verfügbareOptionen
            End Get
        End Property

#End Region ' Eigenschaften '


        ' === Ereignismethoden === '

#Region "Ereignismethoden"

        ''' <summary>
        ''' List.Remove drops only the first entry equal to e.Getriebe and does nothing if there is
        ''' none.
        ''' </summary>
        Private Sub GetriebeGeändert(sender As Object, e As MotorGetriebeChangedEventArgs)
            Select Case e.Token
                Case MotorGetriebeChangeToken.Hinzugefügt
                    _alleGetriebe.Add(e.Getriebe)

                Case MotorGetriebeChangeToken.Gelöscht
                    _alleGetriebe.Remove(e.Getriebe)

                ' An edit leaves the list as it is; only the re-filter below runs.
                Case MotorGetriebeChangeToken.Bearbeitet ' OK

                Case Else
                    ' An unknown token throws before any re-filter takes place.
                    Throw New UnhandledEnumValueException(e.Token)
            End Select

            GetriebeEinschränken()
        End Sub

#End Region ' Ereignismethoden '


        ' === Helper === '

#Region "Helper"

        ''' <summary>
        ''' Series names of all repository gear series, in the order of their Sortierung value.
        ''' </summary>
        Public Function GetDefaultGetriebeBaureihen() As String()
            Return Repositories.Current.GetriebeRepository.GetGetriebeBaureihen() _
                .OrderBy(Function(baureihe) baureihe.Sortierung) _
                .Select(Function(baureihe) baureihe.Serie).ToArray()
        End Function

        ''' <summary>
        ''' Criteria apply only while FilterAktiv is set, and a gear must pass all of them. The
        ''' min/max bounds are inclusive: with VerdrehspielMin 3 and VerdrehspielMax 5, a gear with
        ''' backlash 5 stays and one with 5.1 drops.
        ''' </summary>
        Public Sub GetriebeEinschränken()
            Dim gefiltert As IEnumerable(Of Getriebe)

            If FilterAktiv Then
                gefiltert = From g In _alleGetriebe
                            Where _args.Baureihen.Contains(g.Serie) AndAlso
                            _args.AbtriebswellenAusführungen.Contains(g.OP_AbW) AndAlso
                             _args.Getriebetypen.Contains(g.Getriebetyp) AndAlso
                             GetriebeIstInAktuellemLifecycleFilter(g) AndAlso
                             g.Verdrehspiel >= _args.VerdrehspielMin AndAlso g.Verdrehspiel <= _args.VerdrehspielMax AndAlso
                             g.Uebersetzung >= _args.ÜbersetzungMin AndAlso g.Uebersetzung <= _args.ÜbersetzungMax AndAlso
                             _args.Schutzarten.Contains(g.Schutzart)
                            Select g
            Else
                gefiltert = _alleGetriebe
            End If

            ' Runs over every GetriebeFeld value, also when FilterAktiv is False, so it can still
            ' narrow an otherwise unfiltered list.
            gefiltert = _feldFilterHelper.FeldFilterAnwenden(gefiltert, PELNOVAN.Tools.Enums.Tools.GetEnumValues(Of Auswahl.GetriebeFeld)())
            ' Materialising fixes the result, so the deferred query is not re-run against a list
            ' that later events change.
            _verfügbareGetriebe = gefiltert.ToList.AsReadOnly

            Logger.Debug("Neue Getriebemenge: [{0}]", _verfügbareGetriebe.Count)

            _verfügbareOptionen = New VerfügbareOptionen(_verfügbareGetriebe)
        End Sub

        ''' <summary>
        ''' Abgekuendigt accepts both discontinued statuses, including the service phase. An unknown
        ''' setting throws, which aborts the whole filter run.
        ''' </summary>
        Private Function GetriebeIstInAktuellemLifecycleFilter(getriebe As Getriebe) As Boolean
            Select Case _args.LifecycleFilter
                Case GetriebeLifecycleFilter.Alle
                    Return True

                Case GetriebeLifecycleFilter.Aktuell
                    Return getriebe.Lifecycle_Status = NORROVIO.DriveControl.GetriebeLifecycleStatus.Aktiv

                Case GetriebeLifecycleFilter.Abgekuendigt
                    Return getriebe.Lifecycle_Status = NORROVIO.DriveControl.GetriebeLifecycleStatus.Abgekuendigt _
                        OrElse getriebe.Lifecycle_Status = NORROVIO.DriveControl.GetriebeLifecycleStatus.AbgekuendigtServicePhase

                Case Else
                    Throw New UnhandledEnumValueException(_args.LifecycleFilter)
            End Select
        End Function

#End Region ' Helper '


        ' === IFilterManager === '

#Region "IFilterManager"

        Public Sub Reset()
            ' Goes through the FilterArgs setter, which swaps in the defaults and re-filters.
            FilterArgs = Nothing
        End Sub

#End Region ' IFilterManager '


        ' === IGetriebeFilterManager === '

#Region "IGetriebeFilterManager"

        Public Sub AktualisiereGetriebeFeldFilterFactory(getriebeFeldFilterFactory As IFeldFilterFactory(Of Auswahl.GetriebeFeld, Getriebe))
            FeldFilterHelperAktualisieren(getriebeFeldFilterFactory)
        End Sub

        Private Sub FeldFilterHelperAktualisieren(feldFilterFactory As IFeldFilterFactory(Of Auswahl.GetriebeFeld, Getriebe),
                                                  Optional getriebeAktualisieren As Boolean = True)
            ' Replaces the helper as a whole, binding it to the given factory and
            ' GetAusgewaehlterWert.
            _feldFilterHelper = New FeldFilterHelper(Of Auswahl.GetriebeFeld, Getriebe)(feldFilterFactory, AddressOf GetAusgewaehlterWert)
            If getriebeAktualisieren Then
                GetriebeEinschränken()
            End If
        End Sub

#End Region ' IGetriebeFilterManager '


        ' === IDisposable === '

#Region "IDisposable"

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Without this the repository event keeps a reference to the manager and keeps
            ' re-filtering it on every change.
            RemoveHandler GetriebeRepository.GetriebeGeändert, AddressOf GetriebeGeändert
        End Sub

#End Region ' IDisposable '

    End Class

End Namespace
