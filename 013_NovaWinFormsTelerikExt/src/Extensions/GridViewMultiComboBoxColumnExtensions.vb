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


        ' DisplayMember is read once here, so it must be set before this call. Rows match when
        ' their display text starts with the typed text.
        Dim filterDescriptor As New FilterDescriptor() With {
            .PropertyName = multiComboBoxColumn.DisplayMember,
            .Operator = FilterOperator.StartsWith
        }

        multiComboBoxColumn.OwnerTemplate.FilterDescriptors.Add(filterDescriptor)
    End Sub
End Module
End Namespace
