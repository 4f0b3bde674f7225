// Stands in for ComponentOne C1.Win.C1TrueDBGrid.C1TrueDBGrid and C1TrueDBDropdown (not served): a grid on a
// Windows Forms DataGridView, bound to a DataTable/DataView, with C1's data and display columns, a filter bar
// (column FilterText filters the rows), column sort, value translation, unbound columns, row styles and the
// events Nova.UI (001) handles. Own code written from the callers.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid
{
    public class SelectedRowCollection : IEnumerable<int>
    {
        private readonly List<int> _rows = new List<int>();

        public int Count => _rows.Count;
        public int this[int index] => _rows[index];
        public int Add(int row)
        {
            if (!_rows.Contains(row)) _rows.Add(row);
            return _rows.IndexOf(row);
        }
        public void Remove(int row) => _rows.Remove(row);
        public void Clear() => _rows.Clear();
        public bool Contains(int row) => _rows.Contains(row);

        public IEnumerator<int> GetEnumerator() => _rows.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _rows.GetEnumerator();
    }

    public class SelectedColumnCollection : IEnumerable<C1DataColumn>
    {
        private readonly List<C1DataColumn> _cols = new List<C1DataColumn>();

        public int Count => _cols.Count;
        public C1DataColumn this[int index] => _cols[index];
        public int Add(C1DataColumn column)
        {
            if (!_cols.Contains(column)) _cols.Add(column);
            return _cols.IndexOf(column);
        }
        public void Clear() => _cols.Clear();

        public IEnumerator<C1DataColumn> GetEnumerator() => _cols.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _cols.GetEnumerator();
    }

    public class C1TrueDBGrid : UserControl, ISupportInitialize
    {
        private readonly DataGridView _view = new DataGridView();
        private readonly Label _caption = new Label { Dock = DockStyle.Top, TextAlign = ContentAlignment.MiddleCenter, Visible = false };
        private readonly Panel _filterBar = new Panel { Dock = DockStyle.Top, Height = 22, Visible = false };
        private DataView _dataView;
        private int _lastRow = -1, _lastCol = -1;
        private bool _rebuilding;

        public C1TrueDBGrid()
        {
            Columns = new C1DataColumnCollection(this);
            Splits = new SplitCollection(this);
            _view.Dock = DockStyle.Fill;
            _view.AutoGenerateColumns = false;
            _view.AllowUserToAddRows = false;
            _view.AllowUserToDeleteRows = false;
            _view.RowHeadersWidth = 20;
            Controls.Add(_view);
            Controls.Add(_filterBar);
            Controls.Add(_caption);

            _view.KeyDown += (s, e) => OnKeyDown(e);
            _view.MouseClick += (s, e) => OnMouseClick(Outer(e));
            _view.MouseDoubleClick += (s, e) => OnMouseDoubleClick(Outer(e));
            _view.CurrentCellChanged += (s, e) => RaiseRowColChange();
            _view.SelectionChanged += (s, e) => { if (!_rebuilding) SelChange?.Invoke(this, new CancelEventArgs()); };
            _view.CurrentCellDirtyStateChanged += (s, e) => { if (_view.IsCurrentCellDirty) Change?.Invoke(this, EventArgs.Empty); };
            _view.CellFormatting += OnCellFormatting;
            _view.CellParsing += OnCellParsing;
            _view.CellValueChanged += (s, e) =>
            {
                if (_rebuilding || e.ColumnIndex < 0) return;
                var display = DisplayColumnAt(e.ColumnIndex);
                if (display != null) AfterColUpdate?.Invoke(this, new ColEventArgs(Columns.IndexOf(display.DataColumn), display));
            };
            _view.ColumnHeaderMouseClick += (s, e) => OnHeaderClick(e.ColumnIndex);
            _view.ColumnWidthChanged += (s, e) => LayoutHeader();
        }

        public C1DataColumnCollection Columns { get; }
        public SplitCollection Splits { get; }
        public SelectedRowCollection SelectedRows { get; } = new SelectedRowCollection();
        public SelectedColumnCollection SelectedCols { get; } = new SelectedColumnCollection();
        public Style SelectedStyle { get; } = new Style { BackColor = SystemColors.Highlight, ForeColor = SystemColors.HighlightText };
        public bool FetchRowStyles { get; set; }
        public bool AllowSort { get; set; } = true;
        public bool AllowUpdate { get => !_view.ReadOnly; set => _view.ReadOnly = !value; }
        public bool FilterActive { get; set; }
        public string GroupByCaption { get; set; }
        public List<Image> Images { get; } = new List<Image>();
        public PreviewInfo PreviewInfo { get; } = new PreviewInfo();
        public PrintInfo PrintInfo { get; } = new PrintInfo();

        /// <summary>The designer's saved layout; the stand-in keeps it but builds its columns from the data.</summary>
        public string PropBag { get; set; }

        public string Caption
        {
            get => _caption.Text;
            set
            {
                _caption.Text = value;
                _caption.Visible = !string.IsNullOrEmpty(value);
            }
        }

        public object DataSource { get; private set; }
        public string DataMember { get; private set; } = "";

        public event EventHandler Change;
        public event EventHandler DataSourceChanged;
        public event EventHandler FilterChange;
        public event RowColChangeEventHandler RowColChange;
        public event CancelEventHandler SelChange;
        public event ColEventHandler ComboSelect;
        public event ColEventHandler AfterColUpdate;
        public event FetchRowStyleEventHandler FetchRowStyle;
        public event FetchCellStyleEventHandler FetchCellStyle;
        public event UnboundColumnFetchEventHandler UnboundColumnFetch;
        public event UnboundColumnFetchEventHandler UnboundColumnUpdated;

        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>Binds the grid; without holdFields (or without columns) the columns come from the data.</summary>
        public void SetDataBinding(object dataSource, string dataMember, bool holdFields)
        {
            DataSource = dataSource;
            DataMember = dataMember ?? "";
            switch (dataSource)
            {
                case DataView dv: _dataView = dv; break;
                case DataTable dt: _dataView = dt.DefaultView; break;
                case DataSet ds when ds.Tables.Count > 0: _dataView = (string.IsNullOrEmpty(DataMember) ? ds.Tables[0] : ds.Tables[DataMember]).DefaultView; break;
                default: _dataView = null; break;
            }
            if (_dataView != null && (!holdFields || Columns.Count == 0))
            {
                _rebuilding = true;
                try
                {
                    Columns.Clear();
                    foreach (DataColumn col in _dataView.Table.Columns)
                        Columns.Add(new C1DataColumn(col.ColumnName, col.ColumnName, col.DataType));
                }
                finally { _rebuilding = false; }
            }
            SelectedRows.Clear();
            RebuildView();
            DataSourceChanged?.Invoke(this, EventArgs.Empty);
        }

        public void SetDataBinding() => SetDataBinding(DataSource, DataMember, true);

        public void Rebind(bool holdFields) => SetDataBinding(DataSource, DataMember, holdFields);
        public void Rebind() => Rebind(false);

        public int RowCount => _dataView?.Count ?? _view.RowCount;

        public int Row
        {
            get => _view.CurrentCell?.RowIndex ?? (RowCount > 0 ? 0 : -1);
            set
            {
                if (value < 0 || value >= _view.RowCount || _view.ColumnCount == 0) return;
                int col = Math.Max(0, _view.CurrentCell?.ColumnIndex ?? FirstVisibleColumn());
                _view.CurrentCell = _view.Rows[value].Cells[col];
            }
        }

        public int Col
        {
            get
            {
                var display = _view.CurrentCell == null ? null : DisplayColumnAt(_view.CurrentCell.ColumnIndex);
                return display == null ? -1 : Columns.IndexOf(display.DataColumn);
            }
            set
            {
                if (value < 0 || value >= Columns.Count || _view.RowCount == 0) return;
                int viewCol = ViewColumnOf(Columns[value]);
                if (viewCol >= 0) _view.CurrentCell = _view.Rows[Math.Max(0, Row)].Cells[viewCol];
            }
        }

        /// <summary>The value at row in the column with this name (caption or data field).</summary>
        public object this[int row, string column]
        {
            get => GetValue(row, Columns[column]);
            set => SetValue(row, Columns[column], value);
        }

        public object this[int row, int column]
        {
            get => GetValue(row, Columns[column]);
            set => SetValue(row, Columns[column], value);
        }

        public PointAtEnum PointAt(int x, int y)
        {
            var p = _view.PointToClient(PointToScreen(new Point(x, y)));
            if (!_view.ClientRectangle.Contains(p))
                return _filterBar.Visible && _filterBar.Bounds.Contains(x, y) ? PointAtEnum.AtFilterBar
                     : _caption.Visible && _caption.Bounds.Contains(x, y) ? PointAtEnum.AtCaption : PointAtEnum.NotInGrid;
            var hit = _view.HitTest(p.X, p.Y);
            switch (hit.Type)
            {
                case DataGridViewHitTestType.Cell: return PointAtEnum.AtDataArea;
                case DataGridViewHitTestType.ColumnHeader: return PointAtEnum.AtColumnHeader;
                case DataGridViewHitTestType.RowHeader: return PointAtEnum.AtRowSelect;
                default: return PointAtEnum.AtNowhere;
            }
        }

        public void RefreshRow() => RefreshRow(Row);
        public void RefreshRow(int row)
        {
            if (row >= 0 && row < _view.RowCount) _view.InvalidateRow(row);
        }
        public void RefetchRow(int row) => RefreshRow(row);
        public void RefetchRow() => RefreshRow(Row);

        internal object GetValue(int row, C1DataColumn column)
        {
            if (column == null || row < 0) return null;
            object value = null;
            if (_dataView != null && row < _dataView.Count && _dataView.Table.Columns.Contains(column.DataField))
                value = _dataView[row][column.DataField];
            else
            {
                int col = ViewColumnOf(column);
                if (col >= 0 && row < _view.RowCount) value = _view.Rows[row].Cells[col].Value;
            }
            if (IsUnbound(column))
            {
                var e = new UnboundColumnFetchEventArgs(row, Columns.IndexOf(column), column, value);
                UnboundColumnFetch?.Invoke(this, e);
                value = e.Value;
            }
            return value ?? DBNull.Value;
        }

        internal void SetValue(int row, C1DataColumn column, object value)
        {
            if (column == null || row < 0) return;
            if (IsUnbound(column))
            {
                UnboundColumnUpdated?.Invoke(this, new UnboundColumnFetchEventArgs(row, Columns.IndexOf(column), column, value));
                RefreshRow(row);
            }
            else if (_dataView != null && row < _dataView.Count)
                _dataView[row][column.DataField] = value ?? DBNull.Value;
        }

        private bool IsUnbound(C1DataColumn column) =>
            _dataView == null ? string.IsNullOrEmpty(column.DataField) : !_dataView.Table.Columns.Contains(column.DataField);

        /// <summary>Filters the bound rows: each column's FilterText must start the column's value.</summary>
        internal void ApplyFilter()
        {
            if (_rebuilding || _dataView == null) return;
            var parts = new List<string>();
            foreach (var col in Columns)
            {
                if (string.IsNullOrEmpty(col.FilterText) || !_dataView.Table.Columns.Contains(col.DataField)) continue;
                string text = col.FilterText.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]");
                parts.Add("Convert([" + col.DataField.Replace("]", "\\]") + "], 'System.String') LIKE '" + text + "*'");
            }
            _dataView.RowFilter = string.Join(" AND ", parts);
            FilterActive = parts.Count > 0;
            SelectedRows.Clear();
            SyncFilterBar();
            FilterChange?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Sorts the bound rows by the columns that have a direction, in column order.</summary>
        internal void ApplySort()
        {
            if (_rebuilding || _dataView == null) return;
            var parts = Columns.Where(c => c.SortDirection != SortDirEnum.None && _dataView.Table.Columns.Contains(c.DataField))
                .Select(c => "[" + c.DataField + "]" + (c.SortDirection == SortDirEnum.Descending ? " DESC" : " ASC"));
            _dataView.Sort = string.Join(",", parts);
            foreach (DataGridViewColumn vc in _view.Columns)
            {
                var dc = DisplayColumnAt(vc.Index)?.DataColumn;
                if (dc == null) continue;
                vc.HeaderCell.SortGlyphDirection = dc.SortDirection == SortDirEnum.Ascending ? SortOrder.Ascending
                    : dc.SortDirection == SortDirEnum.Descending ? SortOrder.Descending : SortOrder.None;
            }
        }

        private void OnHeaderClick(int viewColumn)
        {
            if (!AllowSort) return;
            var dc = DisplayColumnAt(viewColumn)?.DataColumn;
            if (dc == null) return;
            var dir = dc.SortDirection == SortDirEnum.Ascending ? SortDirEnum.Descending : SortDirEnum.Ascending;
            _rebuilding = true;
            foreach (var c in Columns) c.SortDirection = SortDirEnum.None;
            _rebuilding = false;
            dc.SortDirection = dir;
        }

        private readonly List<C1DisplayColumn> _shown = new List<C1DisplayColumn>();

        private C1DisplayColumn DisplayColumnAt(int viewColumn) => viewColumn >= 0 && viewColumn < _shown.Count ? _shown[viewColumn] : null;

        private int ViewColumnOf(C1DataColumn column) => _shown.FindIndex(d => d.DataColumn == column);

        private int FirstVisibleColumn() => _view.Columns.Cast<DataGridViewColumn>().FirstOrDefault(c => c.Visible)?.Index ?? 0;

        /// <summary>Builds the view's columns from split 0's display columns and binds the rows.</summary>
        internal void RebuildView()
        {
            if (_rebuilding) return;
            _rebuilding = true;
            try
            {
                _view.DataSource = null;
                _view.Columns.Clear();
                _shown.Clear();
                foreach (var display in Splits[0].DisplayColumns)
                {
                    var dc = display.DataColumn;
                    var vc = new DataGridViewTextBoxColumn
                    {
                        HeaderText = dc.Caption,
                        Name = string.IsNullOrEmpty(dc.DataField) ? dc.Caption : dc.DataField,
                        DataPropertyName = _dataView != null && _dataView.Table.Columns.Contains(dc.DataField) ? dc.DataField : "",
                        Visible = display.Visible,
                        Width = display.Width,
                        SortMode = DataGridViewColumnSortMode.Programmatic,
                        ReadOnly = display.Locked
                    };
                    _view.Columns.Add(vc);
                    _shown.Add(display);
                }
                if (_dataView != null) _view.DataSource = _dataView;
            }
            finally { _rebuilding = false; }
            _lastRow = -1;
            _lastCol = -1;
            ApplySort();
            SyncFilterBar();
        }

        private void OnCellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            if (e.RowIndex < 0) return;
            var display = DisplayColumnAt(e.ColumnIndex);
            if (display == null) return;
            var dc = display.DataColumn;
            object value = IsUnbound(dc) ? GetValue(e.RowIndex, dc) : e.Value;
            if (dc.ValueItems.Translate || IsUnbound(dc))
            {
                e.Value = dc.ValueItems.Display(value);
                e.FormattingApplied = true;
            }
            if (FetchRowStyles)
            {
                var style = new Style();
                FetchRowStyle?.Invoke(this, new FetchRowStyleEventArgs(e.RowIndex, style));
                if (!style.BackColor.IsEmpty) e.CellStyle.BackColor = style.BackColor;
                if (!style.ForeColor.IsEmpty) e.CellStyle.ForeColor = style.ForeColor;
                if (style.Font != null) e.CellStyle.Font = style.Font;
            }
            if (FetchCellStyle != null)
            {
                var flags = CellStyleFlag.NormalCell;
                if (_view.CurrentCell != null && _view.CurrentCell.RowIndex == e.RowIndex) flags |= CellStyleFlag.CurrentCell;
                if (SelectedRows.Contains(e.RowIndex)) flags |= CellStyleFlag.SelectedRow;
                var style = new Style();
                FetchCellStyle(this, new FetchCellStyleEventArgs(flags, e.RowIndex, display, style));
                if (!style.BackColor.IsEmpty) e.CellStyle.BackColor = style.BackColor;
                if (!style.ForeColor.IsEmpty) e.CellStyle.ForeColor = style.ForeColor;
            }
        }

        private void OnCellParsing(object sender, DataGridViewCellParsingEventArgs e)
        {
            var dc = DisplayColumnAt(e.ColumnIndex)?.DataColumn;
            if (dc == null) return;
            object value = dc.ValueItems.ValueOf(Convert.ToString(e.Value));
            if (IsUnbound(dc))
            {
                SetValue(e.RowIndex, dc, value);
                e.Value = value;
                e.ParsingApplied = true;
            }
            else if (dc.ValueItems.Translate)
            {
                e.Value = value;
                e.ParsingApplied = true;
            }
        }

        private void RaiseRowColChange()
        {
            if (_rebuilding) return;
            int row = Row, col = Col;
            if (row == _lastRow && col == _lastCol) return;
            var e = new RowColChangeEventArgs(_lastRow, _lastCol);
            _lastRow = row;
            _lastCol = col;
            RowColChange?.Invoke(this, e);
        }

        private MouseEventArgs Outer(MouseEventArgs e) => new MouseEventArgs(e.Button, e.Clicks, e.X + _view.Left, e.Y + _view.Top, e.Delta);

        /// <summary>Shows the filter bar: one box per visible column; typing in it sets the column's FilterText.</summary>
        internal void ShowFilterBar(bool visible)
        {
            _filterBar.Visible = visible;
            SyncFilterBar();
        }

        internal void LayoutHeader()
        {
            int x = _view.RowHeadersVisible ? _view.RowHeadersWidth : 0;
            foreach (Control box in _filterBar.Controls)
            {
                var vc = _view.Columns[(int)box.Tag];
                box.Visible = vc.Visible;
                if (!vc.Visible) continue;
                box.SetBounds(x, 0, vc.Width, _filterBar.Height);
                x += vc.Width;
            }
            _filterBar.Height = _filterBar.Controls.Count > 0 ? _filterBar.Controls[0].PreferredSize.Height : 22;
        }

        private void SyncFilterBar()
        {
            if (!_filterBar.Visible) return;
            if (_filterBar.Controls.Count != _shown.Count)
            {
                _filterBar.Controls.Clear();
                for (int i = 0; i < _shown.Count; i++)
                {
                    var box = new TextBox { Tag = i, BorderStyle = BorderStyle.FixedSingle };
                    box.TextChanged += (s, e) =>
                    {
                        var dc = DisplayColumnAt((int)((TextBox)s).Tag)?.DataColumn;
                        if (dc != null && dc.FilterText != ((TextBox)s).Text) dc.FilterText = ((TextBox)s).Text;
                    };
                    _filterBar.Controls.Add(box);
                }
            }
            foreach (TextBox box in _filterBar.Controls)
            {
                var dc = DisplayColumnAt((int)box.Tag)?.DataColumn;
                if (dc != null && box.Text != dc.FilterText) box.Text = dc.FilterText;
            }
            LayoutHeader();
        }
    }

    /// <summary>A drop-down list of rows for a grid column (kept as a hidden list control of the form).</summary>
    public class C1TrueDBDropdown : UserControl, ISupportInitialize
    {
        private readonly ListBox _list = new ListBox { Dock = DockStyle.Fill, IntegralHeight = false };

        public C1TrueDBDropdown()
        {
            Controls.Add(_list);
        }

        public bool AllowColMove { get; set; }
        public bool AllowColSelect { get; set; }
        public RowSizingEnum AllowRowSizing { get; set; }
        public bool AlternatingRows { get; set; }
        public Style CaptionStyle { get; set; } = new Style();
        public int ColumnCaptionHeight { get; set; }
        public int ColumnFooterHeight { get; set; }
        public DropdownWidthEnum DropdownWidth { get; set; }
        public Style EvenRowStyle { get; set; } = new Style();
        public bool FetchRowStyles { get; set; }
        public Style FooterStyle { get; set; } = new Style();
        public Style HeadingStyle { get; set; } = new Style();
        public Style HighLightRowStyle { get; set; } = new Style();
        public List<Image> Images { get; } = new List<Image>();
        public Style OddRowStyle { get; set; } = new Style();
        public Style RecordSelectorStyle { get; set; } = new Style();
        public GridLines RowDivider { get; } = new GridLines();
        public Color RowSubDividerColor { get; set; }
        public bool ScrollTips { get; set; }
        public Style Style { get; set; } = new Style();
        public string PropBag { get; set; }

        public string DisplayMember
        {
            get => _list.DisplayMember;
            set => _list.DisplayMember = value;
        }

        public string ValueMember
        {
            get => _list.ValueMember;
            set => _list.ValueMember = value;
        }

        public object DataSource => _list.DataSource;

        public void SetDataBinding(object dataSource, string dataMember, bool holdFields)
        {
            _list.DataSource = dataSource;
        }

        public object SelectedValue => _list.SelectedValue;

        public void BeginInit() { }
        public void EndInit() { }
    }
}
