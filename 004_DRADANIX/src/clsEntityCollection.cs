using System;
using System.Collections;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;

namespace DRADANIX
{
    /// <summary>
    /// What clsQTACBL needs of a collection that it fills: the type of its entities and a new one
    /// added at its end.
    /// </summary>
    internal interface IEntityCollection
    {
        Type EntityType { get; }

        object AddEntity();
    }

    /// <summary>
    /// Keyed collection of entity records, the base of every clsXs collection. Positions are
    /// 1-based; For Each runs over CollectionObj (or over the collection itself).
    /// </summary>
    public abstract class clsEntityCollection<T> : IEntityCollection, IEnumerable where T : new()
    {
        private Collection mcolEntities = new Collection();

        /// <summary>
        /// The collection that holds the records.
        /// </summary>
        public Collection CollectionObj
        {
            get { return mcolEntities; }
        }

        /// <summary>
        /// Creates a new record at the end. Without a key it is reachable only by position; a key
        /// that is already present raises an error.
        /// </summary>
        public T Add(string vstrKey = "")
        {
            T pobjEntity = new T();

            if (vstrKey.Length == 0)
            {
                mcolEntities.Add(pobjEntity);
            }
            else
            {
                mcolEntities.Add(pobjEntity, vstrKey);
            }
            return pobjEntity;
        }

        /// <summary>
        /// A string is looked up as a key and a number as a 1-based position.
        /// </summary>
        [IndexerName("Item")]
        public T this[object vvntIndexOrKey]
        {
            get { return (T)mcolEntities[vvntIndexOrKey]; }
        }

        public int Count
        {
            get { return mcolEntities.Count; }
        }

        public void Clear()
        {
            mcolEntities.Clear();
        }

        public IEnumerator GetEnumerator()
        {
            return mcolEntities.GetEnumerator();
        }

        Type IEntityCollection.EntityType
        {
            get { return typeof(T); }
        }

        object IEntityCollection.AddEntity()
        {
            return Add();
        }
    }
}
