' Shows a table of Messuhren profile values sampled over time and writes it to a CSV file. On load
' the form builds a POS column, a time column and one column for each visible profile slot,
' presets a time interval from the KalkulationsKern and fills the grid. Any later change of the
' interval refills it. ReadData caps the interval so that at most 1000 samples fit into the total
' time, resets the unit of each TechnischerWertColumn to the calculation unit, and binds a
' DataTable that KalkulationsKern builds in two steps: first the schema, then the data. The export
' writes the grid's headers, units and raw cell values, using the separator that matches the
' chosen decimal separator.
Imports System.Text
Imports NORROVIO.Lib
Imports NORROVIO.DriveControl
Imports System.ComponentModel
Imports NORROVIO.Calc
Imports NORROVIO.UI.Grid.TechnischerWert
Imports NORROVIO.DriveControl.Regelstrecke.Messuhren
Imports NORROVIO.Calc.Core
Imports NORROVIO.UI.Controls
Imports System.IO
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.DriveControl.Messdatenaufnahme.Archiv
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports Newtonsoft.Json
Imports NORROVIO.DriveControl.Regelstrecke.Last.KalkulationsModell
Imports NORROVIO.Extensions
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Namespace UI.Last
Public Class MessuhrenGrafikExcelExport
    Inherits Common.NorrovioForm

    Private _changeIntern As Boolean

    ''' <summary>
    ''' KalkulationsKern, ChartSettings and NORROVIOApps must be set before Load, because SetColumns and
    ''' SetTechnischerWertZeitintervall use them directly.
    ''' </summary>
    Public Property KalkulationsKern As KalkulationsKern

    Public Property ChartSettings As MessuhrenChartSettings

    Public Property NORROVIOApps As NORROVIOApps

#Region "Button"
    ''' <summary>
    ''' The save dialog offers only *.csv. After OK, the file must be exclusively accessible before
    ''' the StreamWriter opens it with append set to False, which truncates it. If another program
    ''' holds the file, a message is shown and nothing is written or overwritten.
    ''' </summary>
    Private Sub ExportButton_Click(sender As Object, e As System.EventArgs) Handles ExportButton.Click

        Cursor.Current = Cursors.WaitCursor
        Using dlgSave As New SaveFileDialog
            dlgSave.Filter = Main.gApp.Language.Text("norrovio_xls") & " *.csv|*.csv"

            Dim result As DialogResult = dlgSave.ShowDialog(Me)
            If result = Windows.Forms.DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor

                Dim fname As String = dlgSave.FileName

                If ExklusiverDateizugriffMoeglich(fname) = False Then
                    MessageBoxManager.Show(Main.gApp.Language.Text("NORROVIO_MsgDateiWirdVerwendet"),
                                           MsgBoxStyle.Exclamation, "NORROVIO")
                    Exit Sub
                End If
                Using sw As New StreamWriter(fname, False, Encoding.Default) 'Nur so kann ist die Codierung erreichbar
                    If Not String.IsNullOrEmpty(fname) Then
                        Dim stb As String = GetExcelFileFromTable()
                        sw.Write(stb)
                        sw.Flush()
                    End If
                End Using

                Dim message As String = Main.gApp.Language.Text("Datenexport_Erfolgreich")
                MessageBoxManager.Show(message, MsgBoxStyle.Information, "NORROVIO")
                ' Setting DialogResult closes the modal form, but only after the success message
                ' has been confirmed.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Setting DialogResult to Cancel closes the modal form without writing anything.
    ''' </summary>
    Private Sub AbbrechenButton_Click(sender As Object, e As System.EventArgs) Handles AbbrechenButton.Click
        Cursor.Current = Cursors.WaitCursor
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
#End Region

#Region "TechnischerWert Zeitintervall"
    ''' <summary>
    ''' Every change of the interval rebuilds the whole table through ReadData, including the cap on
    ''' the number of points.
    ''' </summary>
    Private Sub Zeitintervall_TechnischerWert_ValueChanged(sender As Object, e As System.EventArgs) Handles Zeitintervall_TechnischerWert.ValueChanged
        Cursor.Current = Cursors.WaitCursor
        ReadData()
    End Sub
#End Region

#Region "Form- Eventhandlers"
    ''' <summary>
    ''' The order matters. Columns must exist before ReadData binds data to them. The preset
    ''' interval must be in place before ReadData validates it. Both steps read ChartSettings,
    ''' NORROVIOApps and KalkulationsKern, so these must be assigned before the form is shown.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        'Comboboxes bereitstellen
        DezimaltrennzeichenDropDown.DataSource = Csv.Dezimaltrennzeichen.GetMöglicheTrennzeichen
        ' The current culture's decimal separator is preselected, and it later drives both the CSV
        ' separator and the number format of the export.
        DezimaltrennzeichenDropDown.SelectedValue = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator

        Me.SetDefaultIcon()

        SetColumns()

        'TW vorbelegen
        SetTechnischerWertZeitintervall()

        SetTranslations()

        'Daten einlesen
        ReadData()

    End Sub
#End Region

#Region "LastRadGridView"
    ''' <summary>
    ''' Only the display text changes. The cell value stays raw, so the export is not affected by
    ''' ZahlenformatManager. POS cells and values that do not parse as Double keep their default
    ''' text.
    ''' </summary>
    Private Sub LastRadGridView_CellFormatting(sender As Object, e As CellFormattingEventArgs) Handles LastRadGridView.CellFormatting
        'Füge Bearbeitungstext hinzu
        e.SetCellFormatting()

        If e.Column.FieldName = "POS" Then Return

        Dim val = e.CellElement.Value

        Dim outputValue As Double
        If val IsNot Nothing AndAlso val IsNot DBNull.Value AndAlso
            Double.TryParse(e.CellElement.Value.ToString, outputValue) Then
            e.CellElement.Text = ZahlenformatManager.Instance.GetZahlFormatiert(outputValue)
        End If
    End Sub

    ''' <summary>
    ''' The filter row stays visible but shows no filter buttons. Together with the cancelled filter
    ''' changes and the missing editor, it acts as a display row only.
    ''' </summary>
    Private Sub LastRadGridView_ViewCellFormatting(sender As Object, e As CellFormattingEventArgs) Handles LastRadGridView.ViewCellFormatting
        If TypeOf e.CellElement Is GridFilterCellElement Then
            DirectCast(e.CellElement, GridFilterCellElement).FilterButton.Visibility =
                ElementVisibility.Hidden
        End If

    End Sub

    Private Sub LastRadGridView_EditorRequired(sender As Object, e As EditorRequiredEventArgs) Handles LastRadGridView.EditorRequired
        ' Don't return an editor for filter rows
        If TypeOf Me.LastRadGridView.CurrentRow Is GridViewFilteringRowInfo Then
            e.EditorType = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Cancelling every filter change keeps all rows visible, so the grid always shows, and the
    ''' export always writes, the complete table.
    ''' </summary>
    Private Sub LastRadGridView_FilterChanging(sender As Object, e As GridViewCollectionChangingEventArgs) Handles LastRadGridView.FilterChanging
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Filter-row cells of TechnischerWertColumns are replaced by a
    ''' TechnischerWertFilterCellElement that carries the column's MassID. All other cells keep
    ''' their default element.
    ''' </summary>
    Private Sub LastRadGridView_CreateCell(sender As Object, e As GridViewCreateCellEventArgs) Handles LastRadGridView.CreateCell
        If e.CellType = GetType(GridFilterCellElement) AndAlso TypeOf e.Column Is TechnischerWertColumn Then
            Dim column As TechnischerWertColumn = DirectCast(e.Column, TechnischerWertColumn)
            Dim element As New NORROVIO.UI.Grid.TechnischerWert.TechnischerWertFilterCellElement(column, e.Row)
            element.MassID = column.MassID
            e.CellElement = element
        End If
    End Sub
#End Region

#Region "Hilfsprocs"
    ''' <summary>
    ''' The grid binds by FieldName, so "POS", "t" and "P1".."Pn" must match the names of the
    ''' DataTable columns for values to appear in them.
    ''' </summary>
    Private Sub SetColumns()
        'POS
        Dim column As GridViewTextBoxColumn = Helpers.GridColumnsHelper.GetGridTextBoxColumn("POS", "POS", 30)
        column.TextAlignment = ContentAlignment.MiddleCenter
        Me.LastRadGridView.Columns.Add(column)

        'time
        Dim cTime = Helpers.GridColumnsHelper.GetGridTechnischerWertColumn("t", Main.gApp.Language.Text("Maß_Zeit"), 60, Einheiten.Maß.Zeit, True)
        Me.LastRadGridView.Columns.Add(cTime)

        'Parameter
        Dim counter = 1
        For i = 1 To 6
            If ChartSettings.CurrentMessuhrSettings.ProfilVisible(i) Then
                Dim kp = ChartSettings.CurrentMessuhrSettings.ProfilType(i)
                Dim einheit = MessuhrenChartSettings.GetAnzeigeMaß(kp.MessuhrNr, kp.ParameterID, NORROVIOApps.CurrentAppDefaults.Applikation, NORROVIOApps.CurrentAppDefaults.Bewegungstyp)
                ' Field names are numbered consecutively over visible slots only, not by slot
                ' index. If only slots 2 and 5 are visible, they become P1 and P2.
                Dim fieldname = "P" & counter
                ' The header reads as the symbol directly followed by the Messuhr number in
                ' parentheses, then the translated legend text.
                Dim description = String.Format("({0}{1}) {2}", kp.Symbol, kp.MessuhrNr, Main.gApp.Language.Text(kp.SprachcodeLegende))
                Me.LastRadGridView.Columns.Add(Helpers.GridColumnsHelper.GetGridTechnischerWertColumn(fieldname, description, 70, einheit, True))
                counter += 1
            End If
        Next
    End Sub


    Private Sub SetTranslations()
        Me.Text = Main.gApp.Language.Text("norrovio_LPExportExcel", False)
        DezimaltrennzeichenLabel.Text = Main.gApp.Language.Text("norrovio_DezTrennZeichen", False)
        ZeitintervallLabel.Text = Main.gApp.Language.Text("norrovio_Zeitintervall")
        ExportButton.Text = Main.gApp.Language.Text("norrovio_Export", False)
        AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen", False)
    End Sub

    ''' <summary>
    ''' The preset interval is derived from TotalZeit. ValidiereZeitintervall caps against
    ''' GesamtZeit.
    ''' </summary>
    Private Sub SetTechnischerWertZeitintervall()
        Dim i As Double = KalkulationsKern.BerechneLogaritmischZeitIntervallFuerGesamtzeit(Me.KalkulationsKern.Regelstrecke.AppLast.TotalZeit)
        Zeitintervall_TechnischerWert.Wert = i
    End Sub

    ''' <summary>
    ''' The interval is raised when the total time would produce more than 1000 points. For example,
    ''' GesamtZeit 5000 with an interval of 2 gives 2500 points, so the interval becomes 5000 / 1000
    ''' = 5. CLng rounds the quotient, so 1000.4 is treated as 1000 and left as it is.
    ''' </summary>
    Private Sub ValidiereZeitintervall()
        Dim maxPunkteanzahl As Integer = 1000
        Dim gesamtzeit As Double = Me.KalkulationsKern.Regelstrecke.AppLast.GesamtZeit
        Dim zeitintervall As Double = Zeitintervall_TechnischerWert.TechnischerWert.Wert
        If CLng(gesamtzeit / zeitintervall) > maxPunkteanzahl Then
            Zeitintervall_TechnischerWert.TechnischerWert.Wert = gesamtzeit / maxPunkteanzahl
        End If

    End Sub
    ''' <summary>
    ''' Erzeugt den Inhalt der Excel- CSV Datei aus der angezeigten Datentabelle
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetExcelFileFromTable() As String
        ' The field separator is derived from the chosen decimal separator, so that decimals
        ' written with that separator are not split into separate fields.
        Dim separator As Char = Csv.Dezimaltrennzeichen.GetCsvSeparator(CChar(DezimaltrennzeichenDropDown.SelectedValue))
        Dim result As String = ""

        ' Column name
        For Each column As GridViewDataColumn In LastRadGridView.Columns
            ' Line breaks in headers are replaced by spaces so that the header row stays a single
            ' CSV line.
            Dim value As String = column.HeaderText.Replace(vbCrLf, " ")
            result &= value
            ' Separators go only between columns. The reference comparison with the last column
            ' avoids a trailing separator.
            If column IsNot LastRadGridView.Columns.Last Then result &= separator
        Next
        result &= vbCrLf

        ' Column Unit name
        For Each column As GridViewDataColumn In LastRadGridView.Columns
            ' The second line holds each TechnischerWertColumn's unit, resolved from its MassID
            ' and EinheitenID. Other columns, such as POS, get an empty field, so the units stay
            ' aligned under their headers.
            If TypeOf column Is TechnischerWertColumn Then
                Dim twColumn = CType(column, TechnischerWertColumn)
                Dim massdef As Entities.Maß = Repositories.Repositories.Current.EinheitRepository.GetMaß(twColumn.MassID)
                Dim einheit = Repositories.Repositories.Current.EinheitRepository.GetEinheit(massdef, twColumn.EinheitenID.Value)
                result &= einheit.Einheit
            End If
            If column IsNot LastRadGridView.Columns.Last Then result &= separator
        Next
        result &= vbCrLf

        For Each row As GridViewRowInfo In LastRadGridView.Rows
            Dim rowText As String = ""
            For Each column As GridViewDataColumn In LastRadGridView.Columns
                ' Values come from the cell, not from the formatted display text. Any value that
                ' is not numeric is written unchanged.
                Dim value As String = Nova.Tools.N2Str(row.Cells(column.FieldName).Value)
                Dim valueDouble As Double = 0
                ' Every cell that parses as a number is rewritten with three decimals, no
                ' grouping and the decimal separator chosen in the dropdown. For example, 1234.5
                ' becomes "1234.500" with a point chosen and "1234,500" with a comma.
                If Double.TryParse(value, valueDouble) Then
                    value = CDbl(value).ToString("#0.000", New Globalization.NumberFormatInfo With {.NumberDecimalSeparator = CStr(DezimaltrennzeichenDropDown.SelectedValue)})
                End If
                rowText &= value
                If column IsNot LastRadGridView.Columns.Last Then rowText &= separator
            Next
            result &= rowText & vbCrLf
        Next
        Return result
    End Function

    ''' <summary>
    ''' Keys 1 to 6 are always present. Hidden slots get an empty caption, so the schema receives
    ''' one entry for every slot whether or not it is shown.
    ''' </summary>
    Private Function GetCaptions() As Dictionary(Of Integer, String)
        Dim kurvenProfilNames As New Dictionary(Of Integer, String)
        For i = 1 To 6
            If Me.ChartSettings.CurrentMessuhrSettings.ProfilVisible(i) Then
                kurvenProfilNames.Add(i, Main.gApp.Language.Text(ChartSettings.CurrentMessuhrSettings.ProfilType(i).SprachcodeLegende))
            Else
                kurvenProfilNames.Add(i, String.Empty)
            End If
        Next
        Return kurvenProfilNames
    End Function

    Private Function GetDataTable() As DataTable
        '1. Zeitintervall tw
        Dim zeitintervall As Double = Zeitintervall_TechnischerWert.TechnischerWert.GetKalkWert

        '2. Parameter tw
        Dim kurvenProfilNames = GetCaptions()

        '3. Zeiteinheit
        Dim zeiteinheit = Main.gApp.Language.Text("Maß_Zeit")

        ' --- Schema bereitstellen
        Dim exportTable = KalkulationsKern.GetMessuhrenExportTableSchema(ChartSettings, kurvenProfilNames, zeiteinheit)
        ' --- Daten einfüllen ---
        exportTable = KalkulationsKern.GetMessuhrenExportTable(zeitintervall, ChartSettings, exportTable)

        Return exportTable
    End Function

    Private Sub ReadData()

        ' Validation comes first, so the table is never built with more than the allowed number of
        ' points.
        ValidiereZeitintervall()

        ' The TechnischerWertColumns are reset to the calculation unit before the new table
        ' replaces the grid's data source.
        Helpers.GridColumnsHelper.ResetTechnischerWertColumnsAufKalkEinheit(LastRadGridView)

        LastRadGridView.DataSource = GetDataTable()

    End Sub

#End Region

End Class
End Namespace
