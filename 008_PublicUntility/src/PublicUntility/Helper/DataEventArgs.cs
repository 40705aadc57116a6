/*
 * Event argument types that carry one value, or an old and a new value, plus non-generic static
 * classes whose Create methods let the compiler infer the type arguments from the values passed.
 */
using System;

namespace PublicUntility.Helper
{
    public class DataEventArgs<TData> : EventArgs
    {
        public TData Data { get; set; }

        /// <summary>
        /// An omitted argument gives default(TData): null for reference types, 0 for int.
        /// </summary>
        public DataEventArgs(TData data = default(TData))
        {
            this.Data = data;
        }
    }

    public static class DataEventArgs
    {
        public static DataEventArgs<TData> Create<TData>(TData data = default(TData))
        {
            return new DataEventArgs<TData>(data);
        }
    }

    public class DataChangedEventArgs<TData> : DataChangedEventArgs<TData, TData>
    {
        /// <summary>
        /// Old and new values share one type. The constructors are internal, so code outside the
        /// assembly gets instances through DataChangedEventArgs.Create.
        /// </summary>
        internal DataChangedEventArgs(TData oldData = default(TData), TData newData = default(TData))
            : base(oldData, newData)
        { }
    }

    public class DataChangedEventArgs<TOld, TNew> : EventArgs
    {
        public TNew NewData { get; set; }

        public TOld OldData { get; set; }

        internal DataChangedEventArgs(TOld oldData = default(TOld), TNew newData = default(TNew))
        {
            this.OldData = oldData;
            this.NewData = newData;
        }
    }

    public static class DataChangedEventArgs
    {
        public static DataChangedEventArgs<TData> Create<TData>(TData oldData = default(TData),
                                                                TData newData = default(TData))
        {
            // E.g. Create(1, 2) infers int and yields OldData 1 and NewData 2.
            return new DataChangedEventArgs<TData>(oldData, newData);
        }

        /// <summary>
        /// For values of different types, e.g. CreateDiffTypes("5", 5) gives a string OldData and
        /// an int NewData.
        /// </summary>
        public static DataChangedEventArgs<TOld, TNew> CreateDiffTypes<TOld, TNew>(TOld oldData = default(TOld),
                                                                                   TNew newData = default(TNew))
        {
            return new DataChangedEventArgs<TOld, TNew>(oldData, newData);
        }
    }
}
