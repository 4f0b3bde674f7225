' Holds print documents and disposes them as a group. Dispose walks from the last item to the
' first, disposing and removing each one. It then marks the collection disposed, so later inserts
' throw ObjectDisposedException and a second Dispose does nothing.
Imports System.Collections.ObjectModel

Namespace Printing

  Public Class PrintDocumentCollection
    Inherits Collection(Of Nova.UI.Printing.PrintDocument)
    Implements IDisposable

    Private _isDisposed As Boolean

    Public Sub New()
      MyBase.New()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
      If Not _isDisposed Then
        For i As Integer = Items.Count - 1 To 0 Step -1
          Dim item = Items.Item(i)
          If item IsNot Nothing Then item.Dispose()
          Items.RemoveAt(i)
        Next

        _isDisposed = True
      End If
    End Sub

    ''' <summary>
    ''' Compares each item's Document by reference, not by equality.
    ''' </summary>
    Public Function Contains(ByVal pDocument As C1.C1Preview.C1PrintDocument) As Boolean
      For Each pdf In Me
        If pdf.Document Is pDocument Then Return True
      Next

      Return False
    End Function

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Nova.UI.Printing.PrintDocument)
      If _isDisposed Then Throw New ObjectDisposedException(Me.GetType.ToString)
      MyBase.InsertItem(index, item)
    End Sub

  End Class

End Namespace
