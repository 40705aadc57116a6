/*
 * Gives four service types a lazily created instance each. The static fields hold one
 * ContextProvider per type, the static constructor fills them, and properties such as User return
 * the provider's instance. ContextProvider keeps its value in the Visual Basic ContextValue helper
 * rather than in a process-wide field. The first read in a context builds the instance with T's
 * parameterless constructor and stores it there.
 */
namespace ServiceProviders
{
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Runtime.InteropServices;
    
    
    internal sealed partial class MyServices2
    {
        private static readonly ContextProvider<global::ComputerHost.MyComputer> computerProvider;
        private static readonly ContextProvider<global::ApplicationHost.MyApplication> applicationProvider;
        private static readonly ContextProvider<global::Microsoft.VisualBasic.ApplicationServices.User> userProvider;
        private static readonly ContextProvider<global::ServiceProviders.MyServices2.MyWebServices> webServicesProvider;

        /// <summary>
        /// The static constructor runs before the first access to any static member of MyServices2,
        /// so every provider already exists when a property getter reads it.
        /// </summary>
        static MyServices2()
        {
            computerProvider = new ContextProvider<global::ComputerHost.MyComputer>();
            applicationProvider = new ContextProvider<global::ApplicationHost.MyApplication>();
            userProvider = new ContextProvider<global::Microsoft.VisualBasic.ApplicationServices.User>();
            webServicesProvider = new ContextProvider<global::ServiceProviders.MyServices2.MyWebServices>();
        }
        
        [global::System.Diagnostics.DebuggerHiddenAttribute()]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.User")]
        internal static Microsoft.VisualBasic.ApplicationServices.User User
        {
            get
            {
                return userProvider.GetInstance();
            }
        }

        [global::System.Runtime.InteropServices.ComVisibleAttribute(false)]
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
        internal sealed class ContextProvider<T> where T : new()
        {
            private readonly global::Microsoft.VisualBasic.MyServices.Internal.ContextValue<T> contextValue;

            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            internal T GetInstance()
            {
                // A null value means nothing is stored for the current context yet. The new
                // instance is written back, so later calls in the same context return that one
                // object instead of building another.
                T instance = contextValue.Value;
                if (instance == null)
                {
                    instance = new T();
                    contextValue.Value = instance;
                }
                return instance;
            }

            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            public ContextProvider()
            {
                // Each provider owns its own ContextValue, so the four service types never share a
                // stored slot.
                contextValue = new global::Microsoft.VisualBasic.MyServices.Internal.ContextValue<T>();
            }
        }
    }
}
