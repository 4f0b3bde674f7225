// Stands in for Telerik Document Processing (Telerik.Windows.Documents.Spreadsheet: Workbook, Worksheet, the CSV
// format provider and the DataTable format provider; Telerik.Windows.Documents.Fixed: the fixed document and
// search result types the PDF viewer hands out). Own code written from the callers in this tree: CSV is read
// and written for real (quotes, delimiter, encoding, optional header row).
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;

namespace Telerik.Windows.Documents.Spreadsheet.Model
{
    /// <summary>A sheet of text cells, row by row.</summary>
    public class Worksheet
    {
        internal Worksheet(string name) { Name = name; }
        public string Name { get; set; }
        internal List<List<string>> Rows { get; } = new List<List<string>>();
        public int RowCount { get { return Rows.Count; } }
        public int ColumnCount { get { return Rows.Count == 0 ? 0 : Rows.Max(r => r.Count); } }
        public string GetCellText(int row, int column)
        {
            return row < Rows.Count && column < Rows[row].Count ? Rows[row][column] : "";
        }
    }

    public class Workbook : IDisposable
    {
        public Workbook() { Worksheets = new List<Worksheet>(); }
        public List<Worksheet> Worksheets { get; private set; }
        public Worksheet ActiveWorksheet { get; set; }
        public Worksheet AddWorksheet()
        {
            var ws = new Worksheet("Sheet" + (Worksheets.Count + 1));
            Worksheets.Add(ws);
            if (ActiveWorksheet == null) ActiveWorksheet = ws;
            return ws;
        }
        public void Dispose() { }
    }
}

namespace Telerik.Windows.Documents.Spreadsheet.Fields { internal static class FieldsNamespace { } }
namespace Telerik.Windows.Documents.Spreadsheet.Expressions.Functions { internal static class FunctionsNamespace { } }

namespace Telerik.Windows.Documents.Spreadsheet.FormatProviders
{
    using Telerik.Windows.Documents.Spreadsheet.Model;

    public class DataTableImportSettings
    {
        public bool ShouldImportColumnHeaders { get; set; } = true;
    }

    public class DataTableExportSettings
    {
        public bool HasHeaderRow { get; set; } = true;
    }

    /// <summary>Copies a DataTable into a worksheet and a worksheet into a DataTable of text columns.</summary>
    public class DataTableFormatProvider
    {
        public DataTableImportSettings ImportSettings { get; } = new DataTableImportSettings();
        public DataTableExportSettings ExportSettings { get; } = new DataTableExportSettings();

        public Workbook Import(DataTable table)
        {
            var book = new Workbook();
            Worksheet ws = book.AddWorksheet();
            if (ImportSettings.ShouldImportColumnHeaders)
                ws.Rows.Add(table.Columns.Cast<DataColumn>().Select(c => c.ColumnName).ToList());
            foreach (DataRow row in table.Rows)
                ws.Rows.Add(row.ItemArray.Select(v => v == null || v == DBNull.Value ? "" : Convert.ToString(v, CultureInfo.CurrentCulture)).ToList());
            return book;
        }

        public void Import(DataTable table, Worksheet worksheet)
        {
            Worksheet source = Import(table).ActiveWorksheet;
            worksheet.Rows.Clear();
            worksheet.Rows.AddRange(source.Rows);
        }

        public DataTable Export(Worksheet worksheet)
        {
            var table = new DataTable(worksheet.Name);
            int columns = worksheet.ColumnCount;
            int first = 0;
            if (ExportSettings.HasHeaderRow && worksheet.RowCount > 0)
            {
                for (int c = 0; c < columns; c++)
                {
                    string name = worksheet.GetCellText(0, c);
                    if (string.IsNullOrEmpty(name) || table.Columns.Contains(name)) name = "Column" + (c + 1);
                    table.Columns.Add(name, typeof(string));
                }
                first = 1;
            }
            else
                for (int c = 0; c < columns; c++) table.Columns.Add("Column" + (c + 1), typeof(string));
            for (int r = first; r < worksheet.RowCount; r++)
            {
                DataRow row = table.NewRow();
                for (int c = 0; c < columns; c++) row[c] = worksheet.GetCellText(r, c);
                table.Rows.Add(row);
            }
            return table;
        }
    }
}

namespace Telerik.Windows.Documents.Spreadsheet.FormatProviders.TextBased.Csv
{
    using Telerik.Windows.Documents.Spreadsheet.Model;

    public class CsvSettings
    {
        public bool HasHeaderRow { get; set; }
        public Encoding Encoding { get; set; } = Encoding.UTF8;
        // As the library: the list separator of the current culture.
        public char Delimiter { get; set; } = System.Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator[0];
        public char Quote { get; set; } = '"';
    }

    /// <summary>Reads CSV text into a worksheet and writes a worksheet as CSV text.</summary>
    public class CsvFormatProvider
    {
        public CsvSettings Settings { get; } = new CsvSettings();

        public Workbook Import(Stream input)
        {
            var book = new Workbook();
            Worksheet ws = book.AddWorksheet();
            using (var reader = new StreamReader(input, Settings.Encoding ?? Encoding.UTF8, true, 4096, true))
            {
                string text = reader.ReadToEnd();
                char delimiter = Settings.Delimiter;
                foreach (var row in Parse(text, delimiter, Settings.Quote)) ws.Rows.Add(row);
            }
            return book;
        }

        public Workbook Import(string text)
        {
            var book = new Workbook();
            Worksheet ws = book.AddWorksheet();
            foreach (var row in Parse(text, Settings.Delimiter, Settings.Quote)) ws.Rows.Add(row);
            return book;
        }

        public void Export(Workbook workbook, Stream output)
        {
            Worksheet ws = workbook.ActiveWorksheet ?? workbook.Worksheets.FirstOrDefault();
            var writer = new StreamWriter(output, Settings.Encoding ?? Encoding.UTF8, 4096, true);
            if (ws != null)
            {
                int columns = ws.ColumnCount;
                foreach (var row in ws.Rows)
                {
                    var cells = Enumerable.Range(0, columns).Select(c => Escape(c < row.Count ? row[c] : ""));
                    writer.Write(string.Join(Settings.Delimiter.ToString(), cells));
                    writer.Write("\r\n");
                }
            }
            writer.Flush();
        }

        public string Export(Workbook workbook)
        {
            using (var ms = new MemoryStream())
            {
                Export(workbook, ms);
                return (Settings.Encoding ?? Encoding.UTF8).GetString(ms.ToArray());
            }
        }

        private string Escape(string value)
        {
            value = value ?? "";
            string q = Settings.Quote.ToString();
            if (value.IndexOf(Settings.Delimiter) >= 0 || value.Contains(q) || value.Contains("\n") || value.Contains("\r"))
                return q + value.Replace(q, q + q) + q;
            return value;
        }

        /// <summary>Splits CSV text into rows of fields; quoted fields may hold delimiters, doubled quotes and line breaks.</summary>
        internal static IEnumerable<List<string>> Parse(string text, char delimiter, char quote)
        {
            var row = new List<string>();
            var field = new StringBuilder();
            bool inQuotes = false, any = false;
            for (int i = 0; i < text.Length; i++)
            {
                char ch = text[i];
                any = true;
                if (inQuotes)
                {
                    if (ch == quote)
                    {
                        if (i + 1 < text.Length && text[i + 1] == quote) { field.Append(quote); i++; }
                        else inQuotes = false;
                    }
                    else field.Append(ch);
                }
                else if (ch == quote && field.Length == 0) inQuotes = true;
                else if (ch == delimiter) { row.Add(field.ToString()); field.Clear(); }
                else if (ch == '\r' || ch == '\n')
                {
                    if (ch == '\r' && i + 1 < text.Length && text[i + 1] == '\n') i++;
                    row.Add(field.ToString());
                    field.Clear();
                    yield return row;
                    row = new List<string>();
                    any = false;
                }
                else field.Append(ch);
            }
            if (any || field.Length > 0 || row.Count > 0)
            {
                row.Add(field.ToString());
                yield return row;
            }
        }
    }
}

namespace Telerik.Windows.Documents.Fixed.Model
{
    /// <summary>A loaded PDF document: its file name, bytes and page count read from the file.</summary>
    public class RadFixedDocument
    {
        public string FileName { get; internal set; }
        public byte[] Data { get; internal set; }
        public List<RadFixedPage> Pages { get; } = new List<RadFixedPage>();
    }

    public class RadFixedPage
    {
        public int PageNo { get; internal set; }
    }
}

namespace Telerik.Windows.Documents.Fixed.Model.ColorSpaces
{
    public class RgbColor
    {
        public RgbColor(byte r, byte g, byte b) { R = r; G = g; B = b; }
        public byte R { get; private set; }
        public byte G { get; private set; }
        public byte B { get; private set; }
    }
}

namespace Telerik.Windows.Documents.Fixed.Search
{
    public class TextRange
    {
        public int StartPosition { get; set; }
        public int EndPosition { get; set; }
    }

    public class SearchResult
    {
        public static readonly SearchResult NotFound = new SearchResult(null);
        public SearchResult(TextRange result) { Result = result; }
        public TextRange Result { get; private set; }
    }
}
