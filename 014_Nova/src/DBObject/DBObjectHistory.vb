' Collects an object's history entries, each wrapping either an NDM Generation or a
' ChildrenInfo.Child, grouped by ModifiedDate. AddGeneration and AddChildInfo append to the list
' for that date and create the list on first use. The SortedDictionary keeps dates ascending, so
' GenerationsGrouped enumerates oldest first. Within one date, entries keep the order in which
' they were added.
Imports Nova.NDM
Imports PELNOVAN.Tools

Namespace DBObject
    Public Class DBObjectHistory

        ''' <summary>
        ''' entry of history-list
        ''' </summary>
        Public Class HistoryEntry

            ''' <summary>
            ''' Each constructor sets only one of the two fields, so the other property returns
            ''' Nothing; that tells which kind of entry this is.
            ''' </summary>
            Sub New(pGeneration As Generation)
                mGeneration = pGeneration
            End Sub

            Sub New(pChild As ChildrenInfo.Child)
                mChild = pChild
            End Sub

            ReadOnly Property Generation As Generation
                Get
                    Return mGeneration
                End Get
            End Property

            ReadOnly Property Child As ChildrenInfo.Child
                Get
                    Return mChild
                End Get
            End Property

            Private mGeneration As Nova.NDM.Generation

            Private mChild As ChildrenInfo.Child

        End Class

        ''' <summary>
        ''' An instance of the <see cref="SortedDictionary(Of TKey, TValue)"/>-class to represent the object's history.
        ''' </summary>
        ReadOnly Property GenerationsGrouped As SortedDictionary(Of DateTime, List(Of HistoryEntry))
            Get
                Return mGenerationsGrouped
            End Get
        End Property

        Public Sub AddGeneration(pGeneration As NDM.Generation)

            ' The exact DateTime is the key, so two generations differing by one tick land in
            ' separate groups.
            If Me.mGenerationsGrouped.ContainsKey(pGeneration.ModifiedDate) Then
                Dim lGenrationsByDate As List(Of HistoryEntry) = Me.mGenerationsGrouped(pGeneration.ModifiedDate)
                lGenrationsByDate.Add(New HistoryEntry(pGeneration))
            Else
                Dim lGenrationsByDate As New List(Of HistoryEntry)
                lGenrationsByDate.Add(New HistoryEntry(pGeneration))
                Me.mGenerationsGrouped.Add(pGeneration.ModifiedDate, lGenrationsByDate)
            End If

        End Sub

        Public Sub AddChildInfo(pChild As NDM.ChildrenInfo.Child)

            Dim lGenrationsByDate As List(Of HistoryEntry)
            ' Children and generations share the same dictionary, so a child and a generation with
            ' an equal ModifiedDate end up in one list.
            If mGenerationsGrouped.ContainsKey(pChild.ModifiedDate) Then
                lGenrationsByDate = Me.mGenerationsGrouped(pChild.ModifiedDate)
                lGenrationsByDate.Add(New HistoryEntry(pChild))
            Else
                lGenrationsByDate = New List(Of HistoryEntry)
                lGenrationsByDate.Add(New HistoryEntry(pChild))
                Me.mGenerationsGrouped.Add(pChild.ModifiedDate, lGenrationsByDate)
            End If

        End Sub

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Created with the instance and never replaced, so GenerationsGrouped never returns
        ''' Nothing.
        ''' </summary>
        Private mGenerationsGrouped As New SortedDictionary(Of DateTime, List(Of HistoryEntry))

    End Class
End Namespace
