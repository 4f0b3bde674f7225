/*
 * Wraps an ObservableCollection and keeps a log of items added, removed or replaced, fed by the
 * collection's own CollectionChanged events. OnCollectionChanged turns each event into Change
 * entries and then forwards it to this class's subscribers. BeginInit and EndInit switch that
 * logging and forwarding off and back on. Clone relies on them to rebuild a copy whose log holds
 * clones of the logged items. Callers read the log through Changes or HasChanges and empty it with
 * ClearChanges.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Collections.Specialized;
using System.Linq;

namespace PELNOVAN.Tools.Collections.ChangeTrackingList
{
	public class ChangeTrackingList<T> : IChangeTrackingList<T>,
		IReadOnlyList<T>,
		ICloneable
	{
		private readonly ObservableCollection<T> _list;
		private readonly List<Change<T>> _changes;

		private bool _init;

		public ChangeTrackingList()
		{
			this._list = new ObservableCollection<T>();
			this._list.CollectionChanged += List_CollectionChanged;
			this._changes = new List<Change<T>>();
		}

		/// <summary>
		/// The items passed here are copied in before the handler is attached, so they are not
		/// logged as Added.
		/// </summary>
		public ChangeTrackingList(IEnumerable<T> collection)
		{
			this._list = new ObservableCollection<T>(collection);
			this._list.CollectionChanged += List_CollectionChanged;
			this._changes = new List<Change<T>>();
		}

		public IEnumerator<T> GetEnumerator()
		{
			return this._list.GetEnumerator();
		}

		IEnumerator IEnumerable.GetEnumerator()
		{
			return GetEnumerator();
		}

		public void Add(T item)
		{
			this._list.Add(item);
		}

		public void Clear()
		{
			// ObservableCollection.Clear raises a Reset event, which OnCollectionChanged ignores,
			// so each current item is logged as Removed here before the list empties.
			this._changes.AddRange(_list.Select(item => new Change<T>(item, ChangeAction.Removed)));
			this._list.Clear();
		}

		public bool Contains(T item)
		{
			return this._list.Contains(item);
		}

		public void CopyTo(T[] array, int arrayIndex)
		{
			this._list.CopyTo(array, arrayIndex);
		}

		public bool Remove(T item)
		{
			return this._list.Remove(item);
		}

		public int Count
		{
			get { return this._list.Count; }
		}

		public bool IsReadOnly
		{
			get { return ((ICollection<T>)this._list).IsReadOnly; }
		}

		public int IndexOf(T item)
		{
			return this._list.IndexOf(item);
		}

		public void Insert(int index, T item)
		{
			this._list.Insert(index, item);
		}

		public void RemoveAt(int index)
		{
			this._list.RemoveAt(index);
		}

		public T this[int index]
		{
			get { return this._list[index]; }
			set { this._list[index] = value; }
		}

		public event NotifyCollectionChangedEventHandler? CollectionChanged;

		public bool HasChanges
		{
			get { return this._changes.Count > 0; }
		}

		/// <summary>
		/// Returns the live log, so it keeps growing with later edits until ClearChanges is called.
		/// </summary>
		public IReadOnlyList<Change<T>> Changes
		{
			get
			{
				return this._changes;
			}
		}

		public void ClearChanges()
		{
			this._changes.Clear();
		}

		public void BeginInit()
		{
			this._init = true;
		}

		public void EndInit()
		{
			this._init = false;
		}

		/// <summary>
		/// Matches items by reference, so Clone gives each distinct instance its own clone even
		/// when two instances are equal by value.
		/// </summary>
		private class ItemReferenceEqualsComparer : IEqualityComparer<T>
		{
			public bool Equals(T x, T y)
			{
				return ReferenceEquals(x, y);
			}

			public int GetHashCode(T obj)
			{
				return obj.GetHashCode();
			}
		}

		public ChangeTrackingList<T> Clone()
		{
			return Clone(getClone: null);
		}

		public ChangeTrackingList<T> Clone(Func<T, T>? getClone)
		{
			var clone = GetCloneInstance();
			// Keys are the original instances, so a shared instance gets one clone. An item listed
			// twice, or present both in the list and in the log, becomes the same clone in both
			// places.
			var referenceMap = new Dictionary<T, T>(new ItemReferenceEqualsComparer());

			// Suppresses logging in the clone so the Adds below don't turn into Added entries; the
			// log is copied over directly afterwards.
			clone.BeginInit();

			foreach (var item in _list)
			{
				if (referenceMap.TryGetValue(item, out var cloneItem))
				{
					clone.Add(cloneItem);
				}
				else
				{
					cloneItem = GetClone(item, getClone);
					referenceMap.Add(item, cloneItem);
					clone.Add(cloneItem);
				}
			}

			foreach (var change in _changes)
			{
				// Logged items that are no longer in the list, such as removed ones, get their
				// clone here.
				if (!referenceMap.TryGetValue(change.Item, out var cloneItem))
				{
					cloneItem = GetClone(change.Item, getClone);
					referenceMap.Add(change.Item, cloneItem);
				}

				clone._changes.Add(new Change<T>(cloneItem, change.Action));
			}

			clone.EndInit();

			return clone;
		}

		object ICloneable.Clone()
		{
			return Clone(getClone: null);
		}

		protected virtual ChangeTrackingList<T> GetCloneInstance()
		{
			return new ChangeTrackingList<T>();
		}

		protected virtual void OnCollectionChanged(NotifyCollectionChangedEventArgs e)
		{
			// While initializing, nothing is logged and subscribers are not notified.
			if (this._init)
				return;

			switch (e.Action)
			{
				case NotifyCollectionChangedAction.Add:
					foreach (T item in e.NewItems!)
						this._changes.Add(new Change<T>(item, ChangeAction.Added));

					if (e.OldItems != null)
						throw new InvalidOperationException("Unexpected CollectionChanged State. NotifyCollectionChangedAction.Add with OldItems.");

					break;
				case NotifyCollectionChangedAction.Remove:
					foreach (T item in e.OldItems!)
						this._changes.Add(new Change<T>(item, ChangeAction.Removed));

					if (e.NewItems != null)
						throw new InvalidOperationException("Unexpected CollectionChanged State. NotifyCollectionChangedAction.Remove with NewItems.");

					break;
				// Indexer assignment arrives here. Setting index 0 from a to b logs Removed a,
				// then Added b.
				case NotifyCollectionChangedAction.Replace:
					foreach (T item in e.OldItems!)
						this._changes.Add(new Change<T>(item, ChangeAction.Removed));

					foreach (T item in e.NewItems!)
						this._changes.Add(new Change<T>(item, ChangeAction.Added));

					break;

				// Reset and Move log nothing; Clear records its own removals before it runs.
				case NotifyCollectionChangedAction.Reset:
				case NotifyCollectionChangedAction.Move:
				default:
					break;
			}

			CollectionChanged?.Invoke(this, e);
		}

		/// <summary>
		/// A supplied delegate takes precedence. Otherwise the item must implement ICloneable, or
		/// an InvalidOperationException is thrown.
		/// </summary>
		private T GetClone(T item, Func<T, T>? getClone)
		{
			if (getClone != null)
				return getClone.Invoke(item);

			if (item is not ICloneable cloneable)
				throw new InvalidOperationException($"{typeof(T).FullName} doesn't implement System.ICloneable.");

			return (T)cloneable.Clone();
		}

		private void List_CollectionChanged(object? sender, NotifyCollectionChangedEventArgs e)
		{
			OnCollectionChanged(e);
		}
	}
}
