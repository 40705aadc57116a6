/*
 * Rx scheduler for a Windows Forms control that drops work instead of scheduling it when the
 * control has no window handle yet or is being or has been disposed. Both Schedule overloads apply
 * the same check and otherwise defer to ControlScheduler, which posts the work to the control's
 * thread.
 */
using System;
using System.Reactive.Concurrency;
using System.Reactive.Disposables;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace PublicUntility.Helper
{
    public class ControlSchedulerEx : ControlScheduler
    {
        [MethodImpl(MethodImplOptions.NoInlining)]
        public ControlSchedulerEx(Control control) : base(control)
        {
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public override IDisposable Schedule<TState>(TState state, Func<IScheduler, TState, IDisposable> action)
        {
            // In this case the action never runs, and the caller gets a new disposable that is
            // tied to nothing, so disposing it cancels nothing.
            if (Control == null ||
                !Control.IsHandleCreated ||
                Control.Disposing ||
                Control.IsDisposed)
            {
                return new SingleAssignmentDisposable();
            }

            return base.Schedule(state, action);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public override IDisposable Schedule<TState>(TState state, TimeSpan dueTime, Func<IScheduler, TState, IDisposable> action)
        {
            // The control state is checked once, at scheduling time; a control disposed before
            // dueTime elapses is not checked again here.
            if (Control == null ||
                !Control.IsHandleCreated ||
                Control.Disposing ||
                Control.IsDisposed)
            {
                return new SingleAssignmentDisposable();
            }

            return base.Schedule(state, dueTime, action);
        }
    }
}
