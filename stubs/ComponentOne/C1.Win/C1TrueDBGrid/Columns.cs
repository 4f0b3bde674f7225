// Stands in for ComponentOne C1.Win.C1TrueDBGrid (not served): data columns, display columns, splits,
// value items, styles and the event argument types that Nova.UI (001) uses. Own code written from the callers.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;

namespace C1.Win.C1TrueDBGrid
{
    public enum SortDirEnum { None = 0, Ascending = 1, Descending = 2 }

    public enum PointAtEnum { NotInGrid, AtCaption, AtSplitHeader, AtColumnHeader, AtColumnFooter, AtRowSelect, AtDataArea, AtGroupArea, AtFilterBar, AtNowhere }

    [Flags]
    public enum CellStyleFlag { NormalCell = 0, CurrentCell = 1, MarqueeRow = 2, UpdatedRow = 4, SelectedRow = 8, SelectedColumn = 16, AllCells = 31 }

    public enum RowSizingEnum { None, AllRows, IndividualRows }

    public enum DropdownWidthEnum { Default, Column, TrueDBGrid }

    public enum LineStyleEnum { None, Single, Double, Raised, Inset }

    /// <summary>Colours (and font) of cells, rows or headings.</summary>
    public class Style
    {
        public Color BackColor { get; set; } = Color.Empty;
        public Color ForeColor { get; set; } = Color.Empty;
        public Font Font { get; set; }
        public string Name { get; set; }
    }

    public class GridLines
    {
        public Color Color { get; set; } = Color.DarkGray;
        public LineStyleEnum Style { get; set; } = LineStyleEnum.Single;
    }

    public class PrintInfo
    {
        public PageSettings PageSettings { get; set; } = new PageSettings();
        public string PageHeader { get; set; }
        public string PageFooter { get; set; }
    }

    public class PreviewInfo
    {
        public Point Location { get; set; }
        public Size Size { get; set; }
        public double ZoomFactor { get; set; } = 100;
    }

    /// <summary>A stored value and the text shown for it when Translate is on.</summary>
    public class ValueItem
    {
        public ValueItem() { }
        public ValueItem(string value, object displayValue)
        {
            Value = value;
            DisplayValue = displayValue;
        }

        public object Value { get; set; }
        public object DisplayValue { get; set; }
    }

    public class ValueItemCollection : IEnumerable<ValueItem>
    {
        private readonly List<ValueItem> _items = new List<ValueItem>();

        public bool Translate { get; set; }
        public int Count => _items.Count;
        public ValueItem this[int index] => _items[index];

        public int Add(ValueItem item)
        {
            _items.Add(item);
            return _items.Count - 1;
        }

        public void Clear() => _items.Clear();

        /// <summary>The display text for a value: the matching item's, or the value's own text.</summary>
        internal string Display(object value)
        {
            string text = value == null || value is DBNull ? "" : Convert.ToString(value);
            if (!Translate) return text;
            foreach (var item in _items)
                if (string.Equals(Convert.ToString(item.Value), text, StringComparison.Ordinal))
                    return Convert.ToString(item.DisplayValue);
            return text;
        }

        /// <summary>The stored value for a display text (the reverse of Display).</summary>
        internal object ValueOf(string display)
        {
            if (!Translate) return display;
            foreach (var item in _items)
                if (string.Equals(Convert.ToString(item.DisplayValue), display, StringComparison.Ordinal))
                    return item.Value;
            return display;
        }

        public IEnumerator<ValueItem> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    /// <summary>A column of the grid's data: its field, caption, type, filter text and sort direction.</summary>
    public class C1DataColumn
    {
        private string _filterText = "";
        private SortDirEnum _sortDirection;

        public C1DataColumn() : this("", "", typeof(string)) { }
        public C1DataColumn(string caption, Type dataType) : this(caption, "", dataType) { }

        public C1DataColumn(string caption, string dataField, Type dataType)
        {
            Caption = caption;
            DataField = dataField ?? "";
            DataType = dataType ?? typeof(string);
        }

        internal C1TrueDBGrid Grid;

        public string Caption { get; set; }
        public string DataField { get; set; }
        public Type DataType { get; set; }
        public string NumberFormat { get; set; }
        public ValueItemCollection ValueItems { get; } = new ValueItemCollection();
        public object Tag { get; set; }

        /// <summary>Setting it filters the grid's rows (the values of this column start with the text).</summary>
        public string FilterText
        {
            get => _filterText;
            set
            {
                _filterText = value ?? "";
                Grid?.ApplyFilter();
            }
        }

        public SortDirEnum SortDirection
        {
            get => _sortDirection;
            set
            {
                _sortDirection = value;
                Grid?.ApplySort();
            }
        }

        public object CellValue(int row) => Grid == null ? null : Grid.GetValue(row, this);

        public string CellText(int row) => ValueItems.Display(CellValue(row));

        /// <summary>The value in the current row.</summary>
        public object Value
        {
            get => Grid == null || Grid.Row < 0 ? null : CellValue(Grid.Row);
            set { if (Grid != null && Grid.Row >= 0) Grid.SetValue(Grid.Row, this, value); }
        }

        /// <summary>The text in the current row.</summary>
        public string Text
        {
            get => Grid == null || Grid.Row < 0 ? "" : CellText(Grid.Row);
            set => Value = ValueItems.ValueOf(value);
        }
    }

    public class C1DataColumnCollection : IEnumerable<C1DataColumn>
    {
        private readonly List<C1DataColumn> _items = new List<C1DataColumn>();
        private readonly C1TrueDBGrid _grid;

        internal C1DataColumnCollection(C1TrueDBGrid grid) { _grid = grid; }

        public int Count => _items.Count;
        public C1DataColumn this[int index] => _items[index];

        /// <summary>The column with this DataField, or else this caption.</summary>
        public C1DataColumn this[string name] =>
            _items.Find(c => string.Equals(c.DataField, name, StringComparison.OrdinalIgnoreCase))
            ?? _items.Find(c => string.Equals(c.Caption, name, StringComparison.OrdinalIgnoreCase));

        public int IndexOf(C1DataColumn column) => _items.IndexOf(column);

        public int Add(C1DataColumn column)
        {
            Insert(_items.Count, column);
            return _items.Count - 1;
        }

        /// <summary>Adds the column at index (-1 appends) and a display column for it at the end of each split.</summary>
        public void Insert(int index, C1DataColumn column)
        {
            if (index < 0 || index > _items.Count) index = _items.Count;
            column.Grid = _grid;
            _items.Insert(index, column);
            foreach (var split in _grid.Splits) split.DisplayColumns.AddInternal(new C1DisplayColumn(column));
            _grid.RebuildView();
        }

        public void RemoveAt(int index)
        {
            var column = _items[index];
            _items.RemoveAt(index);
            foreach (var split in _grid.Splits) split.DisplayColumns.RemoveColumn(column);
            _grid.RebuildView();
        }

        public void Clear()
        {
            _items.Clear();
            foreach (var split in _grid.Splits) split.DisplayColumns.ClearInternal();
            _grid.RebuildView();
        }

        public IEnumerator<C1DataColumn> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    /// <summary>How a data column shows in a split.</summary>
    public class C1DisplayColumn
    {
        internal C1DisplayColumn(C1DataColumn dataColumn) { DataColumn = dataColumn; }

        public C1DataColumn DataColumn { get; }
        public string Name => DataColumn.Caption;
        public bool Visible { get; set; } = true;
        public int Width { get; set; } = 100;
        public Style Style { get; } = new Style();
        public Style HeadingStyle { get; } = new Style();
        public bool Locked { get; set; }
    }

    public class C1DisplayColumnCollection : IEnumerable<C1DisplayColumn>
    {
        private readonly List<C1DisplayColumn> _items = new List<C1DisplayColumn>();
        private readonly Split _split;

        internal C1DisplayColumnCollection(Split split) { _split = split; }

        public int Count => _items.Count;
        public C1DisplayColumn this[int index] => _items[index];
        public C1DisplayColumn this[C1DataColumn column] => _items.Find(d => d.DataColumn == column);
        public C1DisplayColumn this[string name] => _items.Find(d => string.Equals(d.Name, name, StringComparison.OrdinalIgnoreCase) || string.Equals(d.DataColumn.DataField, name, StringComparison.OrdinalIgnoreCase));

        public int IndexOf(C1DisplayColumn column) => _items.IndexOf(column);

        public void RemoveAt(int index)
        {
            _items.RemoveAt(index);
            _split.Grid.RebuildView();
        }

        public void Insert(int index, C1DisplayColumn column)
        {
            _items.Insert(Math.Max(0, Math.Min(index, _items.Count)), column);
            _split.Grid.RebuildView();
        }

        internal void AddInternal(C1DisplayColumn column) => _items.Add(column);
        internal void RemoveColumn(C1DataColumn column) => _items.RemoveAll(d => d.DataColumn == column);
        internal void ClearInternal() => _items.Clear();

        public IEnumerator<C1DisplayColumn> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    /// <summary>A view of the grid's columns. The stand-in shows split 0.</summary>
    public class Split
    {
        // The filter bar's visibility and the two routines that apply it. Nova.UI's SetFilterVisibility
        // reaches them by these names through reflection (field c, method g(Boolean), method ay()).
        private bool c;

        internal Split(C1TrueDBGrid grid)
        {
            Grid = grid;
            DisplayColumns = new C1DisplayColumnCollection(this);
        }

        internal C1TrueDBGrid Grid { get; }
        public C1DisplayColumnCollection DisplayColumns { get; }
        public string Caption { get; set; }

        internal bool FilterBarVisible => c;

        /// <summary>Shows or hides the filter bar as field c says; with refresh the grid repaints.</summary>
        private void g(bool refresh)
        {
            Grid.ShowFilterBar(c);
            if (refresh) Grid.Invalidate(true);
        }

        /// <summary>Sets the height of the header area (caption, filter bar) from what is shown.</summary>
        private void ay()
        {
            Grid.LayoutHeader();
        }
    }

    public class SplitCollection : IEnumerable<Split>
    {
        private readonly List<Split> _items = new List<Split>();

        internal SplitCollection(C1TrueDBGrid grid) { _items.Add(new Split(grid)); }

        public int Count => _items.Count;
        public Split this[int index] => _items[index];

        public IEnumerator<Split> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    public class RowColChangeEventArgs : EventArgs
    {
        public RowColChangeEventArgs(int lastRow, int lastCol)
        {
            LastRow = lastRow;
            LastCol = lastCol;
        }

        public int LastRow { get; }
        public int LastCol { get; }
    }

    public class ColEventArgs : EventArgs
    {
        public ColEventArgs(int colIndex, C1DisplayColumn column)
        {
            ColIndex = colIndex;
            Column = column;
        }

        public int ColIndex { get; }
        public C1DisplayColumn Column { get; }
    }

    public class CancelEventArgs : System.ComponentModel.CancelEventArgs
    {
    }

    public class FetchRowStyleEventArgs : EventArgs
    {
        public FetchRowStyleEventArgs(int row, Style cellStyle)
        {
            Row = row;
            CellStyle = cellStyle;
        }

        public int Row { get; }
        public Style CellStyle { get; }
    }

    public class FetchCellStyleEventArgs : EventArgs
    {
        public FetchCellStyleEventArgs(CellStyleFlag condition, int row, C1DisplayColumn column, Style cellStyle)
        {
            Condition = condition;
            Row = row;
            Column = column;
            CellStyle = cellStyle;
        }

        public CellStyleFlag Condition { get; }
        public int Row { get; }
        public C1DisplayColumn Column { get; }
        public Style CellStyle { get; }
    }

    public class UnboundColumnFetchEventArgs : EventArgs
    {
        public UnboundColumnFetchEventArgs(int row, int col, C1DataColumn column, object value)
        {
            Row = row;
            Col = col;
            Column = column;
            Value = value;
        }

        public int Row { get; }
        public int Col { get; }
        public C1DataColumn Column { get; }
        public object Value { get; set; }
    }

    public delegate void RowColChangeEventHandler(object sender, RowColChangeEventArgs e);
    public delegate void ColEventHandler(object sender, ColEventArgs e);
    public delegate void CancelEventHandler(object sender, CancelEventArgs e);
    public delegate void FetchRowStyleEventHandler(object sender, FetchRowStyleEventArgs e);
    public delegate void FetchCellStyleEventHandler(object sender, FetchCellStyleEventArgs e);
    public delegate void UnboundColumnFetchEventHandler(object sender, UnboundColumnFetchEventArgs e);
}
