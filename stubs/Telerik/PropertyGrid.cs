// Stands in for Telerik UI for WinForms (RadPropertyGrid with RadPropertyStore/PropertyStoreItem, its editor
// types and events; RadLayoutControl with LayoutControlItem; StackLayoutElement and the dock layout panel).
// Own code written from the callers in this tree: the property grid shows the store's items in a Windows Forms
// PropertyGrid and raises PropertyValueChanged; layout items place their controls at their bounds.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Telerik.WinControls.Layouts
{
    public enum Dock { Left, Top, Right, Bottom, Fill }

    public partial class DockLayoutPanel
    {
        private static readonly Dictionary<RadElement, Dock> _docks = new Dictionary<RadElement, Dock>();
        public static void SetDock(RadElement element, Dock dock) { _docks[element] = dock; }
        public static Dock GetDock(RadElement element) { Dock d; return _docks.TryGetValue(element, out d) ? d : Dock.Left; }
        public bool LastChildFill { get; set; } = true;
    }
}

namespace Telerik.WinControls.UI
{
    public class StackLayoutElement : LightVisualElement
    {
        public Orientation Orientation { get; set; }
        public int ElementSpacing { get; set; }
        public bool FitInAvailableSize { get; set; }
    }

    public class StackLayoutElementLite : StackLayoutElement { }

    /// <summary>One editable entry of a property store.</summary>
    public class PropertyStoreItem : INotifyPropertyChanged
    {
        private object _value;

        public PropertyStoreItem(Type propertyType, string propertyName, object value)
        {
            PropertyType = propertyType;
            PropertyName = propertyName;
            _value = value == DBNull.Value ? null : value;
        }

        public PropertyStoreItem(Type propertyType, string propertyName, object value, string description) : this(propertyType, propertyName, value) { Description = description; }
        public PropertyStoreItem(Type propertyType, string propertyName, object value, string description, string category) : this(propertyType, propertyName, value, description) { Category = category; }
        public PropertyStoreItem(Type propertyType, string propertyName, object value, string description, string category, bool readOnly) : this(propertyType, propertyName, value, description, category) { ReadOnly = readOnly; }

        public event PropertyChangedEventHandler PropertyChanged;

        public Type PropertyType { get; set; }
        public string PropertyName { get; set; }
        public string Label { get; set; }
        public string Description { get; set; }
        public string Category { get; set; }
        public bool ReadOnly { get; set; }
        public bool Visible { get; set; } = true;
        public AttributeCollection Attributes { get; set; } = new AttributeCollection();
        public object Value
        {
            get { return _value; }
            set { _value = value; PropertyChanged?.Invoke(this, new PropertyChangedEventArgs("Value")); }
        }
    }

    /// <summary>A list of property items that describes itself to a property grid as one object.</summary>
    public class RadPropertyStore : Collection<PropertyStoreItem>, ICustomTypeDescriptor
    {
        public PropertyStoreItem this[string propertyName] { get { return this.FirstOrDefault(i => i.PropertyName == propertyName); } }

        public AttributeCollection GetAttributes() { return AttributeCollection.Empty; }
        public string GetClassName() { return GetType().Name; }
        public string GetComponentName() { return null; }
        public TypeConverter GetConverter() { return new TypeConverter(); }
        public EventDescriptor GetDefaultEvent() { return null; }
        public PropertyDescriptor GetDefaultProperty() { return null; }
        public object GetEditor(Type editorBaseType) { return null; }
        public EventDescriptorCollection GetEvents() { return EventDescriptorCollection.Empty; }
        public EventDescriptorCollection GetEvents(Attribute[] attributes) { return EventDescriptorCollection.Empty; }
        public PropertyDescriptorCollection GetProperties() { return GetProperties(null); }
        public PropertyDescriptorCollection GetProperties(Attribute[] attributes)
        {
            return new PropertyDescriptorCollection(this.Where(i => i.Visible).Select(i => (PropertyDescriptor)new ItemDescriptor(i)).ToArray());
        }
        public object GetPropertyOwner(PropertyDescriptor pd) { return this; }

        internal sealed class ItemDescriptor : PropertyDescriptor
        {
            public ItemDescriptor(PropertyStoreItem item) : base(item.PropertyName, null) { Item = item; }
            public PropertyStoreItem Item { get; private set; }
            public override Type ComponentType { get { return typeof(RadPropertyStore); } }
            public override bool IsReadOnly { get { return Item.ReadOnly; } }
            public override Type PropertyType { get { return Nullable.GetUnderlyingType(Item.PropertyType) ?? Item.PropertyType ?? typeof(object); } }
            public override string DisplayName { get { return Item.Label ?? Item.PropertyName; } }
            public override string Description { get { return Item.Description; } }
            public override string Category { get { return Item.Category ?? base.Category; } }
            public override bool CanResetValue(object component) { return false; }
            public override object GetValue(object component) { return Item.Value; }
            public override void ResetValue(object component) { }
            public override void SetValue(object component, object value) { Item.Value = value; }
            public override bool ShouldSerializeValue(object component) { return false; }
        }
    }

    public class PropertyGridItem
    {
        internal PropertyGridItem(PropertyStoreItem item) { StoreItem = item; }
        internal PropertyStoreItem StoreItem { get; private set; }
        public string Name { get { return StoreItem.PropertyName; } }
        public string Label { get { return StoreItem.Label ?? StoreItem.PropertyName; } }
        public object Value { get { return StoreItem.Value; } set { StoreItem.Value = value; } }
        public Type PropertyType { get { return StoreItem.PropertyType; } }
        public bool ReadOnly { get { return StoreItem.ReadOnly; } }
    }

    public class PropertyGridItemValueChangedEventArgs : EventArgs
    {
        public PropertyGridItemValueChangedEventArgs(PropertyGridItem item) { Item = item; }
        public PropertyGridItem Item { get; private set; }
    }

    public delegate void PropertyGridItemValueChangedEventHandler(object sender, PropertyGridItemValueChangedEventArgs e);

    public class PropertyGridEditorRequiredEventArgs : EventArgs
    {
        public PropertyGridEditorRequiredEventArgs(PropertyGridItem item, Type editorType) { Item = item; EditorType = editorType; }
        public PropertyGridItem Item { get; private set; }
        public Type EditorType { get; set; }
        public BaseInputEditor Editor { get; set; }
    }

    public delegate void PropertyGridEditorRequiredEventHandler(object sender, PropertyGridEditorRequiredEventArgs e);

    public class PropertyGridItemEditorInitializedEventArgs : EventArgs
    {
        public PropertyGridItemEditorInitializedEventArgs(PropertyGridItem item, BaseInputEditor editor) { Item = item; Editor = editor; }
        public PropertyGridItem Item { get; private set; }
        public BaseInputEditor Editor { get; private set; }
    }

    public delegate void PropertyGridItemEditorInitializedEventHandler(object sender, PropertyGridItemEditorInitializedEventArgs e);

    public class BaseInputEditor : IInputEditor
    {
        public virtual object Value { get; set; }
        public RadElement EditorElement { get; protected set; }
    }

    public class PropertyGridTextBoxEditor : BaseInputEditor
    {
        public PropertyGridTextBoxEditor() { EditorElement = new RadTextBoxElement(); }
        public int MaxLength { get { return ((RadTextBoxElement)EditorElement).MaxLength; } set { ((RadTextBoxElement)EditorElement).MaxLength = value; } }
        public override object Value { get { return ((RadTextBoxElement)EditorElement).Text; } set { ((RadTextBoxElement)EditorElement).Text = Convert.ToString(value); } }
    }

    public class PropertyGridTableElement : LightVisualElement
    {
        internal Func<int> GetWidth;
        internal Action<int> SetWidth;
        public int ValueColumnWidth { get { return GetWidth(); } set { SetWidth(value); } }
    }

    public class PropertyGridElement : LightVisualElement
    {
        internal PropertyGridElement(PropertyGridTableElement table) { PropertyTableElement = table; Children.Add(table); }
        public PropertyGridTableElement PropertyTableElement { get; private set; }
    }

    public class RadPropertyGrid : RadControl
    {
        private readonly PropertyGrid _grid = new PropertyGrid { Dock = DockStyle.Fill, HelpVisible = false, PropertySort = PropertySort.NoSort };
        private readonly PropertyGridElement _element;
        private int _valueColumnWidth;
        private bool _readOnly;

        public RadPropertyGrid()
        {
            var table = new PropertyGridTableElement { GetWidth = () => _valueColumnWidth, SetWidth = w => _valueColumnWidth = w };
            _element = new PropertyGridElement(table);
            RootElement.Children.Add(_element);
            Controls.Add(_grid);
            _grid.PropertyValueChanged += (s, e) =>
            {
                var d = e.ChangedItem?.PropertyDescriptor as RadPropertyStore.ItemDescriptor;
                PropertyStoreItem item = d?.Item ?? (SelectedObject as RadPropertyStore)?[e.ChangedItem?.Label];
                if (item != null) PropertyValueChanged?.Invoke(this, new PropertyGridItemValueChangedEventArgs(new PropertyGridItem(item)));
            };
        }

        public event PropertyGridItemValueChangedEventHandler PropertyValueChanged;
        public event PropertyGridEditorRequiredEventHandler EditorRequired;
        public event PropertyGridItemEditorInitializedEventHandler EditorInitialized;

        public PropertyGridElement PropertyGridElement { get { return _element; } }
        public object SelectedObject { get { return _grid.SelectedObject; } set { _grid.SelectedObject = value; } }
        public bool ToolbarVisible { get { return _grid.ToolbarVisible; } set { _grid.ToolbarVisible = value; } }
        public bool HelpVisible { get { return _grid.HelpVisible; } set { _grid.HelpVisible = value; } }

        /// <summary>A read-only grid shows the values but does not take edits.</summary>
        public bool ReadOnly
        {
            get { return _readOnly; }
            set { _readOnly = value; _grid.Enabled = !value; }
        }

        public PropertySort PropertySort { get { return _grid.PropertySort; } set { _grid.PropertySort = value; } }
        public void Refresh2() { _grid.Refresh(); }
    }

    public class LayoutControlItemBase : LightVisualElement
    {
        public new Rectangle Bounds
        {
            get { return base.Bounds; }
            set { base.Bounds = value; Owner?.PerformItemLayout(); }
        }
        internal RadLayoutControl Owner { get; set; }
    }

    /// <summary>Places its associated control within its bounds.</summary>
    public class LayoutControlItem : LayoutControlItemBase
    {
        private Control _control;
        public Control AssociatedControl { get { return _control; } set { _control = value; Owner?.PerformItemLayout(); } }
        public RadVerticalAlignment ControlVerticalAlignment { get; set; } = RadVerticalAlignment.Stretch;
        public bool DrawText { get; set; }
        public LayoutItemTextPosition TextPosition { get; set; }
        public int TextSizeMode { get; set; }
    }

    public enum LayoutItemTextPosition { Left, Top, Right, Bottom }

    public class LayoutControlGroupItem : LayoutControlItemBase
    {
        public RadItemOwnerCollection Items { get; } = new RadItemOwnerCollection();
    }

    public class LayoutControlSplitterItem : LayoutControlItemBase { }
    public class LayoutControlSeparatorItem : LayoutControlItemBase { }
    public class LayoutControlLabelItem : LayoutControlItemBase { }

    public class RadLayoutControl : RadControl
    {
        private readonly RadItemOwnerCollection _items;

        public RadLayoutControl()
        {
            var container = new LightVisualElement();
            RootElement.Children.Add(container);
            _items = new RadItemOwnerCollection(container);
            SetStyle(ControlStyles.ContainerControl, true);
        }

        public RadItemOwnerCollection Items { get { return _items; } }
        public bool DrawBorder { get; set; } = true;
        public bool AllowCustomize { get; set; } = true;

        internal override void OnElementTreeChanged(RadElement element)
        {
            if (_items == null) return;
            foreach (var i in _items.OfType<LayoutControlItemBase>()) i.Owner = this;
            PerformItemLayout();
        }

        public override void EndInit()
        {
            base.EndInit();
            PerformItemLayout();
        }

        internal void PerformItemLayout()
        {
            if (IsInitializing) return;
            foreach (var item in _items.OfType<LayoutControlItem>())
            {
                item.Owner = this;
                if (item.AssociatedControl == null || item.Bounds.IsEmpty) continue;
                Rectangle b = item.Bounds;
                Control c = item.AssociatedControl;
                if (item.ControlVerticalAlignment == RadVerticalAlignment.Stretch || !c.AutoSize) c.Bounds = new Rectangle(b.X + 2, b.Y + 2, b.Width - 4, b.Height - 4);
                else c.Bounds = new Rectangle(b.X + 2, b.Y + 2, b.Width - 4, c.Height);
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (DrawBorder) using (var p = new Pen(Color.FromArgb(210, 210, 210))) e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1);
        }
    }
}
