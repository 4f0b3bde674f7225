' Extension methods for RadMultiColumnComboBox that mirror the drop-down list helpers but treat
' blank text as no selection. The struct and string SetNullableValue overloads forward to one
' generic version. That version picks the value or the default through GetEffectiveValue, then
' either selects it or clears both index and text. The remaining methods validate typed decimals,
' rebind with nothing selected, install StartsWith or Contains filters on the DisplayMember, and
' size the drop-down.
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports PELNOVAN.Tools
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI

Namespace Extensions
Public Module RadMultiColumnComboBoxExtensions

    <Extension>
    Public Function GetSelectedValue(Of T As Structure)(comboBox As RadMultiColumnComboBox) As T?
        ' Blank text means nothing is chosen, even if SelectedValue still holds an item.
        If String.IsNullOrWhiteSpace(comboBox.Text) Then
            Return Nothing
        End If
        Return DBConvert.ToNullable(Of T)(comboBox.SelectedValue)
    End Function

    <Extension>
    Public Function GetSelectedValue(comboBox As RadMultiColumnComboBox) As String
        If comboBox.SelectedValue Is Nothing OrElse String.IsNullOrWhiteSpace(comboBox.Text) Then
            Return String.Empty
        End If
        Return comboBox.SelectedValue.ToString()
    End Function

    <Extension>
    Public Sub SetNullableValue(Of T As Structure)(comboBox As RadMultiColumnComboBox,
                                                   value As T?,
                                                   Optional defaultValue As T? = Nothing)
        ' T? is passed as the type argument so the generic overload receives a nullable that can
        ' be Nothing.
        SetNullableValue(Of T?)(comboBox, value, defaultValue)
    End Sub

    <Extension>
    Public Sub SetNullableValue(comboBox As RadMultiColumnComboBox,
                                value As String,
                                Optional defaultValue As String = Nothing)
        SetNullableValue(Of String)(comboBox, value, defaultValue)
    End Sub

    <Extension>
    Public Sub SetNullableValue(Of T)(comboBox As RadMultiColumnComboBox,
                                                value As T,
                                                Optional defaultValue As T = Nothing)

        Dim effectiveValue As T
        ' The assignment runs inside a TempValue scope over comboBox.ReadOnly with the value
        ' False.
        Using New TempValue(Of Boolean)(comboBox.ReadOnly, Sub(x) comboBox.ReadOnly = x, False, Nothing)
            effectiveValue = GetEffectiveValue(Of T)(value, defaultValue)
            If effectiveValue IsNot Nothing Then
                comboBox.SelectedValue = effectiveValue
            Else
                ' Text is reset as well as the index, because the getters above check the text as
                ' well as the value.
                comboBox.SelectedIndex = -1
                comboBox.ResetText()
            End If
        End Using

    End Sub
    <Extension>
    Public Function IsValidDecimalNumber(comboBox As RadMultiColumnComboBox, character As Char, decimalPlaces As Integer) As Boolean
        Return Tools.IsValidDecimalNumber(comboBox.Text, character, comboBox.MultiColumnComboBoxElement.SelectionStart, comboBox.MultiColumnComboBoxElement.SelectionLength, decimalPlaces)
    End Function

    <Extension>
    Public Function IsValidDecimalNumber(comboBox As RadMultiColumnComboBox, character As Char, decimalPlaces As Integer, maxValue As Decimal) As Boolean
        Return Tools.IsValidDecimalNumber(comboBox.Text, character, comboBox.MultiColumnComboBoxElement.SelectionStart, comboBox.MultiColumnComboBoxElement.SelectionLength, decimalPlaces, maxValue)
    End Function


    <Extension>
    Public Sub SetDataSourceAndResetSelectedValue(radMultiColumnComboBox As RadMultiColumnComboBox, dataSource As Object)
        radMultiColumnComboBox.DataSource = dataSource
        radMultiColumnComboBox.SelectedIndex = -1
    End Sub


    <Extension>
    Public Sub SetDefaultAutoCompleteMode(radMultiColumnComboBox As RadMultiColumnComboBox)
        ' The filter uses the DisplayMember at the time of the call, so it must be set first; each
        ' call adds another descriptor.
        radMultiColumnComboBox.AutoFilter = True
        Dim filterDescriptor As New FilterDescriptor()
        filterDescriptor.PropertyName = radMultiColumnComboBox.DisplayMember
        filterDescriptor.Operator = FilterOperator.StartsWith
        'select first matching item e.g. "F" selects "Freiburg"
        radMultiColumnComboBox.EditorControl.MasterTemplate.FilterDescriptors.Add(filterDescriptor)
        radMultiColumnComboBox.MultiColumnComboBoxElement.AutoCompleteMode = AutoCompleteMode.Append
        radMultiColumnComboBox.MultiColumnComboBoxElement.LimitToList = True
    End Sub

    ''' <summary>
    ''' Without the Extension attribute this is called as a module function, not on the control, and
    ''' it filters by Contains rather than StartsWith.
    ''' </summary>
    Public Sub SetLikeFilterMode(telerikCombobox As RadMultiColumnComboBox)
        telerikCombobox.AutoFilter = True
        Dim filterDescriptor As New FilterDescriptor()
        filterDescriptor.PropertyName = telerikCombobox.DisplayMember
        filterDescriptor.Operator = FilterOperator.Contains
        telerikCombobox.EditorControl.MasterTemplate.FilterDescriptors.Add(filterDescriptor)
    End Sub

    Private Function GetEffectiveValue(Of T)(value As T, defaultValue As T) As T

        ' For any T other than String, If returns value unless it is Nothing, and then
        ' defaultValue.
        If GetType(T) IsNot GetType(String) Then
            Return If(value, defaultValue)
        End If

        ' hier T = String
        If Not String.IsNullOrEmpty(TryCast(value, String)) Then
            Return value
        End If

        If Not String.IsNullOrEmpty(TryCast(defaultValue, String)) Then
            Return defaultValue
        End If

        Return Nothing
    End Function

    <Extension>
    Public Sub SetMaxDropDownItemsAndDropDownWith(telerikComboBox As RadMultiColumnComboBox, dropDownWidth As Integer, Optional maxDropDownItems As Integer = 10)
        telerikComboBox.MultiColumnComboBoxElement.MaxDropDownItems = maxDropDownItems
        telerikComboBox.MultiColumnComboBoxElement.DropDownWidth = dropDownWidth
    End Sub

End Module
End Namespace
