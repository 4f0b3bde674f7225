' Clears the locally set back color, fill drawing, fore color and color count on a formatted grid
' cell, so the theme values apply again. This matters because cell elements are reused and keep
' local styling set for other cells.
Imports System.Runtime.CompilerServices
Imports Telerik.WinControls.UI

Namespace Extensions
Public Module CellFormattingEventArgsExtensions
    <Extension>
    Public Sub ResetColorProperties(e As CellFormattingEventArgs)
        e.CellElement.ResetValue(Telerik.WinControls.VisualElement.BackColorProperty, Telerik.WinControls.ValueResetFlags.Local)
        e.CellElement.ResetValue(Telerik.WinControls.UI.LightVisualElement.DrawFillProperty, Telerik.WinControls.ValueResetFlags.Local)
        e.CellElement.ResetValue(Telerik.WinControls.VisualElement.ForeColorProperty, Telerik.WinControls.ValueResetFlags.Local)
        e.CellElement.ResetValue(Telerik.WinControls.UI.LightVisualElement.NumberOfColorsProperty, Telerik.WinControls.ValueResetFlags.Local)
    End Sub

End Module
End Namespace
