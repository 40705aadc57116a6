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
        /// This is an iterator, so the null check runs on the first MoveNext and not at the call.
        /// The same holds for every method here that uses yield.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> AddHead<TSource>(this IEnumerable<TSource> source, TSource head)
        {
            bool IsNull;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            // The head item is yielded first, and the source items follow in their own order.
            yield return head;

            foreach (TSource s in source)
            {
                yield return s;
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void AddRange<TCollection, TItem>(TCollection list, IEnumerable<TItem> objects) where TCollection : ICollection<TItem>
        {
            ForEach(objects, list.Add);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void AddRangeDistinct<TCollection, TItem>(TCollection list, IEnumerable<TItem> objects, IEqualityComparer<TItem> comparer = null) where TCollection : ICollection<TItem>
        {
            // Duplicates within the input are removed first. Each remaining item is then added
            // only if the list does not already hold an equal item. A null comparer means default
            // equality in both steps.
            ForEach(Enumerable.Distinct(objects, comparer), (item) =>
                {
                    bool NotContains = !list.Contains(item, comparer);

                    if (NotContains)
                    {
                        list.Add(item);
                    }
                });
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void AddRangeObjects<TBindingSource, TItem>(TBindingSource bindingSource, IEnumerable<TItem> objects) where TBindingSource : BindingSource
        {
            ForEach(objects, (item) => bindingSource.Add(item));
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void AddRangeObjectsDistinct<TBindingSource, TItem>(TBindingSource bindingSource, IEnumerable<TItem> objects, IEqualityComparer<TItem> comparer = null) where TBindingSource : BindingSource
        {
            ForEach(Enumerable.Distinct(objects, comparer), (item) =>
                {
                    // BindingSource is not generic, so only its items of type TItem are compared.
                    // Items of any other type never count as duplicates.
                    bool Contains = comparer != null;
                    if (Contains)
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
        /// This is not an iterator, so a null argument throws at the call itself. The concatenation
        /// is still deferred.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Concat<TSource>(IEnumerable<IEnumerable<TSource>> sources)
        {
            bool IsNull;

            IsNull = sources == null;
            if (IsNull)
            {
                throw new ArgumentNullException(CustTypes.Res.ArgSources);
            }

            return _Concat(sources);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Concat<TSource>(params IEnumerable<TSource>[] sources)
        {
            bool IsNull;

            IsNull = sources == null;
            if (IsNull)
            {
                throw new ArgumentNullException(CustTypes.Res.ArgSources);
            }

            return _Concat(sources);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private static IEnumerable<TSource> _Concat<TSource>(IEnumerable<IEnumerable<TSource>> source)
        {
            IEnumerable<IEnumerable<TSource>> _source;

            _source = source;
            // Each inner sequence is copied to an array before any of its items are yielded, so
            // one inner sequence is read in full before its first item appears.
            return _source.SelectMany((items) => items.ToArray());
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool ContainsAtLeast<TSource>(this IEnumerable<TSource> source, int count)
        {
            bool IsNull;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            // Take stops reading after count items, so an unbounded source can still be tested.
            // For example, count 3 over 10 items reads only 3.
            return source.Take(count).Select((t) => t).Count() == count;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Distinct<TSource, TKey>(this IEnumerable<TSource> source, Func<TSource, TKey> keySelector, IEqualityComparer<TKey> comparer = null)
        {
            bool IsNull;
            HashSet<TKey> list;
            object _comparer;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            IsNull = keySelector == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgKeySelector);
            }

            _comparer = comparer;
            IsNull = _comparer == null;
            if (IsNull)
            {
                _comparer = EqualityComparer<TKey>.Default;
            }

            // The set holds every key seen so far. Add returns false for a repeated key, so only
            // the first item for each key is yielded and input order is kept.
            list = new HashSet<TKey>((IEqualityComparer<TKey>)_comparer);
            foreach (TSource s in source)
            {
                if (!(bool)list.Add(keySelector(s)))
                    continue;
                yield return s;
            }

            yield break;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Distinct<TSource>(this IEnumerable<TSource> source, Func<TSource, TSource, bool> equals, Func<TSource, int> getHashCode = null)
        {
            IEnumerable<TSource> ret;

            ret = source.Distinct(EqualityComparerHelper<TSource>.CreateComparer(equals, getHashCode));
            return ret;
        }

        /// <summary>
        /// Builds IEqualityComparer instances from delegates, either by comparing a projected key
        /// or by calling a supplied equality function.
        /// </summary>
        public sealed class EqualityComparerHelper<TSource>
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            private EqualityComparerHelper()
            {
            }

            [MethodImpl(MethodImplOptions.NoInlining)]
            public static IEqualityComparer<TSource> CreateComparer<TKey>(Func<TSource, TKey> keySelector, IEqualityComparer<TKey> comparer = null)
            {
                IEqualityComparer<TSource> ret;

                ret = new DelegateEqualityComparer<TKey>(keySelector, comparer);
                return ret;
            }

            [MethodImpl(MethodImplOptions.NoInlining)]
            public static IEqualityComparer<TSource> CreateComparer(Func<TSource, TSource, bool> equals, Func<TSource, int> getHashCode = null)
            {
                IEqualityComparer<TSource> ret;

                ret = new DelegateEqualityComparer<TSource>(equals, getHashCode);
                return ret;
            }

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
                    var argicmp = _cmp == null;
                    if (argicmp)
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
                    bool IsNotValueType;
                    bool IsNull;

                    IsNotValueType = !typeof(TSource).IsValueType;
                    if (IsNotValueType)
                    {
                        // For reference types, two identical references count as equal before any
                        // delegate runs, so the delegates are not called when both arguments are null.
                        IsNull = object.ReferenceEquals(x, y);
                        if (IsNull)
                        {
                            ret =  true;
                            return ret;
                        }

                        // Exactly one null argument makes the pair unequal, so the key selector
                        // and equality function never receive null for reference types.
                        IsNull = x == null || y == null;
                        if (IsNull)
                        {
                            ret = false;
                            return ret;
                        }
                    }

                    // A key selector takes precedence. Without one, the equality delegate is used,
                    // and object.Equals is used when that delegate is also absent.
                    var argnotnull = KeySelector != null;
                    if (argnotnull)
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
                    bool IsValueType;
                    bool IsNull;

                    // The flag is true for reference types, so only those can reach the null-item
                    // branch. Value types go straight to the key or hash function.
                    IsValueType = !typeof(TSource).IsValueType;
                    if (IsValueType)
                    {
                        IsNull = item == null;
                    }
                    else
                    {
                        IsNull = false;
                    }

                    var arg = IsNull;
                    if (arg)
                    {
                        ret = RuntimeHelpers.GetHashCode(null);
                    }
                    else
                    {
                        // The hash follows the same order of precedence as Equals: key selector,
                        // then the hash delegate, then the identity hash from RuntimeHelpers.
                        var argKeySel = KeySelector != null;
                        if (argKeySel)
                        {
                            ret = InnerComparer.GetHashCode(KeySelector(item));
                        }
                        else
                        {
                            // With no hash delegate, items share one hash when an equality delegate
                            // is given, so that delegate decides every pair. Without either delegate,
                            // each reference hashes by identity.
                            var arghash = HashFunc == null;
                            if (arghash)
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
        /// The arguments are checked eagerly. The returned sequence runs onNext on each item as it
        /// is enumerated, just before yielding it.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Do<TSource>(this IEnumerable<TSource> source, Action<TSource> onNext, Action<Exception> onError)
        {
            bool IsNull;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            IsNull = onNext == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnNext);
            }

            IsNull = onError == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnError);
            }

            return _Do(source, onNext, onError, () => { });
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Do<TSource>(this IEnumerable<TSource> source, Action<TSource> onNext, Action<Exception> onError, Action onCompleted)
        {
            bool IsNull;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            IsNull = onNext == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnNext);
            }

            IsNull = onError == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnError);
            }

            IsNull = onCompleted == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnCompleted);
            }

            return _Do(source, onNext, onError, onCompleted);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private static IEnumerable<TSource> _Do<TSource>(IEnumerable<TSource> source, Action<TSource> onNext, Action<Exception> onError, Action onCompleted)
        {
            Exception ex;

            foreach (TSource item in source)
            {
                try
                {
                    // When onNext throws, onError receives the exception first and the exception
                    // is then rethrown, which ends the enumeration. The item that failed is not
                    // yielded.
                    onNext(item);
                }
                catch (Exception exception1)
                {
                    // This records the exception in the Visual Basic runtime error state before
                    // onError runs.
                    ProjectData.SetProjectError(exception1);
                    ex = exception1;
                    onError(ex);
                    throw;
                }

                yield return item;
            }

            // onCompleted runs only after the source is read to the end. It does not run if the
            // consumer stops early or if an exception escapes.
            onCompleted();

            yield break;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Do<TSource>(this IEnumerable<TSource> source, Action<TSource, int> onNext, Action<Exception> onError)
        {
            bool IsNull;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            IsNull = onNext == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnNext);
            }

            IsNull = onError == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnError);
            }

            return _Do(source, onNext, onError, () => { });
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Do<TSource>(this IEnumerable<TSource> source, Action<TSource, int> onNext, Action<Exception> onError, Action onCompleted)
        {
            bool IsNull;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            IsNull = onNext == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnNext);
            }

            IsNull = onError == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnError);
            }

            IsNull = onCompleted == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgOnCompleted);
            }

            return _Do(source, onNext, onError, onCompleted);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private static IEnumerable<TSource> _Do<TSource>(IEnumerable<TSource> source, Action<TSource, int> onNext, Action<Exception> onError, Action onCompleted)
        {
            int i;
            Exception ex;

            i = 0;
            foreach (TSource item in source)
            {
                try
                {
                    // The index counts every item passed to onNext, starting at 0. The checked
                    // increment throws OverflowException after int.MaxValue items.
                    onNext(item, checked(i++));
                }
                catch (Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    ex = exception1;
                    onError(ex);
                    throw;
                }

                yield return item;
            }

            onCompleted();

            yield break;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> EndWith<TSource>(this IEnumerable<TSource> source, params TSource[] values)
        {
            bool IsNull;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            // The source is read in full before the extra values follow, so an unbounded source
            // never reaches them.
            foreach (TSource item in source)
                yield return item;

            var arg0 = values;
            foreach (TSource value in arg0)
                yield return value;

            yield break;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void ForEach<TSource>(IEnumerable<TSource> source, Action<TSource, int> action)
        {
            bool IsNull;
            int i;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            IsNull = action == null;
            if (IsNull)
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
        /// Each returned Task is neither awaited nor kept. The loop only starts the actions one
        /// after another, and their faults go unobserved here.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void ForEach<TSource>(IEnumerable<TSource> source, Func<TSource, Task> action)
        {
            bool IsNull;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            IsNull = action == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgAction);
            }

            foreach (TSource item in source)
            {
                action(item);
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void ForEach<TSource>(IEnumerable<TSource> source, Func<TSource, int, Task> action)
        {
            bool IsNull;
            int i;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            IsNull = action == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgAction);
            }

            i = 0;

            foreach (TSource item in source)
            {
                action(item, checked(i++));
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void ForEach<TSource>(this IEnumerable<TSource> source, Action<TSource> action)
        {
            bool IsNull;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            IsNull = action == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgAction);
            }

            foreach (TSource item in source)
            {
                action(item);
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource[]> GroupEvery<TSource>(IEnumerable<TSource> source, int count)
        {
            bool IsNull;

            int i;
            TSource[] ar;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            // A chunk size of zero or less is rejected, since no array of that size could hold an
            // item.
            IsNull = count <= 0;
            if (IsNull)
            {
                throw new ArgumentOutOfRangeException(MyProject.Res.ArgCount);
            }

            i = 0;
            ar = new TSource[count];
            foreach (TSource item in source)
            {
                // Items fill the current array in order. A full array is yielded and a new one is
                // allocated, so callers may keep earlier chunks.
                ar[checked(i++)] = item;
                if (i == count)
                {
                    yield return ar;
                    i = 0;
                    ar = new TSource[count];
                }
            }

            // A trailing partial chunk keeps the full array length, with unfilled slots left at
            // default(TSource). For example, 5 items with count 2 yield [a,b], [c,d] and
            // [e,default].
            if (i != 0)
            {
                yield return ar;
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int IndexOf<TSource>(IEnumerable<TSource> source, TSource value)
        {
            int ret;
            ret = (IndexOf(source, value, EqualityComparer<TSource>.Default));

            return ret;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int IndexOf<TSource>(IEnumerable<TSource> source, TSource value, IEqualityComparer<TSource> comparer)
        {
            int ret;
            ret = (IndexOf(source, value, 0, comparer));
            return ret;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int IndexOf<TSource>(IEnumerable<TSource> source, TSource value, int startIndex)
        {
            int ret;
            ret = (IndexOf(source, value, startIndex, EqualityComparer<TSource>.Default));
            return ret;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int IndexOf<TSource>(IEnumerable<TSource> source, TSource value, int startIndex, IEqualityComparer<TSource> comparer)
        {
            int ret;
            bool IsNull;
            int i;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            // Positions count from the start of the whole sequence, and items before startIndex
            // are still enumerated but not compared. For example, in [x,y,x] with startIndex 1, x
            // is found at 2.
            i = 0;

            foreach (TSource s in source)
            {
                if (i >= startIndex && comparer.Equals(s, value))
                {
                    ret = i;
                    return ret;
                }
                i = checked(i + 1);
            }

            ret = -1;
            return ret;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool IsNullOrEmpty(IEnumerable source)
        {
            if (source == null)
                return true;

            // Only the first item is requested, and the enumerator is disposed when it implements
            // IDisposable.
            IEnumerator enumerator = source.GetEnumerator();
            using (enumerator as IDisposable)
                return !enumerator.MoveNext();
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool IsNullOrWhiteSpace(IEnumerable source)
        {
            bool ret;
            bool IsNull;

            IsNull = source == null;
            if (IsNull)
            {
                ret = true;
            }
            else
            {
                // Nested enumerables are checked recursively, and any other element must be null.
                // A sequence with no elements gives true because All is vacuously true.
                ret = source.OfType<object>().All((o) =>
                {
                    bool _ret;

                    var qIEn = o as IEnumerable;
                    var fenull = qIEn != null;
                    if (fenull)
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
            int ret;
            ret = LastIndexOf(source, value, EqualityComparer<TSource>.Default);
            return ret;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int LastIndexOf<TSource>(IEnumerable<TSource> source, TSource value, IEqualityComparer<TSource> comparer)
        {
            int ret;
            bool IsNull;
            TSource[] others;
            int i;
            TSource[] _others;
            int _i;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            // The source is buffered in reverse, and i walks from the last original index downward
            // in step with _i. For example, with 4 items and a match at reversed position 1, the
            // result is 2.
            others = source.Reverse().ToArray();
            i = checked((int)Math.Round(others.Length - 1d));

            _others = others;
            _i = 0;

            while (_i < _others.Length)
            {
                if (comparer.Equals(_others[_i], value))
                {
                    ret = i;
                    return ret;
                }
                i = checked(i - 1);
                checked
                {
                    _i += 1;
                }
            }
            ret = -1;

            return ret;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> Patch<TSource>(IEnumerable<TSource> oldersSource, IEnumerable<TSource> newersSource, Func<TSource, TSource, TSource> patchFunc)
        {
            bool IsNull;
            List<TSource> _newers;

            IsNull = oldersSource == null;
            if (IsNull)
            {
                throw new ArgumentNullException(CustTypes.Res.ArgOldersSource);
            }

            IsNull = newersSource == null;
            if (IsNull)
            {
                throw new ArgumentNullException(CustTypes.Res.ArgNewesrSource);
            }

            IsNull = patchFunc == null;
            if (IsNull)
            {
                throw new ArgumentNullException(CustTypes.Res.ArgPatchFunc);
            }

            // The newer items are buffered so they can be searched once for every older item and
            // still be yielded at the end.
            _newers = newersSource.ToList();

            foreach (TSource older in oldersSource)
            {
                TSource _newer = default;

                // The match for an older item is the first newer item that object.Equals finds
                // equal to it. When one is found, patchFunc combines the pair in place of the
                // older item.
                _newer = _newers.FirstOrDefault((souce) =>
                                                    {
                                                        bool _ret;

                                                        _ret = object.Equals(souce, older);
                                                        return _ret;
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

            // After the older items, every buffered newer item is yielded as well, including those
            // already used as a patch.
            foreach (TSource r in _newers)
                yield return r;

            yield break;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> SkipLast<TSource>(this IEnumerable<TSource> source, int count)
        {
            bool IsNull;
            Queue<TSource> q;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            IsNull = count < 0;
            if (IsNull)
            {
                throw new ArgumentOutOfRangeException(MyProject.Res.ArgCount);
            }

            // The queue delays output by count items. Only items with at least count successors
            // are released, so with count 2 over 5 items the first 3 are yielded.
            q = new Queue<TSource>();
            foreach (TSource i in source)
            {
                q.Enqueue(i);
                var argq_count_count = q.Count > count;
                if (argq_count_count)
                {
                    yield return q.Dequeue();
                }
            }

            yield break;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> StartWith<TSource>(this IEnumerable<TSource> source, params TSource[] values)
        {
            bool IsNull;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            var arg0 = values;
            // The given values come first, in array order, and are followed by the source items.
            foreach (TSource value in arg0)
                yield return value;

            foreach (TSource item in source)
                yield return item;

            yield break;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> TakeLast<TSource>(this IEnumerable<TSource> source, int count)
        {
            bool IsNull;
            Queue<TSource> queue;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            IsNull = count < 0;
            if (IsNull)
            {
                throw new ArgumentOutOfRangeException(MyProject.Res.ArgCount);
            }

            if (count == 0)
                yield break;

            // The queue keeps at most count of the most recent items. The oldest one is dropped
            // before each new item is enqueued.
            queue = new Queue<TSource>(count);
            foreach (TSource item2 in source)
            {
                var argqueue_count__count = queue.Count >= count;
                if (argqueue_count__count)
                {
                    queue.Dequeue();
                }

                queue.Enqueue(item2);
            }

            // The kept items are released only after the source ends, in their original order.
            while (queue.Count > 0)
            {
                yield return queue.Dequeue();
            }

            yield break;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<TSource> TakeWhileAggregate<TSource, TAccumulate>(this IEnumerable<TSource> source, TAccumulate seed, Func<TAccumulate, TSource, TAccumulate> func, Func<TAccumulate, Boolean> predicate)
        {
            bool IsNull;
            TAccumulate accumulator;

            IsNull = source == null;
            if (IsNull)
            {
                throw new ArgumentNullException(MyProject.Res.ArgSource);
            }

            accumulator = seed;
            foreach (TSource item in source)
            {
                // The item is folded into the accumulator before the test. The first item that
                // fails the predicate is therefore not yielded, though it is in the accumulator.
                // For example, a running sum with seed 0 and a limit of 5 over 2, 3, 4 yields 2
                // and 3.
                accumulator = func(accumulator, item);
                if (!predicate(accumulator))
                {
                    break;
                }

                yield return item;
            }

            yield break;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static BlockingCollection<TSource> ToBlockingCollection<TSource>(this IEnumerable<TSource> source)
        {
            BlockingCollection<TSource> ret;

            // Adding is never marked complete on the returned collection, so consumers that wait
            // for completion keep waiting after the items run out.
            ret = new BlockingCollection<TSource>();
            ForEach(source, ret.Add);
            return ret;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string ToString<TSource>(IEnumerable<TSource> source, string separator)
        {
            string ret;

            ret = string.Join(separator, source.Select((item) =>
                                                           {
                                                               string valueStr;

                                                               // Null items become empty text, and other items are
                                                               // formatted with the invariant culture so the output
                                                               // does not depend on the current locale.
                                                               valueStr = item == null ? "" : Convert.ToString(item, CultureInfo.InvariantCulture);
                                                               return valueStr;
                                                           }));
            return ret;
        }
    }
}
