/*
 * Adds the MyWebServices class and the WebServices and Application properties to MyServices2. Both
 * properties return the instance kept by their ContextProvider. The MyGroupCollection attribute
 * names SoapHttpClientProtocol as the grouped type and names Create__Instance__ and
 * Dispose__Instance__ as its factory and disposal methods.
 */
namespace ServiceProviders {
    using System;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.Remoting;
    
    
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "11.0.0.0")]
    [global::Microsoft.VisualBasic.HideModuleNameAttribute()]
    [global::Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute()]
    internal sealed partial class MyServices2 {
        
        /// <summary>
        ///  This class allows for a web service to be auto created if a variable is not explicitly
        ///  instantiated.
        ///</summary>
        [global::Microsoft.VisualBasic.MyGroupCollectionAttribute("System.Web.Services.Protocols.SoapHttpClientProtocol", "Create__Instance__", "Dispose__Instance__", "")]
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
        internal sealed class MyWebServices {
            
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override bool Equals(object o) {
                // GetObjectValue passes a reference type unchanged and a boxed value type as a
                // copy. base.Equals then compares references, so only the same MyWebServices
                // instance counts as equal.
                return base.Equals(global::System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(o));
            }
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override int GetHashCode() {
                return base.GetHashCode();
            }
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            internal Type GetWrappedType() {
                // Always the MyWebServices type; the class is sealed, so this matches GetType on
                // any instance.
                return typeof(global::ServiceProviders.MyServices2.MyWebServices);
            }
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override string ToString() {
                return base.ToString();
            }
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            private static T Create__Instance__<T>(T instance) 
                        where T : new() {
                // A null argument yields a new T, and any other value is returned as is. For
                // example, passing an existing proxy gives back that proxy, so repeated calls on
                // one variable create only once.
                if ((instance == null)) {
                    return new T();
                }
                else {
                    return instance;
                }
            }
            [global::System.Diagnostics.DebuggerHiddenAttribute()]
            private void Dispose__Instance__<T>(ref T instance) {
                // Only resets the caller's variable through the ref parameter without calling
                // anything on the object, so the next Create__Instance__ on that variable builds a
                // fresh one.
                instance = default(T);
            }
        }
        
        [global::System.Diagnostics.DebuggerHiddenAttribute()]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.WebServices")]
        internal static global::ServiceProviders.MyServices2.MyWebServices WebServices {
            get {
                return webServicesProvider.GetInstance();
            }
        }
    }
}

namespace ServiceProviders {
    /// <summary>
    ///  My.Application
    ///</summary>
    internal sealed partial class MyServices2 {
        
        /// <summary>
        ///  Returns the application object for the running application
        ///</summary>
        [global::System.Diagnostics.DebuggerHiddenAttribute()]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Application")]
        internal static global::ApplicationHost.MyApplication Application {
            get {
                return applicationProvider.GetInstance();
            }
        }
    }
}
