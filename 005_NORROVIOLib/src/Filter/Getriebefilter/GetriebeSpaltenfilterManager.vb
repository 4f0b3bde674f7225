' Keeps a full gear list in step with repository add and delete events and rebuilds a filtered
' read-only snapshot from the column-filter descriptors held by SpaltenfilterBase. Each filter
' descriptor narrows the list in turn, so descriptors combine with AND. A composite descriptor
' combines up to two of its child conditions with its own operator and may negate the result. The
' constructor supplies an empty filter list and a default sort when given Nothing, and Dispose
' detaches the repository handler it registered.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.MotorGetriebe
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Repositories
Imports Telerik.WinControls.Data
Imports PELNOVAN.Tools

Namespace Filter.Getriebefilter
    Partial Public Class GetriebeSpaltenfilterManager
        Inherits SpaltenfilterBase

        Implements IDisposable

        ' === Felder === ' 

#Region "Felder"

        ''' <summary>
        ''' Copy of the constructor input that only repository events change afterwards; each filter
        ''' run starts from it.
        ''' </summary>
        Private ReadOnly _alleGetriebe As List(Of Getriebe)
        ''' <summary>
        ''' Filter result, replaced with a new snapshot on each run; it starts as the constructor's
        ''' input collection itself.
        ''' </summary>
        Private _verfügbareGetriebe As ReadOnlyCollection(Of Getriebe)

#End Region ' Felder '

        ' === Konstruktor === '

#Region "Konstruktor"

        Sub New(getriebeliste As ReadOnlyCollection(Of Getriebe),
                filterDescriptors As List(Of FilterDescriptor),
                sortDescriptors As List(Of SortDescriptor))

            _alleGetriebe = getriebeliste.ToList()
            _verfügbareGetriebe = getriebeliste

            ' Nothing means no column filter, so every gear passes.
            If filterDescriptors Is Nothing Then
                filterDescriptors = New List(Of FilterDescriptor)
            End If

            Me.FilterDescriptors = filterDescriptors


            ' Falls back to the ascending product-key sort.
            If sortDescriptors Is Nothing Then
                sortDescriptors = GetStandardSortDescriptors()
            End If

            Me.SortDescriptors = sortDescriptors

            ' Stays registered until Dispose removes it.
            AddHandler GetriebeRepository.GetriebeGeändert, AddressOf GetriebeGeändert
        End Sub

#End Region ' Konstruktor '

        ' === Eigenschaften === '

        ''' <summary>Alle verfügbaren, auch nicht passende</summary>
        Public ReadOnly Property VerfügbareGetriebe As ReadOnlyCollection(Of Getriebe)
            Get
                Return _verfügbareGetriebe
            End Get
        End Property

        ''' <summary>
        ''' Built anew on each read, so changes to a returned dictionary do not affect later reads.
        ''' It maps short column names to member paths, e.g. AuslastungT2max to
        ''' DrehmomentGetriebeErgebnis.T2Max.
        ''' </summary>
        Public Overrides ReadOnly Property NameOverrides As Dictionary(Of String, String)
            Get
                Return New Dictionary(Of String, String) From {
                    {"AuslastungT2N", "T2N"},
                    {"AuslastungT2max", "DrehmomentGetriebeErgebnis.T2Max"},
                    {"Auslastungn1Max", "DrehmomentGetriebeErgebnis.n1Max"},
                    {"AuslastungT2Z", "DrehmomentGetriebeErgebnis.T2Z"},
                    {"AuslastungLebensdauer", "DrehmomentGetriebeErgebnis.Lebensdauer"},
                    {"n1D", "DrehmomentGetriebeErgebnis.n1D"},
                    {"T2D", "DrehmomentGetriebeErgebnis.T2D"}
                }
            End Get
        End Property

#Region "Ereignismethoden"
        ''' <summary>
        ''' Adds or removes the event's gear, leaves the list alone for edits and throws on an
        ''' unknown token, then re-runs the column filter; List.Remove drops only the first equal
        ''' entry.
        ''' </summary>
        Private Sub GetriebeGeändert(sender As Object, e As MotorGetriebeChangedEventArgs)
            Select Case e.Token
                Case MotorGetriebeChangeToken.Hinzugefügt
                    _alleGetriebe.Add(e.Getriebe)

                Case MotorGetriebeChangeToken.Gelöscht
                    _alleGetriebe.Remove(e.Getriebe)

                Case MotorGetriebeChangeToken.Bearbeitet ' OK

                Case Else
                    Throw New UnhandledEnumValueException(e.Token)
            End Select

            ElementeEinschraenken()
        End Sub
#End Region

#Region "Spaltenfilter"


        Protected Overrides Sub ElementeEinschraenken()
            ' Each descriptor below adds one Where, so a gear must satisfy every descriptor to
            ' remain.
            Dim gefiltert As IEnumerable(Of Getriebe) = _alleGetriebe.ToList()
            For Each f As FilterDescriptor In FilterDescriptors
                ' The local copy gives each deferred lambda its own descriptor; the lambdas run
                ' only at the ToList after the loop has finished.
                Dim desc As FilterDescriptor = f
                Dim compDeskriptor As CompositeFilterDescriptor = TryCast(desc, CompositeFilterDescriptor)
                If compDeskriptor Is Nothing Then
                    gefiltert = gefiltert.Where(Function(g) GetLinqCondition(desc, g).Invoke())
                Else
                    ' Negation follows De Morgan: a negated OR keeps gears matching neither
                    ' condition, and a negated AND keeps gears failing at least one. For example,
                    ' negating size 44 AND a given housing keeps a size-44 gear that has any other
                    ' housing.
                    If compDeskriptor.OperatorNegierung Then
                        If compDeskriptor.FilterDescriptors.Count > 1 Then
                            Select Case compDeskriptor.LogischerOperator
                                Case FilterLogicalOperator.Or
                                    'Hier müssen alle Baudaten gesucht werden, wo keiner der Filter App.NewVersion ist.
                                    gefiltert = gefiltert.Where(Function(g) (Not GetLinqCondition(compDeskriptor.FilterDescriptors(0), g).Invoke()) _
                                                                        AndAlso (Not GetLinqCondition(compDeskriptor.FilterDescriptors(1), g).Invoke()))


                                Case FilterLogicalOperator.And
                                    'Hier müssen alle Baudaten gesucht werden, wo beide Filter (oft ist dies das selbe Feld z.B. Gehäuseart, Baugröße = 44, Gehäuseart = App.NewVersion) nicht zutrifft
                                    gefiltert = gefiltert.Where(Function(g) (Not GetLinqCondition(compDeskriptor.FilterDescriptors(0), g).Invoke()) _
                                                                        OrElse (Not GetLinqCondition(compDeskriptor.FilterDescriptors(1), g).Invoke()))

                                Case Else
                                    Throw New UnhandledEnumValueException(compDeskriptor.LogischerOperator)
                            End Select
                        Else
                            ' A negated composite with one child keeps the gears for which that
                            ' child fails.
                            gefiltert = gefiltert.Where(Function(g) (Not GetLinqCondition(compDeskriptor.FilterDescriptors(0), g).Invoke()))
                        End If
                    Else
                        ' Without negation the conditions combine directly, and a single child
                        ' acts like a plain descriptor.
                        If compDeskriptor.FilterDescriptors.Count > 1 Then
                            Select Case compDeskriptor.LogischerOperator
                                Case FilterLogicalOperator.And
                                    gefiltert = gefiltert.Where(Function(g) GetLinqCondition(compDeskriptor.FilterDescriptors(0), g).Invoke() _
                                                                        AndAlso GetLinqCondition(compDeskriptor.FilterDescriptors(1), g).Invoke())


                                Case FilterLogicalOperator.Or
                                    gefiltert = gefiltert.Where(Function(g) GetLinqCondition(compDeskriptor.FilterDescriptors(0), g).Invoke() _
                                                                        OrElse GetLinqCondition(compDeskriptor.FilterDescriptors(1), g).Invoke())

                                Case Else
                                    Throw New UnhandledEnumValueException(compDeskriptor.LogischerOperator)
                            End Select
                        Else
                            gefiltert = gefiltert.Where(Function(g) GetLinqCondition(compDeskriptor.FilterDescriptors(0), g).Invoke())
                        End If
                    End If

                End If
            Next

            ' ToList evaluates the chained conditions once, so later changes to _alleGetriebe show
            ' only after the next run.
            _verfügbareGetriebe = gefiltert.ToList.AsReadOnly()
        End Sub

        ''' <summary>
        ''' Used by the constructor when no sort descriptors are given.
        ''' </summary>
        Public Overrides Function GetStandardSortDescriptors() As List(Of SortDescriptor)
            Return New List(Of SortDescriptor) From {
                    New SortDescriptor("Getriebe.Produktschluessel", ListSortDirection.Ascending)
                }
        End Function

#End Region

#Region "IDisposable"

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stops repository changes from reaching this instance and re-running its column
            ' filter.
            RemoveHandler GetriebeRepository.GetriebeGeändert, AddressOf GetriebeGeändert
        End Sub

#End Region
    End Class
End Namespace
