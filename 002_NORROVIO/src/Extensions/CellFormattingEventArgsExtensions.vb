' Formatting helpers for Telerik grid CellFormatting handlers. SetCellFormatting first clears the
' locally set back colour, fill, fore colour and colour count on the cell element, then assigns a
' fore colour from the row state.
Imports System.Runtime.CompilerServices
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Namespace Extensions
	Friend Module CellFormattingEventArgsExtensions

		<Extension()>
		Public Sub SetCellFormatting(ByVal e As CellFormattingEventArgs)
			' The reset must come first, because it also clears the local ForeColor that
			' SetForeColor then sets; in the reverse order the new colour would be wiped.
			SetResetValue(e)
			SetForeColor(e)
		End Sub

		<Extension()>
		Public Sub SetResetValue(ByVal e As CellFormattingEventArgs)
			e.CellElement.ResetValue(VisualElement.BackColorProperty, ValueResetFlags.Local)
			e.CellElement.ResetValue(LightVisualElement.DrawFillProperty, ValueResetFlags.Local)
			e.CellElement.ResetValue(VisualElement.ForeColorProperty, ValueResetFlags.Local)
			e.CellElement.ResetValue(LightVisualElement.NumberOfColorsProperty, ValueResetFlags.Local)
		End Sub

		<Extension()>
		Public Sub SetForeColor(ByVal e As CellFormattingEventArgs)
			' Rows that are current or selected get white text, and all other rows black.
			If e.Row.IsCurrent OrElse e.Row.IsSelected Then
				e.CellElement.ForeColor = Drawing.Color.White

			Else
				e.CellElement.ForeColor = Drawing.Color.Black
			End If
		End Sub

	End Module
End Namespace
