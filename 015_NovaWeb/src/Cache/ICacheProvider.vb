' Contract for a keyed cache: GetItem overloads return the item for a key and can take a factory
' (with or without one passed-through parameter) plus a callback that fills CacheDependencyArgs,
' and RemoveItem drops a key.
Imports System

Namespace Cache
    Public Interface ICacheProvider
        Function GetItem(Of TItem)(key As String) As TItem
        Function GetItem(Of TItem)(key As String, getCacheItem As Func(Of TItem)) As TItem
        Function GetItem(Of TItem)(key As String, getCacheItem As Func(Of TItem), setCacheDependencyArgs As Action(Of CacheDependencyArgs)) As TItem
        Function GetItem(Of TItem, TParam1)(key As String, getCacheItem As Func(Of TParam1, TItem), param1 As TParam1) As TItem
        Function GetItem(Of TItem, TParam1)(key As String, getCacheItem As Func(Of TParam1, TItem), param1 As TParam1, setCacheDependency As Action(Of CacheDependencyArgs)) As TItem

        Sub RemoveItem(key As String)
    End Interface
End Namespace
