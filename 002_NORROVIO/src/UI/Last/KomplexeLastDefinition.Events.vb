' Handles the events of a form that edits a complex load as a list of time intervals, shown in a
' grid and an XY chart. The toolbar buttons set the chart's pointer mode: each handler clears the
' other modes before setting its own, so at most one mode stays checked. Open loads an XML file
' through KomplexeLastLoader and copies its intervals into the form's existing KomplexeLast. Save
' converts that object back to the V5 serialization model and writes it as XML. The chart's zoom
' events turn the pan button on and off.
Imports System.IO
Imports NORROVIO.DriveControl
Imports NORROVIO.Extensions
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Serialization.FileLoader
Imports NORROVIO.Serialization.V5.KomplexeLast
Imports NORROVIO.UI.Common
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI

Namespace UI.Last
Partial Public Class KomplexeLastDefinition
    Inherits NorrovioForm

#Region "Events"
    ''' <summary>
    ''' This is not a toggle: every click leaves two-graph checked and one-graph unchecked, and then
    ''' the view is rebuilt.
    ''' </summary>
    Private Sub tsbTwoGraphs_Click(sender As Object, e As EventArgs) Handles tsbTwoGraphs.Click
        Cursor.Current = Cursors.WaitCursor
        tsbOneGraph.Checked = False
        tsbTwoGraphs.Checked = True

        RefreshDataView()
    End Sub

    ''' <summary>
    ''' Only the crosshair state is sent to the chart here. The other buttons are just unchecked.
    ''' </summary>
    Private Sub tsbCrosshair_Click(sender As Object, e As EventArgs) Handles tsbCrosshair.Click
        Cursor.Current = Cursors.WaitCursor
        tsbMove.Checked = False
        tsbZoomIn.Checked = False
        tsbDeltaCross.Checked = False

        tsbCrosshair.Checked = Not tsbCrosshair.Checked
        XyChart.SetCrosshairsMode(tsbCrosshair.Checked)
    End Sub

    Private Sub tsbDeltaCrosshair_Click(sender As Object, e As EventArgs) Handles tsbDeltaCross.Click
        Cursor.Current = Cursors.WaitCursor
        tsbMove.Checked = False
        tsbZoomIn.Checked = False
        tsbCrosshair.Checked = False

        tsbDeltaCross.Checked = Not tsbDeltaCross.Checked
        XyChart.SetDeltaCrosshairsMode(tsbDeltaCross.Checked)
    End Sub

    Private Sub tsbZoomIn_Click(sender As Object, e As EventArgs) Handles tsbZoomIn.Click
        Cursor.Current = Cursors.WaitCursor
        tsbMove.Checked = False
        tsbCrosshair.Checked = False
        tsbDeltaCross.Checked = False

        ' Zoom is set to True rather than toggled, so clicking it again keeps zoom mode on.
        tsbZoomIn.Checked = True
        XyChart.SetZoomMode(tsbZoomIn.Checked)
    End Sub

    Private Sub tsbZoomOut_Click(sender As Object, e As EventArgs) Handles tsbZoomOut.Click
        Cursor.Current = Cursors.WaitCursor
        tsbZoomIn.Checked = False
        tsbCrosshair.Checked = False
        tsbDeltaCross.Checked = False

        ' The crosshair flags are False at this point, so these two calls switch both crosshair
        ' modes off after the full zoom-out. The Move button is handled by the ZoomOutAllComplete
        ' handler below.
        XyChart.SetZoomOutAll()
        XyChart.SetCrosshairsMode(tsbCrosshair.Checked)
        XyChart.SetDeltaCrosshairsMode(tsbDeltaCross.Checked)
    End Sub

    Private Sub tsbMove_Click(sender As Object, e As EventArgs) Handles tsbMove.Click
        Cursor.Current = Cursors.WaitCursor
        tsbZoomIn.Checked = False
        tsbCrosshair.Checked = False
        tsbDeltaCross.Checked = False


        ' Pan can only be toggled while the button is enabled, which happens after a
        ' ZoomInComplete event.
        tsbMove.Checked = Not tsbMove.Checked
        XyChart.SetPanMode(tsbMove.Checked)

    End Sub

    Private Sub tsbOpen_Click(sender As Object, e As EventArgs) Handles mnuOeffnen.Click, tsbOpen.Click
        Cursor.Current = Cursors.WaitCursor

        Using dlgOpen As New OpenFileDialog()
            dlgOpen.Filter = CType(KomplexeLastLoader.Instance, INCPFileReader).GetDateiOeffnenDialogFilter()

            If dlgOpen.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor

                ' The file text and the file name both go to FromXml, and the result is converted
                ' to the DriveControl model using NorrovioApps.
                Dim fileContent As String = System.IO.File.ReadAllText(dlgOpen.FileName)
                Dim loadedKomplexeLast = KomplexeLastLoader.Instance.FromXml(dlgOpen.FileName, fileContent).KomplexeLast.ToDriveControl(NorrovioApps)
                ' A read or parse error throws before this point, so the current intervals are
                ' kept. The form's own KomplexeLast instance is refilled through AddZeitintervall
                ' instead of being replaced.
                KomplexeLast.ZeitIntervalle.Clear()
                For Each Intv As ZeitIntervall In loadedKomplexeLast.ZeitIntervalle
                    KomplexeLast.AddZeitintervall(Intv, Nothing)
                Next
                ' Loaded content counts as an unsaved change of the form's data.
                SetChangeFlag(True)
                RefreshDataView()
            End If
        End Using
    End Sub

    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles mnuSpeichern.Click, tsbSave.Click
        Cursor.Current = Cursors.WaitCursor
        Using dlgSave As New SaveFileDialog()
            ' The last entry of the writable extensions list becomes the default extension, so the
            ' order of that list decides the suffix added when the user types none.
            dlgSave.DefaultExt = KomplexeLastLoader.Instance.WritableFileExtensions.Last()
            dlgSave.Filter = CType(KomplexeLastLoader.Instance, INCPFileWriter).GetDateiSpeichernDialogFilter()

            If dlgSave.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                ' The change flag is not reset after saving.
                Dim NORROVIOModel = Global.NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.KomplexeLast.KomplexeLast.FromDriveControl(KomplexeLast, NorrovioApps)
                Dim xml As String = KomplexeLastLoader.Instance.ToXML(New NORROVIOData(NORROVIOModel))
                System.IO.File.WriteAllText(dlgSave.FileName, xml)
            End If
        End Using
    End Sub
#End Region

    ''' <summary>
    ''' Panning is only allowed while the chart is zoomed in.
    ''' </summary>
    Private Sub XyChart_ZoomInComplete() Handles XyChart.ZoomInComplete
        _chartMoveAllowed = True
        tsbMove.Enabled = _chartMoveAllowed
    End Sub

    ''' <summary>
    ''' Unchecking as well as disabling stops pan mode from staying checked on a disabled button.
    ''' </summary>
    Private Sub XyChart_ZoomOutAllComplete() Handles XyChart.ZoomOutAllComplete
        _chartMoveAllowed = False
        tsbMove.Enabled = _chartMoveAllowed
        tsbMove.Checked = False
    End Sub

    ''' <summary>
    ''' Any change of the current row clears the chart crosshair.
    ''' </summary>
    Private Sub LastRadGridView_CurrentRowChanged(sender As Object, e As CurrentRowChangedEventArgs) Handles LastRadGridView.CurrentRowChanged
        RemoveCrossHair()
    End Sub

    Private Sub LastRadGridView_KeyDown(sender As Object, e As KeyEventArgs) Handles LastRadGridView.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteZeitIntervall()
        End If
    End Sub

    Private Sub ZusatzdatenBearbeitenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZusatzdatenBearbeitenToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        MultiEditZusatzDaten()
    End Sub

    Private Sub cmnuAddMirrored_Click(sender As Object, e As EventArgs) Handles cmnuAddMirrored.Click, mnuAddMirrored.Click
        Cursor.Current = Cursors.WaitCursor
        AddMirroredLast()
    End Sub

    ''' <summary>
    ''' Only a left-button release selects a segment. Other buttons are ignored, and the index and
    ''' positions are not used.
    ''' </summary>
    Private Sub XyChart_PlotMouseUp(ByVal button As Windows.Forms.MouseButtons, ByVal index As Integer, ByVal xPos As Integer, ByVal yPos As Integer) Handles XyChart.PlotMouseUp
        Select Case button
            Case MouseButtons.Left
                Cursor.Current = Cursors.WaitCursor
                SetCurrentSegment()
        End Select
    End Sub

    ''' <summary>
    ''' The context menu opens at the screen position of the mouse.
    ''' </summary>
    Private Sub LastRadGridView_MouseDown(sender As Object, e As MouseEventArgs) Handles LastRadGridView.MouseDown
        If e.Button = MouseButtons.Right Then
            cmnuBearbeiten.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' The grid reuses cell elements, so local style values are reset first; otherwise colours from
    ''' a previously formatted cell would carry over.
    ''' </summary>
    Private Sub LastRadGridView_CellFormatting(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.CellFormattingEventArgs) Handles LastRadGridView.CellFormatting
        e.CellElement.ResetValue(Telerik.WinControls.VisualElement.BackColorProperty, Telerik.WinControls.ValueResetFlags.Local)
        e.CellElement.ResetValue(LightVisualElement.DrawFillProperty, Telerik.WinControls.ValueResetFlags.Local)
        e.CellElement.ResetValue(LightVisualElement.NumberOfColorsProperty, Telerik.WinControls.ValueResetFlags.Local)

        ' A cell whose fore colour equals _mergeColor keeps it. Every other cell gets its default
        ' fore colour back.
        If e.CellElement.ForeColor <> _mergeColor Then
            e.CellElement.ResetValue(Telerik.WinControls.VisualElement.ForeColorProperty, Telerik.WinControls.ValueResetFlags.Local)
            e.SetForeColor()
        End If

        Dim obValue = e.CellElement.Value

        ' Values that parse as numbers under the current culture are redisplayed through
        ' ZahlenformatManager. Non-numeric text is left as it is.
        If obValue IsNot Nothing AndAlso obValue IsNot DBNull.Value Then
            Dim sValue As String = CStr(obValue)
            Dim dValue As Double = 0
            If Double.TryParse(sValue, dValue) Then
                e.CellElement.Text = DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(CDbl(obValue))
            End If
        End If
    End Sub

End Class
End Namespace
