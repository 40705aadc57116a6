using System;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace PublicUntility.Extension
{
    /// <summary>
    /// Extension methods for event raising.
    /// </summary>
    [global::Microsoft.VisualBasic.CompilerServices.StandardModule]
    public static class EventExt
    {
        #region "Extension"
        #region "Delegate"
        /// <summary>
        /// The delegate.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(Action del)
        {
            // A null delegate means no handler is attached, so raising with no listeners does
            // nothing instead of throwing NullReferenceException.
            if (del != null)
            {
                // Invoking a multicast delegate runs every handler in order; an exception from one
                // handler stops the rest and reaches the caller.
                del();
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(CrossAppDomainDelegate del)
        {
            // Same null guard as the other overloads; a null delegate is skipped without error.
            if (del != null)
            {
                // Runs in the current domain; this overload only saves the caller the null check.
                del();
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="arg0">
        /// The arg 0.
        /// </param>
        /// <typeparam name="T">
        /// </typeparam>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise<T>(Action<T> del, T arg0)
        {
            // Because the delegate arrives as a parameter, the null check and the call see the
            // same reference even if the source field changes on another thread.
            if (del != null)
            {
                // arg0 is passed as given; a null argument is not checked here and goes straight
                // to the handlers.
                del(arg0);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="args">
        /// The args.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(AppDomainInitializer del, params string[] args)
        {
            // The null check covers only the delegate; a null args array still reaches the
            // handler.
            if (del != null)
            {
                // With params, a call with no extra arguments passes an empty array, not null.
                del(args);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="result">
        /// The result.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(AsyncCallback del, IAsyncResult result)
        {
            // Lets an async completion callback be optional: a null callback is skipped.
            if (del != null)
            {
                // The callback runs on the calling thread, synchronously.
                del(result);
            }
        }
        #endregion
        #region "Component Model"
        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(RefreshEventHandler del, RefreshEventArgs e)
        {
            // A null handler is skipped; the RefreshEventArgs value is passed unchecked.
            if (del != null)
            {
                // This handler type takes no sender, so only the event arguments are forwarded.
                del(e);
            }
        }
        #endregion
        #region "General Object Model"
        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="arg0">
        /// The arg 0.
        /// </param>
        /// <param name="arg1">
        /// The arg 1.
        /// </param>
        /// <typeparam name="T0">
        /// </typeparam>
        /// <typeparam name="T1">
        /// </typeparam>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise<T0, T1>(Action<T0, T1> del, T0 arg0, T1 arg1)
        {
            // Two-argument generic form; the same rule holds that a null delegate raises nothing.
            if (del != null)
            {
                // Both arguments are forwarded in order with no checks.
                del(arg0, arg1);
            }
        }
        #endregion
        #region "Windows Forms Model"
        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(KeyEventHandler del, object sender, KeyEventArgs e)
        {
            // A null handler means no key listener; nothing is raised.
            if (del != null)
            {
                // Handlers may set Handled or SuppressKeyPress on e, and the caller sees this
                // after the call returns.
                del(sender, e);
            }
        }

        /// <summary>
        /// The event.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(MouseEventHandler del, object sender, MouseEventArgs e)
        {
            // A null handler means no mouse listener; nothing is raised.
            if (del != null)
            {
                // Sender and event arguments are forwarded unchanged.
                del(sender, e);
            }
        }
        #endregion
        #region "EventHandler"
        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(EventHandler del, object sender, EventArgs e)
        {
            // Snapshotting the event field into the parameter is what keeps the null check and the
            // call race-free.
            if (del != null)
            {
                // Callers that have no data usually pass EventArgs.Empty; null is forwarded as
                // given.
                del(sender, e);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        /// <typeparam name="T">
        /// </typeparam>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise<T>(EventHandler<T> del, object sender, T e)
            where T : EventArgs
        {
            // The EventArgs constraint limits T to event-argument types, so this works for any
            // custom EventHandler<T>.
            if (del != null)
            {
                // Handlers may change mutable fields of e, and the caller can read them
                // afterwards.
                del(sender, e);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="args">
        /// The args.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(AssemblyLoadEventHandler del, object sender, AssemblyLoadEventArgs args)
        {
            // A null handler is skipped; nothing is raised.
            if (del != null)
            {
                // Sender and arguments are forwarded unchanged.
                del(sender, args);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(AddingNewEventHandler del, object sender, AddingNewEventArgs e)
        {
            // A null handler is skipped; with no listener the caller's NewObject stays unset.
            if (del != null)
            {
                // A handler may set e.NewObject, and the caller reads it after this returns.
                del(sender, e);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(AsyncCompletedEventHandler del, object sender, AsyncCompletedEventArgs e)
        {
            // A null handler is skipped; nothing is raised.
            if (del != null)
            {
                // Any Error or Cancelled state stays in e; it is not rethrown here.
                del(sender, e);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(CancelEventHandler del, object sender, CancelEventArgs e)
        {
            // With no listener e.Cancel keeps its initial value, so the operation goes ahead.
            if (del != null)
            {
                // Handlers may set e.Cancel; the caller must check it after this call.
                del(sender, e);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(CollectionChangeEventHandler del, object sender, CollectionChangeEventArgs e)
        {
            // A null handler is skipped; nothing is raised.
            if (del != null)
            {
                // Sender and arguments are forwarded unchanged.
                del(sender, e);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(DoWorkEventHandler del, object sender, DoWorkEventArgs e)
        {
            // With no handler no work runs, and e.Result stays unset.
            if (del != null)
            {
                // Runs on the calling thread, not a background thread; handler exceptions reach
                // the caller.
                del(sender, e);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(HandledEventHandler del, object sender, HandledEventArgs e)
        {
            // With no handler e.Handled keeps its initial value.
            if (del != null)
            {
                // Handlers may set e.Handled to stop default processing by the caller.
                del(sender, e);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(ListChangedEventHandler del, object sender, ListChangedEventArgs e)
        {
            // A null handler is skipped; nothing is raised.
            if (del != null)
            {
                // Sender and arguments are forwarded unchanged.
                del(sender, e);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(ProgressChangedEventHandler del, object sender, ProgressChangedEventArgs e)
        {
            // A null handler is skipped; nothing is raised.
            if (del != null)
            {
                // The call is synchronous; no marshaling to a UI thread happens here.
                del(sender, e);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(this PropertyChangedEventHandler del, object sender, PropertyChangedEventArgs e)
        {
            // A null handler is skipped, so a class with no bindings can still raise change
            // notices.
            if (del != null)
            {
                // The property name in e is not checked against the sender.
                del(sender, e);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(this PropertyChangingEventHandler del, object sender, PropertyChangingEventArgs e)
        {
            // A null handler is skipped; nothing is raised.
            if (del != null)
            {
                // Raised before the change, so handlers still see the old value on sender.
                del(sender, e);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(RunWorkerCompletedEventHandler del, object sender, RunWorkerCompletedEventArgs e)
        {
            // A null handler is skipped; nothing is raised.
            if (del != null)
            {
                // Reading e.Result in a handler rethrows a stored error, so such exceptions come
                // out of this call.
                del(sender, e);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="args">
        /// The args.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(ConsoleCancelEventHandler del, object sender, ConsoleCancelEventArgs args)
        {
            // With no handler args.Cancel keeps its initial value.
            if (del != null)
            {
                // Handlers may set args.Cancel to keep the process running.
                del(sender, args);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="args">
        /// The args.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(ResolveEventHandler del, object sender, ResolveEventArgs args)
        {
            // A null handler is skipped; nothing is raised.
            if (del != null)
            {
                // When several handlers are attached, only the last handler's return value reaches
                // here, and it is dropped.
                del(sender, args);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="args">
        /// The args.
        /// </param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise(UnhandledExceptionEventHandler del, object sender, UnhandledExceptionEventArgs args)
        {
            // A null handler is skipped; nothing is raised.
            if (del != null)
            {
                // The handler only observes the exception; raising it here does not handle or stop
                // it.
                del(sender, args);
            }
        }
        #endregion
        #region "Multi-parameterized Events"
        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="arg0">
        /// The arg 0.
        /// </param>
        /// <param name="arg1">
        /// The arg 1.
        /// </param>
        /// <param name="arg2">
        /// The arg 2.
        /// </param>
        /// <typeparam name="T0">
        /// </typeparam>
        /// <typeparam name="T1">
        /// </typeparam>
        /// <typeparam name="T2">
        /// </typeparam>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise<T0, T1, T2>(Action<T0, T1, T2> del, T0 arg0, T1 arg1, T2 arg2)
        {
            // Three-argument form of the same null-guarded call.
            if (del != null)
            {
                // All three arguments are forwarded in order without checks.
                del(arg0, arg1, arg2);
            }
        }

        /// <summary>
        /// The raise.
        /// </summary>
        /// <param name="del">
        /// The del.
        /// </param>
        /// <param name="arg0">
        /// The arg 0.
        /// </param>
        /// <param name="arg1">
        /// The arg 1.
        /// </param>
        /// <param name="arg2">
        /// The arg 2.
        /// </param>
        /// <param name="arg3">
        /// The arg 3.
        /// </param>
        /// <typeparam name="T">
        /// </typeparam>
        /// <typeparam name="T1">
        /// </typeparam>
        /// <typeparam name="T2">
        /// </typeparam>
        /// <typeparam name="T3">
        /// </typeparam>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void Raise<T, T1, T2, T3>(Action<T, T1, T2, T3> del, T arg0, T1 arg1, T2 arg2, T3 arg3)
        {
            // Four-argument form; type parameters T..T3 line up with arg0..arg3.
            if (del != null)
            {
                // All four arguments are forwarded in order without checks.
                del(arg0, arg1, arg2, arg3);
            }
        }
        #endregion
        /// <summary>
        /// Raises the specified del.
        /// </summary>
        /// <param name="del">The del.</param>
        /// <param name="args">The args.</param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void RaiseAny(Delegate del, params object[] args)
        {
            // Fallback for delegate types with no typed overload; a null delegate is skipped.
            if (del != null)
            {
                // Late-bound call: argument count or type mismatches show up only at run time, and
                // handler exceptions arrive wrapped in TargetInvocationException.
                del.DynamicInvoke(args);
            }
        }
        #endregion
    }
}
