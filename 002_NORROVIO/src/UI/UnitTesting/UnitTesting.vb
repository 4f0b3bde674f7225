' A Windows form that lists rule-section test files under a configured folder and runs their
' stored results against freshly computed ones. On open, the folder path from the application
' config fills the text box, and one TestFileValidator for that folder supplies the file rows. The
' check button asks the same validator for ordered comparison results, groups the grid by file and
' shows only the mismatches. Ticking "Ueberschreiben" on a mismatch ticks the other mismatches of
' its file group. Saving, or confirming on close, hands the actual results of each ticked file
' back to the validator to rewrite the files.
Imports NORROVIO.DriveControl
Imports NORROVIO.UnitTesting
Imports Nova.WinForms.TelerikExt.Extensions
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI

Namespace UI.UnitTesting
    Public Class UnitTesting
        Inherits Common.NorrovioForm

        ''' <summary>
        ''' Set to True by any user cell edit through SetChangeFlag; the Closing handler reads it to
        ''' decide whether to ask about saving.
        ''' </summary>
        Private _changed As Boolean
        ''' <summary>
        ''' True while the CellValueChanged handler is writing sibling cells itself, so the change
        ''' events those writes raise are ignored instead of recursing.
        ''' </summary>
        Private _changeIntern As Boolean

        ''' <summary>
        ''' Grid row wrapper that adds the user's overwrite choice and display-only columns to a
        ''' comparison result.
        ''' </summary>
        Private Class ErgebnisComparisonResultMitRegelstreckenTestView
            Public Property ErgebnisComparisonResultMitRegelstreckenTest As ErgebnisComparisonResultMitRegelstreckenTest
            Public Property Ueberschreiben As Boolean


            ''' <summary>
            ''' Chooses the row icon from the comparison outcome: the valid icon when the result is
            ''' OK, otherwise the warning icon, both rasterised at 16×16.
            ''' </summary>
            Public ReadOnly Property Image As Image
                Get
                    If Me.ErgebnisComparisonResultMitRegelstreckenTest.ErgebnisComparisonResult.IsOk Then
                        Return My.Resources.ValidSvg.GetRasterImage(16, 16, True)
                    Else
                        Return My.Resources.WarningSvg.GetRasterImage(16, 16, True)
                    End If
                End Get
            End Property

            ''' <summary>
            ''' Strips the directory part, so a Dateiname of "C:\t\a\b.xml" shows as "b.xml".
            ''' </summary>
            Public ReadOnly Property DateiNameRelativ As String
                Get
                    Return System.IO.Path.GetFileName(Me.ErgebnisComparisonResultMitRegelstreckenTest.ErgebnisComparisonResult.Dateiname)
                End Get
            End Property
        End Class

        Sub New()
            ' Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent()

            ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
            Me.Icon = My.Resources.NORROVIO
#Region "Ribbon Buttons"
            Me.SpeichernUndAktualisierenCommandBarButton.ToolTipText = "Speichern"
            Me.PruefenCommandBarButton.ToolTipText = "Prüfen"
#End Region
            ' ReadData must run first because GetInitialFiles takes its folder from the path text
            ' box it fills.
            Me.ReadData()
            Me.TestFileRadGridView.DataSource = Me.GetInitialFiles(Me.PfadRadTextBox.Text)
        End Sub

        Private Sub ReadData()
            ' Standort anzeigen
            Me.PfadRadTextBox.Text = (Main.gApp.Environment.Config.RegelstreckenErgebnisUnitTestPfad)
        End Sub

        Private Sub GruppierungHinzufuegen()
            ' Only adds a descriptor when none exists, so repeated checks don't stack groupings;
            ' the folder button clears descriptors to let a new one be added.
            If Not Me.TestFileRadGridView.GroupDescriptors.Any Then
                ' Daten nach Datei gruppieren
                Dim descriptor As New GroupDescriptor()
                descriptor.GroupNames.Add("DateiName", System.ComponentModel.ListSortDirection.Ascending)

                ' Aggregat für die Overall-Ergebnisse hinzufügen
                descriptor.Aggregates.Add("Datei")
                descriptor.Format = "{0}: {1}"

                ' Gruppierung anwenden
                Me.TestFileRadGridView.GroupDescriptors.Add(descriptor)
            End If
        End Sub

        Private Sub Ueberschreiben()
            ' The validator is Nothing after a folder change to a missing directory, and the data
            ' source is Nothing when the directory did not exist.
            If Me._testFileValidator Is Nothing OrElse Me.TestFileRadGridView.DataSource Is Nothing Then Exit Sub
            ' Groups every row in the data source by full file name and keeps only files with at
            ' least one ticked row. For each kept file it passes the distinct Actual results of
            ' all its rows, ticked or not. When no row is ticked, the dictionary is empty.
            Dim regelstreckenTestsGruppedByDateiName As Dictionary(Of String, IEnumerable(Of Serialization.V5.RegelstreckenTest.RegelstreckenTest)) = CType(Me.TestFileRadGridView.DataSource, IEnumerable(Of ErgebnisComparisonResultMitRegelstreckenTestView)) _
                .GroupBy(Function(viewItem As ErgebnisComparisonResultMitRegelstreckenTestView) viewItem.ErgebnisComparisonResultMitRegelstreckenTest.ErgebnisComparisonResult.Dateiname) _
                .Where(Function(gruppe) gruppe.Any(Function(viewItem) viewItem.Ueberschreiben = True)) _
                .ToDictionary(Function(gruppe) gruppe.Key,
                              Function(gruppe) gruppe.Select(Function(viewItem) viewItem.ErgebnisComparisonResultMitRegelstreckenTest.Actual).Distinct)
            Me._testFileValidator.UeberschreibeTestDateien(regelstreckenTestsGruppedByDateiName)
        End Sub

        Private Sub DoUnitTestAndSetNewDataSource()
            ' Runs the comparison on the validator created by GetInitialFiles; the click handler
            ' only calls this when the grid has rows, which implies the validator exists.
            Dim ergebnisComparisonResultAll As IEnumerable(Of ErgebnisComparisonResultMitRegelstreckenTest) = Me._testFileValidator.GetOrderedComparisonResults().AsEnumerable()

            GruppierungHinzufuegen()

            ' Every wrapper starts with Ueberschreiben False, so a new check discards earlier
            ' ticks.
            Dim ergebnisComparisonResultAllNachdemGruppieren As List(Of ErgebnisComparisonResultMitRegelstreckenTestView) = GetErgebnisComparisonKomplettViewList(ergebnisComparisonResultAll)

            ' Nur fehlerhafte Daten anzeigen
            Dim ergebnisComparisonResultForGridView As IEnumerable(Of ErgebnisComparisonResultMitRegelstreckenTestView) = ergebnisComparisonResultAllNachdemGruppieren.Where(Function(x) x.ErgebnisComparisonResultMitRegelstreckenTest.ErgebnisComparisonResult.IsOk = False)

            ' The filtered sequence is lazy over the materialised list, so Ueberschreiben and the
            ' grid read the same wrapper objects the user ticks.
            Me.TestFileRadGridView.DataSource = ergebnisComparisonResultForGridView
        End Sub

        Private Function GetErgebnisComparisonKomplettViewList(ergebnisComparisonResultsKomplett As IEnumerable(Of ErgebnisComparisonResultMitRegelstreckenTest)) As List(Of ErgebnisComparisonResultMitRegelstreckenTestView)
            Return ergebnisComparisonResultsKomplett _
                .Select(Function(result) New ErgebnisComparisonResultMitRegelstreckenTestView With {.ErgebnisComparisonResultMitRegelstreckenTest = result, .Ueberschreiben = False}).ToList
        End Function

        Private Sub SetChangeFlag(changed As Boolean)
            Me._changed = changed
        End Sub

#Region "Event handling"

        Private Sub OpenFileDialogRadButton_Click(sender As Object, e As EventArgs) Handles OpenFileDialogRadButton.Click
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Using folderBrowserDialog As New FolderBrowserDialog()
                folderBrowserDialog.SelectedPath = Me.PfadRadTextBox.Text

                If folderBrowserDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    Dim pfad As String = folderBrowserDialog.SelectedPath

                    Me.PfadRadTextBox.Text = pfad
                    Main.gApp.Environment.Config.RegelstreckenErgebnisUnitTestPfad = pfad

                    ' Dropping the validator makes GetInitialFiles build a new one for the new
                    ' path instead of reusing the one bound to the old folder.
                    Me._testFileValidator = Nothing
                    ' Removes the file grouping so the fresh, unchecked file list is shown flat
                    ' until the next check.
                    Me.TestFileRadGridView.GroupDescriptors.Clear()
                    Me.TestFileRadGridView.DataSource = Me.GetInitialFiles(pfad)
                End If

            End Using
        End Sub

        Private Sub PruefenCommandBarButton_Click(sender As Object, e As EventArgs) Handles PruefenCommandBarButton.Click
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' An empty grid means the folder was missing or held no files GetFiles returned, so
            ' there is nothing to compare.
            If Me.TestFileRadGridView.Rows.Count = 0 Then
                DriveControl.Manager.MessageBoxManager.Show("In dem angegebenen Pfad befinden sich keine geeigneten Dateien.",
                            MsgBoxStyle.Information, "NORROVIO")
                Exit Sub
            End If
            Me.DoUnitTestAndSetNewDataSource()
        End Sub

        Private Sub SpeichernUndAktualisierenCommandBarButton_Click(sender As Object, e As EventArgs) Handles SpeichernUndAktualisierenCommandBarButton.Click
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Überschreiben
            Me.Ueberschreiben()
        End Sub

        Private Sub TestFileRadGridView_CellValueChanged(sender As Object, e As GridViewCellEventArgs) Handles TestFileRadGridView.CellValueChanged
            ' RowIndex -1 marks a change outside a data row; such changes and internally caused
            ' changes are skipped.
            If Me._changeIntern OrElse e.RowIndex = -1 Then Exit Sub

            ' Keeps the prior flag value so the Finally block restores it even on the early exits
            ' below.
            Dim tempChangeIntern = Me._changeIntern
            Try
                Me._changeIntern = True
                ' Any user edit counts as a change, even in columns other than the overwrite
                ' checkbox.
                Me.SetChangeFlag(True)

                If Not e.Column.FieldName.Equals("Ueberschreiben", StringComparison.OrdinalIgnoreCase) Then
                    Exit Sub
                End If

                Dim selectedRow = Me.TestFileRadGridView.Rows(e.RowIndex)

                ' With the grouping active, the parent is the file's group row, whose child rows
                ' are the other results of the same file.
                Dim selectedRowParent As IHierarchicalRow = If(selectedRow IsNot Nothing, selectedRow.Parent, Nothing)
                Dim ergebnisComparisonResult As ErgebnisComparisonResultMitRegelstreckenTest = selectedRow.GetDataBoundItem(Of ErgebnisComparisonResultMitRegelstreckenTestView)().ErgebnisComparisonResultMitRegelstreckenTest

                ' Nicht durchführen falls das Ergebnis OK ist
                If selectedRowParent Is Nothing OrElse ergebnisComparisonResult.ErgebnisComparisonResult.IsOk Then Exit Sub

                Dim ueberschreibeThis = CBool(e.Value)
                ' Applies the clicked value to every non-OK sibling, so a file is overwritten as a
                ' whole or not at all; the writes re-raise this event but _changeIntern makes them
                ' return at once.
                For Each selectedRowChild As GridViewRowInfo In selectedRowParent.ChildRows
                    ' Nicht durchführen falls das Ergebnis OK ist
                    If selectedRowChild.GetDataBoundItem(Of ErgebnisComparisonResultMitRegelstreckenTestView)().ErgebnisComparisonResultMitRegelstreckenTest.ErgebnisComparisonResult.IsOk Then Continue For
                    selectedRowChild.Cells("Ueberschreiben").Value = ueberschreibeThis
                Next
            Finally
                Me._changeIntern = tempChangeIntern
            End Try
        End Sub

        Private Sub UnitTesting_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then Me.Close()
        End Sub

        Private Sub AbbrechenRadButton_Click(sender As Object, e As EventArgs) Handles AbbrechenRadButton.Click
            Me.Close()
        End Sub

        Private Sub UnitTesting_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
            If Me._changed Then
                ' Yes writes the ticked files before closing, Cancel keeps the form open, and any
                ' other answer closes without writing.
                Select Case DriveControl.Manager.MessageBoxManager.Show("Änderungen übernehmen?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore, "NORROVIO")
                    Case MsgBoxResult.Yes
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        ' Überschreiben
                        Me.Ueberschreiben()
                    Case MsgBoxResult.Cancel
                        e.Cancel = True
                End Select
            End If
        End Sub

        ''' <summary>
        ''' Shared by listing, checking, overwriting and progress reporting; it is created lazily in
        ''' GetInitialFiles and reset when the folder changes.
        ''' </summary>
        Private WithEvents _testFileValidator As TestFileValidator

        Private Sub ErgebnisseComparer_ProgressChanged(sender As Object, e As ComparisonProgressChangedEventArgs) Handles _testFileValidator.ProgressChanged
            ' For example 3 of 9 steps shows "3 von 9 Dateien überprüft." and a Percentage of 33.3
            ' rounds up to 34 on the bar.
            FilesRadProgressBar.Text = $"{e.CurrentStep} von {e.TotalSteps} Dateien überprüft."
            FilesRadProgressBar.Value1 = CInt(Math.Ceiling(e.Percentage))
        End Sub

#End Region

        Private Function GetInitialFiles(pfad As String) As List(Of ErgebnisComparisonResultMitRegelstreckenTestView)
            ' A missing folder yields Nothing, leaving the grid empty and the validator unchanged.
            If Not System.IO.Directory.Exists(pfad) Then
                Return Nothing
            End If
            ' Reuses an existing validator, which still points at the old folder unless the caller
            ' cleared it first.
            Me._testFileValidator = If(Me._testFileValidator, New TestFileValidator(pfad))

            ' Searches subfolders too; each file object becomes a row with its overwrite flag at
            ' the default False.
            Return Me._testFileValidator.GetFiles(System.IO.SearchOption.AllDirectories) _
            .Select(Function(file) New ErgebnisComparisonResultMitRegelstreckenTestView With {.ErgebnisComparisonResultMitRegelstreckenTest = file}).ToList
        End Function

    End Class

End Namespace
