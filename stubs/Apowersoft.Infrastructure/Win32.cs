// A stand-in for the vendor's Win32 constants in Apowersoft.Infrastructure.NativeMethod, written from
// their callers (004 ShadowWindow).
namespace Apowersoft.Infrastructure.NativeMethod
{
    public static class Win32
    {
        public const int WM_NCHITTEST = 0x84;
        public const int WS_EX_TOOLWINDOW = 0x80;
        public const int WS_EX_APPWINDOW = 0x40000;
        public const int WS_EX_LAYERED = 0x80000;
    }
}
