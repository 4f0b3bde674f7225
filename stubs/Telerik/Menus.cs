// Stands in for Telerik UI for WinForms (menus: RadMenuItem, RadMenuSeparatorItem, RadMenuHeaderItem,
// RadDropDownMenu, RadContextMenu, RadContextMenuManager). Own code written from the callers in this tree:
// a menu is shown as a Windows Forms ContextMenuStrip built from its items; clicking an entry raises the item's Click.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadMenuItemBase : RadButtonItem
    {
        private readonly RadItemOwnerCollection _items;
        public RadMenuItemBase() { _items = new RadItemOwnerCollection(this); Children.Add(new Telerik.WinControls.Primitives.ImagePrimitive()); }
        public RadItemOwnerCollection Items { get { return _items; } }
        public bool HasChildren { get { return _items.Count > 0; } }
        public bool IsChecked { get; set; }
        public bool CheckOnClick { get; set; }
        public Telerik.WinControls.Enumerations.ToggleState ToggleState
        {
            get { return IsChecked ? Telerik.WinControls.Enumerations.ToggleState.On : Telerik.WinControls.Enumerations.ToggleState.Off; }
            set { IsChecked = value == Telerik.WinControls.Enumerations.ToggleState.On; }
        }
    }

    public class RadMenuItem : RadMenuItemBase
    {
        public RadMenuItem() { }
        public RadMenuItem(string text) { Text = text; }
        public RadMenuItem(string text, object tag) { Text = text; Tag = tag; }
        public string DescriptionText { get; set; }
        public string HintText { get; set; }
        public Font DescriptionFont { get; set; }
        public bool ShowArrow { get; set; } = true;
    }

    public class RadMenuSeparatorItem : RadMenuItemBase
    {
        public System.Windows.Forms.Orientation SweepAngle { get; set; }
        public Padding LinePadding { get; set; }
    }

    public class RadMenuHeaderItem : RadMenuItemBase
    {
        public RadMenuHeaderItem() { }
        public RadMenuHeaderItem(string text) { Text = text; }
    }

    public class RadMenuButtonItem : RadMenuItemBase { }

    /// <summary>Builds Windows Forms menu strips from Telerik menu items.</summary>
    internal static class RadMenuHelper
    {
        public static ContextMenuStrip BuildStrip(IEnumerable<RadElement> items)
        {
            var strip = new ContextMenuStrip();
            Fill(strip.Items, items);
            return strip;
        }

        public static void Fill(ToolStripItemCollection target, IEnumerable<RadElement> items)
        {
            foreach (RadElement element in items.ToList())
            {
                if (element.Visibility != ElementVisibility.Visible) continue;
                if (element is RadMenuSeparatorItem) { target.Add(new ToolStripSeparator()); continue; }
                var item = element as RadItem;
                if (item == null) continue;
                if (element is RadMenuHeaderItem)
                {
                    target.Add(new ToolStripLabel(item.Text) { Font = new Font(SystemFonts.MenuFont, FontStyle.Bold) });
                    continue;
                }
                var mi = new ToolStripMenuItem(item.Text) { Enabled = item.Enabled, ToolTipText = item.ToolTipText };
                if (item is RadButtonItem bi) mi.Image = bi.Image;
                if (item is RadMenuItemBase mb)
                {
                    mi.Checked = mb.IsChecked;
                    Fill(mi.DropDownItems, mb.Items);
                }
                RadItem captured = item;
                mi.Click += (s, e) =>
                {
                    if (captured is RadMenuItemBase m && m.CheckOnClick) m.IsChecked = !m.IsChecked;
                    captured.PerformClick();
                };
                target.Add(mi);
            }
        }
    }

    /// <summary>A drop-down menu; shown as a context menu strip of its items.</summary>
    public class RadDropDownMenu : Component
    {
        private readonly RadItemOwnerCollection _items = new RadItemOwnerCollection();
        private ContextMenuStrip _shown;

        public RadDropDownMenu() { }
        public RadDropDownMenu(RadElement owner) { OwnerElement = owner; }

        public RadElement OwnerElement { get; private set; }
        public RadItemOwnerCollection Items { get { return _items; } }
        public string ThemeName { get; set; }
        public Size MinimumSize { get; set; }
        public Size MaximumSize { get; set; }
        public Font Font { get; set; }
        public bool IsVisible { get { return _shown != null && _shown.Visible; } }

        public event CancelEventHandler DropDownOpening;
        public event EventHandler DropDownOpened;
        public event EventHandler DropDownClosed;
        public event EventHandler PopupOpened;

        public void Show(Control control, Point location)
        {
            var c = new CancelEventArgs();
            DropDownOpening?.Invoke(this, c);
            if (c.Cancel) return;
            _shown = RadMenuHelper.BuildStrip(_items);
            _shown.Closed += (s, e) => DropDownClosed?.Invoke(this, EventArgs.Empty);
            _shown.Show(control, location);
            DropDownOpened?.Invoke(this, EventArgs.Empty);
            PopupOpened?.Invoke(this, EventArgs.Empty);
        }

        public void Show(Point screenLocation)
        {
            _shown = RadMenuHelper.BuildStrip(_items);
            _shown.Closed += (s, e) => DropDownClosed?.Invoke(this, EventArgs.Empty);
            _shown.Show(screenLocation);
            DropDownOpened?.Invoke(this, EventArgs.Empty);
        }

        public void Show(int x, int y) { Show(new Point(x, y)); }
        public void ClosePopup(RadPopupCloseReason reason) { _shown?.Close(); }
        public void Hide() { _shown?.Close(); }
    }

    public enum RadPopupCloseReason { Mouse, Keyboard, CloseCalled, AppFocusChange, ParentClosed }

    public class RadContextMenu : Component
    {
        private readonly RadDropDownMenu _dropDown = new RadDropDownMenu();

        public RadContextMenu() { }
        public RadContextMenu(IContainer container) { container?.Add(this); }

        public RadItemOwnerCollection Items { get { return _dropDown.Items; } }
        public RadDropDownMenu DropDown { get { return _dropDown; } }
        public string ThemeName { get; set; }
        public ImageList ImageList { get; set; }

        public event CancelEventHandler DropDownOpening { add { _dropDown.DropDownOpening += value; } remove { _dropDown.DropDownOpening -= value; } }
        public event EventHandler DropDownClosed { add { _dropDown.DropDownClosed += value; } remove { _dropDown.DropDownClosed -= value; } }

        public void Show(Control control, Point location) { _dropDown.Show(control, location); }
        public void Show(Control control, int x, int y) { _dropDown.Show(control, new Point(x, y)); }
        public void Show(Point screenLocation) { _dropDown.Show(screenLocation); }
        public void Show(int x, int y) { _dropDown.Show(new Point(x, y)); }
    }

    /// <summary>Opens a RadContextMenu on the right click of the controls it is set for.</summary>
    [ProvideProperty("RadContextMenu", typeof(Control))]
    public class RadContextMenuManager : Component, IExtenderProvider
    {
        private readonly Dictionary<Control, RadContextMenu> _menus = new Dictionary<Control, RadContextMenu>();

        public RadContextMenuManager() { }
        public RadContextMenuManager(IContainer container) { container?.Add(this); }

        public bool CanExtend(object extendee) { return extendee is Control; }

        public RadContextMenu GetRadContextMenu(Control control)
        {
            RadContextMenu m;
            return _menus.TryGetValue(control, out m) ? m : null;
        }

        public void SetRadContextMenu(Control control, RadContextMenu menu)
        {
            if (_menus.ContainsKey(control)) control.MouseUp -= OnMouseUp;
            if (menu == null) { _menus.Remove(control); return; }
            _menus[control] = menu;
            control.MouseUp += OnMouseUp;
        }

        private void OnMouseUp(object sender, MouseEventArgs e)
        {
            var control = (Control)sender;
            if (e.Button == MouseButtons.Right && _menus.TryGetValue(control, out RadContextMenu menu)) menu.Show(control, e.Location);
        }
    }
}
