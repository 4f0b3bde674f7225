// Stands in for Telerik UI for WinForms (RadGridView and its templates, rows, cells, columns, cell elements
// and event arguments). Own code written from the callers in this tree: the grid keeps its own row model
// (bound to a DataSource or filled by code), filters and sorts it by its descriptors and shows the result
// in a hosted Windows Forms DataGridView, raising CellFormatting, CurrentRowChanged, SortChanged and the rest.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using Telerik.WinControls.Data;
using Telerik.WinControls.Primitives;

namespace Telerik.WinControls.UI
{
    #region enums and small types

    public enum GridViewClipboardCopyMode { Disable, EnableWithoutHeaderText, EnableAlwaysIncludeHeaderText }
    public enum GridViewAutoSizeColumnsMode { None, Fill }
    public enum SystemRowPosition { Top, Bottom }
    public enum GridViewBottomPinnedRowsMode { Float, Fixed }
    public enum ScrollState { AutoHide, AlwaysShow, AlwaysHide }
    public enum PinnedRowPosition { Top, Bottom }
    public enum PinnedColumnPosition { None, Left, Right }
    public enum BestFitColumnMode { None, DisplayedDataCells, HeaderCells, FilterCells, SummaryRowCells, SystemCells, DisplayedCells, AllCells }
    public enum GridAggregateFunction { None, Count, Sum, Avg, Max, Min, First, Last, Var, VarP, StDev, StDevP }
    public enum GridViewSelectionMode { FullRowSelect, CellSelect }
    public enum RadGridViewEnterKeyMode { None, EnterMovesToNextCell, EnterMovesToNextRow, EnterMovesToLastAddedRow }
    public enum EditMode { OnValueChange, OnValidate }
    public enum GridUINotifyAction { Reset, DataChanged, StateChanged, RowHeightChanged, ColumnWidthChanged, ViewChanged }
    public enum RadSortOrder { None, Ascending, Descending }

    public interface IHierarchicalRow
    {
        IList<GridViewRowInfo> ChildRows { get; }
    }
    public interface IContextMenuProvider { }

    /// <summary>The selected rows of a grid, in grid order.</summary>
    public class GridViewSelectedRowsCollection : ReadOnlyCollection<GridViewRowInfo>
    {
        public GridViewSelectedRowsCollection(IList<GridViewRowInfo> rows) : base(rows) { }
    }

    public class TableViewDefinition { }
    public class ColumnGroupsViewDefinition : TableViewDefinition { }

    public class GridViewSummaryItem
    {
        public GridViewSummaryItem() { }
        public GridViewSummaryItem(string name, string formatString, GridAggregateFunction aggregate)
        {
            Name = name;
            FormatString = formatString;
            Aggregate = aggregate;
        }
        public string Name { get; set; }
        public string FormatString { get; set; } = "{0}";
        public GridAggregateFunction Aggregate { get; set; }
        public string AggregateExpression { get; set; }

        /// <summary>The value of the summary over the given rows.</summary>
        public virtual object Evaluate(IHierarchicalRow row) { return null; }

        internal object Compute(IEnumerable<GridViewRowInfo> rows)
        {
            var values = rows.Select(r => r.Cells[Name]?.Value).Where(v => v != null && v != DBNull.Value).ToList();
            var numbers = values.Select(v => { double d; return double.TryParse(Convert.ToString(v, CultureInfo.InvariantCulture), NumberStyles.Any, CultureInfo.InvariantCulture, out d) ? (double?)d : null; }).Where(d => d.HasValue).Select(d => d.Value).ToList();
            switch (Aggregate)
            {
                case GridAggregateFunction.Count: return values.Count;
                case GridAggregateFunction.Sum: return numbers.Sum();
                case GridAggregateFunction.Avg: return numbers.Count == 0 ? (object)null : numbers.Average();
                case GridAggregateFunction.Max: return numbers.Count == 0 ? (object)null : numbers.Max();
                case GridAggregateFunction.Min: return numbers.Count == 0 ? (object)null : numbers.Min();
                case GridAggregateFunction.First: return values.FirstOrDefault();
                case GridAggregateFunction.Last: return values.LastOrDefault();
            }
            return null;
        }
    }

    public class GridViewSummaryRowItem : Collection<GridViewSummaryItem>
    {
        public GridViewSummaryRowItem() { }
        public GridViewSummaryRowItem(GridViewSummaryItem[] items) { foreach (var i in items) Add(i); }
        public void AddRange(params GridViewSummaryItem[] items) { foreach (var i in items) Add(i); }
    }

    public class GridViewSummaryRowItemCollection : Collection<GridViewSummaryRowItem>
    {
        internal event EventHandler Changed;
        protected override void InsertItem(int index, GridViewSummaryRowItem item) { base.InsertItem(index, item); Changed?.Invoke(this, EventArgs.Empty); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Changed?.Invoke(this, EventArgs.Empty); }
        protected override void ClearItems() { base.ClearItems(); Changed?.Invoke(this, EventArgs.Empty); }
    }

    #endregion

    #region columns

    public class GridViewColumn : RadObject
    {
        private string _name = "";
        private string _headerText;
        private int _width = 100;
        private bool _isVisible = true;
        private bool _readOnly;
        private bool _allowGroup = true;

        public GridViewColumn() { }
        public GridViewColumn(string name) { _name = name ?? ""; }

        public virtual string Name { get { return _name; } set { _name = value ?? ""; Changed(); } }
        public string UniqueName { get { return Name; } }
        public virtual string HeaderText { get { return _headerText ?? Name; } set { _headerText = value; Changed(); } }
        public virtual string FieldName { get { return Name; } set { } }
        public int Width { get { return _width; } set { _width = value; OwnerTemplate?.Owner?.OnColumnWidthChanged(this); } }
        public int MinWidth { get; set; } = 20;
        public int MaxWidth { get; set; }
        public bool IsVisible { get { return _isVisible; } set { _isVisible = value; Changed(); } }
        public bool IsPinned { get; set; }
        public PinnedColumnPosition PinPosition { get; set; }
        public virtual bool ReadOnly { get { return _readOnly; } set { _readOnly = value; Changed(); } }
        public bool AllowSort { get; set; } = true;
        public bool AllowFiltering { get; set; } = true;
        public virtual bool AllowGroup { get { return _allowGroup; } set { _allowGroup = value; } }
        public bool AllowResize { get; set; } = true;
        public bool AllowReorder { get; set; } = true;
        public bool AllowHide { get; set; } = true;
        public bool AllowNaturalSort { get; set; } = true;
        public ContentAlignment HeaderTextAlignment { get; set; } = ContentAlignment.MiddleCenter;
        public ContentAlignment TextAlignment { get; set; } = ContentAlignment.MiddleLeft;
        public bool WrapText { get; set; }
        public Image HeaderImage { get; set; }
        public object Tag { get; set; }
        public bool EnableExpressionEditor { get; set; }
        public string Expression { get; set; }
        public BestFitColumnMode AutoSizeMode { get; set; }
        public bool StretchVertically { get; set; }
        public bool IsCurrent { get { return OwnerTemplate?.Owner?.CurrentColumn == this; } }
        public bool IsAutoGenerated { get; internal set; }
        public bool VisibleInColumnChooser { get; set; } = true;
        public int Index { get { return OwnerTemplate == null ? -1 : OwnerTemplate.Columns.IndexOf(this as GridViewDataColumn); } }
        public GridViewTemplate OwnerTemplate { get; internal set; }
        public RadSortOrder SortOrder
        {
            get
            {
                var s = OwnerTemplate?.SortDescriptors.FirstOrDefault(d => d.PropertyName == Name);
                return s == null ? RadSortOrder.None : s.Direction == ListSortDirection.Ascending ? RadSortOrder.Ascending : RadSortOrder.Descending;
            }
        }

        public void BestFit() { OwnerTemplate?.Owner?.BestFitColumn(this); }

        /// <summary>The cell element type used for this column in the given row.</summary>
        public virtual Type GetCellType(GridViewRowInfo row)
        {
            if (row is GridViewTableHeaderRowInfo) return typeof(GridHeaderCellElement);
            if (row is GridViewFilteringRowInfo) return typeof(GridFilterCellElement);
            return typeof(GridDataCellElement);
        }

        public void SetDefaultValueOverride(RadProperty property, object value) { SetValue(property, value); }

        public virtual string GetDefaultGroupByExpression() { return Name; }

        protected void Changed() { OwnerTemplate?.Owner?.OnColumnsChanged(); }

        public override string ToString() { return Name; }
    }

    public class GridViewDataColumn : GridViewColumn
    {
        public static readonly RadProperty DataTypeProperty = RadProperty.Register("DataType", typeof(Type), typeof(GridViewDataColumn), null);

        private string _fieldName;

        public GridViewDataColumn() { }
        public GridViewDataColumn(string fieldName) : base(fieldName) { _fieldName = fieldName; }
        public GridViewDataColumn(string uniqueName, string fieldName) : base(uniqueName) { _fieldName = fieldName; }

        public override string FieldName { get { return _fieldName ?? Name; } set { _fieldName = value; Changed(); } }

        public override string Name
        {
            get { string n = base.Name; return string.IsNullOrEmpty(n) ? (_fieldName ?? "") : n; }
            set { base.Name = value; }
        }

        public virtual Type DataType
        {
            get { return (Type)GetValue(DataTypeProperty) ?? typeof(string); }
            set { SetValue(DataTypeProperty, value); }
        }

        public string FormatString { get; set; } = "";
        public IFormatProvider FormatInfo { get; set; } = CultureInfo.CurrentCulture;
        public object NullValue { get; set; }
        public TypeConverter DataTypeConverter { get; set; }
        public EditorType EditorType { get; set; }
        public bool AllowFilteringCustom { get; set; }
        public FilterDescriptor FilterDescriptor { get; set; }
        public bool IsFieldNamePath { get { return FieldName.Contains("."); } }

        /// <summary>Text shown for a value: through FormatString ("{0:N2}" or "N2") or ToString.</summary>
        internal virtual string FormatValue(object value)
        {
            if (value == null || value == DBNull.Value) return NullValue == null ? "" : Convert.ToString(NullValue);
            if (!string.IsNullOrEmpty(FormatString))
            {
                try
                {
                    return FormatString.Contains("{") ? string.Format(FormatInfo, FormatString, value)
                        : value is IFormattable f ? f.ToString(FormatString, FormatInfo) : value.ToString();
                }
                catch (FormatException) { }
            }
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }
    }

    public enum EditorType { Default }

    public class GridViewTextBoxColumn : GridViewDataColumn
    {
        public GridViewTextBoxColumn() { }
        public GridViewTextBoxColumn(string fieldName) : base(fieldName) { }
        public GridViewTextBoxColumn(string uniqueName, string fieldName) : base(uniqueName, fieldName) { }
        public int MaxLength { get; set; }
        public bool AcceptsReturn { get; set; }
        public bool AcceptsTab { get; set; }
        public CharacterCasing CharacterCasing { get; set; }
    }

    public class GridViewDecimalColumn : GridViewDataColumn
    {
        private int _decimalPlaces = 2;
        private bool _decimalPlacesSet;

        public GridViewDecimalColumn() { DataType = typeof(decimal); }
        public GridViewDecimalColumn(string fieldName) : base(fieldName) { DataType = typeof(decimal); }
        public GridViewDecimalColumn(string uniqueName, string fieldName) : base(uniqueName, fieldName) { DataType = typeof(decimal); }
        public GridViewDecimalColumn(Type dataType, string uniqueName, string fieldName) : base(uniqueName, fieldName) { DataType = dataType; }

        public int DecimalPlaces { get { return _decimalPlaces; } set { _decimalPlaces = value; _decimalPlacesSet = true; } }
        public bool ShowUpDownButtons { get; set; } = true;
        public decimal Minimum { get; set; } = decimal.MinValue;
        public decimal Maximum { get; set; } = decimal.MaxValue;
        public decimal Step { get; set; } = 1;
        public bool ThousandsSeparator { get; set; }

        internal override string FormatValue(object value)
        {
            if (string.IsNullOrEmpty(FormatString) && _decimalPlacesSet && value is IFormattable f && !(value is string))
                return f.ToString("F" + _decimalPlaces, FormatInfo);
            return base.FormatValue(value);
        }
    }

    public class GridViewCheckBoxColumn : GridViewDataColumn
    {
        public GridViewCheckBoxColumn() { DataType = typeof(bool); }
        public GridViewCheckBoxColumn(string fieldName) : base(fieldName) { DataType = typeof(bool); }
        public GridViewCheckBoxColumn(string uniqueName, string fieldName) : base(uniqueName, fieldName) { DataType = typeof(bool); }
        public bool EnableHeaderCheckBox { get; set; }
        public bool ThreeState { get; set; }
        public EditMode EditMode { get; set; }
    }

    public class GridViewImageColumn : GridViewDataColumn
    {
        public GridViewImageColumn() { DataType = typeof(Image); }
        public GridViewImageColumn(string fieldName) : base(fieldName) { DataType = typeof(Image); }
        public GridViewImageColumn(string uniqueName, string fieldName) : base(uniqueName, fieldName) { DataType = typeof(Image); }
        public ImageLayout ImageLayout { get; set; }
        public ContentAlignment ImageAlignment { get; set; } = ContentAlignment.MiddleCenter;
    }

    public class GridViewDateTimeColumn : GridViewDataColumn
    {
        public GridViewDateTimeColumn() { DataType = typeof(DateTime); }
        public GridViewDateTimeColumn(string fieldName) : base(fieldName) { DataType = typeof(DateTime); }
        public string CustomFormat { get; set; }
        public DateTimePickerFormat Format { get; set; }
    }

    public class GridViewComboBoxColumn : GridViewDataColumn
    {
        public GridViewComboBoxColumn() { }
        public GridViewComboBoxColumn(string fieldName) : base(fieldName) { }
        public GridViewComboBoxColumn(string uniqueName, string fieldName) : base(uniqueName, fieldName) { }
        public object DataSource { get; set; }
        public string DisplayMember { get; set; }
        public string ValueMember { get; set; }
        public RadDropDownStyle DropDownStyle { get; set; } = RadDropDownStyle.DropDownList;
        public AutoCompleteMode AutoCompleteMode { get; set; }
        public bool SyncSelectionWithText { get; set; }
        public bool DisplayMemberSort { get; set; }

        /// <summary>Shows the display text of the list entry whose value is the cell value.</summary>
        internal override string FormatValue(object value)
        {
            if (DataSource != null && value != null && value != DBNull.Value)
            {
                IList list = BindingHelper.GetList(DataSource, null) as IList;
                if (list != null)
                {
                    var props = BindingHelper.GetProperties(DataSource, null);
                    PropertyDescriptor vp = string.IsNullOrEmpty(ValueMember) ? null : props.Find(ValueMember, true);
                    PropertyDescriptor dp = string.IsNullOrEmpty(DisplayMember) ? null : props.Find(DisplayMember, true);
                    foreach (object item in list)
                    {
                        object v = vp != null ? vp.GetValue(item) : item;
                        if (Equals(v, value) || Convert.ToString(v) == Convert.ToString(value))
                            return Convert.ToString(dp != null ? dp.GetValue(item) : item);
                    }
                }
            }
            return base.FormatValue(value);
        }
    }

    public class GridViewMultiComboBoxColumn : GridViewComboBoxColumn
    {
        public GridViewMultiComboBoxColumn() { }
        public GridViewMultiComboBoxColumn(string fieldName) : base(fieldName) { }
        public GridViewMultiComboBoxColumn(string uniqueName, string fieldName) : base(uniqueName, fieldName) { }

        public bool AutoSizeDropDownToBestFit { get; set; }
    }

    public class GridViewCommandColumn : GridViewDataColumn
    {
        public GridViewCommandColumn() { }
        public GridViewCommandColumn(string name) : base(name) { }
        public string DefaultText { get; set; }
        public bool UseDefaultText { get; set; }
    }

    public class GridViewColumnCollection : ObservableCollection<GridViewDataColumn>
    {
        private readonly GridViewTemplate _owner;

        public GridViewColumnCollection(GridViewTemplate owner) { _owner = owner; }

        public GridViewDataColumn this[string name]
        {
            get { return this.FirstOrDefault(c => string.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase)); }
        }

        public void AddRange(params GridViewDataColumn[] columns) { foreach (var c in columns) Add(c); }
        public void AddRange(IEnumerable<GridViewDataColumn> columns) { foreach (var c in columns.ToList()) Add(c); }

        public GridViewDataColumn Add(string name) { var c = new GridViewTextBoxColumn(name); Add(c); return c; }
        public GridViewDataColumn Add(string name, string headerText, string fieldName)
        {
            var c = new GridViewTextBoxColumn(name, fieldName) { HeaderText = headerText };
            Add(c);
            return c;
        }

        public bool Contains(string name) { return this[name] != null; }
        public int IndexOf(string name) { var c = this[name]; return c == null ? -1 : IndexOf(c); }
        public void Remove(string name) { var c = this[name]; if (c != null) Remove(c); }

        public GridViewDataColumn[] GetColumnByFieldName(string fieldName)
        {
            return this.Where(c => string.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase)).ToArray();
        }

        protected override void InsertItem(int index, GridViewDataColumn item)
        {
            item.OwnerTemplate = _owner;
            base.InsertItem(index, item);
        }

        protected override void OnCollectionChanged(NotifyCollectionChangedEventArgs e)
        {
            base.OnCollectionChanged(e);
            _owner.Owner?.OnColumnsChanged();
        }
    }

    #endregion

    #region rows and cells

    public class GridViewCellInfo
    {
        internal GridViewCellInfo(GridViewRowInfo row, GridViewColumn column) { RowInfo = row; ColumnInfo = column; }

        public GridViewRowInfo RowInfo { get; private set; }
        public GridViewColumn ColumnInfo { get; private set; }
        public object Value { get { return RowInfo.GetValue(ColumnInfo); } set { RowInfo.SetValue(ColumnInfo, value); } }
        public object Tag { get; set; }
        public string ErrorText { get; set; }
        public bool ReadOnly { get; set; }
        public bool IsSelected { get; set; }
        public bool IsCurrent { get { return RowInfo.IsCurrent && ColumnInfo.IsCurrent; } }
        public GridViewCellStyle Style { get; } = new GridViewCellStyle();
        public void EnsureVisible() { RowInfo.EnsureVisible(); }
    }

    public class GridViewCellStyle
    {
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
        public bool CustomizeFill { get; set; }
        public bool DrawFill { get; set; }
        public bool CustomizeBorder { get; set; }
        public BorderBoxStyle BorderBoxStyle { get; set; }
        public Color BorderColor { get; set; }
        public Color BorderLeftColor { get; set; }
        public Color BorderTopColor { get; set; }
        public Color BorderRightColor { get; set; }
        public Color BorderBottomColor { get; set; }
        public float BorderWidth { get; set; } = 1f;
    }

    public class GridViewCellInfoCollection : IEnumerable<GridViewCellInfo>
    {
        private readonly GridViewRowInfo _row;
        internal GridViewCellInfoCollection(GridViewRowInfo row) { _row = row; }

        private IList<GridViewDataColumn> Columns
        {
            get { return (IList<GridViewDataColumn>)_row.ViewTemplate?.Columns ?? new GridViewDataColumn[0]; }
        }

        public int Count { get { return Columns.Count; } }

        public GridViewCellInfo this[int index] { get { return _row.CellFor(Columns[index]); } }

        public GridViewCellInfo this[string name]
        {
            get
            {
                var cols = Columns;
                var c = cols.FirstOrDefault(x => string.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                    ?? cols.FirstOrDefault(x => string.Equals(x.FieldName, name, StringComparison.OrdinalIgnoreCase));
                return c == null ? null : _row.CellFor(c);
            }
        }

        public GridViewCellInfo this[GridViewColumn column] { get { return _row.CellFor(column); } }

        public IEnumerator<GridViewCellInfo> GetEnumerator() { return Columns.Select(c => _row.CellFor(c)).GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class GridViewInfo
    {
        internal GridViewInfo(GridViewTemplate template) { ViewTemplate = template; }
        public GridViewTemplate ViewTemplate { get; private set; }
        public IList<GridViewRowInfo> Rows { get { return ViewTemplate.Rows; } }
        public IList<GridViewRowInfo> ChildRows { get { return ViewTemplate.ChildRows; } }
        public GridViewRowInfo CurrentRow { get { return ViewTemplate.Owner?.CurrentRow; } }
        public GridViewTableHeaderRowInfo TableHeaderRow { get; } = new GridViewTableHeaderRowInfo(null);
        public GridViewFilteringRowInfo TableFilteringRow { get; } = new GridViewFilteringRowInfo(null);

        /// <summary>The summary rows of the template, one per SummaryRowsBottom/Top item.</summary>
        public IList<GridViewSummaryRowInfo> SummaryRows
        {
            get
            {
                ViewTemplate.SyncSummaryRows();
                return ViewTemplate.SummaryRowInfos;
            }
        }
    }

    public class GridViewRowInfo : IHierarchicalRow
    {
        private readonly Dictionary<GridViewColumn, object> _values = new Dictionary<GridViewColumn, object>();
        private readonly Dictionary<GridViewColumn, GridViewCellInfo> _cells = new Dictionary<GridViewColumn, GridViewCellInfo>();
        private readonly GridViewCellInfoCollection _cellCollection;
        private object _dataBoundItem;
        private bool _isVisible = true;

        public GridViewRowInfo(GridViewInfo viewInfo)
        {
            ViewInfo = viewInfo;
            _cellCollection = new GridViewCellInfoCollection(this);
        }

        public GridViewInfo ViewInfo { get; internal set; }
        public GridViewTemplate ViewTemplate { get { return ViewInfo?.ViewTemplate; } }
        public GridViewCellInfoCollection Cells { get { return _cellCollection; } }
        public object DataBoundItem { get { return _dataBoundItem; } internal set { _dataBoundItem = value; } }
        public object Tag { get; set; }
        public int Height { get; set; } = 24;
        public int MinHeight { get; set; }
        public int MaxHeight { get; set; }
        public bool AllowResize { get; set; } = true;
        public bool IsPinned { get; set; }
        public PinnedRowPosition PinPosition { get; set; }
        public int HierarchyLevel { get { return 0; } }
        public GridViewRowInfo Parent { get { return null; } }
        /// <summary>The rows below this one; the rows of this grid form one flat level, so there are none.</summary>
        public IList<GridViewRowInfo> ChildRows { get { return new GridViewRowInfo[0]; } }
        public string ErrorText { get; set; }

        public int Index { get { return ViewTemplate == null ? -1 : ViewTemplate.Rows.IndexOf(this); } }

        public bool IsVisible
        {
            get { return _isVisible && (ViewTemplate == null || ViewTemplate.ChildRows.Contains(this)); }
            set { _isVisible = value; ViewTemplate?.Owner?.RefreshView(); }
        }

        internal bool OwnVisible { get { return _isVisible; } }

        public bool IsSelected
        {
            get { return ViewTemplate?.Owner != null && ViewTemplate.Owner.IsRowSelected(this); }
            set { ViewTemplate?.Owner?.SetRowSelected(this, value); }
        }

        public bool IsCurrent
        {
            get { return ViewTemplate?.Owner != null && ViewTemplate.Owner.CurrentRow == this; }
            set { if (value && ViewTemplate?.Owner != null) ViewTemplate.Owner.CurrentRow = this; }
        }

        public bool IsExpanded { get; set; }
        public bool IsEditable { get { return true; } }

        internal GridViewCellInfo CellFor(GridViewColumn column)
        {
            GridViewCellInfo c;
            if (!_cells.TryGetValue(column, out c)) _cells[column] = c = new GridViewCellInfo(this, column);
            return c;
        }

        internal object GetValue(GridViewColumn column)
        {
            if (_dataBoundItem != null && column is GridViewDataColumn dc)
            {
                PropertyDescriptor pd = ViewTemplate?.FindProperty(dc.FieldName);
                if (pd != null)
                {
                    try { return pd.GetValue(_dataBoundItem); } catch (Exception) { return null; }
                }
                if (dc.IsFieldNamePath)
                {
                    // A dotted FieldName ("Getriebe.Serie") reads the sub-property of a property.
                    object o = _dataBoundItem;
                    foreach (var part in dc.FieldName.Split('.')) o = o == null ? null : TypeDescriptor.GetProperties(o).Find(part, true)?.GetValue(o);
                    return o;
                }
            }
            object v;
            return _values.TryGetValue(column, out v) ? v : null;
        }

        internal void SetValue(GridViewColumn column, object value)
        {
            if (_dataBoundItem != null && column is GridViewDataColumn dc)
            {
                PropertyDescriptor pd = ViewTemplate?.FindProperty(dc.FieldName);
                if (pd != null && !pd.IsReadOnly)
                {
                    pd.SetValue(_dataBoundItem, ConvertTo(value, pd.PropertyType));
                    ViewTemplate?.Owner?.OnRowValueChanged(this, column);
                    return;
                }
            }
            _values[column] = value;
            ViewTemplate?.Owner?.OnRowValueChanged(this, column);
        }

        internal static object ConvertTo(object value, Type type)
        {
            if (value == null || value == DBNull.Value)
                return type == typeof(object) || !type.IsValueType || Nullable.GetUnderlyingType(type) != null ? (type == typeof(object) ? value : null) : Activator.CreateInstance(type);
            Type target = Nullable.GetUnderlyingType(type) ?? type;
            if (target.IsInstanceOfType(value)) return value;
            try
            {
                if (target.IsEnum) return Enum.Parse(target, Convert.ToString(value));
                return Convert.ChangeType(value, target, CultureInfo.CurrentCulture);
            }
            catch (Exception) { return value; }
        }

        /// <summary>Value of a field by column name, field name or bound property.</summary>
        internal object FieldValue(string name)
        {
            var cell = _cellCollection[name];
            if (cell != null) return cell.Value;
            var pd = ViewTemplate?.FindProperty(name);
            return pd != null && _dataBoundItem != null ? pd.GetValue(_dataBoundItem) : null;
        }

        public void EnsureVisible() { ViewTemplate?.Owner?.EnsureRowVisible(this); }
        public void EnsureVisible(bool expand) { EnsureVisible(); }
        public void InvalidateRow() { ViewTemplate?.Owner?.InvalidateRow(this); }
        public void Delete() { ViewTemplate?.Rows.Remove(this); }
    }

    public class GridViewDataRowInfo : GridViewRowInfo
    {
        public GridViewDataRowInfo(GridViewInfo viewInfo) : base(viewInfo) { }
    }

    public class GridViewNewRowInfo : GridViewDataRowInfo
    {
        public GridViewNewRowInfo(GridViewInfo viewInfo) : base(viewInfo) { }
    }

    public class GridViewFilteringRowInfo : GridViewRowInfo
    {
        public GridViewFilteringRowInfo(GridViewInfo viewInfo) : base(viewInfo) { }
    }

    public class GridViewTableHeaderRowInfo : GridViewRowInfo
    {
        public GridViewTableHeaderRowInfo(GridViewInfo viewInfo) : base(viewInfo) { }
    }

    public class GridViewGroupRowInfo : GridViewRowInfo
    {
        public GridViewGroupRowInfo(GridViewInfo viewInfo) : base(viewInfo) { }
    }

    public class GridViewSummaryRowInfo : GridViewRowInfo
    {
        public GridViewSummaryRowInfo(GridViewInfo viewInfo, GridViewSummaryRowItem item) : base(viewInfo) { SummaryRowItem = item; }
        public GridViewSummaryRowItem SummaryRowItem { get; private set; }
    }

    public class GridViewRowCollection : Collection<GridViewRowInfo>
    {
        private readonly GridViewTemplate _template;
        private int _suspend;

        internal GridViewRowCollection(GridViewTemplate template) { _template = template; }

        /// <summary>Adds an unbound row with the given values in column order.</summary>
        public GridViewRowInfo Add(params object[] values)
        {
            var row = new GridViewDataRowInfo(_template.ViewInfo);
            _suspend++;
            try
            {
                base.InsertItem(Count, row);
                if (values != null)
                    for (int i = 0; i < values.Length && i < _template.Columns.Count; i++) row.Cells[i].Value = values[i];
            }
            finally { _suspend--; }
            Changed();
            return row;
        }

        public GridViewRowInfo AddNew() { return Add(); }

        public void AddRange(params GridViewRowInfo[] rows)
        {
            _suspend++;
            try { foreach (var r in rows) Add(r); }
            finally { _suspend--; }
            Changed();
        }

        public GridViewRowInfo NewRow() { return new GridViewDataRowInfo(_template.ViewInfo); }

        public void BeginUpdate() { _suspend++; }
        public void EndUpdate() { _suspend--; Changed(); }

        internal void SetAll(IEnumerable<GridViewRowInfo> rows)
        {
            _suspend++;
            try
            {
                base.ClearItems();
                foreach (var r in rows) base.InsertItem(Count, r);
            }
            finally { _suspend--; }
        }

        protected override void InsertItem(int index, GridViewRowInfo item)
        {
            item.ViewInfo = _template.ViewInfo;
            base.InsertItem(index, item);
            Changed();
        }

        protected override void RemoveItem(int index)
        {
            GridViewRowInfo row = this[index];
            base.RemoveItem(index);
            if (row.DataBoundItem != null && _template.BoundList != null && !_template.BoundList.IsReadOnly && !_template.BoundList.IsFixedSize)
            {
                _template.Syncing = true;
                try { _template.BoundList.Remove(row.DataBoundItem); }
                finally { _template.Syncing = false; }
            }
            Changed();
        }

        protected override void ClearItems()
        {
            base.ClearItems();
            Changed();
        }

        private void Changed()
        {
            if (_suspend == 0) _template.Owner?.RefreshView();
        }
    }

    #endregion

    #region templates

    public class GridViewTemplate : ISupportInitialize
    {
        private readonly GridViewColumnCollection _columns;
        private readonly GridViewRowCollection _rows;
        private readonly FilterDescriptorCollection _filters = new FilterDescriptorCollection();
        private readonly SortDescriptorCollection _sorts = new SortDescriptorCollection();
        private readonly GroupDescriptorCollection _groups = new GroupDescriptorCollection();
        private readonly GridViewSummaryRowItemCollection _summaryBottom = new GridViewSummaryRowItemCollection();
        private readonly GridViewSummaryRowItemCollection _summaryTop = new GridViewSummaryRowItemCollection();
        private List<GridViewRowInfo> _childRows = new List<GridViewRowInfo>();
        private object _dataSource;
        private PropertyDescriptorCollection _properties;
        private IBindingList _bindingList;
        internal readonly List<GridViewSummaryRowInfo> SummaryRowInfos = new List<GridViewSummaryRowInfo>();

        public GridViewTemplate()
        {
            _columns = new GridViewColumnCollection(this);
            _rows = new GridViewRowCollection(this);
            ViewInfo = new GridViewInfo(this);
            _filters.CollectionChanged += (s, e) => Owner?.OnFilterDescriptorsChanged();
            _sorts.CollectionChanged += (s, e) => Owner?.OnSortDescriptorsChanged();
            _groups.CollectionChanged += (s, e) => Owner?.RefreshView();
        }

        internal RadGridView Owner { get; set; }
        internal bool Syncing { get; set; }
        public MasterGridViewTemplate MasterTemplate { get { return Owner?.MasterTemplate; } }
        internal IList BoundList { get; private set; }

        public GridViewInfo ViewInfo { get; private set; }
        public GridViewInfo MasterViewInfo { get { return ViewInfo; } }
        public GridViewColumnCollection Columns { get { return _columns; } }
        public GridViewRowCollection Rows { get { return _rows; } }
        public IList<GridViewRowInfo> ChildRows { get { return _childRows.AsReadOnly(); } }
        public FilterDescriptorCollection FilterDescriptors { get { return _filters; } }
        public SortDescriptorCollection SortDescriptors { get { return _sorts; } }
        public GroupDescriptorCollection GroupDescriptors { get { return _groups; } }
        public GridViewSummaryRowItemCollection SummaryRowsBottom { get { return _summaryBottom; } }
        public GridViewSummaryRowItemCollection SummaryRowsTop { get { return _summaryTop; } }
        public IList<GridViewTemplate> Templates { get; } = new List<GridViewTemplate>();

        public bool AllowAddNewRow { get; set; } = true;
        public bool AllowDeleteRow { get; set; } = true;
        public bool AllowEditRow { get; set; } = true;
        public bool AllowRowResize { get; set; } = true;
        public bool AllowColumnResize { get; set; } = true;
        public bool AllowColumnReorder { get; set; } = true;
        public bool AllowColumnChooser { get; set; } = true;
        public bool AllowCellContextMenu { get; set; } = true;
        public bool AllowColumnHeaderContextMenu { get; set; } = true;
        public bool AllowDragToGroup { get; set; } = true;
        public bool AllowSearchRow { get; set; }
        public bool EnableGrouping { get; set; } = true;
        public bool EnableSorting { get; set; } = true;
        public bool EnableCustomSorting { get; set; }
        public bool EnableCustomFiltering { get; set; }
        public bool EnableCustomGrouping { get; set; }
        public bool EnablePaging { get; set; }
        public bool AutoExpandGroups { get; set; }
        public bool ShowTotals { get; set; }
        public bool ShowFilterCellOperatorText { get; set; } = true;
        public bool ShowHeaderCellButtons { get; set; }
        public bool ShowGroupedColumns { get; set; }
        public bool ShowRowHeaderColumn { get; set; } = true;
        public bool ShowChildViewCaptions { get; set; }
        public bool AutoGenerateColumns { get; set; } = true;
        public bool ReadOnly { get; set; }
        public bool MultiSelect { get; set; }
        public string Caption { get; set; }
        public string DataMember { get; set; }
        public SystemRowPosition AddNewRowPosition { get; set; } = SystemRowPosition.Top;
        public SystemRowPosition NewRowEnterKeyMode { get; set; }
        public GridViewBottomPinnedRowsMode BottomPinnedRowsMode { get; set; }
        public ScrollState HorizontalScrollState { get; set; }
        public ScrollState VerticalScrollState { get; set; }
        public GridViewClipboardCopyMode ClipboardCopyMode { get; set; } = GridViewClipboardCopyMode.EnableWithoutHeaderText;
        public GridViewClipboardCopyMode ClipboardCutMode { get; set; }
        public GridViewClipboardCopyMode ClipboardPasteMode { get; set; }
        public TableViewDefinition ViewDefinition { get; set; } = new TableViewDefinition();
        public bool CaseSensitive { get; set; }

        private bool _enableFiltering;
        private bool _showFilteringRow = true;
        private bool _showColumnHeaders = true;
        private GridViewAutoSizeColumnsMode _autoSizeColumnsMode;

        public bool EnableFiltering { get { return _enableFiltering; } set { _enableFiltering = value; Owner?.OnColumnsChanged(); } }
        public bool ShowFilteringRow { get { return _showFilteringRow; } set { _showFilteringRow = value; Owner?.OnColumnsChanged(); } }
        public bool ShowColumnHeaders { get { return _showColumnHeaders; } set { _showColumnHeaders = value; Owner?.OnColumnsChanged(); } }
        public GridViewAutoSizeColumnsMode AutoSizeColumnsMode { get { return _autoSizeColumnsMode; } set { _autoSizeColumnsMode = value; Owner?.OnColumnsChanged(); } }

        public object DataSource
        {
            get { return _dataSource; }
            set { _dataSource = value; Bind(); }
        }

        void ISupportInitialize.BeginInit() { Owner?.BeginUpdate(); }
        void ISupportInitialize.EndInit() { Owner?.EndUpdate(); }

        public void BestFitColumns() { Owner?.BestFitColumns(); }
        public void BestFitColumns(BestFitColumnMode mode) { Owner?.BestFitColumns(); }
        public void Refresh() { Owner?.RefreshView(); }
        public void BeginUpdate() { Owner?.BeginUpdate(); }
        public void EndUpdate() { Owner?.EndUpdate(); }
        public void EndUpdate(bool notify) { Owner?.EndUpdate(); }
        public void ExpandAll() { }
        public void CollapseAll() { }
        public GridViewRowInfo CurrentRow { get { return Owner?.CurrentRow; } }

        internal PropertyDescriptor FindProperty(string name)
        {
            if (_properties == null || string.IsNullOrEmpty(name)) return null;
            return _properties.Find(name, true);
        }

        /// <summary>Reads the data source into rows and, when AutoGenerateColumns is on, makes the missing columns.</summary>
        internal void Bind()
        {
            if (_bindingList != null) _bindingList.ListChanged -= OnListChanged;
            _bindingList = null;
            BoundList = null;
            _properties = null;
            if (_dataSource == null)
            {
                _rows.SetAll(new GridViewRowInfo[0]);
                Owner?.OnDataBound(ListChangedType.Reset);
                return;
            }
            object list = BindingHelper.GetList(_dataSource, DataMember);
            _properties = BindingHelper.GetProperties(_dataSource, DataMember);
            BoundList = list as IList;
            _bindingList = list as IBindingList;
            if (_bindingList != null) _bindingList.ListChanged += OnListChanged;
            if (AutoGenerateColumns && _properties != null)
            {
                foreach (PropertyDescriptor pd in _properties)
                {
                    if (_columns.Any(c => string.Equals(c.FieldName, pd.Name, StringComparison.OrdinalIgnoreCase))) continue;
                    if (typeof(IList).IsAssignableFrom(pd.PropertyType) && pd.PropertyType != typeof(byte[])) continue;
                    GridViewDataColumn col = CreateColumn(pd.PropertyType, pd.Name);
                    col.HeaderText = pd.DisplayName;
                    col.IsAutoGenerated = true;
                    col.ReadOnly = pd.IsReadOnly;
                    _columns.Add(col);
                }
            }
            LoadRows(list);
            Owner?.OnDataBound(ListChangedType.Reset);
        }

        private static GridViewDataColumn CreateColumn(Type type, string name)
        {
            Type t = Nullable.GetUnderlyingType(type) ?? type;
            if (t == typeof(bool)) return new GridViewCheckBoxColumn(name);
            if (t == typeof(DateTime)) return new GridViewDateTimeColumn(name);
            if (typeof(Image).IsAssignableFrom(t)) return new GridViewImageColumn(name);
            if (t == typeof(decimal) || t == typeof(double) || t == typeof(float) || t == typeof(int) || t == typeof(long) || t == typeof(short) || t == typeof(byte))
                return new GridViewDecimalColumn(t, name, name);
            return new GridViewTextBoxColumn(name) { DataType = t };
        }

        private void LoadRows(object list)
        {
            var rows = new List<GridViewRowInfo>();
            if (list is IEnumerable items)
                foreach (object item in items)
                    rows.Add(new GridViewDataRowInfo(ViewInfo) { DataBoundItem = item });
            _rows.SetAll(rows);
        }

        private void OnListChanged(object sender, ListChangedEventArgs e)
        {
            if (Syncing) return;
            if (e.ListChangedType == ListChangedType.ItemChanged)
            {
                Owner?.RefreshView();
                return;
            }
            LoadRows(BoundList);
            Owner?.OnDataBound(e.ListChangedType);
        }

        /// <summary>Filters and sorts Rows into ChildRows.</summary>
        internal void ComputeChildRows()
        {
            IEnumerable<GridViewRowInfo> rows = _rows.Where(r => r.OwnVisible);
            RadGridView owner = Owner;
            if (_filters.Count > 0 && _enableFilteringEffective)
                rows = rows.Where(r => _filters.Evaluate(r.FieldValue));
            if (EnableCustomFiltering && owner != null)
                rows = rows.Where(r => owner.CustomFilter(r)).ToList();
            var list = rows.ToList();
            var order = _groups.SelectMany(g => g.GroupNames).Concat(_sorts).ToList();
            if (order.Count > 0 || EnableCustomSorting)
            {
                var keyed = list.Select((r, i) => new KeyValuePair<int, GridViewRowInfo>(i, r)).ToList();
                keyed.Sort((a, b) =>
                {
                    int c = 0;
                    if (EnableCustomSorting && owner != null)
                    {
                        int? custom = owner.CustomCompare(a.Value, b.Value);
                        if (custom.HasValue) c = custom.Value;
                        else c = CompareBy(order, a.Value, b.Value);
                    }
                    else c = CompareBy(order, a.Value, b.Value);
                    return c != 0 ? c : a.Key.CompareTo(b.Key);
                });
                list = keyed.Select(k => k.Value).ToList();
            }
            _childRows = list;
        }

        private bool _enableFilteringEffective { get { return true; } }

        private static int CompareBy(List<SortDescriptor> order, GridViewRowInfo a, GridViewRowInfo b)
        {
            foreach (SortDescriptor s in order)
            {
                int c = FilterDescriptor.CompareValues(a.FieldValue(s.PropertyName), b.FieldValue(s.PropertyName)) ?? 0;
                if (c != 0) return s.Direction == ListSortDirection.Ascending ? c : -c;
            }
            return 0;
        }

        internal void SyncSummaryRows()
        {
            var items = _summaryTop.Concat(_summaryBottom).ToList();
            if (SummaryRowInfos.Count == items.Count && SummaryRowInfos.Select(r => r.SummaryRowItem).SequenceEqual(items)) return;
            SummaryRowInfos.Clear();
            foreach (var item in items)
                SummaryRowInfos.Add(new GridViewSummaryRowInfo(ViewInfo, item) { PinPosition = _summaryTop.Contains(item) ? PinnedRowPosition.Top : PinnedRowPosition.Bottom });
        }
    }

    public class MasterGridViewTemplate : GridViewTemplate
    {
        public new RadGridView Owner { get { return base.Owner; } internal set { base.Owner = value; } }
    }

    #endregion

    #region elements

    public class RadGridViewElement : LightVisualElement
    {
        internal RadGridViewElement(RadGridView grid) { GridControl = grid; TableElement = new GridTableElement(grid); Children.Add(TableElement); }
        public RadGridView GridControl { get; private set; }
        public GridTableElement TableElement { get; private set; }
        public GridViewTemplate Template { get { return GridControl.MasterTemplate; } }
    }

    public class GridTableElement : LightVisualElement
    {
        private readonly RadGridView _grid;
        internal GridTableElement(RadGridView grid) { _grid = grid; }
        public int RowHeaderColumnWidth { get { return _grid.InnerGrid.RowHeadersVisible ? _grid.InnerGrid.RowHeadersWidth : 0; } set { _grid.InnerGrid.RowHeadersWidth = Math.Max(4, value); } }
        public int RowHeight { get { return _grid.InnerGrid.RowTemplate.Height; } set { _grid.InnerGrid.RowTemplate.Height = value; } }
        public int TableHeaderHeight { get { return _grid.InnerGrid.ColumnHeadersHeight; } set { _grid.InnerGrid.ColumnHeadersHeight = Math.Max(4, value); } }
        public GridViewTemplate ViewTemplate { get { return _grid.MasterTemplate; } }
        public void Update(GridUINotifyAction action) { _grid.RefreshView(); }
        public void Update(GridUINotifyAction action, params GridViewRowInfo[] rows) { _grid.RefreshView(); }
        public void ScrollToRow(GridViewRowInfo row) { row?.EnsureVisible(); }
        public void ScrollToRow(int index) { _grid.ScrollTo(index); }
    }

    public class GridRowElement : LightVisualElement
    {
        public GridRowElement() { }
        public GridViewRowInfo RowInfo { get; internal set; }
        public object Data { get { return RowInfo; } }
        public RadGridView GridControl { get; internal set; }
        public GridTableElement TableElement { get { return GridControl?.TableElement; } }
        public GridViewTemplate ViewTemplate { get { return RowInfo?.ViewTemplate; } }
        public bool IsCurrent { get { return RowInfo != null && RowInfo.IsCurrent; } }
        public bool IsSelected { get { return RowInfo != null && RowInfo.IsSelected; } }
        public virtual void Initialize(GridViewRowInfo row) { RowInfo = row; }
    }

    public class GridDataRowElement : GridRowElement { }
    public class GridFilterRowElement : GridRowElement { }
    public class GridTableHeaderRowElement : GridRowElement { }
    public class GridSummaryRowElement : GridRowElement { }
    public class GridNewRowElement : GridRowElement { }

    public class GridCellElement : LightVisualElement, IContextMenuProvider
    {
        private object _value;

        public GridCellElement(GridViewColumn column, GridRowElement row)
        {
            ColumnInfo = column;
            RowElement = row;
        }

        public GridViewColumn ColumnInfo { get; private set; }
        public GridViewDataColumn Column { get { return ColumnInfo as GridViewDataColumn; } }
        public GridRowElement RowElement { get; internal set; }
        public GridViewRowInfo RowInfo { get { return RowElement?.RowInfo; } }
        public RadGridView GridControl { get { return RowElement?.GridControl; } }
        public RadGridViewElement GridViewElement { get { return GridControl?.GridViewElement; } }
        public GridTableElement TableElement { get { return GridControl?.TableElement; } }
        public GridViewTemplate ViewTemplate { get { return ColumnInfo?.OwnerTemplate; } }
        public virtual object Value { get { return _value; } set { _value = value; } }
        public int ColumnIndex { get { return ColumnInfo?.Index ?? -1; } }
        public int RowIndex { get { return RowInfo?.Index ?? -1; } }
        public bool IsSelected { get { return RowInfo != null && RowInfo.IsSelected; } }
        public bool IsCurrent { get { return RowInfo != null && RowInfo.IsCurrent; } }
        public bool IsCurrentColumn { get { return ColumnInfo != null && ColumnInfo.IsCurrent; } }
        public string FormatString { get; set; }

        public virtual bool IsCompatible(GridViewColumn data, object context) { return true; }

        public virtual void Initialize(GridViewColumn column, GridRowElement row) { ColumnInfo = column; RowElement = row; }
        public virtual void Detach() { }
        public virtual void Attach(GridViewColumn data, object context) { ColumnInfo = data; }

        /// <summary>Takes the cell value and shows it.</summary>
        public virtual void SetContent()
        {
            object v = RowInfo != null && ColumnInfo != null ? RowInfo.Cells[ColumnInfo].Value : null;
            SetContentCore(v);
        }

        protected virtual void SetContentCore(object value)
        {
            _value = value;
            string text = ColumnInfo is GridViewDataColumn dc ? dc.FormatValue(value) : Convert.ToString(value);
            if (!IsLocalValue(TextProperty)) base.Text = text;
            else SetValue(TextProperty, text);
        }

        internal void SetContentFrom(object value) { SetContentCore(value); }

    }

    public class GridVirtualizedCellElement : GridCellElement
    {
        public GridVirtualizedCellElement(GridViewColumn column, GridRowElement row) : base(column, row) { }
    }

    public class GridDataCellElement : GridVirtualizedCellElement
    {
        public GridDataCellElement(GridViewColumn column, GridRowElement row) : base(column, row) { }
    }

    public class GridHeaderCellElement : GridVirtualizedCellElement
    {
        public GridHeaderCellElement(GridViewColumn column, GridRowElement row) : base(column, row) { }
    }

    public class GridRowHeaderCellElement : GridVirtualizedCellElement
    {
        public GridRowHeaderCellElement(GridViewColumn column, GridRowElement row) : base(column, row) { }
    }

    public class GridFilterButtonElement : LightVisualElement { }

    public class GridGroupContentCellElement : GridVirtualizedCellElement
    {
        public GridGroupContentCellElement(GridViewColumn column, GridRowElement row) : base(column, row) { }
    }

    public class GridFilterCellElement : GridVirtualizedCellElement
    {
        public GridFilterCellElement(GridViewDataColumn column, GridRowElement row) : base(column, row) { }
        public GridFilterButtonElement FilterButton { get; } = new GridFilterButtonElement();
        public FilterDescriptor Descriptor { get; set; }
    }

    public class GridCheckBoxCellElement : GridDataCellElement
    {
        public GridCheckBoxCellElement(GridViewColumn column, GridRowElement row) : base(column, row) { }
    }

    public class GridImageCellElement : GridDataCellElement
    {
        public GridImageCellElement(GridViewColumn column, GridRowElement row) : base(column, row) { }
    }

    public class GridSummaryCellElement : GridVirtualizedCellElement
    {
        public GridSummaryCellElement(GridViewColumn column, GridRowElement row) : base(column, row) { }
    }

    #endregion

    #region event arguments

    public class CellFormattingEventArgs : EventArgs
    {
        public CellFormattingEventArgs(GridCellElement cellElement) { CellElement = cellElement; }
        public GridCellElement CellElement { get; private set; }
        public GridViewRowInfo Row { get { return CellElement.RowInfo; } }
        public GridViewColumn Column { get { return CellElement.ColumnInfo; } }
        public int RowIndex { get { return CellElement.RowIndex; } }
        public int ColumnIndex { get { return CellElement.ColumnIndex; } }
    }

    public delegate void CellFormattingEventHandler(object sender, CellFormattingEventArgs e);

    public class RowFormattingEventArgs : EventArgs
    {
        public RowFormattingEventArgs(GridRowElement rowElement) { RowElement = rowElement; }
        public GridRowElement RowElement { get; private set; }
    }

    public delegate void RowFormattingEventHandler(object sender, RowFormattingEventArgs e);

    public class GridViewCellEventArgsBase : EventArgs
    {
        public GridViewCellEventArgsBase(GridViewRowInfo row, GridViewColumn column) { Row = row; Column = column; }
        public GridViewRowInfo Row { get; private set; }
        public GridViewColumn Column { get; private set; }
        public int RowIndex { get { return Row?.Index ?? -1; } }
        public int ColumnIndex { get { return Column?.Index ?? -1; } }
    }

    public class GridViewCellEventArgs : GridViewCellEventArgsBase
    {
        public GridViewCellEventArgs(GridViewRowInfo row, GridViewColumn column, IInputEditor editor) : base(row, column) { ActiveEditor = editor; }
        public IInputEditor ActiveEditor { get; private set; }
        public object Value { get { return Row != null && Column != null ? Row.Cells[Column].Value : null; } }
    }

    public delegate void GridViewCellEventHandler(object sender, GridViewCellEventArgs e);

    public class GridViewCellCancelEventArgs : CancelEventArgs
    {
        public GridViewCellCancelEventArgs(GridViewRowInfo row, GridViewColumn column, IInputEditor editor) { Row = row; Column = column; ActiveEditor = editor; }
        public GridViewRowInfo Row { get; private set; }
        public GridViewColumn Column { get; private set; }
        public IInputEditor ActiveEditor { get; private set; }
        public int RowIndex { get { return Row?.Index ?? -1; } }
        public int ColumnIndex { get { return Column?.Index ?? -1; } }
    }

    public delegate void GridViewCellCancelEventHandler(object sender, GridViewCellCancelEventArgs e);

    public interface IInputEditor
    {
        object Value { get; set; }
    }

    public class CurrentRowChangedEventArgs : EventArgs
    {
        public CurrentRowChangedEventArgs(GridViewRowInfo oldRow, GridViewRowInfo currentRow) { OldRow = oldRow; CurrentRow = currentRow; }
        public GridViewRowInfo OldRow { get; private set; }
        public GridViewRowInfo CurrentRow { get; private set; }
    }

    public delegate void CurrentRowChangedEventHandler(object sender, CurrentRowChangedEventArgs e);

    public class CurrentRowChangingEventArgs : CancelEventArgs
    {
        public CurrentRowChangingEventArgs(GridViewRowInfo currentRow, GridViewRowInfo newRow) { CurrentRow = currentRow; NewRow = newRow; }
        public GridViewRowInfo CurrentRow { get; private set; }
        public GridViewRowInfo NewRow { get; private set; }
    }

    public delegate void CurrentRowChangingEventHandler(object sender, CurrentRowChangingEventArgs e);

    public class GridViewCollectionChangedEventArgs : EventArgs
    {
        public GridViewCollectionChangedEventArgs(GridViewTemplate template, NotifyCollectionChangedAction action, IList newItems, IList oldItems)
        {
            GridViewTemplate = template;
            Action = action;
            NewItems = newItems;
            OldItems = oldItems;
        }
        public GridViewTemplate GridViewTemplate { get; private set; }
        public NotifyCollectionChangedAction Action { get; private set; }
        public IList NewItems { get; private set; }
        public IList OldItems { get; private set; }
        public string PropertyName { get; internal set; }
    }

    public delegate void GridViewCollectionChangedEventHandler(object sender, GridViewCollectionChangedEventArgs e);

    public class GridViewCollectionChangingEventArgs : CancelEventArgs
    {
        public GridViewCollectionChangingEventArgs(GridViewTemplate template, NotifyCollectionChangedAction action, IList newItems, IList oldItems)
        {
            GridViewTemplate = template;
            Action = action;
            NewItems = newItems;
            OldItems = oldItems;
        }
        public GridViewTemplate GridViewTemplate { get; private set; }
        public NotifyCollectionChangedAction Action { get; private set; }
        public IList NewItems { get; private set; }
        public IList OldItems { get; private set; }
        public string PropertyName { get; internal set; }
    }

    public delegate void GridViewCollectionChangingEventHandler(object sender, GridViewCollectionChangingEventArgs e);

    public class GridViewCustomSortingEventArgs : EventArgs
    {
        public GridViewCustomSortingEventArgs(GridViewTemplate template, GridViewRowInfo row1, GridViewRowInfo row2) { Template = template; Row1 = row1; Row2 = row2; Handled = true; }
        public GridViewTemplate Template { get; private set; }
        public GridViewRowInfo Row1 { get; private set; }
        public GridViewRowInfo Row2 { get; private set; }
        public int SortResult { get; set; }
        public bool Handled { get; set; }
    }

    public delegate void GridViewCustomSortingEventHandler(object sender, GridViewCustomSortingEventArgs e);

    public class GridViewCustomFilteringEventArgs : EventArgs
    {
        public GridViewCustomFilteringEventArgs(GridViewTemplate template, GridViewRowInfo row) { Template = template; Row = row; Visible = true; }
        public GridViewTemplate Template { get; private set; }
        public GridViewRowInfo Row { get; private set; }
        public bool Visible { get; set; }
        public bool Handled { get; set; }
    }

    public delegate void GridViewCustomFilteringEventHandler(object sender, GridViewCustomFilteringEventArgs e);

    public class ContextMenuOpeningEventArgs : CancelEventArgs
    {
        public ContextMenuOpeningEventArgs(IContextMenuProvider provider, RadDropDownMenu contextMenu) { ContextMenuProvider = provider; ContextMenu = contextMenu; }
        public IContextMenuProvider ContextMenuProvider { get; private set; }
        public RadDropDownMenu ContextMenu { get; set; }
    }

    public delegate void ContextMenuOpeningEventHandler(object sender, ContextMenuOpeningEventArgs e);

    public class GridViewClipboardEventArgs : CancelEventArgs
    {
        public GridViewClipboardEventArgs(bool cancel, string format, DataObject dataObject, GridViewTemplate template) : base(cancel)
        {
            Format = format;
            DataObject = dataObject;
            Template = template;
        }
        public string Format { get; private set; }
        public DataObject DataObject { get; private set; }
        public GridViewTemplate Template { get; private set; }
    }

    public delegate void GridViewClipboardEventHandler(object sender, GridViewClipboardEventArgs e);

    public class GridViewCreateCellEventArgs : EventArgs
    {
        public GridViewCreateCellEventArgs(GridRowElement row, GridViewColumn column, Type defaultCellType) { Row = row; Column = column; CellType = defaultCellType; }
        public GridRowElement Row { get; private set; }
        public GridViewColumn Column { get; private set; }
        public Type CellType { get; set; }
        public GridCellElement CellElement { get; set; }
    }

    public delegate void GridViewCreateCellEventHandler(object sender, GridViewCreateCellEventArgs e);

    public class GridViewBindingCompleteEventArgs : EventArgs
    {
        public GridViewBindingCompleteEventArgs(ListChangedType listChangedType) { ListChangedType = listChangedType; }
        public ListChangedType ListChangedType { get; private set; }
    }

    public delegate void GridViewBindingCompleteEventHandler(object sender, GridViewBindingCompleteEventArgs e);

    public class EditorRequiredEventArgs : EventArgs
    {
        public EditorRequiredEventArgs(Type editorType) { EditorType = editorType; }
        public Type EditorType { get; set; }
        public IInputEditor Editor { get; set; }
    }

    public delegate void EditorRequiredEventHandler(object sender, EditorRequiredEventArgs e);

    public class GridViewRowEventArgs : EventArgs
    {
        public GridViewRowEventArgs(GridViewRowInfo row) { Row = row; }
        public GridViewRowInfo Row { get; private set; }
    }

    public delegate void GridViewRowEventHandler(object sender, GridViewRowEventArgs e);

    public class GridViewRowCancelEventArgs : CancelEventArgs
    {
        public GridViewRowCancelEventArgs(params GridViewRowInfo[] rows) { Rows = rows; }
        public GridViewRowInfo[] Rows { get; private set; }
    }

    public delegate void GridViewRowCancelEventHandler(object sender, GridViewRowCancelEventArgs e);

    #endregion

    /// <summary>The grid control: a DataGridView showing the filtered and sorted rows of the master template.</summary>
    public class RadGridView : RadControl
    {
        private readonly MasterGridViewTemplate _template = new MasterGridViewTemplate();
        private readonly InnerDataGridView _grid = new InnerDataGridView();
        private readonly RadGridViewElement _gridElement;
        private readonly Dictionary<GridViewColumn, GridDataCellElement> _formatCells = new Dictionary<GridViewColumn, GridDataCellElement>();
        private readonly Dictionary<Tuple<GridViewRowInfo, GridViewColumn>, GridCellElement> _customCells = new Dictionary<Tuple<GridViewRowInfo, GridViewColumn>, GridCellElement>();
        private readonly GridDataRowElement _rowElement = new GridDataRowElement();
        private List<GridViewDataColumn> _shownColumns = new List<GridViewDataColumn>();
        private GridViewRowInfo _currentRow;
        private int _updateCount;
        private bool _syncing;
        private bool _columnsDirty = true;
        // The filter row: its cells come from the CreateCell handlers; a drop-down among their children
        // shows as a ComboBox in a strip above the grid, under its column.
        private readonly Panel _filterStrip = new Panel { Dock = DockStyle.Top, Height = 24, Visible = false };
        private readonly Dictionary<GridViewDataColumn, GridCellElement> _filterCells = new Dictionary<GridViewDataColumn, GridCellElement>();
        private bool _filterCellsPending;

        public RadGridView()
        {
            _template.Owner = this;
            _gridElement = new RadGridViewElement(this);
            RootElement.Children.Add(_gridElement);
            _rowElement.GridControl = this;
            SetStyle(ControlStyles.Selectable, true);
            _grid.Dock = DockStyle.Fill;
            _grid.VirtualMode = false;
            _grid.AllowUserToAddRows = false;
            _grid.AllowUserToDeleteRows = false;
            _grid.AllowUserToResizeRows = false;
            _grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            _grid.MultiSelect = false;
            _grid.RowHeadersWidth = 24;
            _grid.BackgroundColor = SystemColors.Window;
            _grid.BorderStyle = BorderStyle.None;
            _grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
            _grid.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2;
            _grid.CellValueChanged += OnGridCellValueChanged;
            _grid.CellFormatting += OnCellFormatting;
            _grid.CellPainting += OnCellPainting;
            _grid.RowPrePaint += OnRowPrePaint;
            _grid.CurrentCellChanged += OnCurrentCellChanged;
            _grid.SelectionChanged += (s, e) => { if (!_syncing) OnSelectionChanged(e); };
            _grid.ColumnHeaderMouseClick += OnColumnHeaderMouseClick;
            _grid.CellMouseClick += OnCellMouseClick;
            _grid.CellMouseDoubleClick += (s, e) => { if (e.RowIndex >= 0) CellDoubleClick?.Invoke(this, new GridViewCellEventArgs(RowAt(e.RowIndex), ColumnAt(e.ColumnIndex), null)); };
            _grid.CellBeginEdit += OnCellBeginEdit;
            _grid.EditingControlShowing += (s, e) => CellEditorInitialized?.Invoke(this, new GridViewCellEventArgs(RowAt(_grid.CurrentCell.RowIndex), ColumnAt(_grid.CurrentCell.ColumnIndex), null));
            _grid.CellEndEdit += (s, e) => CellEndEdit?.Invoke(this, new GridViewCellEventArgs(RowAt(e.RowIndex), ColumnAt(e.ColumnIndex), null));
            _grid.ColumnWidthChanged += (s, e) => { if (!_syncing && e.Column.Tag is GridViewColumn c) c.Width = e.Column.Width; };
            _grid.KeyDown += (s, e) => OnKeyDown(e);
            _grid.KeyUp += (s, e) => OnKeyUp(e);
            _grid.KeyPress += (s, e) => OnKeyPress(e);
            _grid.MouseDown += (s, e) => OnMouseDown(e);
            _grid.MouseUp += (s, e) => OnMouseUp(e);
            _grid.MouseMove += (s, e) => OnMouseMove(e);
            _grid.MouseDoubleClick += (s, e) => OnMouseDoubleClick(e);
            _grid.Click += (s, e) => OnClick(e);
            _grid.DoubleClick += (s, e) => OnDoubleClick(e);
            _grid.DataError += (s, e) => e.ThrowException = false;
            Controls.Add(_grid);
            Controls.Add(_filterStrip);
            _grid.ColumnWidthChanged += (s, e) => PlaceFilterBoxes();
            _grid.Scroll += (s, e) => { if (e.ScrollOrientation == ScrollOrientation.HorizontalScroll) PlaceFilterBoxes(); };
            Size = new Size(240, 150);
        }

        internal DataGridView InnerGrid { get { return _grid; } }

        #region events
        public event CellFormattingEventHandler CellFormatting;
        public event CellFormattingEventHandler ViewCellFormatting;
        public event RowFormattingEventHandler RowFormatting;
        public event RowFormattingEventHandler ViewRowFormatting;
        public event GridViewCellEventHandler CellValueChanged;
        public event GridViewCellEventHandler CellClick;
        public event GridViewCellEventHandler CellDoubleClick;
        public event GridViewCellEventHandler CellEndEdit;
        public event GridViewCellCancelEventHandler CellBeginEdit;
        public event GridViewCellEventHandler CellEditorInitialized;
        public event CurrentRowChangedEventHandler CurrentRowChanged;
        public event CurrentRowChangingEventHandler CurrentRowChanging;
        public event EventHandler SelectionChanged;
        public event GridViewCollectionChangedEventHandler SortChanged;
        public event GridViewCollectionChangingEventHandler SortChanging;
        public event EventHandler FilterChanged;
        public event GridViewCollectionChangingEventHandler FilterChanging;
        public event GridViewCustomSortingEventHandler CustomSorting;
        public event GridViewCustomFilteringEventHandler CustomFiltering;
        public event ContextMenuOpeningEventHandler ContextMenuOpening;
        public event GridViewClipboardEventHandler Copying;
        public event GridViewCreateCellEventHandler CreateCell;
        public event EditorRequiredEventHandler EditorRequired;
        public event GridViewBindingCompleteEventHandler DataBindingComplete;
        public event GridViewRowEventHandler UserAddedRow;
        public event GridViewRowCancelEventHandler UserDeletingRow;
        public event GridViewCellEventHandler ValueChanged;
        #endregion

        #region template proxies
        public MasterGridViewTemplate MasterTemplate { get { return _template; } }
        public GridViewInfo MasterView { get { return _template.ViewInfo; } }
        public RadGridViewElement GridViewElement { get { return _gridElement; } }
        public GridTableElement TableElement { get { return _gridElement.TableElement; } }
        public GridViewColumnCollection Columns { get { return _template.Columns; } }
        public GridViewRowCollection Rows { get { return _template.Rows; } }
        public int RowCount { get { return Rows.Count; } }
        public GridViewAutoSizeColumnsMode AutoSizeColumnsMode { get { return _template.AutoSizeColumnsMode; } set { _template.AutoSizeColumnsMode = value; } }
        public IList<GridViewRowInfo> ChildRows { get { return _template.ChildRows; } }
        public FilterDescriptorCollection FilterDescriptors { get { return _template.FilterDescriptors; } }
        public SortDescriptorCollection SortDescriptors { get { return _template.SortDescriptors; } }
        public GroupDescriptorCollection GroupDescriptors { get { return _template.GroupDescriptors; } }
        public GridViewSummaryRowItemCollection SummaryRowsBottom { get { return _template.SummaryRowsBottom; } }
        public GridViewSummaryRowItemCollection SummaryRowsTop { get { return _template.SummaryRowsTop; } }
        public object DataSource { get { return _template.DataSource; } set { _template.DataSource = value; } }
        public string DataMember { get { return _template.DataMember; } set { _template.DataMember = value; } }
        public bool AllowAddNewRow { get { return _template.AllowAddNewRow; } set { _template.AllowAddNewRow = value; } }
        public bool AllowDeleteRow { get { return _template.AllowDeleteRow; } set { _template.AllowDeleteRow = value; } }
        public bool AllowEditRow { get { return _template.AllowEditRow; } set { _template.AllowEditRow = value; ApplyReadOnly(); } }
        public bool AllowColumnReorder { get { return _template.AllowColumnReorder; } set { _template.AllowColumnReorder = value; } }
        public bool AllowColumnResize { get { return _template.AllowColumnResize; } set { _template.AllowColumnResize = value; } }
        public bool AllowRowResize { get { return _template.AllowRowResize; } set { _template.AllowRowResize = value; } }
        public bool EnableFiltering { get { return _template.EnableFiltering; } set { _template.EnableFiltering = value; } }
        public bool EnableSorting { get { return _template.EnableSorting; } set { _template.EnableSorting = value; } }
        public bool EnableGrouping { get { return _template.EnableGrouping; } set { _template.EnableGrouping = value; } }
        public bool EnableCustomSorting { get { return _template.EnableCustomSorting; } set { _template.EnableCustomSorting = value; } }
        public bool EnableCustomFiltering { get { return _template.EnableCustomFiltering; } set { _template.EnableCustomFiltering = value; } }
        public bool AutoGenerateColumns { get { return _template.AutoGenerateColumns; } set { _template.AutoGenerateColumns = value; } }
        public bool ShowGroupPanel { get; set; } = true;
        public bool ShowFilteringRow { get { return _template.ShowFilteringRow; } set { _template.ShowFilteringRow = value; } }
        public bool ShowColumnHeaders { get { return _template.ShowColumnHeaders; } set { _template.ShowColumnHeaders = value; } }
        public bool ShowRowHeaderColumn { get { return _grid.RowHeadersVisible; } set { _grid.RowHeadersVisible = value; } }
        public bool ShowCellErrors { get; set; }
        public bool ShowNoDataText { get; set; }
        public bool EnableHotTracking { get; set; } = true;
        public bool EnableAlternatingRowColor { get; set; }
        public bool AutoSizeRows { get; set; }
        public bool UseScrollbarsInHierarchy { get; set; }
        public bool StandardTab { get; set; }
        public RadGridViewEnterKeyMode EnterKeyMode { get; set; }
        public GridViewClipboardCopyMode ClipboardCopyMode { get { return _template.ClipboardCopyMode; } set { _template.ClipboardCopyMode = value; } }
        public GridViewSelectionMode SelectionMode
        {
            get { return _grid.SelectionMode == DataGridViewSelectionMode.CellSelect ? GridViewSelectionMode.CellSelect : GridViewSelectionMode.FullRowSelect; }
            set { _grid.SelectionMode = value == GridViewSelectionMode.CellSelect ? DataGridViewSelectionMode.CellSelect : DataGridViewSelectionMode.FullRowSelect; }
        }
        public bool MultiSelect { get { return _grid.MultiSelect; } set { _template.MultiSelect = value; _grid.MultiSelect = value; } }
        public bool ReadOnly { get { return _template.ReadOnly; } set { _template.ReadOnly = value; ApplyReadOnly(); } }
        #endregion

        #region rows, selection, current row
        public GridViewRowInfo CurrentRow
        {
            get { return _currentRow; }
            set { SetCurrentRow(value, true); }
        }

        public GridViewDataColumn CurrentColumn
        {
            get { return _grid.CurrentCell == null ? null : ColumnAt(_grid.CurrentCell.ColumnIndex) as GridViewDataColumn; }
            set
            {
                int idx = value == null ? -1 : _shownColumns.IndexOf(value);
                if (idx >= 0 && _grid.CurrentCell != null) _grid.CurrentCell = _grid.Rows[_grid.CurrentCell.RowIndex].Cells[idx];
            }
        }

        public GridViewCellInfo CurrentCell
        {
            get { return _currentRow == null || CurrentColumn == null ? null : _currentRow.Cells[CurrentColumn]; }
        }

        public GridViewSelectedRowsCollection SelectedRows
        {
            get
            {
                var rows = new List<GridViewRowInfo>();
                foreach (DataGridViewRow r in _grid.SelectedRows) { var row = RowAt(r.Index); if (row != null) rows.Add(row); }
                if (rows.Count == 0 && _grid.SelectedCells.Count > 0)
                    rows.AddRange(_grid.SelectedCells.Cast<DataGridViewCell>().Select(c => RowAt(c.RowIndex)).Where(r => r != null).Distinct());
                return new GridViewSelectedRowsCollection(rows.OrderBy(r => _template.ChildRows.IndexOf(r)).ToList());
            }
        }

        public IList<GridViewCellInfo> SelectedCells
        {
            get
            {
                return _grid.SelectedCells.Cast<DataGridViewCell>()
                    .Select(c => new { Row = RowAt(c.RowIndex), Col = ColumnAt(c.ColumnIndex) })
                    .Where(x => x.Row != null && x.Col != null).Select(x => x.Row.Cells[x.Col]).ToList().AsReadOnly();
            }
        }

        internal GridViewRowInfo RowAt(int index)
        {
            var rows = _template.ChildRows;
            return index >= 0 && index < rows.Count ? rows[index] : null;
        }

        internal GridViewDataColumn ColumnAt(int index)
        {
            return index >= 0 && index < _shownColumns.Count ? _shownColumns[index] : null;
        }

        private void SetCurrentRow(GridViewRowInfo row, bool moveGrid)
        {
            if (row == _currentRow) return;
            var changing = new CurrentRowChangingEventArgs(_currentRow, row);
            CurrentRowChanging?.Invoke(this, changing);
            if (changing.Cancel) return;
            GridViewRowInfo old = _currentRow;
            _currentRow = row;
            if (moveGrid) MoveGridTo(row);
            OnCurrentRowChanged(new CurrentRowChangedEventArgs(old, row));
        }

        protected virtual void OnCurrentRowChanged(CurrentRowChangedEventArgs e) { CurrentRowChanged?.Invoke(this, e); }
        protected virtual void OnSelectionChanged(EventArgs e) { SelectionChanged?.Invoke(this, e); }

        private void MoveGridTo(GridViewRowInfo row)
        {
            _syncing = true;
            try
            {
                int idx = row == null ? -1 : _template.ChildRows.IndexOf(row);
                if (idx < 0 || _grid.ColumnCount == 0) { _grid.CurrentCell = null; _grid.ClearSelection(); }
                else
                {
                    int col = _grid.CurrentCell != null ? _grid.CurrentCell.ColumnIndex : FirstVisibleColumn();
                    if (col >= 0 && idx < _grid.RowCount) _grid.CurrentCell = _grid.Rows[idx].Cells[col];
                }
            }
            catch (InvalidOperationException) { }
            finally { _syncing = false; }
        }

        private int FirstVisibleColumn()
        {
            for (int i = 0; i < _grid.ColumnCount; i++) if (_grid.Columns[i].Visible) return i;
            return -1;
        }

        private void OnCurrentCellChanged(object sender, EventArgs e)
        {
            if (_syncing) return;
            GridViewRowInfo row = _grid.CurrentCell == null ? null : RowAt(_grid.CurrentCell.RowIndex);
            SetCurrentRow(row, false);
        }

        internal bool IsRowSelected(GridViewRowInfo row)
        {
            int idx = _template.ChildRows.IndexOf(row);
            return idx >= 0 && idx < _grid.RowCount && _grid.Rows[idx].Selected;
        }

        internal void SetRowSelected(GridViewRowInfo row, bool selected)
        {
            int idx = _template.ChildRows.IndexOf(row);
            if (idx >= 0 && idx < _grid.RowCount) _grid.Rows[idx].Selected = selected;
        }

        internal void EnsureRowVisible(GridViewRowInfo row)
        {
            int idx = _template.ChildRows.IndexOf(row);
            ScrollTo(idx);
        }

        internal void ScrollTo(int idx)
        {
            if (idx >= 0 && idx < _grid.RowCount)
            {
                try { _grid.FirstDisplayedScrollingRowIndex = idx; } catch (InvalidOperationException) { }
            }
        }

        internal void InvalidateRow(GridViewRowInfo row)
        {
            int idx = _template.ChildRows.IndexOf(row);
            if (idx < 0 || idx >= _grid.RowCount || _syncing) return;
            _syncing = true;
            try
            {
                object[] values = ValuesOf(row);
                for (int c = 0; c < values.Length && c < _grid.ColumnCount; c++) _grid.Rows[idx].Cells[c].Value = values[c];
            }
            finally { _syncing = false; }
            _grid.InvalidateRow(idx);
        }

        public void SelectAll() { if (_grid.MultiSelect) _grid.SelectAll(); }
        public void ClearSelection() { _grid.ClearSelection(); }
        #endregion

        #region model changes
        public override void BeginUpdate() { _updateCount++; }

        public override void EndUpdate()
        {
            if (_updateCount > 0) _updateCount--;
            if (_updateCount == 0) RefreshView();
        }

        public void EndUpdate(bool notify) { EndUpdate(); }

        public override void EndInit()
        {
            base.EndInit();
            RefreshView();
        }

        internal void OnColumnsChanged()
        {
            _columnsDirty = true;
            _formatCells.Clear();
            _customCells.Clear();
            if (_updateCount == 0 && !IsInitializing) RefreshView();
        }

        internal void OnColumnWidthChanged(GridViewColumn column)
        {
            int idx = _shownColumns.IndexOf(column as GridViewDataColumn);
            if (idx >= 0 && idx < _grid.ColumnCount && !_syncing)
            {
                _syncing = true;
                try { _grid.Columns[idx].Width = Math.Max(_grid.Columns[idx].MinimumWidth, column.Width); }
                finally { _syncing = false; }
            }
        }

        internal void OnDataBound(ListChangedType type)
        {
            _customCells.Clear();
            RefreshView();
            if (_currentRow == null || !_template.ChildRows.Contains(_currentRow))
                SetCurrentRow(_template.ChildRows.FirstOrDefault(), true);
            DataBindingComplete?.Invoke(this, new GridViewBindingCompleteEventArgs(type));
        }

        internal void OnFilterDescriptorsChanged()
        {
            FilterChanging?.Invoke(this, new GridViewCollectionChangingEventArgs(_template, NotifyCollectionChangedAction.Reset, _template.FilterDescriptors.ToList(), null));
            RefreshView();
            FilterChanged?.Invoke(this, EventArgs.Empty);
        }

        internal void OnSortDescriptorsChanged()
        {
            RefreshView();
            var args = new GridViewCollectionChangedEventArgs(_template, NotifyCollectionChangedAction.Reset, _template.SortDescriptors.ToList(), null);
            SortChanged?.Invoke(this, args);
        }

        internal void OnRowValueChanged(GridViewRowInfo row, GridViewColumn column)
        {
            InvalidateRow(row);
        }

        internal bool CustomFilter(GridViewRowInfo row)
        {
            if (CustomFiltering == null) return true;
            var e = new GridViewCustomFilteringEventArgs(_template, row);
            CustomFiltering(this, e);
            return !e.Handled || e.Visible;
        }

        internal int? CustomCompare(GridViewRowInfo a, GridViewRowInfo b)
        {
            if (CustomSorting == null) return null;
            var e = new GridViewCustomSortingEventArgs(_template, a, b);
            CustomSorting(this, e);
            return e.Handled ? e.SortResult : (int?)null;
        }

        /// <summary>Recomputes the visible rows and shows them.</summary>
        internal void RefreshView()
        {
            if (_updateCount > 0 || IsInitializing) return;
            if (_columnsDirty) RebuildColumns();
            _template.ComputeChildRows();
            _syncing = true;
            try
            {
                // Mono's virtual mode shows stale rows, so the rows are filled with their values.
                _grid.Rows.Clear();
                if (_grid.ColumnCount > 0 && _template.ChildRows.Count > 0)
                {
                    var rows = new DataGridViewRow[_template.ChildRows.Count];
                    for (int i = 0; i < rows.Length; i++)
                    {
                        rows[i] = new DataGridViewRow();
                        rows[i].CreateCells(_grid, ValuesOf(_template.ChildRows[i]));
                    }
                    _grid.Rows.AddRange(rows);
                }
                _grid.Invalidate();
            }
            finally { _syncing = false; }
            if (_currentRow != null && !_template.ChildRows.Contains(_currentRow))
                SetCurrentRow(_template.ChildRows.FirstOrDefault(), true);
            else MoveGridTo(_currentRow);
        }

        private void RebuildColumns()
        {
            _columnsDirty = false;
            _syncing = true;
            try
            {
                _grid.Rows.Clear();
                _grid.Columns.Clear();
                _shownColumns = _template.Columns.ToList();
                foreach (GridViewDataColumn c in _shownColumns)
                {
                    DataGridViewColumn dc;
                    if (c is GridViewCheckBoxColumn) dc = new DataGridViewCheckBoxColumn();
                    else if (c is GridViewImageColumn) dc = new DataGridViewImageColumn { ImageLayout = DataGridViewImageCellLayout.Zoom };
                    else dc = new DataGridViewTextBoxColumn();
                    dc.Name = c.Name;
                    dc.HeaderText = c.HeaderText;
                    dc.Width = Math.Max(c.MinWidth > 0 ? c.MinWidth : 5, c.Width);
                    dc.MinimumWidth = Math.Max(2, c.MinWidth);
                    dc.Visible = c.IsVisible;
                    dc.ReadOnly = c.ReadOnly;
                    dc.Tag = c;
                    dc.SortMode = DataGridViewColumnSortMode.Programmatic;
                    dc.DefaultCellStyle.Alignment = ToGridAlignment(c.TextAlignment);
                    dc.HeaderCell.Style.Alignment = ToGridAlignment(c.HeaderTextAlignment);
                    dc.DefaultCellStyle.WrapMode = c.WrapText ? DataGridViewTriState.True : DataGridViewTriState.False;
                    if (_template.AutoSizeColumnsMode == GridViewAutoSizeColumnsMode.Fill) dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                    _grid.Columns.Add(dc);
                }
                _grid.ColumnHeadersVisible = _template.ShowColumnHeaders;
                // Filled columns never scroll sideways (as in RadGridView); Mono rounds their widths up past the view, and
                // its horizontal bar would then toggle the vertical one, which resizes the columns, on every paint.
                _grid.ScrollBars = _template.AutoSizeColumnsMode == GridViewAutoSizeColumnsMode.Fill ? ScrollBars.Vertical : ScrollBars.Both;
                _grid.AllowUserToResizeColumns = _template.AllowColumnResize;
                _grid.AllowUserToOrderColumns = _template.AllowColumnReorder;
                ApplyReadOnly();
            }
            finally { _syncing = false; }
            if ((_template.EnableFiltering && _template.ShowFilteringRow) || _filterCells.Count > 0) ScheduleFilterCells();
        }

        /// <summary>As the grid's layout pass does, the filter cells are made after the current handler (which binds the data) is done.</summary>
        private void ScheduleFilterCells()
        {
            if (_filterCellsPending) return;
            _filterCellsPending = true;
            if (IsHandleCreated) BeginInvoke(new Action(CreateFilterCells));
        }

        private void CreateFilterCells()
        {
            if (!_filterCellsPending || IsDisposed) return;
            _filterCellsPending = false;
            foreach (var old in _filterCells.Values) old.Dispose();
            _filterCells.Clear();
            foreach (var old in _filterStrip.Controls.Cast<Control>().ToList()) old.Dispose();
            if (_template.EnableFiltering && _template.ShowFilteringRow)
            {
                var rowElement = new GridFilterRowElement { GridControl = this, RowInfo = MasterView.TableFilteringRow };
                BeginUpdate();
                try
                {
                    foreach (GridViewDataColumn col in _shownColumns.Where(c => c.IsVisible))
                    {
                        var create = new GridViewCreateCellEventArgs(rowElement, col, col.GetCellType(rowElement.RowInfo));
                        CreateCell?.Invoke(this, create);
                        if (create.CellElement == null) continue;
                        _filterCells[col] = create.CellElement;
                        var list = create.CellElement.FindDescendant<RadDropDownListElement>();
                        if (list != null) _filterStrip.Controls.Add(FilterBox(list, col));
                    }
                }
                finally { EndUpdate(); }
            }
            _filterStrip.Visible = _filterStrip.Controls.Count > 0;
            PlaceFilterBoxes();
        }

        /// <summary>A ComboBox kept in step with the filter cell's drop-down both ways.</summary>
        private ComboBox FilterBox(RadDropDownListElement list, GridViewDataColumn col)
        {
            var box = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Tag = col };
            bool sync = false;
            Action show = () =>
            {
                sync = true;
                try
                {
                    var texts = list.Items.Select(i => (object)i.Text).ToArray();
                    if (!box.Items.Cast<object>().SequenceEqual(texts)) { box.Items.Clear(); box.Items.AddRange(texts); }
                    box.SelectedIndex = list.SelectedIndex;
                }
                finally { sync = false; }
            };
            list.SelectedIndexChanged += (s, e) => show();
            list.ItemsChangedInternal += (s, e) => show();
            box.SelectedIndexChanged += (s, e) =>
            {
                if (sync) return;
                BeginUpdate();
                try { list.SelectedIndex = box.SelectedIndex; }
                finally { EndUpdate(); }
            };
            show();
            return box;
        }

        private void PlaceFilterBoxes()
        {
            if (_filterStrip.Controls.Count == 0) return;
            int x = (_grid.RowHeadersVisible ? _grid.RowHeadersWidth : 0) - _grid.HorizontalScrollingOffset;
            foreach (var dc in _grid.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).OrderBy(c => c.DisplayIndex))
            {
                var box = _filterStrip.Controls.Cast<Control>().FirstOrDefault(c => c.Tag == dc.Tag);
                box?.SetBounds(x + 1, 1, dc.Width - 2, _filterStrip.Height - 2);
                x += dc.Width;
            }
        }

        private void ApplyReadOnly()
        {
            _grid.ReadOnly = _template.ReadOnly || !_template.AllowEditRow;
        }

        private static DataGridViewContentAlignment ToGridAlignment(ContentAlignment a)
        {
            return (DataGridViewContentAlignment)(int)a;
        }
        #endregion

        #region DataGridView bridge
        private object[] ValuesOf(GridViewRowInfo row)
        {
            var values = new object[_shownColumns.Count];
            for (int c = 0; c < values.Length; c++)
            {
                GridViewDataColumn col = _shownColumns[c];
                object v = row.Cells[col].Value;
                if (col is GridViewCheckBoxColumn) values[c] = v is bool ? v : (object)false;
                else if (col is GridViewImageColumn) values[c] = v as Image;
                else values[c] = v;
            }
            return values;
        }

        private void OnGridCellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            if (_syncing) return;
            GridViewRowInfo row = RowAt(e.RowIndex);
            GridViewDataColumn col = ColumnAt(e.ColumnIndex);
            if (row == null || col == null) return;
            object value = _grid.Rows[e.RowIndex].Cells[e.ColumnIndex].Value;
            if (value is string s && col.DataType != typeof(string))
            {
                if (string.IsNullOrWhiteSpace(s)) value = null;
                else value = GridViewRowInfo.ConvertTo(s, col.DataType);
            }
            _syncing = true;
            try { row.Cells[col].Value = value; }
            finally { _syncing = false; }
            var args = new GridViewCellEventArgs(row, col, null);
            ValueChanged?.Invoke(this, args);
            CellValueChanged?.Invoke(this, args);
        }

        private void OnCellBeginEdit(object sender, DataGridViewCellCancelEventArgs e)
        {
            var col = ColumnAt(e.ColumnIndex);
            if (col != null && col.ReadOnly) { e.Cancel = true; return; }
            var args = new GridViewCellCancelEventArgs(RowAt(e.RowIndex), col, null);
            CellBeginEdit?.Invoke(this, args);
            e.Cancel = args.Cancel;
        }

        private GridDataCellElement FormatCellFor(GridViewDataColumn col)
        {
            GridDataCellElement el;
            if (!_formatCells.TryGetValue(col, out el))
            {
                el = new GridDataCellElement(col, _rowElement);
                _formatCells[col] = el;
            }
            return el;
        }

        private GridCellElement CustomCellFor(GridViewRowInfo row, GridViewDataColumn col)
        {
            Type type = col.GetCellType(row);
            var create = new GridViewCreateCellEventArgs(_rowElement, col, type);
            CreateCell?.Invoke(this, create);
            if (create.CellElement == null && (create.CellType == null || create.CellType == typeof(GridDataCellElement))) return null;
            var key = Tuple.Create(row, (GridViewColumn)col);
            GridCellElement el;
            if (_customCells.TryGetValue(key, out el)) return el;
            var rowElement = new GridDataRowElement { GridControl = this, RowInfo = row };
            el = create.CellElement ?? (GridCellElement)Activator.CreateInstance(create.CellType, col, rowElement);
            el.RowElement = rowElement;
            _customCells[key] = el;
            return el;
        }

        private void OnCellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            GridViewRowInfo row = RowAt(e.RowIndex);
            GridViewDataColumn col = ColumnAt(e.ColumnIndex);
            if (row == null || col == null) return;
            GridCellElement el = CustomCellFor(row, col) ?? FormatCellFor(col);
            el.RowElement.RowInfo = row;
            el.SetContentFrom(row.Cells[col].Value);
            string before = el.Text;
            var args = new CellFormattingEventArgs(el);
            CellFormatting?.Invoke(this, args);
            ViewCellFormatting?.Invoke(this, args);
            if (!(col is GridViewCheckBoxColumn) && !(col is GridViewImageColumn))
            {
                e.Value = el.Text;
                e.FormattingApplied = true;
            }
            if (el.IsLocalValue(VisualElement.BackColorProperty) && !el.BackColor.IsEmpty) e.CellStyle.BackColor = el.BackColor;
            if (el.IsLocalValue(VisualElement.ForeColorProperty) && !el.ForeColor.IsEmpty) e.CellStyle.ForeColor = el.ForeColor;
            if (el.IsLocalValue(VisualElement.FontProperty) && el.Font != null) e.CellStyle.Font = el.Font;
        }

        private void OnRowPrePaint(object sender, DataGridViewRowPrePaintEventArgs e)
        {
            GridViewRowInfo row = RowAt(e.RowIndex);
            if (row == null || (RowFormatting == null && ViewRowFormatting == null)) return;
            _rowElement.RowInfo = row;
            var args = new RowFormattingEventArgs(_rowElement);
            RowFormatting?.Invoke(this, args);
            ViewRowFormatting?.Invoke(this, args);
            if (_rowElement.IsLocalValue(VisualElement.BackColorProperty) && !_rowElement.BackColor.IsEmpty)
                _grid.Rows[e.RowIndex].DefaultCellStyle.BackColor = _rowElement.BackColor;
            else _grid.Rows[e.RowIndex].DefaultCellStyle.BackColor = Color.Empty;
        }

        /// <summary>Draws custom cell elements (progress bars, images) over the cell background.</summary>
        private void OnCellPainting(object sender, DataGridViewCellPaintingEventArgs e)
        {
            GridViewRowInfo row = RowAt(e.RowIndex);
            GridViewDataColumn col = ColumnAt(e.ColumnIndex);
            if (row == null || col == null) return;
            var key = Tuple.Create(row, (GridViewColumn)col);
            GridCellElement el;
            if (!_customCells.TryGetValue(key, out el)) return;
            // Mono hands a cell of a selected row no Selected state, so that row's white text would vanish.
            bool selected = (e.State & DataGridViewElementStates.Selected) != 0 || _grid.Rows[e.RowIndex].Selected;
            using (var b = new SolidBrush(selected ? e.CellStyle.SelectionBackColor : e.CellStyle.BackColor)) e.Graphics.FillRectangle(b, e.CellBounds);
            Rectangle r = new Rectangle(e.CellBounds.X + 2, e.CellBounds.Y + 2, e.CellBounds.Width - 5, e.CellBounds.Height - 5);
            bool drewText = false;
            foreach (RadElement child in el.Children)
            {
                if (child.Visibility != ElementVisibility.Visible) continue;
                if (child is RadProgressBarElement pb)
                {
                    int range = Math.Max(1, pb.Maximum - pb.Minimum);
                    int w = (int)((long)Math.Max(0, pb.Value1 - pb.Minimum) * r.Width / range);
                    using (var b = new SolidBrush(Color.FromArgb(235, 235, 235))) e.Graphics.FillRectangle(b, r);
                    if (w > 0) using (var b = new SolidBrush(RadPaint.Or(pb.IndicatorElement1.BackColor, Color.FromArgb(6, 176, 37)))) e.Graphics.FillRectangle(b, new Rectangle(r.X, r.Y, w, r.Height));
                    e.Graphics.DrawRectangle(Pens.Gray, r);
                    TextRenderer.DrawText(e.Graphics, pb.Text, e.CellStyle.Font, r, RadPaint.Or(pb.TextElement.ForeColor, RadPaint.Or(pb.ForeColor, e.CellStyle.ForeColor)), TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix);
                    drewText = true;
                }
                else if (child is ImagePrimitive ip && ip.Image != null)
                {
                    Size s = RadPaint.ImageSize(ip.Image, ip, r.Size);
                    e.Graphics.DrawImage(ip.Image, RadPaint.Align(r, s, ContentAlignment.MiddleCenter));
                    drewText = true;
                }
            }
            if (!drewText && !(el.ColumnInfo is GridViewImageColumn))
                TextRenderer.DrawText(e.Graphics, el.Text, e.CellStyle.Font, r, RadPaint.Or(el.IsLocalValue(VisualElement.ForeColorProperty) ? el.ForeColor : Color.Empty, e.CellStyle.ForeColor), RadPaint.Flags(col.TextAlignment, false));
            e.Paint(e.ClipBounds, DataGridViewPaintParts.Border);
            e.Handled = true;
        }

        private void OnColumnHeaderMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            if (e.Button != MouseButtons.Left) return;
            GridViewDataColumn col = ColumnAt(e.ColumnIndex);
            if (col == null || !_template.EnableSorting || !col.AllowSort) return;
            var sorts = _template.SortDescriptors;
            SortDescriptor existing = sorts.FirstOrDefault(s => s.PropertyName == col.Name);
            var newList = new List<SortDescriptor>();
            if (existing == null) newList.Add(new SortDescriptor(col.Name, ListSortDirection.Ascending));
            else if (existing.Direction == ListSortDirection.Ascending) newList.Add(new SortDescriptor(col.Name, ListSortDirection.Descending));
            var changing = new GridViewCollectionChangingEventArgs(_template, NotifyCollectionChangedAction.Reset, newList, sorts.ToList());
            SortChanging?.Invoke(this, changing);
            if (changing.Cancel) return;
            sorts.BeginUpdate();
            sorts.Clear();
            foreach (var s in newList) sorts.Add(s);
            sorts.EndUpdate();
            for (int i = 0; i < _grid.ColumnCount; i++)
                _grid.Columns[i].HeaderCell.SortGlyphDirection = i != e.ColumnIndex || newList.Count == 0 ? SortOrder.None
                    : newList[0].Direction == ListSortDirection.Ascending ? SortOrder.Ascending : SortOrder.Descending;
        }

        private void OnCellMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left && e.RowIndex >= 0)
                CellClick?.Invoke(this, new GridViewCellEventArgs(RowAt(e.RowIndex), ColumnAt(e.ColumnIndex), null));
            if (e.Button != MouseButtons.Right) return;
            GridViewDataColumn col = ColumnAt(e.ColumnIndex);
            GridViewRowInfo row = RowAt(e.RowIndex);
            if (row != null && e.RowIndex >= 0 && e.ColumnIndex >= 0 && !_grid.Rows[e.RowIndex].Selected)
            {
                CurrentRow = row;
            }
            IContextMenuProvider provider;
            if (e.RowIndex < 0) provider = new GridHeaderCellElement(col, _rowElement);
            else if (e.ColumnIndex < 0) provider = new GridRowHeaderCellElement(null, new GridDataRowElement { GridControl = this, RowInfo = row });
            else provider = (IContextMenuProvider)CustomCellFor(row, col) ?? new GridDataCellElement(col, new GridDataRowElement { GridControl = this, RowInfo = row });
            var menu = new RadDropDownMenu();
            if (_template.ClipboardCopyMode != GridViewClipboardCopyMode.Disable)
            {
                var copy = new RadMenuItem("Copy");
                copy.Click += (s, a) => Copy();
                menu.Items.Add(copy);
            }
            var args = new ContextMenuOpeningEventArgs(provider, menu);
            ContextMenuOpening?.Invoke(this, args);
            if (!args.Cancel && args.ContextMenu != null && args.ContextMenu.Items.Count > 0)
                args.ContextMenu.Show(_grid, _grid.PointToClient(Cursor.Position));
        }
        #endregion

        #region clipboard and layout
        /// <summary>Copies the selected rows (with header text when the copy mode says so) as tab-separated text.</summary>
        public void Copy()
        {
            if (_template.ClipboardCopyMode == GridViewClipboardCopyMode.Disable) return;
            var cols = _shownColumns.Where(c => c.IsVisible).ToList();
            var sb = new StringBuilder();
            if (_template.ClipboardCopyMode == GridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText)
                sb.AppendLine(string.Join("\t", cols.Select(c => c.HeaderText)));
            foreach (var row in SelectedRows)
                sb.AppendLine(string.Join("\t", cols.Select(c => c.FormatValue(row.Cells[c].Value))));
            var data = new DataObject();
            data.SetText(sb.ToString());
            var args = new GridViewClipboardEventArgs(false, DataFormats.Text, data, _template);
            Copying?.Invoke(this, args);
            if (args.Cancel) return;
            try { Clipboard.SetDataObject(data, true); } catch (Exception) { }
        }

        public void BestFitColumns()
        {
            _grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells);
        }

        public void BestFitColumns(BestFitColumnMode mode) { BestFitColumns(); }

        internal void BestFitColumn(GridViewColumn column)
        {
            int idx = _shownColumns.IndexOf(column as GridViewDataColumn);
            if (idx >= 0) _grid.AutoResizeColumn(idx, DataGridViewAutoSizeColumnMode.AllCells);
        }

        public void LoadLayout(string fileName) { }
        public void SaveLayout(string fileName) { }
        public void CancelEdit() { _grid.CancelEdit(); }
        public bool EndEdit() { return _grid.EndEdit(); }
        public void BeginEdit() { _grid.BeginEdit(true); }
        public IInputEditor ActiveEditor { get { return null; } }
        public bool IsInEditMode { get { return _grid.IsCurrentCellInEditMode; } }

        public override Color BackColor { get { return base.BackColor; } set { base.BackColor = value; if (_grid != null && !value.IsEmpty && value.A > 0) _grid.BackgroundColor = value; } }
        public override Font Font { get { return base.Font; } set { base.Font = value; if (_grid != null) _grid.Font = value; } }
        #endregion

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (_filterCellsPending) BeginInvoke(new Action(CreateFilterCells));
            RefreshView();
        }

        /// <summary>
        /// A DataGridView with double buffering. Mono re-binds its rows as its window or binding context is made, moving the
        /// current cell off and back to the first row; the grid hears of that once, after it, not of the two moves.
        /// </summary>
        private class InnerDataGridView : DataGridView
        {
            private int _binding;
            public InnerDataGridView() { DoubleBuffered = true; }

            protected override void OnHandleCreated(EventArgs e) { Rebind(() => base.OnHandleCreated(e)); }
            protected override void OnBindingContextChanged(EventArgs e) { Rebind(() => base.OnBindingContextChanged(e)); }

            private void Rebind(Action rebind)
            {
                _binding++;
                try { rebind(); }
                finally { _binding--; }
                base.OnCurrentCellChanged(EventArgs.Empty);
            }

            protected override void OnCurrentCellChanged(EventArgs e) { if (_binding == 0) base.OnCurrentCellChanged(e); }
        }
    }
}

namespace Telerik.WinControls.UI.Localization
{
    /// <summary>Base of the grid localization providers; the current provider gives the grid texts.</summary>
    public class RadGridLocalizationProvider : Telerik.WinControls.Localization.LocalizationProvider<RadGridLocalizationProvider>
    {
        public override string GetLocalizedString(string id) { return id; }
    }

    public static class RadGridStringId
    {
        public const string FilterFunctionContains = "FilterFunctionContains";
        public const string CopyMenuItem = "CopyMenuItem";
    }
}

namespace Telerik.WinControls.Localization
{
    /// <summary>Holds the current localization provider of a control family.</summary>
    public abstract class LocalizationProvider<T> where T : LocalizationProvider<T>, new()
    {
        private static T _current;

        public static T CurrentProvider
        {
            get { return _current ?? (_current = new T()); }
            set { _current = value; CurrentProviderChanged?.Invoke(null, EventArgs.Empty); }
        }

        public static event EventHandler CurrentProviderChanged;

        public abstract string GetLocalizedString(string id);
    }
}
