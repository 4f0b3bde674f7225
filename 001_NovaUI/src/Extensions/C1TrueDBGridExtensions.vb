' Extension methods for the C1TrueDBGrid that save and restore column filters and sort directions,
' write a flag into every split through reflection, insert columns, and copy grid contents out as
' a DataTable, a CSV file or clipboard text. Filter state and the Integer-keyed sort overload key
' each column by its position in Grid.Columns. The String-keyed sort overloads match DataField
' names and pair with DataViewExtensions.GetSortItems and SetSortItems, so the grid columns and a
' DataView can get the same sort. ToDataTable is the export path that CSVExport builds on; it and
' Copy2ClipBoard read only the visible columns of the first split. Lookup helpers match DataField
' names ignoring case, and the value helpers throw when no column matches.
Imports Nova.Export.Excel
Imports System.Reflection
Imports C1.Win.C1TrueDBGrid
Imports Nova.UI.Extensions.DataViewExtensions

Namespace Extensions
Public Module C1TrueDBGridExtensions
    ''' <summary>
    ''' Collects each column's non-empty FilterText, keyed by its position in Grid.Columns; a filter
    ''' on the third column gives the entry 2 with that text, the form SetFilters reads back.
    ''' </summary>
    <Runtime.CompilerServices.Extension()> Public Function GetFilters(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid) As Dictionary(Of Integer, String)
        Dim retval = New Dictionary(Of Integer, String)
        For Each gridCol As C1DataColumn In pGrid.Columns
            If Not String.IsNullOrEmpty(gridCol.FilterText) Then
                retval.Add(pGrid.Columns.IndexOf(gridCol), gridCol.FilterText)
            End If
        Next
        Return retval
    End Function

    ''' <summary>
    ''' Restores filters by position and skips keys at or beyond Columns.Count. Columns without a
    ''' key keep their current FilterText, unlike SetSorts, which clears unlisted columns.
    ''' </summary>
    <Runtime.CompilerServices.Extension()> Public Sub SetFilters(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal pdicGridFilter As Dictionary(Of Integer, String))
        For Each iIndex In pdicGridFilter.Keys
            If pGrid.Columns.Count > iIndex Then
                pGrid.Columns(iIndex).FilterText = pdicGridFilter(iIndex)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the same index keying as GetFilters and records only columns that have a sort
    ''' direction, so the Integer overload of SetSorts can restore them.
    ''' </summary>
    <Runtime.CompilerServices.Extension()> Public Function GetSorts(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid) As Dictionary(Of Integer, SortDirEnum)
        Dim retval = New Dictionary(Of Integer, SortDirEnum)
        For Each gridCol As C1DataColumn In pGrid.Columns
            If gridCol.SortDirection <> SortDirEnum.None Then ' Enum 0 -> None
                retval.Add(pGrid.Columns.IndexOf(gridCol), gridCol.SortDirection)
            End If
        Next
        Return retval
    End Function

    ''' <summary>
    ''' Applies one name-keyed dictionary twice: to each grid column's SortDirection, then to the
    ''' DataView's Sort string, so both get the same sort.
    ''' </summary>
    <Runtime.CompilerServices.Extension()> Public Sub SetSorts(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid,
                                                               ByVal gridSortItems As Dictionary(Of String, SortDirEnum),
                                                               ByVal pDataView As DataView)
        ' The String-keyed dictionary makes this call resolve to the DataField-matching overload,
        ' not the index-keyed one.
        SetSorts(pGrid, gridSortItems)
        ' SetSortItems skips None entries and joins the rest as "key ASC" or "key DESC", separated
        ' by commas.
        pDataView.SetSortItems(gridSortItems)
    End Sub

    ''' <summary>
    ''' Metode um die sort Reihenfolge der pGrid Columns zu setzen
    ''' </summary>
    ''' <param name="pGrid">Das Grid</param>
    ''' <param name="gridSortItems">Der Key ist der Index der Spalte (ab 0).</param>
    ''' <remarks></remarks>
    Public Sub SetSorts(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid,
                        ByVal gridSortItems As Dictionary(Of Integer, SortDirEnum))
        Dim iIndex As Integer
        For Each gridCol As C1DataColumn In pGrid.Columns
            iIndex = pGrid.Columns.IndexOf(gridCol)
            ' Every column is visited, so the call replaces the grid's whole sort state instead of
            ' merging into it.
            If gridSortItems.ContainsKey(iIndex) Then
                gridCol.SortDirection = gridSortItems(iIndex)
            Else
                gridCol.SortDirection = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Metode um die sort Reihenfolge der pGrid Columns zu setzen
    ''' </summary>
    ''' <param name="pGrid">Das Grid</param>
    ''' <param name="gridSortItems">Der Key [Column.Datafield] muss genauso sein wie im Grid, darum kümmert sich diese Methode NICHT</param>
    Public Sub SetSorts(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid,
                        ByVal gridSortItems As Dictionary(Of String, SortDirEnum))
        Dim gridSortDirection As SortDirEnum
        For Each gridCol As C1DataColumn In pGrid.Columns
            ' Keys from GetSortItems keep the brackets of the Sort string, e.g. "[Artikelnummer]",
            ' so the bare DataField and its bracketed form are both tried. A dictionary built
            ' there also compares keys ignoring case.
            If gridSortItems.TryGetValue(gridCol.DataField, gridSortDirection) OrElse gridSortItems.TryGetValue("[" & gridCol.DataField & "]", gridSortDirection) Then
                gridCol.SortDirection = gridSortDirection
            Else
                gridCol.SortDirection = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Looks up one non-public instance field and two non-public methods by name on the runtime
    ''' type of the first split. It reuses them for every split: it writes visible into the field,
    ''' then invokes both methods.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> Public Sub SetFilterVisibility(ByVal grid As C1TrueDBGrid, ByVal visible As Boolean)
        ' Without a split there is no type to reflect on, so the call does nothing.
        If grid.Splits.Count = 0 Then Return
        Dim tDesigner As Type = grid.Splits(0).GetType()

        ' GetField and GetMethod return Nothing when no member has that name, and the loop below
        ' then fails with a NullReferenceException.
        Dim fieldInfo = tDesigner.GetField("c", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The lookup asks for an overload that takes a single Boolean parameter.
        Dim methodInfoRefresh = tDesigner.GetMethod("g", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.InvokeMethod, Nothing, New Type() {GetType(Boolean)}, New ParameterModifier() {})
        Dim methodInfoSetCaptionHeight = tDesigner.GetMethod("ay", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.InvokeMethod, Nothing, New Type() {}, New ParameterModifier() {})

        For Each split As Split In grid.Splits
            fieldInfo.SetValue(split, visible)
            ' The parameter count is checked so the argument array matches the method found; when
            ' it takes a parameter, True is passed.
            If methodInfoRefresh.GetParameters().Count = 0 Then
                methodInfoRefresh.Invoke(split, New Object() {})
            Else
                methodInfoRefresh.Invoke(split, New Object() {True})
            End If
            methodInfoSetCaptionHeight.Invoke(split, New Object() {})
        Next
    End Sub

    ''' <summary>
    ''' Fügt eine neue Spalte im gegebenen Index in die Selected Splitcolumns und auch in die Datacolumns ein.
    ''' </summary>
    ''' <param name="pintIndex">Index bei welchem die Spalte eingefügt werden soll (wie Grid.Columns.Insert(Index,...))</param>
    ''' <param name="pstrCaption">Captionstext</param>
    ''' <param name="pstrDataField">Dataname für den Zugriff in Grid und für Binding</param>
    ''' <param name="pDataType">Datentype der neuen Spalte</param>
    ''' <returns>Neue Splitspalte</returns>
    ''' <remarks>Wenn der Index = -1, wird die neue Spalte am Schluß angefügt (Append)</remarks>
    <System.Runtime.CompilerServices.Extension()>
    Public Function InsertColumn(ByVal grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal pintIndex As Integer, ByVal pstrCaption As String, ByVal pstrDataField As String, ByVal pDataType As System.Type) As C1.Win.C1TrueDBGrid.C1DisplayColumn
        ' Builds a data column from caption, DataField and type, and hands it to the overload
        ' below, which places it and returns its display column.
        Dim datacol As C1DataColumn
        datacol = New C1DataColumn(pstrCaption, pstrDataField, pDataType)
        Return grid.InsertColumn(pintIndex, datacol)
    End Function

    ''' <summary>
    ''' Fügt eine neue Spalte im gegebenen Index in die Selected Splitcolumns und auch in die Datacolumns ein.
    ''' </summary>
    ''' <param name="pintIndex">Index bei welchem die Spalte eingefügt werden soll (wie Grid.Columns.Insert(Index,...))</param>
    ''' <param name="pDataColumn">Datencolumn wird eingefügt</param>
    ''' <returns>Neue Splitspalte</returns>
    ''' <remarks>Wenn der Index = -1, wird die neue Spalte am Schluß angefügt (Append)</remarks>
    <System.Runtime.CompilerServices.Extension()> Public Function InsertColumn(ByVal grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal pintIndex As Integer, ByVal pDataColumn As C1.Win.C1TrueDBGrid.C1DataColumn) As C1.Win.C1TrueDBGrid.C1DisplayColumn

        ' The lookup in split 0 below expects the grid to hold a display column for the new data
        ' column there; its position is corrected next.
        grid.Columns.Insert(pintIndex, pDataColumn)

        Dim splitcol As C1.Win.C1TrueDBGrid.C1DisplayColumn
        Dim iCurIndex As Integer

        splitcol = grid.Splits(0).DisplayColumns(pDataColumn)
        iCurIndex = grid.Splits(0).DisplayColumns.IndexOf(splitcol)
        ' Example: pintIndex -1 with the new display column at 3 of 5 columns removes it (Count
        ' becomes 4) and reinserts it at 4, the end. With pintIndex 2 and the column already at 2,
        ' nothing moves.
        If iCurIndex <> pintIndex Then
            grid.Splits(0).DisplayColumns.RemoveAt(iCurIndex)
            grid.Splits(0).DisplayColumns.Insert(If(pintIndex = -1, grid.Splits(0).DisplayColumns.Count, pintIndex), splitcol)
        End If
        ' Made visible whatever state the insert left it in; the grid is then rebound and redrawn.
        splitcol.Visible = True
        grid.Rebind(True)
        grid.Refresh()
        Return splitcol
    End Function

    ''' <summary>
    ''' Wenn das Grid nicht gebunden ist kann das so funktionieren.
    ''' </summary>
    ''' <param name="pbDataFieldNameVerwenden">Wenn True, wird der DataField Namen verwendet, welcher mit dem DataColumnNamen identisch sein muss, sonst wird der DisplayColumnName verwendet</param>
    ''' <returns></returns>
    ''' <remarks>Achtung bei Frozen Columns</remarks>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToDataTable(grid As C1TrueDBGrid, ByVal pbDataFieldNameVerwenden As Boolean) As DataTable
        Dim retval As New DataTable
        Dim strDataColumnName As String
        ' Schema pass: only visible columns of split 0 become table columns, in display order.
        ' Columns with translated value items, or without a DataField, are typed String, because
        ' they may receive display text.
        For Each col As C1DisplayColumn In grid.Splits(0).DisplayColumns
            strDataColumnName = GetColumnNameFromDisplayColumn(col, pbDataFieldNameVerwenden)
            If col.Visible Then
                If col.DataColumn.ValueItems.Translate Then
                    retval.Columns.Add(strDataColumnName, GetType(String))
                ElseIf String.IsNullOrEmpty(col.DataColumn.DataField) Then
                    'Wenn DisplayName (=Column.Name) verwendet wird fehlt Datacolumn.Datafield
                    retval.Columns.Add(strDataColumnName, GetType(String))
                Else
                    retval.Columns.Add(strDataColumnName, col.DataColumn.DataType)
                End If
            End If
        Next

        ' Row pass over grid.RowCount rows reads each visible cell by display column name. The
        ' table column name comes from the same helper as in the schema pass, so the two match.
        For i As Integer = 0 To grid.RowCount - 1
            Dim dataRow As DataRow = retval.NewRow
            For Each col As C1.Win.C1TrueDBGrid.C1DisplayColumn In grid.Splits(0).DisplayColumns
                If col.Visible Then
                    Dim strColumnName As String = GetColumnNameFromDisplayColumn(col, pbDataFieldNameVerwenden)
                    ' Translated columns store the grid's display text from CellText instead of
                    ' the raw value; a DBNull cell skips this branch.
                    If grid(i, col.Name) IsNot DBNull.Value AndAlso col.DataColumn.ValueItems.Translate Then
                        Dim strValue As String
                        strValue = grid.Columns(col.Name).CellText(i)
                        dataRow(strColumnName) = strValue
                    ElseIf Not String.IsNullOrEmpty(grid(i, col.Name).ToString) Then
                        dataRow(strColumnName) = grid(i, col.Name)
                    End If
                End If
            Next
            retval.Rows.Add(dataRow)
            ' AcceptChanges runs when i is 0, 100, 200 and so on; with 250 rows, rows 201 to 249
            ' are still in the Added state when the method returns.
            If i Mod 100 = 0 Then
                retval.AcceptChanges()
            End If
        Next
        Return retval
    End Function
    ''' <summary>
    ''' Exportiert den Inhalt eines Grids In die angegebene CSV Datei
    ''' </summary>
    ''' <param name="pGrid"></param>
    ''' <param name="pstrTableName">Wird für die Benennung des Excel Ausgabesheets verwendet</param>
    ''' <param name="pstrFile">Datodatei, inkl. Pfad. Ist die Datei bereits vorhanden, wird sie überschrieben.</param>
    ''' <param name="pdictReplaceStringValues">Enthält die Ersetzungwerte (Key=Text der Ersetzt wird, Value= Ersetzungstext)</param>
    ''' <remarks></remarks>
    <Runtime.CompilerServices.Extension()> Public Sub CSVExport(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal pstrTableName As String, ByVal pstrFile As String, ByVal pdictReplaceStringValues As Dictionary(Of String, String))
        ' ToDataTable(False) names each column by its display column Name with dots removed, and
        ' those names are what the writer receives.
        Dim cl As DataTable = pGrid.ToDataTable(False)
        cl.TableName = pstrTableName
        Dim strNewValue As String
        For Each row As DataRow In cl.Rows
            For Each col As DataColumn In cl.Columns
                ' Replacements touch only String-typed columns, which include translated and
                ' DataField-less ones; other types pass through unchanged. Each pair works on the
                ' result of the previous one, so dictionary order matters when keys overlap.
                If col.DataType Is GetType(String) Then
                    strNewValue = Nova.Tools.N2Str(row(col))
                    For Each oKey As KeyValuePair(Of String, String) In pdictReplaceStringValues
                        strNewValue = strNewValue.Replace(oKey.Key, oKey.Value)
                        row(col) = strNewValue
                    Next
                End If
            Next
        Next
        Dim myExcelExport As New Nova.Export.Excel.Writer
        myExcelExport.Export(cl.DefaultView, pstrFile, Export.Excel.ExportType.CSV, True)
    End Sub

    <Runtime.CompilerServices.Extension()> Public Sub CSVExport(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal pstrTableName As String, ByVal pstrFile As String)
        ' Default replacements drop CR+LF line breaks and turn double quotes into single quotes,
        ' so A, CR+LF, B "x" becomes AB 'x'. A lone CR or LF is not vbNewLine and stays.
        Dim dictCSVExportErsetzungsWerte As New Dictionary(Of String, String)
        dictCSVExportErsetzungsWerte.Add(vbNewLine, "")
        dictCSVExportErsetzungsWerte.Add(ControlChars.Quote, "'")
        pGrid.CSVExport(pstrTableName, pstrFile, dictCSVExportErsetzungsWerte)
    End Sub

    ''' <summary>
    ''' With True the raw DataField is returned, e.g. "Kunde.Name"; otherwise the display Name
    ''' without dots, e.g. "KundeName".
    ''' </summary>
    Private Function GetColumnNameFromDisplayColumn(ByVal pDisplayColumn As C1.Win.C1TrueDBGrid.C1DisplayColumn, ByVal pbDataFieldNameVerwenden As Boolean) As String
        If pbDataFieldNameVerwenden Then
            Return pDisplayColumn.DataColumn.DataField
        Else
            Return pDisplayColumn.Name.Replace(".", "")
        End If
    End Function

    ''' <summary>
    ''' Get data column by its data field name 'Table.Column'
    ''' </summary>
    ''' <param name="pGrid"></param>
    ''' <param name="pstrDataField"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.Runtime.CompilerServices.Extension()> Function GetDataColumnByDataField(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal pstrDataField As String) As C1.Win.C1TrueDBGrid.C1DataColumn
        ' Both sides are compared in upper case, so case is ignored; the first matching data
        ' column wins, and Nothing means no match.
        For Each c As C1.Win.C1TrueDBGrid.C1DataColumn In pGrid.Columns
            If c.DataField.ToUpper() = pstrDataField.ToUpper() Then
                Return c
            End If
        Next
        Return Nothing
    End Function

#Region "Copy 2 ClipBoard"
    <System.Runtime.CompilerServices.Extension()> Public Sub Copy2ClipBoard(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid)
        ' The semicolon is the default separator.
        Copy2ClipBoard(pGrid, ";")
    End Sub

    <System.Runtime.CompilerServices.Extension()> Public Sub Copy2ClipBoard(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal pstrTrenner As String)
        Dim strData As New Text.StringBuilder
        Dim bFirst As Boolean = True

        ' The header line holds the captions of the visible columns of split 0, each in double
        ' quotes and joined by the separator.
        For Each col As C1.Win.C1TrueDBGrid.C1DisplayColumn In pGrid.Splits(0).DisplayColumns
            If col.Visible Then
                If bFirst Then
                    bFirst = False
                Else
                    strData.Append(pstrTrenner)
                End If
                strData.Append(ControlChars.Quote)
                strData.Append(col.DataColumn.Caption)
                strData.Append(ControlChars.Quote)
            End If
        Next
        strData.AppendLine("")

        Dim rowIndex As Integer
        Dim lstSelectedRowIndexes As New List(Of Integer)
        ' Selected rows are copied in the order SelectedRows holds them; with no selection, every
        ' row from 0 to RowCount - 1 is copied.
        If pGrid.SelectedRows.Count > 0 Then
            For Each rowIndex In pGrid.SelectedRows
                lstSelectedRowIndexes.Add(rowIndex)
            Next
        Else
            For lngIndex As Integer = 0 To pGrid.RowCount - 1
                lstSelectedRowIndexes.Add(lngIndex)
            Next
        End If

        For Each gridRowIndex As Integer In lstSelectedRowIndexes
            bFirst = True
            For Each col As C1.Win.C1TrueDBGrid.C1DisplayColumn In pGrid.Splits(0).DisplayColumns
                If col.Visible Then
                    If bFirst Then
                        bFirst = False
                    Else
                        strData.Append(pstrTrenner)
                    End If
                    ' Cell values are the display text from CellText and, unlike the header
                    ' captions, are not quoted.
                    strData.Append(col.DataColumn.CellText(gridRowIndex).ToString)
                End If
            Next
            strData.AppendLine("")
        Next


        ' As a Windows Forms clipboard call, SetText replaces the clipboard content and has to run
        ' on an STA thread.
        Windows.Forms.Clipboard.SetText(strData.ToString)
    End Sub


#End Region
#Region "get/set cell value"
    <Runtime.CompilerServices.Extension()> Public Function IsColValueNumeric(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid,
                                                                              ByVal pstrDataField As String) As Boolean
        Dim dbDummy As Double
        ' An unknown DataField throws instead of returning False.
        Dim col As C1DataColumn = GetDataColumnByDataField(pGrid, pstrDataField)
        If col Is Nothing Then
            Throw New Exception("Unbekannte Spalte DataField [" & pstrDataField & "]")
        End If
        ' Empty text counts as numeric; otherwise Double.TryParse with the current culture
        ' decides, so "" gives True and "abc" gives False.
        If col.Text.Length = 0 Then
            Return True
        Else
            Return Double.TryParse(col.Text, dbDummy)
        End If
    End Function

    <System.Runtime.CompilerServices.Extension()> Public Function GetDisplayColumnByDataField(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal pstrDataField As String) As C1.Win.C1TrueDBGrid.C1DisplayColumn
        ' Searches the splits in order, so a DataField shown in several splits returns the display
        ' column of the earliest one.
        For Each split As C1.Win.C1TrueDBGrid.Split In pGrid.Splits
            For Each col As C1.Win.C1TrueDBGrid.C1DisplayColumn In split.DisplayColumns
                If col.DataColumn.DataField.ToUpper() = pstrDataField.ToUpper() Then
                    Return col
                End If
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Gibt zurück ob eine Column selected ist
    ''' </summary>
    ''' <param name="pColumn"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.Runtime.CompilerServices.Extension()> Function IsColSelected(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal pColumn As C1.Win.C1TrueDBGrid.C1DataColumn) As Boolean
        ' Compares with Equals against each column in SelectedCols.
        For Each selective As C1DataColumn In pGrid.SelectedCols
            If selective.Equals(pColumn) Then Return True
        Next
        Return False
    End Function

    <System.Runtime.CompilerServices.Extension()> Function IsCellSelected(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal e As C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs) As Boolean
        ' Condition is tested for exact equality, not by bit test, so only SelectedRow alone, or
        ' CurrentCell combined with SelectedRow, counts. Any cell of a selected column counts too,
        ' and because Or is used, IsColSelected runs even when a condition already matched.
        If e.Condition = C1.Win.C1TrueDBGrid.CellStyleFlag.SelectedRow Or
            e.Condition = (C1.Win.C1TrueDBGrid.CellStyleFlag.CurrentCell Or C1.Win.C1TrueDBGrid.CellStyleFlag.SelectedRow) Or
            IsColSelected(pGrid, e.Column.DataColumn) Then
            Return True
        Else
            Return False
        End If
    End Function

    <System.Runtime.CompilerServices.Extension()> Function GetColValue(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal pstrDataField As String) As Object
        Dim col As C1DataColumn = GetDataColumnByDataField(pGrid, pstrDataField)
        If col Is Nothing Then
            Throw New Exception("Unbekannte Spalte DataField [" & pstrDataField & "]")
        End If
        ' Returns the column's Value property; an unknown DataField throws instead of returning
        ' Nothing.
        Return col.Value
    End Function

#End Region

    ''' <summary>
    ''' Builds a summary such as "Name=Mei, Ort=Bern" from the Caption and FilterText of each
    ''' filtered column, in Columns order; it is empty when no filter is set.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> Function GridFilter2String(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid) As String
        Dim retval As String = ""
        For Each col As C1.Win.C1TrueDBGrid.C1DataColumn In pGrid.Columns
            If col.FilterText.Length > 0 Then
                If retval.Length > 0 Then retval &= ", "
                retval &= col.Caption & "=" & col.FilterText
            End If
        Next
        Return retval
    End Function

    <System.Runtime.CompilerServices.Extension()> Public Sub ResetFilter(ByVal pGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid)
        ' Turns FilterActive off and clears every column's FilterText, so GetFilters afterwards
        ' returns an empty dictionary.
        pGrid.FilterActive = False
        For Each DataCol As C1DataColumn In pGrid.Columns
            DataCol.FilterText = ""
        Next
    End Sub

End Module
End Namespace
