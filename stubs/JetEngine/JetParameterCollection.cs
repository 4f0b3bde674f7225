// Stand-in for the Jet OLE DB engine: the parameters of a JetCommand, in the order they were
// added.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data.Common;

namespace JetEngine
{
    public sealed class JetParameterCollection : DbParameterCollection
    {
        private readonly List<JetParameter> _items = new List<JetParameter>();

        internal IList<JetParameter> Items => _items;

        public override int Count => _items.Count;

        public override object SyncRoot => ((ICollection)_items).SyncRoot;

        public override int Add(object value)
        {
            _items.Add(Cast(value));
            return _items.Count - 1;
        }

        public override void AddRange(Array values)
        {
            foreach (object value in values) Add(value);
        }

        public override void Clear() => _items.Clear();

        public override bool Contains(object value) => value is JetParameter p && _items.Contains(p);

        public override bool Contains(string value) => IndexOf(value) >= 0;

        public override void CopyTo(Array array, int index) => ((ICollection)_items).CopyTo(array, index);

        public override IEnumerator GetEnumerator() => _items.GetEnumerator();

        public override int IndexOf(object value) => value is JetParameter p ? _items.IndexOf(p) : -1;

        /// <summary>Names compare without case and without a leading '@'.</summary>
        public override int IndexOf(string parameterName)
        {
            string wanted = Bare(parameterName);
            return _items.FindIndex(p => string.Equals(Bare(p.ParameterName), wanted, StringComparison.OrdinalIgnoreCase));
        }

        public override void Insert(int index, object value) => _items.Insert(index, Cast(value));

        public override void Remove(object value) => _items.Remove(Cast(value));

        public override void RemoveAt(int index) => _items.RemoveAt(index);

        public override void RemoveAt(string parameterName) => RemoveAt(CheckedIndexOf(parameterName));

        protected override DbParameter GetParameter(int index) => _items[index];

        protected override DbParameter GetParameter(string parameterName) => _items[CheckedIndexOf(parameterName)];

        protected override void SetParameter(int index, DbParameter value) => _items[index] = Cast(value);

        protected override void SetParameter(string parameterName, DbParameter value) => _items[CheckedIndexOf(parameterName)] = Cast(value);

        internal static string Bare(string name) => (name ?? string.Empty).TrimStart('@');

        private int CheckedIndexOf(string parameterName)
        {
            int index = IndexOf(parameterName);
            if (index < 0) throw new IndexOutOfRangeException($"A JetParameter with ParameterName '{parameterName}' is not contained by this JetParameterCollection.");
            return index;
        }

        private static JetParameter Cast(object value)
        {
            if (value is JetParameter p) return p;
            throw new InvalidCastException($"The JetParameterCollection only accepts non-null JetParameter type objects, not {value?.GetType().Name ?? "null"}.");
        }
    }
}
