' Loads a CSV file into a grid and lets the user assign a value name and a unit to each column,
' then hands the table to CsvImportManager.Importieren. Choosing a file runs LoadCSVFile, which
' reads the table, wraps it in a CsvImportManager and binds the grid; the grid's
' DataBindingComplete then rebuilds one WertUndEinheitDropDown per column. Each dropdown change
' reruns CheckData, which enables the accept button only for a complete, duplicate-free
' assignment. _csvManager, _csvTabelle and _csvFilePath carry the loaded file between these steps,
' and toggling the tracking or current-mode radio buttons reloads from the remembered path. Motor
' must be set before the current-mode radio button changes, since its handler reads
' Motor.Drehmomentkonstante.
Imports System.IO
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.Extensions
Imports NORROVIO.Lib.EventArgs
Imports NORROVIO.Lib.Last.Importe.CsvImport
Imports NORROVIO.Load
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Last.Controls
Imports Telerik.WinControls.UI

Namespace UI.Last
Public Class SegmenteZeitpunkteImportIndividuell
    Inherits UI.Common.NorrovioForm

    ''' <summary>
    ''' Looks up the row whose "Wert" column equals valueText ignoring case and selects it. Without
    ''' a match, non-empty text is still written to Text, so it shows but is not a list entry, and
    ''' CheckData later rejects it. SingleOrDefault throws if more than one row matches. Nothing
    ''' happens when the combo has no DataSource.
    ''' </summary>
    Private Shared Sub SetRadDropDownListItem(ByVal combo As RadMultiColumnComboBox, ByVal valueText As String)
        If combo.DataSource IsNot Nothing Then
            Dim row = CType(combo.DataSource, DataTable).AsEnumerable().SingleOrDefault(Function(r) String.Equals(r.Field(Of String)("Wert"), valueText, StringComparison.OrdinalIgnoreCase))
            If row Is Nothing Then
                If Not String.IsNullOrEmpty(valueText) Then
                    combo.Text = valueText
                End If
                Exit Sub
            End If
            combo.SelectedValue = row.Field(Of String)("Wert")
        End If
    End Sub

    ''' <summary>
    ''' Counterpart for the unit list: an exact item is selected through FindStringExact, otherwise
    ''' non-empty text is written into Text so CheckData flags it as not in the list.
    ''' </summary>
    Private Shared Sub SetRadDropDownListItem(ByVal dropDownList As RadDropDownList, ByVal valueText As String)
        If dropDownList.Items.Contains(valueText) Then
            dropDownList.SelectedIndex = dropDownList.DropDownListElement.FindStringExact(valueText)
        Else
            If Not String.IsNullOrEmpty(valueText) Then
                dropDownList.Text = valueText
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fixed in the constructor; decides whether the tracking and curve controls show and is passed
    ''' on to Importieren.
    ''' </summary>
    Private ReadOnly _motorImport As Boolean
    Private ReadOnly _pflichtfeldNichtAngegebenBorderColor As Color = Color.Red
    ''' <summary>
    ''' Stays Nothing until a file is loaded; ÜbernehmenButton_Click cancels the dialog while it is
    ''' Nothing.
    ''' </summary>
    Private _csvManager As CsvImportManager
    Private _csvTabelle As DataTableMitEinheit
    ''' <summary>
    ''' Remembered so the radio-button handlers can reload the same file with the changed settings.
    ''' </summary>
    Private _csvFilePath As String


    Public Sub New(ByVal lastProfiler As KomplexeLastFall, ByVal motorImport As Boolean)
        _motorImport = motorImport
        InitializeComponent()
        Me.SetDefaultIcon()
        Me.LastProfiler = lastProfiler
        ' Pads the dropdown row on the left by the grid's row header width, so the dropdowns start
        ' where the data columns start.
        WertUndEinheitenFlowLayoutPanel.Padding = New Padding(LastRadGridView.TableElement.RowHeaderColumnWidth - 1, 0, 0, 3)
        HinweisLabel.Visible = False
        Me.ToggleMotorTraceImportControls(_motorImport)
    End Sub

    Public Property LastProfiler As KomplexeLastFall

    Public Property Getriebe As DriveControl.Entities.Getriebe

    Public Property Umgebungsbedingungen As DriveControl.Regelstrecke.Umgebungsbedingungen.Umgebungsbedingungen

    Public Property Motor As DriveControl.Entities.Motor

    Public Property VerbindungsElementMotorGetriebe As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement

    Public Property VerbindungsElementGetriebeLast As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        SetTranslations()
    End Sub

    Private Sub DateiAuswählenButton_Click(sender As Object, e As EventArgs) Handles DateiAuswählenButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' In current mode the torque constant kT is needed before any file is read; with kT at
        ' zero the user is sent back to that field instead.
        If StromstaerkeRadRadioButton.IsChecked AndAlso kT_TechnischerWert.Wert = 0 Then
            MsgBox(Main.gApp.Language.Text("Datenimport_DrehmomentkonstanteFehlt"), MsgBoxStyle.Exclamation)
            kT_TechnischerWert.WertTextBox.TextBoxElement.Focus()
            Exit Sub
        End If
        Using openFileDialog As New OpenFileDialog()
            openFileDialog.Filter = $"{Main.gApp.Language.Text("norrovio_csv", "CSV Dateien")} *.csv|*.csv"
            If openFileDialog.ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                _csvFilePath = openFileDialog.FileName
                LoadCSVFile(openFileDialog.FileName)
            End If
        End Using
    End Sub
    Private Sub LastRadGridView_CellFormatting(sender As Object, e As CellFormattingEventArgs) Handles LastRadGridView.CellFormatting
        e.SetCellFormatting()
        Dim value = e.CellElement.Value
        If value Is Nothing OrElse value Is DBNull.Value Then
            Return
        End If
        e.CellElement.Text = ZahlenformatManager.Instance.GetZahlFormatiert(CDbl(e.CellElement.Value))
    End Sub

    ''' <summary>
    ''' Every LoadCSVFile ends by setting DataSource, so each load passes through here and the
    ''' dropdowns are rebuilt for the new columns.
    ''' </summary>
    Private Sub LastRadGridView_DataBindingComplete(sender As Object, e As GridViewBindingCompleteEventArgs) Handles LastRadGridView.DataBindingComplete
        Cursor.Current = Cursors.WaitCursor
        DrawDropDowns()
    End Sub

    Private Sub ÜbernehmenButton_Click(sender As Object, e As EventArgs) Handles ÜbernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor
        If _csvManager Is Nothing Then
            DialogResult = DialogResult.Cancel
            Exit Sub
        End If
        ' One unit/measure entry per dropdown, in the order FindAllControls returns them.
        Dim wertUndEinheitenDropDownListen = WertUndEinheitenFlowLayoutPanel.FindAllControls(Of WertUndEinheitDropDown)(True)
        ' Passes incremental vs. absolute timing, the kT value and the interpolation choice; for a
        ' non-motor import InterpoliertRadRadioButton is unchecked by
        ' ToggleMotorTraceImportControls.
        _csvManager.Importieren(InkrementalRadRadioButton.IsChecked, LastProfiler, Getriebe, Umgebungsbedingungen, Motor, VerbindungsElementMotorGetriebe, VerbindungsElementGetriebeLast, wertUndEinheitenDropDownListen.Select(Function(control) control.GetEinheitUndMaß()), Main.gApp.Language.Text("norrovio_Segment"), _motorImport, kT_TechnischerWert.KalkWert, InterpoliertRadRadioButton.IsChecked)
        ' Only an informational warning; the dialog still closes with OK.
        If _csvManager.MotorMomentGeringerAlsGetriebeMomentErrors > 0 Then
            MsgBox(Main.gApp.Language.Text("Lastimport_Motormoment_Warnung"), MsgBoxStyle.Information)
        End If
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Runs on both check and uncheck. A non-zero motor torque constant is copied in and the field
    ''' locked; otherwise an empty field gets a red border. The file is then reloaded, because
    ''' AddDropDown passes the current-mode flag into each new dropdown.
    ''' </summary>
    Private Sub StromstaerkeRadRadioButton_ToggleStateChanged(sender As Object, args As StateChangedEventArgs) Handles StromstaerkeRadRadioButton.ToggleStateChanged
        kT_TechnischerWert.Visible = StromstaerkeRadRadioButton.IsChecked
        If Motor.Drehmomentkonstante <> 0 Then
            kT_TechnischerWert.Wert = Motor.Drehmomentkonstante
            kT_TechnischerWert.WertTextBox.Enabled = False
        Else
            If kT_TechnischerWert.WertTextBox.Wert = 0 Then
                kT_TechnischerWert.WertTextBox.BorderColor = _pflichtfeldNichtAngegebenBorderColor
                kT_TechnischerWert.WertTextBox.BorderWidth = 2
            End If
        End If

        If kT_TechnischerWert.Wert = 0 OrElse String.IsNullOrEmpty(_csvFilePath) Then
            ResetGridView()
            Exit Sub
        End If
        LoadCSVFile(_csvFilePath)
    End Sub

    ''' <summary>
    ''' Clearing kT also clears the grid, so no table remains on screen that needs a kT of zero.
    ''' </summary>
    Private Sub PflichtFeldUeberpruefen(sender As Object, args As TechnischerWertValueChangedEventArgs) Handles kT_TechnischerWert.ValueChanged
        If kT_TechnischerWert.Wert <> 0 Then
            kT_TechnischerWert.WertTextBox.ResetBorderColor()
            kT_TechnischerWert.WertTextBox.ResetBorderWidth()
        Else
            ResetGridView()
            kT_TechnischerWert.WertTextBox.BorderColor = _pflichtfeldNichtAngegebenBorderColor
            kT_TechnischerWert.WertTextBox.BorderWidth = 2
        End If
    End Sub

    ''' <summary>
    ''' Only MotormomentRadRadioButton is wired here; a reload rebuilds the grid and dropdowns under
    ''' the new tracking type.
    ''' </summary>
    Private Sub TrackingTypRadRadioButtons_ToggleStateChanged(sender As Object, args As StateChangedEventArgs) Handles MotormomentRadRadioButton.ToggleStateChanged
        If String.IsNullOrEmpty(_csvFilePath) Then
            ResetGridView()
            Exit Sub
        End If
        LoadCSVFile(_csvFilePath)
    End Sub

    ''' <summary>
    ''' A missing path or an unreadable or locked file ends silently with the previous grid kept. A
    ''' table of 10002 rows is accepted, one of 10003 is rejected with a message.
    ''' </summary>
    Private Sub LoadCSVFile(fileName As String)
        If Not File.Exists(fileName) Then
            Exit Sub
        End If
        Dim t = GetCsvTable(fileName)
        If t Is Nothing Then Exit Sub
        If t.Rows.Count > 10002 Then
            MsgBox(Main.gApp.Language.Text("Datenimport_MehrAlsZehntaustendRows"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        _csvManager = New CsvImportManager(t)
        _csvTabelle = _csvManager.GetDataTableMitEinheit()
        ' Columns are cleared first so columns of a previously loaded file do not stay behind
        ' after rebinding.
        LastRadGridView.Columns.Clear()
        LastRadGridView.DataSource = _csvTabelle.Table
        For Each c As GridViewDataColumn In LastRadGridView.Columns
            c.Width = 73
        Next
    End Sub

    ''' <summary>
    ''' Drops both the columns and the data, leaving the grid empty until a file is loaded again.
    ''' </summary>
    Private Sub ResetGridView()
        LastRadGridView.Columns.Clear()
        LastRadGridView.DataSource = New DataTable()
    End Sub

    ''' <summary>
    ''' The interpolation choice follows visibility: visible selects interpolated, hidden selects
    ''' original data, so a hidden panel never leaves interpolation on.
    ''' </summary>
    Private Sub ToggleMotorTraceImportControls(visible As Boolean)
        TrackingtypRadSeparator.Visible = visible
        TrackingTypRadLabel.Visible = visible
        TrackingtypCheckBoxenRadPanel.Visible = visible
        KurvenverlaufRadSeparator.Visible = visible
        KurvenverlaufRadLabel.Visible = visible
        KurvenverlaufCheckBoxenRadPanel.Visible = visible

        InterpoliertRadRadioButton.IsChecked = visible
        OriginaldatenRadRadioButton.IsChecked = Not visible
    End Sub


    Private Sub SetTranslations()
        Text = Main.gApp.Language.Text("norrovio_LPImportExcel")
        DateiWaehlenRadLabel.Text = Main.gApp.Language.Text("Datenimport_DateiAuswählen")
        ZeitangabeTabelleRadLabel.Text = Main.gApp.Language.Text("Datenimport_ZeitangabeInDerTabelle")
        TrackingTypRadLabel.Text = Main.gApp.Language.Text("Datenimport_Trackingtyp")
        MotormomentRadRadioButton.Text = Main.gApp.Language.Text("Datenimport_Motormoment")
        StromstaerkeRadRadioButton.Text = Main.gApp.Language.Text("Datenimport_Stromstaerke")
        KurvenverlaufRadLabel.Text = Main.gApp.Language.Text("Datenimport_Kurvenverlauf")
        InterpoliertRadRadioButton.Text = Main.gApp.Language.Text("Datenimport_Interpoliert")
        OriginaldatenRadRadioButton.Text = Main.gApp.Language.Text("Datenimport_Originaldaten")
        ÜbernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")
        AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
        InkrementalRadRadioButton.Text = Main.gApp.Language.Text("NORROVIO_CsvImport_Inkremental")
        AbsolutRadRadioButton.Text = Main.gApp.Language.Text("NORROVIO_CsvImport_Absolut")
    End Sub


    ''' <summary>
    ''' Attached to each dropdown in AddDropDown and detached in DrawDropDowns before the dropdown
    ''' is disposed.
    ''' </summary>
    Private Sub RadDropDownListsValueChanged(sender As Object, e As EventArgs)
        ÜbernehmenButton.Enabled = CheckData()
    End Sub

    ''' <summary>
    ''' Returns Nothing after a message when the file cannot be opened exclusively. The False
    ''' argument is passed to CsvHelper.GetDataTable unchanged.
    ''' </summary>
    Private Function GetCsvTable(fileName As String) As DataTable
        If Not Tools.ExklusiverDateizugriffMoeglich(fileName) Then
            MessageBoxManager.Show(Main.gApp.Language.Text("NORROVIO_MsgDateiWirdVerwendet"), MsgBoxStyle.Exclamation, "NORROVIO")
            Return Nothing
        End If
        Dim csvTable As DataTable

        Using fr As FileStream = New FileStream(fileName, FileMode.Open)
            csvTable = Helpers.CsvHelper.GetDataTable(fr, False)
        End Using
        Return csvTable
    End Function

    ''' <summary>
    ''' True wenn der Wert in der Liste enthalten ist oder Liste leer ist, sonst False
    ''' </summary>
    Private Function IstWertInDerListe(ByVal werteUndEinheitenDropDownControls As IEnumerable(Of WertUndEinheitDropDown), ByVal getDropDownList As Func(Of WertUndEinheitDropDown, RadMultiColumnComboBox)) As Boolean
        ' A dropdown fails only when its text is non-empty and no "Wert" row equals it with
        ' case-sensitive comparison; empty text passes, so an empty set of dropdowns returns True.
        Return Not werteUndEinheitenDropDownControls.Any(
            Function(f)
                Return Not String.IsNullOrEmpty(getDropDownList(f).Text) _
                    AndAlso Not CType(getDropDownList(f).DataSource, DataTable).AsEnumerable().Any(Function(r) String.Equals(r.Field(Of String)("Wert"), getDropDownList(f).Text))
            End Function
        )
    End Function

    ''' <summary>
    ''' Same rule for the unit lists, checked against the item collection instead of a DataTable.
    ''' </summary>
    Private Function IstWertInDerListe(ByVal werteUndEinheitenDropDownControls As IEnumerable(Of WertUndEinheitDropDown), ByVal getDropDownList As Func(Of WertUndEinheitDropDown, RadDropDownList)) As Boolean
        Return Not werteUndEinheitenDropDownControls.Any(
            Function(f)
                Return Not String.IsNullOrEmpty(getDropDownList(f).Text) _
                       AndAlso Not getDropDownList(f).Items.Contains(getDropDownList(f).Text)
            End Function
        )
    End Function

    Private Function IstZeitAngegeben(ByVal werteUndEinheitenDropDownControlsMitEinheiten As IEnumerable(Of WertUndEinheitDropDown)) As Boolean
        ' The column assigned to the value name "t" supplies the time; without it no segment times
        ' can be derived.
        Return werteUndEinheitenDropDownControlsMitEinheiten.Any(Function(f) f.WerteRadMultiColumnComboBox.Text = "t")
    End Function

    Private Function IstBewegungAngegeben(ByVal werteUndEinheitenDropDownControlsMitEinheiten As IEnumerable(Of WertUndEinheitDropDown)) As Boolean
        ' At least one motion value must be assigned: n_a, v_a, n_e or v_e.
        Return werteUndEinheitenDropDownControlsMitEinheiten.Any(Function(f) f.WerteRadMultiColumnComboBox.Text = "n_a" OrElse f.WerteRadMultiColumnComboBox.Text = "v_a" OrElse f.WerteRadMultiColumnComboBox.Text = "n_e" OrElse f.WerteRadMultiColumnComboBox.Text = "v_e")
    End Function

    Private Function AllePflichtwerteAngegeben(ByVal werteUndEinheitenDropDownControlsMitEinheiten() As WertUndEinheitDropDown) As Boolean
        'Check ob alle Pflichtwerte (währen dem Segmentieren hinzugefügt wurden) angegeben sind

        If Not IstZeitAngegeben(werteUndEinheitenDropDownControlsMitEinheiten) OrElse Not IstBewegungAngegeben(werteUndEinheitenDropDownControlsMitEinheiten) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks run in order: every typed value and unit must exist in its list, then time and motion
    ''' must be present, then no value name may repeat. Only dropdowns with a non-null Einheit count
    ''' for the last two checks.
    ''' </summary>
    Private Function CheckData() As Boolean
        Dim werteUndEinheitenDropDownControls = WertUndEinheitenFlowLayoutPanel.FindAllControls(Of WertUndEinheitDropDown)(True).ToArray()
        Dim werteUndEinheitenDropDownControlsMitEinheiten = werteUndEinheitenDropDownControls.Where(Function(f) f.Einheit IsNot Nothing).ToArray()

        HinweisLabel.Visible = False

        If Not IstWertInDerListe(werteUndEinheitenDropDownControls, Function(w) w.WerteRadMultiColumnComboBox) _
                OrElse (Not IstWertInDerListe(werteUndEinheitenDropDownControls, Function(w) w.EinheitenRadDropDownList) _
                       ) Then
            Return False
        End If

        If Not AllePflichtwerteAngegeben(werteUndEinheitenDropDownControlsMitEinheiten) Then
            Return False
        End If

        'Check auf duplikate
        If werteUndEinheitenDropDownControlsMitEinheiten.GroupBy(Function(f) f.WerteRadMultiColumnComboBox.Text).Count() <> werteUndEinheitenDropDownControlsMitEinheiten.Count() Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Old dropdowns are unhooked before disposal so a disposed control never triggers CheckData,
    ''' then one is created per grid column.
    ''' </summary>
    Private Sub DrawDropDowns()

        Dim parent = WertUndEinheitenFlowLayoutPanel
        'Remove
        For Each c As WertUndEinheitDropDown In parent.FindAllControls(Of WertUndEinheitDropDown)(True).ToArray
            RemoveHandler c.ValueChanged, AddressOf RadDropDownListsValueChanged
            parent.Controls.Remove(c)
            c.Dispose()
        Next
        For Each c As GridViewDataColumn In LastRadGridView.Columns
            AddDropDown(c.Index, parent)
            ' Narrows each column to 62 to match the dropdown row.
            c.Width = 62
        Next
        ÜbernehmenButton.Enabled = CheckData()
    End Sub

    ''' <summary>
    ''' colIndex links the dropdown to the same column of _csvTabelle, so _csvTabelle must already
    ''' be loaded. The column's name and unit preselect the value and unit lists.
    ''' </summary>
    Private Sub AddDropDown(ByVal colIndex As Integer, ByVal parentControl As Control)
        Dim wueDropDown As New WertUndEinheitDropDown(LastProfiler, colIndex, StromstaerkeRadRadioButton.IsChecked())
        wueDropDown.Name = "WueDropDown_" + colIndex.ToString
        AddHandler wueDropDown.ValueChanged, AddressOf RadDropDownListsValueChanged
        SetRadDropDownListItem(wueDropDown.WerteRadMultiColumnComboBox, _csvTabelle.Columns(colIndex).Name)
        SetRadDropDownListItem(wueDropDown.EinheitenRadDropDownList, _csvTabelle.Columns(colIndex).Einheit.Einheit)
        parentControl.Controls.Add(wueDropDown)
    End Sub

End Class
End Namespace
