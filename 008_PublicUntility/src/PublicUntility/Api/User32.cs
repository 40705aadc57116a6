using System;
using System.Runtime.InteropServices;
namespace PublicUntility.Api
{
    /// <summary>
    /// user32.dll hot key declarations used by the keyboard hot key helper.
    /// </summary>
    public static class User32
    {
        [DllImport("user32.dll", SetLastError = true)]
        public static extern bool RegisterHotKey(IntPtr hWnd, int id, uint fsModifiers, uint vk);

        [DllImport("user32.dll", SetLastError = true)]
        public static extern bool UnregisterHotKey(IntPtr hWnd, int id);
    }
}
