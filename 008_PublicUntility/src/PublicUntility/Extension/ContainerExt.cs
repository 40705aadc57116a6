/*
 * Adds an AddRange extension for BindingList that hands the sequence, and the list's own Add
 * method as an Action, to IEnumerableExt.ForEach.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Runtime.CompilerServices;

namespace PublicUntility.Extension
{
    public static class ContainerExt
    {
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void AddRange<T>(this BindingList<T> list, IEnumerable<T> objects)
        {
            IEnumerableExt.ForEach(objects, new Action<T>(list.Add));
        }
    }
}
