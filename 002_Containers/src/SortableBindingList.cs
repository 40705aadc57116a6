using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Runtime.Serialization;
using System.Threading;
using PublicUntility.Helper;
using PublicUntility.Interfaces;

namespace Containers
{
    /// <summary>
    /// Represents a sortable, data-bound collection of objects over a specified type.
    /// </summary>
    /// <typeparam name="TItem">The type of elements present in the collection.</typeparam>
    [Serializable]
    public class SortableBindingList<TItem> : BindingList<TItem>
    {
        private readonly IComparer _comparer;
        private readonly IComparer<TItem> _generalComparer;
        private volatile bool _isSorted;
        /// <summary>
        /// Non-serialized fields take default values after deserialization: Ascending and a null
        /// descriptor. The context wrapper is rebuilt from the deserializing thread.
        /// </summary>
        [NonSerialized]
        private volatile ListSortDirection _listSortDirection;
        [NonSerialized]
        private volatile PropertyDescriptor _propertyDescriptor;
        [NonSerialized]
        private ISynchronizationContext _synchronizationContext;

        /// <summary>
        /// Gets a value indicating whether the list is sorted.
        /// </summary>
        /// <value>
        /// <see langword="true"/> if the list is sorted; otherwise, <see langword="false"/>.
        /// </value>
        protected override bool IsSortedCore
        {
            get { return _isSorted; }
        }
        /// <summary>
        /// Gets the direction of the sort if the list is sorted.
        /// </summary>
        /// <returns>
        /// One of the <see cref="T:System.ComponentModel.ListSortDirection"/> values.
        /// </returns>
        protected override ListSortDirection SortDirectionCore
        {
            get { return _listSortDirection; }
        }
        /// <summary>
        /// Gets the property descriptor that is used for sorting the list.
        /// </summary>
        /// <returns>
        /// The <see cref="T:System.ComponentModel.PropertyDescriptor"/> used for sorting the list.
        /// </returns>
        protected override PropertyDescriptor SortPropertyCore
        {
            get { return _propertyDescriptor; }
        }
        /// <summary>
        /// Gets a value indicating whether the list supports sorting.
        /// </summary>
        /// <value>
        /// <see langword="true"/> if the list supports sorting; otherwise, <see langword="false"/>.
        /// </value>
        protected override bool SupportsSortingCore
        {
            get { return true; }
        }
        /// <summary>
        /// Gets or sets the synchronization context on which changes to the list are executed.
        /// </summary>
        public SynchronizationContext SynchronizationContext
        {
            get { return _synchronizationContext == null ? null : _synchronizationContext.SynchronizationContext; }
            // Any value is wrapped, including null, so the getter returns the wrapped context
            // rather than null after any set.
            set { _synchronizationContext = new SynchronizationContextBase(value); }
        }


        /// <summary>
        /// Initializes a new instance of the <see cref="SortableBindingList{TItem}"/> class.
        /// </summary>
        public SortableBindingList()
        {
            // The context is taken from the constructing thread, so build the list on the UI
            // thread. On a thread without a context, Current is null.
            SynchronizationContext = System.Threading.SynchronizationContext.Current;
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="SortableBindingList{TItem}"/> class with the specified <see cref="IComparer{T}"/> implementation.
        /// </summary>
        /// <param name="generalComparer">The <see cref="IComparer{T}"/> implementation to use when comparing items in the list.</param>
        public SortableBindingList(IComparer<TItem> generalComparer = null)
            : this()
        {
            _generalComparer = generalComparer;
        }
        /// <summary>
        /// Initializes a new instance of the <see cref="SortableBindingList{TItem}"/> class with the specified <see cref="IComparer"/> implementation.
        /// </summary>
        /// <param name="comparer">The <see cref="IComparer"/> implementation to use when comparing items in the list.</param>
        public SortableBindingList(IComparer comparer = null)
            : this()
        {
            _comparer = comparer;
        }

        [OnDeserialized]
        private void RestoreSynchronizationContext(StreamingContext context)
        {
            SynchronizationContext = System.Threading.SynchronizationContext.Current;
        }


        /// <summary>
        /// Adds a new unique item to the end of the <see cref="T:System.ComponentModel.BindingList`1">collection</see> and returns a <see langword="true"/> if the item is unique. Else, return <see langword="false"/> if the collection already has that item.
        /// </summary>
        /// <returns>
        /// <see langword="true"/> if the new object unique was successfully added to the <see cref="T:System.ComponentModel.BindingList`1">collection</see>. Else, return <see langword="false"/> if the collection already has that item.
        /// </returns>
        public bool AddDistinct(TItem item)
        {
            // Contains uses the item's Equals. The check and the add run on the captured context
            // under a lock on this instance, so they cannot interleave with another AddDistinct call.
            var added = false;
            _synchronizationContext.ExecuteSend(() =>
            {
                lock (this)
                {
                    if (Contains(item))
                    {
                        return;
                    }

                    // Add goes through InsertItem, so it runs on the captured synchronization context.
                    Add(item);
                    added = true;
                }
            });
            return added;
        }

        /// <summary>
        /// Sorts the items by the specified property and direction.
        /// </summary>
        /// <param name="propertyDescriptor">The <see cref="T:System.ComponentModel.PropertyDescriptor"/> to sort by.</param>
        /// <param name="direction">One of the <see cref="T:System.ComponentModel.ListSortDirection"/> values.</param>
        protected override void ApplySortCore(PropertyDescriptor propertyDescriptor, ListSortDirection direction)
        {
            // The property and direction are stored before sorting because the comparison delegate
            // reads the fields, not the parameters.
            _propertyDescriptor = propertyDescriptor;
            _listSortDirection = direction;

            // Sorting happens only when the backing store is a List<TItem>, as it is with the
            // default BindingList constructor. Otherwise the call does nothing: the list is not
            // marked sorted and no Reset is raised, though the property and direction above are
            // already stored.
            var list = Items as List<TItem>;

            if (list != null)
            {
                // Lists with zero or one item skip the sort but are still marked sorted and still
                // raise Reset.
                if (list.Count > 1)
                {
                    if (_propertyDescriptor != null)
                    {
                        list.Sort((x, y) =>
                        {
                            // Multiplying by -1 flips the comparison sign for descending order, so
                            // one delegate serves both directions.
                            int dsc = _listSortDirection == ListSortDirection.Ascending ? 1 : -1;
                            int result;

                            if (_comparer == null)
                            {
                                // With no custom comparer, string properties compare ordinally and
                                // ignore case, so "abc" and "ABC" count as equal. Other property
                                // types go through Comparer.DefaultInvariant, which requires
                                // IComparable values.
                                result = _propertyDescriptor.PropertyType == typeof(string)
                                             ? StringComparer.OrdinalIgnoreCase.Compare(_propertyDescriptor.GetValue(x), _propertyDescriptor.GetValue(y))
                                             : Comparer.DefaultInvariant.Compare(_propertyDescriptor.GetValue(x), _propertyDescriptor.GetValue(y));
                            }
                            else
                            {
                                // An IPropertyComparer gets the sort property's name before every
                                // comparison, so one comparer instance can serve any column.
                                if (_comparer is IPropertyComparer)
                                {
                                    (_comparer as IPropertyComparer).PropertyName = _propertyDescriptor.Name;
                                }

                                // The custom IComparer receives the property values, not the items
                                // themselves.
                                result = _comparer.Compare(_propertyDescriptor.GetValue(x), _propertyDescriptor.GetValue(y));
                            }

                            return dsc * result;
                        });
                    }
                    else
                    {
                        // With no property descriptor, whole items are compared. List.Sort() uses
                        // Comparer<TItem>.Default, so TItem must be comparable or the sort throws.
                        if (_generalComparer == null)
                        {
                            list.Sort();
                        }
                        else
                        {
                            list.Sort(_generalComparer);
                        }

                        // The list is sorted ascending and then reversed, so equal items also end
                        // up in reverse order.
                        if (direction == ListSortDirection.Descending)
                        {
                            list.Reverse();
                        }
                    }
                }

                _isSorted = true;
                // A Reset with index -1 tells bound controls to reread the whole list, because
                // items may have moved anywhere.
                OnListChanged(new ListChangedEventArgs(ListChangedType.Reset, -1));
            }
        }
        protected override void ClearItems()
        {
            _synchronizationContext.ExecuteSend(base.ClearItems);
        }
        /// <summary>
        /// Inserts an item, at the specified index, into the collection.
        /// </summary>
        /// <param name="index">The index in the collection to insert the item.</param>
        /// <param name="item">The item to insert into the collection at the specified index.</param>
        protected override void InsertItem(int index, TItem item)
        {
            // The anonymous object carries index and item as state into the delegate that runs on
            // the captured context.
            _synchronizationContext.ExecuteSend(s => base.InsertItem(s.index, s.item), new { index, item });
        }
        /// <summary>
        /// Removes the item at the specified index from the collection.
        /// </summary>
        /// <param name="index">The index in the collection to remove the item.</param>
        protected override void RemoveItem(int index)
        {
            // The index is passed as the delegate's state and read when the removal runs on the
            // context.
            _synchronizationContext.ExecuteSend<int>(base.RemoveItem, index);
        }
        /// <summary>
        /// Removes any sort applied with <see cref="M:System.ComponentModel.BindingList`1.ApplySortCore(System.ComponentModel.PropertyDescriptor,System.ComponentModel.ListSortDirection)"/>.
        /// </summary>
        protected override void RemoveSortCore()
        {
            // The item order stays as it is, and no ListChanged event is raised. The property and
            // direction fall back to the base values.
            _isSorted = false;
            _propertyDescriptor = base.SortPropertyCore;
            _listSortDirection = base.SortDirectionCore;
        }
        /// <summary>
        /// Replaces the item at the specified index with the specified item.
        /// </summary>
        /// <param name="index">The zero-based index of the item to be replaced.</param>
        /// <param name="item">The new value for the item at the specified index.</param>
        protected override void SetItem(int index, TItem item)
        {
            // Replacement runs on the captured context, like insertion and removal.
            _synchronizationContext.ExecuteSend(s => base.SetItem(s.index, s.item), new { index, item });
        }
    }
}
