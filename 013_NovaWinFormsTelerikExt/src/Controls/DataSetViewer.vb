' Shows one table of a DataSet at a time in a grid: setting DataSet feeds its tables to the
' drop-down list, a binding reset then selects the first table, and each selection change binds
' the chosen table to the grid.
Namespace Controls
Public Class DataSetViewer
    Private _dataSet As Data.DataSet

    Public Property DataSet As Data.DataSet
        Get
            Return _dataSet
        End Get
        Set(value As Data.DataSet)
            _dataSet = value
            ' A Nothing data set passes Nothing as the list's source instead of failing on the
            ' Tables access.
            DataTablesRadDropDownList.DataSource = value?.Tables
        End Set
    End Property

#Region "UI Handling and Display"

    Private Sub DataTablesRadDropDownList_SelectedValueChanged(sender As Object, e As EventArgs) Handles DataTablesRadDropDownList.SelectedValueChanged
        ' TryCast gives Nothing when no item is selected or its value is not a DataTable, so the
        ' grid keeps its previous table.
        Dim dataTable = TryCast(DataTablesRadDropDownList.SelectedItem?.Value, DataTable)
        If dataTable IsNot Nothing Then
            DataTableRadGridView.DataSource = dataTable
            ' Runs after each binding so that column widths match the newly shown rows.
            DataTableRadGridView.BestFitColumns()
        End If
    End Sub

    Private Sub DataTablesRadDropDownList_DataBindingComplete(sender As Object, e As Telerik.WinControls.UI.ListBindingCompleteEventArgs) Handles DataTablesRadDropDownList.DataBindingComplete
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset AndAlso DataTablesRadDropDownList.Items.Count > 0 Then
            ' Reset follows a new data source; selecting the first table shows rows without user
            ' action. A data set without tables leaves nothing to select.
            DataTablesRadDropDownList.SelectedIndex = 0
        End If
    End Sub

#End Region

End Class
End Namespace
