/*
 * Runs delegates either on the calling thread or through the stored SynchronizationContext. The
 * Post methods queue the work and return at once, and the Send methods wait until the context has
 * run it. When the context is null, every method invokes the delegate inline instead.
 */
using System;
using System.Threading;

namespace PublicUntility.Helper
{
    public class SynchronizationContextBase : ISynchronizationContext
    {
        public SynchronizationContext SynchronizationContext { get; set; }

        public SynchronizationContextBase(SynchronizationContext synchronizationContext)
        {
            SynchronizationContext = synchronizationContext;
        }

        public void ExecutePost(Action action)
        {
            if (SynchronizationContext == null) action();
            else SynchronizationContext.Post((d) => { action(); }, null);
        }

        public void ExecutePost<T>(Action<T> action, T state = default(T))
        {
            // With no context the state goes straight to the delegate; otherwise it travels as the
            // context's object state and is cast back to T inside the callback.
            if (SynchronizationContext == null) action(state);
            else SynchronizationContext.Post((d) => { action((T)d); }, state);
        }

        public void ExecuteSend(Action action)
        {
            if (SynchronizationContext == null) action();
            else SynchronizationContext.Send((d) => { action(); }, null);
        }

        public void ExecuteSend<T>(Action<T> action, T state = default(T))
        {
            if (SynchronizationContext == null) action(state);
            else SynchronizationContext.Send((d) => { action((T)d); }, state);
        }
    }
}
