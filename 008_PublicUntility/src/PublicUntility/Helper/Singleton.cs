using System;
using System.Security.Cryptography;
using Microsoft.VisualBasic;
using System.Security.Permissions;
using System.Windows.Forms;
using System.Security.Principal;
using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.CompilerServices;
using System.Threading;
using PublicUntility.Extension;
namespace PublicUntility.Helper
{
    /// <summary>
    /// Singleton class
    /// </summary>
    /// <remarks>
    /// 20170509: Singleton<T> is not thread safe? => Singleton<T> is thread safe
    /// </remarks>
    public class Singleton<T> where T : class
    {
        /// <summary>
        /// Each closed type T gets its own instance and lock.
        /// </summary>
        private static T _instance;
        private static readonly ReaderWriterLockSlim _lock;
        /// <summary>
        /// Initializes a new instance of the <see cref="Singleton{T}" /> class.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public Singleton()
        {
        }
        /// <summary>
        /// Initializes the <see cref="Singleton{T}" /> class.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        static Singleton()
        {
            _lock = new ReaderWriterLockSlim();
        }
        /// <summary>
        /// Creates the instance.
        /// </summary>
        /// <param name="parameters">The parameters.</param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        static T CreateInstance_private(params object[] parameters)
        {
            // The null check is repeated under the write lock, so two threads that both saw no
            // instance create only one.
            _lock.EnterWriteLock();
            try
            {
                // The parameters are used only when the instance is created. Arguments passed on
                // later calls are ignored.
                if (_instance == null)
                    _instance = typeof(T).CreateInstance(parameters) as T;
            }
            catch (Exception localException)
            {
                // A failure while constructing is discarded. The caller then gets null, and the
                // next call tries to create the instance again.
                ProjectData.SetProjectError(localException);
                ProjectData.ClearProjectError();
            }
            finally
            {
                _lock.ExitWriteLock();
            }
            // This is read after the write lock is released, so a concurrent Release can make the
            // result null.
            return GetInstance_private();
        }
        /// <summary>
        /// Gets the instance.
        /// </summary>
        /// <param name="parameters">The parameters.</param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static T GetInstance(params object[] parameters)
        {
            T v = GetInstance_private();
            if (v != null)
            {
                return v;
            }
            else
            {
                // Creation takes the write lock only on this path. Calls that find an existing
                // instance take only the read lock.
                return CreateInstance_private(parameters);
            }
        }
        /// <summary>
        /// Gets the instance_private.
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        static T GetInstance_private()
        {
            _lock.EnterReadLock();
            T ret;
            try
            {
                ret = _instance;
            }
            finally
            {
                _lock.ExitReadLock();
            }
            return ret;
        }
        /// <summary>
        /// 釋放執行個體
        /// </summary>
        /// <param name="dispose"></param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Release(bool dispose = true)
        {
            _lock.EnterWriteLock();
            // The instance is captured under the lock but disposed after the lock is released.
            // This keeps a Dispose that touches this Singleton from re-entering the non-recursive
            // lock.
            var v = _instance as System.IDisposable;
            try
            {
                _instance = default(T);
            }
            finally
            {
                _lock.ExitWriteLock();
            }
            // With dispose false, disposing the released instance is left to the caller.
            if (dispose && v != null)
            {
                v.Dispose();
            }
        }
        /// <summary>
        /// 獲取是否已存在實體物件
        /// </summary>
        /// <value>
        ///   <c>true</c> if this instance has instance; otherwise, <c>false</c>.
        /// </value>
        public static bool HasInstance { [MethodImpl(MethodImplOptions.NoInlining)] get { return !object.ReferenceEquals(GetInstance_private(), null); } }
        /// <summary>
        /// 獲取實體物件，若不存在則建立。
        /// </summary>
        /// <value>
        /// The instance.
        /// </value>
        public static T Instance { [MethodImpl(MethodImplOptions.NoInlining)] get { return GetInstance(); } }
    }
}
