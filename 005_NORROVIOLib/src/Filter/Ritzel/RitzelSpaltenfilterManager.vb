' Keeps a fixed copy of all Ritzel entities and a filtered read-only view of them that is driven
' by column filter descriptors. Assigning FilterDescriptors through the base-class setter runs
' ElementeEinschraenken, which filters again from the full copy and replaces the view. The
' constructor first sets the view to the unfiltered input and only then assigns the descriptors,
' so the view holds a filtered result once construction ends. Sort descriptors are only stored; by
' default they sort ascending by Ritzel.
Imports System.Collections.ObjectModel
Imports Telerik.WinControls.Data
Imports System.ComponentModel
Imports PELNOVAN.Tools

Namespace Filter.Ritzel
Public Class RitzelSpaltenfilterManager
    Inherits SpaltenfilterBase

    ''' <summary>
    ''' A snapshot copied from the input and never changed after construction, so each filter pass
    ''' starts from all entities instead of narrowing an earlier result.
    ''' </summary>
    Private ReadOnly _alleRitzel As List(Of NORROVIO.DriveControl.Entities.Ritzel)
    ''' <summary>
    ''' Replaced as a whole on every filter pass; it starts out as the unfiltered input list.
    ''' </summary>
    Private _verfuegbareRitzel As ReadOnlyCollection(Of NORROVIO.DriveControl.Entities.Ritzel)

    Sub New(ritzelListe As ReadOnlyCollection(Of NORROVIO.DriveControl.Entities.Ritzel), filterDescriptors As List(Of FilterDescriptor), sortDescriptors As List(Of SortDescriptor))
        Me._alleRitzel = ritzelListe.ToList()
        Me._verfuegbareRitzel = ritzelListe

        ' An empty list still goes through the setter, whose filter pass has no descriptors to
        ' apply and so keeps every entity.
        If filterDescriptors Is Nothing Then
            filterDescriptors = New List(Of FilterDescriptor)
        End If
        Me.FilterDescriptors = filterDescriptors

        ' Only Nothing falls back to the default order; an empty list passed in is kept as it is.
        If sortDescriptors Is Nothing Then
            sortDescriptors = GetStandardSortDescriptors()
        End If
        Me.SortDescriptors = sortDescriptors
    End Sub

    Public ReadOnly Property VerfuegbareRitzel As ReadOnlyCollection(Of NORROVIO.DriveControl.Entities.Ritzel)
        Get
            Return _verfuegbareRitzel
        End Get
    End Property

    ''' <summary>
    ''' Applies the top-level descriptors one after another, each narrowing the result of the one
    ''' before, so they combine as AND. For example, with descriptors A and B only entities that
    ''' pass both remain.
    ''' </summary>
    Protected Overrides Sub ElementeEinschraenken()
        Dim verfuegbareRitzel = Me._alleRitzel.ToList()

        For Each fd In Me.FilterDescriptors

            ' Unterscheidung der verschiedenen Filtertypen
            Dim comp = TryCast(fd, CompositeFilterDescriptor)
            If comp Is Nothing Then
                ' GetLinqCondition returns a Func, hence the trailing () that evaluates it for
                ' each entity.
                verfuegbareRitzel = verfuegbareRitzel.Where(Function(g) GetLinqCondition(fd, g)()).ToList()

            ElseIf comp.OperatorNegierung Then

                ' Negieren eines Ausdrucks (NOT)
                ' Abbilden von [NOT (A OR B)] als [NOT A AND NOT B]
                ' Abbilden von [NOT (A AND B)] als [NOT A OR NOT B]

                If comp.FilterDescriptors.Count > 1 Then
                    ' Only the first two child descriptors of a composite are evaluated; any
                    ' further children do not take part.
                    Select Case comp.LogischerOperator
                        Case FilterLogicalOperator.And
                            ' NOT (A AND B) => NOT A OR NOT B
                            verfuegbareRitzel = verfuegbareRitzel.Where(Function(g) Not GetLinqCondition(comp.FilterDescriptors(0), g)() OrElse Not GetLinqCondition(comp.FilterDescriptors(1), g)()).ToList()

                        Case FilterLogicalOperator.Or
                            verfuegbareRitzel = verfuegbareRitzel.Where(Function(g) Not GetLinqCondition(comp.FilterDescriptors(0), g)() AndAlso Not GetLinqCondition(comp.FilterDescriptors(1), g)()).ToList()

                        Case Else
                            ' Reached only for operator values other than And and Or.
                            Throw New UnhandledEnumValueException(comp.LogischerOperator)
                    End Select

                Else
                    ' With a single child, the composite is that child's negation. An empty child
                    ' list throws here from the index access.
                    verfuegbareRitzel = verfuegbareRitzel.Where(Function(g) Not GetLinqCondition(comp.FilterDescriptors(0), g)()).ToList()
                End If

            Else
                If comp.FilterDescriptors.Count > 1 Then
                    ' Same two-child rule without negation: And keeps entities that match both
                    ' children, and Or keeps entities that match either.
                    Select Case comp.LogischerOperator
                        Case FilterLogicalOperator.And
                            verfuegbareRitzel = verfuegbareRitzel.Where(Function(g) GetLinqCondition(comp.FilterDescriptors(0), g)() AndAlso GetLinqCondition(comp.FilterDescriptors(1), g)()).ToList()

                        Case FilterLogicalOperator.Or
                            verfuegbareRitzel = verfuegbareRitzel.Where(Function(g) GetLinqCondition(comp.FilterDescriptors(0), g)() OrElse GetLinqCondition(comp.FilterDescriptors(1), g)()).ToList()

                        Case Else
                            Throw New UnhandledEnumValueException(comp.LogischerOperator)
                    End Select

                Else
                    ' A single child acts like a plain descriptor.
                    verfuegbareRitzel = verfuegbareRitzel.Where(Function(g) GetLinqCondition(comp.FilterDescriptors(0), g)()).ToList()
                End If
            End If
        Next

        ' Publishes a new read-only wrapper, so callers that still hold the previous collection
        ' keep the old result.
        Me._verfuegbareRitzel = verfuegbareRitzel.AsReadOnly
    End Sub

    Public Overrides Function GetStandardSortDescriptors() As List(Of SortDescriptor)
        Return New List(Of SortDescriptor) From {
            New SortDescriptor("Ritzel", ListSortDirection.Ascending)
        }
    End Function

    ''' <summary>
    ''' Maps grid column names to the entity property that is actually read, so a filter on
    ''' AuslastungTmax_Ritzel compares Tmax_Ritzel values. A new dictionary is built on each access.
    ''' </summary>
    Public Overrides ReadOnly Property NameOverrides() As Dictionary(Of String, String)
        Get
            Return New Dictionary(Of String, String) From {{"AuslastungTmax_Ritzel", "Tmax_Ritzel"},
                                                           {"AuslastungTmax_Schnittstelle", "Tmax_Schnittstelle"}}
        End Get
    End Property
End Class
End Namespace
