' Gathers a control's visible descendants, depth-first, into one flat list, each parent before its
' children.
Imports System.Runtime.CompilerServices
Imports System.Collections.Generic

Namespace Extensions
Public Module ControlExtensions

	<Extension()>
	Public Function GetAllControls(item As Control) As List(Of Control)
		Dim controlList As New List(Of Control)
		If item.HasChildren Then
			For Each c As Control In item.Controls
                If c.Visible = True Then controlList.Add(c)
                ' Recurses even when c is hidden, so its subtree is still searched.
                If c.HasChildren Then
					controlList.AddRange(GetAllControls(c))
				End If
			Next
		Else
			Return controlList
		End If
		Return controlList
	End Function


End Module
End Namespace
