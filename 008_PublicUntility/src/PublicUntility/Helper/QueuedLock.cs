/*
 * Makes threads pass through a critical section in the order they called Enter. Each caller draws
 * a ticket from _key, then waits on the monitor until _turn matches it. Exit advances _turn and
 * wakes all waiters.
 */
using System.Security.Cryptography;
using Microsoft.VisualBasic;
using System.Security.Permissions;
using System.Security.Principal;
using System.Runtime.CompilerServices;
using System.Threading;
namespace PublicUntility.Helper
{
    /// <summary>
    /// QueuedLock 使可以實作 FIFO 行為的執行緒所描述的內容
    /// 此行為可用來解決匯流排競爭問題
    /// </summary>
    public class QueuedLock
    {
        private readonly object _lock;
        private int _key;
        private int _turn;
        /// <summary>
        /// Initializes a new instance of the <see cref="QueuedLock"/> class.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public QueuedLock()
        {
            // The first Interlocked.Increment of _key returns 1, so the first caller proceeds
            // without waiting.
            _turn = 1;
            _lock = new object();
        }
        /// <summary>
        /// 進入限制式區域
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public void Enter()
        {
            int myKey = Interlocked.Increment(ref _key);
            Monitor.Enter(_lock);
            while (myKey != _turn)
            {
                // Wait releases the monitor so the current holder can reach Exit.
                Monitor.Wait(_lock);
            }
        }
        /// <summary>
        /// 退出限制式區域
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public void Exit()
        {
            Interlocked.Increment(ref _turn);
            // Every waiter is woken because only the one whose ticket now matches _turn may
            // continue.
            Monitor.PulseAll(_lock);
            // Must run on the thread that completed Enter, since Monitor.Exit requires owning the
            // lock.
            Monitor.Exit(_lock);
        }
    }
}
