/*
 * Keeps two lists of POCOs. The source list (_itemsSource) is set through DataSource and is also
 * changed by Add, Insert, Remove and Clear. The visible ObservableCollection (_items) is what the
 * indexers, Count, IndexOf, Contains and enumeration read, and it is rebuilt whenever Sort or
 * Filter is set. POCOs and database objects are mapped in both directions by replaceable
 * delegates; the defaults copy same-named properties found by reflection and cached per generic
 * pair. The POCO's int ID property marks a row as new when it equals NewPocoObjectId. While
 * _changeIntern is set, list, position, current and collection events are held back.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Nova.DBObject;
using Nova.DBObject.Context;
using Nova.Utility;
using Nova.WinForms.DataSet;
using PELNOVAN.Tools;
using PELNOVAN.Tools.Extensions;
using NotifyCollectionChangedEventArgs = System.Collections.Specialized.NotifyCollectionChangedEventArgs;
using NotifyCollectionChangedAction = System.Collections.Specialized.NotifyCollectionChangedAction;
using NotifyCollectionChangedEventHandler = System.Collections.Specialized.NotifyCollectionChangedEventHandler;
using INotifyCollectionChanged = System.Collections.Specialized.INotifyCollectionChanged;

namespace Nova.WinForms.BindingSource
{
    /// <summary>
    /// Java-Style binding source: Carrier of data around a View and its transformation layer (for example ViewModel)
    /// but can also be used as BindingSource for more "pure" winforms-data-bindings.
    ///
    /// Can remove itself from its DataFactory.
    ///
    /// Supports automatic mapping of DBO-properties to PocoObject (all properties from PocoObject with the same name as from the DBO are automatically mapped).
    /// (PocoObject properties not contained in the DBO are not mapped, but can contain us mapped/computed data.)
    /// </summary>
    public class PocoDbObjectBindingSource<TPocoObject, TDbObject> : System.Windows.Forms.BindingSource, IList<TPocoObject>, INotifyCollectionChanged
        where TPocoObject : class
        where TDbObject : DBObject.DBObject
    {
        /// <summary>
        /// Raised from the visible list's own CollectionChanged and from the explicit Reset
        /// notifications, except while _changeIntern is true.
        /// </summary>
        public event NotifyCollectionChangedEventHandler CollectionChanged;
        
        /// <summary>
        /// Static, so one cache of (DBO property, POCO property) pairs exists for each closed
        /// generic pair and is shared by all its instances. It is filled on first access to Value.
        /// </summary>
        private static readonly ResettableLazy<(PropertyInfo, PropertyInfo)[]> IntersectedProperties;

        private static readonly Type PocoObjectType;
        private static readonly Type DbObjectType;

        /// <summary>
        /// Default ID given to POCOs that have no database row yet. Comparing an ID against
        /// NewPocoObjectId is how new rows are recognised.
        /// </summary>
        public const int DefaultNewPocoObjectId = -1;

        static PocoDbObjectBindingSource()
        {
            PocoObjectType = typeof(TPocoObject);
            DbObjectType = typeof(TDbObject);

            IntersectedProperties = new ResettableLazy<(PropertyInfo, PropertyInfo)[]>(() => GetIntersectedProperties().ToArray());
        }

        private static void ResetIntersectedProperties()
        {
            IntersectedProperties.Reset();
        }

        /// <summary>
        /// The visible list after filtering and sorting. It is a copy, so adding or removing must
        /// touch both this and _itemsSource.
        /// </summary>
        private ObservableCollection<TPocoObject> _items;
        /// <summary>
        /// The unfiltered source list. Filtering always starts again from this list, not from
        /// _items.
        /// </summary>
        private IList<TPocoObject> _itemsSource;

        private INewRowContext _newRowContext;
        private IDeleteContext _deleteContext;

        private Func<TPocoObject> _pocoObjectFactory;
        private Action<TDbObject, TPocoObject> _setPocoObjectFromDbObject;
        private Action<TPocoObject, TDbObject> _setDbObjectFromPocoObject;

        private string _pocoObjectIdPropertyName;
        
        /// <summary>
        /// SetItemsSource runs first so that _items exists before anything asks for Count, Current
        /// or an index. The delegate and ID defaults are only used later, so their order here does
        /// not matter.
        /// </summary>
        public PocoDbObjectBindingSource()
        {
            SetItemsSource(new List<TPocoObject>());
            FilterEvaluator = new CollectionFilterEvaluator<TPocoObject>();
            SortEvaluator = new CollectionSortEvaluator<TPocoObject>();
            // Clears the shared property-pair cache, so the next mapping call reflects the types
            // again.
            ResetIntersectedProperties();
            ResetAllowNew();

            NewRowContext = new NewRowContext();
            DeleteContext = new DeleteContext();
            PocoObjectFactory = DefaultGetNewPocoObject;
            SetPocoObjectFromDbObject = DefaultSetPocoObjectFromDbObject;
            SetDbObjectFromPocoObject = DefaultSetDbObjectFromPocoObject;
            PocoObjectIdPropertyName = GetDefaultPocoObjectIdPropertyName();
            NewPocoObjectId = DefaultNewPocoObjectId;
            PreserveCurrentOnFilter = true;
            PreserveCurrentOnSort = true;
        }

        #region Overriden-Members

        public override object this[int index]
        {
            get
            {
                // Indexes the visible list, so index 0 is the first row after filtering and
                // sorting, not the first row of the source.
                return _items[index];
            }
            set
            {
                // Rejects values that are not TPocoObject with ArgumentException before they reach
                // the list.
                _items[index] = GetPocoOrException(value);
            }
        }

        #region IList-Impl

        TPocoObject IList<TPocoObject>.this[int index]
        {
            get
            {
                return _items[index];
            }
            set
            {
                // Writes only into the visible list; the source list is not changed and no
                // ListChanged is raised here.
                _items[index] = value;
            }
        }
        
        #endregion

        public override int Count
        {
            get
            {
                // Returns 0 while _items has not been assigned.
                return _items?.Count ?? 0;
            }
        }

        public override bool IsSynchronized
        {
            get
            {
                return false;
            }
        }

        public override bool IsFixedSize
        {
            get
            {
                return false;
            }
        }

        public override bool IsReadOnly
        {
            get
            {
                return false;
            }
        }

        public override bool AllowEdit
        {
            get
            {
                // Reported as false even though the POCOs themselves can be changed through the
                // mapping delegates.
                return false;
            }
        }

        public override bool AllowRemove
        {
            get
            {
                return true;
            }
        }


        public override bool SupportsChangeNotification
        {
            get
            {
                return true;
            }
        }

        public override bool SupportsSearching
        {
            get
            {
                return false;
            }
        }

        public override bool SupportsSorting
        {
            get
            {
                return true;
            }
        }

        public override bool IsSorted
        {
            get
            {
                // Sorted means only that a non-empty Sort string is set. An empty string counts
                // the same as null.
                return !string.IsNullOrEmpty(Sort);
            }
        }

        public override bool SupportsAdvancedSorting
        {
            get
            {
                return true;
            }
        }

        public override bool SupportsFiltering
        {
            get
            {
                return true;
            }
        }

        /// <summary>
        /// Gets or sets the DataSource!
        /// </summary>
        public IEnumerable<TPocoObject> DataSource
        {
            get
            {
                return _itemsSource;
            }
            set
            {
                // A null source is rejected; an empty sequence is allowed and gives an empty list.
                value.Check4ArgumentNull(nameof(DataSource));
                
                SetItemsSource(value);
            }
        }
        
        #endregion

        [DefaultValue(null)]
        public string Sort
        {
            get
            {
                return _sort;
            }
            set
            {
                // Sort is stored before PerformSort because PerformSort reads the Sort property.
                // When the current item is preserved, listeners get a Reset from HandlePositioning
                // and then this second one.
                _sort = value;
                
                PerformSort();
                OnListChanged(new ListChangedEventArgs(ListChangedType.Reset, -1));
            }
        }

        public override string Filter
        {
            get
            {
                return _filter;
            }
            set
            {
                // Filtering rebuilds from the full source and then re-applies the current Sort, so
                // the order survives a filter change.
                _filter = value;
                
                PerformFilter();
                OnListChanged(new ListChangedEventArgs(ListChangedType.Reset, -1));
            }
        }

        /// <summary>
        /// Can be parameterized with ExpressionParameters (in order to get variable sorts)
        /// </summary>
        public CollectionSortEvaluator<TPocoObject> SortEvaluator { get; }

        /// <summary>
        /// Can be parameterized with ExpressionParameters (in order to get variable filter expressions)
        /// 
        /// Properties that can be used use the POCO property names!
        /// </summary>
        public CollectionFilterEvaluator<TPocoObject> FilterEvaluator { get; }

        /// <summary>
        /// The POCO (Plain Old C# Object) that is currently selected
        /// </summary>
        public TPocoObject CurrentPoco
        {
            get
            {
                // Position -1 means no row is selected; this is also the value after Position is
                // cleared.
                if (Position <= -1)
                {
                    return default(TPocoObject);
                }

                // Throws ArgumentException if Current is not a TPocoObject.
                return GetPocoOrException(Current);
            }
            set
            {
                if(value == null)
                {
                    // Assigning null clears the selection rather than throwing.
                    Position = -1;
                    return;
                }

                // The object must be in the visible list; a POCO hidden by the filter fails here
                // with InvalidOperationException.
                if(!PositionByPocoObject(value))
                {
                    throw new InvalidOperationException("Cannot set CurrentPoco to values not contained in the collection.");
                }
            }
        }

        /// <summary>
        /// Wether or not the Current should be preserved after the Filter changed. (defaults to true)
        /// </summary>
        public bool PreserveCurrentOnFilter { get; set; }

        /// <summary>
        /// Wether or not the Current should be preserved after the Sort changed. (defaults to true)
        /// </summary>
        public bool PreserveCurrentOnSort { get; set; }

        public DataFactory DataFactory { get; set; }

        /// <summary>
        /// Defaults to: <see cref="DBObject.Context.NewRowContext"/>
        /// </summary>
        public INewRowContext NewRowContext
        {
            get
            {
                return _newRowContext;
            }
            set
            {
                // This setter and the next three reject null, so the context and delegate fields
                // are never null once the constructor has run.
                value.Check4ArgumentNull(nameof(NewRowContext));
                _newRowContext = value;
            }
        }

        /// <summary>
        /// Defaults to: <see cref="DBObject.Context.DeleteContext"/>
        /// </summary>
        public IDeleteContext DeleteContext
        {
            get
            {
                return _deleteContext;
            }
            set
            {
                value.Check4ArgumentNull(nameof(DeleteContext));
                _deleteContext = value;
            }
        }

        /// <summary>
        /// The factory method responsible for creating a new POCO-Object when a new object is required.<br></br>
        /// Defaults to: <see cref="DefaultGetNewPocoObject"/>
        /// </summary>
        public Func<TPocoObject> PocoObjectFactory
        {
            get
            {
                return _pocoObjectFactory;
            }
            set
            {
                value.Check4ArgumentNull(nameof(PocoObjectFactory));
                _pocoObjectFactory = value;
            }
        }

        /// <summary>
        /// The method that is responsible for setting POCO-Objects from DBOs.<br></br>
        /// Defaults to: <see cref="DefaultSetPocoObjectFromDbObject"/>
        /// </summary>
        public Action<TDbObject, TPocoObject> SetPocoObjectFromDbObject
        {
            get
            {
                return _setPocoObjectFromDbObject;
            }
            set
            {
                value.Check4ArgumentNull(nameof(SetPocoObjectFromDbObject));
                _setPocoObjectFromDbObject = value;
            }
        }

        /// <summary>
        /// The method that is responsible for setting Database-Objects from POCOs.<br></br>
        /// Defaults to: <see cref="DefaultSetDbObjectFromPocoObject"/>
        /// </summary>
        public Action<TPocoObject, TDbObject> SetDbObjectFromPocoObject
        {
            get
            {
                return _setDbObjectFromPocoObject;
            }
            set
            {
                value.Check4ArgumentNull(nameof(SetDbObjectFromPocoObject));
                _setDbObjectFromPocoObject = value;
            }
        }

        /// <summary>
        /// The name of the ID-Property of the POCO. This Property must be a property on the POCO-level.
        /// Defaults to: [Database-Object-Type-Name] + "Id" (for example "PersonId")
        /// </summary>
        public string PocoObjectIdPropertyName
        {
            get
            {
                return _pocoObjectIdPropertyName;
            }
            set
            {
                // Null or empty names are rejected. The name is looked up by reflection on
                // TPocoObject each time an ID is read or written.
                value.Check4ArgumentNullOrEmpty(nameof(PocoObjectIdPropertyName));
                _pocoObjectIdPropertyName = value;
            }
        }

        public event EventHandler<CancelEventArgs> DeletingCurrentObject;

        /// <summary>
        /// The POCO-ID-Value for objects that are new rows. Defaults to -1.
        /// </summary>
        public int NewPocoObjectId { get; set; }

        /// <summary>
        /// This property controls weather or not the new BDO-Object is automatically inserted immediately.
        /// </summary>
        public bool InsertOnAdd { get; set; }

        /// <summary>
        /// This property controls wether or not the removed item is automatically deleted from its DataFactory.
        /// </summary>
        public bool DeleteOnRemove { get; set; }

        /// <summary>
        /// True while a sort or filter rebuilds the list with preservation on; the On* overrides
        /// and OnCollectionChanged return early then.
        /// </summary>
        private bool _changeIntern;
        private string _sort;
        private string _filter;

        /// <summary>
        /// Returns the ID of the POCO prior to AddNew
        /// </summary>
        public int? IdBeforeNewRow
        {
            // Null when no row was current at the moment AddNew ran.
            get;
            private set;
        }

        /// <summary>
        /// Writes the data from the Database-Object to its corresponding Business-Object
        /// </summary>
        public bool UpdatePocoObject(TDbObject dbo)
        {
            // Looks first for the visible POCO whose ID equals dbo.ID; SingleOrDefault throws if
            // two visible POCOs share that ID. Otherwise it falls back to the current POCO when it
            // still carries NewPocoObjectId. For example, after a new row is saved as ID 42, the
            // current POCO with ID -1 receives the data and its new ID.
            var po = _items.SingleOrDefault(poco => GetPocoObjectIdByPropertyName(poco) == dbo.ID) ??
                     (CurrentPoco != null && GetPocoObjectIdByPropertyName(CurrentPoco) == NewPocoObjectId ? CurrentPoco : null);

            if (po == null)
            {
                return false;
            }
                
            // With the default mapping this also copies dbo.ID into the POCO's ID property.
            SetPocoObjectFromDbObject(dbo, po);
            return true;
        }

        /// <summary>
        /// Builds a fresh database object rather than returning one held by this class. Returns
        /// null when nothing is selected.
        /// </summary>
        public virtual TDbObject GetCurrentDbObject()
        {
            if(CurrentPoco == null)
            {
                return default(TDbObject);
            }

            var result = GetNewDbObject();
            var id = GetPocoObjectIdByPropertyName(CurrentPoco);

            if (id == NewPocoObjectId)
            {
                // A POCO still carrying NewPocoObjectId gets a new row prepared through
                // NewRowContext instead of an ID.
                result.NewRow(NewRowContext);
            }
            else
            {
                result.ID = id;
            }

            return result;
        }

        /// <returns>True, if the position was set successfully; false, if the position was not set (for example, because the POCO is currently not visible because of filtering).</returns>
        public bool PositionByPocoObject(TPocoObject pocoObject)
        {
            pocoObject.Check4ArgumentNull(nameof(pocoObject));

            // Searches only the visible list, so filtered-out POCOs give -1 and false.
            var index = IndexOf(pocoObject);

            if (index < 0)
            {
                return false;
            }
            
            Position = index;
            return true;
        }

        /// <returns>True if the position was set; false if the position was not set because this POCO is currently not visible (for example, because of filtering)</returns>
        public bool PositionByPrimaryKey(int primaryKey)
        {
            // Enumerates the visible list; SingleOrDefault throws if more than one visible POCO
            // has the key.
            var poco = this.SingleOrDefault(p => GetPocoObjectIdByPropertyName(p) == primaryKey);

            if (poco != null && PositionByPocoObject(poco))
            {
                return true;
            }

            // When the key is not found, the selection is cleared rather than left where it was.
            Position = -1;
            return false;
        }

        #region Calls to Base

        protected override void OnCurrentChanged(EventArgs e)
        {
            // The four suppressed overrides keep a preserving sort or filter from announcing the
            // intermediate position and list states.
            if (_changeIntern) return;
            base.OnCurrentChanged(e);
        }

        protected override void OnDataError(BindingManagerDataErrorEventArgs e)
        {
            if (_changeIntern) return;
            base.OnDataError(e);
        }

        protected override void OnPositionChanged(EventArgs e)
        {
            if (_changeIntern) return;
            base.OnPositionChanged(e);
        }

        protected override void OnListChanged(ListChangedEventArgs e)
        {
            if (_changeIntern) return;
            base.OnListChanged(e);
        }

        protected override void OnAddingNew(AddingNewEventArgs e)
        {
            // The factory result is placed before the base call, so AddingNew handlers see it and
            // can replace it or set it to null.
            e.NewObject = PocoObjectFactory();
            base.OnAddingNew(e);
        }

        #endregion

        /// <summary>
        /// This method internally calls the protected OnAddingNew that gets the new POCO
        /// (see OnAddingNew).
        /// 
        /// It just gets the new POCO and adds it to the list.
        /// 
        /// If the property InsertOnAdd is set to true, a new DBO is created, 
        /// the ID is set from the POCO before calling DBO.NewRow() and a DBO is inserted
        /// into the database and the ID is written back to the POCO.
        ///
        /// see
        ///     InsertOnAdd,
        ///     OnAddingNew
        /// </summary>
        public override object AddNew()
        {
            // Records the selected row's ID so callers can return to it, for example after
            // cancelling the new row.
            IdBeforeNewRow = Current != null ? (int?) GetPocoObjectIdByPropertyName(CurrentPoco) : null;

            var eventArgs = new AddingNewEventArgs();
            OnAddingNew(eventArgs);

            // A handler that set NewObject to null cancels the add; nothing is inserted and null
            // is returned.
            if (eventArgs.NewObject == null)
            {
                return null;
            }

            if (InsertOnAdd)
            {
                var dbo = GetNewDbObject();
                // The row is prepared, filled from the POCO, saved with Update, and then copied
                // back. With the default mapping this writes the database-assigned ID into the
                // POCO before it is added.
                dbo.NewRow(NewRowContext);

                SetDbObjectFromPocoObject(GetPocoOrException(eventArgs.NewObject), dbo);
                dbo.Update();

                SetPocoObjectFromDbObject(dbo, GetPocoOrException(eventArgs.NewObject));
            }

            // Add runs after any insert, so the list never holds a new POCO whose database insert
            // failed.
            Add(eventArgs.NewObject);
            return eventArgs.NewObject;
        }

        #region Sorting

        public override void ApplySort(PropertyDescriptor property, ListSortDirection sort)
        {
            // Turns the grid's sort description into a sort expression and assigns it to Sort, so
            // every sort path goes through the Sort setter.
            Sort = DataSet.SortEvaluator.GetSortExpression(new ListSortDescription(property, sort));
        }

        public override void ApplySort(ListSortDescriptionCollection sorts)
        {
            Sort = DataSet.SortEvaluator.GetSortExpression(sorts);
        }

        public override void RemoveSort()
        {
            Sort = null;
        }

        #endregion

        #region Filtering

        public override void RemoveFilter()
        {
            Filter = null;
        }

        #endregion

        #region Override-Impl

        public sealed override void ResetAllowNew()
        {
            // Sealed so AllowNew is always true after a reset.
            AllowNew = true;
        }

        #endregion

        #region Generic and Special BindingSource-Implementations

        #region IEnumerable

        IEnumerator<TPocoObject> IEnumerable<TPocoObject>.GetEnumerator()
        {
            return _items.GetEnumerator();
        }

        public override IEnumerator GetEnumerator()
        {
            return _items.GetEnumerator();
        }

        #endregion

        public void CopyTo(TPocoObject[] array, int arrayIndex)
        {
            _items.CopyTo(array, arrayIndex);
        }

        /// <summary>
        /// Adds an object to the list and the ItemSource itself.
        /// Raises the ListChanged-Event.
        /// </summary>
        public void Add(TPocoObject item)
        {
            // Appended to both lists; the visible list raises CollectionChanged and ListChanged
            // reports the index in the visible list. The new item is not checked against the
            // current filter.
            _items.Add(item);
            _itemsSource.Add(item);
            OnListChanged(new ListChangedEventArgs(ListChangedType.ItemAdded, IndexOf(item)));
        }


        public override int Add(object value)
        {
            var po = GetPocoOrException(value);
            Add(po);
            return IndexOf(po);
        }

        public override void Clear()
        {
            // Raises a Reset ListChanged; CollectionChanged comes from the visible list itself.
            _items.Clear();
            // Both lists are emptied, so a later Filter change starts from nothing.
            _itemsSource.Clear();
            OnListChanged(new ListChangedEventArgs(ListChangedType.Reset, -1));
        }

        public bool Contains(TPocoObject item)
        {
            return _items.Contains(item);
        }


        public override bool Contains(object value)
        {
            // Throws ArgumentException for values of another type instead of returning false.
            return Contains(GetPocoOrException(value));
        }


        public int IndexOf(TPocoObject item)
        {
            return _items.IndexOf(item);
        }

        public override int IndexOf(object value)
        {
            return IndexOf(GetPocoOrException(value));
        }


        /// <summary>
        /// Removes the given item from this BindingSource and the DataFactory. 
        /// </summary>
        /// <returns>
        ///     True, if the object was found inside this BindingList, false otherwise. 
        /// (If the Item is not contained in this Binding-List, it is not deleted/removed and the method immediately returns false)
        /// </returns>
        public virtual bool Remove(TPocoObject item)
        {
            // The item must be visible; a POCO hidden by the filter is not removed and nothing is
            // deleted.
            var indexBeforeRemoval = _items.IndexOf(item);

            if (indexBeforeRemoval <= -1)
            {
                return false;
            }

            if (DeleteOnRemove)
            {
                // Handlers of DeletingCurrentObject can cancel; the item then stays in both lists
                // and false is returned.
                var args = OnDeletingCurrentObject();
                if (args.Cancel)
                {
                    return false;
                }
                
                // Deletion uses a fresh object that carries only the POCO's ID, so no loaded
                // database object is needed.
                var newDbo = GetNewDbObject();
                newDbo.ID = GetPocoObjectIdByPropertyName(item);
                newDbo.Delete(DeleteContext);
            }

            var removeFromSource = _itemsSource.Remove(item);
            var removeResult = _items.Remove(item);
            var result = new[] { removeFromSource, removeResult }.Any();

            if (result && indexBeforeRemoval == _items.Count)
            {
                indexBeforeRemoval--;
            }

            // ResetBindings(false) tells bound controls to re-read the list after the removal.
            ResetBindings(false);
            return result;
        }

        public override void Remove(object value)
        {
            Remove(GetPocoOrException(value));
        }

        public override void RemoveAt(int index)
        {
            // The index refers to the visible list.
            Remove(this[index]);
        }

        public void Insert(int index, TPocoObject item)
        {
            // The same index is used in both lists, and only the visible list raises an event.
            _items.Insert(index, item);
            _itemsSource.Insert(index, item);
        }

        public override void Insert(int index, object value)
        {
            Insert(index, GetPocoOrException(value));
        }

        #endregion

        protected void DefaultSetPocoObjectFromDbObject(TDbObject source, TPocoObject destination)
        {
            // The ID is written through the configured ID property and skipped if the POCO has
            // none; the remaining pairs are copied by name.
            PocoObjectType.GetProperty(PocoObjectIdPropertyName)?.SetValue(destination, source.ID);

            foreach (var (dboProperty, pocoProperty) in IntersectedProperties.Value)
            {
                pocoProperty.SetValue(destination, dboProperty.GetValue(source));
            }
        }

        /// <summary>
        /// Copies only the shared same-named properties. The database object's ID is left
        /// untouched, so callers set it or call NewRow themselves.
        /// </summary>
        protected void DefaultSetDbObjectFromPocoObject(TPocoObject source, TDbObject destination)
        {
            foreach (var (dboProperty, pocoProperty) in IntersectedProperties.Value)
            {
                dboProperty.SetValue(destination, pocoProperty.GetValue(source));
            }
        }

        protected TPocoObject DefaultGetNewPocoObject()
        {
            // Needs a public parameterless constructor on TPocoObject; otherwise Activator throws.
            var result = Activator.CreateInstance<TPocoObject>();

            var idPropertyTPocoObject = PocoObjectType.GetProperty(PocoObjectIdPropertyName);
            // Marks the object as new so later calls treat it as not yet in the database.
            idPropertyTPocoObject?.SetValue(result, NewPocoObjectId);

            return result;
        }

        public virtual int GetPocoObjectIdByPropertyName(TPocoObject poco)
        {
            // A missing property gives null and a NotSupportedException below. A property whose
            // value is not a boxed int makes this cast throw InvalidCastException.
            var id = (int?) PocoObjectType.GetProperty(PocoObjectIdPropertyName)?.GetValue(poco);
            if (!id.HasValue)
            {
                throw new NotSupportedException("ID-Property cannot be found with property name: [" + PocoObjectIdPropertyName + "]");
            }

            return id.GetValueOrDefault();
        }

        protected virtual TDbObject GetNewDbObject()
        {
            // TDbObject must have a public constructor taking a DBObjectArgs, or Activator throws.
            return (TDbObject)Activator.CreateInstance(DbObjectType, GetNewDbObjectArgs());
        }

        protected virtual DBObjectArgs GetNewDbObjectArgs()
        {
            return new DBObjectArgs(GetDataFactoryOrException(), GetDbMapping());
        }

        protected virtual DBMapping GetDbMapping()
        {
            // No mapping by default; subclasses can return one for GetNewDbObjectArgs.
            return null;
        }

        private void SetItemsSource(IEnumerable<TPocoObject> items)
        {
            // The visible list is always a new copy of the source, and base.DataSource points at
            // the source list. Sort and Filter take effect only when their setters run, so the new
            // visible list starts as a plain copy.
            _itemsSource = items.AsList();
            InnerSetData(_itemsSource);
            base.DataSource = _itemsSource;
        }

        private void InnerSetData(IEnumerable<TPocoObject> data)
        {
            // Each call swaps in a new collection and subscribes to it, then announces a Reset
            // because the entire visible list was replaced.
            _items = new ObservableCollection<TPocoObject>(data);
            _items.CollectionChanged += OnCollectionChanged;
            OnCollectionChanged(this, new NotifyCollectionChangedEventArgs(NotifyCollectionChangedAction.Reset));
        }

        private void PerformSort()
        {
            // Sorts the current visible list, so the active filter is kept.
            HandlePositioning(() => InnerSetData(PerformSort(_items)), PreserveCurrentOnSort);
        }

        private void PerformFilter()
        {
            HandlePositioning(() => InnerSetData(PerformSort(PerformFilter(_itemsSource))), PreserveCurrentOnFilter);
        }

        private void HandlePositioning(Action dataAction, bool preserveCurrent)
        {
            // Inside this block _changeIntern follows preserveCurrent, so events are held back
            // only when the current row is to be restored.
            using(new TempValue<bool>(_changeIntern, v => _changeIntern = v, preserveCurrent))
            {
                // The current POCO is captured before the list is replaced, because Position then
                // refers to the old list.
                var origCurrentPoco = CurrentPoco;
                dataAction();

                if(preserveCurrent && origCurrentPoco != null)
                {
                    // The result is ignored; if the POCO is no longer visible the position is left
                    // as the rebuild left it.
                    PositionByPocoObject(origCurrentPoco);
                }
            }
            
            if (preserveCurrent)
            {
                // Held-back events are replaced by a single Reset on both channels once the list
                // is final.
                OnListChanged(new ListChangedEventArgs(ListChangedType.Reset, -1));
                OnCollectionChanged(this, new NotifyCollectionChangedEventArgs(NotifyCollectionChangedAction.Reset));
            }
        }

        private IEnumerable<TPocoObject> PerformSort(IEnumerable<TPocoObject> items)
        {
            if(string.IsNullOrEmpty(Sort))
            {
                return items;
            }

            // The evaluator is given the expression on each call, so it always matches the current
            // Sort.
            SortEvaluator.Expression = Sort;
            return SortEvaluator.Sort(items);
        }

        private IEnumerable<TPocoObject> PerformFilter(IEnumerable<TPocoObject> items)
        {
            if(string.IsNullOrEmpty(Filter))
            {
                return items;
            }

            FilterEvaluator.Expression = Filter;
            var result = FilterEvaluator.Filter(items);
            
            if (!PreserveCurrentOnFilter || CurrentPoco == null)
            {
                return result;
            }

            // When preserving, the current POCO is appended if the filter dropped it, so
            // PositionByPocoObject can still find it. Union also removes duplicates.
            return result.Union(new []{CurrentPoco});
        }

        private TPocoObject GetPocoOrException(object value)
        {
            // Uses a type pattern, so null also fails and throws.
            if (!(value is TPocoObject result))
            {
                throw new ArgumentException(
                    "Can only handle objects of type [" + PocoObjectType.FullName + "].");
            }

            return result;
        }

        private static IEnumerable<(PropertyInfo dboProperty, PropertyInfo pocoProperty)> GetIntersectedProperties()
        {
            var dboProperties = DbObjectType.GetPublicGetSetProperties();
            var pocoProperties = PocoObjectType.GetPublicGetSetProperties().ToArray();

            // Pairs each database-object property with the POCO property of exactly the same name,
            // compared case-sensitively. For example, DBO properties Name, Age and ID against POCO
            // properties Name and PersonId give only the pair (Name, Name).
            return
                from dboProp in dboProperties
                select (dboProp, pocoProps: pocoProperties.SingleOrDefault(pocoProp => string.Equals(pocoProp.Name, dboProp.Name)))
                into tupel
                where tupel.pocoProps != null
                select tupel;
        }

        private static string GetDefaultPocoObjectIdPropertyName()
        {
            // For TDbObject named Person this gives "PersonId".
            return DbObjectType.Name + "Id";
        }

        private DataFactory GetDataFactoryOrException()
        {
            // Takes the first non-null factory, checking this instance's DataFactory before the
            // application's. The iterator is lazy, so DBApplication.Get() is only called when the
            // instance has none.
            foreach(var df in GetAvailableDataFactories())
            {
                if(df != null)
                {
                    return df;
                }
            }

            // Reached only when both sources are null.
            throw new InvalidOperationException($"There is no DataFactory in [{nameof(PocoDbObjectBindingSource<TPocoObject, TDbObject>)}.{nameof(DataFactory)}] " +
            $"or [{nameof(DBApplication)}.{nameof(DBApplication.Get)}().{nameof(DBApplication.DataFactory)}] available.");
        }

        private IEnumerable<DataFactory> GetAvailableDataFactories()
        {
            yield return DataFactory;
            yield return DBApplication.Get().DataFactory;
        }

        #region Event Raisers

        private void OnCollectionChanged(object sender, NotifyCollectionChangedEventArgs args)
        {
            if(_changeIntern)
            {
                return;
            }

            // The sender is this binding source, not the inner collection that raised the change.
            CollectionChanged?.Invoke(this, args);
        }

        private CancelEventArgs OnDeletingCurrentObject()
        {
            return HandleCancelEvent(DeletingCurrentObject);
        }
        
        private CancelEventArgs HandleCancelEvent(EventHandler<CancelEventArgs> handler)
        {
            // The args start uncancelled, and every subscribed handler sees the same instance, so
            // any handler can set Cancel.
            var args = new CancelEventArgs(false);
            handler?.Invoke(this, args);
            return args;
        }

        #endregion
    }
}
