' Keeps its own row selection for one C1TrueDBGrid and paints the selected rows in the grid's
' SelectedStyle colors. Shared helpers also fill value-item collections from DataTable rows. An
' instance wraps the grid given to the constructor and handles its events. Row changes, the space
' key and clicks update the list of row indexes, and edits, data source changes and filter changes
' empty it. Each update raises SelectionChanged with that same list. Painting relies on
' FetchRowStyle, so FetchRowStyles is switched on when RowSelect is set to a selecting mode, or on
' the first row change in SelectActivRow mode.
Imports C1.Win.C1List
Imports C1.Win.C1Report
Imports C1.Win.C1TrueDBGrid
Imports PELNOVAN.Tools

Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary> Gridhelper enthält hilfsfunktionen rund um den grid</summary>
Public Class GridHelper
#Region "public Delegates"
Public Delegate Sub DoubleClickEventHandler(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region "public Enums"
Public Enum RowSelectID
  None = 1
  SelectActivRow = 2
  MultiSelect = 3
End Enum
#End Region

#Region "private data"
Private menRowSelect As RowSelectID = RowSelectID.SelectActivRow
Private WithEvents mGrid As C1TrueDBGrid
Private malSelectedRows As List(Of Integer)
#End Region

#Region "public Events"
Public Event DoubleClick As DoubleClickEventHandler
Public Event SelectionChanged As EventHandler(Of SelectionChangedEventArgs)
#End Region

  Public Shared Sub Copy2ValueItems(ByVal pDataTable As DataTable, ByVal pValueItems As C1.Win.C1TrueDBGrid.ValueItemCollection)
      ' Without column names, the first column is the value and the second is the display text, so
      ' the table needs at least two columns or Columns(1) throws.
      Copy2ValueItems(pDataTable, pValueItems, pDataTable.Columns(0).ColumnName, pDataTable.Columns(1).ColumnName)
  End Sub
  Public Shared Sub Copy2ValueItems(ByVal pDataTable As DataTable, ByVal pValueItems As C1.Win.C1List.ValueItemCollection)
      Copy2ValueItems(pDataTable, pValueItems, pDataTable.Columns(0).ColumnName, pDataTable.Columns(1).ColumnName)
  End Sub

''' <summary> Kopiert eine DataTable in die ValueItemCollection</summary>
''' <param name="pDataTable">DataTable welche kopiert werden soll.</param>
''' <param name="pValueItems">ValueItems welch als Einträge erhalten soll</param>
''' <param name="pstrValueColumn">Name der ValueColumn.</param>
''' <param name="pstrDisplayColumn">Name der DisplayColumn.</param>
Public Shared Sub Copy2ValueItems(ByVal pDataTable As DataTable, ByVal pValueItems As C1.Win.C1List.ValueItemCollection, ByVal pstrValueColumn As String, ByVal pstrDisplayColumn As String)
  ' The upper bound is Rows.Count - 1, so an empty table gives an empty array and nothing is
  ' added. CopyTo copies the rows in table order.
  Dim iRows(pDataTable.Rows.Count - 1) As DataRow
  pDataTable.Rows.CopyTo(iRows, 0)
  Copy2ValueItems(iRows, pValueItems, pstrValueColumn, pstrDisplayColumn)
End Sub
Public Shared Sub Copy2ValueItems(ByVal pDataTable As DataTable, ByVal pValueItems As C1.Win.C1TrueDBGrid.ValueItemCollection, ByVal pstrValueColumn As String, ByVal pstrDisplayColumn As String)
  Dim iRows(pDataTable.Rows.Count - 1) As DataRow
  pDataTable.Rows.CopyTo(iRows, 0)
  Copy2ValueItems(iRows, pValueItems, pstrValueColumn, pstrDisplayColumn)
End Sub
Public Shared Sub Copy2ValueItems(ByVal pRows() As DataRow, ByVal pValueItems As C1.Win.C1List.ValueItemCollection, ByVal pstrValueColumn As String, ByVal pstrDisplayColumn As String)
  For Each iRow As DataRow In pRows
    ' The value is stored as a string and the display cell as its raw object, while the TrueDBGrid
    ' overload below turns both into strings. Items are appended to whatever the collection
    ' already holds.
    pValueItems.Add(New C1.Win.C1List.ValueItem(iRow(pstrValueColumn).ToString, iRow(pstrDisplayColumn)))
  Next
End Sub
Public Shared Sub Copy2ValueItems(ByVal pRows() As DataRow, ByVal pValueItems As C1.Win.C1TrueDBGrid.ValueItemCollection, ByVal pstrValueColumn As String, ByVal pstrDisplayColumn As String)
  For Each iRow As DataRow In pRows
    pValueItems.Add(New C1.Win.C1TrueDBGrid.ValueItem(iRow(pstrValueColumn).ToString, iRow(pstrDisplayColumn).ToString))
  Next
End Sub
''' <summary>Gibt eine DataColum für die Collection oder die entsprechende DataField zurück.</summary>
''' <param name="pCombo">Combofeld für welches ColDef gesucht werden soll</param>
''' <param name="pstrDataField">Name DataSource-Tabellen-Spalte (Feldname) </param>
''' <returns>gefundene ColunmSpec oder NULL</returns>
''' <remarks>wird intern benutzt für Feldformatierungen, kann bei SDI-Combos aus dem Anwendungscode heraus aufgerufen werden.</remarks>
Public Shared Function GetDataColumnByDataField(ByVal pCombo As C1Combo, ByVal pstrDataField As String) As C1.Win.C1List.C1DataColumn
  ' Both names are upper-cased, so the match ignores case. The first matching column is returned,
  ' or Nothing if none matches.
  For Each iDataColumn As C1.Win.C1List.C1DataColumn In pCombo.Columns
    If iDataColumn.DataField.ToUpper = pstrDataField.ToUpper Then
      Return iDataColumn
    End If
  Next
  Return Nothing
End Function

#Region "Methods"
''' <summary> ctor</summary>
Public Sub New(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid)
  ' The field is declared WithEvents, so this assignment attaches all the Handles methods below to
  ' the grid.
  mGrid = pGrid
End Sub
#End Region

#Region "Properties"
''' <summary> Rowselect </summary>
Public Property RowSelect() As RowSelectID
  Get
    Return menRowSelect
  End Get
  Set(ByVal Value As RowSelectID)
    menRowSelect = Value
    ' Only the two selecting modes replace the list with a new empty one, which drops the previous
    ' selection without raising SelectionChanged. None keeps the old list and FetchRowStyles as
    ' they were.
    If menRowSelect = RowSelectID.MultiSelect Or _
     menRowSelect = RowSelectID.SelectActivRow Then
      malSelectedRows = New List(Of Integer)
      mGrid.FetchRowStyles = True
    End If
  End Set
End Property

''' <summary>
''' Returns the live list, not a copy. It stays Nothing until RowSelect is set or, in the default
''' SelectActivRow mode, until the first row change.
''' </summary>
Public ReadOnly Property SelectedRows() As List(Of Integer)
  Get
    Return malSelectedRows
  End Get
End Property

#End Region

''' <summary>
''' Repaints each stored row in MultiSelect mode so that FetchRowStyle applies the selection colors
''' again.
''' </summary>
Public Sub RefreshRowSelect()
  If menRowSelect = RowSelectID.MultiSelect Then
    For Each iRow As Integer In malSelectedRows
      mGrid.RefreshRow(iRow)
    Next
  End If
End Sub

#Region "Events"

Private Sub mGrid_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles mGrid.Change
  ' The list may still be Nothing here. Once the data changes, the stored row indexes may point at
  ' other rows, so the selection is emptied.
  If malSelectedRows IsNot Nothing Then
    malSelectedRows.Clear()
    RaiseEvent SelectionChanged(sender, New SelectionChangedEventArgs(malSelectedRows))
  End If
End Sub

Private Sub mGrid_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mGrid.DataSourceChanged
  If malSelectedRows IsNot Nothing Then
    malSelectedRows.Clear()
    RaiseEvent SelectionChanged(sender, New SelectionChangedEventArgs(malSelectedRows))
  End If
End Sub

Private Sub mGrid_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchRowStyleEventArgs) Handles mGrid.FetchRowStyle
  ' Rows whose index is in the list take the back and fore colors of the grid's SelectedStyle. All
  ' other rows keep their normal style.
  If malSelectedRows IsNot Nothing AndAlso malSelectedRows.Contains(e.Row) Then
    e.CellStyle.BackColor = mGrid.SelectedStyle.BackColor
    e.CellStyle.ForeColor = mGrid.SelectedStyle.ForeColor
  End If
End Sub

Private Sub mGrid_FilterChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles mGrid.FilterChange
  If malSelectedRows IsNot Nothing Then
    malSelectedRows.Clear()
    RaiseEvent SelectionChanged(sender, New SelectionChangedEventArgs(malSelectedRows))
  End If
End Sub

Private Sub mGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mGrid.KeyDown
  ' Space toggles the current row and repaints it, then moves down one row unless the cursor is on
  ' the last row. For example, with RowCount 5 the cursor stays on row 4.
  If menRowSelect = RowSelectID.MultiSelect AndAlso e.KeyCode = Keys.Space Then
    If malSelectedRows.Contains(mGrid.Row) Then
      malSelectedRows.Remove(mGrid.Row)
    Else
      malSelectedRows.Add(mGrid.Row)
    End If
    mGrid.RefreshRow()
    If mGrid.Row < mGrid.RowCount - 1 Then mGrid.Row += 1
    RaiseEvent SelectionChanged(sender, New SelectionChangedEventArgs(malSelectedRows))
  End If
End Sub

Private Sub mGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mGrid.MouseClick
  If menRowSelect = RowSelectID.MultiSelect Then
    ' Only clicks over the data area toggle the grid's current row; clicks on headers or other
    ' parts do nothing.
    If mGrid.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
      If malSelectedRows.Contains(mGrid.Row) Then
        malSelectedRows.Remove(mGrid.Row)
      Else
        malSelectedRows.Add(mGrid.Row)
      End If
      mGrid.RefreshRow()
      RaiseEvent SelectionChanged(sender, New SelectionChangedEventArgs(malSelectedRows))
    End If
  End If
End Sub

Private Sub mGrid_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mGrid.MouseDoubleClick
  ' DoubleClick fires only over the data area, and the MouseEventArgs are passed on as EventArgs.
  If mGrid.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
    RaiseEvent DoubleClick(sender, e)
  End If
End Sub

Private Sub mGrid_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles mGrid.RowColChange
  If menRowSelect = RowSelectID.SelectActivRow Then
    ' The constructor never runs the RowSelect setter, so the default mode builds the list here on
    ' first use.
    If malSelectedRows Is Nothing Then
      malSelectedRows = New List(Of Integer)
      mGrid.FetchRowStyles = True
    End If
    ' The selection becomes just the new row. RefreshRow paints the new row, and
    ' RefetchRow(e.LastRow) repaints the previous row so its highlight goes away.
    malSelectedRows.Clear()
    malSelectedRows.Add(mGrid.Row)
    mGrid.RefreshRow()
    mGrid.RefetchRow(e.LastRow)
    RaiseEvent SelectionChanged(sender, New SelectionChangedEventArgs(malSelectedRows))
  End If
End Sub

Private Sub mGrid_SelChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.CancelEventArgs) Handles mGrid.SelChange
  Dim DataChanged As Boolean = False
  ' Rows from the grid's own SelectedRows are added if they are missing. Entries are never removed
  ' here, and the event fires only when at least one row was added.
  If malSelectedRows IsNot Nothing AndAlso Me.RowSelect = RowSelectID.MultiSelect Then
    For Each iSelRowIndex As Integer In mGrid.SelectedRows
      If Not malSelectedRows.Contains(iSelRowIndex) Then
        malSelectedRows.Add(iSelRowIndex)
        DataChanged = True
      End If
    Next
    If DataChanged Then
      RaiseEvent SelectionChanged(sender, New SelectionChangedEventArgs(malSelectedRows))
    End If
  End If
End Sub

#End Region
End Class 'GridHelper
