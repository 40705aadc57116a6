using System;
using System.ComponentModel;
using System.Security.Cryptography;
using Microsoft.VisualBasic;
using System.Security.Permissions;
using System.Windows.Forms;
using System.Threading;
using System.Security.Principal;
using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.CompilerServices;
using PublicUntility.Extension;
namespace PublicUntility.Helper
{
    /// <summary>
    /// Sync binding source class
    /// </summary>
    public class SyncBindingSource : BindingSource
    {
        /// <summary>
        /// This is captured at construction. Setting it to null raises events on the calling
        /// thread.
        /// </summary>
        public SynchronizationContext SynchronizationContext { [MethodImpl(MethodImplOptions.NoInlining)] get; [MethodImpl(MethodImplOptions.NoInlining)] set; }
        /// <summary>
        /// Initializes a new instance of the <see cref="SyncBindingSource"/> class.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public SyncBindingSource()
        {
            // On a Windows Forms UI thread this is that thread's context. On a thread without one
            // it is null, and events are raised directly.
            SynchronizationContext = SynchronizationContext.Current;
        }
        /// <summary>
        /// Initializes a new instance of the <see cref="BindingSource"/> class using the specified <see cref="T:System.ComponentModel.IContainer"/> component.
        /// </summary>
        /// <param name="container">The <see cref="T:System.ComponentModel.IContainer"/> component to encapsulate to encapsulate the new <see cref="BindingSource"/>.</param>
        /// <exception cref="ArgumentNullException">The <see cref="IContainer"/> argument is null.</exception>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public SyncBindingSource(IContainer container)
            : base(container)
        {
            SynchronizationContext = SynchronizationContext.Current;
        }
        /// <summary>
        /// Raises the <see cref="BindingSource.ListChanged"/> event.
        /// </summary>
        /// <param name="e">A <see cref="ListChangedEventArgs"/>  that contains the event data.</param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        protected override void OnListChanged(ListChangedEventArgs e)
        {
            if (SynchronizationContext == null)
            {
                base.OnListChanged(e);
            }
            else
            {
                try
                {
                    // Send blocks the caller until the handlers have run on the context's thread.
                    this.SynchronizationContext.Send((arg) => base.OnListChanged(arg as ListChangedEventArgs), e);
                }
                catch (Exception localException1)
                {
                    // If Send throws, the event is raised again on the current thread. Any
                    // exception from that second attempt is discarded, so a list change never
                    // fails because of a handler.
                    ProjectData.SetProjectError(localException1);
                    try
                    {
                        base.OnListChanged(e);
                    }
                    catch (Exception localException)
                    {
                        ProjectData.SetProjectError(localException);
                        ProjectData.ClearProjectError();
                    }
                    ProjectData.ClearProjectError();
                }
            }
        }
    }
}
