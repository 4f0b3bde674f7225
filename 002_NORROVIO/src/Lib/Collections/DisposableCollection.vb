Namespace [Lib].Collections
    ''' <summary>
    ''' A list of objects that are disposed together when the list is disposed
    ''' (ComponentExtensions.Dispose: the controls without a parent plus further objects).
    ''' </summary>
    Public Class DisposableCollection
        Inherits List(Of IDisposable)
        Implements IDisposable

        Public Sub New(items As IEnumerable(Of IDisposable))
            MyBase.New(items)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            For Each disposable In Me
                disposable?.Dispose()
            Next
            Clear()
        End Sub
    End Class
End Namespace
