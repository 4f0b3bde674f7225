// Stands in for Telerik UI for WinForms (Telerik.WinControls.UI basic controls): labels, buttons, toggle,
// check and radio buttons, text box, group box, panels, scroll bars, separator, spin editor, track bar, progress and
// waiting bars, toggle switch. Own code written from the callers in this tree, drawn with Windows Forms.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Windows.Forms;
using Telerik.WinControls.Enumerations;
using Telerik.WinControls.Primitives;

namespace Telerik.WinControls.UI
{
    public class DoubleBufferedTableLayoutPanel : TableLayoutPanel
    {
        public DoubleBufferedTableLayoutPanel() { DoubleBuffered = true; }

        /// <summary>Mono's table layout, measuring an auto-sized table against a proposed width, gives the spare width to its last
        /// column (Windows Forms does so only when laying out), so a pair of drop-downs first in a flow row took the whole row.</summary>
        public override Size GetPreferredSize(Size proposedSize)
        {
            Size size = base.GetPreferredSize(proposedSize);
            return AutoSize ? new Size(Math.Min(size.Width, base.GetPreferredSize(Size.Empty).Width), size.Height) : size;
        }

        /// <summary>Windows Forms gives the height and width left over, when no Percent style takes them, to the last row and
        /// column; Mono to the last one not Absolute. An Absolute last one is laid out as Percent here, taking the rest, unless
        /// that leaves it less than its own size.</summary>
        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            var last = new[] { LastAbsolute(RowStyles, GetRowHeights().Length), LastAbsolute(ColumnStyles, GetColumnWidths().Length) }.Where(s => s != null).ToList();
            if (last.Count == 0) return;
            last.ForEach(s => s.SizeType = SizeType.Percent);
            base.OnLayout(levent);
            last.ForEach(s => s.SizeType = SizeType.Absolute);
            if (last.Any(s => s is RowStyle r ? GetRowHeights().Last() < r.Height : GetColumnWidths().Last() < ((ColumnStyle)s).Width)) base.OnLayout(levent);
        }

        private static TableLayoutStyle LastAbsolute(TableLayoutStyleCollection styles, int count)
        {
            var used = styles.Cast<TableLayoutStyle>().Take(count).ToList();
            return count > 0 && used.Count == count && used[count - 1].SizeType == SizeType.Absolute && used.All(s => s.SizeType != SizeType.Percent) ? used[count - 1] : null;
        }

        protected override ControlCollection CreateControlsInstance() { return new CellControls(this); }

        /// <summary>Windows Forms sorts the controls given one cell so that (as the designers' locations show) the one added
        /// last takes the cell and those added before it go on to the next free cells; Mono keeps the first in the cell.</summary>
        private sealed class CellControls : TableLayoutControlCollection
        {
            public CellControls(TableLayoutPanel owner) : base(owner) { }

            public override void Add(Control control, int column, int row)
            {
                Control taken = column < 0 || row < 0 ? null : this.Cast<Control>().FirstOrDefault(c => Container.GetCellPosition(c) == new TableLayoutPanelCellPosition(column, row));
                base.Add(control, column, row);
                if (taken != null) SetChildIndex(control, GetChildIndex(taken));
            }
        }
    }

    public class DoubleBufferedFlowLayoutPanel : FlowLayoutPanel
    {
        public DoubleBufferedFlowLayoutPanel() { DoubleBuffered = true; }
    }

    public class RadLabel : RadControl
    {
        private RadLabelElement _element;

        public RadLabel()
        {
            base.AutoSize = true;
            TabStop = false;
            SetStyle(ControlStyles.Selectable, false);
        }

        protected override void CreateChildItems(RadElement parent)
        {
            _element = new RadLabelElement();
            parent.Children.Add(_element);
        }

        public RadLabelElement LabelElement { get { return _element; } }

        [DefaultValue(true)]
        public new bool AutoSize { get { return base.AutoSize; } set { base.AutoSize = value; } }

        public override string Text { get { return base.Text; } set { base.Text = value; } }
        public ContentAlignment TextAlignment { get { return _element.TextAlignment; } set { _element.TextAlignment = value; Invalidate(); } }
        public bool TextWrap { get { return _element.TextWrap; } set { _element.TextWrap = value; } }
        public Image Image { get { return _element.Image; } set { _element.Image = value; } }
        public ContentAlignment ImageAlignment { get { return _element.ImageAlignment; } set { _element.ImageAlignment = value; } }
        public TextImageRelation TextImageRelation { get { return _element.TextImageRelation; } set { _element.TextImageRelation = value; } }
        public bool BorderVisible { get { return _element.BorderVisible; } set { _element.BorderVisible = value; Invalidate(); } }

        private object[] _preferredKey;
        private Size _preferred;

        /// <summary>Size of image and text; kept until one of the values it rests on changes, since nested
        /// table layouts ask for it many times over.</summary>
        public override Size GetPreferredSize(Size proposedSize)
        {
            string text = RadPaint.PlainText(Text);
            var key = new object[] { text, Font, Image, TextWrap, MaximumSize, MinimumSize, Padding };
            if (_preferredKey != null && _preferredKey.SequenceEqual(key)) return _preferred;
            Graphics g = RadPaint.MeasureGraphics;
            Size s = RadPaint.PreferredImageAndText(g, Image, null, text, Font, DisplayStyle.ImageAndText, Image != null && !string.IsNullOrEmpty(text) ? TextImageRelation.ImageBeforeText : TextImageRelation.Overlay);
            if (TextWrap && MaximumSize.Width > 0)
                s = TextRenderer.MeasureText(g, text, Font, new Size(MaximumSize.Width - Padding.Horizontal, int.MaxValue), TextFormatFlags.WordBreak | TextFormatFlags.NoPrefix);
            s = new Size(s.Width + Padding.Horizontal + 2, s.Height + Padding.Vertical + 2);
            if (MaximumSize.Width > 0) s.Width = Math.Min(s.Width, MaximumSize.Width);
            if (MaximumSize.Height > 0) s.Height = Math.Min(s.Height, MaximumSize.Height);
            _preferredKey = key;
            return _preferred = new Size(Math.Max(s.Width, MinimumSize.Width), Math.Max(s.Height, MinimumSize.Height));
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Rectangle r = new Rectangle(Padding.Left + 1, Padding.Top + 1, Width - Padding.Horizontal - 2, Height - Padding.Vertical - 2);
            RadPaint.DrawImageAndText(e.Graphics, r, Image, null, RadPaint.PlainText(Text), Font, ForeColor, DisplayStyle.ImageAndText, ImageAlignment,
                TextAlignment, Image != null && !string.IsNullOrEmpty(Text) ? TextImageRelation.ImageBeforeText : TextImageRelation.Overlay,
                TextWrap || !AutoSize, Enabled);
            if (BorderVisible) ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid);
        }
    }

    /// <summary>Base of the button controls: draws the button element and raises Click.</summary>
    public class RadButtonBase : RadControl, IButtonControl
    {
        private RadButtonElement _element;
        private bool _hover, _pressed;

        public RadButtonBase()
        {
            SetStyle(ControlStyles.Selectable | ControlStyles.StandardClick, true);
            SetStyle(ControlStyles.StandardDoubleClick, false);
        }

        protected override void CreateChildItems(RadElement parent)
        {
            _element = CreateButtonElement();
            parent.Children.Add(_element);
        }

        protected virtual RadButtonElement CreateButtonElement() { return new RadButtonElement(); }

        public RadButtonElement ButtonElement { get { return _element; } }

        public override string Text { get { return base.Text; } set { base.Text = value; _element.Text = value; } }
        public Image Image { get { return _element.Image; } set { _element.Image = value; } }
        public ContentAlignment ImageAlignment { get { return _element.ImageAlignment; } set { _element.ImageAlignment = value; } }
        public ContentAlignment TextAlignment { get { return _element.TextAlignment; } set { _element.TextAlignment = value; Invalidate(); } }
        public DisplayStyle DisplayStyle { get { return _element.DisplayStyle; } set { _element.DisplayStyle = value; } }
        public TextImageRelation TextImageRelation { get { return _element.TextImageRelation; } set { _element.TextImageRelation = value; } }
        public bool TextWrap { get { return _element.TextWrap; } set { _element.TextWrap = value; } }
        public string SvgImageXml { get { return _element.SvgImageXml; } set { _element.SvgImageXml = value; } }
        public RadSvgImage SvgImage { get { return _element.SvgImage; } set { _element.SvgImage = value; Invalidate(); } }
        public int ImageIndex { get { return _element.ImageIndex; } set { _element.ImageIndex = value; } }
        public string ImageKey { get { return _element.ImageKey; } set { _element.ImageKey = value; } }
        public bool Focusable { get { return _element.Focusable; } set { _element.Focusable = value; SetStyle(ControlStyles.Selectable, value); } }
        public DialogResult DialogResult { get; set; }
        public bool IsDefault { get; private set; }

        public void NotifyDefault(bool value) { IsDefault = value; Invalidate(); }

        public void PerformClick()
        {
            if (CanSelect || Enabled) OnClick(EventArgs.Empty);
        }

        protected override void OnClick(EventArgs e)
        {
            // Mono's mouse-up raises Click before it releases the mouse capture; a Click handler that throws would
            // leave the capture here and send every later click in the window to this button.
            Capture = false;
            // A hidden or collapsed button element takes no clicks (a layout placeholder keeps its space only).
            if (!_element.IsVisible) return;
            if (DialogResult != DialogResult.None)
            {
                Form form = FindForm();
                if (form != null) form.DialogResult = DialogResult;
            }
            ButtonElementClicked();
            base.OnClick(e);
        }

        /// <summary>Lets the button element react to a click of the control (toggle elements change state).</summary>
        protected virtual void ButtonElementClicked() { }

        protected override void OnKeyUp(KeyEventArgs e)
        {
            base.OnKeyUp(e);
            if (e.KeyCode == Keys.Space) PerformClick();
        }

        protected override bool IsInputKey(Keys keyData) { return keyData == Keys.Space || base.IsInputKey(keyData); }

        protected override void OnMouseEnter(EventArgs e) { _hover = true; Invalidate(); _element.RaiseMouseEnter(); base.OnMouseEnter(e); }
        protected override void OnMouseLeave(EventArgs e) { _hover = false; _pressed = false; Invalidate(); _element.RaiseMouseLeave(); base.OnMouseLeave(e); }
        protected override void OnMouseDown(MouseEventArgs e) { if (e.Button == MouseButtons.Left) { _pressed = true; Invalidate(); } base.OnMouseDown(e); }
        protected override void OnMouseUp(MouseEventArgs e) { _pressed = false; Invalidate(); base.OnMouseUp(e); }
        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); Invalidate(); }
        protected override void OnLostFocus(EventArgs e) { base.OnLostFocus(e); Invalidate(); }

        internal override string ToolTipTextOf() { return _element.ToolTipText; }

        public override Size GetPreferredSize(Size proposedSize)
        {
            Size s = RadPaint.PreferredImageAndText(RadPaint.MeasureGraphics, Image, ImagePrimitiveOf(), Text, Font, DisplayStyle, TextImageRelation);
            return new Size(s.Width + Padding.Horizontal + 12, s.Height + Padding.Vertical + 8);
        }

        internal ImagePrimitive ImagePrimitiveOf() { return _element.ImagePrimitive; }

        protected virtual bool DrawsPressed { get { return _pressed; } }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (!_element.IsVisible) return;
            Graphics g = e.Graphics;
            Rectangle r = ClientRectangle;
            if (_element.ButtonFillElement.Visibility == ElementVisibility.Visible)
            {
                Color back = RadPaint.Or(_element.BackColor, BackColor == SystemColors.Control ? Color.FromArgb(240, 240, 240) : BackColor);
                if (DrawsPressed) back = ControlPaint.Dark(back, 0.05f);
                else if (_hover && Enabled) back = ControlPaint.Light(back, 0.4f);
                using (var b = new SolidBrush(back)) g.FillRectangle(b, r);
            }
            if (_element.BorderElement.Visibility == ElementVisibility.Visible)
            {
                Color border = Focused || IsDefault ? SystemColors.Highlight : Color.FromArgb(172, 172, 172);
                using (var p = new Pen(border)) g.DrawRectangle(p, 0, 0, Width - 1, Height - 1);
            }
            Rectangle content = new Rectangle(Padding.Left + 3, Padding.Top + 2, Width - Padding.Horizontal - 6, Height - Padding.Vertical - 4);
            RadPaint.DrawImageAndText(g, content, Image, ImagePrimitiveOf(), Text, Font, RadPaint.Or(_element.ForeColor, ForeColor), DisplayStyle,
                ImageAlignment, TextAlignment, TextImageRelation, TextWrap, Enabled);
        }
    }

    public class RadButton : RadButtonBase
    {
        /// <summary>A button made in code without a Size gets a button's size, as Telerik's does.</summary>
        protected override Size DefaultSize { get { return new Size(110, 24); } }
    }

    public class RadRepeatButton : RadButtonBase { }

    /// <summary>A button that stays pressed (On) or released (Off).</summary>
    public class RadToggleButton : RadButtonBase
    {
        public event StateChangedEventHandler ToggleStateChanged;
        public event StateChangingEventHandler ToggleStateChanging;
        public event EventHandler CheckStateChanged;
        public event CheckStateChangingEventHandler CheckStateChanging;

        public RadToggleButton()
        {
            ToggleElement.ToggleStateChanged += (s, e) => { Invalidate(); OnToggleStateChanged(e); };
            ToggleElement.ToggleStateChanging += (s, e) => OnToggleStateChanging(e);
            ToggleElement.CheckStateChanged += (s, e) => OnCheckStateChanged(e);
            ToggleElement.CheckStateChanging += (s, e) => CheckStateChanging?.Invoke(this, e);
        }

        protected override RadButtonElement CreateButtonElement() { return new RadToggleButtonElement(); }

        internal RadToggleButtonElement ToggleElement { get { return (RadToggleButtonElement)ButtonElement; } }

        protected virtual void OnToggleStateChanged(StateChangedEventArgs e) { ToggleStateChanged?.Invoke(this, e); }
        protected virtual void OnToggleStateChanging(StateChangingEventArgs e) { ToggleStateChanging?.Invoke(this, e); }
        protected virtual void OnCheckStateChanged(EventArgs e) { CheckStateChanged?.Invoke(this, e); }

        public ToggleState ToggleState { get { return ToggleElement.ToggleState; } set { ToggleElement.ToggleState = value; } }
        public CheckState CheckState { get { return ToggleElement.CheckState; } set { ToggleElement.CheckState = value; } }
        public bool IsChecked { get { return ToggleElement.IsChecked; } set { ToggleElement.IsChecked = value; } }
        public bool IsThreeState { get { return ToggleElement.IsThreeState; } set { ToggleElement.IsThreeState = value; } }
        public bool ReadOnly { get { return ToggleElement.ReadOnly; } set { ToggleElement.ReadOnly = value; } }

        protected override void ButtonElementClicked()
        {
            if (!ReadOnly) Toggle();
        }

        protected virtual void Toggle()
        {
            if (ToggleState == ToggleState.Off) ToggleState = ToggleState.On;
            else if (ToggleState == ToggleState.On) ToggleState = IsThreeState ? ToggleState.Indeterminate : ToggleState.Off;
            else ToggleState = ToggleState.Off;
        }

        protected override bool DrawsPressed { get { return ToggleState == ToggleState.On || base.DrawsPressed; } }
    }

    public class RadCheckBox : RadToggleButton
    {
        public RadCheckBox()
        {
            base.AutoSize = true;
            TextAlignment = ContentAlignment.MiddleLeft;
        }

        protected override RadButtonElement CreateButtonElement() { return new RadCheckBoxElement(); }

        public RadCheckBoxElement ButtonElementCheckBox { get { return (RadCheckBoxElement)ButtonElement; } }

        public bool Checked { get { return IsChecked; } set { IsChecked = value; } }
        public ContentAlignment CheckAlignment { get; set; } = ContentAlignment.MiddleLeft;

        public override Size GetPreferredSize(Size proposedSize)
        {
            Size t = TextRenderer.MeasureText(Text ?? "", Font);
            return new Size(t.Width + 22 + Padding.Horizontal, Math.Max(18, t.Height + 2) + Padding.Vertical);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            e.Graphics.Clear(BackColor.A == 0 && Parent != null ? Parent.BackColor : BackColor);
            if (!ButtonElement.IsVisible) return;
            int box = 13;
            int y = (Height - box) / 2;
            ButtonState state = ToggleState == ToggleState.On ? ButtonState.Checked : ButtonState.Normal;
            if (!Enabled) state |= ButtonState.Inactive;
            if (ToggleState == ToggleState.Indeterminate) ControlPaint.DrawMixedCheckBox(e.Graphics, Padding.Left + 1, y, box, box, ButtonState.Checked);
            else DrawMark(e.Graphics, new Rectangle(Padding.Left + 1, y, box, box), state);
            Rectangle tr = new Rectangle(Padding.Left + box + 5, 0, Width - box - 5 - Padding.Horizontal, Height);
            TextRenderer.DrawText(e.Graphics, Text, Font, tr, Enabled ? ForeColor : SystemColors.GrayText, RadPaint.Flags(ContentAlignment.MiddleLeft, TextWrap));
            if (Focused && ShowFocusCues) ControlPaint.DrawFocusRectangle(e.Graphics, tr);
        }

        protected virtual void DrawMark(Graphics g, Rectangle r, ButtonState state) { ControlPaint.DrawCheckBox(g, r, state | ButtonState.Flat); }
    }

    public class RadRadioButton : RadCheckBox
    {
        protected override RadButtonElement CreateButtonElement() { return new RadRadioButtonElement(); }

        public RadRadioButton()
        {
            ToggleStateChanged += (s, e) =>
            {
                // Switching one on switches its siblings in the same container off.
                if (e.ToggleState == ToggleState.On && Parent != null)
                    foreach (var other in Parent.Controls.OfType<RadRadioButton>().Where(r => r != this && r.ToggleState == ToggleState.On).ToList())
                        other.ToggleState = ToggleState.Off;
            };
        }

        protected override void Toggle()
        {
            if (ToggleState != ToggleState.On) ToggleState = ToggleState.On;
        }

        protected override void DrawMark(Graphics g, Rectangle r, ButtonState state) { ControlPaint.DrawRadioButton(g, r, state | ButtonState.Flat); }
    }

    /// <summary>A text box control hosting a Windows Forms TextBox.</summary>
    public class RadTextBox : RadControl
    {
        private TextBox _box;
        private RadTextBoxElement _element;

        public RadTextBox()
        {
            base.AutoSize = true;
            SetStyle(ControlStyles.Selectable, true);
            Controls.Add(_box);
            _box.Dock = DockStyle.Fill;
            _box.TextChanged += (s, e) => OnTextChanged(e);
            _box.KeyDown += (s, e) => OnKeyDown(e);
            _box.KeyUp += (s, e) => OnKeyUp(e);
            _box.KeyPress += (s, e) => OnKeyPress(e);
            _box.LostFocus += (s, e) => OnLostFocus(e);
            _box.GotFocus += (s, e) => OnGotFocus(e);
            _box.Click += (s, e) => OnClick(e);
            _box.DoubleClick += (s, e) => OnDoubleClick(e);
            _box.MouseDown += (s, e) => OnMouseDown(e);
            _box.MouseUp += (s, e) => OnMouseUp(e);
            Padding = new Padding(2);
            BackColor = SystemColors.Window;
        }

        protected override void CreateChildItems(RadElement parent)
        {
            _box = new TextBox { BorderStyle = BorderStyle.None };
            _element = new RadTextBoxElement(new RadTextBoxItem(_box));
            parent.Children.Add(_element);
        }

        public RadTextBoxElement TextBoxElement { get { return _element; } }
        internal TextBox InnerTextBox { get { return _box; } }

        public override string Text { get { return _box.Text; } set { _box.Text = value; } }
        public int MaxLength { get { return _box.MaxLength; } set { _box.MaxLength = value <= 0 ? 32767 : value; } }
        public bool ReadOnly { get { return _box.ReadOnly; } set { _box.ReadOnly = value; } }
        public bool Multiline { get { return _box.Multiline; } set { _box.Multiline = value; if (value) base.AutoSize = false; } }
        public bool WordWrap { get { return _box.WordWrap; } set { _box.WordWrap = value; } }
        public bool AcceptsReturn { get { return _box.AcceptsReturn; } set { _box.AcceptsReturn = value; } }
        public bool AcceptsTab { get { return _box.AcceptsTab; } set { _box.AcceptsTab = value; } }
        public ScrollBars ScrollBars { get { return _box.ScrollBars; } set { _box.ScrollBars = value; } }
        public char PasswordChar { get { return _box.PasswordChar; } set { _box.PasswordChar = value; } }
        public bool UseSystemPasswordChar { get { return _box.UseSystemPasswordChar; } set { _box.UseSystemPasswordChar = value; } }
        public HorizontalAlignment TextAlign { get { return _box.TextAlign; } set { _box.TextAlign = value; } }
        public CharacterCasing CharacterCasing { get { return _box.CharacterCasing; } set { _box.CharacterCasing = value; } }
        public string NullText { get { return _element.NullText; } set { _element.NullText = value; } }
        public int SelectionStart { get { return _box.SelectionStart; } set { _box.SelectionStart = value; } }
        public int SelectionLength { get { return _box.SelectionLength; } set { _box.SelectionLength = value; } }
        public string SelectedText { get { return _box.SelectedText; } set { _box.SelectedText = value; } }
        public string[] Lines { get { return _box.Lines; } set { _box.Lines = value; } }
        public AutoCompleteMode AutoCompleteMode { get { return _box.AutoCompleteMode; } set { _box.AutoCompleteMode = value; } }
        public AutoCompleteSource AutoCompleteSource { get { return _box.AutoCompleteSource; } set { _box.AutoCompleteSource = value; } }
        public AutoCompleteStringCollection AutoCompleteCustomSource { get { return _box.AutoCompleteCustomSource; } set { _box.AutoCompleteCustomSource = value; } }
        public bool HideSelection { get { return _box.HideSelection; } set { _box.HideSelection = value; } }
        public override ContextMenuStrip ContextMenuStrip { get { return _box.ContextMenuStrip; } set { _box.ContextMenuStrip = value; } }

        public override Color BackColor { get { return base.BackColor; } set { base.BackColor = value; if (_box != null) _box.BackColor = value; } }
        public override Color ForeColor { get { return base.ForeColor; } set { base.ForeColor = value; if (_box != null) _box.ForeColor = value; } }

        public void SelectAll() { _box.SelectAll(); }
        public void Select(int start, int length) { _box.Select(start, length); }
        public void Clear() { _box.Clear(); }
        public void AppendText(string text) { _box.AppendText(text); }
        public void ScrollToCaret() { _box.ScrollToCaret(); }
        public void Copy() { _box.Copy(); }
        public void Paste() { _box.Paste(); }
        public void Cut() { _box.Cut(); }
        public void Undo() { _box.Undo(); }

        protected override void OnGotFocus(EventArgs e)
        {
            base.OnGotFocus(e);
            if (!_box.Focused) _box.Focus();
        }

        public override Size GetPreferredSize(Size proposedSize)
        {
            if (Multiline) return Size;
            return new Size(Width, _box.PreferredHeight + Padding.Vertical + 2);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Color border = RadPaint.Or(_element.Border.ForeColor, Focused || _box.Focused ? SystemColors.Highlight : Color.FromArgb(171, 173, 179));
            if (_element.Border.Visibility == ElementVisibility.Visible && _element.ShowBorder)
                using (var p = new Pen(border)) e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1);
        }
    }

    public class RadTextBoxControl : RadTextBox { }

    public class RadMaskedEditBox : RadTextBox
    {
        public string Mask { get; set; }
        public object Value { get { return Text; } set { Text = Convert.ToString(value); } }
    }

    /// <summary>A text box with buttons on its sides.</summary>
    public class RadButtonTextBox : RadTextBox
    {
        private readonly RadItemOwnerCollection _left, _right;
        /// <summary>The side buttons are in this box's element tree, so their ElementTree names the box.</summary>
        public RadButtonTextBox()
        {
            _left = new RadItemOwnerCollection(new RadElement { HostControl = this });
            _right = new RadItemOwnerCollection(new RadElement { HostControl = this });
        }
        public RadItemOwnerCollection LeftButtonItems { get { return _left; } }
        public RadItemOwnerCollection RightButtonItems { get { return _right; } }
    }

    public class RadGroupBoxElement : LightVisualElement
    {
        public RadGroupBoxElement() { Children.Add(new GroupBoxHeader()); Children.Add(new GroupBoxContent()); }
    }

    public class GroupBoxHeader : LightVisualElement { }
    public class GroupBoxContent : LightVisualElement { }

    public enum GroupBoxStyle { Standard, Office }
    public enum HeaderPosition { Top, Right, Bottom, Left }

    /// <summary>A container with a frame and a header text.</summary>
    public class RadGroupBox : RadControl
    {
        private RadGroupBoxElement _element;

        public RadGroupBox()
        {
            SetStyle(ControlStyles.ContainerControl, true);
            SetStyle(ControlStyles.Selectable, false);
            Padding = new Padding(2, 18, 2, 2);
        }

        protected override void CreateChildItems(RadElement parent)
        {
            _element = new RadGroupBoxElement();
            parent.Children.Add(_element);
        }

        public RadGroupBoxElement GroupBoxElement { get { return _element; } }

        public string HeaderText { get { return Text; } set { Text = value; } }
        public ContentAlignment HeaderTextAlignment { get; set; } = ContentAlignment.MiddleLeft;
        public HeaderPosition HeaderPosition { get; set; }
        public GroupBoxStyle GroupBoxStyle { get; set; }
        public Image HeaderImage { get; set; }
        public string FooterText { get; set; }
        public ElementVisibility FooterVisibility { get; set; } = ElementVisibility.Collapsed;
        public HorizontalAlignment HeaderAlignment { get; set; }
        public Size HeaderMargin { get; set; }

        public override Size GetPreferredSize(Size proposedSize)
        {
            Rectangle all = Rectangle.Empty;
            foreach (Control c in Controls) if (c.Visible) all = all.IsEmpty ? c.Bounds : Rectangle.Union(all, c.Bounds);
            return new Size(all.Right + Padding.Right, all.Bottom + Padding.Bottom);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Size ts = TextRenderer.MeasureText(Text ?? "", Font);
            int top = ts.Height / 2;
            using (var p = new Pen(Color.FromArgb(200, 200, 200))) e.Graphics.DrawRectangle(p, 0, top, Width - 1, Height - top - 1);
            if (!string.IsNullOrEmpty(Text))
            {
                int x = HeaderTextAlignment == ContentAlignment.TopCenter || HeaderTextAlignment == ContentAlignment.MiddleCenter ? (Width - ts.Width) / 2
                    : HeaderTextAlignment == ContentAlignment.TopRight || HeaderTextAlignment == ContentAlignment.MiddleRight ? Width - ts.Width - 8 : 8;
                var tr = new Rectangle(x, 0, ts.Width, ts.Height);
                using (var b = new SolidBrush(BackColor.A == 0 && Parent != null ? Parent.BackColor : BackColor)) e.Graphics.FillRectangle(b, tr);
                TextRenderer.DrawText(e.Graphics, Text, Font, tr, Enabled ? ForeColor : SystemColors.GrayText, TextFormatFlags.NoPrefix);
            }
        }
    }

    public class RadPanel : RadControl
    {
        private RadPanelElement _element;

        public RadPanel()
        {
            SetStyle(ControlStyles.ContainerControl, true);
            SetStyle(ControlStyles.Selectable, false);
        }

        protected override void CreateChildItems(RadElement parent)
        {
            _element = new RadPanelElement();
            parent.Children.Add(_element);
        }

        public RadPanelElement PanelElement { get { return _element; } }
        public BorderStyle BorderStyle { get; set; }
        public ContentAlignment TextAlignment { get; set; } = ContentAlignment.MiddleLeft;

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Color back = RadPaint.Or(_element.BackColor, Color.Empty);
            if (!back.IsEmpty) using (var b = new SolidBrush(back)) e.Graphics.FillRectangle(b, ClientRectangle);
            string text = string.IsNullOrEmpty(Text) ? _element.Text : Text;
            if (!string.IsNullOrEmpty(text))
                TextRenderer.DrawText(e.Graphics, text, Font, ClientRectangle, ForeColor, RadPaint.Flags(TextAlignment, true));
            if (_element.PanelBorder.Visibility == ElementVisibility.Visible)
                using (var p = new Pen(RadPaint.Or(_element.PanelBorder.ForeColor, Color.FromArgb(200, 200, 200)))) e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1);
        }
    }

    public class RadScrollablePanelElement : RadPanelElement
    {
        public BorderPrimitive Border { get { return PanelBorder; } }
    }

    /// <summary>The scrolling container inside a RadScrollablePanel; the callers add their controls here.</summary>
    public class RadScrollablePanelContainer : Panel
    {
        public RadScrollablePanelContainer() { AutoScroll = true; DoubleBuffered = true; }
    }

    public class RadScrollablePanel : RadControl
    {
        private readonly RadScrollablePanelContainer _container = new RadScrollablePanelContainer();
        private RadScrollablePanelElement _element;

        public RadScrollablePanel()
        {
            SetStyle(ControlStyles.ContainerControl, true);
            _container.Dock = DockStyle.Fill;
            Controls.Add(_container);
            Padding = new Padding(1);
        }

        protected override void CreateChildItems(RadElement parent)
        {
            _element = new RadScrollablePanelElement();
            parent.Children.Add(_element);
        }

        public RadScrollablePanelContainer PanelContainer { get { return _container; } }
        public RadScrollablePanelElement PanelElement { get { return _element; } }
        public RadVScrollBar VerticalScrollbar { get { return _vScroll ?? (_vScroll = new PanelScrollBar(_container)); } }
        public RadHScrollBar HorizontalScrollbar { get { return _hScroll ?? (_hScroll = new PanelHScrollBar(_container)); } }
        private RadVScrollBar _vScroll;
        private RadHScrollBar _hScroll;

        /// <summary>The vertical scroll bar of the panel: reads and moves the container's scroll position.</summary>
        private sealed class PanelScrollBar : RadVScrollBar
        {
            private readonly ScrollableControl _c;
            internal PanelScrollBar(ScrollableControl c)
            {
                _c = c;
                c.Scroll += (s, e) => { if (e.ScrollOrientation == ScrollOrientation.VerticalScroll) OnValueChanged(EventArgs.Empty); };
                c.MouseWheel += (s, e) => OnValueChanged(EventArgs.Empty);
            }
            public override int Minimum { get { return _c.VerticalScroll.Minimum; } set { } }
            public override int Maximum { get { return _c.VerticalScroll.Maximum; } set { } }
            public override int Value
            {
                get { return -_c.AutoScrollPosition.Y; }
                set { if (value != Value) { _c.AutoScrollPosition = new Point(-_c.AutoScrollPosition.X, value); OnValueChanged(EventArgs.Empty); } }
            }
        }

        private sealed class PanelHScrollBar : RadHScrollBar
        {
            private readonly ScrollableControl _c;
            internal PanelHScrollBar(ScrollableControl c)
            {
                _c = c;
                c.Scroll += (s, e) => { if (e.ScrollOrientation == ScrollOrientation.HorizontalScroll) OnValueChanged(EventArgs.Empty); };
            }
            public override int Minimum { get { return _c.HorizontalScroll.Minimum; } set { } }
            public override int Maximum { get { return _c.HorizontalScroll.Maximum; } set { } }
            public override int Value
            {
                get { return -_c.AutoScrollPosition.X; }
                set { if (value != Value) { _c.AutoScrollPosition = new Point(value, -_c.AutoScrollPosition.Y); OnValueChanged(EventArgs.Empty); } }
            }
        }
        public bool AutoScroll { get { return _container.AutoScroll; } set { _container.AutoScroll = value; } }
        public void ScrollControlIntoView(Control control) { _container.ScrollControlIntoView(control); }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (_element.PanelBorder.Visibility == ElementVisibility.Visible)
                using (var p = new Pen(Color.FromArgb(200, 200, 200))) e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1);
        }
    }

    public class RadScrollBarElement : LightVisualElement { }

    /// <summary>A scroll bar: a value between Minimum and Maximum that raises ValueChanged when it moves.</summary>
    public class RadScrollBar : RadControl
    {
        private readonly RadScrollBarElement _element = new RadScrollBarElement();
        private int _min, _max = 100, _value;

        public RadScrollBar() { RootElement.Children.Add(_element); }

        public event EventHandler ValueChanged;
        protected virtual void OnValueChanged(EventArgs e) { ValueChanged?.Invoke(this, e); }

        public RadScrollBarElement ScrollBarElement { get { return _element; } }
        public virtual int Minimum { get { return _min; } set { _min = value; } }
        public virtual int Maximum { get { return _max; } set { _max = value; } }
        public int SmallChange { get; set; } = 1;
        public int LargeChange { get; set; } = 10;

        public virtual int Value
        {
            get { return _value; }
            set
            {
                int v = Math.Max(Minimum, Math.Min(Maximum, value));
                if (v == _value) return;
                _value = v;
                OnValueChanged(EventArgs.Empty);
            }
        }

        /// <summary>Moves to the start (Minimum).</summary>
        public void PerformFirst() { Value = Minimum; }
        public void PerformLast() { Value = Maximum; }
    }

    public class RadVScrollBar : RadScrollBar { }
    public class RadHScrollBar : RadScrollBar { }

    /// <summary>The element of a separator: two lines side by side.</summary>
    public class SeparatorElement : LightVisualElement
    {
        public SeparatorElement()
        {
            Children.Add(Line1);
            Children.Add(Line2);
        }
        public LinePrimitive Line1 { get; } = new LinePrimitive();
        public LinePrimitive Line2 { get; } = new LinePrimitive();
    }

    public class RadSeparator : RadControl
    {
        public RadSeparator() { TabStop = false; }
        public Orientation Orientation { get; set; } = Orientation.Horizontal;
        public bool ShowShadow { get; set; } = true;
        public Color ShadowColor { get; set; }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            using (var p = new Pen(Color.FromArgb(190, 190, 190)))
            {
                if (Orientation == Orientation.Horizontal) e.Graphics.DrawLine(p, 0, Height / 2, Width, Height / 2);
                else e.Graphics.DrawLine(p, Width / 2, 0, Width / 2, Height);
            }
        }
    }

    public class RadSpinElement : LightVisualElement
    {
        internal RadSpinElement(RadTextBoxItem item) { TextBoxItem = item; Children.Add(item); }
        public RadTextBoxItem TextBoxItem { get; private set; }
        public bool ShowUpDownButtons { get; set; } = true;
        public bool EnableMouseWheel { get; set; } = true;
    }

    /// <summary>A numeric editor hosting a NumericUpDown.</summary>
    public class RadSpinEditor : RadControl
    {
        private readonly Spin _spin = new Spin { BorderStyle = BorderStyle.FixedSingle };
        private RadSpinElement _element;
        private bool _isNull;

        public RadSpinEditor()
        {
            SetStyle(ControlStyles.Selectable, true);
            _spin.Dock = DockStyle.Fill;
            // Mono's NumericUpDown docks its text box (Fill) before its arrows (Right), so the box runs on under
            // the arrows and right-aligned digits hide there; docked after them, it ends where they begin.
            _spin.Controls.OfType<TextBox>().First().BringToFront();
            Controls.Add(_spin);
            _spin.ValueChanged += (s, e) => { _isNull = false; OnValueChanged(e); };
            _spin.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) _spin.EndEdit(); OnKeyDown(e); };
            _spin.KeyPress += (s, e) => OnKeyPress(e);
            _spin.KeyUp += (s, e) => OnKeyUp(e);
            _spin.TextChanged += (s, e) => OnTextChanged(e);
            _spin.LostFocus += (s, e) => { _spin.EndEdit(); OnLostFocus(e); };
            _element = new RadSpinElement(new RadTextBoxItem());
            RootElement.Children.Add(_element);
            Size = new Size(100, 20);
        }

        public event EventHandler ValueChanged;
        public event ValueChangingEventHandler ValueChanging;

        protected virtual void OnValueChanged(EventArgs e) { ValueChanged?.Invoke(this, e); }

        public RadSpinElement SpinElement { get { return _element; } }
        public decimal Value
        {
            get { return _spin.Value; }
            set
            {
                var args = new ValueChangingEventArgs(value, _spin.Value);
                ValueChanging?.Invoke(this, args);
                if (args.Cancel) return;
                _spin.Value = Math.Max(_spin.Minimum, Math.Min(_spin.Maximum, value));
            }
        }
        public decimal? NullableValue
        {
            get { return _isNull ? (decimal?)null : _spin.Value; }
            set { if (value.HasValue) { Value = value.Value; _isNull = false; } else { _isNull = true; _spin.Text = ""; } }
        }
        public decimal Minimum { get { return _spin.Minimum; } set { _spin.Minimum = value; } }
        public decimal Maximum { get { return _spin.Maximum; } set { _spin.Maximum = value; } }
        public decimal Increment { get { return _spin.Increment; } set { _spin.Increment = value; } }
        public int DecimalPlaces { get { return _spin.DecimalPlaces; } set { _spin.DecimalPlaces = value; } }
        public bool ThousandsSeparator { get { return _spin.ThousandsSeparator; } set { _spin.ThousandsSeparator = value; } }
        public bool Hexadecimal { get { return _spin.Hexadecimal; } set { _spin.Hexadecimal = value; } }
        public bool ReadOnly { get { return _spin.ReadOnly; } set { _spin.ReadOnly = value; } }
        public HorizontalAlignment TextAlignment { get { return _spin.TextAlign; } set { _spin.TextAlign = value; } }
        public bool ShowUpDownButtons { get; set; } = true;
        public bool EnableNullValueInput { get; set; }
        public string NullableValueText { get; set; }
        public override string Text { get { return _spin.Text; } set { _spin.Text = value; } }

        // Mono's NumericUpDown skips the check of the first edit after a check that left its text as it was, so a typed 0
        // or an emptied box stayed shown; as on Windows, leaving the box (or Enter) checks it and shows the value used.
        private sealed class Spin : NumericUpDown { public void EndEdit() { UserEdit = true; ValidateEditText(); } }
    }

    public class ValueChangingEventArgs : CancelEventArgs
    {
        public ValueChangingEventArgs(object newValue) { NewValue = newValue; }
        public ValueChangingEventArgs(object newValue, object oldValue) { NewValue = newValue; OldValue = oldValue; }
        public object NewValue { get; set; }
        public object OldValue { get; private set; }
    }

    public delegate void ValueChangingEventHandler(object sender, ValueChangingEventArgs e);

    public enum TrackBarSnapModes { None, SnapToTicks }
    public enum TrackBarRangeMode { SingleThumb, StartFromTheBeginning, Range }
    public enum TrackBarLabelStyle { TopLeft, BottomRight, Both }

    public class TickFormattingEventArgs : EventArgs
    {
        public TickFormattingEventArgs(RadElement tickElement, int tickNumber, bool isTopLeft) { TickElement = tickElement; TickNumber = tickNumber; IsTopLeft = isTopLeft; }
        public RadElement TickElement { get; private set; }
        public int TickNumber { get; private set; }
        public bool IsTopLeft { get; private set; }
    }

    public delegate void TickFormattingEventHandler(object sender, TickFormattingEventArgs e);

    public class TrackBarRange
    {
        public TrackBarRange() { }
        public TrackBarRange(float start, float end) { Start = start; End = end; }
        public float Start { get; set; }
        public float End { get; set; }
        public string Text { get; set; }
        public string ToolTipText { get; set; }
    }

    public class TrackBarRangeCollection : System.Collections.ObjectModel.Collection<TrackBarRange>
    {
        public float Minimum { get; set; }
        public float Maximum { get; set; }
    }

    public class RadTrackBarElement : LightVisualElement
    {
        public TrackBarRangeCollection Ranges { get; } = new TrackBarRangeCollection();
    }

    /// <summary>A slider hosting a Windows Forms TrackBar; values are whole numbers between Minimum and Maximum.</summary>
    public class RadTrackBar : RadControl
    {
        private readonly TrackBar _bar = new TrackBar { AutoSize = false };
        private RadTrackBarElement _element;
        private TickStyles _tickStyle = TickStyles.BottomRight;

        public RadTrackBar()
        {
            SetStyle(ControlStyles.Selectable, true);
            _bar.Dock = DockStyle.Fill;
            _bar.TickStyle = System.Windows.Forms.TickStyle.BottomRight;
            Controls.Add(_bar);
            _bar.ValueChanged += (s, e) => OnValueChanged(e);
            _bar.MouseUp += (s, e) => OnMouseUp(e);
            _bar.MouseMove += (s, e) => OnMouseMove(e);
            _bar.MouseDown += (s, e) => OnMouseDown(e);
            _bar.KeyDown += (s, e) => OnKeyDown(e);
            _element = new RadTrackBarElement();
            RootElement.Children.Add(_element);
        }

        public event EventHandler ValueChanged;
        public event TickFormattingEventHandler TickFormatting;
        public event TickFormattingEventHandler LabelFormatting;

        protected virtual void OnValueChanged(EventArgs e) { ValueChanged?.Invoke(this, e); }

        public RadTrackBarElement TrackBarElement { get { return _element; } }
        public TrackBarRangeCollection Ranges { get { return _element.Ranges; } }
        public float Value { get { return _bar.Value; } set { _bar.Value = Math.Max(_bar.Minimum, Math.Min(_bar.Maximum, (int)Math.Round(value))); } }
        public float Minimum { get { return _bar.Minimum; } set { _bar.Minimum = (int)value; _element.Ranges.Minimum = value; } }
        public float Maximum { get { return _bar.Maximum; } set { _bar.Maximum = (int)value; _element.Ranges.Maximum = value; } }
        public int SmallChange { get { return _bar.SmallChange; } set { _bar.SmallChange = value; } }
        public int LargeChange { get { return _bar.LargeChange; } set { _bar.LargeChange = value; } }
        public int SmallTickFrequency { get { return _bar.TickFrequency; } set { _bar.TickFrequency = Math.Max(1, value); } }
        public int LargeTickFrequency { get; set; }
        public TrackBarSnapModes SnapMode { get; set; }
        public int SnapFrequency { get; set; } = 1;
        private TrackBarRangeMode _mode;
        /// <summary>A range-mode bar starts with one range over the whole scale, which callers move by Ranges.First().</summary>
        public TrackBarRangeMode TrackBarMode { get { return _mode; } set { _mode = value; if (value == TrackBarRangeMode.Range && Ranges.Count == 0) Ranges.Add(new TrackBarRange(Minimum, Maximum)); } }
        public bool ShowButtons { get; set; }
        public bool ShowSlideArea { get; set; } = true;
        public TrackBarLabelStyle LabelStyle { get; set; }
        public Orientation Orientation { get { return _bar.Orientation; } set { _bar.Orientation = value; } }

        public TickStyles TickStyle
        {
            get { return _tickStyle; }
            set
            {
                _tickStyle = value;
                _bar.TickStyle = value == TickStyles.None ? System.Windows.Forms.TickStyle.None : value == TickStyles.TopLeft ? System.Windows.Forms.TickStyle.TopLeft
                    : value == TickStyles.Both ? System.Windows.Forms.TickStyle.Both : System.Windows.Forms.TickStyle.BottomRight;
            }
        }
    }

    public class RadProgressBar : RadControl
    {
        private RadProgressBarElement _element;

        public RadProgressBar()
        {
            SetStyle(ControlStyles.Selectable, false);
            _element.ValueChanged += (s, e) => { Invalidate(); OnValueChanged(e); };
            Size = new Size(130, 24);
        }

        protected override void CreateChildItems(RadElement parent)
        {
            _element = new RadProgressBarElement();
            parent.Children.Add(_element);
        }

        public event ProgressBarHandler ValueChanged;
        protected virtual void OnValueChanged(ProgressBarEventArgs e) { ValueChanged?.Invoke(this, e); }

        public RadProgressBarElement ProgressBarElement { get { return _element; } }
        public int Value1 { get { return _element.Value1; } set { _element.Value1 = value; } }
        public int Value2 { get { return _element.Value2; } set { _element.Value2 = value; } }
        public int Minimum { get { return _element.Minimum; } set { _element.Minimum = value; } }
        public int Maximum { get { return _element.Maximum; } set { _element.Maximum = value; } }
        public int Step { get { return _element.Step; } set { _element.Step = value; } }
        public ContentAlignment TextAlignment { get; set; } = ContentAlignment.MiddleCenter;
        public bool ShowProgressIndicators { get; set; } = true;
        public ProgressOrientation ProgressOrientation { get { return _element.ProgressOrientation; } set { _element.ProgressOrientation = value; } }
        public void PerformStepValue1() { _element.PerformStepValue1(); }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics g = e.Graphics;
            Rectangle r = new Rectangle(0, 0, Width - 1, Height - 1);
            using (var b = new SolidBrush(Color.FromArgb(235, 235, 235))) g.FillRectangle(b, r);
            int range = Math.Max(1, Maximum - Minimum);
            DrawIndicator(g, r, Value2, range, _element.IndicatorElement2, Color.FromArgb(180, 210, 240));
            DrawIndicator(g, r, Value1, range, _element.IndicatorElement1, Color.FromArgb(6, 176, 37));
            using (var p = new Pen(Color.FromArgb(188, 188, 188))) g.DrawRectangle(p, r);
            if (!string.IsNullOrEmpty(Text)) TextRenderer.DrawText(g, Text, Font, r, ForeColor, RadPaint.Flags(TextAlignment, false));
        }

        private void DrawIndicator(Graphics g, Rectangle r, int value, int range, ProgressIndicatorElement el, Color fallback)
        {
            int w = (int)((long)(value - Minimum) * r.Width / range);
            if (w <= 0) return;
            Rectangle fill = new Rectangle(r.X + 1, r.Y + 1, Math.Min(w, r.Width - 1), r.Height - 1);
            Color c1 = RadPaint.Or(el.BackColor, fallback);
            Color c2 = RadPaint.Or(el.BackColor4, c1);
            using (var b = new LinearGradientBrush(new Rectangle(fill.X, fill.Y, fill.Width, Math.Max(1, fill.Height)), c1, c2, LinearGradientMode.Vertical))
                g.FillRectangle(b, fill);
        }
    }

    public class RadWaitingBar : RadControl
    {
        private RadWaitingBarElement _element;
        private readonly Timer _timer = new Timer();
        private int _phase;
        private RadPanel _cover;

        public RadWaitingBar()
        {
            SetStyle(ControlStyles.Selectable, false);
            _timer.Tick += (s, e) => { _phase = (_phase + Math.Max(1, _element.WaitingStep)) % 360; Invalidate(); };
            Size = new Size(130, 24);
        }

        protected override void CreateChildItems(RadElement parent)
        {
            _element = new RadWaitingBarElement();
            parent.Children.Add(_element);
        }

        public RadWaitingBarElement WaitingBarElement { get { return _element; } }
        public WaitingBarIndicatorCollection WaitingIndicators { get { return _element.WaitingIndicators; } }
        public WaitingBarStyles WaitingStyle { get { return _element.WaitingStyle; } set { _element.WaitingStyle = value; } }
        public int WaitingSpeed { get { return _element.WaitingSpeed; } set { _element.WaitingSpeed = value; } }
        public int WaitingStep { get { return _element.WaitingStep; } set { _element.WaitingStep = value; } }
        public Size WaitingIndicatorSize { get { return _element.WaitingIndicatorSize; } set { _element.WaitingIndicatorSize = value; } }
        public ProgressOrientation WaitingDirection { get { return _element.WaitingDirection; } set { _element.WaitingDirection = value; } }
        public bool StretchIndicatorsHorizontally { get { return _element.StretchIndicatorsHorizontally; } set { _element.StretchIndicatorsHorizontally = value; } }
        public bool StretchIndicatorsVertically { get { return _element.StretchIndicatorsVertically; } set { _element.StretchIndicatorsVertically = value; } }
        public Orientation Orientation { get { return _element.WaitingBarOrientation; } set { _element.WaitingBarOrientation = value; } }
        public bool IsWaiting { get { return _element.IsWaiting; } }
        public Control AssociatedControl { get; set; }

        /// <summary>The panel laid over the associated control while waiting.</summary>
        public RadPanel AssociatedControlCoverPanel { get { return _cover ?? (_cover = new RadPanel()); } }

        public void StartWaiting()
        {
            _element.IsWaiting = true;
            _timer.Interval = Math.Max(10, 200 - Math.Min(190, _element.WaitingSpeed));
            _timer.Start();
            if (AssociatedControl != null)
            {
                AssociatedControlCoverPanel.Bounds = AssociatedControl.ClientRectangle;
                if (!AssociatedControl.Controls.Contains(_cover)) AssociatedControl.Controls.Add(_cover);
                _cover.BringToFront();
                if (Parent != AssociatedControl) { Parent?.Controls.Remove(this); AssociatedControl.Controls.Add(this); }
                Location = new Point((AssociatedControl.Width - Width) / 2, (AssociatedControl.Height - Height) / 2);
                BringToFront();
                Visible = true;
            }
        }

        /// <summary>Puts the indicator back at its start position.</summary>
        public void ResetWaiting() { _phase = 0; Invalidate(); }

        public void StopWaiting()
        {
            _element.IsWaiting = false;
            _timer.Stop();
            if (_cover != null && _cover.Parent != null) _cover.Parent.Controls.Remove(_cover);
            if (AssociatedControl != null) Visible = false;
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (!_element.IsWaiting) return;
            Graphics g = e.Graphics;
            g.SmoothingMode = SmoothingMode.AntiAlias;
            var dots = WaitingIndicators.OfType<DotsRingWaitingBarIndicatorElement>().FirstOrDefault();
            Color c = dots?.ElementColor ?? Color.SteelBlue;
            if (c.IsEmpty) c = Color.SteelBlue;
            int cx = Width / 2, cy = Height / 2;
            int radius = Math.Max(4, Math.Min(Width, Height) / 2 - 6);
            int count = 8;
            for (int i = 0; i < count; i++)
            {
                double a = (i * 360.0 / count + _phase * 6) * Math.PI / 180;
                int alpha = 60 + 195 * i / count;
                int d = Math.Max(2, radius / 4);
                using (var b = new SolidBrush(Color.FromArgb(alpha, c)))
                    g.FillEllipse(b, (float)(cx + radius * Math.Cos(a) - d / 2.0), (float)(cy + radius * Math.Sin(a) - d / 2.0), d, d);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) _timer.Dispose();
            base.Dispose(disposing);
        }
    }

    public enum ToggleStateMode { Click, Drag, ClickAndDrag }

    public class RadToggleSwitch : RadControl
    {
        private RadToggleSwitchElement _element;
        private bool _value = true;

        public RadToggleSwitch()
        {
            SetStyle(ControlStyles.Selectable | ControlStyles.StandardClick, true);
            Size = new Size(50, 20);
        }

        protected override void CreateChildItems(RadElement parent)
        {
            _element = new RadToggleSwitchElement();
            parent.Children.Add(_element);
        }

        public event EventHandler ValueChanged;
        public event ValueChangingEventHandler ValueChanging;

        public RadToggleSwitchElement ToggleSwitchElement { get { return _element; } }
        public string OnText { get { return _element.OnElement.Text; } set { _element.OnElement.Text = value; } }
        public string OffText { get { return _element.OffElement.Text; } set { _element.OffElement.Text = value; } }
        public ToggleStateMode ToggleStateMode { get; set; } = ToggleStateMode.ClickAndDrag;
        public int AnimationFrames { get; set; }
        public int AnimationInterval { get; set; }
        public bool AllowAnimation { get; set; }
        public int SwitchElasticity { get; set; }
        public bool ReadOnly { get; set; }

        public bool Value
        {
            get { return _value; }
            set
            {
                if (value == _value) return;
                var args = new ValueChangingEventArgs(value, _value);
                ValueChanging?.Invoke(this, args);
                if (args.Cancel) return;
                _value = value;
                Invalidate();
                ValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public void Toggle() { Value = !Value; }

        protected override void OnClick(EventArgs e)
        {
            if (!ReadOnly) Toggle();
            base.OnClick(e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics g = e.Graphics;
            Rectangle r = new Rectangle(0, 0, Width - 1, Height - 1);
            ToggleSwitchPartElement part = _value ? _element.OnElement : _element.OffElement;
            using (var b = new SolidBrush(RadPaint.Or(part.BackColor, _value ? Color.FromArgb(0, 122, 204) : Color.LightGray))) g.FillRectangle(b, r);
            int thumbW = Math.Max(8, Math.Min(Height, Width / 3));
            Rectangle thumb = _value ? new Rectangle(r.Right - thumbW, 0, thumbW, Height - 1) : new Rectangle(0, 0, thumbW, Height - 1);
            Rectangle text = _value ? new Rectangle(0, 0, r.Width - thumbW, Height) : new Rectangle(thumbW, 0, r.Width - thumbW, Height);
            TextRenderer.DrawText(g, part.Text, Font, text, _value ? Color.White : Color.Black, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix);
            g.FillRectangle(Brushes.White, thumb);
            using (var p = new Pen(RadPaint.Or(_element.Thumb.BorderColor, Color.Gray))) g.DrawRectangle(p, thumb);
            using (var p = new Pen(Color.Gray)) g.DrawRectangle(p, r);
        }
    }

    public class ZoomProperties
    {
        public bool AllowZoom { get; set; } = true;
        public double ZoomFactor { get; set; } = 1.0;
    }

    public class RadPictureBoxElement : LightVisualElement
    {
        public RadSvgImage DefaultSvgImage { get; set; }
        public Image DefaultImage { get; set; }
        public string DefaultText { get; set; }
        public bool ContextMenuEnabled { get; set; } = true;
        public ZoomProperties ZoomProperties { get; } = new ZoomProperties();
        public RadImageLayout ImageLayout2 { get; set; }
    }

    public class RadPictureBox : RadControl
    {
        private RadPictureBoxElement _element;

        protected override void CreateChildItems(RadElement parent)
        {
            _element = CreateImageEditorElement();
            _element.PropertyChanged += (s, e) => Invalidate();
            parent.Children.Add(_element);
        }

        protected virtual RadPictureBoxElement CreateImageEditorElement() { return new RadPictureBoxElement(); }

        public event CancelEventHandler ContextMenuOpening;

        public RadPictureBoxElement PictureBoxElement { get { return _element; } }
        public Image Image { get { return _element.Image; } set { _element.Image = value; Invalidate(); } }
        public RadSvgImage SvgImage { get { return _element.SvgImage; } set { _element.SvgImage = value; Invalidate(); } }
        public string SvgImageXml { get; set; }
        public RadImageLayout ImageLayout { get; set; } = RadImageLayout.None;
        public bool ContextMenuEnabled { get { return _element.ContextMenuEnabled; } set { _element.ContextMenuEnabled = value; } }
        public RadSvgImage DefaultSvgImage { get { return _element.DefaultSvgImage; } set { _element.DefaultSvgImage = value; Invalidate(); } }
        public string DefaultSvgImageXml { get { return DefaultSvgImage?.Xml ?? ""; } set { DefaultSvgImage = string.IsNullOrEmpty(value) ? null : RadSvgImage.FromXml(value); } }
        public Image DefaultImage { get { return _element.DefaultImage; } set { _element.DefaultImage = value; Invalidate(); } }
        public string DefaultText { get { return _element.DefaultText; } set { _element.DefaultText = value; Invalidate(); } }
        public ContentAlignment ImageAlignment { get { return _element.ImageAlignment; } set { _element.ImageAlignment = value; Invalidate(); } }

        public new virtual AnchorStyles Anchor { get { return base.Anchor; } set { base.Anchor = value; } }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (e.Button == MouseButtons.Right && ContextMenuEnabled)
            {
                var c = new CancelEventArgs();
                ContextMenuOpening?.Invoke(this, c);
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Image image = Image ?? SvgImage?.Render(ClientSize) ?? DefaultImage ?? DefaultSvgImage?.Render(ClientSize);
            Rectangle r = ClientRectangle;
            if (image == null)
            {
                if (!string.IsNullOrEmpty(DefaultText))
                    TextRenderer.DrawText(e.Graphics, DefaultText, Font, r, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.WordBreak);
                return;
            }
            switch (ImageLayout)
            {
                case RadImageLayout.Stretch: e.Graphics.DrawImage(image, r); break;
                case RadImageLayout.Zoom:
                    {
                        float f = Math.Min((float)r.Width / image.Width, (float)r.Height / image.Height);
                        Size sz = new Size((int)(image.Width * f), (int)(image.Height * f));
                        e.Graphics.DrawImage(image, RadPaint.Align(r, sz, ContentAlignment.MiddleCenter));
                        break;
                    }
                case RadImageLayout.Center: e.Graphics.DrawImage(image, RadPaint.Align(r, image.Size, ContentAlignment.MiddleCenter)); break;
                default: e.Graphics.DrawImage(image, RadPaint.Align(r, image.Size, ImageAlignment)); break;
            }
        }
    }

    public enum RadImageLayout { None, Tile, Center, Stretch, Zoom }
}
