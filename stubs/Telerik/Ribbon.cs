// Stands in for Telerik UI for WinForms (RadRibbonBar, RibbonTab, RadRibbonBarGroup, button groups, the
// application menu and quick access toolbar). Own code written from the callers in this tree: the ribbon
// shows a row of tab buttons and, for the selected tab, its groups with one Windows Forms button per element;
// clicking a button raises the element's Click.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Telerik.WinControls.Enumerations;

namespace Telerik.WinControls
{
    public enum TreeTraversalMode { DepthFirst, BreadthFirst }

    public static class RadElementTreeExtensions
    {
        /// <summary>The element and all its descendants.</summary>
        public static IEnumerable<RadElement> EnumDescendants(this RadElement element, TreeTraversalMode mode)
        {
            if (element == null) yield break;
            yield return element;
            foreach (var d in element.ChildrenHierarchy) yield return d;
            if (element is Telerik.WinControls.UI.RadItemsOwner owner)
                foreach (var item in owner.OwnedItems)
                    foreach (var d in EnumDescendants(item, mode)) yield return d;
        }

        public static IEnumerable<RadElement> EnumDescendants(this RadElement element) { return EnumDescendants(element, TreeTraversalMode.DepthFirst); }
    }
}

namespace Telerik.WinControls.UI
{
    /// <summary>An element whose Items are its children (tabs, groups, button groups).</summary>
    public interface RadItemsOwner
    {
        IEnumerable<RadElement> OwnedItems { get; }
    }

    public class RibbonTab : RadItem, RadItemsOwner
    {
        private readonly RadItemOwnerCollection _items;
        public RibbonTab() { _items = new RadItemOwnerCollection(this); }
        public RibbonTab(string text) : this() { Text = text; }
        public RadItemOwnerCollection Items { get { return _items; } }
        IEnumerable<RadElement> RadItemsOwner.OwnedItems { get { return _items; } }
        public RadRibbonBar Ribbon { get; internal set; }

        private bool _isSelected;
        public bool IsSelected
        {
            get { return _isSelected; }
            set { _isSelected = value; if (value) Ribbon?.SelectTab(this); }
        }
    }

    public class RadPageViewItemLike : RadItem { }

    public class RadRibbonBarGroup : RadItem, RadItemsOwner
    {
        private readonly RadItemOwnerCollection _items;
        public RadRibbonBarGroup() { _items = new RadItemOwnerCollection(this); }
        public RadItemOwnerCollection Items { get { return _items; } }
        IEnumerable<RadElement> RadItemsOwner.OwnedItems { get { return _items; } }
        public ElementVisibility DialogButtonVisibility { get; set; } = ElementVisibility.Collapsed;
        public bool ShowDialogButton { get; set; }
        public Orientation Orientation { get; set; }
        public Image CollapsedImage { get; set; }
        public RadButtonElement DialogButton { get; } = new RadButtonElement();
    }

    public class RadRibbonBarButtonGroup : RadItem, RadItemsOwner
    {
        private readonly RadItemOwnerCollection _items;
        public RadRibbonBarButtonGroup() { _items = new RadItemOwnerCollection(this); }
        public RadItemOwnerCollection Items { get { return _items; } }
        IEnumerable<RadElement> RadItemsOwner.OwnedItems { get { return _items; } }
        public Orientation Orientation { get; set; }
        public bool ShowBackColor { get; set; }
        public bool ShowBorder { get; set; }
    }

    public class ContextualTabGroup : RadItem
    {
        public RadItemOwnerCollection TabItems { get; } = new RadItemOwnerCollection();
    }

    public class RadQuickAccessToolBar : RadItem
    {
        public RadDropDownButtonElement OverflowButtonElement { get; } = new RadDropDownButtonElement();
    }

    public class RadRibbonBarCaption : LightVisualElement
    {
        public RadElement SystemButtons { get; } = new LightVisualElement();
        public RadElement CaptionLayout { get; } = new LightVisualElement();
    }

    public class RadApplicationMenuButtonElement : RadDropDownButtonElement { }

    public class ItemStyleChangingEventArgs : CancelEventArgs
    {
        public ItemStyleChangingEventArgs(RadElement element) { Element = element; }
        public RadElement Element { get; private set; }
        public RadElement NewStyle { get; set; }
        public RadProperty Property { get; set; }
    }

    public delegate void ItemStyleChangingEventHandler(object sender, ItemStyleChangingEventArgs args);

    public class RadRibbonBarElement : LightVisualElement
    {
        internal RadRibbonBarElement()
        {
            Children.Add(RibbonCaption);
            Children.Add(QuickAccessToolBar);
            Children.Add(ApplicationButtonElement);
            Children.Add(CaptionFill);
            Children.Add(CaptionBorder);
            Children.Add(ContentArea);
        }
        /// <summary>The area beside the tab strip; the ribbon shows the items put into it after the tab buttons.</summary>
        public RadPageViewContentAreaElement ContentArea { get; } = new RadPageViewContentAreaElement();
        public RadRibbonBarCaption RibbonCaption { get; } = new RadRibbonBarCaption();
        public RadQuickAccessToolBar QuickAccessToolBar { get; } = new RadQuickAccessToolBar();
        public RadApplicationMenuButtonElement ApplicationButtonElement { get; } = new RadApplicationMenuButtonElement();
        public Telerik.WinControls.Primitives.FillPrimitive CaptionFill { get; } = new Telerik.WinControls.Primitives.FillPrimitive();
        public Telerik.WinControls.Primitives.BorderPrimitive CaptionBorder { get; } = new Telerik.WinControls.Primitives.BorderPrimitive();
        public event ItemStyleChangingEventHandler ItemStyleChanging;
        internal void RaiseItemStyleChanging(ItemStyleChangingEventArgs e) { ItemStyleChanging?.Invoke(this, e); }
    }

    public class CommandTabEventArgs : EventArgs
    {
        public CommandTabEventArgs(RibbonTab tab) { CommandTab = tab; }
        public RibbonTab CommandTab { get; private set; }
    }

    public delegate void CommandTabEventHandler(object sender, CommandTabEventArgs args);

    public enum RibbonLayout { Default, Simplified }

    /// <summary>The ribbon control.</summary>
    public class RadRibbonBar : RadControl
    {
        private readonly RadRibbonBarElement _element;
        private readonly RadItemOwnerCollection _tabs;
        private readonly FlowLayoutPanel _tabStrip = new FlowLayoutPanel { Dock = DockStyle.Top, Height = 26, WrapContents = false, Padding = new Padding(2, 2, 0, 0) };
        private readonly FlowLayoutPanel _groupPanel = new FlowLayoutPanel { Dock = DockStyle.Fill, WrapContents = false, Padding = new Padding(2), BackColor = Color.FromArgb(250, 250, 250) };
        private readonly Dictionary<RadElement, Control> _itemControls = new Dictionary<RadElement, Control>();
        private RibbonTab _selected;
        private bool _rebuildPending;
        private bool _building;

        public RadRibbonBar()
        {
            _element = new RadRibbonBarElement();
            RootElement.Children.Add(_element);
            _tabs = new RadItemOwnerCollection(_element);
            Controls.Add(_groupPanel);
            Controls.Add(_tabStrip);
            Dock = DockStyle.Top;
            Size = new Size(600, 150);
            ExitButton = new RadButtonElement("Exit");
            OptionsButton = new RadButtonElement("Options");
        }

        public event CommandTabEventHandler CommandTabSelected;
        public event CommandTabEventHandler CommandTabSelecting;
        public event EventHandler ExpandedStateChanged;

        public RadRibbonBarElement RibbonBarElement { get { return _element; } }
        public RadItemOwnerCollection CommandTabs { get { return _tabs; } }
        public RadItemOwnerCollection ContextualTabGroups { get; } = new RadItemOwnerCollection();
        public RadItemOwnerCollection QuickAccessToolBarItems { get { return _quickAccess; } }
        private readonly RadItemOwnerCollection _quickAccess = new RadItemOwnerCollection();
        public RadQuickAccessToolBar QuickAccessToolBar { get { return _element.QuickAccessToolBar; } }
        public RadItemOwnerCollection StartMenuItems { get; } = new RadItemOwnerCollection();
        public RadItemOwnerCollection StartMenuRightColumnItems { get; } = new RadItemOwnerCollection();
        public RadItemOwnerCollection StartMenuBottomStrip { get; } = new RadItemOwnerCollection();
        public RadButtonElement ExitButton { get; private set; }
        public RadButtonElement OptionsButton { get; private set; }
        public Image StartButtonImage { get; set; }
        public int StartMenuWidth { get; set; }
        public bool ShowExpandButton { get; set; } = true;
        public bool ShowHelpButton { get; set; }
        public bool ShowLayoutModeButton { get; set; }
        public bool EnableKeyboardNavigation { get; set; }
        public bool CollapseRibbonOnTabDoubleClick { get; set; } = true;
        public bool Expanded { get; set; } = true;
        private RibbonLayout _layoutMode;
        private int _simplifiedHeight = 100;

        /// <summary>Simplified: the groups' items in one row, the ribbon SimplifiedHeight high.</summary>
        public RibbonLayout LayoutMode { get { return _layoutMode; } set { _layoutMode = value; ScheduleRebuild(); } }
        public int SimplifiedHeight { get { return _simplifiedHeight; } set { _simplifiedHeight = value; ScheduleRebuild(); } }
        public bool QuickAccessToolbarBelowRibbon { get; set; }
        public bool ApplicationMenuStyle { get; set; }

        public RibbonTab SelectedCommandTab { get { return _selected; } set { SelectTab(value); } }

        internal void SelectTab(RibbonTab tab)
        {
            if (tab == _selected) return;
            CommandTabSelecting?.Invoke(this, new CommandTabEventArgs(tab));
            _selected = tab;
            foreach (var t in _tabs.OfType<RibbonTab>()) if (t != tab) SetSelectedFlag(t, false);
            if (tab != null) SetSelectedFlag(tab, true);
            ScheduleRebuild();
            if (tab != null) CommandTabSelected?.Invoke(this, new CommandTabEventArgs(tab));
        }

        private static void SetSelectedFlag(RibbonTab t, bool value)
        {
            var f = typeof(RibbonTab).GetField("_isSelected", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance);
            f.SetValue(t, value);
        }

        internal override void OnElementTreeChanged(RadElement element)
        {
            if (_building || _tabs == null) return;
            Control c;
            if (element != null && _itemControls.TryGetValue(element, out c) && !(element is RadItemsOwner)) SyncControl(element, c);
            else ScheduleRebuild();
        }

        public override void EndInit()
        {
            base.EndInit();
            ScheduleRebuild();
        }

        private void ScheduleRebuild()
        {
            if (IsInitializing) return;
            if (IsHandleCreated)
            {
                if (_rebuildPending) return;
                _rebuildPending = true;
                BeginInvoke((MethodInvoker)Rebuild);
            }
            else Rebuild();
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            Rebuild();
        }

        public override void Refresh()
        {
            Rebuild();
            base.Refresh();
        }

        /// <summary>Lays the tab buttons and the selected tab's groups out as Windows Forms controls.</summary>
        private void Rebuild()
        {
            _rebuildPending = false;
            if (IsDisposed) return;
            _building = true;
            SuspendLayout();
            try
            {
                foreach (var tab in _tabs.OfType<RibbonTab>()) tab.Ribbon = this;
                if (_selected == null || !_tabs.Contains(_selected))
                {
                    _selected = _tabs.OfType<RibbonTab>().FirstOrDefault(t => t.IsSelected && t.Visibility == ElementVisibility.Visible)
                        ?? _tabs.OfType<RibbonTab>().FirstOrDefault(t => t.Visibility == ElementVisibility.Visible);
                }
                if (_layoutMode == RibbonLayout.Simplified && _simplifiedHeight > 0) Height = Math.Max(_tabStrip.Height + 40, _simplifiedHeight);
                _itemControls.Clear();
                DisposeChildren(_tabStrip);
                DisposeChildren(_groupPanel);
                if (_element.ApplicationButtonElement.Visibility == ElementVisibility.Visible && (StartMenuItems.Count > 0 || StartMenuRightColumnItems.Count > 0))
                {
                    var app = new Button { Text = string.IsNullOrEmpty(_element.ApplicationButtonElement.Text) ? "\u2630" : _element.ApplicationButtonElement.Text, AutoSize = true, FlatStyle = FlatStyle.Flat, Margin = new Padding(0, 0, 6, 0) };
                    app.Click += (s, e) => RadMenuHelper.BuildStrip(StartMenuItems.Concat(StartMenuRightColumnItems)).Show(app, new Point(0, app.Height));
                    _tabStrip.Controls.Add(app);
                }
                foreach (var tab in _tabs.OfType<RibbonTab>())
                {
                    if (tab.Visibility != ElementVisibility.Visible) continue;
                    var b = new RadioButton { Appearance = Appearance.Button, Text = tab.Text, AutoSize = true, Checked = tab == _selected, FlatStyle = FlatStyle.Flat, Margin = new Padding(0, 0, 2, 0), Enabled = tab.Enabled };
                    RibbonTab captured = tab;
                    b.Click += (s, e) => SelectTab(captured);
                    _tabStrip.Controls.Add(b);
                    _itemControls[tab] = b;
                }
                AddItems(_tabStrip, _element.ContentArea.Children.SelectMany(c => c is StackLayoutElement ? c.Children.ToList() : new List<RadElement> { c }).ToList());
                if (_selected != null)
                    foreach (var group in _selected.Items.OfType<RadRibbonBarGroup>())
                    {
                        if (group.Visibility != ElementVisibility.Visible) continue;
                        _groupPanel.Controls.Add(CreateGroup(group));
                    }
            }
            finally
            {
                ResumeLayout(true);
                _building = false;
            }
        }

        private static void DisposeChildren(Control parent)
        {
            var list = parent.Controls.Cast<Control>().ToList();
            parent.Controls.Clear();
            foreach (var c in list) c.Dispose();
        }

        private Control CreateGroup(RadRibbonBarGroup group)
        {
            bool simplified = _layoutMode == RibbonLayout.Simplified;
            int height = Math.Max(simplified ? 30 : 60, Height - _tabStrip.Height - 8);
            var box = new TableLayoutPanel { Height = height, AutoSize = true, AutoSizeMode = AutoSizeMode.GrowAndShrink, Margin = new Padding(0, 0, 4, 0), ColumnCount = 1, RowCount = 2 };
            box.ColumnStyles.Add(new ColumnStyle(SizeType.AutoSize));
            box.RowStyles.Add(new RowStyle(SizeType.Absolute, simplified ? height : height - 20));
            box.RowStyles.Add(new RowStyle(SizeType.Absolute, simplified ? 0 : 18));
            var items = new FlowLayoutPanel { AutoSize = true, AutoSizeMode = AutoSizeMode.GrowAndShrink, WrapContents = false, Margin = new Padding(0) };
            AddItems(items, group.Items);
            box.Controls.Add(items, 0, 0);
            var caption = new Label { Text = group.Text, Anchor = AnchorStyles.None, TextAlign = ContentAlignment.MiddleCenter, ForeColor = SystemColors.GrayText, AutoSize = true };
            box.Controls.Add(caption, 0, 1);
            box.Paint += (s, e) => e.Graphics.DrawLine(Pens.LightGray, box.Width - 1, 2, box.Width - 1, box.Height - 2);
            _itemControls[group] = caption;
            // Mono's flow layout widens an auto-sized table to the whole row, so the group keeps its preferred size.
            box.AutoSize = false;
            box.Size = box.GetPreferredSize(Size.Empty);
            return box;
        }

        private void AddItems(FlowLayoutPanel panel, IEnumerable<RadElement> elements)
        {
            foreach (var element in elements)
            {
                Control c = CreateItemControl(element);
                if (c == null) continue;
                _itemControls[element] = c;
                SyncControl(element, c);
                panel.Controls.Add(c);
            }
        }

        private Control CreateItemControl(RadElement element)
        {
            if (element is RadRibbonBarButtonGroup bg)
            {
                var inner = new FlowLayoutPanel { AutoSize = true, AutoSizeMode = AutoSizeMode.GrowAndShrink, WrapContents = false, FlowDirection = bg.Orientation == Orientation.Vertical ? FlowDirection.TopDown : FlowDirection.LeftToRight, Margin = new Padding(0) };
                AddItems(inner, bg.Items);
                return inner;
            }
            if (element is RadToggleButtonElement toggle)
            {
                var cb = new CheckBox { Appearance = Appearance.Button, AutoSize = true, FlatStyle = FlatStyle.Flat, AutoCheck = false, Margin = new Padding(1) };
                cb.FlatAppearance.BorderSize = 0;
                cb.Click += (s, e) => toggle.PerformClick();
                return cb;
            }
            if (element is RadDropDownButtonElement dd)
            {
                var b = new Button { AutoSize = true, FlatStyle = FlatStyle.Flat, Margin = new Padding(1) };
                b.FlatAppearance.BorderSize = 0;
                b.Click += (s, e) => { dd.PerformClick(); RadMenuHelper.BuildStrip(dd.Items).Show(b, new Point(0, b.Height)); };
                return b;
            }
            if (element is RadButtonItem bi)
            {
                var b = new Button { AutoSize = true, FlatStyle = FlatStyle.Flat, Margin = new Padding(1) };
                b.FlatAppearance.BorderSize = 0;
                b.Click += (s, e) => bi.PerformClick();
                return b;
            }
            if (element is RadItem item)
                return new Label { AutoSize = true, Text = item.Text, Margin = new Padding(2, 6, 2, 2) };
            return null;
        }

        private void SyncControl(RadElement element, Control c)
        {
            var item = element as RadItem;
            if (item == null) return;
            c.Visible = element.Visibility == ElementVisibility.Visible;
            c.Enabled = element.Enabled;
            if (c is RadioButton tabButton) { tabButton.Text = item.Text; return; }
            if (element is RadRibbonBarGroup) { c.Text = item.Text; return; }
            if (element is RadRibbonBarButtonGroup) return;
            if (element is RadButtonItem bi && c is ButtonBase bb)
            {
                bool showImage = bi.Image != null && bi.DisplayStyle != DisplayStyle.Text && bi.DisplayStyle != DisplayStyle.None;
                bool showText = bi.DisplayStyle != DisplayStyle.Image && bi.DisplayStyle != DisplayStyle.None;
                bb.Image = showImage ? ScaledImage(bi.Image) : null;
                // Image-only ribbon buttons (no text of their own) show their tool tip text as caption.
                bb.Text = !showText ? "" : !string.IsNullOrEmpty(bi.Text) ? bi.Text : bi.ToolTipText ?? "";
                bb.TextImageRelation = bi.TextImageRelation == TextImageRelation.Overlay && showImage && showText ? TextImageRelation.ImageBeforeText : bi.TextImageRelation;
                bb.ImageAlign = ContentAlignment.MiddleCenter;
                if (!string.IsNullOrEmpty(bi.ToolTipText)) { _tips.SetToolTip(bb, bi.ToolTipText); }
                if (c is CheckBox cb && element is RadToggleButtonElement t) cb.Checked = t.ToggleState == ToggleState.On;
                return;
            }
            c.Text = item.Text;
        }

        private readonly ToolTip _tips = new ToolTip();

        private static Image ScaledImage(Image image)
        {
            if (image.Width <= 32 && image.Height <= 32) return image;
            float f = Math.Min(32f / image.Width, 32f / image.Height);
            return new Bitmap(image, new Size(Math.Max(1, (int)(image.Width * f)), Math.Max(1, (int)(image.Height * f))));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) _tips.Dispose();
            base.Dispose(disposing);
        }
    }
}
