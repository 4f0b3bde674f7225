' Extension methods for RadDropDownList that read the selected value as a nullable struct or a
' string, and set it from a nullable value with a fallback default. Others check typed characters
' against decimal rules, rebind the data source with nothing selected, and configure autocomplete.
' SetDefaultAutoCompleteMode ends by calling HandleCopyPaste, which takes over Ctrl+V and Ctrl+C
' in the inner text box so that pasted text goes through the autocomplete search.
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports PELNOVAN.Tools
Imports Telerik.WinControls.UI

Namespace Extensions
Public Module RadDropDownListExtensions
    <Extension>
    Public Function GetSelectedValue(Of T As Structure)(comboBox As RadDropDownList) As T?
        Return DBConvert.ToNullable(Of T)(comboBox.SelectedValue)
    End Function
    <Extension>
    Public Function GetSelectedValue(comboBox As RadDropDownList) As String
        ' No selection yields an empty string, never Nothing, so callers can compare the result
        ' without a null check.
        If comboBox.SelectedValue Is Nothing Then
            Return String.Empty
        End If
        Return comboBox.SelectedValue.ToString()
    End Function
    <Extension>
    Public Sub SetNullableValue(Of T As Structure)(comboBox As RadDropDownList, value As T?)
        ' Passing Nothing as the default means a missing value clears the selection.
        SetNullableValue(Of T)(comboBox, value, Nothing)
    End Sub
    <Extension>
    Public Sub SetNullableValue(Of T As Structure)(comboBox As RadDropDownList, value As T?, defaultValue As T?)
        ' The value wins, then the default, then SelectedIndex -1 clears the selection. For
        ' example, value Nothing with default 3 selects the item whose value is 3.
        If value.HasValue Then
            comboBox.SelectedValue = value.Value
        ElseIf defaultValue.HasValue Then
            comboBox.SelectedValue = defaultValue.Value
        Else
            comboBox.SelectedIndex = -1
        End If
    End Sub
    <Extension>
    Public Sub SetNullableValue(comboBox As RadDropDownList, value As String)
        SetNullableValue(comboBox, value, Nothing)
    End Sub
    <Extension>
    Public Sub SetNullableValue(comboBox As RadDropDownList, value As String, defaultValue As String)
        ' Unlike the struct overload, an empty string also counts as missing: value "" with
        ' default "A" selects "A".
        If String.IsNullOrEmpty(value) Then
            If String.IsNullOrEmpty(defaultValue) Then
                comboBox.SelectedIndex = -1
            Else
                comboBox.SelectedValue = defaultValue
            End If
        Else
            comboBox.SelectedValue = value
        End If
    End Sub
    <Extension>
    Public Function IsValidDecimalNumber(comboBox As RadDropDownList, character As Char, decimalPlaces As Integer) As Boolean
        ' Hands the current text, the pending character, the DropDownListElement selection range
        ' and the decimal places to Tools.IsValidDecimalNumber; the overload below adds an upper
        ' bound.
        Return Tools.IsValidDecimalNumber(comboBox.Text, character, comboBox.DropDownListElement.SelectionStart, comboBox.DropDownListElement.SelectionLength, decimalPlaces)
    End Function
    <Extension>
    Public Function IsValidDecimalNumber(comboBox As RadDropDownList, character As Char, decimalPlaces As Integer, maxValue As Decimal) As Boolean
        Return Tools.IsValidDecimalNumber(comboBox.Text, character, comboBox.DropDownListElement.SelectionStart, comboBox.DropDownListElement.SelectionLength, decimalPlaces, maxValue)
    End Function
    <Extension>
    Public Sub SetDataSourceAndResetSelectedValue(radDropDownList As RadDropDownList, dataSource As Object)
        SetDataSourceAndResetSelectedValue(radDropDownList, dataSource, False)
    End Sub
    <Extension>
    Public Sub SetDataSourceAndResetSelectedValue(radDropDownList As RadDropDownList, dataSource As Object, keepDisplayAndValueMember As Boolean)
        ' Display and value member are captured before DataSource is assigned, so the flag can put
        ' them back afterwards.
        Dim displayMember As String = radDropDownList.DisplayMember
        Dim valueMember As String = radDropDownList.ValueMember
        radDropDownList.DataSource = dataSource
        ' Clearing the index after binding leaves the list with nothing selected.
        radDropDownList.SelectedIndex = -1
        If keepDisplayAndValueMember Then
            radDropDownList.DisplayMember = displayMember
            radDropDownList.ValueMember = valueMember
        End If
    End Sub
    <Extension>
    Public Sub SetDefaultAutoCompleteMode(radDropDownList As RadDropDownList)
        ' use this setting to suggest the suffix of the textbox value. otherwise the first value is always selected.
        ' this enables e.g. return input for the first field in the searchform, which would'nt react otherwise.
        radDropDownList.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        radDropDownList.DropDownListElement.AutoCompleteSuggest.SuggestMode = Telerik.WinControls.UI.SuggestMode.Contains
        radDropDownList.DropDownListElement.AutoCompleteAppend.LimitToList = True
        HandleCopyPaste(radDropDownList.DropDownListElement.AutoCompleteAppend)
    End Sub

    <Extension>
    Public Sub HandleCopyPaste(autoCompleteAppend As AutoCompleteAppendHelper)
        ' An empty context menu replaces the text box's default one, so copy and paste are left to
        ' the keyboard handler below.
        autoCompleteAppend.Owner.TextBox.TextBoxItem.TextBoxControl.ContextMenuStrip = New ContextMenuStrip()
        AddHandler autoCompleteAppend.Owner.TextBox.TextBoxItem.KeyPress,
            Sub(sender As Object, e As KeyPressEventArgs)
                ' Character 22 is what Ctrl+V produces in KeyPress. The exact Keys.Control
                ' comparison means Ctrl+Shift+V is not handled here.
                If Control.ModifierKeys = Keys.Control AndAlso e.KeyChar = ChrW(22) Then
                    Dim text As String = Clipboard.GetText()
                    If Not String.IsNullOrEmpty(text) Then
                        'relace the currently selection with clipboard
                        Dim tb = autoCompleteAppend.Owner.TextBox.TextBoxItem.TextBoxControl
                        Dim sb As String = String.Empty
                        ' The search string is the text before the selection plus the clipboard
                        ' text, and any text after the selection is dropped. For example, text
                        ' "Fre" with the caret at 3 and clipboard "iburg" searches for "Freiburg".
                        If tb.SelectionStart > 0 Then
                            sb = tb.Text.Substring(0, tb.SelectionStart)
                        End If
                        sb += text
                        autoCompleteAppend.Owner.AutoCompleteAppend.SearchForStringInList(sb)
                    End If

                ElseIf Control.ModifierKeys = Keys.Control AndAlso e.KeyChar = ChrW(3) Then
                    ' Character 3 is Ctrl+C. Selected text is copied and the key is marked
                    ' handled, while an empty selection falls through to default handling.
                    Dim text = autoCompleteAppend.Owner.TextBox.TextBoxItem.TextBoxControl.SelectedText
                    If Not String.IsNullOrEmpty(text) Then
                        Clipboard.SetText(text)
                        e.Handled = True
                    End If
                End If
            End Sub

    End Sub


End Module
End Namespace
