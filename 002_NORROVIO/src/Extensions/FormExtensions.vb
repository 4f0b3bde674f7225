' Form helpers that set the application icon, commit a pending edit in the focused value control,
' and place or fit a form on the screen that currently shows it. FitToCurrentScreen shrinks the
' form to the working area and then calls CenterToCurrentScreen.
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Namespace Extensions
	Public Module FormExtensions

		<Extension()>
		Public Sub SetDefaultIcon(form As Form)
			form.Icon = My.Resources.Resources.NORROVIO
		End Sub

		<Extension()>
		Public Sub EndEdit(form As Form)
			Dim activeControl As Control = form.ActiveControl
			' Focus inside a SplitContainer is followed one level down, and into a
			' BewegungZusatzDatenRow or SegmentZusatzDatenRow one level further. Deeper nesting is
			' not followed.
			If TypeOf activeControl Is SplitContainer Then
				activeControl = DirectCast(activeControl, SplitContainer).ActiveControl

				If TypeOf activeControl Is UI.Last.Controls.BewegungZusatzDatenRow Then
					activeControl = DirectCast(activeControl, UI.Last.Controls.BewegungZusatzDatenRow).ActiveControl
				End If

				If TypeOf activeControl Is UI.Last.Controls.SegmentZusatzDatenRow Then
					activeControl = DirectCast(activeControl, UI.Last.Controls.SegmentZusatzDatenRow).ActiveControl
				End If
			End If

			Dim controlAsWertControl = TryCast(activeControl, UI.Controls.TechnischerWert)
			Dim controlAsTechnischerWertMitCheckBox = TryCast(activeControl, UI.Controls.TechnischerWertMitCheckBox)
			Dim controlAsTextControl = TryCast(activeControl, UI.Controls.TechnischerWertTextBox)
			' Select Case True runs only the first matching branch. If the focused control is none
			' of the three value types, nothing is committed.
			Select Case True
				Case controlAsWertControl IsNot Nothing
					controlAsWertControl.EndEdit()
				Case controlAsTechnischerWertMitCheckBox IsNot Nothing
					controlAsTechnischerWertMitCheckBox.EndEdit()
				Case controlAsTextControl IsNot Nothing
					controlAsTextControl.EndEdit()
			End Select
		End Sub

		<Extension()>
		Public Sub CenterToCurrentScreen(form As Form)
			Dim screenRec = Screen.FromControl(form).WorkingArea
			Dim formSize As Size = form.Size
			' Centres the form in the working area but never places it left of or above the area's
			' origin. For example, a 1200-wide form on a 1000-wide area at X 0 gives Max(0, -100)
			' = 0, so the form overflows to the right instead.
			Dim leftCorner = Math.Max(screenRec.X, screenRec.X + (screenRec.Width - formSize.Width) / 2)
			Dim topCorner = Math.Max(screenRec.Y, screenRec.Y + (screenRec.Height - formSize.Height) / 2)
			form.Location = New Point(leftCorner, topCorner)
		End Sub

		''' <remarks>siehe: http://stackoverflow.com/questions/17551811/how-to-maximize-a-winform-to-current-screen</remarks>
		<Extension()>
		Public Sub FitToCurrentScreen(form As Form)
			' find the current screen based on form's current location 
			Dim screenRectangle = Screen.FromControl(form).WorkingArea
			' RestoreBounds gives the normal size even while the form is maximised or minimised.
			' For example, 1920x1200 on a 1920x1040 area becomes 1920x1040 and is then centred.
			Dim formSize As Size = form.RestoreBounds.Size
			Dim width = Math.Min(formSize.Width, screenRectangle.Width)
			Dim height = Math.Min(formSize.Height, screenRectangle.Height)
			Dim newSize As New Size(width, height)
			' If the size already fits, neither the size nor the position is changed.
			If Not formSize = newSize Then
				form.Size = newSize
				CenterToCurrentScreen(form)
			End If
		End Sub

	End Module
End Namespace
