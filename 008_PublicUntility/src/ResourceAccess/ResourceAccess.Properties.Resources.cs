/*
 * Holds one lazily created ResourceManager bound to the assembly that defines Resources2, plus a
 * settable Culture for resource lookups.
 */
namespace ResourceAccess
{
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
    [global::Microsoft.VisualBasic.HideModuleNameAttribute()]
    internal sealed class Resources2
    {

        /// <summary>
        ///   返回此类使用的缓存的 ResourceManager 实例。
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                // The manager is built on first access and cached in the static field; every later
                // read returns that same instance.
                if (object.ReferenceEquals(resourceManager, null))
                {
                    // The base name must match a manifest resource embedded in this assembly.
                    // Otherwise the constructor still succeeds, but lookups through the manager
                    // fail when a resource is requested.
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("PublicUntility.Fputqtd8DB90D9GR7X", typeof(Resources2).Assembly);
                    resourceManager = temp;
                }
                return resourceManager;
            }
        }

        /// <summary>
        /// Null until the ResourceManager getter first runs.
        /// </summary>
        private static global::System.Resources.ResourceManager resourceManager;

        /// <summary>
        ///   使用此强类型资源类，为所有资源查找
        ///   重写当前线程的 CurrentUICulture 属性。
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Globalization.CultureInfo Culture { get; set; }
    }
}
