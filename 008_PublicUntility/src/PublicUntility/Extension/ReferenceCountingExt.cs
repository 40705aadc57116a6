/*
 * Keeps a shared table of reference-counted objects, keyed by a caller key plus an array of
 * parameters. Each entry maps to a pair of the object and its count. The two AcquireMapping
 * overloads create an object on first use with count 1 and raise the count on later calls.
 * ReleaseMapping lowers the count, and at 1 or below it removes the entry and disposes the object.
 * All three methods are static and Synchronized, so they lock on the same type object and cannot
 * interleave.
 */
using System;
using System.Collections;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Runtime.CompilerServices;

using Microsoft.VisualBasic.CompilerServices;

using PublicUntility.Helper;

namespace PublicUntility.Extension
{
    /// <summary>
    /// A class saves tuples in a concurrent dictionary to create or release shared object for reference counting.
    /// </summary>
    [StandardModule()]
    public sealed class ReferenceCountingExt
    {
        /// <summary>
        /// Compares table keys by using the caller's comparer on the key part and structural
        /// element-by-element equality on the array part.
        /// </summary>
        private class MappingKeyComparer<TKey> : IEqualityComparer<Tuple<TKey, Array>>
        {

            private readonly IEqualityComparer<TKey> keyComparer;

            [MethodImpl(MethodImplOptions.NoInlining)]
            public MappingKeyComparer(IEqualityComparer<TKey> comparer)
            {
                // A null comparer falls back to the default comparer for TKey.
                IEqualityComparer<TKey> effectiveComparer = comparer;
                if (effectiveComparer is null)
                {
                    effectiveComparer = EqualityComparer<TKey>.Default;
                }

                keyComparer = effectiveComparer;
            }

            [MethodImpl(MethodImplOptions.NoInlining)]
            private static int CombineHash(int first, int second)
            {
                // Multiplies first by 33 and XORs in second; for example, first = 2 and second = 5
                // gives 66 ^ 5 = 71. Unchecked arithmetic wraps silently on overflow.
                return unchecked((first << 5) + first) ^ second;
            }

            [MethodImpl(MethodImplOptions.NoInlining)]
            public bool Equals(Tuple<TKey, Array> x, Tuple<TKey, Array> y)
            {
                bool EqualsRet = default;
                // Two null tuples are equal; a single null one is not.
                if (x is null || y is null)
                {
                    EqualsRet = x is null && y is null;
                }
                else if (!keyComparer.Equals(x.Item1, y.Item1))
                {
                    EqualsRet = false;
                }
                else
                {
                    // Structural comparison makes two separate arrays with the same elements in
                    // the same order match, so new parameter arrays built on each call still find
                    // the stored entry.
                    EqualsRet = StructuralComparisons.StructuralEqualityComparer.Equals(x.Item2, y.Item2);
                }

                return EqualsRet;
            }

            [MethodImpl(MethodImplOptions.NoInlining)]
            public int GetHashCode(Tuple<TKey, Array> obj)
            {
                // Hashes the same two parts that Equals compares, so keys that are equal land in
                // the same bucket.
                return CombineHash(keyComparer.GetHashCode(obj.Item1), StructuralComparisons.StructuralEqualityComparer.GetHashCode(obj.Item2));
            }
        }

        /// <summary>
        /// Acquire a reference counting resource (shared mapping object) with factory method
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
        public static TValue AcquireMapping<TKey, TValue>(TKey key, out bool isNew, IEqualityComparer<TKey> keyParameters, Func<TValue> valueFactory) where TValue : class
        {
            if (valueFactory is null)
                throw new ArgumentNullException(nameof(valueFactory));
            Tuple<TValue, long> t;
            TValue v;
            isNew = false;
            v = null;
            // A null key skips the table entirely and returns null with isNew false.
            if (key is object)
            {
                try
                {
                    // The table comes from Singleton for this TKey/TValue pairing, with the
                    // comparer as its construction argument.
                    var mtx = Singleton<ConcurrentDictionary<Tuple<TKey, Array>, Tuple<TValue, long>>>.GetInstance(new object[] { new MappingKeyComparer<TKey>(keyParameters ?? EqualityComparer<TKey>.Default) });
                    // This overload always pairs the key with a one-element array holding 0, so
                    // all factory-created entries for a key share one slot.
                    var p = new Tuple<TKey, Array>(key, new object[] { 0});
                    if (!mtx.TryGetValue(p, out t) || t is null)
                    {
                        // The factory runs only when the entry is missing; if it returns null,
                        // nothing is stored and isNew stays false.
                        v = valueFactory();
                        if (v is object)
                        {
                            mtx[p] = new Tuple<TValue, long>(v, 1L);
                            isNew = true;
                        }
                    }
                    else if (t.Item1 is null || t.Item2 <= 0L)
                    {
                        // An entry with a null object or a count of 0 or less is removed and its
                        // object disposed, and this call then returns null rather than creating a
                        // replacement.
                        mtx.TryRemove(p, out t);
                        if (t.Item1 is IDisposable d)
                            d.Dispose();
                    }
                    else
                    {
                        v = t.Item1;
                        // Replaces the tuple with a count one higher, so a second acquire on the
                        // same key leaves a count of 2.
                        mtx[p] = new Tuple<TValue, long>(v, checked(t.Item2 + 1L));
                    }
                }
                catch (Exception ex)
                {
                }
            }

            return v;
        }

        /// <summary>
        /// Acquire a reference counting resource (shared mapping object), and create a new instance when reference counting is 0
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
        public static TValue AcquireMapping<TKey, TValue>(TKey key, out bool isNew, IEqualityComparer<TKey> keyParameters = null, params object[] valueParameters) where TValue : class
        {
            isNew = false;
            Tuple<TValue, long> t;
            TValue v;
            v = null;
            if (key is object)
            {
                try
                {
                    var mtx = Singleton<ConcurrentDictionary<Tuple<TKey, Array>, Tuple<TValue, long>>>.GetInstance(new object[] { new MappingKeyComparer<TKey>(keyParameters ?? EqualityComparer<TKey>.Default) });
                    // The parameters serve both as part of the key and as constructor arguments,
                    // so different argument lists give separate shared objects.
                    var p = new Tuple<TKey, Array>(key, valueParameters ?? new object[] { 0 });
                    if (!mtx.TryGetValue(p, out t) || t is null)
                    {
                        // Any exception, including one thrown while building the object, is
                        // swallowed, and the method then returns null.
                        v = ObjectExt.CreateInstance(typeof(TValue), valueParameters) as TValue;
                        if (v is object)
                        {
                            mtx[p] = new Tuple<TValue, long>(v, 1L);
                            isNew = true;
                        }
                    }
                    else if (t.Item1 is null || t.Item2 <= 0L)
                    {
                        mtx.TryRemove(p, out t);
                        if (t.Item1 is IDisposable d)
                            d.Dispose();
                    }
                    else
                    {
                        v = t.Item1;
                        mtx[p] = new Tuple<TValue, long>(v, checked(t.Item2 + 1L));
                    }
                }
                catch (Exception ex)
                {
                }
            }

            return v;
        }

        /// <summary>
        /// release reference counting by a key pair, and remove the resource when reference counting is 0.
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized)]
	    public static TValue ReleaseMapping<TKey, TValue>(TKey key, IEqualityComparer<TKey> keyParameters = null, params object[] valueParameters) where TValue : class
        {
            Tuple<TValue, long> t;
            TValue v;
            v = null;
            if (key is object)
            {
                try
                {
                    var mtx = Singleton<ConcurrentDictionary<Tuple<TKey, Array>, Tuple<TValue, long>>>.GetInstance(new object[] { new MappingKeyComparer<TKey>(keyParameters ?? EqualityComparer<TKey>.Default) });
                    var p = new Tuple<TKey, Array>(key, valueParameters ?? new object[] { 0 });
                    if (mtx.TryGetValue(p, out t) && t is object)
                    {
                        // A count of 1 or less means this release drops the last reference, so the
                        // entry is removed and its object disposed.
                        if (t.Item1 == null || t.Item2 <= 1L)
                        {
                            mtx.TryRemove(p, out t);
                            if (t.Item1 is IDisposable d)
                                d.Dispose();
                        }
                        else
                        {
                            v = t.Item1;
                            // For example, acquiring twice and then releasing once leaves a count
                            // of 1 and returns the object; releasing again removes it.
                            mtx[p] = new Tuple<TValue, long>(v, checked(t.Item2 - 1L));
                        }
                    }
                }
                catch (Exception ex)
                {
                }
            }

            // Null here means the key was not found or the object has just been disposed;
            // otherwise it is the object that is still shared.
            return v;
        }
    }
}
