// Stands in for Telerik UI for WinForms (Telerik.WinControls.RadControl and the element-tree host):
// a Windows Forms control that owns a RootRadElement, keeps ThemeName and redraws when its elements change.
// Own code written from the callers in this tree.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Windows.Forms;
using Telerik.WinControls.Enumerations;
using Telerik.WinControls.Primitives;

namespace Telerik.WinControls
{
    /// <summary>The element tree of a control.</summary>
    public class ComponentElementTree : RadElementTree
    {
        internal ComponentElementTree(RadControl control) : base(control) { Control = control; }
        public new RadControl Control { get; private set; }
        public RootRadElement RootElement { get { return Control.RootElement; } }
        public bool EnableApplicationThemeName { get; set; } = true;
        public string ThemeName { get { return Control.ThemeName; } set { Control.ThemeName = value; } }
    }

    [ToolboxItem(false)]
    public class RadControl : Control, ISupportInitialize
    {
        private readonly RootRadElement _root;
        private string _themeName = "";
        private ComponentElementTree _tree;
        private int _initCount;

        public static bool EnableRadAutoScale { get; set; } = true;
        public static bool EnableRadFormInitialDpiScaling { get; set; }
        public static bool EnableDpiScaling { get; set; } = true;

        public RadControl()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw
                | ControlStyles.UserPaint | ControlStyles.SupportsTransparentBackColor, true);
            _root = new RootRadElement(this);
            CreateChildItems(_root);
        }

        /// <summary>Builds the element tree below the root; each control adds its main element.</summary>
        protected virtual void CreateChildItems(RadElement parent) { }

        public RootRadElement RootElement { get { return _root; } }
        public ComponentElementTree ElementTree { get { return _tree ?? (_tree = new ComponentElementTree(this)); } }

        public RadElement GetChildAt(int index) { return _root.GetChildAt(index); }

        [DefaultValue("")]
        public virtual string ThemeName
        {
            get { return _themeName; }
            set { _themeName = value ?? ""; Invalidate(); }
        }

        public virtual string ThemeClassName { get; set; }
        public bool EnableAnalytics { get; set; }
        public bool AllowShowFocusCues { get; set; }
        public bool EnableGestures { get; set; }
        public bool EnableKeyMap { get; set; }
        public bool UseCompatibleTextRendering { get; set; }
        public Size ImageScalingSize { get; set; } = new Size(16, 16);
        public ImageList ImageList { get; set; }
        public bool IsInitializing { get { return _initCount > 0; } }

        public new bool AutoSize
        {
            get { return base.AutoSize; }
            set { base.AutoSize = value; if (value) AdjustSize(); }
        }

        public virtual void BeginInit() { _initCount++; }

        public virtual void EndInit()
        {
            if (_initCount > 0) _initCount--;
            if (_initCount == 0) { AdjustSize(); Invalidate(); }
        }

        /// <summary>Scales the control for the screen DPI; the stand-in draws at 96 DPI, so nothing changes.</summary>
        public virtual void PerformRadAutoScale() { }

        public virtual void BeginUpdate() { SuspendLayout(); }
        public virtual void EndUpdate() { ResumeLayout(true); Invalidate(); }
        public void LoadElementTree() { }
        public void LoadElementTree(Size desiredSize) { }

        public event ToolTipTextNeededEventHandler ToolTipTextNeeded;
        public event ScreenTipNeededEventHandler ScreenTipNeeded;

        protected virtual void OnToolTipTextNeeded(object sender, ToolTipTextNeededEventArgs e)
        {
            ToolTipTextNeeded?.Invoke(sender, e);
        }

        protected virtual void OnScreenTipNeeded(object sender, ScreenTipNeededEventArgs e)
        {
            ScreenTipNeeded?.Invoke(sender, e);
        }

        private ToolTip _toolTip;
        private string _lastTip;

        protected override void OnMouseHover(EventArgs e)
        {
            base.OnMouseHover(e);
            var args = new ToolTipTextNeededEventArgs(null, ToolTipTextOf());
            OnToolTipTextNeeded(this, args);
            string tip = args.Cancel ? null : args.ToolTipText;
            var item = _root.Children.FirstOrDefault() as RadItem;
            if (item != null && ScreenTipNeeded != null)
            {
                // The handler puts a screen tip on the item; its texts are shown as the tool tip.
                OnScreenTipNeeded(this, new ScreenTipNeededEventArgs(item));
                var st = item.ScreenTip;
                if (st != null)
                    tip = string.Join(Environment.NewLine, new[] { st.CaptionText, st.MainText }.Concat(st.ChildrenHierarchy.OfType<RadItem>().Select(i => i.Text))
                        .Where(t => !string.IsNullOrEmpty(t)));
            }
            if (!string.IsNullOrEmpty(tip))
            {
                if (_toolTip == null) _toolTip = new ToolTip();
                if (tip != _lastTip) { _toolTip.SetToolTip(this, tip); _lastTip = tip; }
            }
        }

        internal virtual string ToolTipTextOf()
        {
            return (_root.Children.FirstOrDefault() as RadItem)?.ToolTipText;
        }

        /// <summary>Called by the element tree when one of its elements changed.</summary>
        internal virtual void OnElementTreeChanged(RadElement element)
        {
            if (!IsInitializing) { AdjustSize(); Invalidate(); }
        }

        /// <summary>Resizes the control to its preferred size when AutoSize is on.</summary>
        protected void AdjustSize()
        {
            if (!base.AutoSize || Dock == DockStyle.Fill || IsInitializing) return;
            Size pref = GetPreferredSize(Size.Empty);
            if (pref.Width > 0 && pref.Height > 0 && pref != Size) Size = pref;
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            AdjustSize();
            Invalidate();
        }

        protected override void OnFontChanged(EventArgs e)
        {
            base.OnFontChanged(e);
            AdjustSize();
        }

        protected override void OnEnabledChanged(EventArgs e)
        {
            base.OnEnabledChanged(e);
            Invalidate();
        }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            if (RootElement.ApplyShapeToControl && RootElement.Shape != null)
            {
                using (var path = RootElement.Shape.CreatePath(ClientRectangle)) Region = new Region(path);
            }
            base.OnPaintBackground(e);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) _toolTip?.Dispose();
            base.Dispose(disposing);
        }
    }

    /// <summary>Draws image and text the way the button and label elements lay them out.</summary>
    internal static class RadPaint
    {
        public static Rectangle Align(Rectangle bounds, Size size, ContentAlignment a)
        {
            int x = bounds.X, y = bounds.Y;
            switch (a)
            {
                case ContentAlignment.TopCenter: case ContentAlignment.MiddleCenter: case ContentAlignment.BottomCenter:
                    x = bounds.X + (bounds.Width - size.Width) / 2; break;
                case ContentAlignment.TopRight: case ContentAlignment.MiddleRight: case ContentAlignment.BottomRight:
                    x = bounds.Right - size.Width; break;
            }
            switch (a)
            {
                case ContentAlignment.MiddleLeft: case ContentAlignment.MiddleCenter: case ContentAlignment.MiddleRight:
                    y = bounds.Y + (bounds.Height - size.Height) / 2; break;
                case ContentAlignment.BottomLeft: case ContentAlignment.BottomCenter: case ContentAlignment.BottomRight:
                    y = bounds.Bottom - size.Height; break;
            }
            return new Rectangle(new Point(x, y), size);
        }

        public static TextFormatFlags Flags(ContentAlignment a, bool wrap)
        {
            TextFormatFlags f = TextFormatFlags.NoPrefix | (wrap ? TextFormatFlags.WordBreak : TextFormatFlags.SingleLine | TextFormatFlags.EndEllipsis);
            switch (a)
            {
                case ContentAlignment.TopCenter: case ContentAlignment.MiddleCenter: case ContentAlignment.BottomCenter: f |= TextFormatFlags.HorizontalCenter; break;
                case ContentAlignment.TopRight: case ContentAlignment.MiddleRight: case ContentAlignment.BottomRight: f |= TextFormatFlags.Right; break;
            }
            switch (a)
            {
                case ContentAlignment.MiddleLeft: case ContentAlignment.MiddleCenter: case ContentAlignment.MiddleRight: f |= TextFormatFlags.VerticalCenter; break;
                case ContentAlignment.BottomLeft: case ContentAlignment.BottomCenter: case ContentAlignment.BottomRight: f |= TextFormatFlags.Bottom; break;
            }
            return f;
        }

        /// <summary>Size of the image as drawn: fitted into maxSize (or the bounds) when scaling is SizeToFit.</summary>
        public static Size ImageSize(Image image, ImagePrimitive primitive, Size available)
        {
            if (image == null) return Size.Empty;
            Size s = image.Size;
            Size max = primitive != null && primitive.MaxSize.Width > 0 && primitive.MaxSize.Height > 0 ? primitive.MaxSize : Size.Empty;
            bool fit = primitive != null && primitive.ImageScaling == ImageScaling.SizeToFit;
            Size box = !max.IsEmpty ? max : (fit ? available : Size.Empty);
            if (!box.IsEmpty && (fit || s.Width > box.Width || s.Height > box.Height) && s.Width > 0 && s.Height > 0)
            {
                float f = Math.Min((float)box.Width / s.Width, (float)box.Height / s.Height);
                if (f > 0) s = new Size(Math.Max(1, (int)(s.Width * f)), Math.Max(1, (int)(s.Height * f)));
            }
            return s;
        }

        public static void DrawImageAndText(Graphics g, Rectangle bounds, Image image, ImagePrimitive primitive, string text, Font font, Color color,
            DisplayStyle style, ContentAlignment imageAlign, ContentAlignment textAlign, TextImageRelation relation, bool wrap, bool enabled)
        {
            bool showImage = image != null && (style == DisplayStyle.Image || style == DisplayStyle.ImageAndText);
            bool showText = !string.IsNullOrEmpty(text) && (style == DisplayStyle.Text || style == DisplayStyle.ImageAndText);
            Size imgSize = showImage ? ImageSize(image, primitive, bounds.Size) : Size.Empty;
            Rectangle textRect = bounds;
            if (showImage)
            {
                Rectangle imgRect;
                if (showText && relation != TextImageRelation.Overlay)
                {
                    switch (relation)
                    {
                        case TextImageRelation.ImageAboveText:
                            imgRect = Align(new Rectangle(bounds.X, bounds.Y, bounds.Width, imgSize.Height + 2), imgSize, ContentAlignment.MiddleCenter);
                            textRect = new Rectangle(bounds.X, imgRect.Bottom + 2, bounds.Width, Math.Max(0, bounds.Bottom - imgRect.Bottom - 2));
                            break;
                        case TextImageRelation.TextAboveImage:
                            imgRect = Align(new Rectangle(bounds.X, bounds.Bottom - imgSize.Height, bounds.Width, imgSize.Height), imgSize, ContentAlignment.MiddleCenter);
                            textRect = new Rectangle(bounds.X, bounds.Y, bounds.Width, Math.Max(0, imgRect.Y - bounds.Y - 2));
                            break;
                        case TextImageRelation.TextBeforeImage:
                            imgRect = Align(new Rectangle(bounds.Right - imgSize.Width, bounds.Y, imgSize.Width, bounds.Height), imgSize, ContentAlignment.MiddleCenter);
                            textRect = new Rectangle(bounds.X, bounds.Y, Math.Max(0, imgRect.X - bounds.X - 2), bounds.Height);
                            break;
                        default:
                            {
                                Size ts = TextRenderer.MeasureText(g, text, font);
                                Rectangle both = Align(bounds, new Size(Math.Min(bounds.Width, imgSize.Width + 3 + ts.Width), Math.Max(imgSize.Height, ts.Height)), textAlign);
                                imgRect = Align(new Rectangle(both.X, bounds.Y, imgSize.Width, bounds.Height), imgSize, ContentAlignment.MiddleLeft);
                                textRect = new Rectangle(imgRect.Right + 3, bounds.Y, Math.Max(0, bounds.Right - imgRect.Right - 3), bounds.Height);
                                textAlign = ContentAlignment.MiddleLeft;
                                break;
                            }
                    }
                }
                else imgRect = Align(bounds, imgSize, imageAlign);
                if (enabled) g.DrawImage(image, imgRect);
                else ControlPaint.DrawImageDisabled(g, new Bitmap(image, imgRect.Size), imgRect.X, imgRect.Y, Color.Transparent);
            }
            if (showText)
                TextRenderer.DrawText(g, text, font, textRect, enabled ? color : SystemColors.GrayText, Flags(textAlign, wrap || text.IndexOf('\n') >= 0));
        }

        public static Size PreferredImageAndText(Graphics g, Image image, ImagePrimitive primitive, string text, Font font, DisplayStyle style, TextImageRelation relation)
        {
            bool showImage = image != null && (style == DisplayStyle.Image || style == DisplayStyle.ImageAndText);
            bool showText = !string.IsNullOrEmpty(text) && (style == DisplayStyle.Text || style == DisplayStyle.ImageAndText);
            Size i = showImage ? ImageSize(image, primitive, image.Size) : Size.Empty;
            Size t = showText ? TextRenderer.MeasureText(g, text, font, Size.Empty, TextFormatFlags.NoPrefix) : Size.Empty;
            if (relation == TextImageRelation.ImageAboveText || relation == TextImageRelation.TextAboveImage)
                return new Size(Math.Max(i.Width, t.Width), i.Height + t.Height + (showImage && showText ? 2 : 0));
            if (relation == TextImageRelation.Overlay) return new Size(Math.Max(i.Width, t.Width), Math.Max(i.Height, t.Height));
            return new Size(i.Width + t.Width + (showImage && showText ? 3 : 0), Math.Max(i.Height, t.Height));
        }

        public static Color Or(Color c, Color fallback) { return c.IsEmpty ? fallback : c; }

        private static Graphics _measure;

        /// <summary>A graphics to measure text with, so that measuring creates no window handle.</summary>
        public static Graphics MeasureGraphics { get { return _measure ?? (_measure = Graphics.FromImage(new Bitmap(1, 1))); } }

        /// <summary>The text of an HTML-like label ("&lt;html&gt;a&lt;br&gt;b") as plain lines: line breaks kept, other tags dropped.</summary>
        public static string PlainText(string text)
        {
            if (string.IsNullOrEmpty(text) || !text.StartsWith("<html>", StringComparison.OrdinalIgnoreCase)) return text;
            string s = System.Text.RegularExpressions.Regex.Replace(text, @"<br\s*/?>", "\n", System.Text.RegularExpressions.RegexOptions.IgnoreCase);
            s = System.Text.RegularExpressions.Regex.Replace(s, "<[^>]*>", "");
            return System.Net.WebUtility.HtmlDecode(s).Replace('\u00a0', ' ');
        }
    }
}
