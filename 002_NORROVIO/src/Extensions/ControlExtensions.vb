' Recursive searches through a control tree. One collects ILastSteuerelement controls assigned to
' both a given Applikation and a given Lastfall. Another collects visible IDruckSteuerelement
' controls, and a generic one returns controls of one type. The two hand-written searches return
' results depth-first, with each parent before its descendants.
Imports System.Runtime.CompilerServices
Imports NORROVIO.DriveControl.Regelstrecke
Imports System.Windows.Forms
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports PELNOVAN.Tools.Extensions
Imports Nova.WinForms.Extensions

Namespace Extensions
	Friend Module ControlExtensions

		<Runtime.CompilerServices.Extension>
		Public Function FindAllLastControls(
			item As Control,
			applikation As Applikation,
			lastfall As Lastfall
		) As List(Of Control)
			Dim result = New List(Of Control)
			' The starting control itself is never tested, only its descendants, and a control
			' without children yields an empty list.
			If item.HasChildren Then
				For Each child As Control In item.Controls
					Dim lastSteuerelement = TryCast(child, UI.Last.Controls.ILastSteuerelement)
					' Both the application and the load case must match. A control that matches
					' only one of them is skipped, but its children are still searched.
					If lastSteuerelement IsNot Nothing AndAlso
						lastSteuerelement.ZugeordneteApplikationen.Contains(applikation) AndAlso
						lastSteuerelement.ZugeordneteLastfälle.Contains(lastfall) Then

						result.Add(child)
					End If

					If child.HasChildren Then
						result.AddRange(FindAllLastControls(child, applikation, lastfall))
					End If
				Next

			Else
				Return result
			End If

			Return result
		End Function

		<Runtime.CompilerServices.Extension>
		Public Function FindAllPrintableControls(
			item As Control
		) As List(Of Control)
			Dim items = New List(Of Control)
			If item.HasChildren Then
				For Each child As Control In item.Controls
					' Controls whose Visible is False are left out, but their children are still
					' searched.
					If TypeOf child Is UI.IDruckSteuerelement AndAlso child.Visible Then
						items.Add(child)
					End If

					If child.HasChildren Then
						items.AddRange(FindAllPrintableControls(child))
					End If
				Next

			Else
				Return items
			End If

			Return items
		End Function

		''' <summary>
		''' Finds the specified control / all controls of the given type in self and all descendants if possible.
		''' </summary>
		<Extension()>
		Public Function FindAllControls(Of T As Control)(control As Control, Optional mustBeVisible As Boolean = True) As IEnumerable(Of T)
			Return control.FindControls (Of T)() _
				.When(mustBeVisible, Function(cs) cs.Where(Function(c) c.Visible) )
		End Function

	End Module
End Namespace
