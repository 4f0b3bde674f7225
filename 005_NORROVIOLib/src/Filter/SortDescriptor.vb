' Pairs a field name with a ListSortDirection and converts both ways to Telerik's SortDescriptor,
' mapping Feldname to PropertyName and SortierRichtung to Direction.
Imports System.ComponentModel
Namespace Filter
Public Class SortDescriptor
    Public Property Feldname As String
    Public Property SortierRichtung As ListSortDirection

    Public Sub New(feldname As String, sortierRichtung As ListSortDirection)
        Me.Feldname = feldname
        Me.SortierRichtung = sortierRichtung
    End Sub

    ''' <summary>
    ''' Builds a new Telerik object on each call.
    ''' </summary>
    Public Function ToTelerik() As Telerik.WinControls.Data.SortDescriptor
        Return New Telerik.WinControls.Data.SortDescriptor(Me.Feldname, Me.SortierRichtung)
    End Function

    Public Shared Function FromTelerik(sortDescriptor As Telerik.WinControls.Data.SortDescriptor) As SortDescriptor
        Return New SortDescriptor(sortDescriptor.PropertyName, sortDescriptor.Direction)
    End Function
End Class
End Namespace
