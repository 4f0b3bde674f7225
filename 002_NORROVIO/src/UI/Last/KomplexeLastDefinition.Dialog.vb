' Lets the user edit a complex load case in a dialog, with a grid of its time intervals and
' segments plus their extra-data columns, and a chart of the profile. On Load the grid columns are
' built from the table manager's schema, then colours, data, translated texts and the menu states
' that depend on whether movements can be resolved are applied. Edits mark a shared change
' manager; closing with Cancel while changes exist lets the user accept them, discard them by
' restoring the pre-edit snapshot, or keep editing. Grid rows map to the table manager's
' data-table rows by index, and time-interval IDs are 1-based positions in
' KomplexeLast.ZeitIntervalle. A chart crosshair position maps back to a segment by adding up
' segment durations.
Option Strict On
Option Explicit On

Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports NORROVIO.Extensions
Imports NORROVIO.Serialization.FileLoader
Imports Nova.WinForms.TelerikExt.Extensions

Namespace UI.Last
Partial Public Class KomplexeLastDefinition
    Inherits NORROVIO.UI.Common.NorrovioForm

    ' Eigenschaft: Klasse KomplexeLast
    Public Property KomplexeLast() As NORROVIO.Load.KomplexeLastFall
        Get
            Return _KomplexeLast
        End Get
        Set(ByVal value As NORROVIO.Load.KomplexeLastFall)
            _KomplexeLast = value
        End Set
    End Property

    ''' <summary>
    ''' Supplies the application defaults behind the window title, the extra-data column pairs and
    ''' the clone conversion, so it must be set before the form loads, because SetTranslations reads
    ''' it during Load.
    ''' </summary>
    Public Property NorrovioApps() As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps
        Get
            Return _NorrovioApps
        End Get
        Set(ByVal value As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps)
            _NorrovioApps = value
        End Set
    End Property

#Region "Dialogfenster Funktionen"

    ''' <summary>
    ''' Once the form is visible, the grid's table element is told its state changed and the grid is
    ''' repainted.
    ''' </summary>
    Private Sub KomplexeLastDefinition_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        LastRadGridView.TableElement.Update(GridUINotifyAction.StateChanged)
        LastRadGridView.Refresh()

    End Sub

    ' Dialogfenster schliessen
    Private Sub KomplexeLastDefinition_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Dialogfenster schliessen wenn Dialogergebnis>Abbrechen/Cancel
        If Not (Me.DialogResult = DialogResult.Cancel) Then Return

        ' Daten geändert?
        If Not _changeManager.Changed Then Return

        ' Frage: "Push to parent form?"
        ' Doch noch übertragen
        Select Case Nova.UI.Tools.MsgBoxQuestion(Main.gApp.Language.Text("norrovio_FrageDateiSpeichern"), Nova.UI.Tools.MsgBoxQuestionID.YesNoCancel)
            ' Yes turns the Cancel result into OK, so the caller treats the edits as accepted and
            ' the form still closes.
            Case MsgBoxResult.Yes
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            ' No restores the property to the snapshot taken before editing, so a caller reading
            ' KomplexeLast afterwards gets the unedited case.
            Case MsgBoxResult.No
                ' Änderungen werden verworfen
                KomplexeLast = _komplexeLastVorBearbeitung
            ' Cancel aborts the close and keeps the dialog open with its edits intact.
            Case MsgBoxResult.Cancel
                ' noch weiter machen
                e.Cancel = True
        End Select
    End Sub

#End Region

#Region "Projektzeit Funktionen"

    ' Kontextmenü (rechter Mausklick) unterbinden, wenn
    ' Zelle, Kopfzeile, oder Spaltentitel getroffen
    Private Sub ProjektzeitenRadGridView_ContextMenuOpening(ByVal sender As Object, ByVal e As ContextMenuOpeningEventArgs) Handles LastRadGridView.ContextMenuOpening

        ' Types are compared for exact equality, so only these three cell element types lose the
        ' built-in grid menu; the form's own strip is attached as ContextMenuStrip in Load.
        Select Case e.ContextMenuProvider.GetType()
            Case GetType(GridDataCellElement), GetType(GridHeaderCellElement), GetType(GridRowHeaderCellElement)
                e.ContextMenu = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' The grid columns are created before RefreshDataView, and SetGridColumnStyles later looks
    ''' columns up by the names added here.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        XyChart.LicenseKey = "YOUR_XYCHART_LICENSE_KEY"
        XyChart.Refresh()
        XyChart.Profile(0).Label = " "
        XyChart.Toolbar.Visible = False ' Toolbar ausblenden
        LastRadGridView.ContextMenuStrip = cmnuBearbeiten ' contextMenuStrip assignen

        ' Grid Initialisieren
        SetGridColumns()
        Me.SetDefaultIcon()
        SetBackColor()
        RefreshDataView()

        SetTranslations()

        Me.WindowState = FormWindowState.Maximized

        ' Controls, die von _KomplexeLast.BewegungAuflösbar abhängen
        mnuAufloesen.Available = KomplexeLast.BewegungAuflösbar
        ' These items are only shown, not merely disabled, when the load case allows its movements
        ' to be resolved.
        cmnuGruppeAufloesen.Available = KomplexeLast.BewegungAuflösbar
        sepAuf1.Available = KomplexeLast.BewegungAuflösbar
        sepAuf2.Available = KomplexeLast.BewegungAuflösbar

        ' Import is enabled under the same condition, and the toolbar import button always mirrors
        ' the menu item.
        mnuImport.Enabled = KomplexeLast.BewegungAuflösbar
        tsbImport.Enabled = mnuImport.Enabled

        ' The move button's availability follows _chartMoveAllowed, and the button always starts
        ' unchecked.
        tsbMove.Enabled = _chartMoveAllowed
        tsbMove.Checked = False

        XyChart.BringToFront()

        ' Add help to "Help" menu
        Main.gApp.AddHelpMenuStrip(Me)

    End Sub

    ' Spalten mit Telerik Tool aufsetzen
    Private Sub SetGridColumns()

        ' Spalten hinzufügen
        For Each _colSpec As KomplexeLastTabellenSpalte In _komplexeLastTabellenManager.Schema(True)

            ' The start and end current columns are skipped; every other schema entry becomes a
            ' text column whose Name and FieldName both equal the schema name.
            If Not _colSpec.Name.Equals(StromstaerkeStartColumn) AndAlso Not _colSpec.Name.Equals(StromstaerkeEndeColumn) Then

                Dim _gridCol As New GridViewTextBoxColumn
                _gridCol.Name = _colSpec.Name
                _gridCol.FieldName = _colSpec.Name
                _gridCol.HeaderText = _colSpec.HeaderText
                _gridCol.Width = _colSpec.Breite
                _gridCol.TextAlignment = _colSpec.TextAlign
                LastRadGridView.Columns.Add(_gridCol)
            End If
        Next

    End Sub

#End Region

#Region "TabControl Links"

    Private Sub KomplexeLastDefinition_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Hilfe öffnen
        If e.KeyCode = Keys.F1 Then
            Main.gApp.OeffneNORROVIOHilfe(Main.gApp.GetHilfeSeite(Application.GetActiveControl(Me)), Nothing)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' For each given column index, walks the grid rows in order and groups consecutive rows with
    ''' the same POS, read from ZeitintervalleDataTable at the grid row's index, so grid and table
    ''' rows must line up. Inside a group, each row is compared with the row before it: both get
    ''' light blue borders, and equal texts get the shared border and the lower cell's text drawn in
    ''' _mergeColor. Otherwise the lower cell's text is black.
    ''' </summary>
    Private Sub MergeVertically(radGridView As RadGridView, columnIndex As Integer())

        For Each _currentColIndex As Integer In columnIndex

            Dim _firstRowOfCurrentPosition As GridViewRowInfo = Nothing
            Dim _cellValue As String = String.Empty
            Dim _lastCellValue As String = String.Empty
            Dim _currentPos As Integer? = Nothing

            For Each _row As GridViewRowInfo In radGridView.Rows

                Dim _posOfRow As Integer = _komplexeLastTabellenManager.
                                           ZeitintervalleDataTable.Rows(_row.Index).Field(Of Integer)("POS")

                ' GetValueOrDefault yields 0 before any block exists, so the first row opens a
                ' block unless its POS is 0. With POS 1, 1, 2, row 0 opens a block, row 1 is
                ' compared with row 0, and row 2 opens a new block.
                If _currentPos.GetValueOrDefault() <> _posOfRow Then
                    ' Neuer Block
                    _firstRowOfCurrentPosition = _row
                    _currentPos = _posOfRow
                Else ' Element gehört zum aktuellen Position-Block
                    ' This branch is reached when POS matches the current block, or when no block
                    ' exists yet and POS is 0; in the latter case the block becomes 0.
                    If _currentPos.HasValue Then
                        If _currentPos.Value <> _posOfRow Then
                            _currentPos = _posOfRow
                        End If
                    Else
                        _currentPos = _posOfRow
                    End If

                    ' A first row with POS 0 has no predecessor, so it only becomes the block's
                    ' first row and is not styled.
                    If _firstRowOfCurrentPosition Is Nothing Then

                        _firstRowOfCurrentPosition = _row
                    Else

                        Dim _sourceCell As GridViewCellInfo = _firstRowOfCurrentPosition.Cells(_currentColIndex)
                        Dim _currentCell As GridViewCellInfo = _row.Cells(_currentColIndex)

                        ' An empty source text keeps the text carried over from the previous
                        ' comparison; otherwise the source's own text is used. The next assignment
                        ' then forces an empty string whenever the source value is Nothing.
                        _cellValue = If(String.IsNullOrEmpty(_sourceCell.Value?.ToString),
                                        If(_sourceCell Is Nothing OrElse _sourceCell.Value Is Nothing,
                                           String.Empty,
                                           _cellValue),
                                        If(_sourceCell Is Nothing OrElse _sourceCell.Value Is Nothing,
                                           String.Empty,
                                           _sourceCell.Value.ToString))

                        _cellValue = If(_sourceCell Is Nothing OrElse _sourceCell.Value Is Nothing,
                                               String.Empty,
                                               _cellValue)

                        _lastCellValue = If(_currentCell Is Nothing OrElse _currentCell.Value Is Nothing,
                                            String.Empty,
                                            _currentCell.Value.ToString)

                        ' Both cells get light blue borders before the merge colour is applied, so
                        ' the merge colour overrides only the shared edge.
                        SetCellBorders(_sourceCell, Color.FromArgb(209, 225, 245))
                        SetCellBorders(_currentCell, Color.FromArgb(209, 225, 245))

                        ' Advancing the reference row makes the comparisons pairwise down the
                        ' block (row 1 against row 0, row 2 against row 1) rather than always
                        ' against the block's first row.
                        _firstRowOfCurrentPosition = _row

                        If _cellValue = _lastCellValue Then
                            _sourceCell.Style.BorderBottomColor = _mergeColor
                            _currentCell.Style.BorderTopColor = _mergeColor
                            _currentCell.Style.ForeColor = _mergeColor
                        Else
                            _currentCell.Style.ForeColor = Color.Black
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Turns on custom four-sided borders in the given colour; the top edge keeps a Transparent
    ''' value if one is already set.
    ''' </summary>
    Private Sub SetCellBorders(cell As GridViewCellInfo, color As Color)

        cell.Style.CustomizeBorder = True
        cell.Style.BorderBoxStyle = BorderBoxStyle.FourBorders
        cell.Style.BorderLeftColor = color
        cell.Style.BorderRightColor = color
        cell.Style.BorderBottomColor = color

        ' TopBorderColor nicht auf weiß setzen, auch wenn es nur zur Weiterverarbeitung kurzfristig auf "transparent" gesetzt wurde
        If cell.Style.BorderTopColor <> Color.Transparent Then cell.Style.BorderTopColor = color
    End Sub


    ''' <summary>
    ''' Zeile im Grid selektieren
    ''' </summary>
    ''' <param name="index">Index der Zeile</param>
    ''' <remarks>Wenn index = Nothing ist die letzte Zeile markiert</remarks>
    Private Sub SetCurrentRowIndex(ByVal index As Integer?, Optional bewegungAngefuegt As Boolean = False)
        ' With an empty grid nothing is selected, which avoids indexing a row that does not exist.
        If LastRadGridView.RowCount = 0 Then Return

        ' An explicit index wins. Otherwise, after a movement is appended, RowCount - 4 is
        ' selected: with 10 rows that is row 6, the second of the last five. In every other case
        ' the last row is selected.
        If index.HasValue Then
            LastRadGridView.CurrentRow = LastRadGridView.Rows(index.Value)
        ElseIf bewegungAngefuegt Then
            ' Seit der Telerik Version 2015Q2 sind Bewegungen aus fünf Zeilen zusammengesetzt
            LastRadGridView.CurrentRow = LastRadGridView.Rows(LastRadGridView.RowCount - 4)
        Else
            LastRadGridView.CurrentRow = LastRadGridView.Rows(LastRadGridView.RowCount - 1)
        End If
    End Sub

    ''' <summary>
    ''' Every column named here, including each start/end pair built from the extra-data defaults,
    ''' must exist both in the grid and in the table manager, or the lookups fail.
    ''' </summary>
    Private Sub SetGridColumnStyles()
        ' Allgemeine Spalteneigenschaften setzen

        ' Unsichtbare Spalten
        For Each _columName As String In {"ZeitsegmentID"}
            LastRadGridView.Columns(_columName).IsVisible = False
        Next

        ' Sichtbare Spalten
        SetGridColumnStyle("POS", 45, True, True, True, ContentAlignment.MiddleCenter)
        SetGridColumnStyle("Bezeichnung", 120, True, True, True, ContentAlignment.MiddleLeft)
        SetGridColumnStyle("ProfilType", 86, True, True, True, ContentAlignment.MiddleLeft)

        ' Sichtbare Spalten
        For Each _columName As String In {"T0", "T", "S", "vA", "vE", "a", "r"}
            SetGridColumnStyle(_columName, 80, True, True, True, ContentAlignment.MiddleCenter)
        Next

        ' Each extra-data default adds two columns, a start one and an end one; their names come
        ' from GetGridColName and their minimum widths from the table manager's spec.
        For Each _dataDefault As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.DatenDefaults In NorrovioApps.CurrentAppDefaults.ZusatzDatenDefaults

            Dim _colName As String = NORROVIO.Load.KomplexeLastFall.GetGridColName(_dataDefault, NORROVIO.Load.Zeitverlauf.Zeitpunkt.Start)
            Dim _Breite As Integer = _komplexeLastTabellenManager(_colName).Breite
            SetGridColumnStyle(_colName, _Breite, True, True, True, ContentAlignment.MiddleCenter)

            _colName = NORROVIO.Load.KomplexeLastFall.GetGridColName(_dataDefault, NORROVIO.Load.Zeitverlauf.Zeitpunkt.Ende)
            _Breite = _komplexeLastTabellenManager(_colName).Breite
            SetGridColumnStyle(_colName, _Breite, True, True, True, ContentAlignment.MiddleCenter)
        Next
    End Sub

    ''' <summary>
    ''' Spaltenformat setzen
    ''' </summary>
    Private Sub SetGridColumnStyle(ByVal columnName As String,
                                   ByVal width As Integer,
                                   ByVal autoSize As Boolean,
                                   ByVal locked As Boolean,
                                   ByVal visible As Boolean,
                                   ByVal textAlign As ContentAlignment)

        ' Each call in this file passes True for locked, so every column styled through here
        ' becomes read-only in the grid.
        Dim column As GridViewDataColumn = LastRadGridView.Columns(columnName)
        column.ReadOnly = locked
        column.IsVisible = visible
        column.TextAlignment = textAlign
        column.HeaderTextAlignment = textAlign
        SetGridColumnWidth(column, width, autoSize)
        ' The header text is taken from the table manager again, replacing whatever header the
        ' column had before.
        LastRadGridView.Columns(columnName).HeaderText = _komplexeLastTabellenManager(columnName).HeaderText
    End Sub

    ''' <summary>
    ''' Spaltenbreite setzen
    ''' </summary>
    Private Sub SetGridColumnWidth(ByVal column As Telerik.WinControls.UI.GridViewColumn, ByVal minWidth As Integer, ByVal autoSize As Boolean)

        ' AutoSize combines two best-fit modes and then enforces the minimum: a width of 60 with a
        ' minimum of 80 becomes 80, while 100 stays 100. Without autosize, the minimum becomes the
        ' exact width.
        If autoSize Then
            column.AutoSizeMode = BestFitColumnMode.AllCells Or BestFitColumnMode.DisplayedDataCells
            If column.Width < minWidth Then column.Width = minWidth
        Else
            column.Width = minWidth
        End If
    End Sub

    ''' <summary>
    ''' Gibt das mit dem Chartcursor markierte Intervall zurück
    ''' </summary>
    Private Function GetMarkiertesSegment() As NORROVIO.Load.Zeitverlauf.ZeitSegment

        ' Without an active crosshair there is no marked segment.
        If Not tsbCrosshair.Checked Then Return Nothing

        ' The X position of crosshair 0 is read in chart coordinates and compared against the
        ' cumulative segment times.
        Dim xWert As Double = CDbl(XyChart.XCoordinate(0, True))
        Dim von As Double = 0
        Dim bis As Double = 0

        ' Segments are laid end to end, each spanning [start, start + tG). With tG values 2 and 3,
        ' the ranges are [0,2) and [2,5), so x = 2 selects the second segment and x = 5 or more
        ' returns Nothing.
        For Each _zeitsegment As NORROVIO.Load.Zeitverlauf.ZeitSegment In KomplexeLast.ZeitIntervalle.AlleZeitSegmente

            von = bis
            bis = von + _zeitsegment.tG

            If IstWertImBereich(xWert, von, bis) Then

                Return _zeitsegment
            End If
        Next

        Return Nothing
    End Function

    Private Sub SetCurrentSegment()

        GetMarkiertesSegment()
    End Sub

    ''' <summary>
    ''' The range is half-open, so a value on a boundary belongs to the later segment.
    ''' </summary>
    Private Function IstWertImBereich(ByVal wert As Double, ByVal von As Double, ByVal bis As Double) As Boolean

        If (wert >= von AndAlso wert < bis) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds a deep copy by converting the load case to the serialization model, writing it to
    ''' XML, reading it back and converting it to drive-control objects again. The copy shares no
    ''' intervals with KomplexeLast, and NORROVIOApps is assigned to it afterwards.
    ''' </summary>
    Private Function Clone() As NORROVIO.Load.KomplexeLastFall

        Dim _komplexeLastNORROVIOData = NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast.FromDriveControl(KomplexeLast, NorrovioApps)
        Dim _xmlText = KomplexeLastLoader.Instance.ToXML(New NORROVIO.Serialization.V5.KomplexeLast.NORROVIOData(_komplexeLastNORROVIOData))
        Dim _komplexeLast = KomplexeLastLoader.Instance.FromXml(Nothing, _xmlText).KomplexeLast.ToDriveControl(NorrovioApps)
        _komplexeLast.NORROVIOApps = NorrovioApps

        Return _komplexeLast
    End Function

#Region "Edit Last"

    ''' <summary>
    ''' An empty case adds nothing. The clone is created once for the loop, so the collection being
    ''' appended to is never the one being iterated, and each added interval is its own object. With
    ''' intervals A, B the result is A, B, A', B', where A' and B' are the mirrored copies.
    ''' </summary>
    Private Sub AddMirroredLast()
        If KomplexeLast.ZeitIntervalle.Count = 0 Then Return
        For Each _zeitIntervall In Clone.ZeitIntervalle
            _zeitIntervall.Mirror()
            KomplexeLast.ZeitIntervalle.Add(_zeitIntervall)
        Next
        RefreshDataView()
    End Sub

    Private Sub MultiEditZusatzDaten()

        ' The editor receives all selected intervals plus the interval of the current row. Only an
        ' OK result records the editor's change state and refreshes the grid; Using disposes the
        ' dialog either way.
        Dim _zeitIntervallCol As NORROVIO.Load.Zeitverlauf.ZeitIntervallCollection = GetAusgewählteZeitintervalle()
        Using _zusatzDatenEdit As New ZusatzdatenEdit(_zeitIntervallCol, NorrovioApps, GetCurrentZeitintervall())

            If _zusatzDatenEdit.ShowDialog(Me) = DialogResult.OK Then
                SetChangeFlag(_zusatzDatenEdit.Changed)
                RefreshDataView()
            End If
        End Using
    End Sub

#End Region

    Private Function GetCurrentZeitintervall() As NORROVIO.Load.Zeitverlauf.ZeitIntervall
        ' The current row's interval ID is 1-based, so ID 3 selects item 2. If the row has no ID,
        ' reading .Value throws.
        Dim _zeitIntervallId = _komplexeLastTabellenManager.GetZeitIntervallId(LastRadGridView.GetCurrentRowIndex)
        Dim _index As Integer = _zeitIntervallId.Value - 1
        Return KomplexeLast.ZeitIntervalle.Item(_index)
    End Function
    ''' <summary>
    ''' All grid rows with same time interval id
    ''' </summary>
    Private Function GetAusgewählteZeitintervalle() As NORROVIO.Load.Zeitverlauf.ZeitIntervallCollection

        ' Selected grid rows map by index to rows of ZeitsegmenteDataTable, where several segment
        ' rows can belong to one interval.
        Dim _currentRows As New List(Of DataRow)
        For Each _gridRow As GridViewRowInfo In LastRadGridView.SelectedRows

            _currentRows.Add(_komplexeLastTabellenManager.ZeitsegmenteDataTable.Rows.Item(_gridRow.Index))
        Next

        ' Distinct collapses segment rows of the same interval, and the ascending order keeps the
        ' load's sequence. Selected rows with IDs 3, 1, 3 give 1, 3, which select intervals 0 and
        ' 2.
        Dim _orderedIds = (From row In _currentRows Select id = CInt(row("ZeitintervallID"))
                           Distinct Order By id Ascending).ToArray

        Dim _result As New NORROVIO.Load.Zeitverlauf.ZeitIntervallCollection
        For Each _id As Integer In _orderedIds

            _result.Add(KomplexeLast.ZeitIntervalle(_id - 1))
        Next

        Return _result
    End Function

#Region "Dialogfenster Formatierungen"

    Private Sub SetFormControlsHelpUrls()

    End Sub

    ''' <summary>
    ''' Only acts when zoom is off and moving is not allowed. It then switches the crosshair on,
    ''' places it at the current row's T0, or at 0 when the grid is empty.
    ''' </summary>
    Private Sub RemoveCrossHair()

        If Not tsbZoomIn.Checked And _chartMoveAllowed = False Then

            tsbCrosshair.Checked = True
            XyChart.SetCrosshairsMode(True)

            ' Das Fadenkreuz und den ersten Wert der Tabelle anzeigen
            If LastRadGridView.RowCount > 0 Then

                ' A null T0 gives no value, and the crosshair then keeps its previous position.
                Dim _tStart As Double? = Nova.DBConvert.ToDouble(LastRadGridView.GetCurrentRow(Of DataRowView)().Item("T0"))

                If _tStart.HasValue Then

                    XyChart.SetCrosshairsPosition(_tStart.Value, 0, 0, 0)
                End If
            Else
                XyChart.SetCrosshairsPosition(0, 0, 0, 0)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Setting the gradient start and end to the same white gives the chart a solid white
    ''' background that matches the form and the profiler menu.
    ''' </summary>
    Private Sub SetBackColor()

        Dim _color As Color = Color.White
        Me.BackColor = _color

        Dim xyChrt As XYChartNet.XYChartNETCtl = XyChart
        With xyChrt
            .Gradient.GradientOption = XYChartNet.XYChartNETCtl.GradientOptions.GRADIENT_FULL_VERTICAL
            .Gradient.StartColor = _color
            .Gradient.EndColor = _color
            .Gradient.Orientation = XYChartNet.XYChartNETCtl.OrientationOptions.LEFT_TO_RIGHT
            .Toolbar.Visible = False
            .Refresh()
        End With

        mnuLastProfiler.BackColor = _color
    End Sub

#End Region

#Region "Telerik.WinControls.GridView"

#Region "Format"

    ''' <summary>
    ''' Kann die Zelle editiert werden?
    ''' </summary>
    ''' <remarks>Entscheidend ist, ob der selektierte Zeitabschnitt eine Bewegung, ein Segment oder ein Einzelsegment (siehe 'Zeitverlauf.segmenttyp') ist und ob
    ''' die selektierte Zusatzdaten-Spalte (siehe 'TitleColumnIndex') konstant oder hochdynamisch ist.
    ''' Anfang und Ende der ZusatzdatenSpalten können nur konstant lauten.</remarks>
    Private Function GetCellAllowEdit(ByVal zeitIntervall As NORROVIO.Load.Zeitverlauf.ZeitIntervall, ByVal zusDataIndex As Integer, ByVal zSIndex As Integer) As Boolean

        ' Single segments are always editable. Any other interval is cast to Bewegung, so another
        ' type would make CType throw.
        If TypeOf zeitIntervall Is NORROVIO.Load.Zeitverlauf.EinzelSegment Then
            ' Immer editable
            Return True
        Else
            ' For constant extra data, only zSIndex 0 and 1 are editable; for example, zSIndex 2
            ' returns False.
            If CType(zeitIntervall, NORROVIO.Load.Zeitverlauf.Bewegung).ZusatzDatenItem(zusDataIndex).IsConst Then
                ' Konstant
                If zSIndex > 1 Then
                    ' Nicht editable
                    Return False
                Else
                    ' Editable
                    Return True
                End If
            Else
                ' die Spalte hat keine konstanten Werte, also ist sie editable
                Return True
            End If
        End If
    End Function

#End Region

#End Region

#Region "Sprache"

    ''' <summary>
    ''' The window title combines the dialog name and the current application's name as "dialog -
    ''' application".
    ''' </summary>
    Private Sub SetTranslations()

        ' Fenstertitel 
        Me.Text = String.Format("{0} - {1}", Main.gApp.Language.Text("norrovio_frmLastSegment"), Main.gApp.Language.Text(NorrovioApps.CurrentAppDefaults.NameSprachcode))

        ' Uebernehmen
        UebernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")

        ' Abbrechen
        AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")

        'optDaten
        NurDatenRadRadioButton.Text = Main.gApp.Language.Text("norrovio_optDaten", "Daten")

        'optProfile
        NurProfileRadRadioButton.Text = Main.gApp.Language.Text("norrovio_optProfile", "Profile")

        'optDatenUndProfile
        DatenUndProfileRadRadioButton.Text = Main.gApp.Language.Text("norrovio_optDatenUndProfile", "Daten und Profile")

        ' Menu texts are set first and the chart toolbar tooltips after them; the Dynamik and Last
        ' buttons follow last.
        SetTranslationsMenü()

        SetTranslationsXyChart()

        'Dynamik und Last Buttons
        DynamikToolStripButton.Text = Main.gApp.Language.Text("Regelstrecke_Dynamik", False)
        LastToolStripButton.Text = Main.gApp.Language.Text("Regelstrecke_Last", False)

    End Sub

    ''' <summary>
    ''' Main menu items and their context-menu counterparts use the same language keys, so both
    ''' always show the same wording.
    ''' </summary>
    Private Sub SetTranslationsMenü()
        mnuDatei.Text = Main.gApp.Language.Text("norrovio_mnuFile", False)
        mnuBearbeiten.Text = Main.gApp.Language.Text("norrovio_Edit", False)

        mnuOeffnen.Text = Main.gApp.Language.Text("norrovio_mnuOeffnen", False)
        mnuSpeichern.Text = Main.gApp.Language.Text("norrovio_cmdSpeichern", False)
        mnuExport.Text = Main.gApp.Language.Text("norrovio_Export", False)
        mnuImport.Text = Main.gApp.Language.Text("norrovio_Import", False)

        mnuEdit.Text = Main.gApp.Language.Text("norrovio_Edit", False)
        mnuAnfuegen.Text = Main.gApp.Language.Text("norrovio_Append", False)
        mnuEinfuegen.Text = Main.gApp.Language.Text("norrovio_Paste", False)
        mnuAusschneiden.Text = Main.gApp.Language.Text("norrovio_CutCB", False)
        mnuKopieren.Text = Main.gApp.Language.Text("norrovio_CopyCB", False)
        mnuLoeschen.Text = Main.gApp.Language.Text("norrovio_Delete", False)
        mnuAlleLoeschen.Text = Main.gApp.Language.Text("norrovio_DeleteAll", False)
        mnuAufloesen.Text = Main.gApp.Language.Text("norrovio_Ungroup", False)
        mnuAnfEinfuegen.Text = Main.gApp.Language.Text("norrovio_FromCB", False)
        mnuEinfPaste.Text = Main.gApp.Language.Text("norrovio_FromCB", False)
        mnuAnfBewegung.Text = Main.gApp.Language.Text("norrovio_Bewegung", False)
        mnuEinfBewegung.Text = Main.gApp.Language.Text("norrovio_Bewegung", False)
        mnuAnfSegment.Text = Main.gApp.Language.Text("norrovio_Segment", False)
        mnuEinfSegment.Text = Main.gApp.Language.Text("norrovio_Segment", False)
        mnuAddMirrored.Text = Main.gApp.Language.Text("norrovio_AddLastMirror", False)

        cmnuEdit.Text = Main.gApp.Language.Text("norrovio_Edit", False)
        ZusatzdatenBearbeitenToolStripMenuItem.Text = Main.gApp.Language.Text("norrovio_ZDEdit", False)
        cmnuAnfuegen.Text = Main.gApp.Language.Text("norrovio_Append", False)
        cmnuEinfuegen.Text = Main.gApp.Language.Text("norrovio_Paste", False)
        cmnuAusschneiden.Text = Main.gApp.Language.Text("norrovio_CutCB", False)
        cmnuKopieren.Text = Main.gApp.Language.Text("norrovio_CopyCB", False)
        cmnuLoeschen.Text = Main.gApp.Language.Text("norrovio_Delete", False)
        cmnuAlleLoeschen.Text = Main.gApp.Language.Text("norrovio_DeleteAll", False)
        cmnuGruppeAufloesen.Text = Main.gApp.Language.Text("norrovio_Ungroup", False)
        cmnuAnfEinfuegen.Text = Main.gApp.Language.Text("norrovio_FromCB", False)
        cmnuEinfPaste.Text = Main.gApp.Language.Text("norrovio_FromCB", False)
        cmnuAnfBewegung.Text = Main.gApp.Language.Text("norrovio_Bewegung", False)
        cmnuEinfBewegung.Text = Main.gApp.Language.Text("norrovio_Bewegung", False)
        cmnuAnfSegment.Text = Main.gApp.Language.Text("norrovio_Segment", False)
        cmnuEinfSegment.Text = Main.gApp.Language.Text("norrovio_Segment", False)
        cmnuAddMirrored.Text = Main.gApp.Language.Text("norrovio_AddLastMirror", False)
    End Sub

    Private Sub SetTranslationsXyChart()

        ' Chart-Tools-Menü
        tsbOpen.ToolTipText = Main.gApp.Language.Text("norrovio_LPOeffnen", "Lastprofiler öffnen")
        tsbSave.ToolTipText = Main.gApp.Language.Text("norrovio_LPSpeichern", "Lastprofiler speichern")
        ' The append buttons combine two texts with " - ", such as the Append text followed by the
        ' Segment text.
        SegmentHinzufuegenToolStripButton.ToolTipText = Main.gApp.Language.Text("norrovio_Append") & " - " &
                                                         Main.gApp.Language.Text("norrovio_Segment")
        BewegungHinzufuegenToolStripButton.ToolTipText = Main.gApp.Language.Text("norrovio_Append") & " - " &
                                                         Main.gApp.Language.Text("norrovio_Bewegung")
        tsbExport.ToolTipText = Main.gApp.Language.Text("norrovio_LPExportExcel", "Export nach Excel")
        tsbImport.ToolTipText = Main.gApp.Language.Text("norrovio_LPImportExcel", "Import aus Excel")
        tsbPrintSettings.ToolTipText = Main.gApp.Language.Text("norrovio_DruckEinst", "Druckeinstellungen")
        tsbPrintPreview.ToolTipText = Main.gApp.Language.Text("norrovio_DruckVorschau", "Druckvorschau")
        tsbPrint.ToolTipText = Main.gApp.Language.Text("norrovio_Drucken", "Drucken")
        tsbCrosshair.ToolTipText = Main.gApp.Language.Text("norrovio_Fadenkreuz", "Fadenkreuz")
        tsbDeltaCross.ToolTipText = Main.gApp.Language.Text("norrovio_DeltaFadenkreuz")
        tsbZoomIn.ToolTipText = Main.gApp.Language.Text("norrovio_ZoomEin", "Zoom einschalten")
        tsbZoomOut.ToolTipText = Main.gApp.Language.Text("norrovio_ZoomOriginal", "Originalgröße")
        tsbMove.ToolTipText = Main.gApp.Language.Text("norrovio_Verschieben", "Verschieben")
        tsbOneGraph.ToolTipText = Main.gApp.Language.Text("norrovio_EinDiagramm", "Ein Diagramm")
        tsbTwoGraphs.ToolTipText = Main.gApp.Language.Text("norrovio_ZweiDiagramme", "Zwei Diagramme")
        tsbSettings.ToolTipText = Main.gApp.Language.Text("norrovio_DiagrammOpt", "Diagrammoptionen")

    End Sub

#End Region

#Region "Chart"

    'Setzt das Änderungsflag nur bei Änderungen und niemals beim Dialogaufruf
    Private Sub SetChangeFlag(ByVal changed As Boolean)
        ' Once Changed is set it stays set: a later call with False does nothing, and ResetChanged
        ' runs only while no change has been recorded yet.
        If _changeManager.Changed Then Return
        If changed Then _changeManager.SetChanged() Else _changeManager.ResetChanged()
    End Sub

#End Region

#Region "Move"
    Private Function GetChartType() As NORROVIO.DriveControl.Regelstrecke.GraphTyp
        ' Dynamik takes precedence if both buttons are checked; if neither is, an exception is
        ' thrown, so callers need one of them checked.
        If DynamikToolStripButton.Checked Then
            Return NORROVIO.DriveControl.Regelstrecke.GraphTyp.Dynamik
        ElseIf LastToolStripButton.Checked Then
            Return NORROVIO.DriveControl.Regelstrecke.GraphTyp.Zusatzdaten
        Else
            Throw New Nova.UI.UnknownControlStateException(String.Format("Unknown control state at {0} / {1}", "DynamikToolStripButton", "LastToolStripButton"))
        End If
    End Function

#End Region

End Class
End Namespace
