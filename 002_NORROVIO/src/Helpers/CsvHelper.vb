' Converts between CSV streams and DataTables, using a Telerik spreadsheet workbook as the
' intermediate form in both directions. The header flag controls both the CSV parsing or writing
' and the DataTable column naming.
Imports System.Data
Imports System.IO
Imports Telerik.Windows.Documents.Spreadsheet.FormatProviders.TextBased.Csv
Imports Telerik.Windows.Documents.Spreadsheet.FormatProviders

Namespace Helpers

Public NotInheritable Class CsvHelper

	''' <summary>
	''' The private constructor prevents instances, since every member is shared.
	''' </summary>
	Private Sub New()
	End Sub

	''' <summary>
	''' Gets a DataTable from a streamed CSV file.
	''' </summary>
	''' <param name="inputStream"> The stream containing the CSV file. </param>
	Public Shared Function GetDataTable(inputStream As Stream, hasHeaderRow As Boolean) As DataTable
		Dim csvFormatProvider = New CsvFormatProvider
		csvFormatProvider.Settings.HasHeaderRow = hasHeaderRow
		' Import reads the stream as the Windows-1252 code page. Export sets no encoding, so the
		' provider's default applies there.
		csvFormatProvider.Settings.Encoding = System.Text.Encoding.GetEncoding(1252)
		Dim dataTableProvider = New DataTableFormatProvider
		dataTableProvider.ExportSettings.HasHeaderRow = hasHeaderRow
		' The workbook is disposed once the DataTable has been produced from its active worksheet.
		Using workbook = csvFormatProvider.Import(inputStream)
			Return dataTableProvider.Export(workbook.ActiveWorksheet)
		End Using
	End Function

	Public Shared Sub ExportDataTable(dataTable As DataTable, outputStream As Stream, hasHeaderRow As Boolean)
		Dim dataTableProvider = New DataTableFormatProvider
		' With the flag set, the column names become the first CSV row.
		dataTableProvider.ImportSettings.ShouldImportColumnHeaders = hasHeaderRow
		Dim csvFormatProvider = New CsvFormatProvider
		csvFormatProvider.Settings.HasHeaderRow = hasHeaderRow
		Using workbook = dataTableProvider.Import(dataTable)
			csvFormatProvider.Export(workbook, outputStream)
		End Using
	End Sub

End Class
End Namespace
