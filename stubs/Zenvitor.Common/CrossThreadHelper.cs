// A stand-in for the vendor UI framework's Zenvitor.Common.Utility.CrossThreadHelper, written from its
// caller (004 Initialization.SetCallbacks): one shared helper that holds the program's callbacks.
using System;

namespace Zenvitor.Common.Utility
{
    public sealed class CrossThreadHelper
    {
        private static readonly CrossThreadHelper Instance = new CrossThreadHelper();

        private CrossThreadHelper()
        {
        }

        /// <summary>Tells the framework whether the program is registered.</summary>
        public Func<bool> GetIsRegisteredCallback { get; set; }

        public static CrossThreadHelper GetInstance()
        {
            return Instance;
        }
    }
}
