' Shows a complex load in a grid in one of three layouts (time segments, sampled time points, or
' linear segmentation by a time step) and writes the grid to a CSV file. On load, ReadData runs.
' It also runs again whenever a radio button becomes checked or the step value changes. Each run
' splits the load's moves into labelled phases, rebuilds the grid columns and binds a fresh
' DataTable built from the load. Export reads the grid's columns and cells rather than the
' DataTable, so the file follows the grid's column order, headers and units. The caller must
' assign KomplexeLast and NORROVIOApps before the form is shown. The grid's filter row never
' filters: its buttons are hidden, its editors are suppressed and its changes are cancelled.
Imports System.ComponentModel
Imports System.IO
Imports NORROVIO.Calc.Core
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Repositories
Imports NORROVIO.Extensions
Imports NORROVIO.Helpers
Imports NORROVIO.Lib
Imports NORROVIO.Lib.Csv
Imports NORROVIO.Load
Imports NORROVIO.Lib.Last
Imports PELNOVAN.Tools

Namespace UI.Last
Public Class SegmenteZeitpunkteExport
    Sub New()
        InitializeComponent()
        ' The designer checks ZeitsegmenteRadioButton inside InitializeComponent, which raises
        ' CheckStateChanged before KomplexeLast and NORROVIOApps can be assigned. Setting this flag
        ' only afterwards keeps that early event from calling ReadData.
        _formInitialized = True
    End Sub

    Private ReadOnly _formInitialized As Boolean

    ''' <summary>
    ''' The load being exported. Each ReadData call runs SplitAllMoves on its ZeitIntervalle and
    ''' then asks it for the export table of the selected mode.
    ''' </summary>
    Public Property KomplexeLast As KomplexeLastFall
    ''' <summary>
    ''' Supplies CurrentAppDefaults (movement type and the additional-data definitions that add
    ''' extra columns) and AppType for header captions. It is also passed whole to the linear
    ''' segmentation table.
    ''' </summary>
    Public Property NORROVIOApps As Regelstrecke.Last.Einstellungen.NORROVIOApps

    ''' <summary>
    ''' CheckStateChanged fires both for the button that loses its check and for the one that gains
    ''' it. The IsChecked test makes a single switch reload the data only once.
    ''' </summary>
    Private Sub RadioButtons_CheckStateChanged(sender As Object, e As System.EventArgs) _
        Handles ZeitsegmenteRadioButton.CheckStateChanged, ZeitpunkteRadioButton.CheckStateChanged,
                LineareSegmentierungRadioButton.CheckStateChanged

        If _formInitialized Then
            If CType(sender, Telerik.WinControls.UI.RadRadioButton).IsChecked Then
                Cursor.Current = Cursors.WaitCursor
                ReadData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The data reloads on every change, whichever mode is selected. Only the time-point and linear
    ''' modes pass KalkWert to their table builders, so in segment mode the rebuilt table comes out
    ''' the same.
    ''' </summary>
    Private Sub LineareSegmentierungZeit_TechnischerWert_ValueChanged(sender As Object,
                                                                      e As [Lib].EventArgs.TechnischerWertValueChangedEventArgs) _
        Handles LineareSegmentierungZeit_TechnischerWert.ValueChanged
        Cursor.Current = Cursors.WaitCursor
        ReadData()
    End Sub

    Private Sub ExportierenButton_Click(sender As Object, e As System.EventArgs) Handles ExportierenButton.Click
        Cursor.Current = Cursors.WaitCursor
        Export()
    End Sub

    ''' <summary>
    ''' Order matters here: the step value and the separator list are set before the first ReadData,
    ''' because GetDataTable reads KalkWert and the export reads the selected separator.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.SetDefaultIcon()
        Me.LastRadGridView.MasterTemplate.ShowFilterCellOperatorText = False

        ' KomplexeLast and NORROVIOApps must be assigned before the form loads, or this line and
        ' ReadData fail. The default time step is derived from the total time of the load.
        Me.LineareSegmentierungZeit_TechnischerWert.Wert =
            KalkulationsKern.BerechneLogaritmischZeitIntervallFuerGesamtzeit(KomplexeLast.GesamtZeit)

        ' Linear segmentation can only be chosen when the load reports
        ' BewegungsStartEndgeschwindigkeitStetig as True. Otherwise the button stays disabled.
        Me.LineareSegmentierungRadioButton.Enabled = KomplexeLast.BewegungsStartEndgeschwindigkeitStetig

        ' The dropdown starts with the current culture's decimal separator.
        ' ReplaceDezimalSeparator accepts only ',' and '.', so any other selection makes the
        ' export throw.
        Me.DezimaltrennzeichenDropDown.DataSource = Dezimaltrennzeichen.GetMöglicheTrennzeichen
        Me.DezimaltrennzeichenDropDown.SelectedValue =
            System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator

        SetTranslations()
        ReadData()
    End Sub

    ''' <summary>
    ''' Changes only the displayed Text of numeric cells. POS and Bezeichnung stay as text, and null
    ''' or DBNull cells are left empty. The export reads cell Values, so the CSV uses its own
    ''' three-decimal format, not this display format.
    ''' </summary>
    Private Sub LastRadGridView_CellFormatting(sender As Object, e As Telerik.WinControls.UI.CellFormattingEventArgs) _
        Handles LastRadGridView.CellFormatting
        e.SetCellFormatting
        If {"POS", "Bezeichnung"}.Contains(e.Column.FieldName) Then Exit Sub
        Dim value = e.CellElement.Value
        If value IsNot Nothing AndAlso value IsNot DBNull.Value Then
            e.CellElement.Text = ZahlenformatManager.Instance.GetZahlFormatiert(CDbl(e.CellElement.Value))
        End If
    End Sub

    Private Sub LastRadGridView_ViewCellFormatting(sender As Object, e As Telerik.WinControls.UI.CellFormattingEventArgs) _
        Handles LastRadGridView.ViewCellFormatting
        If TypeOf e.CellElement Is Telerik.WinControls.UI.GridFilterCellElement Then
            DirectCast(e.CellElement, Telerik.WinControls.UI.GridFilterCellElement).FilterButton.Visibility =
                Telerik.WinControls.ElementVisibility.Hidden
        End If
    End Sub

    ''' <summary>
    ''' Setting EditorType to Nothing while the current row is the filtering row keeps any editor
    ''' from opening there.
    ''' </summary>
    Private Sub LastRadGridView_EditorRequired(sender As Object, e As Telerik.WinControls.UI.EditorRequiredEventArgs) _
        Handles LastRadGridView.EditorRequired

        If TypeOf LastRadGridView.CurrentRow Is Telerik.WinControls.UI.GridViewFilteringRowInfo Then
            e.EditorType = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Every filter change is cancelled, so the filter row never reduces the rows shown or
    ''' exported.
    ''' </summary>
    Private Sub LastRadGridView_FilterChanging(sender As Object,
                                               e As Telerik.WinControls.UI.GridViewCollectionChangingEventArgs) _
        Handles LastRadGridView.FilterChanging
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Filter cells of technical-value columns are replaced by TechnischerWertFilterCellElement,
    ''' which is given the column's MassID. The export's unit line reads EinheitenID from these same
    ''' columns.
    ''' </summary>
    Private Sub LastRadGridView_CreateCell(sender As Object,
                                           e As Telerik.WinControls.UI.GridViewCreateCellEventArgs) _
        Handles LastRadGridView.CreateCell
        If e.CellType Is GetType(Telerik.WinControls.UI.GridFilterCellElement) AndAlso
           TypeOf e.Column Is Grid.TechnischerWert.TechnischerWertColumn Then
            Dim technischerWertSpalte = DirectCast(e.Column, Grid.TechnischerWert.TechnischerWertColumn)

            Dim cellElement = New Grid.TechnischerWert.TechnischerWertFilterCellElement(technischerWertSpalte, e.Row)
            cellElement.MassID = technischerWertSpalte.MassID
            e.CellElement = cellElement
        End If
    End Sub

    Private Sub SetTranslations()
        Me.Text = gApp.Language.Text("norrovio_LPExportExcel")
        DezimaltrennzeichenLabel.Text = gApp.Language.Text("norrovio_DezTrennZeichen")
        ZeitsegmenteRadioButton.Text = gApp.Language.Text("norrovio_ExportZS")
        ZeitpunkteRadioButton.Text = gApp.Language.Text("norrovio_ExportZP")
        LineareSegmentierungRadioButton.Text = gApp.Language.Text("norrovio_ExportLZS")
        ExportierenButton.Text = gApp.Language.Text("Datenexport_ExportierenButton")
        AbbrechenButton.Text = gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

    ''' <summary>
    ''' The FieldName from GetGridColName has to match a column name in the DataTable bound by
    ''' ReadData. The header gets a start or end suffix from GetGridColumnHeader.
    ''' </summary>
    Private Sub AddTechnischerWertColumn(zusatzdaten As Regelstrecke.Last.Einstellungen.DatenDefaults,
                                         zeitpunkt As Zeitverlauf.Zeitpunkt)
        Dim fieldName = KomplexeLastFall.GetGridColName(zusatzdaten, zeitpunkt)
        Dim header = GetGridColumnHeader(zeitpunkt, zusatzdaten)
        LastRadGridView.Columns.Add(GridColumnsHelper.GetGridTechnischerWertColumn(fieldName, header, 60,
                                                                                   zusatzdaten.MassID))
    End Sub

    ''' <summary>
    ''' Takes the header as given, without the translated caption or the start/end suffix. It passes
    ''' an extra True argument to GetGridTechnischerWertColumn, as the base columns do.
    ''' </summary>
    Private Sub AddTechnischerWertColumn(zusatzdaten As Regelstrecke.Last.Einstellungen.DatenDefaults,
                                         zeitpunkt As Zeitverlauf.Zeitpunkt, header As String)
        Dim fieldName = KomplexeLastFall.GetGridColName(zusatzdaten, zeitpunkt)
        LastRadGridView.Columns.Add(GridColumnsHelper.GetGridTechnischerWertColumn(fieldName, header, 60,
                                                                                   zusatzdaten.MassID, True))
    End Sub

    ''' <summary>
    ''' First the base columns for the checked mode are set, and each base setter clears the
    ''' collection. Only then are the additional-data columns appended. Example: segment mode with
    ''' three ZusatzDatenDefaults entries gives 8 base columns plus 3 × 2 = 6, so 14 columns.
    ''' </summary>
    Private Sub SetColumns()
        Dim modus As [Lib].Last.ExcelExportModus

        ' Select Case True runs the first branch whose radio button is checked. If none is
        ' checked, an exception is thrown.
        Select Case True
            Case ZeitsegmenteRadioButton.IsChecked
                SetColumnsZeitsegmente()
                modus = ExcelExportModus.Zeitintervalle
            Case ZeitpunkteRadioButton.IsChecked
                SetColumnsZeitpunkte()
                modus = ExcelExportModus.Zeitpunkte
            Case LineareSegmentierungRadioButton.IsChecked
                SetColumnsLineareSegmentierung()
                modus = ExcelExportModus.LineareSegmente
            Case Else
                Throw New InvalidOperationException("Es wurde keine der bekannten Optionen ausgewählt.")
        End Select

        ' Segment and linear modes add a start and an end column for each entry, while point mode
        ' adds a single column.
        For Each zusatzdaten In NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults
            Select Case modus
                Case ExcelExportModus.Zeitintervalle
                    AddTechnischerWertColumn(zusatzdaten, Zeitverlauf.Zeitpunkt.Start)
                    AddTechnischerWertColumn(zusatzdaten, Zeitverlauf.Zeitpunkt.Ende)
                Case ExcelExportModus.Zeitpunkte
                    ' In point mode the column is keyed by the plain name, with no start/end
                    ' variant, unless a base column has that name (see GetZeitpunkteColName).
                    Dim fieldName = KomplexeLastFall.GetZeitpunkteColName(zusatzdaten)
                    Dim header = GetGridColumnHeader(Zeitverlauf.Zeitpunkt.Start, zusatzdaten)
                    LastRadGridView.Columns.Add(GridColumnsHelper.GetGridTechnischerWertColumn(fieldName, header, 60,
                                                                                               zusatzdaten.MassID))
                Case ExcelExportModus.LineareSegmente
                    ' In linear mode the raw field name also serves as the header text.
                    AddTechnischerWertColumn(zusatzdaten, Zeitverlauf.Zeitpunkt.Start,
                                             KomplexeLastFall.GetGridColName(zusatzdaten, Zeitverlauf.Zeitpunkt.Start))
                    AddTechnischerWertColumn(zusatzdaten, Zeitverlauf.Zeitpunkt.Ende,
                                             KomplexeLastFall.GetGridColName(zusatzdaten, Zeitverlauf.Zeitpunkt.Ende))
                Case Else
                    Throw New UnhandledEnumValueException(modus)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Builds eight base columns. Time always uses the fixed Zeit measure, while distance,
    ''' velocity, acceleration and jerk take their measures from a BewegungstypManager for the
    ''' current movement type. The field names T, S, vA, vE, a and r are the keys the table columns
    ''' must carry.
    ''' </summary>
    Private Sub SetColumnsZeitsegmente()
        Dim posSpalte = GridColumnsHelper.GetGridTextBoxColumn("POS", "POS", 30)
        posSpalte.TextAlignment = Global.System.Drawing.ContentAlignment.MiddleCenter
        Dim bmg = New Regelstrecke.Last.BewegungstypManager(NORROVIOApps.CurrentAppDefaults.Bewegungstyp)

        Dim bezeichnungSpalte = GridColumnsHelper.GetGridTextBoxColumn("Bezeichnung", gApp.Language.Text("norrovio_Beschreibung"),
                                                                       120)
        Dim tSpalte = GridColumnsHelper.GetGridTechnischerWertColumn("T", gApp.Language.Text("Maß_Zeit"), 60, CType(Einheiten.Maß.Zeit, Short), True)
        Dim sSpalte = GridColumnsHelper.GetGridTechnischerWertColumn("S", gApp.Language.Text("Maß_Weg"), 60, bmg.GetMaßIDWeg, True)
        Dim vASpalte = GridColumnsHelper.GetGridTechnischerWertColumn("vA", GetGeschwindigkeitSpalteBezeichnung(Zeitverlauf.Zeitpunkt.Start), 60, bmg.GetMaßIDGeschwindigkeit, True)
        Dim vESpalte = GridColumnsHelper.GetGridTechnischerWertColumn("vE", GetGeschwindigkeitSpalteBezeichnung(Zeitverlauf.Zeitpunkt.Ende), 60, bmg.GetMaßIDGeschwindigkeit, True)
        Dim aSpalte = GridColumnsHelper.GetGridTechnischerWertColumn("a", gApp.Language.Text("norrovio_Beschl"), 60, bmg.GetMaßIDBeschleunigung, True)
        Dim rSpalte = GridColumnsHelper.GetGridTechnischerWertColumn("r", gApp.Language.Text("Maß_Ruck"), 60, bmg.GetMaßIDRuck, True)

        LastRadGridView.Columns.Clear()
        LastRadGridView.Columns.Add(posSpalte)
        LastRadGridView.Columns.Add(bezeichnungSpalte)
        LastRadGridView.Columns.Add(tSpalte)
        LastRadGridView.Columns.Add(sSpalte)
        LastRadGridView.Columns.Add(vASpalte)
        LastRadGridView.Columns.Add(vESpalte)
        LastRadGridView.Columns.Add(aSpalte)
        LastRadGridView.Columns.Add(rSpalte)
    End Sub

    ''' <summary>
    ''' Same as the segment layout, but with no description column and a single velocity column "v"
    ''' instead of start and end velocities, giving six columns.
    ''' </summary>
    Private Sub SetColumnsZeitpunkte()
        Dim posSpalte = GridColumnsHelper.GetGridTextBoxColumn("POS", "POS", 30)
        posSpalte.TextAlignment = Global.System.Drawing.ContentAlignment.MiddleCenter
        Dim bmg = New Regelstrecke.Last.BewegungstypManager(NORROVIOApps.CurrentAppDefaults.Bewegungstyp)

        Dim tSpalte = GridColumnsHelper.GetGridTechnischerWertColumn("T", gApp.Language.Text("Maß_Zeit"), 60, CType(Einheiten.Maß.Zeit, Short), True)
        Dim sSpalte = GridColumnsHelper.GetGridTechnischerWertColumn("S", gApp.Language.Text("Maß_Weg"), 60, bmg.GetMaßIDWeg, True)
        Dim vSpalte = GridColumnsHelper.GetGridTechnischerWertColumn("v", gApp.Language.Text("Maß_Geschwindigkeit"), 60, bmg.GetMaßIDGeschwindigkeit, True)
        Dim aSpalte = GridColumnsHelper.GetGridTechnischerWertColumn("a", gApp.Language.Text("norrovio_Beschl"), 60, bmg.GetMaßIDBeschleunigung, True)
        Dim rSpalte = GridColumnsHelper.GetGridTechnischerWertColumn("r", gApp.Language.Text("Maß_Ruck"), 60, bmg.GetMaßIDRuck, True)

        LastRadGridView.Columns.Clear()
        LastRadGridView.Columns.Add(posSpalte)
        LastRadGridView.Columns.Add(tSpalte)
        LastRadGridView.Columns.Add(sSpalte)
        LastRadGridView.Columns.Add(vSpalte)
        LastRadGridView.Columns.Add(aSpalte)
        LastRadGridView.Columns.Add(rSpalte)
    End Sub

    ''' <summary>
    ''' Builds only four columns: POS, t, and start and end velocity. The velocity field names and
    ''' headers come from LastGridColumnsHelper for this load, so they depend on KomplexeLast.
    ''' </summary>
    Private Sub SetColumnsLineareSegmentierung()
        Dim posSpalte = GridColumnsHelper.GetGridTextBoxColumn("POS", "POS", 30)
        posSpalte.TextAlignment = Global.System.Drawing.ContentAlignment.MiddleCenter
        Dim tSpalte = GridColumnsHelper.GetGridTechnischerWertColumn("t", "t", 60, CType(Einheiten.Maß.Zeit, Short))
        Dim vASpalte = LastGridColumnsHelper.GetGeschwindigkeitSpaltenname(KomplexeLast, Zeitverlauf.Zeitpunkt.Start)
        Dim vESpalte = LastGridColumnsHelper.GetGeschwindigkeitSpaltenname(KomplexeLast, Zeitverlauf.Zeitpunkt.Ende)
        Dim vAHeadertext = LastGridColumnsHelper.GetGeschwindigkeitSpaltenHeadertext(KomplexeLast,
                                                                                     Zeitverlauf.Zeitpunkt.Start)
        Dim vEHeadertext = LastGridColumnsHelper.GetGeschwindigkeitSpaltenHeadertext(KomplexeLast,
                                                                                     Zeitverlauf.Zeitpunkt.Ende)

        Dim bmgmgr = New Regelstrecke.Last.BewegungstypManager(NORROVIOApps.CurrentAppDefaults.Bewegungstyp)

        Dim vADataCol = GridColumnsHelper.GetGridTechnischerWertColumn(vASpalte, vAHeadertext, 60,
                                                                       bmgmgr.GetMaßIDGeschwindigkeit, True)
        Dim vEDataCol = GridColumnsHelper.GetGridTechnischerWertColumn(vESpalte, vEHeadertext, 60,
                                                                       bmgmgr.GetMaßIDGeschwindigkeit, True)

        LastRadGridView.Columns.Clear()

        LastRadGridView.Columns.Add(posSpalte)
        LastRadGridView.Columns.Add(tSpalte)
        LastRadGridView.Columns.Add(vADataCol)
        LastRadGridView.Columns.Add(vEDataCol)
    End Sub

    ''' <summary>
    ''' Uses the caption from XYChartKomplexeLastHelper, or zusatzdaten.Name when that caption is
    ''' null or empty. Start and Ende add a line break plus a translated label, and any other value
    ''' adds nothing. For example, caption "X" at Start becomes "X", CRLF, start label; the CSV
    ''' header later turns the CRLF into a space.
    ''' </summary>
    Private Function GetGridColumnHeader(zeitPunkt As Load.Zeitverlauf.Zeitpunkt,
                                         zusatzdaten As Regelstrecke.Last.Einstellungen.DatenDefaults) As String
        Dim result = Helpers.XYChartKomplexeLastHelper.GetGridColCaption(NORROVIOApps.AppType, zusatzdaten, zeitPunkt)

        If String.IsNullOrEmpty(result) Then result = zusatzdaten.Name

        Select Case zeitPunkt
            Case Zeitverlauf.Zeitpunkt.Start
                result &= vbCrLf & gApp.Language.Text("norrovio_lblZDataAnfang")
            Case Zeitverlauf.Zeitpunkt.Ende
                result &= vbCrLf & gApp.Language.Text("norrovio_lblZDataEnde")
        End Select

        Return result
    End Function

    ''' <summary>
    ''' SplitAllMoves receives the translated phase labels (acceleration, constant travel, braking,
    ''' pause) before any table is built. The columns are rebuilt before the DataSource is replaced,
    ''' so the new data is bound against the columns of the current mode.
    ''' </summary>
    Private Sub ReadData()
        'calculations
        Dim beschleunigungText = gApp.Language.Text("Maß_Beschleunigung")
        Dim konstFahrtText = gApp.Language.Text("norrovio_KonstFahrt")
        Dim bremsenText = gApp.Language.Text("norrovio_lblBremsen")
        Dim zeitIntervallText =
                gApp.Language.Text(
                    Zeitverlauf.ZeitProfile.GetZeitintervallKurzerNameSprachcode(Zeitverlauf.ZeitintervallProfiltyp.Pause))

        KomplexeLast.ZeitIntervalle.SplitAllMoves(beschleunigungText, konstFahrtText, bremsenText, zeitIntervallText)

        'setColumsn
        SetColumns()

        'setDataSource
        LastRadGridView.DataSource = GetDataTable()
    End Sub

    ''' <summary>
    ''' Same radio-button priority as SetColumns, so the table always matches the columns just
    ''' built. Segment mode ignores the step; point and linear modes sample with the step's
    ''' KalkWert.
    ''' </summary>
    Private Function GetDataTable() As DataTable
        Dim table As DataTable
        Select Case True
            Case ZeitsegmenteRadioButton.IsChecked
                table = KomplexeLast.GetExportZeitSegmenteTabelle(NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults)
            Case ZeitpunkteRadioButton.IsChecked
                table = KomplexeLast.GetExportZeitPunkteTabelle(LineareSegmentierungZeit_TechnischerWert.KalkWert,
                                                                NORROVIOApps.CurrentAppDefaults.ZusatzDatenDefaults)
            Case LineareSegmentierungRadioButton.IsChecked
                table = KomplexeLast.GetExportLineareZeitSegmenteTabelle(LineareSegmentierungZeit_TechnischerWert.KalkWert,
                                                                         NORROVIOApps)
            Case Else
                Throw New InvalidOperationException("Es wurde keine der bekannten Optionen ausgewählt.")
        End Select
        Return table
    End Function

    ''' <summary>
    ''' Used for the vA and vE headers in segment mode. It throws for any time point other than
    ''' Start or Ende.
    ''' </summary>
    Private Function GetGeschwindigkeitSpalteBezeichnung(zeitPunkt As Load.Zeitverlauf.Zeitpunkt) As String
        Select Case zeitPunkt
            Case Zeitverlauf.Zeitpunkt.Start
                Return gApp.Language.Text("Maß_Geschwindigkeit") & vbCrLf &
                       gApp.Language.Text("norrovio_lblZDataAnfang")
            Case Zeitverlauf.Zeitpunkt.Ende
                Return gApp.Language.Text("Maß_Geschwindigkeit") & vbCrLf &
                       gApp.Language.Text("norrovio_lblZDataEnde")
            Case Else
                Throw New UnhandledEnumValueException(zeitPunkt)
        End Select
    End Function

    ''' <summary>
    ''' If the user cancels the save dialog, the form stays open. If the file cannot be opened
    ''' exclusively, a message is shown and the method returns before anything is written.
    ''' </summary>
    Private Sub Export()
        Using saveDlg As New SaveFileDialog
            saveDlg.Filter = gApp.Language.Text("norrovio_xls") & " *.csv|*.csv"
            If saveDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor

                If Tools.ExklusiverDateizugriffMoeglich(saveDlg.FileName) = False Then
                    DriveControl.Manager.MessageBoxManager.Show(gApp.Language.Text("NORROVIO_MsgDateiWirdVerwendet"),
                                                                MsgBoxStyle.Exclamation, "NORROVIO")
                    Exit Sub
                End If

                ' Append is False, so an existing file is overwritten. Encoding.UTF8 writes a byte
                ' order mark at the start.
                Using fileStream As StreamWriter = New StreamWriter(saveDlg.FileName, False, System.Text.Encoding.UTF8)
                    fileStream.Write(GetExcelFileFromTable())
                    fileStream.Flush()
                End Using

                DriveControl.Manager.MessageBoxManager.Show(gApp.Language.Text("Datenexport_Erfolgreich"),
                                                            MsgBoxStyle.Information, "NORROVIO")
                ' Setting DialogResult closes the modal form after a successful write.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End Using
    End Sub

    Private Sub AddCaptionInToDescAndUnitLines(col As DataColumn, ByRef beschreibung As String,
                                               ByRef einheiten As String)
        Dim semikolonSeparator As String = ";"
        If String.IsNullOrEmpty(col.Caption) = False Then
            If String.IsNullOrEmpty(beschreibung) = False Then
                beschreibung &= semikolonSeparator
                einheiten &= semikolonSeparator
            End If
            beschreibung &= col.Caption.Replace(vbCrLf, " ")
        End If
    End Sub

    Private Function FormatGridNumber(number As Double) As String
        Return ZahlenformatManager.Instance.GetZahlFormatiert(number)
    End Function

    ''' <summary>
    ''' Builds the CSV as three parts: a header line, a unit line and one line per grid row. The
    ''' field separator comes from GetCsvSeparator for the chosen decimal separator. Separators go
    ''' between columns only, found by comparing each column with the last one, so lines have no
    ''' trailing separator.
    ''' </summary>
    Private Function GetExcelFileFromTable() As String
        Dim csvZeichen As Char = Dezimaltrennzeichen.GetCsvSeparator(CType(DezimaltrennzeichenDropDown.SelectedValue,
                                                                            Char))
        Dim text As String = ""
        Dim zeileText As String = ""

        For Each col In LastRadGridView.Columns
            ' Multi-line headers become single-line: CRLF turns into a space and any leftover LF
            ' is dropped.
            Dim headerText = col.HeaderText.Replace(vbCrLf, " ").Replace(vbLf, "")
            text &= headerText
            If col IsNot LastRadGridView.Columns.Last Then text &= csvZeichen
        Next
        text &= vbCrLf

        ' Columns that are not technical values, such as POS or Bezeichnung, leave an empty field
        ' in the unit line.
        For Each col As Telerik.WinControls.UI.GridViewDataColumn In LastRadGridView.Columns
            If TypeOf col Is Grid.TechnischerWert.TechnischerWertColumn Then
                Dim technischerWertSpalte = DirectCast(col, Grid.TechnischerWert.TechnischerWertColumn)
                ' The unit comes from the column's MassID and its current EinheitenID, so that
                ' value must be set for every technical-value column.
                Dim maß = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetMaß(technischerWertSpalte.MassID)
                Dim einheit = DriveControl.Repositories.Repositories.Current.EinheitRepository.GetEinheit(maß,
                                                                                             technischerWertSpalte.EinheitenID.Value)
                text &= einheit.Einheit
            End If
            If col IsNot LastRadGridView.Columns.Last Then text &= csvZeichen
        Next
        text &= vbCrLf

        ' Each row is assembled in zeileText and then appended, so every row ends with CRLF.
        For Each row As Telerik.WinControls.UI.GridViewRowInfo In LastRadGridView.Rows
            zeileText = ""

            For Each col In LastRadGridView.Columns
                ' Numbers are written with three decimals and the chosen decimal separator. For
                ' example, 1.23456 becomes "1.235", or "1,235" with a comma chosen. Values that do
                ' not parse, such as POS or Bezeichnung, are written unchanged.
                Dim number = Nova.Tools.N2Str(row.Cells(col.FieldName).Value)
                Dim value As Double = 0
                If Double.TryParse(number, value) Then
                    number = ReplaceDezimalSeparator(Format(CDbl(number), "#0.000"))
                End If

                zeileText &= number
                If col IsNot LastRadGridView.Columns.Last Then zeileText &= csvZeichen
            Next
            text &= zeileText & vbCrLf
        Next

        Return text
    End Function


    ''' <summary>
    ''' Format uses the current culture's decimal separator, and this swaps it for the selected one.
    ''' With no grouping in "#0.000", the only separator to swap is the decimal one. Example:
    ''' "1,235" under a comma culture becomes "1.235" when '.' is selected.
    ''' </summary>
    Private Function ReplaceDezimalSeparator(numberString As String) As String
        Select Case CType(DezimaltrennzeichenDropDown.SelectedValue, Char)
            Case ","c
                Return numberString.Replace(".", ",")
            Case "."c
                Return numberString.Replace(",", ".")
            Case Else
                Throw New InvalidOperationException(
                    "Invalid decimal separator selected: " & CType(DezimaltrennzeichenDropDown.SelectedValue,
                                                                    Char))
        End Select
    End Function
End Class
End Namespace
