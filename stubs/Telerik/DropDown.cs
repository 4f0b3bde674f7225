// Stands in for Telerik UI for WinForms (RadDropDownList, RadDropDownListElement, RadListDataItem, the
// auto-complete helpers, RadMultiColumnComboBox and RadCheckedListBox). Own code written from the callers in
// this tree: a text box with a drop-down button and a pop-up list (or grid) that selects items and raises
// SelectedIndexChanged / SelectedValueChanged.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Telerik.WinControls.Data;
using Telerik.WinControls.Enumerations;
using Telerik.WinControls.UI.Data;

namespace Telerik.WinControls.UI.Data
{
    public class PositionChangedEventArgs : EventArgs
    {
        public PositionChangedEventArgs(int position) { Position = position; }
        public int Position { get; private set; }
    }

    public delegate void PositionChangedEventHandler(object sender, PositionChangedEventArgs e);

    public class PositionChangingCancelEventArgs : CancelEventArgs
    {
        public PositionChangingCancelEventArgs(int position) { Position = position; }
        public int Position { get; private set; }
    }

    public delegate void PositionChangingEventHandler(object sender, PositionChangingCancelEventArgs e);
}

namespace Telerik.WinControls.UI
{
    public enum SuggestMode { StartsWith, Contains }
    public enum CheckOnClickMode { Off, FirstClick, SecondClick }

    public class RadListDataItem : RadItem
    {
        private object _value;
        private bool _hasValue;

        public RadListDataItem() { }
        public RadListDataItem(string text) { Text = text; }
        public RadListDataItem(string text, object value) { Text = text; Value = value; }

        public object Value { get { return _hasValue ? _value : (DataBoundItem ?? Text); } set { _value = value; _hasValue = true; } }
        public object DataBoundItem { get; internal set; }
        /// <summary>The value shown for the item: the display member's value of a bound item, else the text.</summary>
        public object DisplayValue { get { return _hasDisplayValue ? _displayValue : Text; } internal set { _displayValue = value; _hasDisplayValue = true; } }
        private object _displayValue;
        private bool _hasDisplayValue;
        public Image Image { get; set; }
        public bool Selected { get; set; }
        public bool Active { get; set; }
        public int Height { get; set; }
        public RadDropDownListElement Owner { get; internal set; }
        public int RowIndex { get { return Owner == null ? -1 : Owner.Items.IndexOf(this); } }
        public override string ToString() { return Text; }
    }

    public class RadListDataItemCollection : Collection<RadListDataItem>
    {
        private readonly RadDropDownListElement _owner;
        internal RadListDataItemCollection(RadDropDownListElement owner) { _owner = owner; }

        public RadListDataItem Add(string text) { var i = new RadListDataItem(text); Add(i); return i; }
        public bool Contains(string text) { return this.Any(i => i.Text == text); }
        public void AddRange(IEnumerable<RadListDataItem> items) { foreach (var i in items.ToList()) Add(i); }
        public void AddRange(params RadListDataItem[] items) { foreach (var i in items) Add(i); }
        public void AddRange(params string[] texts) { foreach (var t in texts) Add(t); }
        public void BeginUpdate() { _owner.SuspendNotify++; }
        public void EndUpdate() { _owner.SuspendNotify--; _owner.ItemsChanged(); }

        protected override void InsertItem(int index, RadListDataItem item)
        {
            if (_owner.IsBound) throw new InvalidOperationException("Items cannot be added while a DataSource is set.");
            item.Owner = _owner;
            base.InsertItem(index, item);
            _owner.ItemsChanged();
        }

        protected override void RemoveItem(int index) { base.RemoveItem(index); _owner.ItemsChanged(); }
        protected override void ClearItems() { base.ClearItems(); _owner.ItemsChanged(); }
        internal void SetAll(IEnumerable<RadListDataItem> items)
        {
            base.ClearItems();
            foreach (var i in items) { i.Owner = _owner; base.InsertItem(Count, i); }
        }
    }

    public class AutoCompleteAppendHelper
    {
        internal AutoCompleteAppendHelper(RadDropDownListElement owner) { Owner = owner; }
        public RadDropDownListElement Owner { get; private set; }
        public bool LimitToList { get; set; }

        /// <summary>Selects the first item whose text starts with the given text and shows that text.</summary>
        public void SearchForStringInList(string text)
        {
            int idx = Owner.FindString(text);
            if (idx >= 0) Owner.SelectedIndex = idx;
            else if (!LimitToList) Owner.Text = text;
        }
    }

    public class AutoCompleteSuggestHelper
    {
        internal AutoCompleteSuggestHelper(RadDropDownListElement owner) { Owner = owner; }
        public RadDropDownListElement Owner { get; private set; }
        public SuggestMode SuggestMode { get; set; }
        public int DropDownHeight { get; set; }
    }

    public class RadDropDownListEditableAreaElement : LightVisualElement
    {
        private readonly RadDropDownListElement _owner;
        internal RadDropDownListEditableAreaElement(RadDropDownListElement owner) { _owner = owner; }
        public new ContentAlignment TextAlignment
        {
            get { return base.TextAlignment; }
            set
            {
                base.TextAlignment = value;
                var tb = _owner.TextBox.TextBoxItem.TextBoxControl;
                tb.TextAlign = value == ContentAlignment.MiddleRight || value == ContentAlignment.TopRight || value == ContentAlignment.BottomRight ? HorizontalAlignment.Right
                    : value == ContentAlignment.MiddleCenter || value == ContentAlignment.TopCenter || value == ContentAlignment.BottomCenter ? HorizontalAlignment.Center : HorizontalAlignment.Left;
            }
        }
    }

    public class RadDropDownTextBoxElement : RadTextBoxElement
    {
        internal RadDropDownTextBoxElement(RadTextBoxItem item) : base(item) { }
    }

    public class ListBindingCompleteEventArgs : EventArgs
    {
        public ListBindingCompleteEventArgs(ListChangedType type) { ListChangedType = type; }
        public ListChangedType ListChangedType { get; private set; }
    }

    public delegate void ListBindingCompleteEventHandler(object sender, ListBindingCompleteEventArgs e);

    public class ListItemDataBindingEventArgs : EventArgs
    {
        public ListItemDataBindingEventArgs(RadListDataItem item) { NewItem = item; }
        public RadListDataItem NewItem { get; set; }
    }

    public delegate void ListItemDataBindingEventHandler(object sender, ListItemDataBindingEventArgs args);

    /// <summary>The list model of a drop-down: items, binding, selection and the editable text.</summary>
    public class RadDropDownListElement : LightVisualElement
    {
        private readonly RadListDataItemCollection _items;
        private readonly RadDropDownTextBoxElement _textBox;
        private object _dataSource;
        private string _displayMember = "", _valueMember = "";
        private int _selectedIndex = -1;
        private bool _settingText;
        private RadDropDownStyle _style = RadDropDownStyle.DropDown;
        private IBindingList _bindingList;
        internal int SuspendNotify;

        public RadDropDownListElement() : this(new TextBox()) { }

        internal RadDropDownListElement(TextBox textBox)
        {
            _items = new RadListDataItemCollection(this);
            _textBox = new RadDropDownTextBoxElement(new RadTextBoxItem(textBox));
            // As in the real element, the border comes first among the children.
            Children.Add(new Primitives.BorderPrimitive());
            Children.Add(_textBox);
            EditableElement = new RadDropDownListEditableAreaElement(this);
            Children.Add(EditableElement);
            AutoCompleteAppend = new AutoCompleteAppendHelper(this);
            AutoCompleteSuggest = new AutoCompleteSuggestHelper(this);
            textBox.TextChanged += (s, e) =>
            {
                if (_settingText) return;
                OnTextChanged(e);
                if (_style == RadDropDownStyle.DropDown)
                {
                    int idx = FindStringExact(textBox.Text);
                    if (idx >= 0 && idx != _selectedIndex) SetSelectedIndex(idx, false);
                }
            };
        }

        public event PositionChangedEventHandler SelectedIndexChanged;
        public event PositionChangingEventHandler SelectedIndexChanging;
        public event EventHandler SelectedValueChanged;
        public event ListItemDataBindingEventHandler ItemDataBinding;
        public event EventHandler ItemDataBound;
        public event ListBindingCompleteEventHandler DataBindingComplete;
        public event CancelEventHandler PopupOpening;
        public event EventHandler PopupOpened;
        public event EventHandler PopupClosed;

        public RadListDataItemCollection Items { get { return _items; } }
        public RadDropDownTextBoxElement TextBox { get { return _textBox; } }
        public RadDropDownListEditableAreaElement EditableElement { get; private set; }
        public AutoCompleteAppendHelper AutoCompleteAppend { get; private set; }
        public AutoCompleteSuggestHelper AutoCompleteSuggest { get; private set; }
        public AutoCompleteMode AutoCompleteMode { get; set; }
        public BindingContext BindingContext { get; set; }
        public int DropDownWidth { get; set; } = -1;
        public int DropDownHeight { get; set; }
        public int DefaultItemsCountInDropDown { get; set; } = 6;
        public int MaxDropDownItems { get; set; }
        public Size DropDownMinSize { get; set; }
        public Size DropDownMaxSize { get; set; }
        public bool DropDownAnimationEnabled { get; set; }
        public SizingMode DropDownSizingMode { get; set; }
        public bool IsPopupOpen { get; internal set; }
        internal bool IsBound { get { return _dataSource != null; } }
        public string NullText { get { return _textBox.NullText; } set { _textBox.NullText = value; } }
        public int SelectionStart { get { return _textBox.SelectionStart; } set { _textBox.SelectionStart = value; } }
        public int SelectionLength { get { return _textBox.SelectionLength; } set { _textBox.SelectionLength = value; } }

        private SortStyle _sortStyle;
        public SortStyle SortStyle { get { return _sortStyle; } set { _sortStyle = value; if (IsBound) Rebind(); else ApplySort(); } }

        public RadDropDownStyle DropDownStyle
        {
            get { return _style; }
            set { _style = value; _textBox.TextBoxItem.TextBoxControl.ReadOnly = value == RadDropDownStyle.DropDownList; }
        }

        public override string Text
        {
            get { return _textBox.TextBoxItem.TextBoxControl.Text; }
            set
            {
                if (_style == RadDropDownStyle.DropDownList)
                {
                    int idx = FindStringExact(value);
                    SelectedIndex = idx;
                    return;
                }
                _textBox.TextBoxItem.TextBoxControl.Text = value ?? "";
            }
        }

        public object DataSource
        {
            get { return _dataSource; }
            set
            {
                if (_bindingList != null) _bindingList.ListChanged -= OnListChanged;
                _bindingList = null;
                _dataSource = value;
                Rebind();
            }
        }

        public string DisplayMember { get { return _displayMember; } set { if (_displayMember == (value ?? "")) return; _displayMember = value ?? ""; if (IsBound) Rebind(); } }

        private string _formatString = "";

        /// <summary>Format of the shown text of bound items: a composite format ("{0:N1}") or a plain one ("N1").</summary>
        public string FormatString { get { return _formatString; } set { _formatString = value ?? ""; if (IsBound) Rebind(); } }

        private string Format(object value)
        {
            if (string.IsNullOrEmpty(_formatString)) return Convert.ToString(value);
            if (_formatString.Contains("{0")) return string.Format(_formatString, value);
            return value is IFormattable f ? f.ToString(_formatString, null) : Convert.ToString(value);
        }

        public int ItemHeight { get; set; } = 18;
        public RadListElement ListElement { get; } = new RadListElement();
        /// <summary>The pop-up of the list; its Width, when set while the pop-up opens, is the list's width.</summary>
        public DropDownPopupForm Popup { get; } = new DropDownPopupForm();
        public string ValueMember { get { return _valueMember; } set { if (_valueMember == (value ?? "")) return; _valueMember = value ?? ""; if (IsBound) Rebind(); } }

        private void Rebind()
        {
            object oldValue = SelectedValue;
            _selectedIndex = -1;
            var list = new List<RadListDataItem>();
            if (_dataSource != null)
            {
                object data = BindingHelper.GetList(_dataSource, null);
                _bindingList = data as IBindingList;
                if (_bindingList != null) { _bindingList.ListChanged -= OnListChanged; _bindingList.ListChanged += OnListChanged; }
                PropertyDescriptorCollection props = BindingHelper.GetProperties(_dataSource, null);
                PropertyDescriptor dp = string.IsNullOrEmpty(_displayMember) ? null : props.Find(_displayMember, true);
                PropertyDescriptor vp = string.IsNullOrEmpty(_valueMember) ? null : props.Find(_valueMember, true);
                if (data is IEnumerable e)
                    foreach (object o in e)
                    {
                        object display = dp != null ? dp.GetValue(o) : o;
                        var item = new RadListDataItem(Format(display)) { DataBoundItem = o, DisplayValue = display };
                        item.Value = vp != null ? vp.GetValue(o) : o;
                        var args = new ListItemDataBindingEventArgs(item);
                        ItemDataBinding?.Invoke(this, args);
                        list.Add(args.NewItem ?? item);
                    }
            }
            _items.SetAll(list);
            ApplySort();
            ItemsChanged();
            if (_dataSource != null)
            {
                // As on binding, the first item is selected.
                if (_items.Count > 0) SetSelectedIndex(0, true);
                else SetSelectedIndex(-1, true);
                ItemDataBound?.Invoke(this, EventArgs.Empty);
                DataBindingComplete?.Invoke(this, new ListBindingCompleteEventArgs(ListChangedType.Reset));
            }
            else if (oldValue != null) SetSelectedIndex(-1, true);
        }

        private void ApplySort()
        {
            if (_sortStyle == SortStyle.None) return;
            var sorted = _sortStyle == SortStyle.Ascending ? _items.OrderBy(i => i.Text, StringComparer.CurrentCulture).ToList() : _items.OrderByDescending(i => i.Text, StringComparer.CurrentCulture).ToList();
            RadListDataItem sel = SelectedItem;
            _items.SetAll(sorted);
            _selectedIndex = sel == null ? -1 : _items.IndexOf(sel);
        }

        private void OnListChanged(object sender, ListChangedEventArgs e)
        {
            object v = SelectedValue;
            Rebind();
            if (v != null) SelectedValue = v;
        }

        internal event EventHandler ItemsChangedInternal;

        internal void ItemsChanged()
        {
            if (SuspendNotify > 0) return;
            if (_selectedIndex >= _items.Count) SetSelectedIndex(-1, true);
            ItemsChangedInternal?.Invoke(this, EventArgs.Empty);
        }

        public int SelectedIndex
        {
            get { return _selectedIndex; }
            set { SetSelectedIndex(value, true); }
        }

        internal void SetSelectedIndex(int index, bool setText)
        {
            if (index < -1 || index >= _items.Count) index = -1;
            if (index == _selectedIndex)
            {
                if (setText) ShowSelectedText();
                return;
            }
            var changing = new PositionChangingCancelEventArgs(index);
            SelectedIndexChanging?.Invoke(this, changing);
            if (changing.Cancel) return;
            object oldValue = SelectedValue;
            if (_selectedIndex >= 0 && _selectedIndex < _items.Count) _items[_selectedIndex].Selected = false;
            _selectedIndex = index;
            if (index >= 0) _items[index].Selected = true;
            if (setText) ShowSelectedText();
            SelectedIndexChanged?.Invoke(this, new PositionChangedEventArgs(index));
            if (!Equals(oldValue, SelectedValue)) SelectedValueChanged?.Invoke(this, EventArgs.Empty);
        }

        private void ShowSelectedText()
        {
            _settingText = true;
            try
            {
                string text = _selectedIndex >= 0 ? _items[_selectedIndex].Text : (_style == RadDropDownStyle.DropDownList ? "" : null);
                if (text != null && _textBox.TextBoxItem.TextBoxControl.Text != text)
                {
                    _textBox.TextBoxItem.TextBoxControl.Text = text;
                    OnTextChanged(EventArgs.Empty);
                }
            }
            finally { _settingText = false; }
        }

        public RadListDataItem SelectedItem
        {
            get { return _selectedIndex >= 0 && _selectedIndex < _items.Count ? _items[_selectedIndex] : null; }
            set { SelectedIndex = value == null ? -1 : _items.IndexOf(value); }
        }

        public object SelectedValue
        {
            get { return SelectedItem?.Value; }
            set
            {
                int idx = -1;
                for (int i = 0; i < _items.Count; i++)
                {
                    object v = _items[i].Value;
                    if (Equals(v, value) || (v != null && value != null && Convert.ToString(v) == Convert.ToString(value) && (IsNumeric(v) == IsNumeric(value))))
                    { idx = i; break; }
                }
                // A value no item holds leaves the selection as it is (the MTR calculator's shape list relies on it).
                if (idx < 0 && value != null) return;
                SelectedIndex = idx;
            }
        }

        private static bool IsNumeric(object o) { return o is IConvertible && !(o is string) && !(o is char) && !(o is bool) && !(o is DateTime); }

        public int FindStringExact(string text)
        {
            for (int i = 0; i < _items.Count; i++) if (string.Equals(_items[i].Text, text, StringComparison.CurrentCultureIgnoreCase)) return i;
            return -1;
        }

        public int FindStringExact(string text, int startIndex)
        {
            for (int i = Math.Max(0, startIndex); i < _items.Count; i++) if (string.Equals(_items[i].Text, text, StringComparison.CurrentCultureIgnoreCase)) return i;
            return -1;
        }

        public int FindString(string text)
        {
            if (string.IsNullOrEmpty(text)) return -1;
            for (int i = 0; i < _items.Count; i++)
            {
                string t = _items[i].Text ?? "";
                bool match = AutoCompleteSuggest.SuggestMode == SuggestMode.Contains ? t.IndexOf(text, StringComparison.CurrentCultureIgnoreCase) >= 0 : t.StartsWith(text, StringComparison.CurrentCultureIgnoreCase);
                if (match) return i;
            }
            return -1;
        }

        public void SelectAll() { _textBox.TextBoxItem.SelectAll(); }

        internal bool RaisePopupOpening()
        {
            var c = new CancelEventArgs();
            PopupOpening?.Invoke(this, c);
            return !c.Cancel;
        }

        internal void RaisePopupOpened() { IsPopupOpen = true; PopupOpened?.Invoke(this, EventArgs.Empty); }
        internal void RaisePopupClosed() { IsPopupOpen = false; PopupClosed?.Invoke(this, EventArgs.Empty); }

        internal Action ShowPopupAction;
        public void ShowPopup() { ShowPopupAction?.Invoke(); }
        public void ClosePopup() { }
        public void ClosePopup(RadPopupCloseReason reason) { }
    }

    public enum SizingMode { None, RightBottom, UpDown, UpDownAndRightBottom }

    /// <summary>The list inside a drop-down's pop-up, with its vertical scroll bar.</summary>
    public class RadListElement : LightVisualElement
    {
        public RadListElement()
        {
            VScrollBar.Size = new Size(SystemInformation.VerticalScrollBarWidth, 0);
            Children.Add(VScrollBar);
        }
        public RadScrollBarElement VScrollBar { get; } = new RadScrollBarElement();
    }

    /// <summary>The size of a drop-down's pop-up.</summary>
    public class DropDownPopupForm
    {
        public int Width { get; set; }
        public int Height { get; set; }
    }

    /// <summary>A text box with a drop-down button; the concrete controls fill the pop-up.</summary>
    public abstract class DropDownHost : RadControl
    {
        protected readonly TextBox Box = new TextBox { BorderStyle = BorderStyle.None };
        private readonly Button _arrow = new Button { FlatStyle = FlatStyle.Flat, Dock = DockStyle.Right, Width = 17, TabStop = false, Text = "\u25BE" };
        private ToolStripDropDown _popup;

        protected DropDownHost()
        {
            SetStyle(ControlStyles.Selectable, true);
            _arrow.FlatAppearance.BorderSize = 0;
            _arrow.Font = new Font(FontFamily.GenericSansSerif, 7f);
            Box.Dock = DockStyle.Fill;
            Padding = new Padding(3, 3, 1, 1);
            BackColor = SystemColors.Window;
            Controls.Add(Box);
            Controls.Add(_arrow);
            _arrow.Click += (s, e) => TogglePopup();
            Box.Click += (s, e) => { if (Box.ReadOnly) TogglePopup(); };
            Box.KeyDown += (s, e) =>
            {
                if (e.KeyCode == Keys.F4 || (e.Alt && e.KeyCode == Keys.Down)) { TogglePopup(); e.Handled = true; }
                else OnBoxKeyDown(e);
                if (!e.Handled) OnKeyDown(e);
            };
            Box.KeyUp += (s, e) => OnKeyUp(e);
            Box.KeyPress += (s, e) => OnKeyPress(e);
            Box.LostFocus += (s, e) => OnLostFocus(e);
            Box.GotFocus += (s, e) => OnGotFocus(e);
            Size = new Size(125, 20);
        }

        protected virtual void OnBoxKeyDown(KeyEventArgs e) { }

        protected abstract Control CreatePopupContent();
        protected virtual bool BeforePopup() { return true; }
        protected virtual void AfterPopupClosed() { }

        public bool IsPopupOpen { get { return _popup != null && _popup.Visible; } }

        protected void TogglePopup()
        {
            if (IsPopupOpen) { ClosePopup(); return; }
            ShowPopup();
        }

        public void ShowPopup()
        {
            if (!Enabled || !BeforePopup()) return;
            Control content = CreatePopupContent();
            if (content == null) return;
            _popup?.Dispose();
            _popup = new Popup { Padding = Padding.Empty, AutoClose = true };
            var host = new ToolStripControlHost(content) { Padding = Padding.Empty, Margin = Padding.Empty, AutoSize = false, Size = content.Size };
            _popup.Items.Add(host);
            _popup.Closed += (s, e) => AfterPopupClosed();
            _popup.Show(this, new Point(0, Height));
        }

        public void ClosePopup() { _popup?.Close(); }

        /// <summary>
        /// Mono's ToolStripDropDown takes the keyboard when shown and gives it back when dismissed (Escape, a click
        /// outside its bounds), not when closed after a choice in its list; an item click gives it back. Otherwise the
        /// keys typed next are dropped while the clicks that focus a field fall where the list lay (d_M1 under the
        /// transmission element's type list kept its 0.1 mm).
        /// </summary>
        private sealed class Popup : ToolStripDropDown
        {
            protected override void OnClosed(ToolStripDropDownClosedEventArgs e) { OnItemClicked(new ToolStripItemClickedEventArgs(null)); base.OnClosed(e); }
        }

        public override Color BackColor { get { return base.BackColor; } set { base.BackColor = value; Box.BackColor = value; } }
        public override Color ForeColor { get { return base.ForeColor; } set { base.ForeColor = value; Box.ForeColor = value; } }

        protected override void OnGotFocus(EventArgs e)
        {
            base.OnGotFocus(e);
            if (!Box.Focused) Box.Focus();
        }

        public override Size GetPreferredSize(Size proposedSize)
        {
            return new Size(Width, Box.PreferredHeight + Padding.Vertical + 2);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            using (var p = new Pen(Box.Focused ? SystemColors.Highlight : Color.FromArgb(171, 173, 179))) e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1);
        }

        protected override void OnEnabledChanged(EventArgs e)
        {
            base.OnEnabledChanged(e);
            Box.Enabled = Enabled;
            _arrow.Enabled = Enabled;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) _popup?.Dispose();
            base.Dispose(disposing);
        }
    }

    public class RadDropDownList : DropDownHost
    {
        private RadDropDownListElement _element;

        public RadDropDownList()
        {
            _element = new RadDropDownListElement(Box);
            RootElement.Children.Add(_element);
            _element.ShowPopupAction = ShowPopup;
            _element.SelectedIndexChanged += (s, e) => OnSelectedIndexChanged(e);
            _element.SelectedIndexChanging += (s, e) => SelectedIndexChanging?.Invoke(this, e);
            _element.SelectedValueChanged += (s, e) => SelectedValueChanged?.Invoke(this, e);
            _element.TextChanged += (s, e) => OnTextChanged(e);
            _element.DataBindingComplete += (s, e) => DataBindingComplete?.Invoke(this, e);
            _element.ItemDataBound += (s, e) => ItemDataBound?.Invoke(this, e);
            _element.PopupOpening += (s, e) => PopupOpening?.Invoke(s, e);
            _element.PopupOpened += (s, e) => PopupOpened?.Invoke(this, e);
            _element.PopupClosed += (s, e) => PopupClosed?.Invoke(this, e);
        }

        public event PositionChangedEventHandler SelectedIndexChanged;
        public event PositionChangingEventHandler SelectedIndexChanging;
        public event EventHandler SelectedValueChanged;
        public event ListBindingCompleteEventHandler DataBindingComplete;
        public event EventHandler ItemDataBound;
        public event CancelEventHandler PopupOpening;
        public event EventHandler PopupOpened;
        public event EventHandler PopupClosed;

        protected virtual void OnSelectedIndexChanged(PositionChangedEventArgs e) { SelectedIndexChanged?.Invoke(this, e); }

        public RadDropDownListElement DropDownListElement { get { return _element; } }
        public RadListDataItemCollection Items { get { return _element.Items; } }
        public object DataSource { get { return _element.DataSource; } set { _element.BindingContext = BindingContext; _element.DataSource = value; } }
        public string DisplayMember { get { return _element.DisplayMember; } set { _element.DisplayMember = value; } }
        public string ValueMember { get { return _element.ValueMember; } set { _element.ValueMember = value; } }
        public int SelectedIndex { get { return _element.SelectedIndex; } set { _element.SelectedIndex = value; } }
        public RadListDataItem SelectedItem { get { return _element.SelectedItem; } set { _element.SelectedItem = value; } }
        public object SelectedValue { get { return _element.SelectedValue; } set { _element.SelectedValue = value; } }
        public override string Text { get { return _element == null ? base.Text : _element.Text; } set { if (_element == null) base.Text = value; else _element.Text = value; } }
        public RadDropDownStyle DropDownStyle { get { return _element.DropDownStyle; } set { _element.DropDownStyle = value; } }
        public AutoCompleteMode AutoCompleteMode { get { return _element.AutoCompleteMode; } set { _element.AutoCompleteMode = value; } }
        public bool DropDownAnimationEnabled { get { return _element.DropDownAnimationEnabled; } set { _element.DropDownAnimationEnabled = value; } }
        public int DefaultItemsCountInDropDown { get { return _element.DefaultItemsCountInDropDown; } set { _element.DefaultItemsCountInDropDown = value; } }
        public Size DropDownMinSize { get { return _element.DropDownMinSize; } set { _element.DropDownMinSize = value; } }
        public Size DropDownMaxSize { get { return _element.DropDownMaxSize; } set { _element.DropDownMaxSize = value; } }
        public SizingMode DropDownSizingMode { get { return _element.DropDownSizingMode; } set { _element.DropDownSizingMode = value; } }
        public string NullText { get { return _element.NullText; } set { _element.NullText = value; } }
        public SortStyle SortStyle { get { return _element.SortStyle; } set { _element.SortStyle = value; } }
        public string FormatString { get { return _element.FormatString; } set { _element.FormatString = value; } }
        public int MaxDropDownItems { get { return _element.MaxDropDownItems; } set { _element.MaxDropDownItems = value; } }
        public bool ReadOnly { get { return Box.ReadOnly && !Enabled; } set { } }
        public bool EnableMouseWheel { get; set; } = true;
        public int SelectionStart { get { return Box.SelectionStart; } set { Box.SelectionStart = value; } }
        public int SelectionLength { get { return Box.SelectionLength; } set { Box.SelectionLength = value; } }
        public int FindStringExact(string text) { return _element.FindStringExact(text); }
        public int FindString(string text) { return _element.FindString(text); }
        public void SelectAll() { Box.SelectAll(); }
        public void BeginUpdate2() { }

        protected override void OnBoxKeyDown(KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Down && _element.SelectedIndex < Items.Count - 1) { SelectedIndex++; e.Handled = true; }
            else if (e.KeyCode == Keys.Up && _element.SelectedIndex > 0) { SelectedIndex--; e.Handled = true; }
        }

        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            if (_element != null) _element.Size = Size;
        }

        protected override bool BeforePopup()
        {
            _element.Popup.Width = _element.DropDownWidth > 0 ? _element.DropDownWidth : Width;
            return _element.RaisePopupOpening();
        }

        protected override Control CreatePopupContent()
        {
            var list = new ListBox { BorderStyle = BorderStyle.FixedSingle, IntegralHeight = false, Font = Font };
            foreach (var i in Items) list.Items.Add(i.Text);
            list.SelectedIndex = SelectedIndex;
            int rows = Math.Max(1, Math.Min(Items.Count, DefaultItemsCountInDropDown > 0 ? DefaultItemsCountInDropDown : 6));
            int width = _element.Popup.Width;
            list.Size = new Size(Math.Max(width, DropDownMinSize.Width), Math.Max(rows * list.ItemHeight + 4, DropDownMinSize.Height));
            list.MouseClick += (s, e) => { int idx = list.IndexFromPoint(e.Location); if (idx >= 0) { SelectedIndex = idx; ClosePopup(); } };
            list.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter && list.SelectedIndex >= 0) { SelectedIndex = list.SelectedIndex; ClosePopup(); } };
            _element.RaisePopupOpened();
            return list;
        }

        protected override void AfterPopupClosed() { _element.RaisePopupClosed(); }
    }

    public class RadMultiColumnComboBoxElement : LightVisualElement
    {
        private readonly RadMultiColumnComboBox _owner;
        internal RadMultiColumnComboBoxElement(RadMultiColumnComboBox owner, RadTextBoxItem item)
        {
            _owner = owner;
            TextBoxElement = new RadTextBoxElement(item);
            Children.Add(TextBoxElement);
        }
        public RadTextBoxElement TextBoxElement { get; private set; }
        public RadGridView EditorControl { get { return _owner.EditorControl; } }
        public int SelectionStart { get { return TextBoxElement.SelectionStart; } set { TextBoxElement.SelectionStart = value; } }
        public int SelectionLength { get { return TextBoxElement.SelectionLength; } set { TextBoxElement.SelectionLength = value; } }
        public int MaxDropDownItems { get; set; } = 10;
        public int DropDownWidth { get; set; } = -1;
        public int DropDownHeight { get; set; }
        public AutoCompleteMode AutoCompleteMode { get; set; }
        public bool LimitToList { get; set; }
        public bool AutoSizeDropDownToBestFit { get; set; }
        public bool AutoSizeDropDownHeight { get; set; }
        public bool AutoFilter { get { return _owner.AutoFilter; } set { _owner.AutoFilter = value; } }
        public RadDropDownStyle DropDownStyle { get { return _owner.DropDownStyle; } set { _owner.DropDownStyle = value; } }
        public SizingMode DropDownSizingMode { get; set; }
        public bool DropDownAnimationEnabled { get; set; }
    }

    /// <summary>A drop-down whose pop-up is a grid; selecting a grid row selects the value.</summary>
    public class RadMultiColumnComboBox : DropDownHost
    {
        private readonly RadGridView _editor = new RadGridView();
        private readonly RadMultiColumnComboBoxElement _element;
        private string _displayMember = "", _valueMember = "";
        private bool _syncing;
        private GridViewRowInfo _selected;
        private RadDropDownStyle _style = RadDropDownStyle.DropDown;

        public RadMultiColumnComboBox()
        {
            _element = new RadMultiColumnComboBoxElement(this, new RadTextBoxItem(Box));
            RootElement.Children.Add(_element);
            _editor.ReadOnly = true;
            _editor.MasterTemplate.AllowAddNewRow = false;
            _editor.Size = new Size(300, 150);
            _editor.DataBindingComplete += (s, e) => { SelectRow(null); DataBindingComplete?.Invoke(this, e); };
            _editor.CellClick += (s, e) => { if (e.Row != null) { SelectRow(e.Row); ClosePopup(); } };
            Box.TextChanged += (s, e) =>
            {
                if (_syncing) return;
                OnTextChanged(e);
                // The auto filter follows typed text; a read-only box (a drop-down list) is never typed in, so a text the
                // program shows there (an unlisted name) leaves the list's rows to choose from.
                if (AutoFilter && !Box.ReadOnly) ApplyAutoFilter(Box.Text);
                if (_style == RadDropDownStyle.DropDown)
                {
                    var match = _editor.MasterTemplate.Rows.FirstOrDefault(r => string.Equals(DisplayOf(r), Box.Text, StringComparison.CurrentCultureIgnoreCase));
                    if (match != null && match != _selected) SelectRow(match, false);
                }
            };
        }

        public event EventHandler SelectedIndexChanged;
        public event EventHandler SelectedValueChanged;
        public event GridViewBindingCompleteEventHandler DataBindingComplete;

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RadGridView EditorControl { get { return _editor; } }
        public RadMultiColumnComboBoxElement MultiColumnComboBoxElement { get { return _element; } }
        public GridViewColumnCollection Columns { get { return _editor.Columns; } }
        public object DataSource { get { return _editor.DataSource; } set { _editor.DataSource = value; } }
        public string DisplayMember { get { return _displayMember; } set { _displayMember = value ?? ""; ShowText(); } }
        public string ValueMember { get { return _valueMember; } set { _valueMember = value ?? ""; } }
        public bool AutoFilter { get; set; }
        public bool AutoSizeDropDownToBestFit { get; set; }
        public bool AutoSizeDropDownHeight { get; set; }
        public bool ReadOnly { get { return Box.ReadOnly && _style != RadDropDownStyle.DropDownList; } set { Box.ReadOnly = value || _style == RadDropDownStyle.DropDownList; } }
        public RadDropDownStyle DropDownStyle { get { return _style; } set { _style = value; Box.ReadOnly = value == RadDropDownStyle.DropDownList; } }
        public override string Text { get { return Box.Text; } set { Box.Text = value; } }

        public int SelectedIndex
        {
            get { return _selected == null ? -1 : _editor.MasterTemplate.Rows.IndexOf(_selected); }
            set { SelectRow(value >= 0 && value < _editor.MasterTemplate.Rows.Count ? _editor.MasterTemplate.Rows[value] : null); }
        }

        public GridViewRowInfo SelectedItem { get { return _selected; } set { SelectRow(value); } }

        public object SelectedValue
        {
            get { return _selected == null ? null : ValueOf(_selected); }
            set
            {
                var row = _editor.MasterTemplate.Rows.FirstOrDefault(r => Equals(ValueOf(r), value) || (value != null && Convert.ToString(ValueOf(r)) == Convert.ToString(value)));
                SelectRow(row);
            }
        }

        private object ValueOf(GridViewRowInfo r)
        {
            return string.IsNullOrEmpty(_valueMember) ? r.DataBoundItem : r.FieldValue(_valueMember);
        }

        private string DisplayOf(GridViewRowInfo r)
        {
            return Convert.ToString(string.IsNullOrEmpty(_displayMember) ? r.DataBoundItem : r.FieldValue(_displayMember));
        }

        private void SelectRow(GridViewRowInfo row) { SelectRow(row, true); }

        private void SelectRow(GridViewRowInfo row, bool showText)
        {
            if (row == _selected) { if (showText) ShowText(); return; }
            object old = SelectedValue;
            _selected = row;
            _editor.CurrentRow = row;
            if (showText) ShowText();
            SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
            if (!Equals(old, SelectedValue)) SelectedValueChanged?.Invoke(this, EventArgs.Empty);
        }

        private void ShowText()
        {
            _syncing = true;
            try
            {
                string text = _selected == null ? "" : DisplayOf(_selected);
                if (Box.Text != text) { Box.Text = text; OnTextChanged(EventArgs.Empty); }
            }
            finally { _syncing = false; }
        }

        /// <summary>Puts the typed text into the filter descriptors on the display member, as the auto filter does.</summary>
        private void ApplyAutoFilter(string text)
        {
            var filters = _editor.MasterTemplate.FilterDescriptors.Where(f => f.PropertyName == _displayMember).ToList();
            if (filters.Count == 0) return;
            _editor.MasterTemplate.FilterDescriptors.BeginUpdate();
            foreach (var f in filters) f.Value = string.IsNullOrEmpty(text) ? null : text;
            _editor.MasterTemplate.FilterDescriptors.EndUpdate();
        }

        public new void ResetText() { _syncing = true; try { Box.Text = ""; } finally { _syncing = false; } OnTextChanged(EventArgs.Empty); }

        protected override Control CreatePopupContent()
        {
            if (_editor.Parent != null) _editor.Parent.Controls.Remove(_editor);
            int rows = Math.Min(Math.Max(1, _editor.ChildRows.Count), _element.MaxDropDownItems > 0 ? _element.MaxDropDownItems : 10);
            int width = _element.DropDownWidth > 0 ? _element.DropDownWidth : Math.Max(Width, 300);
            _editor.Size = new Size(width, Math.Min(400, rows * 24 + 30));
            return _editor;
        }
    }

    public class ListViewDataItem : RadItem
    {
        public ListViewDataItem() { }
        public ListViewDataItem(string text) { Text = text; }
        public object DataBoundItem { get; internal set; }
        public object Value { get; set; }
        public ToggleState CheckState { get; set; }
        public bool Checked { get { return CheckState == ToggleState.On; } set { CheckState = value ? ToggleState.On : ToggleState.Off; } }
        public bool Selected { get; set; }
    }

    public class ListViewItemEventArgs : EventArgs
    {
        public ListViewItemEventArgs(ListViewDataItem item) { Item = item; }
        public ListViewDataItem Item { get; private set; }
    }

    public class ListViewItemCancelEventArgs : CancelEventArgs
    {
        public ListViewItemCancelEventArgs(ListViewDataItem item) { Item = item; }
        public ListViewDataItem Item { get; private set; }
    }

    public delegate void ListViewItemEventHandler(object sender, ListViewItemEventArgs e);
    public delegate void ListViewItemCancelEventHandler(object sender, ListViewItemCancelEventArgs e);

    /// <summary>A list of check boxes hosted in a CheckedListBox; bound items take their check state from CheckedMember.</summary>
    public class RadCheckedListBox : RadControl
    {
        private readonly CheckedListBox _list = new CheckedListBox { BorderStyle = BorderStyle.FixedSingle, IntegralHeight = false };
        private readonly List<ListViewDataItem> _items = new List<ListViewDataItem>();
        private object _dataSource;
        private bool _loading;

        public RadCheckedListBox()
        {
            _list.Dock = DockStyle.Fill;
            Controls.Add(_list);
            _list.ItemCheck += OnItemCheck;
        }

        public event ListViewItemEventHandler ItemCheckedChanged;
        public event ListViewItemCancelEventHandler ItemCheckedChanging;

        public string CheckedMember { get; set; }
        public string DisplayMember { get; set; }
        public string ValueMember { get; set; }
        public CheckOnClickMode CheckOnClickMode { get { return _list.CheckOnClick ? CheckOnClickMode.FirstClick : CheckOnClickMode.SecondClick; } set { _list.CheckOnClick = value == CheckOnClickMode.FirstClick; } }
        public IList<ListViewDataItem> Items { get { return _items.AsReadOnly(); } }
        public IList<ListViewDataItem> CheckedItems { get { return _items.Where(i => i.Checked).ToList().AsReadOnly(); } }

        public object DataSource
        {
            get { return _dataSource; }
            set { _dataSource = value; Load(); }
        }

        private void Load()
        {
            _loading = true;
            try
            {
                _items.Clear();
                _list.Items.Clear();
                if (_dataSource == null) return;
                var props = BindingHelper.GetProperties(_dataSource, null);
                var dp = string.IsNullOrEmpty(DisplayMember) ? null : props.Find(DisplayMember, true);
                var vp = string.IsNullOrEmpty(ValueMember) ? null : props.Find(ValueMember, true);
                var cp = string.IsNullOrEmpty(CheckedMember) ? null : props.Find(CheckedMember, true);
                if (BindingHelper.GetList(_dataSource, null) is IEnumerable e)
                    foreach (object o in e)
                    {
                        var item = new ListViewDataItem(Convert.ToString(dp != null ? dp.GetValue(o) : o)) { DataBoundItem = o, Value = vp != null ? vp.GetValue(o) : o };
                        if (cp != null) item.Checked = ToChecked(cp.GetValue(o));
                        _items.Add(item);
                        _list.Items.Add(item.Text, item.Checked);
                    }
            }
            finally { _loading = false; }
        }

        private static bool ToChecked(object v)
        {
            if (v is bool b) return b;
            if (v is ToggleState t) return t == ToggleState.On;
            if (v is CheckState c) return c == CheckState.Checked;
            return false;
        }

        private void OnItemCheck(object sender, ItemCheckEventArgs e)
        {
            if (_loading || e.Index < 0 || e.Index >= _items.Count) return;
            var item = _items[e.Index];
            var changing = new ListViewItemCancelEventArgs(item);
            ItemCheckedChanging?.Invoke(this, changing);
            if (changing.Cancel) { e.NewValue = e.CurrentValue; return; }
            item.Checked = e.NewValue == CheckState.Checked;
            var cp = string.IsNullOrEmpty(CheckedMember) || item.DataBoundItem == null ? null : TypeDescriptor.GetProperties(item.DataBoundItem).Find(CheckedMember, true);
            if (cp != null && !cp.IsReadOnly)
            {
                Type t = Nullable.GetUnderlyingType(cp.PropertyType) ?? cp.PropertyType;
                if (t == typeof(bool)) cp.SetValue(item.DataBoundItem, item.Checked);
                else if (t == typeof(ToggleState)) cp.SetValue(item.DataBoundItem, item.CheckState);
                else if (t == typeof(CheckState)) cp.SetValue(item.DataBoundItem, item.Checked ? CheckState.Checked : CheckState.Unchecked);
            }
            ItemCheckedChanged?.Invoke(this, new ListViewItemEventArgs(item));
        }
    }
}
