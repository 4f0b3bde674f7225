// Stands in for Telerik UI for WinForms (Telerik.WinControls.UI elements): the visual elements the callers
// build, cast to and set (button, toggle, label, text box, panel, progress, waiting bar and toggle switch
// elements). Own code written from the callers in this tree; elements keep their values, controls draw them.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using Telerik.WinControls.Enumerations;
using Telerik.WinControls.Layouts;
using Telerik.WinControls.Primitives;

namespace Telerik.WinControls.UI
{
    public enum RotationDirection { Clockwise, Counterclockwise }
    public enum RadVerticalAlignment { Top, Center, Bottom, Stretch }
    public enum RadHorizontalAlignment { Left, Center, Right, Stretch }

    /// <summary>A light element that draws fill, border, image and text itself.</summary>
    public class LightVisualElement : RadItem
    {
        public static readonly RadProperty DrawFillProperty = RadProperty.Register("DrawFill", typeof(bool), typeof(LightVisualElement), false);
        public static readonly RadProperty DrawBorderProperty = RadProperty.Register("DrawBorder", typeof(bool), typeof(LightVisualElement), false);
        public static readonly RadProperty NumberOfColorsProperty = RadProperty.Register("NumberOfColors", typeof(int), typeof(LightVisualElement), 1);
        public static readonly RadProperty BackColor2Property = RadProperty.Register("BackColor2", typeof(Color), typeof(LightVisualElement), Color.Empty);
        public static readonly RadProperty GradientStyleProperty = RadProperty.Register("GradientStyle", typeof(GradientStyles), typeof(LightVisualElement), GradientStyles.Linear);
        public static readonly RadProperty ImageProperty = RadProperty.Register("Image", typeof(Image), typeof(LightVisualElement), null);
        public static readonly RadProperty BackColor3Property = RadProperty.Register("BackColor3", typeof(Color), typeof(LightVisualElement), Color.Empty);
        public static readonly RadProperty BackColor4Property = RadProperty.Register("BackColor4", typeof(Color), typeof(LightVisualElement), Color.Empty);
        public static readonly RadProperty SvgImageProperty = RadProperty.Register("SvgImage", typeof(RadSvgImage), typeof(LightVisualElement), null);

        public bool DrawFill { get { return (bool)GetValue(DrawFillProperty); } set { SetValue(DrawFillProperty, value); } }
        public bool DrawBorder { get { return (bool)GetValue(DrawBorderProperty); } set { SetValue(DrawBorderProperty, value); } }
        public int NumberOfColors { get { return (int)GetValue(NumberOfColorsProperty); } set { SetValue(NumberOfColorsProperty, value); } }
        public GradientStyles GradientStyle { get { return (GradientStyles)GetValue(GradientStyleProperty); } set { SetValue(GradientStyleProperty, value); } }
        public Color BackColor2 { get { return (Color)GetValue(BackColor2Property); } set { SetValue(BackColor2Property, value); } }
        public Color BackColor3 { get { return (Color)GetValue(BackColor3Property); } set { SetValue(BackColor3Property, value); } }
        public Color BackColor4 { get { return (Color)GetValue(BackColor4Property); } set { SetValue(BackColor4Property, value); } }
        public float GradientAngle { get; set; }
        public float GradientPercentage { get; set; }
        public float GradientPercentage2 { get; set; }
        public Color BorderColor2 { get; set; }
        public Color BorderColor3 { get; set; }
        public Color BorderColor4 { get; set; }
        public Color BorderInnerColor { get; set; }
        public Color BorderInnerColor2 { get; set; }
        public Color BorderInnerColor3 { get; set; }
        public Color BorderInnerColor4 { get; set; }
        public Color BorderLeftColor { get; set; }
        public Color BorderRightColor { get; set; }
        public Color BorderTopColor { get; set; }
        public Color BorderBottomColor { get; set; }
        public float BorderWidth { get; set; } = 1f;
        public float BorderLeftWidth { get; set; } = 1f;
        public float BorderTopWidth { get; set; } = 1f;
        public float BorderRightWidth { get; set; } = 1f;
        public float BorderBottomWidth { get; set; } = 1f;
        public GradientStyles BorderGradientStyle { get; set; }
        public BorderBoxStyle BorderBoxStyle { get; set; }
        public virtual Image Image { get { return (Image)GetValue(ImageProperty); } set { SetValue(ImageProperty, value); } }
        public ContentAlignment ImageAlignment { get; set; } = ContentAlignment.MiddleCenter;
        public ImageLayout ImageLayout { get; set; }
        public TextImageRelation TextImageRelation { get; set; } = TextImageRelation.Overlay;
        public bool TextWrap { get; set; }
        public Image BackgroundImage { get; set; }
        public ImageLayout BackgroundImageLayout { get; set; }
        public bool ShowHorizontalLine { get; set; }
        public bool EnableImageTransparency { get; set; }
        public RadSvgImage SvgImage { get { return (RadSvgImage)GetValue(SvgImageProperty); } set { SetValue(SvgImageProperty, value); } }
    }

    /// <summary>Button-like item: image, text and their layout.</summary>
    public class RadButtonItem : LightVisualElement, IButtonControl
    {
        public static new readonly RadProperty SvgImageProperty = LightVisualElement.SvgImageProperty;

        private DisplayStyle _displayStyle = DisplayStyle.ImageAndText;
        private string _svgImageXml;

        public DisplayStyle DisplayStyle { get { return _displayStyle; } set { _displayStyle = value; OnPropertyChanged("DisplayStyle"); } }
        public new ContentAlignment ImageAlignment { get { return base.ImageAlignment; } set { base.ImageAlignment = value; OnPropertyChanged("ImageAlignment"); } }
        public new TextImageRelation TextImageRelation { get { return base.TextImageRelation; } set { base.TextImageRelation = value; OnPropertyChanged("TextImageRelation"); } }
        public int ImageIndex { get; set; } = -1;
        public string ImageKey { get; set; }
        public Image HoverImage { get; set; }
        public Image ClickedImage { get; set; }
        public bool IsDefault { get; set; }
        public bool IsPressed { get; internal set; }
        public DialogResult DialogResult { get; set; }
        public RadButtonItem ActionItem { get { return this; } }

        public string SvgImageXml
        {
            get { return _svgImageXml; }
            set { _svgImageXml = value; SvgImage = string.IsNullOrEmpty(value) ? null : RadSvgImage.FromXml(value); }
        }

        public void NotifyDefault(bool value) { IsDefault = value; }

        public override void PerformClick() { OnClick(EventArgs.Empty); }
    }

    /// <summary>The element of a button: fill, image-and-text layout (image, text), border.</summary>
    public class RadButtonElement : RadButtonItem
    {
        private readonly FillPrimitive _fill = new FillPrimitive();
        private readonly ImageAndTextLayoutPanel _layout = new ImageAndTextLayoutPanel();
        private readonly ImagePrimitive _image = new ImagePrimitive();
        private readonly TextPrimitive _text = new TextPrimitive();
        private readonly BorderPrimitive _border = new BorderPrimitive();
        private readonly FocusPrimitive _focus = new FocusPrimitive();

        public RadButtonElement()
        {
            _layout.Children.Add(_image);
            _layout.Children.Add(_text);
            Children.Add(_fill);
            Children.Add(_layout);
            Children.Add(_border);
            Children.Add(_focus);
            TextImageRelation = TextImageRelation.Overlay;
            TextAlignment = ContentAlignment.MiddleCenter;
        }

        public RadButtonElement(string text) : this() { Text = text; }
        public RadButtonElement(string text, Image image) : this() { Text = text; Image = image; }

        public FillPrimitive ButtonFillElement { get { return _fill; } }
        public BorderPrimitive BorderElement { get { return _border; } }
        public ImagePrimitive ImagePrimitive { get { return _image; } }
        public TextPrimitive TextElement { get { return _text; } }
        public ImageAndTextLayoutPanel LayoutPanel { get { return _layout; } }
        public bool ShowBorder { get { return _border.Visibility == ElementVisibility.Visible; } set { _border.Visibility = value ? ElementVisibility.Visible : ElementVisibility.Collapsed; } }
        public Size ImageScalingSize { get; set; }
        public bool UseSmallImageList { get; set; }
        public bool CanFocus2 { get; set; }
        public ElementVisibility BorderVisibility { get { return _border.Visibility; } set { _border.Visibility = value; } }
        public bool ThemeRoleFromParent { get; set; }
    }

    public delegate void StateChangedEventHandler(object sender, StateChangedEventArgs args);
    public delegate void StateChangingEventHandler(object sender, StateChangingEventArgs args);

    public class StateChangedEventArgs : EventArgs
    {
        public StateChangedEventArgs(ToggleState state) { ToggleState = state; }
        public ToggleState ToggleState { get; private set; }
    }

    public class StateChangingEventArgs : CancelEventArgs
    {
        public StateChangingEventArgs(ToggleState oldValue, ToggleState newValue, bool cancel) : base(cancel)
        {
            OldValue = oldValue;
            NewValue = newValue;
        }
        public ToggleState OldValue { get; private set; }
        public ToggleState NewValue { get; set; }
    }

    public class CheckStateChangingEventArgs : CancelEventArgs
    {
        public CheckStateChangingEventArgs(CheckState oldValue, CheckState newValue, bool cancel) : base(cancel)
        {
            OldValue = oldValue;
            NewValue = newValue;
        }
        public CheckState OldValue { get; private set; }
        public CheckState NewValue { get; set; }
    }

    public delegate void CheckStateChangingEventHandler(object sender, CheckStateChangingEventArgs args);

    /// <summary>A button element with an on/off (and optionally indeterminate) state.</summary>
    public class RadToggleButtonElement : RadButtonElement
    {
        private ToggleState _state;

        public RadToggleButtonElement() { }
        public RadToggleButtonElement(string text) : this() { Text = text; }

        public event StateChangedEventHandler ToggleStateChanged;
        public event StateChangingEventHandler ToggleStateChanging;
        public event EventHandler CheckStateChanged;
        public event CheckStateChangingEventHandler CheckStateChanging;

        public bool IsThreeState { get; set; }
        public bool ReadOnly { get; set; }

        public ToggleState ToggleState
        {
            get { return _state; }
            set
            {
                if (value == _state) return;
                var changing = new StateChangingEventArgs(_state, value, false);
                ToggleStateChanging?.Invoke(this, changing);
                var checkChanging = new CheckStateChangingEventArgs(ToCheck(_state), ToCheck(value), changing.Cancel);
                CheckStateChanging?.Invoke(this, checkChanging);
                if (checkChanging.Cancel) return;
                _state = value;
                OnPropertyChanged("ToggleState");
                OnToggleStateChanged(new StateChangedEventArgs(value));
                ToggleStateChanged?.Invoke(this, new StateChangedEventArgs(value));
                CheckStateChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        protected virtual void OnToggleStateChanged(StateChangedEventArgs e) { }

        public CheckState CheckState
        {
            get { return ToCheck(_state); }
            set { ToggleState = value == CheckState.Checked ? ToggleState.On : value == CheckState.Indeterminate ? ToggleState.Indeterminate : ToggleState.Off; }
        }

        public bool IsChecked
        {
            get { return _state == ToggleState.On; }
            set { ToggleState = value ? ToggleState.On : ToggleState.Off; }
        }

        public bool Checked { get { return IsChecked; } set { IsChecked = value; } }

        internal static CheckState ToCheck(ToggleState s)
        {
            return s == ToggleState.On ? CheckState.Checked : s == ToggleState.Indeterminate ? CheckState.Indeterminate : CheckState.Unchecked;
        }

        /// <summary>A click toggles the state (On to Off, Off to On, or through Indeterminate when three-state).</summary>
        protected override void OnClick(EventArgs e)
        {
            if (!ReadOnly) Toggle();
            base.OnClick(e);
        }

        protected virtual void Toggle()
        {
            if (_state == ToggleState.Off) ToggleState = ToggleState.On;
            else if (_state == ToggleState.On) ToggleState = IsThreeState ? ToggleState.Indeterminate : ToggleState.Off;
            else ToggleState = ToggleState.Off;
        }
    }

    public class RadCheckBoxElement : RadToggleButtonElement
    {
        public RadCheckmark CheckMarkPrimitive { get; } = new RadCheckmark();
    }

    public class RadRadioButtonElement : RadToggleButtonElement
    {
        /// <summary>A radio button is only switched on by a click, never off.</summary>
        protected override void Toggle()
        {
            if (ToggleState != ToggleState.On) ToggleState = ToggleState.On;
        }
    }

    public class RadCheckmark : LightVisualElement { }

    public class RadLabelElement : LightVisualElement
    {
        public RadLabelElement() { TextAlignment = ContentAlignment.TopLeft; }
        public bool BorderVisible { get; set; }
        public BorderPrimitive LabelBorder { get; } = new BorderPrimitive();
        public FillPrimitive LabelFill { get; } = new FillPrimitive();
        public TextPrimitive LabelText { get; } = new TextPrimitive();
    }

    /// <summary>The text-box item that owns the hosted Windows Forms text box.</summary>
    public class RadTextBoxItem : RadItem
    {
        private readonly TextBox _textBox;

        public RadTextBoxItem() : this(new TextBox { BorderStyle = BorderStyle.None }) { }

        internal RadTextBoxItem(TextBox textBox)
        {
            _textBox = textBox;
            _textBox.KeyDown += (s, e) => RaiseKeyDown(e);
            _textBox.KeyUp += (s, e) => RaiseKeyUp(e);
            _textBox.KeyPress += (s, e) => RaiseKeyPress(e);
            _textBox.TextChanged += (s, e) => OnTextChanged(e);
        }

        public TextBox TextBoxControl { get { return _textBox; } }
        internal void RaiseKeyDownFromHost(KeyEventArgs e) { RaiseKeyDown(e); }
        public HostedTextBoxBase HostedControl { get { return null; } }

        public override string Text { get { return _textBox.Text; } set { _textBox.Text = value; } }
        public int MaxLength { get { return _textBox.MaxLength; } set { _textBox.MaxLength = value <= 0 ? 32767 : value; } }
        public bool ReadOnly { get { return _textBox.ReadOnly; } set { _textBox.ReadOnly = value; } }
        public bool Multiline { get { return _textBox.Multiline; } set { _textBox.Multiline = value; } }
        public char PasswordChar { get { return _textBox.PasswordChar; } set { _textBox.PasswordChar = value; } }
        public int SelectionStart { get { return _textBox.SelectionStart; } set { _textBox.SelectionStart = value; } }
        public int SelectionLength { get { return _textBox.SelectionLength; } set { _textBox.SelectionLength = value; } }
        public string SelectedText { get { return _textBox.SelectedText; } set { _textBox.SelectedText = value; } }
        public HorizontalAlignment TextAlign { get { return _textBox.TextAlign; } set { _textBox.TextAlign = value; } }
        public string NullText { get; set; }
        public void SelectAll() { _textBox.SelectAll(); }
    }

    public class HostedTextBoxBase : TextBox { }

    public class RadTextBoxElement : LightVisualElement
    {
        private readonly RadTextBoxItem _item;
        private readonly BorderPrimitive _border = new BorderPrimitive();
        private readonly FillPrimitive _fill = new FillPrimitive();

        public RadTextBoxElement() : this(new RadTextBoxItem()) { }

        internal RadTextBoxElement(RadTextBoxItem item)
        {
            _item = item;
            Children.Add(_item);
            Children.Add(_border);
            Children.Add(_fill);
            _item.TextChanged += (s, e) => OnTextChanged(e);
            _item.KeyDown += (s, e) => RaiseKeyDown(e);
            _item.KeyUp += (s, e) => RaiseKeyUp(e);
            _item.KeyPress += (s, e) => RaiseKeyPress(e);
        }

        public RadTextBoxItem TextBoxItem { get { return _item; } }
        public BorderPrimitive Border { get { return _border; } }
        public FillPrimitive Fill { get { return _fill; } }
        public override string Text { get { return _item.Text; } set { _item.Text = value; } }
        public bool ShowBorder { get; set; } = true;
        public string NullText { get { return _item.NullText; } set { _item.NullText = value; } }
        public int SelectionStart { get { return _item.SelectionStart; } set { _item.SelectionStart = value; } }
        public int SelectionLength { get { return _item.SelectionLength; } set { _item.SelectionLength = value; } }
        public bool ReadOnly { get { return _item.ReadOnly; } set { _item.ReadOnly = value; } }
        public int MaxLength { get { return _item.MaxLength; } set { _item.MaxLength = value; } }
        public new bool Focus() { _item.TextBoxControl.Focus(); return true; }
    }

    public class RadPanelElement : LightVisualElement
    {
        private readonly FillPrimitive _fill = new FillPrimitive();
        private readonly BorderPrimitive _border = new BorderPrimitive();
        public RadPanelElement()
        {
            Children.Add(_fill);
            Children.Add(_border);
        }
        public FillPrimitive PanelFill { get { return _fill; } }
        public BorderPrimitive PanelBorder { get { return _border; } }
        public TextPrimitive PanelText { get; } = new TextPrimitive();
    }

    public class ProgressIndicatorElement : LightVisualElement
    {
        public ProgressIndicatorElement() { DrawFill = true; NumberOfColors = 4; }
    }

    public class ProgressBarEventArgs : EventArgs
    {
        public ProgressBarEventArgs(ProgressBarSenderEvent senderEvent) { SenderEvent = senderEvent; }
        public ProgressBarSenderEvent SenderEvent { get; private set; }
    }

    public enum ProgressBarSenderEvent { ValueChanged, StepChanged, MinimumChanged, MaximumChanged, Value1Changed, Value2Changed, StepWidthChanged, SeparatorWidthChanged, SeparatorColorChanged, SeparatorGradientAngleChanged, ShowProgressIndicatorsChanged, ProgressOrientationChanged, IsVerticalChanged, DashChanged, HatchChanged, IntegralDashChanged, TextOrientationChanged, TextAlignmentChanged, PerformStepValueChanged, ImageChanged, ImageLayoutChanged }

    public delegate void ProgressBarHandler(object sender, ProgressBarEventArgs e);

    public class RadProgressBarElement : LightVisualElement
    {
        private readonly ProgressIndicatorElement _indicator1 = new ProgressIndicatorElement();
        private readonly ProgressIndicatorElement _indicator2 = new ProgressIndicatorElement();
        private int _value1, _value2, _min, _max = 100, _step = 10;

        public RadProgressBarElement()
        {
            Children.Add(_indicator1);
            Children.Add(_indicator2);
        }

        public event ProgressBarHandler ValueChanged;

        public LightVisualElement TextElement { get; } = new LightVisualElement();
        public ProgressIndicatorElement IndicatorElement1 { get { return _indicator1; } }
        public ProgressIndicatorElement IndicatorElement2 { get { return _indicator2; } }
        public int Minimum { get { return _min; } set { _min = value; Changed(ProgressBarSenderEvent.MinimumChanged); } }
        public int Maximum { get { return _max; } set { _max = value; Changed(ProgressBarSenderEvent.MaximumChanged); } }
        public int Step { get { return _step; } set { _step = value; } }
        public int Value1 { get { return _value1; } set { _value1 = Math.Max(_min, Math.Min(_max, value)); Changed(ProgressBarSenderEvent.Value1Changed); } }
        public int Value2 { get { return _value2; } set { _value2 = Math.Max(_min, Math.Min(_max, value)); Changed(ProgressBarSenderEvent.Value2Changed); } }
        public ProgressOrientation ProgressOrientation { get; set; } = ProgressOrientation.Left;
        public bool Dash { get; set; }
        public bool Hatch { get; set; }
        public bool SeparatorsVisible { get; set; }
        public void PerformStepValue1() { Value1 = _value1 + _step; }

        private void Changed(ProgressBarSenderEvent what)
        {
            OnPropertyChanged(what.ToString());
            ValueChanged?.Invoke(this, new ProgressBarEventArgs(what));
        }
    }

    public class WaitingBarSeparatorElement : LightVisualElement
    {
        public ProgressOrientation ProgressOrientation { get; set; }
        public bool Dash { get; set; }
        public int StepWidth { get; set; } = 14;
        public int SweepAngle { get; set; }
    }

    public class WaitingBarIndicatorElement : LightVisualElement
    {
        public Color ElementColor { get; set; } = Color.SteelBlue;
    }

    public class DotsRingWaitingBarIndicatorElement : WaitingBarIndicatorElement
    {
        public Color ElementColor2 { get; set; }
        public Color ElementColor3 { get; set; }
        public Color ElementColor4 { get; set; }
        public int DotRadius { get; set; } = 4;
        public int LastDotRadius { get; set; } = 2;
        public int Radius { get; set; } = 20;
        public int InnerRadius { get; set; }
        public int ElementCount { get; set; } = 8;
        public RotationDirection RotationDirection { get; set; }
    }

    public class WaitingBarContentElement : LightVisualElement
    {
        private readonly WaitingBarSeparatorElement _separator = new WaitingBarSeparatorElement();
        public WaitingBarContentElement() { Children.Add(_separator); }
        public WaitingBarStyles WaitingStyle { get; set; }
        public WaitingBarSeparatorElement SeparatorElement { get { return _separator; } }
    }

    public class WaitingBarIndicatorCollection : RadElementCollection
    {
        public WaitingBarIndicatorCollection(RadElement owner) : base(owner) { }
        public new WaitingBarIndicatorElement this[int index] { get { return (WaitingBarIndicatorElement)base[index]; } }
    }

    public class RadWaitingBarElement : LightVisualElement
    {
        private readonly WaitingBarContentElement _content = new WaitingBarContentElement();
        private readonly WaitingBarIndicatorCollection _indicators;

        public RadWaitingBarElement()
        {
            Children.Add(_content);
            _indicators = new WaitingBarIndicatorCollection(_content);
        }

        public WaitingBarContentElement ContentElement { get { return _content; } }
        public WaitingBarIndicatorCollection WaitingIndicators { get { return _indicators; } }
        public bool StretchIndicatorsHorizontally { get; set; }
        public bool StretchIndicatorsVertically { get; set; }
        public Size WaitingIndicatorSize { get; set; } = new Size(50, 14);
        public Orientation WaitingBarOrientation { get; set; }
        public ProgressOrientation WaitingDirection { get; set; } = ProgressOrientation.Right;
        public int WaitingSpeed { get; set; } = 90;
        public int WaitingStep { get; set; } = 1;
        public WaitingBarStyles WaitingStyle { get { return _content.WaitingStyle; } set { _content.WaitingStyle = value; } }
        public bool IsWaiting { get; internal set; }

        /// <summary>Starts the animation; a waiting bar control hosting this element runs its timer.</summary>
        public void StartWaiting()
        {
            if (ElementTreeControl is RadWaitingBar bar && bar.WaitingBarElement == this) bar.StartWaiting();
            else IsWaiting = true;
        }

        public void StopWaiting()
        {
            if (ElementTreeControl is RadWaitingBar bar && bar.WaitingBarElement == this) bar.StopWaiting();
            else IsWaiting = false;
        }
    }

    public class ToggleSwitchPartElement : LightVisualElement { }
    public class ToggleSwitchThumbElement : LightVisualElement { }

    public class RadToggleSwitchElement : LightVisualElement
    {
        private readonly ToggleSwitchPartElement _on = new ToggleSwitchPartElement { Text = "ON", BackColor = Color.FromArgb(0, 122, 204) };
        private readonly ToggleSwitchPartElement _off = new ToggleSwitchPartElement { Text = "OFF", BackColor = Color.LightGray };
        private readonly BorderPrimitive _border = new BorderPrimitive();
        private readonly ToggleSwitchThumbElement _thumb = new ToggleSwitchThumbElement();

        public RadToggleSwitchElement()
        {
            Children.Add(_on);
            Children.Add(_off);
            Children.Add(_border);
            Children.Add(_thumb);
        }

        public ToggleSwitchPartElement OnElement { get { return _on; } }
        public ToggleSwitchPartElement OffElement { get { return _off; } }
        public ToggleSwitchThumbElement Thumb { get { return _thumb; } }
        public int ThumbOffset { get; set; }
        public int ThumbTickness { get; set; } = 20;
    }

    public class RadDropDownButtonElement : RadButtonElement
    {
        private readonly RadItemOwnerCollection _items;
        public RadDropDownButtonElement() { _items = new RadItemOwnerCollection(this); }
        public RadItemOwnerCollection Items { get { return _items; } }
        public RadDropDownMenu DropDownMenu { get; } = new RadDropDownMenu();
        public bool ShowArrow { get; set; } = true;
        public bool IsPopupOpen { get; internal set; }
        public event EventHandler DropDownOpening;
        public event EventHandler DropDownOpened;
        public event EventHandler DropDownClosed;
        internal void RaiseOpening() { DropDownOpening?.Invoke(this, EventArgs.Empty); }
        internal void RaiseOpened() { IsPopupOpen = true; OnDropDownOpened(EventArgs.Empty); }
        internal void RaiseClosed() { IsPopupOpen = false; OnDropDownClosed(EventArgs.Empty); }
        protected virtual void OnDropDownOpened(EventArgs e) { DropDownOpened?.Invoke(this, e); }
        protected virtual void OnDropDownClosed(EventArgs e) { DropDownClosed?.Invoke(this, e); }
        public RadButtonElement ActionButton { get { return this; } }
        public RadButtonElement ArrowButton { get; } = new RadButtonElement();
        public void ShowDropDown()
        {
            Control host = ElementTreeControl;
            RaiseOpening();
            var menu = RadMenuHelper.BuildStrip(_items);
            menu.Closed += (s, e) => RaiseClosed();
            RaiseOpened();
            if (host != null) menu.Show(host, new Point(0, host.Height));
            else menu.Show(Cursor.Position);
        }
        public void HideDropDown() { }
    }

    public class RadSplitButtonElement : RadDropDownButtonElement { }

    /// <summary>A list of items that belong to an owner element.</summary>
    public class RadItemOwnerCollection : RadElementCollection
    {
        public RadItemOwnerCollection(RadElement owner) : base(owner) { }
        public RadItemOwnerCollection() : base(new RadElement()) { }
    }

    public class RadItemCollection : RadItemOwnerCollection
    {
        public RadItemCollection(RadElement owner) : base(owner) { }
    }
}

namespace Telerik.WinControls.UI
{
    /// <summary>A screen tip: a caption and a text shown next to an item.</summary>
    public class RadScreenTipElement : LightVisualElement
    {
        public string CaptionText { get; set; }
        public string MainText { get; set; }
        public string FooterText { get; set; }
        public Size TipSize { get; set; }
        public bool EnableCustomSize { get; set; }
        public LightVisualElement CaptionLabel { get; } = new LightVisualElement();
        public LightVisualElement MainTextLabel { get; } = new LightVisualElement();
        public LightVisualElement FooterTextLabel { get; } = new LightVisualElement();
        public RadItemOwnerCollection Items { get; } = new RadItemOwnerCollection();
    }

    public class RadOffice2007ScreenTipElement : RadScreenTipElement { }
}

namespace Telerik.WinControls
{
    /// <summary>A vector image kept as its XML; drawn as a plain bitmap of its declared size.</summary>
    public class RadSvgImage
    {
        private RadSvgImage(string xml) { Xml = xml; }
        public string Xml { get; private set; }
        public Size Size { get; set; } = new Size(16, 16);
        public static RadSvgImage FromXml(string xml) { return new RadSvgImage(xml ?? ""); }
        public static RadSvgImage FromFile(string path) { return new RadSvgImage(File.ReadAllText(path)); }
        public Image Render() { return Render(Size); }
        public Image Render(Size size) { return new Bitmap(Math.Max(1, size.Width), Math.Max(1, size.Height)); }
        public Bitmap GetRasterImage(int width, int height, bool keepAspectRatio) { return (Bitmap)Render(new Size(width, height)); }
    }

}
