' Extension methods for RadGridView that copy the whole grid with headers to the clipboard and
' read the current row and its bound item. Others assign data sources to combo box columns, render
' chosen columns in a monospace font, and read or write a row's cell by field name. Field and
' SetField share GetCell, which looks up the cell by FieldName and throws when none matches.
Imports System.Drawing
Imports System.Runtime.CompilerServices
Imports PELNOVAN.Tools
Imports PELNOVAN.Tools.Extensions
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI

Namespace Extensions
Public Module RadGridViewExtensions
    <Extension>
    Public Sub CopyToClipboard(radGridView As RadGridView)
        ' Current row, copy mode, selection and MultiSelect are saved first, because selecting
        ' everything for the copy changes them.
        Dim currentRow = radGridView.CurrentRow
        Dim mode = radGridView.ClipboardCopyMode
        Dim selectedRows = radGridView.SelectedRows.ToList()
        Dim multiSelect = radGridView.MultiSelect

        Try
            radGridView.ClipboardCopyMode = GridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
            radGridView.MultiSelect = True
            radGridView.SelectAll()
            radGridView.Copy()
        Finally
            radGridView.ClearSelection()
            radGridView.ClipboardCopyMode = mode
            radGridView.MultiSelect = multiSelect

            ' Selection is rebuilt by checking each row in Rows against the saved list, and
            ' CurrentRow is set last.
            For Each row In radGridView.Rows
                If selectedRows.Contains(row) Then
                    row.IsSelected = True
                End If
            Next

            radGridView.CurrentRow = currentRow
        End Try

    End Sub
    <Extension>
    Public Function IsValidRowIndexSelected(gridview As RadGridView) As Boolean
        Return gridview.GetCurrentRowIndex >= 0
    End Function
    <Extension>
    Public Function GetCurrentRowIndex(gridview As RadGridView) As Integer
        ' A current row without a bound item is reported as -1, so IsValidRowIndexSelected treats
        ' it as no selection.
        If gridview.CurrentRow Is Nothing OrElse gridview.CurrentRow.DataBoundItem Is Nothing Then Return -1
        Return gridview.CurrentRow.Index
    End Function
    <Extension>
    Public Function GetCurrentRow(Of T)(gridview As RadGridView) As T
        ' No current row returns Nothing, the default of T; otherwise the bound item is converted
        ' with CType.
        If gridview.CurrentRow Is Nothing Then Return Nothing
        Return CType(gridview.CurrentRow.DataBoundItem, T)
    End Function
    <Extension>
    Public Function GetDataBoundItem(Of T)(row As GridViewRowInfo) As T
        Return CType(row.DataBoundItem, T)
    End Function
    <Extension>
    Public Sub SetComboBoxColumnDataSource(gridview As RadGridView, fieldName As String, dataSource As Object, Optional displayMember As String = Nothing, Optional valueMember As String = Nothing)
        ObjectExtensions.Check4ArgumentNull(Of RadGridView)(gridview, NameOf(gridview), Nothing)
        ' Every column with this field name is updated, and each must be a GridViewComboBoxColumn
        ' because the loop variable is typed that way. An empty display or value member leaves the
        ' column's own setting.
        For Each column As GridViewComboBoxColumn In gridview.Columns.GetColumnByFieldName(fieldName)
            column.DataSource = dataSource
            If Not String.IsNullOrEmpty(displayMember) Then
                column.DisplayMember = displayMember
            End If
            If Not String.IsNullOrEmpty(valueMember) Then
                column.ValueMember = valueMember
            End If
        Next
    End Sub
    <Extension>
    Public Sub SetMonospaceFont(grid As RadGridView, ParamArray columnNames As String())
        ObjectExtensions.Check4ArgumentNull(Of RadGridView)(grid, NameOf(grid), Nothing)

        ' One Font instance is shared by all matching cells, which lets the handler recognize its
        ' own font by reference.
        Dim monospaceFont = New Font("Consolas", grid.Font.Size, FontStyle.Regular)

        AddHandler grid.CellFormatting,
            Sub(s As Object, e As CellFormattingEventArgs)
                ' This matches Column.Name, not FieldName, and the comparison is case-sensitive.
                ' Cell elements are reused for other columns while scrolling, so a cell of another
                ' column that still has this font gets it reset.
                If columnNames.Contains(e.Column.Name) Then
                    e.CellElement.Font = monospaceFont
                ElseIf e.CellElement.Font Is monospaceFont Then
                    e.CellElement.ResetValue(VisualElement.FontProperty, ValueResetFlags.Local)
                End If

            End Sub
    End Sub

    <Extension>
    Public Sub SetMonospaceFont(grid As RadGridView, ParamArray columns As GridViewColumn())
        ' Columns are matched by Name, the same as in the string overload.
        SetMonospaceFont(grid, columns.Select(Function(c) c.Name).ToArray())
    End Sub

#Region "Row"
    <Extension>
    Public Function Field(Of T)(row As GridViewRowInfo, fieldName As String) As T
        Dim cell As GridViewCellInfo = GetCell(row, fieldName)
        Return CType(cell.Value, T)
    End Function
    <Extension>
    Public Sub SetField(row As GridViewRowInfo, fieldName As String, value As Object)
        Dim cell As GridViewCellInfo = GetCell(row, fieldName)
        cell.Value = value
    End Sub

    Private Function GetCell(row As GridViewRowInfo, fieldName As String) As GridViewCellInfo
        ObjectExtensions.Check4ArgumentNull(Of GridViewRowInfo)(row, NameOf(row), Nothing)
        StringExtensions.Check4ArgumentNullOrEmpty(fieldName, NameOf(fieldName), "String must not be empty.")

        ' Returns the first cell whose column FieldName matches regardless of case; for example,
        ' "customerid" finds "CustomerID".
        For iCount = 0 To row.Cells.Count - 1
            Dim cell As GridViewCellInfo = row.Cells(iCount)
            If String.Equals(cell.ColumnInfo.FieldName, fieldName, StringComparison.InvariantCultureIgnoreCase) Then
                Return cell
            End If
        Next

        Throw New IndexOutOfRangeException($"Keine Zelle mit dem {NameOf(GridViewColumn.FieldName)} '{fieldName}' gefunden!")

    End Function
#End Region

End Module
End Namespace
