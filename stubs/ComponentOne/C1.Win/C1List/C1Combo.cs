// Stands in for ComponentOne C1.Win.C1List (not served): the combo box's columns and value items that
// Nova.UI's GridHelper (001) reads and fills. Own code written from the callers.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;

namespace C1.Win.C1List
{
    public class ValueItem
    {
        public ValueItem() { }
        public ValueItem(string value, object displayValue)
        {
            Value = value;
            DisplayValue = displayValue;
        }

        public object Value { get; set; }
        public object DisplayValue { get; set; }
    }

    public class ValueItemCollection : IEnumerable<ValueItem>
    {
        private readonly List<ValueItem> _items = new List<ValueItem>();

        public bool Translate { get; set; }
        public int Count => _items.Count;
        public ValueItem this[int index] => _items[index];

        public int Add(ValueItem item)
        {
            _items.Add(item);
            return _items.Count - 1;
        }

        public void Clear() => _items.Clear();

        public IEnumerator<ValueItem> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    public class C1DataColumn
    {
        public C1DataColumn() { }
        public C1DataColumn(string caption, string dataField)
        {
            Caption = caption;
            DataField = dataField;
        }

        public string Caption { get; set; } = "";
        public string DataField { get; set; } = "";
        public ValueItemCollection ValueItems { get; } = new ValueItemCollection();
    }

    public class C1DataColumnCollection : List<C1DataColumn>
    {
        public C1DataColumn this[string dataField] => Find(c => string.Equals(c.DataField, dataField, StringComparison.OrdinalIgnoreCase));
    }

    /// <summary>A combo box on a Windows Forms ComboBox; binding fills its columns from the data.</summary>
    public class C1Combo : ComboBox
    {
        public C1DataColumnCollection Columns { get; } = new C1DataColumnCollection();

        protected override void OnDataSourceChanged(EventArgs e)
        {
            base.OnDataSourceChanged(e);
            DataTable table = DataSource as DataTable ?? (DataSource as DataView)?.Table;
            if (table == null) return;
            Columns.Clear();
            foreach (DataColumn col in table.Columns) Columns.Add(new C1DataColumn(col.ColumnName, col.ColumnName));
        }
    }
}
