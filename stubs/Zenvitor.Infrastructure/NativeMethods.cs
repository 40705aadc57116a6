// A stand-in for the vendor's Win32 declarations in Zenvitor.Infrastructure.NativeMethod, written from
// its callers (004 FormPlayerMask): the WM_NCHITTEST message, its hit-test answers, and the cursor
// position it carries.
using System;

namespace Zenvitor.Infrastructure.NativeMethod
{
    public static class NativeMethods
    {
        public const int WM_NCHITTEST = 0x84;

        /// <summary>WM_NCHITTEST answers (HTNOWHERE, HTLEFT ... HTBOTTOMRIGHT).</summary>
        public enum HitTests
        {
            Nowhere = 0,
            Left = 10,
            Right = 11,
            Top = 12,
            LeftTop = 13,
            RightTop = 14,
            Bottom = 15,
            LeftBottom = 16,
            RightBottom = 17
        }

        /// <summary>The signed x coordinate in the low word of lParam.</summary>
        public static int GetXLparam(IntPtr lParam)
        {
            return unchecked((short)(long)lParam);
        }

        /// <summary>The signed y coordinate in the high word of lParam.</summary>
        public static int GetYLparam(IntPtr lParam)
        {
            return unchecked((short)((long)lParam >> 16));
        }
    }
}
