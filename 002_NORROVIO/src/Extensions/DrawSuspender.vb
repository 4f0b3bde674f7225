' Turns painting of a control off and on by sending WM_SETREDRAW to its window handle.
' SuspendDrawing is meant to come before a batch of changes, and ResumeDrawing after it.
Imports Telerik.WinControls
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Namespace Extensions
	Public Module DrawSuspender

		<Extension()>
		Public Sub ResumeDrawing(target As Control, Optional redraw As Boolean = True)
			NativeMethods.SendMessage(target.Handle, NativeMethods.WM_SETREDRAW, True, 0)
			' With redraw False, painting is enabled again, but the control is not repainted until
			' something invalidates it.
			If redraw Then
				target.Refresh()
			End If
		End Sub

		<Extension()>
		Public Sub SuspendDrawing(target As Control)
			NativeMethods.SendMessage(target.Handle, NativeMethods.WM_SETREDRAW, False, 0)
		End Sub

	End Module
End Namespace
