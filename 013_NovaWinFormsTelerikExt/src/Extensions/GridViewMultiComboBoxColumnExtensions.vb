' Configures a grid's multi-column combo box column for append-style autocomplete. The column is
' switched to DropDownList with synced selection text, and one StartsWith filter on the current
' DisplayMember is built. A handler on the owning grid's CellEditorInitialized then enables
' AutoFilter on this column's editor and attaches that filter. The column must already belong to a
' grid and have its DisplayMember set before the call.
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI

Namespace Extensions
Public Module GridViewMultiComboBoxColumnExtensions
    <Extension>
    Public Sub SetDefaultAutoCompleteMode(multiComboBoxColumn As GridViewMultiComboBoxColumn)

        'When setting the AutoCompleteMode, the DropDownStyle must be set to DropDownList, because the Telerik Preferences are not applied
        multiComboBoxColumn.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        multiComboBoxColumn.AutoCompleteMode = AutoCompleteMode.Append
        multiComboBoxColumn.SyncSelectionWithText = True


        Dim filterDescriptor As New FilterDescriptor() With {
            .PropertyName = multiComboBoxColumn.DisplayMember,
            .Operator = FilterOperator.StartsWith
        }

        AddHandler multiComboBoxColumn.OwnerTemplate.MasterTemplate.Owner.CellEditorInitialized,
            Sub(sender As Object, e As GridViewCellEventArgs)
                If e.Column IsNot multiComboBoxColumn Then Return
                Dim editor = TryCast(e.ActiveEditor, RadMultiColumnComboBoxElement)
                If editor Is Nothing Then Return
                editor.AutoFilter = True
                ' The same editor can be initialized repeatedly, so this check keeps the shared
                ' descriptor from being added twice.
                If Not editor.EditorControl.MasterTemplate.FilterDescriptors.Contains(filterDescriptor) Then
                    editor.EditorControl.MasterTemplate.FilterDescriptors.Add(filterDescriptor)
                End If
            End Sub
    End Sub
End Module
End Namespace
