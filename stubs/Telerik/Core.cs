// Stands in for Telerik UI for WinForms (Telerik.WinControls core): the element tree (RadElement, RadItem,
// VisualElement, RootRadElement), element properties, shapes, the theme service and repository as the callers
// use them.
// Own code written from the callers in this tree; elements keep their settings and tell their control to redraw.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.Linq;
using System.Windows.Forms;

namespace Telerik.WinControls
{
    public enum ElementVisibility { Visible, Hidden, Collapsed }

    [Flags]
    public enum ValueResetFlags { None = 0, Local = 1, Style = 2, Animation = 4, Binding = 8, Inherited = 16, All = 31 }

    public enum DisplayStyle { None, Text, Image, ImageAndText }
    public enum RadDropDownStyle { DropDown, DropDownList }
    public enum RadAutoSizeMode { Auto, FitToAvailableSize, WrapAroundChildren }
    public enum RadFitToSizeMode { FitToParentBounds, FitToParentContent, FitToParentPadding }
    public enum ProgressOrientation { Top, Bottom, Left, Right, Forward = Right, Backward = Left }
    public enum GradientStyles { Solid, Linear, Radial, Glass, OfficeGlass, OfficeGlassRect, Vista, Gel, Lux }
    public enum BorderBoxStyle { SingleBorder, FourBorders, OuterInnerBorders }

    /// <summary>Identifies a property of an element whose value can be set locally and reset.</summary>
    public class RadProperty
    {
        private RadProperty(string name, Type propertyType, Type ownerType, object defaultValue)
        {
            Name = name;
            PropertyType = propertyType;
            OwnerType = ownerType;
            DefaultValue = defaultValue;
        }
        public string Name { get; private set; }
        public Type PropertyType { get; private set; }
        public Type OwnerType { get; private set; }
        public object DefaultValue { get; private set; }
        public static RadProperty Register(string name, Type propertyType, Type ownerType, object defaultValue)
        {
            return new RadProperty(name, propertyType, ownerType, defaultValue);
        }
        public override string ToString() { return Name; }
    }

    /// <summary>Holds the locally set property values of an element.</summary>
    public class RadObject : INotifyPropertyChanged, IDisposable
    {
        private readonly Dictionary<RadProperty, object> _values = new Dictionary<RadProperty, object>();

        public event PropertyChangedEventHandler PropertyChanged;
        public event EventHandler Disposed;

        public object GetValue(RadProperty property)
        {
            object v;
            return _values.TryGetValue(property, out v) ? v : property.DefaultValue;
        }

        public void SetValue(RadProperty property, object value)
        {
            object old = GetValue(property);
            _values[property] = value;
            RaiseChanged(property.Name, property, old, value);
        }

        public bool IsLocalValue(RadProperty property) { return _values.ContainsKey(property); }

        public void ResetValue(RadProperty property) { ResetValue(property, ValueResetFlags.All); }

        /// <summary>Clears a locally set value; the default returns.</summary>
        public void ResetLocalValue(RadProperty property) { ResetValue(property, ValueResetFlags.Local); }

        public void ResetValue(RadProperty property, ValueResetFlags flags)
        {
            object old = GetValue(property);
            if (_values.Remove(property)) RaiseChanged(property.Name, property, old, property.DefaultValue);
        }

        protected T Get<T>(RadProperty property) { return (T)GetValue(property); }

        protected void OnPropertyChanged(string propertyName) { RaiseChanged(propertyName, null, null, null); }

        internal virtual void RaiseChanged(string propertyName, RadProperty property, object oldValue, object newValue)
        {
            RaisePropertyChangedEvent(propertyName);
        }

        internal void RaisePropertyChangedEvent(string propertyName)
        {
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(propertyName));
        }

        public bool IsDisposed { get; private set; }

        public void Dispose()
        {
            if (IsDisposed) return;
            IsDisposed = true;
            Dispose(true);
            Disposed?.Invoke(this, EventArgs.Empty);
        }

        protected virtual void Dispose(bool disposing) { }
    }

    public class RadElementCollection : Collection<RadElement>
    {
        private readonly RadElement _owner;
        public RadElementCollection(RadElement owner) { _owner = owner; }

        public void AddRange(params RadElement[] elements) { foreach (var e in elements) Add(e); }
        public void AddRange(IEnumerable<RadElement> elements) { foreach (var e in elements.ToList()) Add(e); }

        protected override void InsertItem(int index, RadElement item)
        {
            base.InsertItem(index, item);
            if (item != null) item.SetParent(_owner);
            _owner.OnChildrenChanged();
        }

        protected override void RemoveItem(int index)
        {
            RadElement item = this[index];
            base.RemoveItem(index);
            if (item != null && item.Parent == _owner) item.SetParent(null);
            _owner.OnChildrenChanged();
        }

        protected override void SetItem(int index, RadElement item)
        {
            base.SetItem(index, item);
            if (item != null) item.SetParent(_owner);
            _owner.OnChildrenChanged();
        }

        protected override void ClearItems()
        {
            foreach (var item in this) if (item != null && item.Parent == _owner) item.SetParent(null);
            base.ClearItems();
            _owner.OnChildrenChanged();
        }
    }

    public class RadElementCollection<T> : RadElementCollection where T : RadElement
    {
        public RadElementCollection(RadElement owner) : base(owner) { }
    }

    /// <summary>A node of a control's element tree. Layout values are kept; the owning control draws.</summary>
    public class RadElement : RadObject
    {
        public static readonly RadProperty VisibilityProperty = RadProperty.Register("Visibility", typeof(ElementVisibility), typeof(RadElement), ElementVisibility.Visible);
        public static readonly RadProperty EnabledProperty = RadProperty.Register("Enabled", typeof(bool), typeof(RadElement), true);
        public static readonly RadProperty PaddingProperty = RadProperty.Register("Padding", typeof(Padding), typeof(RadElement), Padding.Empty);
        public static readonly RadProperty MarginProperty = RadProperty.Register("Margin", typeof(Padding), typeof(RadElement), Padding.Empty);

        private readonly RadElementCollection _children;
        private RadElement _parent;
        private Size _maxSize, _minSize, _size;
        private ElementShape _shape;

        public RadElement()
        {
            _children = new RadElementCollection(this);
            CreateChildElements();
        }

        /// <summary>Builds the element's own children; called from the constructor.</summary>
        protected virtual void CreateChildElements() { }

        protected virtual Type ThemeEffectiveType { get { return GetType(); } }

        protected virtual void DisposeManagedResources() { }

        protected override void Dispose(bool disposing)
        {
            if (disposing) DisposeManagedResources();
            base.Dispose(disposing);
        }

        public virtual void ResetLayout(bool recursive) { }
        public bool DrawText { get; set; } = true;
        public Padding BorderThickness { get; set; }

        public RadElementCollection Children { get { return _children; } }
        public RadElement Parent { get { return _parent; } }
        internal void SetParent(RadElement parent) { _parent = parent; }

        public string Name { get; set; }
        public object Tag { get; set; }
        public string Class { get; set; }
        public string ThemeRole { get; set; }

        public RadElement GetChildAt(int index)
        {
            return index >= 0 && index < _children.Count ? _children[index] : null;
        }

        public IEnumerable<RadElement> ChildrenHierarchy
        {
            get
            {
                foreach (var c in _children)
                {
                    yield return c;
                    foreach (var d in c.ChildrenHierarchy) yield return d;
                }
            }
        }

        public T FindDescendant<T>() where T : RadElement { return ChildrenHierarchy.OfType<T>().FirstOrDefault(); }
        public T FindAncestor<T>() where T : RadElement
        {
            for (var p = _parent; p != null; p = p._parent) if (p is T t) return t;
            return null;
        }

        /// <summary>The parents of this element, nearest first, that match the predicate.</summary>
        public IEnumerable<RadElement> GetAncestors(Predicate<RadElement> predicate)
        {
            for (var p = _parent; p != null; p = p._parent) if (predicate(p)) yield return p;
        }

        /// <summary>The element tree of the hosting control, if any.</summary>
        public RadElementTree ElementTree
        {
            get
            {
                Control c = ElementTreeControl;
                return c is RadControl rc ? rc.ElementTree : c == null ? null : new RadElementTree(c);
            }
        }

        private Dictionary<string, object> _themeOverrides;

        /// <summary>Keeps a value for a property in a visual state; the plain state (no '.') takes it at once.</summary>
        public void SetThemeValueOverride(RadProperty property, object value, string state, params Type[] childElementTypes)
        {
            if (_themeOverrides == null) _themeOverrides = new Dictionary<string, object>();
            _themeOverrides[state + "|" + property.Name] = value;
            if (state == null || state.IndexOf('.') < 0) SetValue(property, value);
        }

        /// <summary>The control that hosts this element's tree, if any.</summary>
        public virtual Control ElementTreeControl
        {
            get
            {
                RadElement e = this;
                while (e._parent != null) e = e._parent;
                return (e as RootRadElement)?.OwnerControl ?? e.HostControl;
            }
        }

        internal Control HostControl { get; set; }

        public ElementVisibility Visibility
        {
            get { return (ElementVisibility)GetValue(VisibilityProperty); }
            set { SetValue(VisibilityProperty, value); }
        }

        public bool IsVisible { get { return Visibility == ElementVisibility.Visible; } }

        public virtual bool Enabled
        {
            get { return (bool)GetValue(EnabledProperty); }
            set { SetValue(EnabledProperty, value); }
        }

        public Padding Padding { get { return (Padding)GetValue(PaddingProperty); } set { SetValue(PaddingProperty, value); } }
        public Padding Margin { get { return (Padding)GetValue(MarginProperty); } set { SetValue(MarginProperty, value); } }
        public Size MaxSize { get { return _maxSize; } set { _maxSize = value; OnPropertyChanged("MaxSize"); } }
        public Size MinSize { get { return _minSize; } set { _minSize = value; OnPropertyChanged("MinSize"); } }
        public Size Size { get { return _size; } set { _size = value; OnPropertyChanged("Size"); } }
        public Size DesiredSize { get { return _size; } }
        public Rectangle Bounds { get; set; }
        public Rectangle ControlBounds { get; set; }
        public Point Location { get; set; }
        public bool AutoSize { get; set; } = true;
        public RadAutoSizeMode AutoSizeMode { get; set; }
        public RadFitToSizeMode FitToSizeMode { get; set; }
        public bool StretchHorizontally { get; set; } = true;
        public bool StretchVertically { get; set; } = true;
        public bool RightToLeft { get; set; }
        public ContentAlignment Alignment { get; set; }
        public SizeF ScaleTransform { get; set; } = new SizeF(1, 1);
        public float AngleTransform { get; set; }
        public bool ClipDrawing { get; set; }
        public bool ShouldHandleMouseInput { get; set; } = true;
        public bool NotifyParentOnMouseInput { get; set; }
        public bool CanFocus { get; set; }
        public bool IsMouseOver { get; internal set; }
        public bool IsMouseDown { get; internal set; }
        public int ZIndex { get; set; }
        public bool UseCompatibleTextRendering { get; set; }
        public TextRenderingHint TextRenderingHint { get; set; }
        public TextRenderingHint DisabledTextRenderingHint { get; set; }

        public ElementShape Shape { get { return _shape; } set { _shape = value; OnPropertyChanged("Shape"); } }

        public bool IsElementVisible { get { return Visibility == ElementVisibility.Visible; } }

        public void SuspendLayout() { }
        public void ResumeLayout(bool performLayout) { }
        public void InvalidateMeasure() { }
        public void InvalidateMeasure(bool recursive) { }
        public void InvalidateArrange() { }
        public void UpdateLayout() { }
        public void Invalidate() { ElementTreeControl?.Invalidate(); }
        public virtual void Measure(SizeF availableSize) { }

        internal virtual void OnChildrenChanged() { OnPropertyChanged("Children"); }

        public event EventHandler Click;
        public event EventHandler DoubleClick;
        public event MouseEventHandler MouseDown;
        public event MouseEventHandler MouseUp;
        public event MouseEventHandler MouseMove;
        public event EventHandler MouseEnter;
        public event EventHandler MouseLeave;
        public event MouseEventHandler MouseWheel;
        public event RadPropertyChangedEventHandler RadPropertyChanged;

        /// <summary>Raises Click, as a mouse click on the element does.</summary>
        public virtual void PerformClick() { OnClick(EventArgs.Empty); }

        protected virtual void OnClick(EventArgs e) { Click?.Invoke(this, e); }
        protected virtual void OnDoubleClick(EventArgs e) { DoubleClick?.Invoke(this, e); }
        internal void RaiseMouseDown(MouseEventArgs e) { MouseDown?.Invoke(this, e); }
        internal void RaiseMouseUp(MouseEventArgs e) { MouseUp?.Invoke(this, e); }
        internal void RaiseMouseMove(MouseEventArgs e) { MouseMove?.Invoke(this, e); }
        internal void RaiseMouseEnter() { IsMouseOver = true; MouseEnter?.Invoke(this, EventArgs.Empty); }
        internal void RaiseMouseLeave() { IsMouseOver = false; MouseLeave?.Invoke(this, EventArgs.Empty); }
        internal void RaiseMouseWheel(MouseEventArgs e) { MouseWheel?.Invoke(this, e); }
        internal void RaiseDoubleClick() { OnDoubleClick(EventArgs.Empty); }

        internal override void RaiseChanged(string propertyName, RadProperty property, object oldValue, object newValue)
        {
            OnPropertyChanged(new RadPropertyChangedEventArgs(propertyName) { Property = property, OldValue = oldValue, NewValue = newValue });
        }

        protected virtual void OnPropertyChanged(RadPropertyChangedEventArgs e)
        {
            RaisePropertyChangedEvent(e.PropertyName);
            RadPropertyChanged?.Invoke(this, e);
            NotifyTree();
        }

        /// <summary>Tells the hosting control (or host item) that something in the tree changed.</summary>
        internal void NotifyTree()
        {
            for (RadElement e = this; e != null; e = e._parent)
            {
                e.TreeChanged?.Invoke(e, EventArgs.Empty);
                if (e._parent == null)
                {
                    Control c = (e as RootRadElement)?.OwnerControl ?? e.HostControl;
                    if (c is RadControl rc) rc.OnElementTreeChanged(this);
                    else c?.Invalidate();
                }
            }
        }

        internal event EventHandler TreeChanged;
    }

    public delegate void RadPropertyChangedEventHandler(object sender, RadPropertyChangedEventArgs e);

    public class RadPropertyChangedEventArgs : EventArgs
    {
        public RadPropertyChangedEventArgs(string name) { PropertyName = name; }
        public string PropertyName { get; private set; }
        public RadProperty Property { get; internal set; }
        public object NewValue { get; internal set; }
        public object OldValue { get; internal set; }
    }

    /// <summary>An element with colours and a font.</summary>
    public class VisualElement : RadElement
    {
        public static readonly RadProperty BackColorProperty = RadProperty.Register("BackColor", typeof(Color), typeof(VisualElement), Color.Empty);
        public static readonly RadProperty ForeColorProperty = RadProperty.Register("ForeColor", typeof(Color), typeof(VisualElement), Color.Empty);
        public static readonly RadProperty FontProperty = RadProperty.Register("Font", typeof(Font), typeof(VisualElement), null);
        public static readonly RadProperty SmoothingModeProperty = RadProperty.Register("SmoothingMode", typeof(SmoothingMode), typeof(VisualElement), SmoothingMode.Default);

        public virtual Color BackColor { get { return (Color)GetValue(BackColorProperty); } set { SetValue(BackColorProperty, value); } }
        public virtual Color ForeColor { get { return (Color)GetValue(ForeColorProperty); } set { SetValue(ForeColorProperty, value); } }
        public virtual Font Font { get { return (Font)GetValue(FontProperty) ?? ElementTreeControl?.Font; } set { SetValue(FontProperty, value); } }
        public SmoothingMode SmoothingMode { get { return (SmoothingMode)GetValue(SmoothingModeProperty); } set { SetValue(SmoothingModeProperty, value); } }
        public double Opacity { get; set; } = 1.0;
        public int DefaultSize { get; set; }
    }

    /// <summary>An element that can be clicked and carries text.</summary>
    public class RadItem : VisualElement
    {
        public static readonly RadProperty TextProperty = RadProperty.Register("Text", typeof(string), typeof(RadItem), "");

        public virtual string Text { get { return (string)GetValue(TextProperty) ?? ""; } set { SetValue(TextProperty, value ?? ""); OnTextChanged(EventArgs.Empty); } }
        private string _toolTipText;
        public string ToolTipText { get { return _toolTipText; } set { _toolTipText = value; OnPropertyChanged("ToolTipText"); } }
        public string AccessibleName { get; set; }
        public string AccessibleDescription { get; set; }
        public AccessibleRole AccessibleRole { get; set; }
        public Keys Shortcut { get; set; }
        public bool Focusable { get; set; } = true;
        public int TabIndex { get; set; }
        public string KeyTip { get; set; }
        public bool UseDefaultDisabledPaint { get; set; }
        public ContentAlignment TextAlignment { get; set; } = ContentAlignment.MiddleLeft;
        public Color BorderColor { get; set; }
        public Telerik.WinControls.UI.RadScreenTipElement ScreenTip { get; set; }

        public event EventHandler TextChanged;
        public event KeyEventHandler KeyDown;
        public event KeyEventHandler KeyUp;
        public event KeyPressEventHandler KeyPress;

        protected virtual void OnTextChanged(EventArgs e) { TextChanged?.Invoke(this, e); }
        internal void RaiseKeyDown(KeyEventArgs e) { KeyDown?.Invoke(this, e); }
        internal void RaiseKeyUp(KeyEventArgs e) { KeyUp?.Invoke(this, e); }
        internal void RaiseKeyPress(KeyPressEventArgs e) { KeyPress?.Invoke(this, e); }

        public void Select() { }
        public bool Focus() { ElementTreeControl?.Focus(); return true; }
    }

    /// <summary>The element tree of a control: the control that hosts the elements.</summary>
    public class RadElementTree
    {
        internal RadElementTree(Control control) { Control = control; }
        public Control Control { get; private set; }
    }

    /// <summary>The root of a control's element tree.</summary>
    public class RootRadElement : RadItem
    {
        public RootRadElement() { }
        internal RootRadElement(Control owner) { OwnerControl = owner; }
        internal Control OwnerControl { get; set; }
        public bool ApplyShapeToControl { get; set; }
        public Color FocusBorderColor { get; set; }
        public bool EnableElementShadow { get; set; }
        public ElementShape ControlDefaultShape { get; set; }
    }

    /// <summary>Shape of an element or form; gives the path WinForms draws or clips by.</summary>
    public abstract class ElementShape : Component
    {
        public abstract GraphicsPath CreatePath(Rectangle bounds);
        public virtual Region CreateRegion(Rectangle bounds) { return new Region(CreatePath(bounds)); }
    }

    public class RoundRectShape : ElementShape
    {
        public RoundRectShape() : this(5) { }
        public RoundRectShape(int radius) { Radius = radius; }
        public RoundRectShape(IContainer container) : this(5) { container?.Add(this); }
        public int Radius { get; set; }
        public bool TopLeftRounded { get; set; } = true;
        public bool TopRightRounded { get; set; } = true;
        public bool BottomLeftRounded { get; set; } = true;
        public bool BottomRightRounded { get; set; } = true;

        public override GraphicsPath CreatePath(Rectangle r)
        {
            var p = new GraphicsPath();
            int d = Math.Max(1, Math.Min(Radius * 2, Math.Min(r.Width, r.Height)));
            if (Radius <= 0) { p.AddRectangle(r); return p; }
            p.AddArc(r.X, r.Y, d, d, 180, 90);
            p.AddArc(r.Right - d, r.Y, d, d, 270, 90);
            p.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90);
            p.AddArc(r.X, r.Bottom - d, d, d, 90, 90);
            p.CloseFigure();
            return p;
        }
    }

    public class CircleShape : ElementShape
    {
        public CircleShape() { }
        public CircleShape(IContainer container) { container?.Add(this); }
        public override GraphicsPath CreatePath(Rectangle r)
        {
            var p = new GraphicsPath();
            int d = Math.Min(r.Width, r.Height);
            p.AddEllipse(r.X + (r.Width - d) / 2, r.Y + (r.Height - d) / 2, d, d);
            return p;
        }
    }

    public class EllipseShape : ElementShape
    {
        public override GraphicsPath CreatePath(Rectangle r)
        {
            var p = new GraphicsPath();
            p.AddEllipse(r);
            return p;
        }
    }

    public class ToolTipTextNeededEventArgs : EventArgs
    {
        public ToolTipTextNeededEventArgs() { }
        public ToolTipTextNeededEventArgs(ToolTip toolTip, string text) { ToolTip = toolTip; ToolTipText = text; }
        public string ToolTipText { get; set; }
        public ToolTip ToolTip { get; private set; }
        public Point Offset { get; set; }
        public bool Cancel { get; set; }
        public object Item { get; set; }
    }

    public delegate void ToolTipTextNeededEventHandler(object sender, ToolTipTextNeededEventArgs e);

    public class ScreenTipNeededEventArgs : EventArgs
    {
        public ScreenTipNeededEventArgs(RadItem item) { Item = item; }
        public RadItem Item { get; private set; }
        public Size Offset { get; set; }
        public int Delay { get; set; }
    }

    public delegate void ScreenTipNeededEventHandler(object sender, ScreenTipNeededEventArgs e);

    /// <summary>A WinForms tool tip under its Telerik name.</summary>
    public class RadToolTip : ToolTip
    {
        public RadToolTip() { }
        public RadToolTip(IContainer container) : base(container) { }
    }

    /// <summary>Keeps the application theme name; themes themselves draw nothing here.</summary>
    public static class ThemeResolutionService
    {
        private static string _applicationThemeName = "";
        private static readonly HashSet<string> _themes = new HashSet<string>(StringComparer.OrdinalIgnoreCase) { "ControlDefault" };

        public static string ApplicationThemeName
        {
            get { return _applicationThemeName; }
            set { _applicationThemeName = value ?? ""; }
        }

        public static bool AllowAnimations { get; set; } = true;

        public static void ApplyThemeToControlTree(Control control, string themeName)
        {
            if (control == null) return;
            if (control is RadControl rc) rc.ThemeName = themeName;
            foreach (Control child in control.Controls) ApplyThemeToControlTree(child, themeName);
        }

        public static bool LoadPackageResource(string resourcePath) { return LoadPackageResource(resourcePath, System.Reflection.Assembly.GetCallingAssembly()); }

        public static bool LoadPackageResource(string resourcePath, System.Reflection.Assembly assembly)
        {
            var stream = assembly?.GetManifestResourceStream(resourcePath);
            if (stream == null) return false;
            stream.Dispose();
            _themes.Add(System.IO.Path.GetFileNameWithoutExtension(resourcePath));
            return true;
        }

        public static bool LoadPackageFile(string filePath)
        {
            if (!System.IO.File.Exists(filePath)) return false;
            _themes.Add(System.IO.Path.GetFileNameWithoutExtension(filePath));
            return true;
        }

        internal static void Register(string themeName) { if (!string.IsNullOrEmpty(themeName)) _themes.Add(themeName); }

        public static bool HasTheme(string themeName) { return _themes.Contains(themeName ?? ""); }
        public static IEnumerable<string> GetAvailableThemes() { return _themes.ToList(); }
    }

    /// <summary>Base of the theme components; they register their name with the theme service.</summary>
    public class RadThemeComponentBase : Component
    {
        public RadThemeComponentBase() { }
        public RadThemeComponentBase(IContainer container) { container?.Add(this); }
        public virtual string ThemeName { get { return GetType().Name.Replace("Theme", ""); } }
        public virtual void Load() { ThemeResolutionService.Register(ThemeName); }
        public string ThemeLocation { get; set; }
        public bool IsDesignMode { get; set; }

        /// <summary>Registers the theme when the assembly holds the theme package under that name.</summary>
        protected bool LoadResource(System.Reflection.Assembly assembly, string resourcePath)
        {
            using (var stream = assembly?.GetManifestResourceStream(resourcePath))
                if (stream == null) return false;
            ThemeResolutionService.Register(ThemeName);
            return true;
        }
    }

    /// <summary>Makes the theme components of the application known by their theme names.</summary>
    public static class ThemeRepository
    {
        public static void RegisterTheme(RadThemeComponentBase theme) { ThemeResolutionService.Register(theme.ThemeName); }
    }

    /// <summary>Stand-in for the display DPI queries and SendMessage. GetMonitorDpi gives the monitor's scale factor
    /// (DPI / 96, so 1 at 96 DPI), which the callers multiply sizes by.</summary>
    public static class NativeMethods
    {
        public enum DpiType { Effective = 0, Angular = 1, Raw = 2 }

        public static SizeF GetMonitorDpi(Screen screen, DpiType dpiType)
        {
            try
            {
                using (var g = Graphics.FromHwnd(IntPtr.Zero))
                    return new SizeF(g.DpiX / 96f, g.DpiY / 96f);
            }
            catch (Exception)
            {
                return new SizeF(1, 1);
            }
        }

        public const int WM_SETREDRAW = 0x000B;

        /// <summary>Sends a window message (user32; under Mono the WinApi stand-in takes it).</summary>
        [System.Runtime.InteropServices.DllImport("user32.dll")]
        public static extern IntPtr SendMessage(IntPtr hWnd, int msg, bool wParam, int lParam);

        public static bool IsWindows8OrHigher { get { return false; } }
        public static bool IsWindows10CreatorsUpdateOrHigher { get { return false; } }
    }

    /// <summary>Scales sizes by a DPI factor.</summary>
    public static class TelerikDpiHelper
    {
        public static Size ScaleSize(Size size, SizeF scaleFactor)
        {
            return new Size((int)Math.Round(size.Width * scaleFactor.Width), (int)Math.Round(size.Height * scaleFactor.Height));
        }
        public static SizeF ScaleSizeF(SizeF size, SizeF scaleFactor)
        {
            return new SizeF(size.Width * scaleFactor.Width, size.Height * scaleFactor.Height);
        }
        public static Padding ScalePadding(Padding padding, SizeF scaleFactor)
        {
            return new Padding((int)(padding.Left * scaleFactor.Width), (int)(padding.Top * scaleFactor.Height), (int)(padding.Right * scaleFactor.Width), (int)(padding.Bottom * scaleFactor.Height));
        }
        public static int ScaleInt(int value, SizeF scaleFactor) { return (int)Math.Round(value * scaleFactor.Width); }
    }

    /// <summary>Drag-and-drop service of an element tree; only its enabled flag is kept.</summary>
    public class RadDragDropService
    {
        public bool Enabled { get; set; } = true;
    }
}

namespace Telerik.WinControls.Enumerations
{
    public enum ToggleState { Off, On, Indeterminate }
    public enum ImageScaling { None, SizeToFit }
    public enum TickStyles { None = 0, TopLeft = 1, BottomRight = 2, Both = 3 }
    public enum WaitingBarStyles { Indeterminate, Throbber, Dash, LineRing, SegmentedRing, DotsRing, DotsLine, DotsSpinner, FadingRing, RotatingRings, DotsRing2 = DotsRing }
    public enum SortStyle { None, Ascending, Descending }
}

namespace Telerik.WinControls.Primitives
{
    using Telerik.WinControls.Enumerations;

    public class BasePrimitive : VisualElement { }

    public class FillPrimitive : BasePrimitive
    {
        public Color BackColor2 { get; set; }
        public Color BackColor3 { get; set; }
        public Color BackColor4 { get; set; }
        public GradientStyles GradientStyle { get; set; }
        public int NumberOfColors { get; set; } = 1;
    }

    public class BorderPrimitive : BasePrimitive
    {
        public static readonly RadProperty WidthProperty = RadProperty.Register("Width", typeof(float), typeof(BorderPrimitive), 1f);
        public float Width { get { return (float)GetValue(WidthProperty); } set { SetValue(WidthProperty, value); } }
        public Color Color { get; set; }
        public GradientStyles GradientStyle { get; set; }
        public BorderBoxStyle BoxStyle { get; set; }
    }

    public class ImagePrimitive : BasePrimitive
    {
        private Image _image;
        public Image Image { get { return _image; } set { _image = value; OnPropertyChanged("Image"); } }
        public RadSvgImage SvgImage { get; set; }
        public ImageLayout ImageLayout { get; set; } = ImageLayout.None;
        public ImageScaling ImageScaling { get; set; }
        public Size ScaleSize { get; set; }
        public new Size DefaultSize { get; set; }
    }

    public class TextPrimitive : BasePrimitive
    {
        public string Text { get; set; }
        public ContentAlignment TextAlignment { get; set; }
        public bool TextWrap { get; set; }
    }

    public class FocusPrimitive : BasePrimitive { }
    public class LinePrimitive : BasePrimitive { }
    public class ArrowPrimitive : BasePrimitive { }
}

namespace Telerik.WinControls.Layouts
{
    public class LayoutPanel : RadElement { }
    public class StackLayoutPanel : LayoutPanel
    {
        public System.Windows.Forms.Orientation Orientation { get; set; }
    }
    public class ImageAndTextLayoutPanel : LayoutPanel { }
    public partial class DockLayoutPanel : LayoutPanel { }
    public class BoxLayout : LayoutPanel { }
    public class WrapLayoutPanel : LayoutPanel { }
}

namespace Telerik.WinControls.Themes
{
    public class TelerikMetroTheme : RadThemeComponentBase
    {
        public TelerikMetroTheme() { Load(); }
        public TelerikMetroTheme(IContainer container) : base(container) { Load(); }
        public override string ThemeName { get { return "TelerikMetro"; } }
    }

    public class Windows8Theme : RadThemeComponentBase
    {
        public Windows8Theme() { Load(); }
        public Windows8Theme(IContainer container) : base(container) { Load(); }
        public override string ThemeName { get { return "Windows8"; } }
    }

    public class Windows7Theme : RadThemeComponentBase
    {
        public Windows7Theme() { Load(); }
        public Windows7Theme(IContainer container) : base(container) { Load(); }
        public override string ThemeName { get { return "Windows7"; } }
    }
}

namespace Telerik.WinControls
{
    /// <summary>Reads the item properties of a data source (DataTable, DataView, BindingSource, typed lists, plain lists).</summary>
    internal static class BindingHelper
    {
        public static object GetList(object dataSource, string dataMember)
        {
            object list = dataSource is System.ComponentModel.IListSource ls ? ls.GetList() : dataSource;
            if (!string.IsNullOrEmpty(dataMember) && list is System.ComponentModel.ITypedList tl)
            {
                var pd = tl.GetItemProperties(null).Find(dataMember, true);
                if (pd != null && list is System.Collections.IList il && il.Count > 0) return pd.GetValue(il[0]);
            }
            return list;
        }

        public static System.ComponentModel.PropertyDescriptorCollection GetProperties(object dataSource, string dataMember)
        {
            object list = GetList(dataSource, dataMember);
            if (list is System.ComponentModel.ITypedList typed) return typed.GetItemProperties(null);
            Type itemType = null;
            foreach (Type i in list?.GetType().GetInterfaces() ?? new Type[0])
                if (i.IsGenericType && i.GetGenericTypeDefinition() == typeof(IEnumerable<>)) { itemType = i.GetGenericArguments()[0]; break; }
            if ((itemType == null || itemType == typeof(object)) && list is System.Collections.IEnumerable e)
                foreach (object o in e) { if (o != null) return System.ComponentModel.TypeDescriptor.GetProperties(o); }
            return itemType == null ? new System.ComponentModel.PropertyDescriptorCollection(new System.ComponentModel.PropertyDescriptor[0]) : System.ComponentModel.TypeDescriptor.GetProperties(itemType);
        }
    }
}
