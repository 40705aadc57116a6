/*
 * Contract for running callbacks through a settable SynchronizationContext, in Post and Send
 * forms, each with or without a typed state argument that defaults to default(T).
 */
using System;
using System.Threading;

namespace PublicUntility.Helper
{
    /// <summary>
    /// Runs callbacks through a <see cref="System.Threading.SynchronizationContext"/>.
    /// </summary>
    public interface ISynchronizationContext
    {
        SynchronizationContext SynchronizationContext { get; set; }
        void ExecutePost(Action action);
        void ExecutePost<T>(Action<T> action, T state = default(T));
        void ExecuteSend(Action action);
        void ExecuteSend<T>(Action<T> action, T state = default(T));
    }
}
