// Stands in for Telerik UI for WinForms (Telerik.WinControls.Data): filter, sort and group descriptors
// that the grids and combo boxes evaluate on their rows. Own code written from the callers in this tree.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;

namespace Telerik.WinControls.Data
{
    public enum FilterOperator
    {
        None, IsLike, IsNotLike, IsLessThan, IsLessThanOrEqualTo, IsEqualTo, IsNotEqualTo,
        IsGreaterThanOrEqualTo, IsGreaterThan, StartsWith, EndsWith, Contains, NotContains,
        IsNull, IsNotNull, IsContainedIn, IsNotContainedIn
    }

    public enum FilterLogicalOperator { And, Or }

    public class FilterDescriptor : INotifyPropertyChanged
    {
        private string _propertyName;
        private FilterOperator _operator;
        private object _value;

        public FilterDescriptor() { }

        public FilterDescriptor(string propertyName, FilterOperator filterOperator, object value)
        {
            _propertyName = propertyName;
            _operator = filterOperator;
            _value = value;
        }

        public event PropertyChangedEventHandler PropertyChanged;

        public virtual string PropertyName { get { return _propertyName; } set { _propertyName = value; OnChanged("PropertyName"); } }
        public FilterOperator Operator { get { return _operator; } set { _operator = value; OnChanged("Operator"); } }
        public object Value { get { return _value; } set { _value = value; OnChanged("Value"); } }
        public bool IsFilterEditor { get; set; }

        protected void OnChanged(string name)
        {
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(name));
        }

        public virtual string Expression
        {
            get { return string.Format(CultureInfo.InvariantCulture, "[{0}] {1} {2}", PropertyName, Operator, Value); }
        }

        public override string ToString() { return Expression; }

        /// <summary>True when the row whose field values <paramref name="getValue"/> gives passes this filter.</summary>
        public virtual bool Evaluate(Func<string, object> getValue)
        {
            if (Operator == FilterOperator.None) return true;
            object rowValue = getValue(PropertyName);
            return Compare(rowValue, Operator, Value);
        }

        internal static bool Compare(object rowValue, FilterOperator op, object filterValue)
        {
            if (rowValue == DBNull.Value) rowValue = null;
            if (filterValue == DBNull.Value) filterValue = null;
            switch (op)
            {
                case FilterOperator.None: return true;
                case FilterOperator.IsNull: return rowValue == null || (rowValue is string s0 && s0.Length == 0);
                case FilterOperator.IsNotNull: return !(rowValue == null || (rowValue is string s1 && s1.Length == 0));
            }
            // An empty filter value filters nothing, as an empty filter cell does.
            if (filterValue == null && op != FilterOperator.IsEqualTo && op != FilterOperator.IsNotEqualTo) return true;
            string rowText = Convert.ToString(rowValue, CultureInfo.CurrentCulture) ?? "";
            string filterText = Convert.ToString(filterValue, CultureInfo.CurrentCulture) ?? "";
            switch (op)
            {
                case FilterOperator.StartsWith: return rowText.StartsWith(filterText, StringComparison.CurrentCultureIgnoreCase);
                case FilterOperator.EndsWith: return rowText.EndsWith(filterText, StringComparison.CurrentCultureIgnoreCase);
                case FilterOperator.Contains: return rowText.IndexOf(filterText, StringComparison.CurrentCultureIgnoreCase) >= 0;
                case FilterOperator.NotContains: return rowText.IndexOf(filterText, StringComparison.CurrentCultureIgnoreCase) < 0;
                case FilterOperator.IsLike: return Like(rowText, filterText);
                case FilterOperator.IsNotLike: return !Like(rowText, filterText);
                case FilterOperator.IsContainedIn: return ContainedIn(rowValue, filterValue);
                case FilterOperator.IsNotContainedIn: return !ContainedIn(rowValue, filterValue);
            }
            int? c = CompareValues(rowValue, filterValue);
            switch (op)
            {
                case FilterOperator.IsEqualTo: return c == 0;
                case FilterOperator.IsNotEqualTo: return c != 0;
                case FilterOperator.IsLessThan: return c.HasValue && c < 0;
                case FilterOperator.IsLessThanOrEqualTo: return c.HasValue && c <= 0;
                case FilterOperator.IsGreaterThan: return c.HasValue && c > 0;
                case FilterOperator.IsGreaterThanOrEqualTo: return c.HasValue && c >= 0;
            }
            return true;
        }

        private static bool Like(string text, string pattern)
        {
            string rx = "^" + Regex.Escape(pattern).Replace("%", ".*").Replace("\\*", ".*").Replace("_", ".").Replace("\\?", ".") + "$";
            return Regex.IsMatch(text, rx, RegexOptions.IgnoreCase | RegexOptions.Singleline);
        }

        private static bool ContainedIn(object rowValue, object filterValue)
        {
            if (filterValue is string list)
                return list.IndexOf(Convert.ToString(rowValue, CultureInfo.CurrentCulture) ?? "", StringComparison.CurrentCultureIgnoreCase) >= 0;
            if (filterValue is IEnumerable items)
                foreach (object item in items)
                    if (CompareValues(rowValue, item) == 0) return true;
            return false;
        }

        /// <summary>Compares numbers as numbers, dates as dates and everything else as text (ignoring case).</summary>
        internal static int? CompareValues(object a, object b)
        {
            if (a == DBNull.Value) a = null;
            if (b == DBNull.Value) b = null;
            if (a == null && b == null) return 0;
            if (a == null) return -1;
            if (b == null) return 1;
            if (IsNumber(a) || IsNumber(b))
            {
                if (TryDouble(a, out double da) && TryDouble(b, out double db)) return da.CompareTo(db);
                if (!IsNumber(a) || !IsNumber(b)) return null;
            }
            if (a is DateTime ta)
            {
                if (b is DateTime tb) return ta.CompareTo(tb);
                if (DateTime.TryParse(Convert.ToString(b, CultureInfo.CurrentCulture), out DateTime pb)) return ta.CompareTo(pb);
            }
            if (a is bool ba && (b is bool || b is string))
            {
                if (b is bool bb || bool.TryParse((string)b, out bb)) return ba.CompareTo(bb);
            }
            if (a.GetType().IsEnum && b.GetType() == a.GetType()) return ((IComparable)a).CompareTo(b);
            if (a.GetType() == b.GetType() && a is IComparable ca && !(a is string)) return ca.CompareTo(b);
            return string.Compare(Convert.ToString(a, CultureInfo.CurrentCulture), Convert.ToString(b, CultureInfo.CurrentCulture), StringComparison.CurrentCultureIgnoreCase);
        }

        private static bool IsNumber(object o)
        {
            return o is double || o is float || o is decimal || o is int || o is long || o is short || o is byte
                || o is uint || o is ulong || o is ushort || o is sbyte;
        }

        private static bool TryDouble(object o, out double d)
        {
            if (IsNumber(o)) { d = Convert.ToDouble(o, CultureInfo.InvariantCulture); return true; }
            string s = Convert.ToString(o, CultureInfo.CurrentCulture);
            return double.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, out d)
                || double.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, out d);
        }
    }

    public class CompositeFilterDescriptor : FilterDescriptor
    {
        public enum DescriptorType { Unknown, Between, NotBetween }

        private readonly FilterDescriptorCollection _filterDescriptors = new FilterDescriptorCollection();

        public CompositeFilterDescriptor() { }

        public FilterDescriptorCollection FilterDescriptors { get { return _filterDescriptors; } }
        public FilterLogicalOperator LogicalOperator { get; set; }
        public bool NotOperator { get; set; }

        public override string PropertyName
        {
            get
            {
                string own = base.PropertyName;
                if (!string.IsNullOrEmpty(own)) return own;
                return _filterDescriptors.Select(f => f.PropertyName).FirstOrDefault(n => !string.IsNullOrEmpty(n));
            }
            set { base.PropertyName = value; }
        }

        /// <summary>
        /// Builds a composite on one field with one child per value: Between gives
        /// field &gt;= first AND field &lt;= second; NotBetween gives field &lt; first OR field &gt; second.
        /// </summary>
        public static CompositeFilterDescriptor CreateDescriptor(DescriptorType type, string propertyName, params object[] values)
        {
            var composite = new CompositeFilterDescriptor();
            composite.PropertyName = propertyName;
            values = values ?? new object[0];
            bool not = type == DescriptorType.NotBetween;
            composite.LogicalOperator = not ? FilterLogicalOperator.Or : FilterLogicalOperator.And;
            for (int i = 0; i < values.Length; i++)
            {
                FilterOperator op;
                if (type == DescriptorType.Unknown) op = FilterOperator.IsEqualTo;
                else if (i == 0) op = not ? FilterOperator.IsLessThan : FilterOperator.IsGreaterThanOrEqualTo;
                else op = not ? FilterOperator.IsGreaterThan : FilterOperator.IsLessThanOrEqualTo;
                composite.FilterDescriptors.Add(new FilterDescriptor(propertyName, op, values[i]));
            }
            return composite;
        }

        public override bool Evaluate(Func<string, object> getValue)
        {
            bool result;
            if (_filterDescriptors.Count == 0) result = true;
            else if (LogicalOperator == FilterLogicalOperator.And) result = _filterDescriptors.All(f => f.Evaluate(getValue));
            else result = _filterDescriptors.Any(f => f.Evaluate(getValue));
            return NotOperator ? !result : result;
        }

        public override string Expression
        {
            get
            {
                string inner = string.Join(" " + LogicalOperator.ToString().ToUpperInvariant() + " ", _filterDescriptors.Select(f => "(" + f.Expression + ")"));
                return NotOperator ? "NOT (" + inner + ")" : inner;
            }
        }
    }

    /// <summary>A list of descriptors that tells its owner when it changes.</summary>
    public class NotifyingCollection<T> : Collection<T>
    {
        private int _suspend;
        public event EventHandler CollectionChanged;

        protected void Raise()
        {
            if (_suspend == 0) CollectionChanged?.Invoke(this, EventArgs.Empty);
        }

        public void AddRange(IEnumerable<T> items)
        {
            _suspend++;
            try { foreach (T item in items.ToList()) Add(item); }
            finally { _suspend--; }
            Raise();
        }

        public void AddRange(params T[] items) { AddRange((IEnumerable<T>)items); }

        public void BeginUpdate() { _suspend++; }
        public void EndUpdate() { _suspend--; Raise(); }

        protected override void InsertItem(int index, T item) { base.InsertItem(index, item); Raise(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Raise(); }
        protected override void SetItem(int index, T item) { base.SetItem(index, item); Raise(); }
        protected override void ClearItems() { bool had = Count > 0; base.ClearItems(); if (had) Raise(); }
    }

    public class FilterDescriptorCollection : NotifyingCollection<FilterDescriptor>
    {
        public FilterLogicalOperator LogicalOperator { get; set; }

        public void Add(string propertyName, FilterOperator filterOperator, object value)
        {
            Add(new FilterDescriptor(propertyName, filterOperator, value));
        }

        public bool Contains(string propertyName) { return this.Any(f => f.PropertyName == propertyName); }

        public void Remove(string propertyName)
        {
            foreach (var f in this.Where(f => f.PropertyName == propertyName).ToList()) Remove(f);
        }

        public string Expression
        {
            get { return string.Join(" " + LogicalOperator.ToString().ToUpperInvariant() + " ", this.Select(f => "(" + f.Expression + ")")); }
        }

        /// <summary>True when the row passes all (or, with Or, any) of the descriptors.</summary>
        public bool Evaluate(Func<string, object> getValue)
        {
            if (Count == 0) return true;
            return LogicalOperator == FilterLogicalOperator.And ? this.All(f => f.Evaluate(getValue)) : this.Any(f => f.Evaluate(getValue));
        }
    }

    public class SortDescriptor
    {
        public SortDescriptor() { }
        public SortDescriptor(string propertyName, ListSortDirection direction)
        {
            PropertyName = propertyName;
            Direction = direction;
        }
        public string PropertyName { get; set; }
        public ListSortDirection Direction { get; set; }
    }

    public class SortDescriptorCollection : NotifyingCollection<SortDescriptor>
    {
        public void Add(string propertyName, ListSortDirection direction) { Add(new SortDescriptor(propertyName, direction)); }
        public bool Contains(string propertyName) { return this.Any(s => s.PropertyName == propertyName); }
        public int IndexOf(string propertyName)
        {
            for (int i = 0; i < Count; i++) if (this[i].PropertyName == propertyName) return i;
            return -1;
        }
        public void Remove(string propertyName)
        {
            foreach (var s in this.Where(s => s.PropertyName == propertyName).ToList()) Remove(s);
        }

        /// <summary>Compares two rows by the descriptors in order.</summary>
        public int CompareRows(Func<string, object> a, Func<string, object> b)
        {
            foreach (SortDescriptor s in this)
            {
                int c = FilterDescriptor.CompareValues(a(s.PropertyName), b(s.PropertyName)) ?? 0;
                if (c != 0) return s.Direction == ListSortDirection.Ascending ? c : -c;
            }
            return 0;
        }
    }

    public class GroupDescriptor
    {
        private readonly SortDescriptorCollection _groupNames = new SortDescriptorCollection();
        public GroupDescriptor() { }
        public GroupDescriptor(string propertyName) { _groupNames.Add(propertyName, ListSortDirection.Ascending); }
        public GroupDescriptor(params SortDescriptor[] descriptors) { _groupNames.AddRange(descriptors); }
        public SortDescriptorCollection GroupNames { get { return _groupNames; } }
        /// <summary>Aggregate expressions whose values the group header shows through Format.</summary>
        public System.Collections.ObjectModel.Collection<string> Aggregates { get; } = new System.Collections.ObjectModel.Collection<string>();
        public string Format { get; set; }
    }

    public class GroupDescriptorCollection : NotifyingCollection<GroupDescriptor>
    {
        public void Add(string propertyName, ListSortDirection direction)
        {
            Add(new GroupDescriptor(new SortDescriptor(propertyName, direction)));
        }
    }
}
