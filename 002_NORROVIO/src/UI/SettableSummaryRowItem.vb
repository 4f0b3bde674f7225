' Telerik grid summary item that shows a value set by the caller rather than one aggregated from
' rows.
Imports Telerik.WinControls.UI

Namespace UI
Public Class SettableSummaryRowItem
    Inherits GridViewSummaryItem

    Public Sub New(ByVal name As String, ByVal wert As Object)
        MyBase.New(name, "{0}", GridAggregateFunction.First)
        Me.Wert = wert
    End Sub

    Public Property Wert As Object
    ''' <summary>
    ''' Returns Wert unchanged and ignores the row argument.
    ''' </summary>
    Public Overrides Function Evaluate(row As Telerik.WinControls.UI.IHierarchicalRow) As Object
        Return Wert
    End Function
End Class
End Namespace
