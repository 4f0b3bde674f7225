' Adds an item to a collection only when no equal item is already present, and returns whether it
' was added.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Runtime.CompilerServices

Namespace Extensions
Public Module ICollectionExtensions

    <Extension()>
    Public Function AddIfNotContains(Of T)(collection As ICollection(Of T), value As T) As Boolean
        If collection.Contains(value) Then
            Return False
        End If

        collection.Add(value)
        Return True
    End Function

    <Extension()>
    Public Function AddIfNotContains(Of T)(collection As ICollection(Of T), value As T, comparer As IEqualityComparer(Of T)) As Boolean
        ' This is the LINQ Contains with the supplied comparer, so
        ' StringComparer.OrdinalIgnoreCase, for example, makes an existing "ABC" block adding
        ' "abc".
        If collection.Contains(value, comparer) Then
            Return False
        End If

        collection.Add(value)
        Return True
    End Function
End Module
End Namespace
