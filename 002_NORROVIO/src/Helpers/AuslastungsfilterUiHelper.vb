' Keeps a text box and a track bar of a load filter in step. In lambda mode the track bar counts
' in tenths, so its range is divided by 10 for the text and typed values are multiplied by 10 for
' the bar.
Imports Telerik.WinControls.UI

Namespace Helpers
Public Class AuslastungsfilterUiHelper
	Public Shared Sub CheckMinMax(textBox As RadTextBox, trackBar As RadTrackBar, isLambda As Boolean)
		Dim min As Single = trackBar.Minimum
		Dim max As Single = trackBar.Maximum
		Dim value As Single
		If Not String.IsNullOrEmpty(textBox.Text) Then
			value = CSng(textBox.Text)
		End If

		' Example with Maximum 50: typing 7 gives 70, which is above 50, so the text is reset to
		' 5. Empty text is reset to the minimum.
		If isLambda Then
			min /= 10.0F
			max /= 10.0F
			value *= 10
		End If

		If String.IsNullOrEmpty(textBox.Text) OrElse value < trackBar.Minimum Then
			textBox.Text = min.ToString
		ElseIf value > trackBar.Maximum Then
			textBox.Text = max.ToString
		End If
	End Sub
	Public Shared Sub CheckValue(textBox As RadTextBox, trackBar As RadTrackBar, isLambda As Boolean)
		If Not String.IsNullOrEmpty(textBox.Text) Then
			Dim min As Single = trackBar.Minimum
			Dim max As Single = trackBar.Maximum
			Dim value As Single = CSng(textBox.Text)
			Dim trackBarValue As Single = value

			If isLambda Then
				min /= 10
				max /= 10
				trackBarValue *= 10
			End If

			' The typed value is checked against the text range, and the scaled value goes to the
			' bar, so 2.5 sets 25. Values outside the range leave the bar unchanged.
			If value >= min AndAlso value <= max Then
				trackBar.Value = trackBarValue
			End If
		End If
	End Sub
	Public Shared Function GetLambdaValue(trackBar As RadTrackBar) As Double
		' Inverse of the lambda scaling, so a bar value of 25 gives 2.5.
		Return trackBar.Value / 10
	End Function
End Class
End Namespace
