Namespace Extensions
Public Module DataViewExtensions
    ''' <summary>
    ''' Liest die Sort Reihenfolge der pDataView und startet bei 0 aufwärts.
    ''' </summary>
    ''' <param name="pDataView">Die DataView</param>
    ''' <returns>Der Key ist der Index der Spalte in Filtersort reihenfolge (ab 0).</returns>
    ''' <remarks></remarks>
    <Runtime.CompilerServices.Extension()> Function GetSortItems(ByVal pDataView As DataView) As Dictionary(Of String, C1.Win.C1TrueDBGrid.SortDirEnum)
        ' Keys compare case-insensitively. A column listed twice makes Add throw an
        ' ArgumentException.
        Dim retval = New Dictionary(Of String, C1.Win.C1TrueDBGrid.SortDirEnum)(StringComparer.OrdinalIgnoreCase)

        Dim strSort As String = pDataView.Sort

        ' An empty or missing sort gives an empty dictionary.
        If String.IsNullOrEmpty(strSort) Then Return retval

        Dim filterOrder = strSort.Split(","c)
        Dim strdirection As String
        Dim sortdirection As C1.Win.C1TrueDBGrid.SortDirEnum
        ' Only uppercase DESC marks an item as descending, and every other item counts as
        ' ascending. Example: "[Nr] DESC, [Name]" gives [Nr] Descending and [Name] Ascending.
        For Each sort As String In filterOrder
            'Sort String examples:
            '[Artikelnummer] asc, [Artikelbenennung 1] DESC, [Artikelbenennung 2] desc
            Dim item As String = sort.Trim()
            If item.EndsWith(" DESC", StringComparison.Ordinal) Then
                strdirection = " DESC"
                sortdirection = C1.Win.C1TrueDBGrid.SortDirEnum.Descending
            Else
                'Standardmässig ist Sorting in C1DBGrid ASC
                strdirection = " ASC"
                sortdirection = C1.Win.C1TrueDBGrid.SortDirEnum.Ascending
            End If

            ' Keys keep their square brackets, which the string-keyed SetSorts accepts.
            If item.EndsWith(strdirection, StringComparison.Ordinal) Then item = item.Substring(0, item.Length - strdirection.Length)
            retval.Add(item.Trim(), sortdirection)
        Next

        Return retval
    End Function


    '''<summary>
    ''' Sets the sort of the dataview based on the dictionary input.
    ''' </summary>
    ''' <param name="pDataView">The dataview</param>
    ''' <param name="sortItems">The sorted column(keys)</param>
    ''' <remarks>Sort is applied - not the reading order.</remarks>
    <Runtime.CompilerServices.Extension()> Sub SetSortItems(ByVal pDataView As DataView,
                                                             sortItems As Dictionary(Of String, C1.Win.C1TrueDBGrid.SortDirEnum))


        ' Items become "Key ASC" or "Key DESC" in dictionary order. None is skipped and any other
        ' value throws. Example: {[Nr]: Descending, [Name]: None} gives "[Nr] DESC".
        Dim dataFieldListWithSort = New List(Of String)
        For Each sortItem As KeyValuePair(Of String, C1.Win.C1TrueDBGrid.SortDirEnum) In sortItems
            Dim dataFieldSort As String = String.Empty
            Select Case sortItem.Value
                Case C1.Win.C1TrueDBGrid.SortDirEnum.Ascending
                    dataFieldSort = sortItem.Key & " ASC"
                    dataFieldListWithSort.Add(dataFieldSort)
                Case C1.Win.C1TrueDBGrid.SortDirEnum.Descending
                    dataFieldSort = sortItem.Key & " DESC"
                    dataFieldListWithSort.Add(dataFieldSort)
                Case C1.Win.C1TrueDBGrid.SortDirEnum.None
                Case Else
                    Throw New NotSupportedException("Unknown sortorder")
            End Select
        Next

        ' With no usable items, the sort is cleared.
        If dataFieldListWithSort.Count > 0 Then
            pDataView.Sort = String.Join(",", dataFieldListWithSort)
        Else
            pDataView.Sort = String.Empty
        End If
    End Sub
End Module
End Namespace
