/*
 * Extends IEnumerable<T> with sequence helpers: lazy iterators that prepend, append, filter,
 * window, chunk or observe items; eager routines that copy items into collections or a
 * BindingSource; and index and emptiness queries. Many helpers route through the shared ForEach
 * overloads, so the null checks and zero-based checked counters in those overloads apply wherever
 * they are used. Methods written with yield run nothing until the result is first enumerated, so
 * their argument checks are deferred as well. Concat and Do check their arguments eagerly and then
 * hand off to private iterators. Custom equality comes from EqualityComparerHelper, which wraps
 * either a key selector or equality and hash delegates in an IEqualityComparer.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.Concurrent;
using System.Globalization;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Threading.Tasks;
using System.Windows.Forms;
using CustTypes;
using Microsoft.VisualBasic.CompilerServices;

namespace PublicUntility.Extension
{
    public static class IEnumerableExt
    {

        /// <summary>
        /// Iterator, so the null check only runs on the first MoveNext, not when AddHead is called.
        /// The head is yielded before any source item, so for [b, c] and head a the result is a, b,
        /// c.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> AddHead<TSource>(this IEnumerable<TSource> source, TSource head)
        {
            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            yield return head;

            foreach (TSource s in source)
            {
                yield return s;
            }
        }

        /// <summary>
        /// Adds items in source order through the single-argument ForEach, which throws
        /// ArgumentNullException when objects is null; nothing is deduplicated.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void AddRange<TCollection, TItem>(TCollection list, IEnumerable<TItem> objects) where TCollection : ICollection<TItem>
        {
            ForEach(objects, list.Add);
        }

        /// <summary>
        /// Duplicates are removed in two steps with the same comparer, where a null comparer means
        /// the default. Distinct drops repeats inside objects, then Contains skips items already in
        /// list. For list [1] and objects [1, 2, 2], only 2 is added.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void AddRangeDistinct<TCollection, TItem>(TCollection list, IEnumerable<TItem> objects, IEqualityComparer<TItem> comparer = null) where TCollection : ICollection<TItem>
        {
            ForEach(Enumerable.Distinct(objects, comparer), (item) =>
                {
                    if (!list.Contains(item, comparer))
                    {
                        list.Add(item);
                    }
                });
        }

        /// <summary>
        /// Each item goes into the untyped BindingSource through its Add method, in source order.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void AddRangeObjects<TBindingSource, TItem>(TBindingSource bindingSource, IEnumerable<TItem> objects) where TBindingSource : BindingSource
        {
            ForEach(objects, (item) => bindingSource.Add(item));
        }

        /// <summary>
        /// BindingSource is non-generic, so OfType&lt;TItem&gt; sees only its items of type TItem,
        /// and items of other types never count as matches. Each candidate item rescans the whole
        /// binding source.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void AddRangeObjectsDistinct<TBindingSource, TItem>(TBindingSource bindingSource, IEnumerable<TItem> objects, IEqualityComparer<TItem> comparer = null) where TBindingSource : BindingSource
        {
            ForEach(Enumerable.Distinct(objects, comparer), (item) =>
                {
                    bool Contains;
                    // Both branches apply the same rule when comparer is null; the second one
                    // simply calls the overload that takes no comparer.
                    if (comparer != null)
                    {
                        Contains = bindingSource.OfType<TItem>().Contains(item, comparer);
                    }
                    else
                    {
                        Contains = bindingSource.OfType<TItem>().Contains(item);
                    }

                    if (!Contains)
                    {
                        bindingSource.Add(item);
                    }
                });
        }

        /// <summary>
        /// Checks the argument eagerly, then flattens lazily: the outer sequence is walked only
        /// when the result is enumerated.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Concat<TSource>(IEnumerable<IEnumerable<TSource>> sources)
        {
            if (sources == null)
            {
                throw new ArgumentNullException(CustTypes.Res.ArgSources);
            }

            return _Concat(sources);
        }

        /// <summary>
        /// The params form of the same operation: Concat(a, b, c) yields all of a, then all of b,
        /// then all of c.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Concat<TSource>(params IEnumerable<TSource>[] sources)
        {
            if (sources == null)
            {
                throw new ArgumentNullException(CustTypes.Res.ArgSources);
            }

            return _Concat(sources);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private static IEnumerable<TSource> _Concat<TSource>(IEnumerable<IEnumerable<TSource>> source)
        {
            // ToArray copies each inner sequence in full before its first item is yielded, so an
            // inner sequence is read to its end even if the consumer stops partway through it.
            return source.SelectMany((items) => items.ToArray());
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool ContainsAtLeast<TSource>(this IEnumerable<TSource> source, int count)
        {
            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            // Take stops after count items, so the source is read at most count items deep. For
            // count 3, a five-item source gives 3 == 3, true, and a two-item source gives 2,
            // false. Count 0 is always true. A negative count is always false, because Take then
            // yields nothing and 0 never equals it.
            return source.Take(count).Select((t) => t).Count() == count;
        }

        /// <summary>
        /// Streams the first item for each key, in source order, and skips any later item whose key
        /// is already in the set. With length as the key over "a", "bb", "c", the result is "a",
        /// "bb". The argument checks wait until enumeration starts.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Distinct<TSource, TKey>(this IEnumerable<TSource> source, Func<TSource, TKey> keySelector, IEqualityComparer<TKey> comparer = null)
        {
            HashSet<TKey> list;
            object _comparer;

            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            if (keySelector == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgKeySelector);
            }

            _comparer = comparer;
            if (_comparer == null)
            {
                _comparer = EqualityComparer<TKey>.Default;
            }

            list = new HashSet<TKey>((IEqualityComparer<TKey>)_comparer);
            foreach (TSource s in source)
            {
                // HashSet.Add returns false for a key already seen, and that is what filters out
                // repeats.
                if (!list.Add(keySelector(s)))
                    continue;
                yield return s;
            }

            yield break;
        }

        /// <summary>
        /// Resolves to Enumerable.Distinct with a delegate comparer. When only equals is given,
        /// every item gets the same hash, so equals is called against each kept item in turn.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Distinct<TSource>(this IEnumerable<TSource> source, Func<TSource, TSource, bool> equals, Func<TSource, int> getHashCode = null)
        {
            return source.Distinct(EqualityComparerHelper<TSource>.CreateComparer(equals, getHashCode));
        }

        /// <summary>
        /// Has only a private constructor, so it is used solely through its static CreateComparer
        /// factories.
        /// </summary>
        public sealed class EqualityComparerHelper<TSource>
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            private EqualityComparerHelper()
            {
            }

            /// <summary>
            /// Key mode: two items are equal when their selected keys are equal under comparer, or
            /// under the default comparer for TKey when none is passed.
            /// </summary>
            [MethodImpl(MethodImplOptions.NoInlining)]
            public static IEqualityComparer<TSource> CreateComparer<TKey>(Func<TSource, TKey> keySelector, IEqualityComparer<TKey> comparer = null)
            {
                return new DelegateEqualityComparer<TKey>(keySelector, comparer);
            }

            /// <summary>
            /// Delegate mode. TKey is set to TSource only to supply a type argument, since the key
            /// fields stay null in this mode.
            /// </summary>
            [MethodImpl(MethodImplOptions.NoInlining)]
            public static IEqualityComparer<TSource> CreateComparer(Func<TSource, TSource, bool> equals, Func<TSource, int> getHashCode = null)
            {
                return new DelegateEqualityComparer<TSource>(equals, getHashCode);
            }

            /// <summary>
            /// Holds one of two exclusive setups, chosen by the constructor: KeySelector with
            /// InnerComparer, or EqualityFunc with HashFunc. Equals and GetHashCode test
            /// KeySelector first to tell which setup is active.
            /// </summary>
            private class DelegateEqualityComparer<TKey> : IEqualityComparer<TSource>
            {
                protected readonly IEqualityComparer<TKey> InnerComparer;
                protected readonly Func<TSource, TSource, bool> EqualityFunc;
                protected readonly Func<TSource, int> HashFunc;
                protected readonly Func<TSource, TKey> KeySelector;

                [MethodImpl(MethodImplOptions.NoInlining)]
                public DelegateEqualityComparer(Func<TSource, TKey> keySelector, IEqualityComparer<TKey> comparer = null)
                {
                    object _cmp;

                    _cmp = comparer;
                    if (_cmp == null)
                    {
                        _cmp = EqualityComparer<TKey>.Default;
                    }

                    InnerComparer = (IEqualityComparer<TKey>)_cmp;
                    KeySelector = keySelector;
                    EqualityFunc = null;
                    HashFunc = null;
                }

                [MethodImpl(MethodImplOptions.NoInlining)]
                public DelegateEqualityComparer(Func<TSource, TSource, bool> equals, Func<TSource, int> getHashCode)
                {
                    EqualityFunc = equals;
                    HashFunc = getHashCode;
                    InnerComparer = null;
                    KeySelector = null;
                }

                [MethodImpl(MethodImplOptions.NoInlining)]
                public virtual Boolean Equals(TSource x, TSource y)
                {
                    bool ret;

                    if (!typeof(TSource).IsValueType)
                    {
                        // For reference types, two identical references count as equal before any
                        // delegate runs, so the delegates are not called when both arguments are null.
                        if (object.ReferenceEquals(x, y))
                        {
                            return true;
                        }

                        if (x == null || y == null)
                        {
                            return false;
                        }
                    }

                    // A supplied key selector always wins. Otherwise the equality delegate is
                    // used, and without it object.Equals is called on the items themselves.
                    if (KeySelector != null)
                    {
                        ret = InnerComparer.Equals(KeySelector(x), KeySelector(y));
                    }
                    else if (EqualityFunc == null)
                    {
                        ret = object.Equals(x, y);
                    }
                    else
                    {
                        ret = EqualityFunc(x, y);
                    }

                    return ret;
                }

                [MethodImpl(MethodImplOptions.NoInlining)]
                public virtual Int32 GetHashCode(TSource item)
                {
                    int ret;
                    bool IsNull;

                    // The test is true for reference types, so only those can reach the null-item
                    // branch. Value types go straight to the key or hash function.
                    if (!typeof(TSource).IsValueType)
                    {
                        IsNull = item == null;
                    }
                    else
                    {
                        IsNull = false;
                    }

                    if (IsNull)
                    {
                        // Every null item gets the same hash, which matches Equals treating two
                        // nulls as equal.
                        ret = RuntimeHelpers.GetHashCode(null);
                    }
                    else
                    {
                        if (KeySelector != null)
                        {
                            // The key is hashed with the same InnerComparer that Equals uses, so
                            // equal items land in the same bucket.
                            ret = InnerComparer.GetHashCode(KeySelector(item));
                        }
                        else
                        {
                            // With no hash delegate, items share one hash when an equality delegate
                            // is given, so that delegate decides every pair. Without either delegate,
                            // each reference hashes by identity.
                            if (HashFunc == null)
                            {
                                ret = EqualityFunc == null ? RuntimeHelpers.GetHashCode(item) : 0;
                            }
                            else
                            {
                                ret = HashFunc(item);
                            }
                        }
                    }

                    return ret;
                }
            }
        }

        /// <summary>
        /// Returns a pass-through sequence that calls onNext for each item before yielding it;
        /// onCompleted is a no-op here. Arguments are checked at call time, because this method
        /// itself does not yield.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Do<TSource>(this IEnumerable<TSource> source, Action<TSource> onNext, Action<Exception> onError)
        {
            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            if (onNext == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnNext);
            }

            if (onError == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnError);
            }

            return _Do(source, onNext, onError, () => { });
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Do<TSource>(this IEnumerable<TSource> source, Action<TSource> onNext, Action<Exception> onError, Action onCompleted)
        {
            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            if (onNext == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnNext);
            }

            if (onError == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnError);
            }

            if (onCompleted == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnCompleted);
            }

            return _Do(source, onNext, onError, onCompleted);
        }

        /// <summary>
        /// Only the onNext call sits inside the try, because C# forbids yield inside a try that has
        /// a catch. An exception thrown by the source's own enumerator therefore reaches the caller
        /// without going through onError.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private static IEnumerable<TSource> _Do<TSource>(IEnumerable<TSource> source, Action<TSource> onNext, Action<Exception> onError, Action onCompleted)
        {
            foreach (TSource item in source)
            {
                try
                {
                    onNext(item);
                }
                catch (Exception ex)
                {
                    // Records the exception in the Visual Basic runtime's Err state before the
                    // handler sees it. The throw then rethrows it unchanged, so enumeration ends
                    // once onError returns.
                    ProjectData.SetProjectError(ex);
                    onError(ex);
                    throw;
                }

                yield return item;
            }

            // Reached only after the source is exhausted. If the consumer stops early or an
            // exception is thrown, onCompleted never runs.
            onCompleted();

            yield break;
        }

        /// <summary>
        /// Indexed variant: onNext also receives the item's zero-based position.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Do<TSource>(this IEnumerable<TSource> source, Action<TSource, int> onNext, Action<Exception> onError)
        {
            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            if (onNext == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnNext);
            }

            if (onError == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnError);
            }

            return _Do(source, onNext, onError, () => { });
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Do<TSource>(this IEnumerable<TSource> source, Action<TSource, int> onNext, Action<Exception> onError, Action onCompleted)
        {
            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            if (onNext == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnNext);
            }

            if (onError == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnError);
            }

            if (onCompleted == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnCompleted);
            }

            return _Do(source, onNext, onError, onCompleted);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private static IEnumerable<TSource> _Do<TSource>(IEnumerable<TSource> source, Action<TSource, int> onNext, Action<Exception> onError, Action onCompleted)
        {
            int i;

            i = 0;
            foreach (TSource item in source)
            {
                try
                {
                    // checked makes the position throw OverflowException past int.MaxValue items
                    // instead of wrapping to a negative number.
                    onNext(item, checked(i++));
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    onError(ex);
                    throw;
                }

                yield return item;
            }

            onCompleted();

            yield break;
        }

        /// <summary>
        /// Yields the source items, then the values in order: for [a] and values b, c the result is
        /// a, b, c. Only source is checked, and only once enumeration starts.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> EndWith<TSource>(this IEnumerable<TSource> source, params TSource[] values)
        {
            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            foreach (TSource item in source)
                yield return item;

            foreach (TSource value in values)
                yield return value;

            yield break;
        }

        /// <summary>
        /// Calls action with each item and its zero-based index, in source order.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void ForEach<TSource>(IEnumerable<TSource> source, Action<TSource, int> action)
        {
            int i;

            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            if (action == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgAction);
            }

            i = 0;

            foreach (TSource item in source)
            {
                action(item, checked(i++));
            }
        }

        /// <summary>
        /// Each returned Task is dropped: the loop moves on as soon as action returns, whether or
        /// not its Task has finished.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void ForEach<TSource>(IEnumerable<TSource> source, Func<TSource, Task> action)
        {
            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            if (action == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgAction);
            }

            foreach (TSource item in source)
            {
                action(item);
            }
        }

        /// <summary>
        /// Same as the overload above, with a zero-based index passed alongside each item.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void ForEach<TSource>(IEnumerable<TSource> source, Func<TSource, int, Task> action)
        {
            int i;

            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            if (action == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgAction);
            }

            i = 0;

            foreach (TSource item in source)
            {
                action(item, checked(i++));
            }
        }

        /// <summary>
        /// The only ForEach callable as an extension method. AddRange, the distinct adders and
        /// ToBlockingCollection all pass through it.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void ForEach<TSource>(this IEnumerable<TSource> source, Action<TSource> action)
        {
            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            if (action == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgAction);
            }

            foreach (TSource item in source)
            {
                action(item);
            }
        }

        /// <summary>
        /// Splits source into arrays of count items each. A fresh array is allocated after each
        /// yield, so callers may keep earlier chunks. When the length is not a multiple of count,
        /// the last array still has count slots and its tail keeps default values: five items with
        /// count 2 give [a, b], [c, d], [e, default].
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource[]> GroupEvery<TSource>(IEnumerable<TSource> source, int count)
        {
            int i;
            TSource[] ar;

            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            if (count <= 0)
            {
                throw new ArgumentOutOfRangeException(MyProject.Res.ArgCount);
            }

            i = 0;
            ar = new TSource[count];
            foreach (TSource item in source)
            {
                ar[checked(i++)] = item;
                if (i == count)
                {
                    yield return ar;
                    i = 0;
                    ar = new TSource[count];
                }
            }

            // i is non-zero only when a partial chunk is pending, so an empty source yields
            // nothing.
            if (i != 0)
            {
                yield return ar;
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int IndexOf<TSource>(IEnumerable<TSource> source, TSource value)
        {
            return IndexOf(source, value, EqualityComparer<TSource>.Default);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int IndexOf<TSource>(IEnumerable<TSource> source, TSource value, IEqualityComparer<TSource> comparer)
        {
            return IndexOf(source, value, 0, comparer);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int IndexOf<TSource>(IEnumerable<TSource> source, TSource value, int startIndex)
        {
            return IndexOf(source, value, startIndex, EqualityComparer<TSource>.Default);
        }

        /// <summary>
        /// Counts every item from position 0 but only compares once the index reaches startIndex,
        /// so a negative startIndex searches from the start. Returns the first match's position, or
        /// -1 if there is none. For [a, b, a], value a and startIndex 1, the answer is 2.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int IndexOf<TSource>(IEnumerable<TSource> source, TSource value, int startIndex, IEqualityComparer<TSource> comparer)
        {
            int i;

            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            i = 0;

            foreach (TSource s in source)
            {
                if (i >= startIndex && comparer.Equals(s, value))
                {
                    return i;
                }
                i = checked(i + 1);
            }

            return -1;
        }

        /// <summary>
        /// Reads at most one item, and disposes the enumerator afterwards when it implements
        /// IDisposable.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool IsNullOrEmpty(IEnumerable source)
        {
            if (source == null)
                return true;

            IEnumerator enumerator = source.GetEnumerator();
            using (enumerator as IDisposable)
                return !enumerator.MoveNext();
        }

        /// <summary>
        /// True for null, for an empty sequence (All over nothing is true), and when every element
        /// is blank. OfType&lt;object&gt; drops null elements, so they never make the result false.
        /// Nested enumerables are checked recursively, and any other element makes the result
        /// false.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool IsNullOrWhiteSpace(IEnumerable source)
        {
            bool ret;

            if (source == null)
            {
                ret = true;
            }
            else
            {
                ret = source.OfType<object>().All((o) =>
                {
                    bool _ret;

                    // A string element is itself enumerable and is judged by its characters, so
                    // only an empty string counts as blank here.
                    var qIEn = o as IEnumerable;
                    if (qIEn != null)
                    {
                        _ret = IsNullOrWhiteSpace(qIEn);
                    }
                    else
                    {
                        _ret = o == null;
                    }

                    return _ret;
                });
            }

            return ret;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int LastIndexOf<TSource>(IEnumerable<TSource> source, TSource value)
        {
            return LastIndexOf(source, value, EqualityComparer<TSource>.Default);
        }

        /// <summary>
        /// Materializes the reversed source and scans it front to back, mapping each reversed
        /// position back to the original one. For [a, b, a] and value a, the reversed array matches
        /// at 0, which is reported as 2. An empty source never enters the loop and returns -1.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int LastIndexOf<TSource>(IEnumerable<TSource> source, TSource value, IEqualityComparer<TSource> comparer)
        {
            TSource[] others;
            int i;
            int _i;

            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            others = source.Reverse().ToArray();
            // Starts at the original index of the first reversed element, which is the last
            // position.
            i = checked((int)Math.Round(others.Length - 1d));

            _i = 0;

            while (_i < others.Length)
            {
                if (comparer.Equals(others[_i], value))
                {
                    return i;
                }
                i = checked(i - 1);
                checked
                {
                    _i += 1;
                }
            }

            return -1;
        }

        /// <summary>
        /// Pairs each older item with the first newer item that object.Equals finds equal to it. A
        /// match yields patchFunc(older, newer); otherwise the older item is yielded itself. All
        /// newer items are then appended, matched ones included: olders [A, B] and newers [B2, C],
        /// with B2 equal to B, give A, patchFunc(B, B2), B2, C.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Patch<TSource>(IEnumerable<TSource> oldersSource, IEnumerable<TSource> newersSource, Func<TSource, TSource, TSource> patchFunc)
        {
            List<TSource> _newers;

            if (oldersSource == null)
            {
                throw new ArgumentNullException(CustTypes.Res.ArgOldersSource);
            }

            if (newersSource == null)
            {
                throw new ArgumentNullException(CustTypes.Res.ArgNewesrSource);
            }

            if (patchFunc == null)
            {
                throw new ArgumentNullException(CustTypes.Res.ArgPatchFunc);
            }

            // Copied once, so the newer items can be searched for every older item and replayed at
            // the end.
            _newers = newersSource.ToList();

            foreach (TSource older in oldersSource)
            {
                TSource _newer = default;

                _newer = _newers.FirstOrDefault((souce) =>
                                                    {
                                                        return object.Equals(souce, older);
                                                    });
                if (_newer == null)
                {
                    yield return older;
                }
                else
                {
                    yield return patchFunc(older, _newer);
                }
            }

            foreach (TSource r in _newers)
                yield return r;

            yield break;
        }

        /// <summary>
        /// Holds items back in a queue and releases the oldest whenever more than count are
        /// buffered, so the final count items are never yielded. For 1 to 5 with count 2 the result
        /// is 1, 2, 3; count 0 passes each item straight through.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> SkipLast<TSource>(this IEnumerable<TSource> source, int count)
        {
            Queue<TSource> queue;

            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            if (count < 0)
            {
                throw new ArgumentOutOfRangeException(MyProject.Res.ArgCount);
            }

            queue = new Queue<TSource>();
            foreach (TSource item in source)
            {
                queue.Enqueue(item);
                if (queue.Count > count)
                {
                    yield return queue.Dequeue();
                }
            }

            yield break;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> StartWith<TSource>(this IEnumerable<TSource> source, params TSource[] values)
        {
            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            foreach (TSource value in values)
                yield return value;

            foreach (TSource item in source)
                yield return item;

            yield break;
        }

        /// <summary>
        /// Keeps a sliding window of the last count items and yields them in their original order,
        /// but only after source ends. For 1 to 5 with count 2 the result is 4, 5. A source shorter
        /// than count yields all of its items.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> TakeLast<TSource>(this IEnumerable<TSource> source, int count)
        {
            Queue<TSource> queue;

            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            if (count < 0)
            {
                throw new ArgumentOutOfRangeException(MyProject.Res.ArgCount);
            }

            // Without this exit, count 0 would make the window step call Dequeue on an empty
            // queue, which throws.
            if (count == 0)
                yield break;

            queue = new Queue<TSource>(count);
            foreach (TSource item in source)
            {
                if (queue.Count >= count)
                {
                    queue.Dequeue();
                }

                queue.Enqueue(item);
            }

            while (queue.Count > 0)
            {
                yield return queue.Dequeue();
            }

            yield break;
        }

        /// <summary>
        /// Folds each item into the accumulator and yields the item while predicate holds for the
        /// updated value. The item that makes predicate fail is folded in but not yielded, and
        /// enumeration stops there. With seed 0, addition and acc &lt;= 5 over 2, 3, 4, the result
        /// is 2, 3.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> TakeWhileAggregate<TSource, TAccumulate>(this IEnumerable<TSource> source, TAccumulate seed, Func<TAccumulate, TSource, TAccumulate> func, Func<TAccumulate, Boolean> predicate)
        {
            TAccumulate accumulator;

            if (source == null)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            accumulator = seed;
            foreach (TSource item in source)
            {
                accumulator = func(accumulator, item);
                if (!predicate(accumulator))
                {
                    break;
                }

                yield return item;
            }

            yield break;
        }

        /// <summary>
        /// Fills a new BlockingCollection, backed by the default ConcurrentQueue, so items keep
        /// source order. CompleteAdding is not called: the caller can add more items, and a
        /// consumer calling Take on an empty collection blocks until an item is added.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static BlockingCollection<TSource> ToBlockingCollection<TSource>(this IEnumerable<TSource> source)
        {
            BlockingCollection<TSource> ret;

            ret = new BlockingCollection<TSource>();
            ForEach(source, ret.Add);
            return ret;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string ToString<TSource>(IEnumerable<TSource> source, string separator)
        {
            // Null items become empty strings, and all others are converted with the invariant
            // culture, so 1.5 is written as "1.5" whatever the current culture. For [1, null, 2]
            // and separator "," the result is "1,,2".
            return string.Join(separator, source.Select((item) =>
                                                           {
                                                               return item == null ? "" : Convert.ToString(item, CultureInfo.InvariantCulture);
                                                           }));
        }
    }
}
