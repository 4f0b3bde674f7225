' Builds SQL placeholder lists for sequences, fills a command's parameters in the same numbered
' order, and offers key-based distinct filters. ToSQLParameterListString and Copy2CommandParameter
' must get the same sequence and prefix, so that the names @p1, @p2 ... in the SQL match the
' parameters added.
Imports System.Collections.Generic
Imports System.Data
Imports System.Runtime.CompilerServices
Imports System.Text

Namespace Extensions
Public Module IEnumerableExtensions
    
    <Extension()>
    Public Function ToSQLParameterListString(Of T)(value As IEnumerable(Of T)) As String

        Return value.ToSQLParameterListString("p")

    End Function

    <Extension()>
    Public Function ToSQLParameterListString(Of T)(value As IEnumerable(Of T), ByVal pstrParameterPräfix As String) As String

        ' An empty sequence returns Nothing, not an empty string. Count() may enumerate the
        ' sequence once before the loop enumerates it again.
        If value.Count() = 0 Then
            Return Nothing
        End If

        Dim intCounter As Integer = 1
        Dim builder As New StringBuilder()
        For Each item As T In value
            If intCounter > 1 Then
                builder.Append(", ")
            End If

            builder.Append("@")
            builder.Append(pstrParameterPräfix)
            ' Numbering starts at 1, so three items with prefix "p" give "@p1, @p2, @p3".
            builder.Append(intCounter)

            intCounter += 1
        Next

        Return builder.ToString()

    End Function

    ''' <summary>
    ''' Copies items of IEnumerable to the CommandParameters of pCommand.
    ''' </summary>
    <Extension()>
    Public Sub Copy2CommandParameter(Of T)(value As IEnumerable(Of T), pCommand As IDbCommand)

        Copy2CommandParameter(Of T)(value, pCommand, "p")

    End Sub

    <Extension()>
    Public Sub Copy2CommandParameter(Of T)(value As IEnumerable(Of T), pCommand As IDbCommand, ByVal pstrParameterPräfix As String)

        Dim counter As Integer = 1
        For Each item As T In value
            ' Names follow the same "@" + prefix + counter pattern as ToSQLParameterListString, so
            ' the Nth item binds to @pN.
            pCommand.AddParameter(String.Format("@{0}{1}", pstrParameterPräfix, counter), item)
            counter += 1
        Next

    End Sub

    <Extension()>
    Public Function DistinctByExcept(Of TSource, TKey)(first As IEnumerable(Of TSource), keySelector As Func(Of TSource, TKey), second As IEnumerable(Of TSource), Optional ByVal comparer As IEqualityComparer(Of TKey) = Nothing) As IEnumerable(Of TSource)
        ' Projects second to its keys and passes them to the key-based overload.
        Return DistinctByExcept(first, keySelector, second.Select(keySelector), comparer)
    End Function

    <Extension()>
    Public Iterator Function DistinctBy(Of TSource, TKey)(source As IEnumerable(Of TSource), func As Func(Of TSource, TKey), Optional ByVal comparer As IEqualityComparer(Of TKey) = Nothing) As IEnumerable(Of TSource)

        ' A Nothing comparer makes the HashSet use the default equality for TKey.
        Dim hs As New HashSet(Of TKey)(comparer)

        For Each item As TSource In source
            ' HashSet.Add returns False for a key already seen, so only the first item for each
            ' key is yielded, in source order.
            If hs.Add(func(item)) Then
                Yield item
            End If
        Next
    End Function


    <Extension()>
    Public Iterator Function DistinctByExcept(Of TSource, TKey)(first As IEnumerable(Of TSource), keySelector As Func(Of TSource, TKey), second As IEnumerable(Of TKey), Optional ByVal comparer As IEqualityComparer(Of TKey) = Nothing) As IEnumerable(Of TSource)

        ' Seeding the set with second's keys drops every item whose key occurs in second, and Add
        ' also drops later duplicates within first. For example, first keys 1,2,2,3 with second 2
        ' yield the items with keys 1 and 3.
        Dim hs As New HashSet(Of TKey)(second, comparer)

        For Each item As TSource In first
            If hs.Add(keySelector(item)) Then
                Yield item
            End If
        Next
    End Function


End Module
End Namespace
