// Stands in for Telerik UI for WinForms (Telerik.WinControls.UI.Docking: RadDock, DockWindow, ToolWindow,
// DocumentWindow, HostWindow, tab strips, DocumentContainer, the context menu service and their events). Own
// code written from the callers in this tree: tool windows are docked to a side of the dock with a splitter,
// document windows are tabs of the document strip in the middle; windows can be hidden, shown, activated and closed, and the
// layout (window names, states and sides) is saved to and loaded from XML.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;

namespace Telerik.WinControls.UI.Docking
{
    public enum DockState { Docked, TabbedDocument, Hidden, AutoHide, Floating }
    public enum DockPosition { Left, Top, Right, Bottom, Fill }
    public enum DockType { ToolWindow, Document }
    public enum SplitPanelSizeMode { Auto, Absolute, Relative, Fill }
    public enum DockWindowCloseAction { Close, CloseAndDispose, Hide }

    [Flags]
    public enum AllowedDockState { None = 0, Docked = 1, TabbedDocument = 2, Hidden = 4, AutoHide = 8, Floating = 16, All = 31 }

    [Flags]
    public enum ToolStripCaptionButtons { None = 0, Close = 1, AutoHide = 2, SystemMenu = 4, All = 7 }

    [Flags]
    public enum DocumentStripButtons { None = 0, Close = 1, ActiveWindowList = 2, SystemMenu = 4, All = 7 }

    public class DockWindowEventArgs : EventArgs
    {
        public DockWindowEventArgs(DockWindow window) { DockWindow = window; }
        public DockWindow DockWindow { get; private set; }
    }

    public delegate void DockWindowEventHandler(object sender, DockWindowEventArgs e);

    public class DockWindowCancelEventArgs : CancelEventArgs
    {
        public DockWindowCancelEventArgs(DockWindow window) { DockWindow = window; NewWindow = window; }
        public DockWindowCancelEventArgs(DockWindow oldWindow, DockWindow newWindow) { OldWindow = oldWindow; NewWindow = newWindow; DockWindow = newWindow; }
        public DockWindow DockWindow { get; private set; }
        public DockWindow OldWindow { get; private set; }
        public DockWindow NewWindow { get; private set; }
    }

    public delegate void DockWindowCancelEventHandler(object sender, DockWindowCancelEventArgs e);

    public class DockStateChangingEventArgs : DockWindowCancelEventArgs
    {
        public DockStateChangingEventArgs(DockWindow window, DockState newState) : base(window) { NewDockState = newState; }
        public DockState NewDockState { get; private set; }
    }

    public delegate void DockStateChangingEventHandler(object sender, DockStateChangingEventArgs e);

    public class DockTabStripNeededEventArgs : EventArgs
    {
        public DockTabStripNeededEventArgs(DockType type) { DockType = type; }
        public DockType DockType { get; private set; }
        public DockTabStrip Strip { get; set; }
    }

    public delegate void DockTabStripNeededEventHandler(object sender, DockTabStripNeededEventArgs e);

    public enum ContextMenuType { DockWindow, ActiveWindowList }

    public class ContextMenuDisplayingEventArgs : CancelEventArgs
    {
        public ContextMenuDisplayingEventArgs(ContextMenuType menuType, DockWindow dockWindow) { MenuType = menuType; DockWindow = dockWindow; }
        public ContextMenuType MenuType { get; private set; }
        public DockWindow DockWindow { get; private set; }
    }

    public delegate void ContextMenuDisplayingEventHandler(object sender, ContextMenuDisplayingEventArgs e);

    /// <summary>Shows the context menu of a dock window's tab unless a ContextMenuDisplaying handler cancels it.</summary>
    public class ContextMenuService
    {
        public event ContextMenuDisplayingEventHandler ContextMenuDisplaying;

        internal void DisplayMenu(DockWindow window, Control owner, Point location)
        {
            var e = new ContextMenuDisplayingEventArgs(ContextMenuType.DockWindow, window);
            ContextMenuDisplaying?.Invoke(this, e);
            if (e.Cancel) return;
            var menu = new ContextMenuStrip();
            menu.Items.Add("Close", null, (s, a) => window.Close());
            menu.Show(owner, location);
        }
    }

    public class TabStripItem : LightVisualElement
    {
        private readonly DockWindow _window;
        internal TabStripItem(DockWindow window)
        {
            _window = window;
            PropertyChanged += (s, e) => { if (e.PropertyName == "Visibility") (_window.TabStrip)?.UpdateTabs(); };
        }
        public override string Text { get { return _window.Text; } set { _window.Text = value; } }
    }

    /// <summary>A window of the dock: a panel holding its content.</summary>
    [ToolboxItem(false)]
    public class DockWindow : Panel
    {
        private DockState _state = DockState.Docked;

        public DockWindow()
        {
            TabStripItem = new TabStripItem(this);
            BackColor = SystemColors.Control;
        }

        public TabStripItem TabStripItem { get; private set; }
        public RadDock DockManager { get; internal set; }
        public DockTabStrip TabStrip { get { return Parent as DockTabStrip; } }
        public DockType DockType { get { return this is DocumentWindow || _state == DockState.TabbedDocument ? DockType.Document : DockType.ToolWindow; } }
        public AllowedDockState AllowedDockState { get; set; } = AllowedDockState.All;
        public ToolStripCaptionButtons ToolCaptionButtons { get; set; } = ToolStripCaptionButtons.All;
        public DocumentStripButtons DocumentButtons { get; set; } = DocumentStripButtons.All;
        /// <summary>Tool windows are hidden when closed (Show brings them back); documents are disposed.</summary>
        public DockWindowCloseAction CloseAction { get; set; } = DockWindowCloseAction.Hide;
        public Size DefaultFloatingSize { get; set; } = new Size(300, 300);
        public Image Image { get; set; }
        public string ToolTipText { get; set; }
        public bool IsInFloatingMode { get { return _state == DockState.Floating; } }
        public Form FloatingParent { get { return IsInFloatingMode ? FindForm() : null; } }
        internal DockPosition Position { get; set; } = DockPosition.Right;

        public override string Text { get { return base.Text; } set { base.Text = value; TabStrip?.UpdateTabs(); } }

        public DockState DockState
        {
            get { return _state; }
            set
            {
                if (value == _state) return;
                if (DockManager != null) DockManager.ChangeState(this, value);
                else _state = value;
            }
        }

        internal void SetState(DockState state) { _state = state; }

        public new void Show()
        {
            if (DockManager != null && _state == DockState.Hidden) DockManager.ChangeState(this, this is DocumentWindow ? DockState.TabbedDocument : DockState.Docked);
            else base.Show();
        }

        public new void Hide()
        {
            if (DockManager != null) DockManager.ChangeState(this, DockState.Hidden);
            else base.Hide();
        }

        public void Close()
        {
            if (DockManager != null) DockManager.CloseWindow(this);
            else Dispose();
        }

        public void EnsureVisible() { DockManager?.ActivateWindow(this); }
    }

    public class ToolWindow : DockWindow
    {
        public ToolWindow() { }
        public ToolWindow(string text) { Text = text; }
    }

    public class DocumentWindow : DockWindow
    {
        public DocumentWindow() { SetState(DockState.TabbedDocument); CloseAction = DockWindowCloseAction.CloseAndDispose; }
        public DocumentWindow(string text) : this() { Text = text; }
    }

    /// <summary>A window that hosts one control (a tool window or document made from a control).</summary>
    public class HostWindow : DockWindow
    {
        public HostWindow() { }
        public HostWindow(Control content) : this(content, DockType.ToolWindow) { }
        public HostWindow(Control content, DockType type)
        {
            if (type == DockType.Document) { SetState(DockState.TabbedDocument); CloseAction = DockWindowCloseAction.CloseAndDispose; }
            LoadContent(content);
        }

        public Control Content { get; private set; }

        public void LoadContent(Control content)
        {
            if (Content != null) Controls.Remove(Content);
            Content = content;
            if (content == null) return;
            content.Dock = DockStyle.Fill;
            Controls.Add(content);
            if (string.IsNullOrEmpty(Text)) Text = content.Text;
        }
    }

    /// <summary>A strip of dock windows: shows one of them and a tab per window.</summary>
    public class DockTabStrip : SplitPanel
    {
        private readonly FlowLayoutPanel _tabs = new FlowLayoutPanel { Height = 24, WrapContents = false, Padding = new Padding(1), BackColor = SystemColors.ControlLight };
        private DockWindow _active;
        private bool _updating;

        public DockTabStrip() : this(null) { }

        public DockTabStrip(RadDock dockManager)
        {
            DockManager = dockManager;
            Controls.Add(_tabs);
        }

        public RadDock DockManager { get; internal set; }
        // The splitter beside a side strip (RadDock.DockWindow adds the two together).
        internal Splitter Splitter;
        public virtual DockType DockType { get { return DockType.ToolWindow; } }
        protected virtual bool ScaleChildren { get { return true; } }
        public bool TabStripVisible { get; set; } = true;
        public IEnumerable<DockWindow> DockWindows { get { return Controls.OfType<DockWindow>(); } }

        public DockWindow ActiveWindow
        {
            get { return _active != null && Controls.Contains(_active) ? _active : DockWindows.FirstOrDefault(w => w.DockState != DockState.Hidden); }
            internal set { _active = value; UpdateTabs(); }
        }

        public DockWindow SelectedTab { get { return ActiveWindow; } set { ActiveWindow = value; } }

        /// <summary>A strip at a side takes its absolute width (left, right) or height (top, bottom); in Fill mode,
        /// or where that is more than there is room for, the room the document container's minimum and the
        /// other side strips leave.</summary>
        internal override void OnSizeInfoChanged()
        {
            var dock = Parent as RadDock;
            if (dock == null || Dock == DockStyle.Fill || Dock == DockStyle.None) return;
            bool sideways = Dock == DockStyle.Left || Dock == DockStyle.Right;
            int wanted = sideways ? SizeInfo.AbsoluteSize.Width : SizeInfo.AbsoluteSize.Height;
            int others = dock.Controls.OfType<DockTabStrip>().Where(t => t != this && t.DockWindows.Any(w => w.DockState != DockState.Hidden) && (t.Dock == Dock || (sideways ? t.Dock == DockStyle.Left || t.Dock == DockStyle.Right : t.Dock == DockStyle.Top || t.Dock == DockStyle.Bottom))).Sum(t => sideways ? t.Width + 4 : t.Height + 4);
            Size min = dock.MainDocumentContainer.SizeInfo.MinimumSize;
            int room = (sideways ? dock.Width - min.Width : dock.Height - min.Height) - others - 4;
            if (SizeInfo.SizeMode == SplitPanelSizeMode.Fill || wanted > room) wanted = room;
            if (wanted <= 0) return;
            if (sideways) Width = Math.Max(100, wanted); else Height = Math.Max(60, wanted);
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is DockWindow w) { w.DockManager = w.DockManager ?? DockManager; UpdateTabs(); }
        }

        protected override void OnControlRemoved(ControlEventArgs e)
        {
            base.OnControlRemoved(e);
            if (e.Control is DockWindow) UpdateTabs();
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            LayoutWindows();
        }

        private void LayoutWindows()
        {
            bool top = DockType == DockType.Document;
            _tabs.SetBounds(0, top ? 0 : Height - _tabs.Height, Width, _tabs.Height);
            var area = new Rectangle(0, top ? _tabs.Height : 0, Width, Math.Max(0, Height - _tabs.Height));
            DockWindow active = ActiveWindow;
            foreach (var w in DockWindows)
            {
                w.Bounds = area;
                w.Visible = w == active && w.DockState != DockState.Hidden;
            }
        }

        internal void UpdateTabs()
        {
            if (_updating) return;
            _updating = true;
            try
            {
                var old = _tabs.Controls.Cast<Control>().ToList();
                _tabs.Controls.Clear();
                foreach (var c in old) c.Dispose();
                DockWindow active = ActiveWindow;
                foreach (var w in DockWindows)
                {
                    if (w.DockState == DockState.Hidden || w.TabStripItem.Visibility != ElementVisibility.Visible) continue;
                    var b = new RadioButton { Appearance = Appearance.Button, Text = w.Text, AutoSize = true, Checked = w == active, FlatStyle = FlatStyle.Flat, Margin = new Padding(0, 0, 2, 0), MinimumSize = new Size(24, 20) };
                    Image image = w.TabStripItem.Image ?? w.TabStripItem.SvgImage?.Render() ?? w.Image;
                    if (image != null) { b.Image = image; b.TextImageRelation = TextImageRelation.ImageBeforeText; }
                    DockWindow captured = w;
                    b.Click += (s, e) =>
                    {
                        if (DockManager != null) DockManager.ActiveWindow = captured; else ActiveWindow = captured;
                        // The tab's item raises its Click (the "+" tab of the callers adds a window on it).
                        captured.TabStripItem.PerformClick();
                        if (IsHandleCreated) BeginInvoke((MethodInvoker)UpdateTabs);
                    };
                    b.MouseUp += (s, e) => { if (e.Button == MouseButtons.Right && DockManager != null) DockManager.GetService<ContextMenuService>().DisplayMenu(captured, b, e.Location); };
                    _tabs.Controls.Add(b);
                    if (w == active && (w.ToolCaptionButtons & ToolStripCaptionButtons.Close) != 0 && w.DockType == DockType.ToolWindow)
                    {
                        var close = new Button { Text = "\u00D7", Width = 20, Height = 20, FlatStyle = FlatStyle.Flat, Margin = new Padding(0) };
                        close.Click += (s, e) => captured.Close();
                        _tabs.Controls.Add(close);
                    }
                }
                _tabs.Visible = TabStripVisible;
                LayoutWindows();
            }
            finally { _updating = false; }
        }
    }

    public class ToolTabStrip : DockTabStrip
    {
        public ToolTabStrip() : base(null) { }
        public ToolTabStrip(RadDock dockManager) : base(dockManager) { }
        public bool CaptionVisible { get; set; } = true;
    }

    public class DocumentTabStrip : DockTabStrip
    {
        public DocumentTabStrip() : base(null) { }
        public DocumentTabStrip(RadDock dockManager) : base(dockManager) { }
        public override DockType DockType { get { return DockType.Document; } }
    }

    /// <summary>The middle area of the dock that holds the document strips.</summary>
    public class DocumentContainer : RadSplitContainer
    {
        public DocumentContainer() { }
        public DocumentContainer(RadDock dockManager) { DockManager = dockManager; }
        protected override bool ArrangesPanels { get { return false; } }
        public RadDock DockManager { get; internal set; }

        /// <summary>A document strip fills the container.</summary>
        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is DockTabStrip strip) { strip.Dock = DockStyle.Fill; strip.DockManager = strip.DockManager ?? DockManager; }
        }
    }

    public class DockWindowCollection : IEnumerable<DockWindow>
    {
        private readonly RadDock _dock;
        internal DockWindowCollection(RadDock dock) { _dock = dock; }
        public IEnumerable<DockWindow> ToolWindows { get { return _dock.AllWindows.Where(w => w.DockType == DockType.ToolWindow).ToList(); } }
        public IEnumerable<DockWindow> DocumentWindows { get { return _dock.AllWindows.Where(w => w.DockType == DockType.Document).ToList(); } }
        public int Count { get { return _dock.AllWindows.Count(); } }
        public DockWindow this[string name] { get { return _dock.AllWindows.FirstOrDefault(w => w.Name == name); } }
        public DockWindow this[int index] { get { return _dock.AllWindows.ElementAt(index); } }
        public DockWindow[] GetWindows(DockState state) { return _dock.AllWindows.Where(w => w.DockState == state).ToArray(); }
        public IEnumerator<DockWindow> GetEnumerator() { return _dock.AllWindows.ToList().GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>The dock: side strips for tool windows and the document container in the middle.</summary>
    public class RadDock : RadSplitContainer
    {
        private readonly DockWindowCollection _windows;
        private DockWindow _active;
        // Windows in the order they were last activated: closing the active window activates the one before it.
        private readonly List<DockWindow> _activated = new List<DockWindow>();
        private int _transactions;

        private readonly ContextMenuService _contextMenuService = new ContextMenuService();

        public RadDock()
        {
            _windows = new DockWindowCollection(this);
            Size = new Size(400, 300);
        }

        public T GetService<T>() where T : class { return _contextMenuService as T; }

        public event DockWindowCancelEventHandler ActiveWindowChanging;
        public event DockWindowEventHandler ActiveWindowChanged;
        public event DockWindowEventHandler DockStateChanged;
        public event DockStateChangingEventHandler DockStateChanging;
        public event DockTabStripNeededEventHandler DockTabStripNeeded;
        public event DockWindowEventHandler DockWindowAdded;
        public event DockWindowEventHandler DockWindowRemoved;
        public event DockWindowEventHandler DockWindowClosed;
        public event DockWindowCancelEventHandler DockWindowClosing;
        public event DockWindowCancelEventHandler DockWindowSerializing;
        public event EventHandler LoadedFromXml;

        public DockWindowCollection DockWindows { get { return _windows; } }
        public bool MainDocumentContainerVisible { get; set; } = true;
        public bool SingleScreen { get; set; }
        public bool EnableFloatingWindowSnapping { get; set; }
        public bool AutoDetectMdiChildren { get; set; }
        public bool ShowDocumentCloseButton { get; set; } = true;
        public bool ShowToolCloseButton { get; set; } = true;
        public Form MdiParent2 { get; set; }

        internal IEnumerable<DockWindow> AllWindows { get { return Descendants(this).OfType<DockWindow>(); } }

        private static IEnumerable<Control> Descendants(Control c)
        {
            foreach (Control child in c.Controls)
            {
                yield return child;
                if (child is DockWindow) continue;
                foreach (var d in Descendants(child)) yield return d;
            }
        }

        public DocumentContainer MainDocumentContainer
        {
            get
            {
                var dc = Controls.OfType<DocumentContainer>().FirstOrDefault();
                if (dc == null)
                {
                    dc = new DocumentContainer(this) { Dock = DockStyle.Fill };
                    Controls.Add(dc);
                    dc.SendToBack();
                    dc.BringToFront();
                }
                return dc;
            }
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is DocumentContainer dc) { dc.DockManager = this; dc.Dock = DockStyle.Fill; dc.BringToFront(); }
        }

        protected override bool ArrangesPanels { get { return false; } }

        public IEnumerable<T> GetWindows<T>() where T : DockWindow { return AllWindows.OfType<T>().ToList(); }

        public DockWindow ActiveWindow
        {
            get { return _active; }
            set { ActivateWindow(value); }
        }

        public void ActivateWindow(DockWindow window)
        {
            if (window == _active) return;
            var args = new DockWindowCancelEventArgs(_active, window);
            ActiveWindowChanging?.Invoke(this, args);
            if (args.Cancel) return;
            _active = window;
            if (window != null)
            {
                _activated.Remove(window);
                _activated.Add(window);
                if (window.DockState == DockState.Hidden) ChangeState(window, window is DocumentWindow ? DockState.TabbedDocument : DockState.Docked);
                if (window.TabStrip != null) window.TabStrip.ActiveWindow = window;
            }
            ActiveWindowChanged?.Invoke(this, new DockWindowEventArgs(window));
        }

        private DockTabStrip NewStrip(DockType type)
        {
            var args = new DockTabStripNeededEventArgs(type);
            DockTabStripNeeded?.Invoke(this, args);
            DockTabStrip strip = args.Strip ?? (type == DockType.Document ? (DockTabStrip)new DocumentTabStrip(this) : new ToolTabStrip(this));
            strip.DockManager = this;
            return strip;
        }

        private DocumentTabStrip MainDocumentStrip
        {
            get
            {
                DocumentContainer dc = MainDocumentContainer;
                var strip = dc.Controls.OfType<DocumentTabStrip>().FirstOrDefault();
                if (strip == null)
                {
                    strip = NewStrip(DockType.Document) as DocumentTabStrip ?? new DocumentTabStrip(this);
                    strip.Dock = DockStyle.Fill;
                    dc.Controls.Add(strip);
                }
                return strip;
            }
        }

        public HostWindow DockControl(Control control, DockPosition position) { return DockControl(control, position, DockType.ToolWindow); }

        public HostWindow DockControl(Control control, DockPosition position, DockType type)
        {
            var host = new HostWindow(control, type) { Text = control.Text, Name = control.Name };
            if (type == DockType.Document) AddDocument(host);
            else DockWindow(host, position);
            return host;
        }

        public HostWindow DockControl(Control control, DockWindow target, DockPosition position)
        {
            var host = new HostWindow(control) { Text = control.Text, Name = control.Name };
            if (target?.TabStrip != null && position == DockPosition.Fill) { AddToStrip(host, target.TabStrip); return host; }
            DockWindow(host, position);
            return host;
        }

        public void DockWindow(DockWindow window, DockPosition position)
        {
            if (position == DockPosition.Fill) { AddDocument(window); return; }
            var strip = NewStrip(DockType.ToolWindow);
            DockStyle side = position == DockPosition.Left ? DockStyle.Left : position == DockPosition.Top ? DockStyle.Top : position == DockPosition.Bottom ? DockStyle.Bottom : DockStyle.Right;
            strip.Dock = side;
            if (side == DockStyle.Left || side == DockStyle.Right) strip.Width = Math.Max(150, Math.Min(300, Width / 4));
            else strip.Height = Math.Max(100, Math.Min(250, Height / 4));
            var splitter = strip.Splitter = new Splitter { Dock = side, Width = 4, Height = 4 };
            Controls.Add(splitter);
            Controls.Add(strip);
            splitter.BringToFront();
            strip.SendToBack();
            splitter.SendToBack();
            strip.SendToBack();
            MainDocumentContainer.BringToFront();
            window.Position = position;
            window.SetState(DockState.Docked);
            DockTabStrip before = window.TabStrip;
            AddToStrip(window, strip);
            RemoveIfEmpty(before);
        }

        public void DockWindow(DockWindow window, DockTabStrip strip, DockPosition position) { AddToStrip(window, strip); }

        public void AddDocument(DockWindow window)
        {
            window.SetState(DockState.TabbedDocument);
            window.Position = DockPosition.Fill;
            AddToStrip(window, MainDocumentStrip);
        }

        public void AddDocument(DockWindow window, DocumentTabStrip strip, DockPosition position) { window.SetState(DockState.TabbedDocument); AddToStrip(window, strip ?? MainDocumentStrip); }

        private void AddToStrip(DockWindow window, DockTabStrip strip)
        {
            window.DockManager = this;
            strip.Controls.Add(window);
            strip.ActiveWindow = window;
            DockWindowAdded?.Invoke(this, new DockWindowEventArgs(window));
        }

        internal void ChangeState(DockWindow window, DockState state)
        {
            if (window.DockState == state) return;
            var args = new DockStateChangingEventArgs(window, state);
            DockStateChanging?.Invoke(this, args);
            if (args.Cancel) return;
            window.SetState(state);
            DockTabStrip strip = window.TabStrip;
            if (strip != null)
            {
                strip.UpdateTabs();
                bool anyVisible = strip.DockWindows.Any(w => w.DockState != DockState.Hidden);
                if (!(strip is DocumentTabStrip)) strip.Visible = anyVisible;
                if (strip.Splitter != null) strip.Splitter.Visible = anyVisible || !(strip is ToolTabStrip);
            }
            DockStateChanged?.Invoke(this, new DockWindowEventArgs(window));
        }

        public void CloseWindow(DockWindow window)
        {
            if (window == null) return;
            var args = new DockWindowCancelEventArgs(window);
            DockWindowClosing?.Invoke(this, args);
            if (args.Cancel) return;
            if (window.CloseAction == DockWindowCloseAction.Hide) { ChangeState(window, DockState.Hidden); DockWindowClosed?.Invoke(this, new DockWindowEventArgs(window)); return; }
            RemoveWindow(window);
            DockWindowClosed?.Invoke(this, new DockWindowEventArgs(window));
        }

        public void CloseWindows(IEnumerable<DockWindow> windows) { foreach (var w in windows.ToList()) CloseWindow(w); }

        /// <summary>Removes the window; with CloseAndDispose it is disposed afterwards.</summary>
        public void RemoveWindow(DockWindow window, DockWindowCloseAction closeAction)
        {
            RemoveWindow(window);
            if (closeAction == DockWindowCloseAction.CloseAndDispose) window.Dispose();
        }

        public void RemoveWindow(DockWindow window)
        {
            DockTabStrip strip = window.TabStrip;
            strip?.Controls.Remove(window);
            _activated.Remove(window);
            if (_active == window)
            {
                _active = null;
                DockWindow before = _activated.LastOrDefault(w => w.TabStrip == strip);
                if (before != null) ActivateWindow(before);
            }
            RemoveIfEmpty(strip);
            DockWindowRemoved?.Invoke(this, new DockWindowEventArgs(window));
        }

        /// <summary>A side strip left without windows goes, with its splitter.</summary>
        private void RemoveIfEmpty(DockTabStrip strip)
        {
            if (strip is ToolTabStrip && !strip.DockWindows.Any())
            {
                strip.Splitter?.Dispose();
                Controls.Remove(strip);
            }
        }

        public void BeginTransactionBlock() { _transactions++; SuspendLayout(); }
        public void BeginTransactionBlock(bool notify) { BeginTransactionBlock(); }
        public void EndTransactionBlock() { if (_transactions > 0) _transactions--; ResumeLayout(true); }
        public void FlushTransactions() { PerformLayout(); }

        /// <summary>Writes the windows (name, text, kind, state, side, size) as XML.</summary>
        public void SaveToXml(string fileName)
        {
            var root = new XElement("RadDock");
            foreach (var w in AllWindows)
            {
                var args = new DockWindowCancelEventArgs(w);
                DockWindowSerializing?.Invoke(this, args);
                if (args.Cancel) continue;
                DockTabStrip strip = w.TabStrip;
                root.Add(new XElement("Window",
                    new XAttribute("Name", w.Name ?? ""),
                    new XAttribute("Text", w.Text ?? ""),
                    new XAttribute("Kind", w is HostWindow ? "Host" : w is DocumentWindow ? "Document" : "Tool"),
                    new XAttribute("State", w.DockState),
                    new XAttribute("Position", w.Position),
                    new XAttribute("CaptionButtons", w.ToolCaptionButtons),
                    new XAttribute("AllowedStates", w.AllowedDockState),
                    new XAttribute("Width", strip?.Width ?? 0),
                    new XAttribute("Height", strip?.Height ?? 0)));
            }
            root.Save(fileName);
        }

        public void SaveToXml(Stream stream) { var tmp = Path.GetTempFileName(); SaveToXml(tmp); var bytes = File.ReadAllBytes(tmp); stream.Write(bytes, 0, bytes.Length); File.Delete(tmp); }

        /// <summary>Rebuilds the tool windows written by SaveToXml as empty host windows; the callers load their content.</summary>
        public void LoadFromXml(string fileName) { LoadFromXml(fileName, true); }

        public void LoadFromXml(string fileName, bool useCurrentWindows)
        {
            XElement root = XElement.Load(fileName);
            foreach (var x in root.Elements("Window"))
            {
                string kind = (string)x.Attribute("Kind");
                if (kind == "Document") continue;
                string name = (string)x.Attribute("Name");
                if (AllWindows.Any(w => w.Name == name)) continue;
                DockWindow window = kind == "Host" ? new HostWindow() : (DockWindow)new ToolWindow();
                window.Name = name;
                window.Text = (string)x.Attribute("Text");
                ToolStripCaptionButtons buttons;
                if (Enum.TryParse((string)x.Attribute("CaptionButtons"), out buttons)) window.ToolCaptionButtons = buttons;
                AllowedDockState allowed;
                if (Enum.TryParse((string)x.Attribute("AllowedStates"), out allowed)) window.AllowedDockState = allowed;
                DockPosition pos;
                Enum.TryParse((string)x.Attribute("Position"), out pos);
                DockWindow(window, pos);
                int width = (int?)x.Attribute("Width") ?? 0, height = (int?)x.Attribute("Height") ?? 0;
                if (window.TabStrip != null && width > 0 && height > 0)
                {
                    if (pos == DockPosition.Left || pos == DockPosition.Right) window.TabStrip.Width = width;
                    else window.TabStrip.Height = height;
                }
                DockState state;
                if (Enum.TryParse((string)x.Attribute("State"), out state) && state == DockState.Hidden) ChangeState(window, DockState.Hidden);
            }
            LoadedFromXml?.Invoke(this, EventArgs.Empty);
        }
    }
}
