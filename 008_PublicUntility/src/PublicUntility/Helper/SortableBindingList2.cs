using System;
using System.Collections.Generic;
using System.Linq;
using System.Security.Cryptography;
using Microsoft.VisualBasic;
using System.Security.Permissions;
using System.Windows.Forms;
using System.ComponentModel;
using System.Collections;
using System.Security.Principal;
using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.CompilerServices;
using PublicUntility.Extension;

namespace PublicUntility.Helper
{
    /// <summary>
    /// A type-safe sortable binding list.
    /// </summary>
    /// <typeparam name="T"></typeparam>
    public class SortableBindingList2<T> : BindingList<T>
    {
        bool isSorted;
        ListSortDirection listSortDirection;
        PropertyDescriptor propertyDescriptor;

        /// <summary>
        /// Gets a value indicating whether the list is sorted.
        /// </summary>
        protected override bool IsSortedCore
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return isSorted; }
        }

        /// <summary>
        /// Gets the direction the list is sorted.
        /// </summary>
        protected override ListSortDirection SortDirectionCore
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return listSortDirection; }
        }

        /// <summary>
        /// Gets the property descriptor that is used for sorting the list if sorting is implemented in a derived class;
        /// otherwise, returns null
        /// </summary>
        protected override PropertyDescriptor SortPropertyCore
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return propertyDescriptor; }
        }

        /// <summary>
        /// Gets a value indicating whether the List supports sorting.
        /// </summary>
        protected override bool SupportsSortingCore
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get { return true; }
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="SortableBindingList2{T}"/> class.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public SortableBindingList2()
        {
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="SortableBindingList2{T}"/> class.
        /// </summary>
        /// <param name="list">An <see cref="T:System.Collections.Generic.IEnumerable`1"/> of items to be contained in the <see cref="T:System.ComponentModel.BindingList`1"/>.</param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public SortableBindingList2(IEnumerable<T> list)
            : this()
        {
            this.Clear();
            this.AddRange(list);
        }

        /// <summary>
        /// Sorts the items if overridden in a derived class; otherwise, throws a NotSupportedException.
        /// </summary>
        /// <param name="propertyDescriptor">The <see cref="T:System.ComponentModel.PropertyDescriptor"/> to sort by.</param>
        /// <param name="direction">One of the <see cref="T:System.ComponentModel.ListSortDirection"/> values.</param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        protected override void ApplySortCore(PropertyDescriptor propertyDescriptor, ListSortDirection direction)
        {
            this.propertyDescriptor = propertyDescriptor;
            this.listSortDirection = direction;

            // Both constructors use the parameterless base, so Items is a List<T> and is sorted in
            // place.
            var list = this.Items as List<T>;

            if (list != null)
            {
                if (this.propertyDescriptor != null)
                {
                    list.Sort(
                        (x, y) =>
                        {
                            // The sign multiplier is +1 for ascending and -1 for descending.
                            // Example: descending, comparing 3 with 5 gives -1 * -1 = 1, so 5
                            // sorts first.
                            int result = listSortDirection == ListSortDirection.Ascending ? 1 : -1;

                            if (this.propertyDescriptor.PropertyType != typeof(string))
                            {
                                // Null sorts before any value. Non-null values must be
                                // IComparable, or the comparer throws.
                                result *= Comparer.DefaultInvariant.Compare(
                                    this.propertyDescriptor.GetValue(x),
                                    this.propertyDescriptor.GetValue(y));
                            }
                            else
                            {
                                // Strings compare ordinally ignoring case, so "b" and "B" are
                                // equal. List.Sort is unstable, so equal keys may swap places.
                                result *= StringComparer.OrdinalIgnoreCase.Compare(
                                     this.propertyDescriptor.GetValue(x),
                                     this.propertyDescriptor.GetValue(y));
                            }
                            return result;
                        });
                }
                else
                {
                    // With no property, items sort by T's default comparer, and descending is made
                    // by reversing.
                    list.Sort();

                    if (direction == ListSortDirection.Descending)
                    {
                        list.Reverse();
                    }
                }

                this.isSorted = true;
                // A Reset with index -1 makes bound controls re-read the whole list.
                this.OnListChanged(new ListChangedEventArgs(ListChangedType.Reset, -1));
            }
        }

        /// <summary>
        /// Removes any sort applied using ApplySortCore if sorting is implemented; otherwise, throws a NotSupportedException .
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        protected override void RemoveSortCore()
        {
            // Only the sort state is cleared; the items keep their sorted order.
            this.isSorted = false;
            this.propertyDescriptor = base.SortPropertyCore;
            this.listSortDirection = base.SortDirectionCore;
        }
    }
}
