' Event data holding a list of selected rows as integers; the caller's list is stored as given.
Imports System
Imports System.Collections.Generic

Public Class SelectionChangedEventArgs
    Inherits EventArgs

  Public Property SelectedRows() As List(Of Integer)

  Public Sub New(ByVal plistSelectedRows As List(Of Integer))
    SelectedRows = New List(Of Integer)
    SelectedRows = plistSelectedRows
  End Sub

End Class
