/*
 * Declares the Win32, GDI+ and shell entry points that the library calls through P/Invoke, along
 * with the enums and sequential structs their parameters need. The enums give typed names to
 * native constants. Each struct mirrors a native layout field by field, so its field order and
 * sizes must not change. Handles come back as IntPtr and the caller owns them: GetDC pairs with
 * ReleaseDC, CreateCompatibleDC with DeleteDC, and OpenProcessToken with CloseHandle.
 * GetComboBoxInfo is wrapped so that the size field is set before the native call.
 */
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using Microsoft.Win32.SafeHandles;
namespace PublicUntility.Api
{
    /// <summary>
    /// Win32 and GDI+ declarations used by the extension and helper classes.
    /// </summary>
    public static class NativeMethods
    {
        /// <summary>
        /// This is a HandleRef with no owner and a zero handle, for handle parameters that may be
        /// null, such as hrgnUpdate in RedrawWindow.
        /// </summary>
        public static readonly HandleRef NullHandleRef = new HandleRef(null, IntPtr.Zero);

        public enum HitTests
        {
            HTCLIENT = 1,
            HTLEFT = 10,
            HTRIGHT = 11,
            HTTOP = 12,
            HTTOPLEFT = 13,
            HTTOPRIGHT = 14,
            HTBOTTOM = 15,
            HTBOTTOMLEFT = 16,
            HTBOTTOMRIGHT = 17
        }

        public enum ProcessDpiAwareness
        {
            Process_DPI_Unaware = 0,
            Process_System_DPI_Aware = 1
        }

        /// <summary>
        /// The underlying type is ushort because fFlags in SHFILEOPSTRUCT is a 16-bit field, and a
        /// wider enum would shift every later field.
        /// </summary>
        [Flags]
        public enum FileOperationFlags : ushort
        {
            FOF_SILENT = 0x0004,
            FOF_NOCONFIRMATION = 0x0010,
            FOF_ALLOWUNDO = 0x0040,
            FOF_NOERRORUI = 0x0400,
            FOF_WANTNUKEWARNING = 0x4000
        }

        public enum FileOperationType : uint
        {
            FO_DELETE = 0x0003
        }

        public enum OpenFolderAndSelectItems : uint
        {
            None = 0
        }

        /// <summary>
        /// Token access rights and the privilege-enabled attribute share one flags enum. TokenQuery
        /// | TokenAdjustPrivileges gives 0x28 for OpenProcessToken, and SePrivilegeEnabled goes in
        /// TokenPrivilegeLuid.Attr.
        /// </summary>
        [Flags]
        public enum LuidAttributes : uint
        {
            SePrivilegeEnabled = 0x00000002,
            TokenQuery = 0x00000008,
            TokenAdjustPrivileges = 0x00000020
        }

        /// <summary>
        /// These values are passed to RegSaveKeyEx as its int flags argument, so they must be cast
        /// to int.
        /// </summary>
        public enum ExportKeyFormat
        {
            REG_STANDARD_FORMAT = 1,
            REG_LATEST_FORMAT = 2,
            REG_NO_COMPRESSION = 4
        }

        public enum RestoreKeyFormat
        {
            REG_WHOLE_HIVE_VOLATILE = 1,
            REG_REFRESH_HIVE = 2,
            REG_NO_LAZY_FLUSH = 4,
            REG_FORCE_RESTORE = 8
        }

        public enum UpdateLayeredWindowFlags
        {
            ULW_ALPHA = 0x00000002
        }

        /// <summary>
        /// CmapLookup makes GdipDrawDriverString map characters to glyphs through the font's
        /// character map, so the text holds characters rather than glyph indices.
        /// </summary>
        public enum DriverStringOptions
        {
            CmapLookup = 1
        }

        /// <summary>
        /// GetDeviceCaps returns logical pixels per inch for these values, for example 96 at 100 %
        /// scaling and 144 at 150 %.
        /// </summary>
        public enum DeviceCap
        {
            LOGPIXELSX = 88,
            LOGPIXELSY = 90
        }

        public enum WindowMessages
        {
            WM_SETREDRAW = 0x000B,
            EM_SETCUEBANNER = 0x1501,
            EM_SHOWBALLOONTIP = 0x1503
        }

        /// <summary>
        /// Flags combine by OR, so Invalidate | Erase | AllChildren | Frame gives 0x0485.
        /// </summary>
        [Flags]
        public enum RedrawWindows
        {
            Invalidate = 0x0001,
            Erase = 0x0004,
            AllChildren = 0x0080,
            Frame = 0x0400
        }

        [StructLayout(LayoutKind.Sequential)]
        public struct POINT
        {
            public int X;
            public int Y;
            public static readonly POINT Empty = new POINT();
            public POINT(int x, int y) { X = x; Y = y; }
        }

        [StructLayout(LayoutKind.Sequential)]
        public struct POINTF
        {
            public float X;
            public float Y;
            /// <summary>
            /// Copies the fields of a PointF so that an array of positions can be passed to
            /// GdipDrawDriverString.
            /// </summary>
            public static explicit operator POINTF(PointF p) => new POINTF { X = p.X, Y = p.Y };
        }

        [StructLayout(LayoutKind.Sequential)]
        public struct SIZE
        {
            public int cx;
            public int cy;
            public SIZE(int cx, int cy) { this.cx = cx; this.cy = cy; }
        }

        /// <summary>
        /// RECT stores edges, not a size. Left 10 and Right 110 give a Width of 100, because Right
        /// is exclusive.
        /// </summary>
        [StructLayout(LayoutKind.Sequential)]
        public struct RECT
        {
            public int Left;
            public int Top;
            public int Right;
            public int Bottom;
            public int Width => Right - Left;
            public int Height => Bottom - Top;
            /// <summary>
            /// DrawingLocation and DrawingSize supply the POINT and SIZE forms that
            /// UpdateLayeredWindow takes by ref.
            /// </summary>
            public POINT DrawingLocation => new POINT(Left, Top);
            public SIZE DrawingSize => new SIZE(Width, Height);
        }

        [StructLayout(LayoutKind.Sequential)]
        public struct BlendFunction
        {
            public byte BlendOp;
            public byte BlendFlags;
            public byte SourceConstantAlpha;
            public byte AlphaFormat;
        }

        /// <summary>
        /// Unicode marshalling sends the strings as UTF-16. pFrom and pTo are lists that end with a
        /// double null, and the marshaller adds only one null, so the caller must append the other.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Unicode)]
        public struct SHFILEOPSTRUCT
        {
            public IntPtr hwnd;
            public FileOperationType wFunc;
            public string pFrom;
            public string pTo;
            public FileOperationFlags fFlags;
            /// <summary>
            /// BOOL is 4 bytes natively, and the attribute keeps this field at that size.
            /// </summary>
            [MarshalAs(UnmanagedType.Bool)] public bool fAnyOperationsAborted;
            public IntPtr hNameMappings;
            public string lpszProgressTitle;
        }

        /// <summary>
        /// Mirrors TOKEN_PRIVILEGES with one LUID entry, so Count should be 1. Pack = 4 places Luid
        /// at offset 4, where natural alignment would put the long at offset 8.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack = 4)]
        public struct TokenPrivilegeLuid
        {
            public int Count;
            /// <summary>
            /// A LUID is two 32-bit halves, and a single little-endian long has the same bytes.
            /// </summary>
            public long Luid;
            public LuidAttributes Attr;
        }

        [StructLayout(LayoutKind.Sequential)]
        public struct ComboBoxInfo
        {
            public int cbSize;
            public RECT rcItem;
            public RECT rcButton;
            public int stateButton;
            public IntPtr hwndCombo;
            public IntPtr hwndEdit;
            public IntPtr hwndList;
        }

        /// <summary>
        /// cbStruct must hold the struct's size for EM_SHOWBALLOONTIP. The WinForms ToolTipIcon
        /// values None, Info, Warning and Error match the native icon codes 0 to 3.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Unicode)]
        public struct EditBalloonTip
        {
            public int cbStruct;
            public string pszText;
            public string pszTitle;
            public ToolTipIcon ttiIcon;
        }

        // GDI / window
        [DllImport("user32.dll")]
        public static extern IntPtr GetDC(IntPtr hWnd);

        /// <summary>
        /// Releases a DC from GetDC or GetWindowDC and returns 1 when it is released. A DC from
        /// CreateCompatibleDC goes to DeleteDC instead.
        /// </summary>
        [DllImport("user32.dll")]
        public static extern int ReleaseDC(IntPtr hWnd, IntPtr hDC);

        [DllImport("user32.dll")]
        public static extern IntPtr GetWindowDC(IntPtr hWnd);

        /// <summary>
        /// A client rectangle always has Left and Top of 0, so Right and Bottom are its width and
        /// height.
        /// </summary>
        [DllImport("user32.dll")]
        public static extern bool GetClientRect(IntPtr hWnd, ref RECT rect);

        [DllImport("user32.dll")]
        public static extern bool GetWindowRect(IntPtr hWnd, ref RECT rect);

        [DllImport("user32.dll")]
        public static extern bool HideCaret(HandleRef hWnd);

        [DllImport("gdi32.dll")]
        public static extern IntPtr CreateCompatibleDC(IntPtr hDC);

        [DllImport("gdi32.dll")]
        public static extern bool DeleteDC(IntPtr hDC);

        /// <summary>
        /// Returns the object that was selected before. That object should be selected back before
        /// DeleteObject frees the new one.
        /// </summary>
        [DllImport("gdi32.dll")]
        public static extern IntPtr SelectObject(IntPtr hDC, IntPtr hObject);

        [DllImport("gdi32.dll")]
        public static extern bool DeleteObject(IntPtr hObject);

        [DllImport("gdi32.dll")]
        public static extern int GetDeviceCaps(IntPtr hDC, DeviceCap index);

        /// <summary>
        /// With SetLastError, a false result can be explained through Marshal.GetLastWin32Error.
        /// </summary>
        [DllImport("user32.dll", SetLastError = true)]
        public static extern bool UpdateLayeredWindow(IntPtr hWnd, IntPtr hdcDst, ref POINT pptDst, ref SIZE psize, IntPtr hdcSrc, ref POINT pptSrc, uint crKey, ref BlendFunction pblend, UpdateLayeredWindowFlags dwFlags);

        [DllImport("user32.dll", CharSet = CharSet.Unicode)]
        public static extern IntPtr SendMessage(HandleRef hWnd, WindowMessages msg, IntPtr wParam, IntPtr lParam);

        /// <summary>
        /// The bool is marshalled as a 4-byte BOOL, and the string as a pointer to UTF-16 text.
        /// This shape fits EM_SETCUEBANNER, where true keeps the cue text shown while the control
        /// has focus.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Unicode)]
        public static extern IntPtr SendMessage(HandleRef hWnd, WindowMessages msg, bool wParam, string lParam);

        [DllImport("user32.dll", CharSet = CharSet.Unicode)]
        public static extern IntPtr SendMessage(HandleRef hWnd, WindowMessages msg, int wParam, ref EditBalloonTip lParam);

        /// <summary>
        /// Passing IntPtr.Zero for lprcUpdate and NullHandleRef for the region redraws the whole
        /// window.
        /// </summary>
        [DllImport("user32.dll")]
        public static extern bool RedrawWindow(HandleRef hWnd, IntPtr lprcUpdate, HandleRef hrgnUpdate, RedrawWindows flags);

        /// <summary>
        /// The private extern shares its name with the wrapper below, and the two are told apart by
        /// the ref parameter.
        /// </summary>
        [DllImport("user32.dll", EntryPoint = "GetComboBoxInfo")]
        private static extern bool GetComboBoxInfo(IntPtr hWnd, ref ComboBoxInfo info);

        /// <summary>Returns the combo box's parts (edit and list windows).</summary>
        public static ComboBoxInfo GetComboBoxInfo(IntPtr hWnd)
        {
            // Marshal.SizeOf gives the unmanaged size: 64 bytes in a 64-bit process (four ints and
            // two RECTs are 40, plus three 8-byte handles) and 52 bytes in a 32-bit one.
            var info = new ComboBoxInfo { cbSize = Marshal.SizeOf(typeof(ComboBoxInfo)) };
            // The result is ignored. If the call fails, the returned handles stay IntPtr.Zero and
            // only cbSize is set.
            GetComboBoxInfo(hWnd, ref info);
            return info;
        }

        // GDI+
        [DllImport("gdiplus.dll", CharSet = CharSet.Unicode)]
        public static extern int GdipDrawDriverString(HandleRef graphics, string text, int length, HandleRef font, HandleRef brush, POINTF[] positions, DriverStringOptions flags, HandleRef matrix);

        /// <summary>
        /// Returns a GDI+ status where 0 means Ok. srcunit takes a GraphicsUnit value as an int,
        /// for example 2 for Pixel.
        /// </summary>
        [DllImport("gdiplus.dll")]
        public static extern int GdipDrawImageRectRect(HandleRef graphics, HandleRef image, float dstx, float dsty, float dstwidth, float dstheight, float srcx, float srcy, float srcwidth, float srcheight, int srcunit, HandleRef imageAttributes, Graphics.DrawImageAbort callback, HandleRef callbackData);

        // DPI
        [DllImport("shcore.dll")]
        public static extern int GetProcessDpiAwareness(IntPtr hProcess, out ProcessDpiAwareness value);

        /// <summary>
        /// Returns an HRESULT, and fails when the process's awareness is already set, for example
        /// by the manifest.
        /// </summary>
        [DllImport("shcore.dll")]
        public static extern int SetProcessDpiAwareness(ProcessDpiAwareness value);

        /// <summary>
        /// A dpiType of 0 asks for the effective DPI, which is the value used for scaling.
        /// </summary>
        [DllImport("shcore.dll")]
        public static extern int GetDpiForMonitor(IntPtr hMonitor, int dpiType, out uint dpiX, out uint dpiY);

        /// <summary>
        /// The flags choose the fallback when the window is on no monitor. For example, 2 returns
        /// the nearest monitor.
        /// </summary>
        [DllImport("user32.dll")]
        public static extern IntPtr MonitorFromWindow(IntPtr hWnd, int flags);

        [DllImport("user32.dll")]
        public static extern bool IsProcessDPIAware();

        [DllImport("user32.dll")]
        public static extern bool SetProcessDPIAware();

        // Shell
        [DllImport("shell32.dll", CharSet = CharSet.Unicode)]
        public static extern IntPtr ILCreateFromPath(string path);

        /// <summary>
        /// Each PIDL must be freed by the caller with FreeCoTaskMem. A cidl of 0 selects the item
        /// that pidlFolder itself names, in its parent folder.
        /// </summary>
        [DllImport("shell32.dll")]
        public static extern int SHOpenFolderAndSelectItems(IntPtr pidlFolder, uint cidl, IntPtr[] apidl, OpenFolderAndSelectItems flags);

        /// <summary>
        /// Returns 0 on success. A nonzero result is the function's own code, not a GetLastError
        /// value.
        /// </summary>
        [DllImport("shell32.dll", CharSet = CharSet.Unicode)]
        public static extern int SHFileOperation(ref SHFILEOPSTRUCT fileOp);

        // Token / registry
        [DllImport("advapi32.dll", SetLastError = true)]
        public static extern bool OpenProcessToken(IntPtr processHandle, LuidAttributes desiredAccess, ref IntPtr tokenHandle);

        /// <summary>
        /// A null systemName looks up the privilege on the local machine.
        /// </summary>
        [DllImport("advapi32.dll", SetLastError = true, CharSet = CharSet.Unicode)]
        public static extern bool LookupPrivilegeValue(string systemName, string name, ref long luid);

        /// <summary>
        /// This can return true without enabling anything. GetLastError then holds
        /// ERROR_NOT_ALL_ASSIGNED, so both must be checked. Passing IntPtr.Zero with a bufferLength
        /// of 0 skips the previous state.
        /// </summary>
        [DllImport("advapi32.dll", SetLastError = true)]
        public static extern bool AdjustTokenPrivileges(IntPtr tokenHandle, bool disableAllPrivileges, ref TokenPrivilegeLuid newState, int bufferLength, IntPtr previousState, IntPtr returnLength);

        [DllImport("kernel32.dll", SetLastError = true)]
        public static extern bool CloseHandle(IntPtr handle);

        /// <summary>
        /// Needs the backup privilege to be enabled on the token. The target file must not exist,
        /// and the result is a Win32 error code, not a BOOL.
        /// </summary>
        [DllImport("advapi32.dll", CharSet = CharSet.Unicode)]
        public static extern int RegSaveKeyEx(SafeRegistryHandle key, string file, IntPtr securityAttributes, int flags);

        /// <summary>
        /// Needs the restore privilege to be enabled, and flags takes RestoreKeyFormat values cast
        /// to int.
        /// </summary>
        [DllImport("advapi32.dll", CharSet = CharSet.Unicode)]
        public static extern int RegRestoreKey(SafeRegistryHandle key, string file, int flags);

        /// <summary>
        /// size is counted in characters and should not exceed the StringBuilder's capacity. The
        /// return value is the number of characters written, with 0 meaning failure.
        /// </summary>
        [DllImport("kernel32.dll", CharSet = CharSet.Unicode)]
        public static extern int FormatMessage(int flags, IntPtr source, uint messageId, int languageId, StringBuilder buffer, int size, IntPtr[] arguments);
    }
}
