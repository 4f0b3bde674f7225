' Groups small extensions for Telerik WinForms controls. They cover desktop alerts that do not
' resize on first display, grid updates scoped by a disposable, custom sorting of Auslastung cells
' and DPI-aware size scaling. The rest set up waiting bars, ribbon element enumeration and
' multi-column combo boxes. The modules are independent, and Scale is the only one that reads
' shared state, the global scaling factor.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports NORROVIO.Helpers
Imports Nova.WinForms.TelerikExt.Extensions
Imports PELNOVAN.Tools.Extensions
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.NativeMethods
Imports Telerik.WinControls.UI


Namespace Extensions
Public Module RadDesktopAlertExtensions

	<Extension>
	Public Sub ShowCorrectly(alert As RadDesktopAlert)
		' Workaround: Show the alert first at location 0,0 and then to hide it
		' and once it is actually shown it behaves correctly (does not resize itself on first shown)
		If alert.DpiScaleElement.Tag Is Nothing Then
			alert.PopupAnimation = False
			alert.Show()
			alert.Hide()
			alert.DpiScaleElement.Tag = New Object
		End If
		alert.Show()
	End Sub

End Module

Public Module RadGridExtensions

	<Extension>
	Public Function StartUpdate(gridView As RadGridView) As IDisposable
		gridView.BeginUpdate()
		Return New Disposable(AddressOf gridView.EndUpdate)
	End Function

	Private Class Disposable
		Implements IDisposable

		Private ReadOnly _disposeAction As Action

		Sub New(disposeAction As Action)
			_disposeAction = disposeAction
		End Sub

		Public Sub Dispose() Implements IDisposable.Dispose
			_disposeAction?.Invoke()
		End Sub

	End Class


	<Extension>
	Public Sub HandleAuslastungsSorting(gridView As RadGridView, e As GridViewCustomSortingEventArgs)
		' Sort descriptors are checked in order, and the first one giving a nonzero difference
		' decides. Filtering rows, missing values and non-Auslastung values leave Handled False,
		' so the grid compares the rows itself. When every descriptor ties, Handled is not set
		' here.
		For Each sortDescriptor As SortDescriptor In gridView.SortDescriptors

			If TypeOf e.Row1 Is GridViewFilteringRowInfo Then
				e.Handled = False
				Exit Sub
			End If

			Dim valueRow1 = e.Row1.Cells(sortDescriptor.PropertyName).Value
			Dim valueRow2 = e.Row2.Cells(sortDescriptor.PropertyName).Value

			If valueRow1 Is Nothing OrElse valueRow2 Is Nothing OrElse valueRow1.GetType IsNot GetType(NORROVIO.DriveControl.Entities.Auslastung) Then
				e.Handled = False
				Exit Sub
			End If

			valueRow1 = (CType(valueRow1, NORROVIO.DriveControl.Entities.Auslastung)).Wert
			valueRow2 = (CType(valueRow2, NORROVIO.DriveControl.Entities.Auslastung)).Wert

			' The Wert values are compared by the sign of their difference. For example, 0.8
			' against 0.5 gives 1, which stays 1 ascending and becomes -1 descending.
			Dim result = Math.Sign(CDbl(valueRow1) - CDbl(valueRow2))

			If result <> 0 Then
				Dim factor = If(sortDescriptor.Direction = ListSortDirection.Ascending, 1, -1)
				e.SortResult = factor * result
				e.Handled = True
				Exit Sub
			End If

		Next
	End Sub
End Module

Public Module SizeExtensions
	<Extension>
	Public Function Scale(size As Size, controlOnScreen As Control) As Size
		' When the global factor equals (-1, -1), the effective DPI of the monitor showing the
		' control is used instead.
		If NORROVIO.DPI.Skalierung.SkalierungsFaktor <> New SizeF(-1, -1) Then
			Return TelerikDpiHelper.ScaleSize(size, NORROVIO.DPI.Skalierung.SkalierungsFaktor)
		Else
			Return TelerikDpiHelper.ScaleSize(size, controlOnScreen.GetScalingFactor)
		End If
	End Function

	<Extension>
	Public Function GetScalingFactor(control As Control) As SizeF
		Return NativeMethods.GetMonitorDpi(Screen.FromControl(control), NativeMethods.DpiType.Effective)
	End Function

	<Extension>
	Public Function FitsInto(size As Size, parentSize As Size) As Boolean
		' Both dimensions must be at most the parent's, so equal sizes fit.
		Return size.Width <= parentSize.Width AndAlso size.Height <= parentSize.Height
	End Function

End Module

Public Module RadWaitingBarExtensions

	<Extension>
	Public Sub StartWaiting(waitingBar As RadWaitingBar, borderVisibility As ElementVisibility)
		waitingBar.StartWaiting()
		' The border visibility is set after StartWaiting, on the cover panel of the associated
		' control.
		waitingBar.AssociatedControlCoverPanel.PanelElement.PanelBorder.Visibility = borderVisibility
	End Sub
End Module

Public Module RadRibbonBarExtensions

	<Extension>
	Public Function EnumerateItems(ribbonBar As RadRibbonBar) As IEnumerable(Of RadElement)
		' Throws for a null ribbon bar, then gathers the contextual tab groups, quick-access
		' items, overflow items, start-menu items and the ribbon element. Each of these is
		' expanded depth-first into its descendants, and the sequence is evaluated lazily.
		Return ribbonBar.Check4ArgumentNull(NameOf(ribbonBar), Nothing).ContextualTabGroups.
			Concat(ribbonBar.QuickAccessToolBarItems).
			Concat(CType(ribbonBar.QuickAccessToolBar.OverflowButtonElement, RadDropDownButtonElement).Items).
			Concat(ribbonBar.StartMenuItems).
			Concat(ribbonBar.StartMenuRightColumnItems).
			Concat(ribbonBar.StartMenuBottomStrip).
			Append(ribbonBar.RibbonBarElement).
			SelectMany(Function(e) e.EnumDescendants(TreeTraversalMode.DepthFirst))
	End Function

End Module

Public Module RadMultiColumnComboBoxExtensions
	<Extension>
	Public Sub SetNorrovioStandardCombo(radMultiColumnCombo As RadMultiColumnComboBox, dataSource As Object, maxDropDownItems As Integer, width As Integer)
		' The filter mode is set before the data source is bound, and the drop-down size is
		' applied last.
		SetLikeFilterMode(radMultiColumnCombo)
		radMultiColumnCombo.SetDataSourceAndResetSelectedValue(dataSource)
		radMultiColumnCombo.MultiColumnComboBoxElement.MaxDropDownItems = maxDropDownItems
		radMultiColumnCombo.MultiColumnComboBoxElement.DropDownWidth = width
	End Sub

	<Extension>
	Public Sub SetValueNullIfTextEmpty(radMultiColumnCombo As RadMultiColumnComboBox)
		' Text made only of whitespace also clears the value.
		If String.IsNullOrWhiteSpace(radMultiColumnCombo.Text) Then
			radMultiColumnCombo.SetNullableValue(Nothing, Nothing)
		End If
	End Sub

End Module
End Namespace
