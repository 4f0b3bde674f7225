' Holds the editing side of the form that maintains the time-interval list
' KomplexeLast.ZeitIntervalle, shown both as a grid and as an XY chart. Menu, toolbar and grid
' handlers route to methods that edit, add, insert, split, cut, copy, paste or delete intervals
' and then call RefreshDataView, which rebuilds the grid from _komplexeLastTabellenManager and
' redraws the chart. Grid rows carry a one-based ZeitintervallID that the code turns into a list
' index by subtracting one. Cut and copy store the selected intervals in _zeitIntervallMapping,
' each original paired with the entry at the same position in Clone(); paste inserts those
' entries. SetMenuEnabled sets which menu items are enabled each time a menu opens.
Option Strict On
Option Explicit On
Imports NORROVIO.UI.Common
Imports Telerik.WinControls.UI

Imports System.Runtime.CompilerServices
Imports NORROVIO.DriveControl.Interfaces
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.Extensions
Imports System.ComponentModel
Imports PELNOVAN.Tools.Extensions
Imports NORROVIO.Helpers
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.Lib.Last
Imports NORROVIO.Lib.XyChart
Imports NORROVIO.Load.Zeitverlauf
Imports Nova.WinForms.TelerikExt.Extensions
Imports System.Diagnostics.CodeAnalysis



Namespace UI.Last
    Partial Public Class KomplexeLastDefinition
        Inherits NorrovioForm

        ''' <summary>
        ''' Rebuilds grid and chart from the current KomplexeLast after any change. The crosshair
        ''' position is read before the redraw so it can be put back afterwards, since resetting the
        ''' crosshair mode can lose it.
        ''' </summary>
        Public Sub RefreshDataView()

            ' Chart settings are only editable while the Dynamik chart type is selected.
            tsbSettings.Enabled = GetChartType() = GraphTyp.Dynamik

            #Region "FÜR AUTOMATISCHE SKALIERUNG"

            Dim dblX As Double
            Dim dblY As Double
            ' Coordinates are only read when the plain crosshair is on; otherwise dblX and dblY
            ' stay 0 and are not used below. An empty coordinate string also leaves its value at
            ' 0.
            If tsbCrosshair.Checked Then
                If Not String.IsNullOrEmpty(XyChart.XCoordinate(0, True)) Then
                    ' CDbl parses the text with the current culture and throws if it is not
                    ' numeric.
                    dblX = CDbl(XyChart.XCoordinate(0, True))
                End If
                If Not String.IsNullOrEmpty(XyChart.YCoordinate(0, True)) Then
                    dblY = CDbl(XyChart.YCoordinate(0, True))
                End If
            End If
            #End Region

            ' The data set must be updated before rebinding, so the grid shows the current
            ' interval list and not the previous one.
            _komplexeLastTabellenManager.UpdateDataSet()

            #Region "GRID UND X-Y zeichen"
            ' Rebinding can rebuild the grid columns, so column styles and cell merging are
            ' applied again on every refresh.
            LastRadGridView.DataSource = _komplexeLastTabellenManager.ZeitintervalleDataTable
            SetGridColumnStyles()

            ' Merges neighbouring cells vertically in the POS, Bezeichnung and ProfilType columns.
            ' The columns are looked up by name, so renaming one in the table breaks this call.
            MergeVertically(LastRadGridView, {LastRadGridView.Columns("POS").Index,
                                              LastRadGridView.Columns("Bezeichnung").Index,
                                              LastRadGridView.Columns("ProfilType").Index})

            ' Draws the curves for the selected chart type, as one graph or two depending on
            ' tsbOneGraph, and then rescales the chart using the same data and type.
            XYChartKomplexeLastHelper.DrawSegmentXyChart(Me.KomplexeLast, Me.NorrovioApps, GetChartType(), Me.XyChart, tsbOneGraph.Checked)
            XYChartKomplexeLastHelper.ReScaleXYChart(Me.KomplexeLast, Me.NorrovioApps, GetChartType(), Me.XyChart)
            #End Region

            ' ******************************************************************************************
            Me.XyChart.LogEvent.DisplayErrorMsg = False


            ' Remark: When using the method SetCrosshairsMode the current
            '         crosshair position may be lost (F0007569). 
            If Not tsbCrosshair.Checked And Not tsbDeltaCross.Checked Then
                ' Neither crosshair button is checked: crosshair mode is set and its position is
                ' reset to the origin.
                XyChart.SetCrosshairsMode(True)
                XyChart.SetCrosshairsPosition(0, 0, 0, 0) 'X, Y, curve (0 = Ist), visible Crosshair
            ElseIf tsbCrosshair.Checked Then
                XyChart.SetCrosshairsMode(True)
                ' Puts back the position read at the top of the method, or 0 for any coordinate
                ' that was empty.
                XyChart.SetCrosshairsPosition(dblX, dblY, 0, 0) 'X, Y, curve (0 = Ist), visible Crosshair
            Else ' Once again, the crosshair is invisible after calling this method
                ' Only the delta crosshair is checked; it is switched on again without restoring a
                ' position.
                XyChart.SetDeltaCrosshairsMode(True)
            End If

        End Sub

        ''' <summary>
        ''' Opens the edit dialog matching the type of the current row's interval. Example: a
        ''' double-click in column 12 gives a column index of 11 or more, so the dialog opens in
        ''' Zusatzdaten mode, while column 3 opens the normal mode. Nothing happens on an empty
        ''' grid.
        ''' </summary>
        Private Sub EditOeffnen()
            Const CONST_USER_ZUSATZZEILE As Integer = 11
            If LastRadGridView.RowCount > 0 Then
                Dim zusatzFelder As Boolean = If(LastRadGridView.CurrentColumn.Index >= CONST_USER_ZUSATZZEILE, True, False)
                Dim intervall = GetCurrentZeitintervall()
                If TypeOf intervall Is EinzelSegment Then
                    EditEinzelSegment(DirectCast(intervall, EinzelSegment), zusatzFelder)
                ElseIf TypeOf intervall Is Bewegung Then
                    EditBewegung(DirectCast(intervall, Bewegung), zusatzFelder)
                Else
                    ' Only EinzelSegment and Bewegung are handled; any other interval type throws.
                    Throw New InvalidOperationException($"Unbekannter Typ {intervall.GetType().ToString()}")
                End If
            End If
        End Sub

        ''' <summary>
        ''' Returns the interval ID for the current grid row, or Nothing when the manager reports no
        ''' ID for that row.
        ''' </summary>
        Private Function GetCurrentZeitintervallId() As Integer?
            Return GetZeitintervallId(LastRadGridView.GetCurrentRowIndex())
        End Function

        Private Function GetZeitintervallId(index As Integer) As Integer?
            Return _komplexeLastTabellenManager.GetZeitIntervallId(index)
        End Function

        ''' <summary>
        ''' Maps each interval behind a selected row to the entry at the same position in Clone().
        ''' Several selected rows can carry the same ID, for example two selected rows both with ID
        ''' 3; AddIfNotContainsKey then keeps one entry keyed by ZeitIntervalle(2).
        ''' </summary>
        Private Function GetSelectedZeitintervallMapping() As Dictionary(Of ZeitIntervall, ZeitIntervall)
            Dim result = New Dictionary(Of ZeitIntervall, ZeitIntervall)()

            For Each selectedRow As GridViewRowInfo In LastRadGridView.SelectedRows
                Dim zeitintervallId As Integer? = GetZeitintervallId(selectedRow.Index)
                If zeitintervallId.HasValue Then
                    Dim originalSegment = KomplexeLast.ZeitIntervalle(zeitintervallId.Value - 1)
                    ' Clone() is called once per selected row, and the entry at the same index is
                    ' taken from its result.
                    Dim clonedSegment = Clone().ZeitIntervalle(zeitintervallId.Value - 1)
                    result.AddIfNotContainsKey(originalSegment, clonedSegment)
                End If
            Next
            Return result
        End Function

        ''' <summary>
        ''' With an empty grid the previous mapping is kept, so an earlier copy can still be pasted.
        ''' </summary>
        Private Sub UpdateZeitintervallMapping()
            If LastRadGridView.RowCount > 0 Then
                _zeitIntervallMapping = GetSelectedZeitintervallMapping()
            End If
        End Sub

        ''' <summary>
        ''' Splits the current interval via SplitMove after confirmation, but only when it is a
        ''' Bewegung; for other types nothing happens.
        ''' </summary>
        Private Sub BewegungAufloesen()
            If LastRadGridView.RowCount > 0 Then
                Dim zid? As Integer = GetCurrentZeitintervallId()
                If zid.HasValue Then
                    Dim zeitInvervall = KomplexeLast.ZeitIntervalle(zid.Value - 1)
                    If TypeOf zeitInvervall Is Bewegung Then
                        ' Any answer other than No goes ahead with the split.
                        If MessageBoxManager.Show("'" & zid.Value & " " & zeitInvervall.Beschreibung & "' " & gApp.Language.Text("norrovio_SplitQ"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "NORROVIO") <> MsgBoxResult.No Then
                            ' Passes four localized texts that SplitMove uses for the pieces it
                            ' creates.
                            KomplexeLast.ZeitIntervalle.SplitMove(zid.Value - 1, gApp.Language.Text("Maß_Beschleunigung"), gApp.Language.Text("norrovio_KonstFahrt"), gApp.Language.Text("norrovio_lblBremsen"), gApp.Language.Text(ZeitProfile.GetZeitintervallKurzerNameSprachcode(ZeitintervallProfiltyp.Pause)))
                            RefreshDataView()
                        End If
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Fills the mapping from the selection, then removes the originals from the list. The
        ''' mapping values stay, so the cut intervals can be pasted later.
        ''' </summary>
        Private Sub CutZeitintervall()
            UpdateZeitintervallMapping()

            ' An empty selection leaves the list and the view unchanged.
            If _zeitIntervallMapping.Any() Then
                For Each zeitIntervall In _zeitIntervallMapping.Keys
                    KomplexeLast.ZeitIntervalle.Remove(zeitIntervall)
                Next
                RefreshDataView()
            End If
        End Sub

        ''' <summary>
        ''' Lets the user edit a Bewegung in a LastSegment dialog. The dialog works on the entry at
        ''' the same index in Clone(); only on OK is the original replaced at its position, so
        ''' Cancel leaves the list untouched.
        ''' </summary>
        Private Sub EditBewegung(ByVal bewegung As Bewegung, Optional ByVal bZusatzData As Boolean = False)
            Dim bFahrprogrammSchleuse As Boolean = False
            Dim bSetzbewegung0_0 As Boolean = False
            Dim index As Integer

            ' For the linear Fahrantrieb application both dialog flags are set; for every other
            ' combination they stay False.
            If NorrovioApps.AppType = DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Fahrantrieb AndAlso NorrovioApps.CurrentAppDefaults.Bewegungstyp = DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp.Linear Then
                bFahrprogrammSchleuse = True
                bSetzbewegung0_0 = True
            End If
            Dim dlg As LastSegment = New LastSegment(ZeitintervallTyp.Bewegung, bFahrprogrammSchleuse, bSetzbewegung0_0, _driveControlEntity)
            Try
                dlg.VUebernahme = False
                ' bewegung must be in the list; if IndexOf returns -1, indexing the Clone() result
                ' throws.
                index = KomplexeLast.ZeitIntervalle.IndexOf(bewegung)
                Dim editableZeitintervall As Bewegung = DirectCast(Clone().ZeitIntervalle(index), Bewegung)

                ' v-Uebernahme nur bei Zeitintervallen, die nicht das erste sind !
                If index > 0 Then
                    ' index is reused here to point at the previous interval, whose end speed the
                    ' dialog can take over. For the first interval (index 0) VUebernahme stays
                    ' False.
                    index -= 1
                    Dim originalV As ZeitIntervall = KomplexeLast.ZeitIntervalle(index)
                    dlg.VUebernahme = True
                    dlg.LastEndGeschwindigkeit = originalV.EndGeschwindigkeit ' Für Bewegung wird als Endgeschw. davon ausgegangen, dass es wie die Vorgängerendgeschw. ist
                End If

                dlg.NorrovioApps = NorrovioApps
                dlg.Bewegung = editableZeitintervall
                dlg.ZeitintervallTyp = ZeitintervallTyp.Bewegung
                dlg.ChartSettings = KomplexeLast.ChartSettings
                ' The position checker gets a child copy for the original position; without a
                ' checker the null-conditional leaves PosCheckTool as Nothing.
                dlg.PosCheckTool = _positionCheckingTool?.GetChildCopyForIndex(KomplexeLast.ZeitIntervalle, KomplexeLast.ZeitIntervalle.IndexOf(bewegung))

                If bZusatzData Then
                    dlg.Mode = EditModus.Zusatzdaten
                Else
                    dlg.Mode = EditModus.Bewegung
                End If

                If dlg.ShowDialog(Me) = DialogResult.OK Then
                    ' The position is looked up again because index was decremented above when the
                    ' interval is not the first.
                    index = KomplexeLast.ZeitIntervalle.IndexOf(bewegung)
                    KomplexeLast.ZeitIntervalle.Remove(bewegung)
                    ' Removing and then inserting at the same index puts the edited object in
                    ' place of the original. Example: at index 4, the list keeps its length and
                    ' dlg.Bewegung becomes element 4.
                    KomplexeLast.ZeitIntervalle.Insert(index, dlg.Bewegung)
                    ' The change flag follows what the dialog reports, so OK without an actual
                    ' change does not mark the form as changed.
                    SetChangeFlag(dlg.Changed)
                    RefreshDataView()
                End If
            Finally
                ' Finally disposes the dialog even when ShowDialog or the list update throws.
                If dlg IsNot Nothing Then
                    dlg.Dispose()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Same flow as EditBewegung for an EinzelSegment: both dialog flags are False and no
        ''' position checker is passed. The ByRef parameter is never reassigned.
        ''' </summary>
        Private Sub EditEinzelSegment(ByRef einzelSegment As EinzelSegment, Optional ByVal bZusatzData As Boolean = False)
            Dim index As Integer
            Dim originalEinzelSegment As ZeitIntervall
            Dim dlg As LastSegment = New LastSegment(ZeitintervallTyp.Segment, False, False, _driveControlEntity)
            Try
                dlg.VUebernahme = False
                index = KomplexeLast.ZeitIntervalle.IndexOf(einzelSegment)
                ' The dialog edits the entry at the same index in Clone(), not the segment that
                ' stays in the list.
                Dim editableZeitintervall As EinzelSegment = DirectCast(Clone().ZeitIntervalle(index), EinzelSegment)
                ' v-Uebernahme nur bei Zeitintervallen, die nicht das erste sind !
                If index > 0 Then
                    ' Steps back to the previous interval to pass on its end speed; the first
                    ' segment gets no VUebernahme.
                    index -= 1
                    originalEinzelSegment = KomplexeLast.ZeitIntervalle(index)
                    dlg.VUebernahme = True
                    dlg.LastEndGeschwindigkeit = originalEinzelSegment.EndGeschwindigkeit
                End If

                dlg.EinzelSegment = editableZeitintervall
                dlg.ZeitintervallTyp = ZeitintervallTyp.Segment
                dlg.NorrovioApps = NorrovioApps
                dlg.ChartSettings = KomplexeLast.ChartSettings

                If bZusatzData Then
                    dlg.Mode = EditModus.Zusatzdaten
                Else
                    dlg.Mode = EditModus.Bewegung
                End If

                If dlg.ShowDialog(Me) = DialogResult.OK Then
                    ' index was changed for the previous interval, so the segment's position is
                    ' found again before it is replaced.
                    index = KomplexeLast.ZeitIntervalle.IndexOf(einzelSegment)
                    KomplexeLast.ZeitIntervalle.Remove(einzelSegment)
                    KomplexeLast.ZeitIntervalle.Insert(index, dlg.EinzelSegment)
                    SetChangeFlag(dlg.Changed)
                    RefreshDataView()
                End If

            Finally
                If dlg IsNot Nothing Then
                    dlg.Dispose()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Fügt die kopierten Zeitintervalle an angegebener Stelle ein.
        ''' </summary>
        Private Sub ZeitIntervallKopieEinfuegen(index? As Integer)
            ' Inserts the mapping values in the dictionary's enumeration order. With a position
            ' the index moves up after each insert so the block stays together: three entries at
            ' index 2 land at 2, 3 and 4. With Nothing, the placement is left to AddZeitintervall.
            For Each zeitIntervall In _zeitIntervallMapping.Values
                KomplexeLast.AddZeitintervall(zeitIntervall, index)

                If index.HasValue Then
                    index += 1
                End If
            Next

            ' The pasted objects now belong to the profile. The mapping gets separate copies for
            ' the next paste.
            Dim kopie = Clone()
            ' ToList takes a snapshot of the keys, because assigning through the indexer while
            ' enumerating the live Keys collection would invalidate the enumerator.
            For Each key In _zeitIntervallMapping.Keys.ToList()
                ' Each pasted object is found by reference in the list and replaced in the mapping
                ' by the entry at that index in a fresh Clone() result. A second paste therefore
                ' inserts different objects from those already in the list.
                _zeitIntervallMapping(key) = kopie.ZeitIntervalle(KomplexeLast.ZeitIntervalle.IndexOf(_zeitIntervallMapping(key)))
            Next

            RefreshDataView()
        End Sub

        ''' <summary>
        ''' Deletes the intervals behind all selected rows after one confirmation. The question
        ''' names the interval when exactly one is selected and uses a general text for several.
        ''' </summary>
        Private Sub DeleteZeitIntervall()

            If LastRadGridView.RowCount = 0 Then
                Exit Sub
            End If

            Dim currentZeitintervallMapping = GetSelectedZeitintervallMapping()

            If Not currentZeitintervallMapping.Any() Then
                Exit Sub
            End If

            Dim bez As String
            If currentZeitintervallMapping.Count = 1 Then
                bez = $"'{GetCurrentZeitintervallId()} {currentZeitintervallMapping.Keys.Single.Beschreibung}' {gApp.Language.Text("norrovio_DeleteQ")}"
            Else
                bez = gApp.Language.Text("norrovio_Delete_Zeitintervalle")
            End If

            ' Only an explicit No cancels; the removal below works by object reference.
            If MessageBoxManager.Show(bez, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "NORROVIO") = MsgBoxResult.No Then
                Exit Sub
            End If

            For Each zeitIntervall In currentZeitintervallMapping.Keys
                KomplexeLast.ZeitIntervalle.Remove(zeitIntervall)
            Next

            RefreshDataView()
        End Sub

        ''' <summary>
        ''' OrElse skips the question entirely when the grid is empty.
        ''' </summary>
        Private Sub DeleteAlleZeitIntervall()
            If LastRadGridView.RowCount <= 0 OrElse MessageBoxManager.Show(gApp.Language.Text("norrovio_DeleteAllQ"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "NORROVIO") = MsgBoxResult.No Then
                Exit Sub
            End If
            KomplexeLast.ZeitIntervalle.Clear()
            RefreshDataView()
        End Sub

        ''' <summary>
        ''' Enables the Bearbeiten menu and context menu items. Split is turned off first and only
        ''' turned on when the current row's interval is a Bewegung; the edit items need at least
        ''' one row.
        ''' </summary>
        Private Sub SetMenuEnabled()
            Dim id As Integer
            cmnuGruppeAufloesen.Enabled = False
            mnuAufloesen.Enabled = False

            If LastRadGridView.RowCount > 0 Then
                ' The current row's ZeitintervallID is one-based, so id - 1 is its list index.
                id = LastRadGridView.GetCurrentRow(Of DataRowView)().Row.Field(Of Integer)("ZeitintervallID")

                If TypeOf KomplexeLast.ZeitIntervalle(id - 1) Is Bewegung Then
                    cmnuGruppeAufloesen.Enabled = True
                    mnuAufloesen.Enabled = True
                End If

                mnuEinfuegen.Enabled = True
                mnuEdit.Enabled = True
                mnuAusschneiden.Enabled = True
                mnuKopieren.Enabled = True
                mnuLoeschen.Enabled = True
                mnuAlleLoeschen.Enabled = True

                cmnuEinfuegen.Enabled = True
                cmnuEdit.Enabled = True
                cmnuAusschneiden.Enabled = True
                cmnuKopieren.Enabled = True
                cmnuLoeschen.Enabled = True
                cmnuAlleLoeschen.Enabled = True
            Else
                mnuEinfuegen.Enabled = False
                mnuEdit.Enabled = False
                mnuAusschneiden.Enabled = False
                mnuKopieren.Enabled = False
                mnuLoeschen.Enabled = False
                mnuAlleLoeschen.Enabled = False

                cmnuEinfuegen.Enabled = False
                cmnuEdit.Enabled = False
                cmnuAusschneiden.Enabled = False
                cmnuKopieren.Enabled = False
                cmnuLoeschen.Enabled = False
                cmnuAlleLoeschen.Enabled = False
            End If

            ' Paste is enabled only when the mapping holds entries; a mapping that is Nothing
            ' gives Nothing, which GetValueOrDefault turns into False.
            Dim enabled = (_zeitIntervallMapping?.Count > 0).GetValueOrDefault()
            mnuAnfEinfuegen.Enabled = enabled
            cmnuAnfEinfuegen.Enabled = enabled

            mnuEinfPaste.Enabled = enabled
            cmnuEinfPaste.Enabled = enabled

            'Enabled für gespiegelte Zeitintervalle
            cmnuAddMirrored.Enabled = LastRadGridView.RowCount > 0

            'Enabled für Zusatzdatenbearbeiten
            ZusatzdatenBearbeitenToolStripMenuItem.Enabled = LastRadGridView.SelectedRows.Count > 0
        End Sub

        ''' <summary>
        ''' Pastes at the current row's list index (ID minus 1), or passes Nothing when the grid is
        ''' empty.
        ''' </summary>
        Private Sub mnuEinfPaste_Click(sender As Object, e As EventArgs) Handles cmnuEinfPaste.Click, mnuEinfPaste.Click
            Cursor.Current = Cursors.WaitCursor
            If LastRadGridView.RowCount > 0 Then
                ZeitIntervallKopieEinfuegen(LastRadGridView.GetCurrentRow(Of DataRowView)().Row.Field(Of Integer)("ZeitintervallID") - 1)
            Else
                ZeitIntervallKopieEinfuegen(Nothing)
            End If
        End Sub

        ''' <summary>
        ''' The export dialog gets KomplexeLast.Clone() rather than the live object.
        ''' </summary>
        Private Sub tsbExport_Click(sender As Object, e As EventArgs) Handles mnuExport.Click, tsbExport.Click
            Cursor.Current = Cursors.WaitCursor
            Using dlg = New SegmenteZeitpunkteExport()
                dlg.KomplexeLast = KomplexeLast.Clone()
                dlg.NORROVIOApps = NorrovioApps
                dlg.ShowDialog(Me)
            End Using
        End Sub

        Private Sub tsbImport_Click(sender As Object, e As EventArgs) Handles mnuImport.Click, tsbImport.Click
            Cursor.Current = Cursors.WaitCursor
            ' The import dialog gets the live KomplexeLast, so on OK the form is marked changed
            ' and refreshed.
            Using dlg = New SegmenteZeitpunkteImportIndividuell(KomplexeLast, False)
                If dlg.ShowDialog() = DialogResult.OK Then
                    SetChangeFlag(True)
                    RefreshDataView()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' The two chart-type buttons act as a pair; RefreshDataView then redraws with the type
        ''' from GetChartType.
        ''' </summary>
        Private Sub DynamikToolStripButton_Click(sender As Object, e As EventArgs) Handles DynamikToolStripButton.Click
            Cursor.Current = Cursors.WaitCursor
            LastToolStripButton.Checked = False
            DynamikToolStripButton.Checked = True
            RefreshDataView()
        End Sub

        Private Sub LastToolStripButton_Click(sender As Object, e As EventArgs) Handles LastToolStripButton.Click
            Cursor.Current = Cursors.WaitCursor
            DynamikToolStripButton.Checked = False
            LastToolStripButton.Checked = True
            RefreshDataView()
        End Sub

        ''' <summary>
        ''' Copy only refreshes the mapping; the list itself is not changed.
        ''' </summary>
        Private Sub mnuKopieren_Click(sender As Object, e As EventArgs) Handles cmnuKopieren.Click, mnuKopieren.Click
            Cursor.Current = Cursors.WaitCursor
            UpdateZeitintervallMapping()
        End Sub

        Private Sub mnuAnfEinfuegen_Click(sender As Object, e As EventArgs) Handles cmnuAnfEinfuegen.Click, mnuAnfEinfuegen.Click
            Cursor.Current = Cursors.WaitCursor
            ZeitIntervallKopieEinfuegen(Nothing)
        End Sub

        Private Sub mnuLoeschen_Click(sender As Object, e As EventArgs) Handles cmnuLoeschen.Click, mnuLoeschen.Click
            Cursor.Current = Cursors.WaitCursor
            DeleteZeitIntervall()
        End Sub

        Private Sub mnuAlleLoeschen_Click(sender As Object, e As EventArgs) Handles cmnuAlleLoeschen.Click, mnuAlleLoeschen.Click
            Cursor.Current = Cursors.WaitCursor
            DeleteAlleZeitIntervall()
        End Sub

        Private Sub mnuAufloesen_Click(sender As Object, e As EventArgs) Handles cmnuGruppeAufloesen.Click, mnuAufloesen.Click
            Cursor.Current = Cursors.WaitCursor
            BewegungAufloesen()
        End Sub

        Private Sub cmnuAusschneiden_Click(sender As Object, e As EventArgs) Handles cmnuAusschneiden.Click, mnuAusschneiden.Click
            Cursor.Current = Cursors.WaitCursor
            CutZeitintervall()
        End Sub

        ''' <summary>
        ''' A cell double-click in the grid also opens the editor.
        ''' </summary>
        Private Sub mnuEdit_Click(sender As Object, e As EventArgs) Handles cmnuEdit.Click, mnuEdit.Click, LastRadGridView.CellDoubleClick
            Cursor.Current = Cursors.WaitCursor
            EditOeffnen()
        End Sub

        ''' <summary>
        ''' The settings dialog gets KomplexeLast.ChartSettings. The view is refreshed however the
        ''' dialog is closed.
        ''' </summary>
        Private Sub tsbSettings_Click(sender As Object, e As EventArgs) Handles tsbSettings.Click
            Cursor.Current = Cursors.WaitCursor
            Using dlg As LastProfSettings = New LastProfSettings()
                dlg.XyChartForm = Me
                dlg.ChartSettings = KomplexeLast.ChartSettings
                dlg.ShowDialog(Me)
            End Using
            RefreshDataView()
        End Sub

        ''' <summary>
        ''' Fires for the button being unchecked as well as the one being checked; only the checked
        ''' one is handled, and internal changes flagged by _changeManager are ignored. Each "only"
        ''' option collapses the other panel.
        ''' </summary>
        Private Sub DatenUndProfileRadRadioButton_CheckStateChanged(sender As Object, e As EventArgs) Handles NurDatenRadRadioButton.CheckStateChanged, DatenUndProfileRadRadioButton.CheckStateChanged, NurProfileRadRadioButton.CheckStateChanged
            Dim radButton = CType(sender, RadRadioButton)
            If Not _changeManager.ChangeIntern AndAlso radButton.IsChecked Then
                Cursor.Current = Cursors.WaitCursor

                XyChartSplitPanel.Collapsed = NurDatenRadRadioButton.IsChecked
                LastGridSplitPanel.Collapsed = NurProfileRadRadioButton.IsChecked
            End If
        End Sub

        ''' <summary>
        ''' Appends a new segment (position Nothing), refreshes so the new row exists, selects a
        ''' row, opens the editor and selects again after the refresh the editor may trigger.
        ''' </summary>
        Private Sub cmnuAnfSegment_Click(sender As Object, e As EventArgs) Handles cmnuAnfSegment.Click, mnuAnfSegment.Click, SegmentHinzufuegenToolStripButton.Click
            Cursor.Current = Cursors.WaitCursor
            Dim s = KomplexeLast.AddNewSegment(NorrovioApps, gApp.Language.Text("norrovio_Segment", False), Nothing)
            RefreshDataView()
            SetCurrentRowIndex(Nothing, False)
            EditEinzelSegment(s)
            SetCurrentRowIndex(Nothing, False)
        End Sub

        ''' <summary>
        ''' Same flow as adding a segment, for a new Bewegung; the second SetCurrentRowIndex
        ''' argument is True here.
        ''' </summary>
        Private Sub cmnuAnfBewegung_Click(sender As Object, e As EventArgs) Handles cmnuAnfBewegung.Click, mnuAnfBewegung.Click, BewegungHinzufuegenToolStripButton.Click
            Cursor.Current = Cursors.WaitCursor
            Dim b = KomplexeLast.AddNewBewegung(NorrovioApps, gApp.Language.Text("norrovio_Bewegung", False), Nothing)
            RefreshDataView()
            SetCurrentRowIndex(Nothing, True)
            EditBewegung(b)
            SetCurrentRowIndex(Nothing, True)
        End Sub

        ''' <summary>
        ''' Inserts a new segment at the current row and opens it in the editor. With an empty grid
        ''' both IDs stay Nothing, so the segment is added as in the append case.
        ''' </summary>
        Private Sub cmnuEinfSegment_Click(sender As Object, e As EventArgs) Handles cmnuEinfSegment.Click, mnuEinfSegment.Click
            Cursor.Current = Cursors.WaitCursor

            Dim insertZeitIntervallId? As Integer = Nothing
            Dim preferredNewCurrentRowZeitsegmentId? As Integer = Nothing

            If LastRadGridView.RowCount > 0 Then
                insertZeitIntervallId = LastRadGridView.GetCurrentRow(Of DataRowView)().Row.Field(Of Integer)("ZeitintervallID")

                ' The row to select after inserting is the next segment ID the manager reports
                ' after the current interval.
                preferredNewCurrentRowZeitsegmentId = _komplexeLastTabellenManager.GetNextZeitsegmentIdAtNextZeitIntervall(insertZeitIntervallId.Value)
                If gApp.IstNORROVIO45 Then
                    ' NORROVIO 4.6 und höher:
                    '
                    ' ZeitintervallID(ZID) und die Puffer sind wieder eineindeutig. Daher müssen alle Indizes, die an
                    ' den Grid abgefragt werden, korrigiert werden. Das ist der einzige Bereich bei der Zeiftabelle, der
                    ' auch für NORROVIO 4.6 angepasst werden muss. Siehe auch NorrovioGrid2.SetCurrentRowIndex.
                    ' 
                    ' NORROVIO 4.5:
                    '
                    ' Der Puffer wird bei SetCurrentRowIndex immer auf 1 gesetzt.
                    ' Die Pufferwerte: 0 ... Segmente liegen im ZID
                    '                  1 ... Bewegungen liegen im ZID
                    '                  2 ... Segmente liegen im ZID+1
                    '                  3 ... Bewegungen liegen im ZID+1

                    ' Für die Anzeige wird in der NORROVIO 4.5 immer als aktuelle Zeile die Zeile mit der größeren ZID genommen !

                    preferredNewCurrentRowZeitsegmentId -= 1

                    ' In NORROVIO 4.5, the grid reports the row with the larger ID, so both values are
                    ' one too high.
                    insertZeitIntervallId -= 1
                End If

            End If

            ' The segment is added and the grid rebuilt before the editor opens, so the new row
            ' can be selected first.
            Dim s = KomplexeLast.AddNewSegment(NorrovioApps, gApp.Language.Text("norrovio_Segment", False), insertZeitIntervallId)
            RefreshDataView()
            ' Die neue Zeile selektieren
            SetCurrentRowIndex(preferredNewCurrentRowZeitsegmentId, False)

            ' Cancelling the editor does not remove the added segment; it stays in the list with
            ' its initial values.
            EditEinzelSegment(s)
            ' Sicherstellen, dass die aktuelle Zeile eine ist, die vor dem Editieren auch sichtbar war 
            ' Falls edit abgebrochen wurde, ist die alte Peilposition eventuell nicht mehr im sichtbaren Bereich, wenn die 
            ' Zeitintervall weiter nach unten in die Liste gewandert sind
            SetCurrentRowIndex(preferredNewCurrentRowZeitsegmentId, False)

        End Sub

        ''' <summary>
        ''' Same flow as inserting a segment, for a new Bewegung at the current row.
        ''' </summary>
        Private Sub cmnuEinfBewegung_Click(sender As Object, e As EventArgs) Handles cmnuEinfBewegung.Click, mnuEinfBewegung.Click
            Cursor.Current = Cursors.WaitCursor

            Dim insertZeitIntervallId? As Integer = Nothing
            Dim preferredNewCurrentRowZeitsegmentId? As Integer = Nothing

            If LastRadGridView.RowCount > 0 Then
                insertZeitIntervallId = LastRadGridView.GetCurrentRow(Of DataRowView)().Row.Field(Of Integer)("ZeitintervallID")

                ' The same selection and NORROVIO 4.5 correction as for segments apply here.
                preferredNewCurrentRowZeitsegmentId = _komplexeLastTabellenManager.GetNextZeitsegmentIdAtNextZeitIntervall(insertZeitIntervallId.Value)

                If gApp.IstNORROVIO45 Then
                    ' NORROVIO 4.6 und höher:
                    '
                    ' ZeitintervallID(ZID) und die Puffer sind wieder eineindeutig. Daher müssen alle Indizes, die an
                    ' den Grid abgefragt werden, korrigiert werden. Das ist der einzige Bereich bei der Zeiftabelle, der
                    ' auch für NORROVIO 4.6 angepasst werden muss. Siehe auch NorrovioGrid2.SetCurrentRowIndex.
                    ' 
                    ' NORROVIO 4.5:
                    '
                    ' Der Puffer wird bei SetCurrentRowIndex immer auf 1 gesetzt.
                    ' Die Pufferwerte: 0 ... Segmente liegen im ZID
                    '                  1 ... Bewegungen liegen im ZID
                    '                  2 ... Segmente liegen im ZID+1
                    '                  3 ... Bewegungen liegen im ZID+1

                    ' Für die Anzeige wird in der NORROVIO 4.5 immer als aktuelle Zeile die Zeile mit der größeren ZID genommen !

                    preferredNewCurrentRowZeitsegmentId -= 1

                    ' Same NORROVIO 4.5 correction as for segments.
                    insertZeitIntervallId -= 1
                End If
            End If

            ' Adding and refreshing before the editor opens lets the new row be selected first.
            Dim b = KomplexeLast.AddNewBewegung(NorrovioApps, gApp.Language.Text("norrovio_Bewegung"), insertZeitIntervallId)
            RefreshDataView()
            ' Die neue Zeile selektieren
            SetCurrentRowIndex(preferredNewCurrentRowZeitsegmentId, False)

            ' As with segments, cancelling keeps the newly added Bewegung in the list.
            EditBewegung(b)
            ' Sicherstellen, dass die aktuelle Zeile eine ist, die vor dem Editieren auch sichtbar war 
            ' Falls edit abgebrochen wurde, ist die alte Peilposition eventuell nicht mehr im sichtbaren Bereich, wenn die 
            ' Zeitintervall weiter nach unten in die Liste gewandert sind
            SetCurrentRowIndex(preferredNewCurrentRowZeitsegmentId, False)

        End Sub

        ''' <summary>
        ''' The context menu item states are recomputed each time it opens, so they match the
        ''' current row and mapping.
        ''' </summary>
        Private Sub cmnuBearbeiten_Opening(sender As Object, e As CancelEventArgs) Handles cmnuBearbeiten.Opening
            SetMenuEnabled()
        End Sub

        ''' <summary>
        ''' The main menu recomputes its item states both when its drop-down opens and when it is
        ''' clicked.
        ''' </summary>
        Private Sub mnuBearbeiten_Opening(sender As Object, e As EventArgs) Handles mnuBearbeiten.DropDownOpening, mnuBearbeiten.Click
            Cursor.Current = Cursors.WaitCursor
            SetMenuEnabled()
        End Sub

        ''' <summary>
        ''' Switches to the single-graph view; RefreshDataView passes tsbOneGraph.Checked on to
        ''' DrawSegmentXyChart.
        ''' </summary>
        Private Sub tsbOneGraph_Click(sender As Object, e As EventArgs) Handles tsbOneGraph.Click
            Cursor.Current = Cursors.WaitCursor
            tsbOneGraph.Checked = True
            tsbTwoGraphs.Checked = False
            RefreshDataView()
        End Sub
    End Class


End Namespace
