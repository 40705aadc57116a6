// A stand-in for the vendor UI framework's component registry (namespace Zenvitor.Common.UI), written
// from its callers (004 Initialization.SetMessageBox/SetRenderer/SetTrialReminder): each framework
// component (message box, renderer, trial reminder) has a Docker in which the program puts its own
// type in place of the framework's default one.
using System;
using System.Collections.Generic;

namespace Zenvitor.Common.UI
{
    public sealed class Docker
    {
        private readonly Dictionary<Type, Type> customized = new Dictionary<Type, Type>();

        /// <summary>From now on <paramref name="customizedType"/> serves where <paramref name="componentType"/> is asked for.</summary>
        public void SetCustomizedComponent(Type componentType, Type customizedType)
        {
            lock (customized)
            {
                customized[componentType] = customizedType;
            }
        }
    }

    /// <summary>The framework's message box; its Docker takes the program's own message box type.</summary>
    public class MessageBox
    {
        public static Docker Docker { get; } = new Docker();
    }

    /// <summary>The framework's look; its Docker takes the program's own renderer type.</summary>
    public static class StyleManager
    {
        public static Docker Docker { get; } = new Docker();
    }

    /// <summary>The framework's renderer, the component that StyleManager's Docker replaces.</summary>
    public class Renderer
    {
    }

    /// <summary>The framework's trial reminder window; its Docker takes the program's own reminder type.</summary>
    public static class TrialReminderForm
    {
        public static Docker Docker { get; } = new Docker();
    }

    /// <summary>The framework's trial reminder, the component that TrialReminderForm's Docker replaces.</summary>
    public class TrialReminder
    {
    }
}
