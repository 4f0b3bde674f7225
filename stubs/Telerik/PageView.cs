// Stands in for Telerik UI for WinForms (RadPageView, RadPageViewPage, the strip element and its item;
// RadSplitContainer and SplitPanel; RadCommandBar with its rows, strips and buttons). Own code written from the
// callers in this tree: the page view shows a strip of page buttons and the selected page below it; split
// containers lay their panels out side by side; the command bar shows its buttons in a tool strip.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    [Flags]
    public enum StripViewButtons { None = 0, Scroll = 1, Close = 2, ItemList = 4, LeftScroll = 8, RightScroll = 16, All = -1, Auto = 32 }
    public enum StripViewAlignment { Top, Bottom, Left, Right }
    public enum StripViewItemAlignment { Near, Center, Far }
    public enum PageViewMode { Strip, Stack, Outlook, ExplorerBar, Backstage, NavigationView }

    public class RadPageViewItem : LightVisualElement
    {
        internal RadPageViewItem(RadPageViewPage page) { Page = page; }
        public RadPageViewPage Page { get; private set; }
        public override string Text { get { return Page.Text; } set { Page.Text = value; } }
        public bool IsSelected { get { return Page.Owner?.SelectedPage == Page; } }
    }

    public class RadPageViewElement : LightVisualElement
    {
        public StripViewButtons StripButtons { get; set; } = StripViewButtons.Auto;
        public StripViewAlignment StripAlignment { get; set; }
        public StripViewItemAlignment ItemAlignment { get; set; }
        public bool ShowItemCloseButton { get; set; }
        public bool ShowItemPinButton { get; set; }
        public StripViewItemFitMode ItemFitMode { get; set; }
        public PageViewItemSizeMode ItemSizeMode { get; set; }
        public int ItemSpacing { get; set; }
        public Padding ItemContentOrientation2 { get; set; }
    }

    public enum StripViewItemFitMode { None, Shrink, Fill, ShrinkAndFill }
    public enum PageViewItemSizeMode { Individual, EqualWidth, EqualHeight, EqualSize }

    public class RadPageViewStripElement : RadPageViewElement { }
    public class RadPageViewContentAreaElement : LightVisualElement { }

    public class RadPageViewCancelEventArgs : CancelEventArgs
    {
        public RadPageViewCancelEventArgs(RadPageViewPage page) { Page = page; }
        public RadPageViewPage Page { get; private set; }
    }

    public class RadPageViewEventArgs : EventArgs
    {
        public RadPageViewEventArgs(RadPageViewPage page) { Page = page; }
        public RadPageViewPage Page { get; private set; }
    }

    public delegate void RadPageViewCancelEventHandler(object sender, RadPageViewCancelEventArgs e);
    public delegate void RadPageViewEventHandler(object sender, RadPageViewEventArgs e);

    /// <summary>A page of a page view: a panel whose Text is its strip caption.</summary>
    public class RadPageViewPage : Panel
    {
        private readonly RadPageViewItem _item;

        public RadPageViewPage()
        {
            _item = new RadPageViewItem(this);
            _item.PropertyChanged += (s, e) => { if (e.PropertyName == "Visibility") Owner?.LayoutStrip(); };
            BackColor = SystemColors.Control;
        }

        public RadPageViewPage(string text) : this() { Text = text; }

        public RadPageViewItem Item { get { return _item; } }
        public SizeF ItemSize { get; set; }
        public Image Image { get; set; }
        public string Title { get; set; }
        public string Description { get; set; }
        public bool IsContentVisible { get { return Visible; } }
        public RadPageView Owner { get { return Parent as RadPageView; } }

        [Browsable(true)]
        public override string Text { get { return base.Text; } set { base.Text = value; Owner?.LayoutStrip(); } }
    }

    public class RadPageViewPageCollection : IEnumerable<RadPageViewPage>
    {
        private readonly RadPageView _owner;
        internal RadPageViewPageCollection(RadPageView owner) { _owner = owner; }
        private IEnumerable<RadPageViewPage> All { get { return _owner.Controls.OfType<RadPageViewPage>(); } }
        public int Count { get { return All.Count(); } }
        public RadPageViewPage this[int index] { get { return All.ElementAt(index); } }
        public RadPageViewPage this[string name] { get { return All.FirstOrDefault(p => p.Name == name); } }
        public void Add(RadPageViewPage page) { _owner.Controls.Add(page); }
        public void Insert(int index, RadPageViewPage page) { _owner.Controls.Add(page); _owner.Controls.SetChildIndex(page, index); }
        public void Remove(RadPageViewPage page) { _owner.Controls.Remove(page); }
        public bool Contains(RadPageViewPage page) { return All.Contains(page); }
        public int IndexOf(RadPageViewPage page) { return All.ToList().IndexOf(page); }
        public void ChangeIndex(RadPageViewPage page, int index) { Insert(index, page); }
        public IEnumerator<RadPageViewPage> GetEnumerator() { return All.GetEnumerator(); }
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>Shows a strip of page buttons and the selected page.</summary>
    public class RadPageView : RadControl
    {
        private readonly RadPageViewStripElement _viewElement = new RadPageViewStripElement();
        private readonly FlowLayoutPanel _strip = new FlowLayoutPanel { Height = 26, WrapContents = false, Padding = new Padding(2, 2, 0, 0) };
        private readonly RadPageViewPageCollection _pages;
        private RadPageViewPage _selected;
        private bool _layingOut;

        public RadPageView()
        {
            RootElement.Children.Add(_viewElement);
            _pages = new RadPageViewPageCollection(this);
            SetStyle(ControlStyles.ContainerControl, true);
            Controls.Add(_strip);
            Size = new Size(400, 300);
        }

        public event EventHandler SelectedPageChanged;
        public event RadPageViewCancelEventHandler SelectedPageChanging;
        public event RadPageViewEventHandler PageAdded;
        public event RadPageViewEventHandler PageRemoved;

        public RadPageViewPageCollection Pages { get { return _pages; } }
        public RadPageViewElement ViewElement { get { return _viewElement; } }
        public PageViewMode ViewMode { get; set; }
        public RadPageViewPage DefaultPage { get; set; }

        public RadPageViewPage SelectedPage
        {
            get { return _selected; }
            set { Select(value, true); }
        }

        private void Select(RadPageViewPage page, bool raise)
        {
            if (page == _selected) return;
            if (raise && page != null)
            {
                var c = new RadPageViewCancelEventArgs(page);
                SelectedPageChanging?.Invoke(this, c);
                if (c.Cancel) { LayoutStrip(); return; }
            }
            _selected = page;
            LayoutPages();
            LayoutStrip();
            if (raise) SelectedPageChanged?.Invoke(this, EventArgs.Empty);
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is RadPageViewPage page)
            {
                if (_selected == null) _selected = page;
                LayoutPages();
                LayoutStrip();
                PageAdded?.Invoke(this, new RadPageViewEventArgs(page));
            }
        }

        protected override void OnControlRemoved(ControlEventArgs e)
        {
            base.OnControlRemoved(e);
            if (e.Control is RadPageViewPage page)
            {
                if (_selected == page) Select(_pages.FirstOrDefault(), true);
                LayoutStrip();
                PageRemoved?.Invoke(this, new RadPageViewEventArgs(page));
            }
        }

        public override void EndInit()
        {
            base.EndInit();
            if (DefaultPage != null && _selected == null) _selected = DefaultPage;
            LayoutPages();
            LayoutStrip();
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            LayoutPages();
        }

        private void LayoutPages()
        {
            if (_layingOut) return;
            _layingOut = true;
            try
            {
                bool bottom = _viewElement.StripAlignment == StripViewAlignment.Bottom;
                _strip.SetBounds(0, bottom ? Height - _strip.Height : 0, Width, _strip.Height);
                Rectangle area = new Rectangle(0, bottom ? 0 : _strip.Height, Width, Math.Max(0, Height - _strip.Height));
                foreach (var p in _pages)
                {
                    p.Bounds = area;
                    p.Visible = p == _selected;
                }
            }
            finally { _layingOut = false; }
        }

        internal void LayoutStrip()
        {
            if (IsInitializing) return;
            var old = _strip.Controls.Cast<Control>().ToList();
            _strip.Controls.Clear();
            foreach (var c in old) c.Dispose();
            foreach (var page in _pages)
            {
                if (page.Item.Visibility != ElementVisibility.Visible) continue;
                var b = new RadioButton { Appearance = Appearance.Button, Text = page.Text, AutoSize = true, Checked = page == _selected, FlatStyle = FlatStyle.Flat, Margin = new Padding(0, 0, 2, 0) };
                RadPageViewPage captured = page;
                b.Click += (s, e) => Select(captured, true);
                _strip.Controls.Add(b);
            }
        }
    }

    public enum SplitPanelSizeMode2 { Auto }

    public class SplitPanelSizeInfo
    {
        private Telerik.WinControls.UI.Docking.SplitPanelSizeMode _sizeMode;
        private Size _absoluteSize;
        internal Action Changed;

        public Telerik.WinControls.UI.Docking.SplitPanelSizeMode SizeMode { get { return _sizeMode; } set { _sizeMode = value; Changed?.Invoke(); } }
        public SizeF RelativeRatio { get; set; }
        public SizeF AbsoluteSize2 { get; set; }
        public Size AbsoluteSize { get { return _absoluteSize; } set { _absoluteSize = value; Changed?.Invoke(); } }
        public Size SplitterCorrection { get; set; }
        public Size MinimumSize { get; set; }
        public Size MaximumSize { get; set; }
        public Size AutoSizeScale2 { get; set; }
    }

    /// <summary>A panel of a split container.</summary>
    public class SplitPanel : RadControl
    {
        public SplitPanel()
        {
            SetStyle(ControlStyles.ContainerControl, true);
            SizeInfo.Changed = OnSizeInfoChanged;
        }

        /// <summary>Called when the absolute size or the size mode changes.</summary>
        internal virtual void OnSizeInfoChanged() { }

        public SplitPanelSizeInfo SizeInfo { get; } = new SplitPanelSizeInfo();
        public bool Collapsed { get; set; }
        public RadSplitContainer SplitContainer { get { return Parent as RadSplitContainer; } }
    }

    /// <summary>Lays its split panels out next to each other, sized by their relative ratios.</summary>
    public class RadSplitContainer : SplitPanel
    {
        public RadSplitContainer() { Size = new Size(200, 200); }

        public Orientation Orientation { get; set; } = Orientation.Vertical;
        public int SplitterWidth { get; set; } = 4;
        public bool UseSplitterButtons { get; set; }
        public bool EnableCollapsing { get; set; }
        public IList<SplitPanel> SplitPanels { get { return Controls.OfType<SplitPanel>().ToList(); } }

        /// <summary>False where Windows Forms docking lays the children out (the dock and its document container).</summary>
        protected virtual bool ArrangesPanels { get { return true; } }

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            if (!ArrangesPanels) return;
            var panels = Controls.OfType<SplitPanel>().Where(p => p.Visible && !p.Collapsed).ToList();
            if (panels.Count == 0) return;
            bool vertical = Orientation == Orientation.Vertical;
            int total = (vertical ? Width : Height) - SplitterWidth * (panels.Count - 1);
            float sum = panels.Sum(p => Ratio(p, vertical));
            int pos = 0;
            for (int i = 0; i < panels.Count; i++)
            {
                int size = i == panels.Count - 1 ? (vertical ? Width : Height) - pos : (int)(total * Ratio(panels[i], vertical) / sum);
                if (vertical) panels[i].SetBounds(pos, 0, Math.Max(0, size), Height);
                else panels[i].SetBounds(0, pos, Width, Math.Max(0, size));
                pos += size + SplitterWidth;
            }
        }

        private static float Ratio(SplitPanel p, bool vertical)
        {
            float r = vertical ? p.SizeInfo.RelativeRatio.Width : p.SizeInfo.RelativeRatio.Height;
            return r > 0 ? r : 1f;
        }
    }

    public class RadCommandBarBaseItem : RadButtonItem
    {
        public bool VisibleInStrip { get; set; } = true;
        public Orientation Orientation { get; set; }
    }

    public class CommandBarButton : RadCommandBarBaseItem
    {
        public string DisplayName { get; set; }
    }
    public class CommandBarToggleButton : RadCommandBarBaseItem
    {
        public Telerik.WinControls.Enumerations.ToggleState ToggleState { get; set; }
    }
    public class CommandBarSeparator : RadCommandBarBaseItem { }
    public class CommandBarLabel : RadCommandBarBaseItem { }
    public class CommandBarTextBox : RadCommandBarBaseItem
    {
        public RadTextBoxElement TextBoxElement { get; } = new RadTextBoxElement();
        public override string Text { get { return TextBoxElement.Text; } set { TextBoxElement.Text = value; } }
    }
    public class CommandBarHostItem : RadCommandBarBaseItem
    {
        public RadElement HostedItem { get; set; }
    }
    public class RadCommandBarOverflowButton : LightVisualElement { }
    public class RadCommandBarGrip : LightVisualElement { }

    /// <summary>A strip of command bar items: grip, items and overflow button.</summary>
    public class CommandBarStripElement : LightVisualElement
    {
        private readonly RadElementCollection _items;
        private readonly LightVisualElement _itemsLayout = new LightVisualElement();

        public CommandBarStripElement()
        {
            Children.Add(Grip);
            Children.Add(_itemsLayout);
            Children.Add(OverflowButton);
            _items = _itemsLayout.Children;
        }

        public RadCommandBarGrip Grip { get; } = new RadCommandBarGrip();
        public RadCommandBarOverflowButton OverflowButton { get; } = new RadCommandBarOverflowButton();
        public RadElementCollection Items { get { return _items; } }
        public string DisplayName { get; set; }
        public bool EnableDragging { get; set; }
        public bool EnableFloating { get; set; }
        public PointF DesiredLocation { get; set; }
    }

    public class CommandBarRowElement : LightVisualElement
    {
        private readonly RadElementCollection _strips;
        public CommandBarRowElement() { _strips = Children; }
        public RadElementCollection Strips { get { return _strips; } }
    }

    public class RadCommandBarElement : LightVisualElement
    {
        private readonly RadElementCollection _rows;
        public RadCommandBarElement()
        {
            var rowLayout = new LightVisualElement();
            Children.Add(rowLayout);
            _rows = rowLayout.Children;
        }
        public RadElementCollection Rows { get { return _rows; } }
    }

    /// <summary>Shows the command bar's buttons in a Windows Forms tool strip.</summary>
    public class RadCommandBar : RadControl
    {
        private readonly RadCommandBarElement _element = new RadCommandBarElement();
        protected ToolStrip InnerToolStrip { get { return _toolStrip; } }
        private readonly ToolStrip _toolStrip = new ToolStrip { Dock = DockStyle.Fill, GripStyle = ToolStripGripStyle.Hidden };
        private bool _pending;

        public RadCommandBar()
        {
            RootElement.Children.Add(_element);
            Controls.Add(_toolStrip);
            Dock = DockStyle.Top;
            Size = new Size(300, 30);
        }

        public RadCommandBarElement CommandBarElement { get { return _element; } }
        public RadElementCollection Rows { get { return _element.Rows; } }
        public Orientation Orientation { get; set; }

        internal override void OnElementTreeChanged(RadElement element)
        {
            if (IsInitializing || _pending || _toolStrip == null) return;
            if (IsHandleCreated) { _pending = true; BeginInvoke((MethodInvoker)Rebuild); }
            else Rebuild();
        }

        public override void EndInit() { base.EndInit(); Rebuild(); }

        private void Rebuild()
        {
            _pending = false;
            if (IsDisposed) return;
            _toolStrip.Items.Clear();
            foreach (var row in _element.Rows.OfType<CommandBarRowElement>())
                foreach (var strip in row.Strips.OfType<CommandBarStripElement>())
                {
                    if (strip.Visibility != ElementVisibility.Visible) continue;
                    foreach (var item in strip.Items.OfType<RadCommandBarBaseItem>())
                    {
                        if (item.Visibility != ElementVisibility.Visible || !item.VisibleInStrip) continue;
                        if (item is CommandBarSeparator) { _toolStrip.Items.Add(new ToolStripSeparator()); continue; }
                        if (item is CommandBarTextBox tb)
                        {
                            var box = new ToolStripTextBox { Text = tb.Text, ToolTipText = tb.ToolTipText };
                            box.TextChanged += (s, e) => tb.Text = box.Text;
                            box.KeyDown += (s, e) => tb.TextBoxElement.TextBoxItem.RaiseKeyDownFromHost(e);
                            _toolStrip.Items.Add(box);
                            continue;
                        }
                        var b = new ToolStripButton(item.DisplayStyle == DisplayStyle.Image ? "" : item.Text, item.Image) { ToolTipText = item.ToolTipText, Enabled = item.Enabled };
                        if (item.Image != null && item.DisplayStyle == DisplayStyle.Image) b.DisplayStyle = ToolStripItemDisplayStyle.Image;
                        RadCommandBarBaseItem captured = item;
                        b.Click += (s, e) => captured.PerformClick();
                        _toolStrip.Items.Add(b);
                    }
                }
        }
    }
}
