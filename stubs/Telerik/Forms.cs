// Stands in for Telerik UI for WinForms (RadForm, RadRibbonForm, ShapedForm, form behaviors, the title bar
// element, RadMessageBox, RadDesktopAlert, DesktopAlertManager, the splash screen manager and the overlay screen). Own code
// written from the callers in this tree: forms are Windows Forms forms; message boxes and alerts show their
// text in plain forms.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Threading;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadFormTitleBarElement : LightVisualElement
    {
        public RadButtonElement CloseButton { get; } = new RadButtonElement();
        public RadButtonElement MaximizeButton { get; } = new RadButtonElement();
        public RadButtonElement MinimizeButton { get; } = new RadButtonElement();
        public RadButtonElement HelpButton { get; } = new RadButtonElement();
        public bool AllowResize { get; set; } = true;
    }

    public class RadFormElement : LightVisualElement
    {
        public RadFormTitleBarElement TitleBar { get; } = new RadFormTitleBarElement();
        public Telerik.WinControls.Primitives.BorderPrimitive Border { get; } = new Telerik.WinControls.Primitives.BorderPrimitive();
        public Telerik.WinControls.Primitives.ImagePrimitive IconPrimitive { get; } = new Telerik.WinControls.Primitives.ImagePrimitive();
    }

    /// <summary>Base of the form behaviours; kept so the designers can assign them.</summary>
    public class FormControlBehavior : Component
    {
        public FormControlBehavior() { }
        public FormControlBehavior(Form form) { Form = form; }
        public Form Form { get; set; }
        public bool AllowTheming { get; set; } = true;
    }

    public class RadFormBehavior : FormControlBehavior
    {
        public RadFormBehavior() { }
        public RadFormBehavior(Form form) : base(form) { }
        public RadFormBehavior(Form form, bool handleCreated) : base(form) { }
    }

    public class RadRibbonFormBehavior : RadFormBehavior
    {
        public RadRibbonFormBehavior() { }
        public RadRibbonFormBehavior(Form form) : base(form) { }
        public RadRibbonFormBehavior(Form form, bool handleCreated) : base(form) { }
    }

    /// <summary>The Windows Forms form that the Telerik forms build on; keeps theme and element-tree settings.</summary>
    public class RadFormControlBase : Form, ISupportInitialize
    {
        private readonly RootRadElement _root;
        private int _init;

        public RadFormControlBase()
        {
            _root = new RootRadElement(this);
            _root.Children.Add(FormElement);
        }

        public RootRadElement RootElement { get { return _root; } }
        public RadFormElement FormElement { get; } = new RadFormElement();
        public ComponentElementTreeForm ElementTree { get { return new ComponentElementTreeForm(); } }
        public string ThemeName { get; set; } = "";
        public string ThemeClassName { get; set; }
        public FormControlBehavior FormBehavior { get; set; }
        public bool AllowResize { get; set; } = true;
        public bool AllowTheming { get; set; } = true;
        public bool EnableAnalytics { get; set; }
        public Size ImageScalingSize { get; set; } = new Size(16, 16);
        public bool IsInitializing { get { return _init > 0; } }
        public Telerik.WinControls.Enumerations.ImageScaling IconScaling { get; set; }
        public Color BorderColor { get; set; }
        public int BorderWidth { get; set; }

        public virtual void BeginInit() { _init++; }
        public virtual void EndInit() { if (_init > 0) _init--; }

        public RadElement GetChildAt(int index) { return _root.GetChildAt(index); }
    }

    public class ComponentElementTreeForm
    {
        public bool EnableApplicationThemeName { get; set; } = true;
    }

    public class RadForm : RadFormControlBase
    {
        public RadForm() { }
    }

    public class RadRibbonForm : RadForm
    {
        public RadRibbonBar RibbonBar { get; set; }
    }

    /// <summary>A borderless form with a shape (rounded corners) and a border colour.</summary>
    public class ShapedForm : Form
    {
        private ElementShape _shape;

        public ShapedForm()
        {
            FormBorderStyle = FormBorderStyle.None;
        }

        public ElementShape Shape { get { return _shape; } set { _shape = value; ApplyShape(); } }
        public Color BorderColor { get; set; } = Color.Gray;
        public int BorderWidth { get; set; } = 1;
        public bool AllowResize { get; set; }
        public string ThemeName { get; set; }

        private void ApplyShape()
        {
            if (_shape == null || Width <= 0 || Height <= 0) return;
            using (GraphicsPath p = _shape.CreatePath(new Rectangle(0, 0, Width, Height))) Region = new Region(p);
        }

        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            ApplyShape();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (BorderWidth > 0)
                using (var pen = new Pen(BorderColor, BorderWidth)) e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1);
        }
    }

    /// <summary>Message boxes with the Telerik call shapes, shown as Windows Forms message boxes.</summary>
    public static class RadMessageBox
    {
        public static string ThemeName { get; set; }
        public static bool ShowInTaskbar { get; set; }
        public static RadMessageBoxForm Instance { get; } = new RadMessageBoxForm();

        public static void SetThemeName(string themeName) { ThemeName = themeName; }

        public static DialogResult Show(string text) { return MessageBox.Show(text); }
        public static DialogResult Show(string text, string caption) { return MessageBox.Show(text, caption); }
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons) { return MessageBox.Show(text, caption, buttons); }
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, RadMessageIcon icon) { return MessageBox.Show(text, caption, buttons, ToIcon(icon)); }
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, RadMessageIcon icon, MessageBoxDefaultButton defaultButton) { return MessageBox.Show(text, caption, buttons, ToIcon(icon), defaultButton); }
        public static DialogResult Show(IWin32Window parent, string text) { return MessageBox.Show(parent, text); }
        public static DialogResult Show(IWin32Window parent, string text, string caption) { return MessageBox.Show(parent, text, caption); }
        public static DialogResult Show(IWin32Window parent, string text, string caption, MessageBoxButtons buttons) { return MessageBox.Show(parent, text, caption, buttons); }
        public static DialogResult Show(IWin32Window parent, string text, string caption, MessageBoxButtons buttons, RadMessageIcon icon) { return MessageBox.Show(parent, text, caption, buttons, ToIcon(icon)); }
        public static DialogResult Show(IWin32Window parent, string text, string caption, MessageBoxButtons buttons, RadMessageIcon icon, MessageBoxDefaultButton defaultButton) { return MessageBox.Show(parent, text, caption, buttons, ToIcon(icon), defaultButton); }
        public static DialogResult Show(IWin32Window parent, string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) { return MessageBox.Show(parent, text, caption, buttons, icon); }
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) { return MessageBox.Show(text, caption, buttons, icon); }

        private static MessageBoxIcon ToIcon(RadMessageIcon icon)
        {
            switch (icon)
            {
                case RadMessageIcon.Info: return MessageBoxIcon.Information;
                case RadMessageIcon.Question: return MessageBoxIcon.Question;
                case RadMessageIcon.Exclamation: return MessageBoxIcon.Exclamation;
                case RadMessageIcon.Error: return MessageBoxIcon.Error;
            }
            return MessageBoxIcon.None;
        }
    }

    public class RadMessageBoxForm : RadForm { }

    public enum RadMessageIcon { None, Info, Question, Exclamation, Error }

    public enum AlertScreenPosition { TopLeft, TopCenter, TopRight, Center, BottomLeft, BottomCenter, BottomRight, Manual }

    /// <summary>A small window near a screen corner that shows a caption and content text.</summary>
    public class RadDesktopAlert : Component
    {
        private Form _window;
        private readonly System.Windows.Forms.Timer _timer = new System.Windows.Forms.Timer();

        public RadDesktopAlert() { _timer.Tick += (s, e) => { _timer.Stop(); Hide(); }; }
        public RadDesktopAlert(IContainer container) : this() { container?.Add(this); }

        public string CaptionText { get; set; }
        public string ContentText { get; set; }
        public Image ContentImage { get; set; }
        public bool PopupAnimation { get; set; } = true;
        public bool FadeAnimation { get; set; }
        public bool AutoClose { get; set; } = true;
        public int AutoCloseDelay { get; set; } = 10;
        public bool CanMove { get; set; }
        public bool ShowCloseButton { get; set; } = true;
        public bool ShowPinButton { get; set; }
        public bool ShowOptionsButton { get; set; }
        public bool AutoSize { get; set; }
        public Size FixedSize { get; set; } = new Size(330, 110);
        public AlertScreenPosition ScreenPosition { get; set; } = AlertScreenPosition.BottomRight;
        public Point LocationModifier { get; set; }
        public string ThemeName { get; set; }
        public int Opacity { get; set; }
        public RadItemOwnerCollection ButtonItems { get; } = new RadItemOwnerCollection();
        public RadItemOwnerCollection OptionItems { get; } = new RadItemOwnerCollection();
        public LightVisualElement DpiScaleElement { get; } = new LightVisualElement();
        public Form Popup { get { return _window; } }
        public bool IsPinned { get; set; }

        public event EventHandler Closed;
        public event EventHandler Opened;

        public void Show()
        {
            if (_window == null || _window.IsDisposed)
            {
                _window = new Form
                {
                    FormBorderStyle = FormBorderStyle.FixedToolWindow,
                    ShowInTaskbar = false,
                    TopMost = true,
                    StartPosition = FormStartPosition.Manual,
                    Size = FixedSize,
                };
                var label = new Label { Dock = DockStyle.Fill, Padding = new Padding(6), Name = "Content" };
                _window.Controls.Add(label);
                _window.FormClosed += (s, e) => Closed?.Invoke(this, EventArgs.Empty);
            }
            _window.Text = StripTags(CaptionText);
            _window.Controls["Content"].Text = StripTags(ContentText);
            Rectangle area = (DesktopAlertManager.Instance.ActiveScreen ?? Screen.PrimaryScreen).WorkingArea;
            _window.Location = ScreenPosition == AlertScreenPosition.Manual ? LocationModifier
                : new Point(area.Right - _window.Width - 8 + LocationModifier.X, area.Bottom - _window.Height - 8 + LocationModifier.Y);
            _window.Show();
            Opened?.Invoke(this, EventArgs.Empty);
            if (AutoClose && AutoCloseDelay > 0) { _timer.Interval = AutoCloseDelay * 1000; _timer.Start(); }
        }

        public void Hide()
        {
            if (_window != null && !_window.IsDisposed) _window.Hide();
        }

        /// <summary>Removes the HTML-like markup that alert texts may carry.</summary>
        private static string StripTags(string text)
        {
            if (string.IsNullOrEmpty(text)) return text ?? "";
            return System.Text.RegularExpressions.Regex.Replace(text.Replace("<br>", "\n").Replace("<br/>", "\n"), "<[^>]+>", "");
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) { _timer.Dispose(); _window?.Dispose(); }
            base.Dispose(disposing);
        }
    }

    /// <summary>Keeps the screen on which desktop alerts appear.</summary>
    public class DesktopAlertManager
    {
        public static DesktopAlertManager Instance { get; } = new DesktopAlertManager();
        public Screen ActiveScreen { get; private set; }
        public void SetActiveScreen(Screen screen) { ActiveScreen = screen; }
    }

    public class SplashFormEventArgs : EventArgs
    {
        public SplashFormEventArgs(Form form) { Form = form; }
        public Form Form { get; private set; }
    }

    public delegate void SplashFormEventHandler(object sender, SplashFormEventArgs e);
}

namespace Telerik.WinControls.UI.SplashScreen
{
    /// <summary>Tells when a splash or overlay form has been shown.</summary>
    public static class BaseSplashManager
    {
        public static event Action<SplashFormEventArgs> FormShown;

        internal static void OnFormShown(Form form) { FormShown?.Invoke(new SplashFormEventArgs(form)); }
    }

    /// <summary>A borderless, half transparent form with a turning waiting bar in its middle.</summary>
    public class RadOverlayForm : Form
    {
        public RadOverlayForm()
        {
            FormBorderStyle = FormBorderStyle.None;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.Manual;
            Opacity = 0.5;
            WaitingBar = new RadWaitingBar { Size = new Size(60, 60), WaitingStyle = Telerik.WinControls.Enumerations.WaitingBarStyles.DotsRing };
            WaitingBar.WaitingIndicators.Add(new DotsRingWaitingBarIndicatorElement());
            Controls.Add(WaitingBar);
        }

        public RadWaitingBar WaitingBar { get; private set; }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            WaitingBar.Location = new Point((ClientSize.Width - WaitingBar.Width) / 2, (ClientSize.Height - WaitingBar.Height) / 2);
        }

        protected override void OnShown(EventArgs e)
        {
            base.OnShown(e);
            WaitingBar.StartWaiting();
        }
    }
}

namespace Telerik.WinControls.UI
{
    using Telerik.WinControls.UI.SplashScreen;

    /// <summary>Lays an overlay form over a control until Close is called.</summary>
    public class OverlayScreen
    {
        private RadOverlayForm _form;

        public void Show(Control control)
        {
            _form = new RadOverlayForm { Bounds = control.RectangleToScreen(control.ClientRectangle) };
            _form.Show(control.FindForm());
            BaseSplashManager.OnFormShown(_form);
        }

        public void Close()
        {
            if (_form != null && !_form.IsDisposed) _form.Close();
            _form = null;
        }
    }
}

namespace Telerik.WinControls.UI
{
    using Telerik.WinControls.UI.SplashScreen;

    /// <summary>Shows a splash form until Close is called. The form is shown and drawn at once on the calling UI
    /// thread (Mono's Windows Forms does not take a second UI thread well); it stays up while the caller works on.</summary>
    public static class RadSplashScreenManager
    {
        public static Form SplashInstance { get; private set; }
        public static bool TopMost { get; set; } = true;
        public static bool IsSplashOpened { get { return SplashInstance != null && !SplashInstance.IsDisposed && SplashInstance.Visible; } }

        public static event SplashFormEventHandler SplashCreated;

        public static void Show<T>() where T : Form, new() { Show(typeof(T)); }

        public static void Show(Type formType)
        {
            Form form = (Form)Activator.CreateInstance(formType);
            SplashCreated?.Invoke(null, new SplashFormEventArgs(form));
            Show(form);
            form.Refresh();
            Application.DoEvents();
        }

        public static void Show(Form form)
        {
            form.TopMost = TopMost;
            SplashInstance = form;
            form.Show();
        }

        public static void Close()
        {
            Form form = SplashInstance;
            if (form == null || form.IsDisposed) return;
            try
            {
                if (form.InvokeRequired) form.Invoke((MethodInvoker)form.Close);
                else form.Close();
            }
            catch (ObjectDisposedException) { }
            catch (InvalidOperationException) { }
        }
    }
}
