using System.Collections.Generic;
using Nova.DBObject;

// ReSharper disable CheckNamespace

namespace Nova.WinForms.BindingSource
{
    /// <summary>
    /// Special <see cref="PocoDbObjectBindingSource{TPocoObject,TDbObject}"/> that can use a fixed, filled DBObjectList as its data source.
    /// 
    /// This feature is useful for grid-editing in which all recods are beeing read and iterated manually.
    /// </summary>
    public class PocoDbObjectListBindingSource<TPocoObject, TDbObject> : PocoDbObjectBindingSource<TPocoObject, TDbObject>
        where TPocoObject : class
        where TDbObject : DBObject.DBObject
    {
        private DBObjectList<TDbObject> _dbObjectList;

        private readonly Dictionary<TPocoObject, TDbObject> _newDbObjects = new Dictionary<TPocoObject, TDbObject>();

        #region Properties

        /// <summary>
        /// The DBObjectList that is used as the source of this binding source
        /// </summary>
        public new DBObjectList<TDbObject> DataSource
        {
            get
            {
                return _dbObjectList;
            }
            set
            {
                _dbObjectList = value;
                _newDbObjects.Clear();
                // Converts every DBO to a new POCO at once; later changes to the list are not
                // reflected until DataSource is set again.
                base.DataSource = GetPocos();
            }
        }

        #endregion

        public override TDbObject GetCurrentDbObject()
        {
            // A detached DBO would not match the list's loaded object, so this variant does not
            // support it.
            throw new System.NotSupportedException($"Die Methode {nameof(GetCurrentDbObject)} wird bei der {nameof(PocoDbObjectListBindingSource<TPocoObject, TDbObject>)} nicht unterstützt.");
        }

        public override bool Remove(TPocoObject item)
        {
            // Runs the base removal even when it returns false, and then always reports true.
            base.Remove(item);

            var id = GetPocoObjectIdByPropertyName(item);
            // New rows exist only as POCOs until SetDbObjectsFromPocoObjects, so there is nothing
            // to remove from the list.
            if (id != NewPocoObjectId)
            {
                _dbObjectList.Remove(_dbObjectList[id]);
            }
            
            return true;
        }

        public void SetDbObjectsFromPocoObjects()
        {
            foreach (var poco in base.DataSource)
            {
                var id = GetPocoObjectIdByPropertyName(poco);

                TDbObject dbo;
                // Creates and adds a DBO for each new row once and reuses it on later calls.
                if (id == NewPocoObjectId)
                {
                    if (!_newDbObjects.TryGetValue(poco, out dbo))
                    {
                        dbo = GetNewDbObject();
                        dbo.NewRow(NewRowContext);
                        _dbObjectList.Add(dbo);
                        _newDbObjects.Add(poco, dbo);
                    }
                }
                else
                {
                    dbo = _dbObjectList[id];
                }

                SetDbObjectFromPocoObject(poco, dbo);
            }
        }

        private IEnumerable<TPocoObject> GetPocos()
        {
            foreach (var dbo in _dbObjectList)
            {
                var poco = PocoObjectFactory();
                SetPocoObjectFromDbObject(dbo, poco);

                yield return poco;
            }
        }
    }
}
