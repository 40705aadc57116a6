/*
 * Adds the Computer property to MyServices2. It returns the MyComputer held by computerProvider,
 * which is created on the first read in the current context.
 */
namespace ServiceProviders {
    using System.Diagnostics;
    using Microsoft.VisualBasic;
    
    
    /// <summary>
    ///  My.Computer
    ///</summary>
    internal sealed partial class MyServices2 {
        
        /// <summary>
        ///  Returns information about the host computer.
        ///</summary>
        [global::System.Diagnostics.DebuggerHiddenAttribute()]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Computer")]
        internal static global::ComputerHost.MyComputer Computer {
            get {
                return computerProvider.GetInstance();
            }
        }
    }
}
