/*
 * Tracks the display DPI for a Windows Forms process and converts 96-DPI design values and images
 * to the current scale. The first read of DpiX, DpiY, ScaleX or ScaleY calls RefreshDpi. On its
 * first run, RefreshDpi calls SetDpiAware; it then tries monitor DPI, then window Graphics DPI,
 * then device-context DPI, and divides the result by 96. Only the parameterless RefreshDpi stores
 * results in the static fields that Scaled and every GetScaled* helper read; the handle and
 * control overloads only return values. Scaled and alpha images are memoized in two concurrent
 * dictionaries, and native failures are swallowed into false or default values.
 */
using System;
using System.Collections.Concurrent;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using PublicUntility.Api;

namespace PublicUntility.Extension
{
    /// <summary>
    /// Every scaling helper multiplies by ScaleX or ScaleY and returns its input unchanged when
    /// Scaled is false, so an unscaled display costs no rounding.
    /// </summary>
    public static class DpiEx
    {
        #region Constants

        /// <summary>
        /// Baseline DPI for a scale of 1; RefreshDpi divides the detected DPI by these values, so
        /// 144 DPI gives a scale of 1.5 and 192 DPI gives 2.
        /// </summary>
        public const float DefaultDpiX = 96f;
        public const float DefaultDpiY = 96f;

        #endregion

        #region Properties, static

        /// <summary>
        /// Chooses which axis factor GetScaledValue multiplies by; X is the default for both
        /// overloads.
        /// </summary>
        public enum ScaleXY
        {
            X,
            Y
        }

        /// <summary>
        /// 起動時の DPI をデフォルト値に設定
        /// </summary>
        public static readonly PointF DefaultDpi = new(DefaultDpiX, DefaultDpiY);

        /// <summary>
        /// Set to true by SetDpiAware before it calls any native API, which stops RefreshDpi from
        /// repeating it; SetDpiAware puts it back to false only when the legacy API throws, so the
        /// next refresh retries.
        /// </summary>
        private static bool IsSet;

        /// <summary>
        /// Cache for GetScaledImage, keyed by the source image object plus the computed target
        /// size; repeat requests return the same cached Image instance rather than a new one.
        /// </summary>
        private static readonly ConcurrentDictionary<Tuple<Image, Size>, Image> optionsImageScale = new ConcurrentDictionary<Tuple<Image, Size>, Image>();
        /// <summary>
        /// Cache for GetAlphaImage, keyed by the source image object and the alpha byte, so each
        /// pair is rendered once.
        /// </summary>
        private static readonly ConcurrentDictionary<Tuple<Image, byte>, Image> optionsImageAlpha = new ConcurrentDictionary<Tuple<Image, byte>, Image>();

        /// <summary>
        /// Null until the first refresh; a null value is what makes the getter trigger RefreshDpi.
        /// </summary>
        private static float? _DpiX;

        /// <summary>
        /// DPI X
        /// </summary>
        public static float DpiX
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                // Lazy start: a single parameterless refresh fills all four DPI and scale fields
                // at once, so the other getters skip their own refresh afterwards.
                if (!_DpiX.HasValue)
                {
                    RefreshDpi();
                }

                // Falls back to 96 if the refresh did not assign the field.
                return _DpiX ?? DefaultDpiX;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            private set => _DpiX = value;
        }

        /// <summary>
        /// Null until the first refresh; the same refresh that fills _DpiX fills this field.
        /// </summary>
        private static float? _DpiY;

        /// <summary>
        /// DPI Y
        /// </summary>
        public static float DpiY
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                if (!_DpiY.HasValue)
                {
                    RefreshDpi();
                }

                return _DpiY ?? DefaultDpiY;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            private set => _DpiY = value;
        }

        /// <summary>
        /// X・Y いずれかの DPI スケールが等倍でない場合
        /// </summary>
        public static bool Scaled
        {
            // True when either axis differs from 1 under MathExt.ApproxEquals; reading it can
            // trigger the lazy refresh through ScaleX.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get => !MathExt.ApproxEquals(ScaleX, 1f) || !MathExt.ApproxEquals(ScaleY, 1f);
        }

        /// <summary>
        /// Holds DpiX divided by 96 after a parameterless refresh; null means not yet detected.
        /// </summary>
        private static float? _ScaleX;

        /// <summary>
        /// DPI X のスケール
        /// </summary>
        public static float ScaleX
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                if (!_ScaleX.HasValue)
                {
                    RefreshDpi();
                }

                // A missing scale counts as 1, which makes Scaled false and leaves values
                // unscaled.
                return _ScaleX ?? 1f;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            private set => _ScaleX = value;
        }

        /// <summary>
        /// Holds DpiY divided by 96; filled together with _ScaleX.
        /// </summary>
        private static float? _ScaleY;

        /// <summary>
        /// DPI Y のスケール
        /// </summary>
        public static float ScaleY
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                if (!_ScaleY.HasValue)
                {
                    RefreshDpi();
                }

                return _ScaleY ?? 1f;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            private set => _ScaleY = value;
        }

        /// <summary>
        /// DPI スケールが等倍でも X・Y とも 2 倍でもない場合
        /// </summary>
        public static bool ShouldScaleImage
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
            get
            {
                // Case 1: at scale 1 on both axes no image scaling is needed.
                if (!Scaled)
                {
                    return false;
                }
                else if (!MathExt.ApproxEquals(ScaleX, 2f))
                {
                    return true;
                }
                else if (!MathExt.ApproxEquals(ScaleY, 2f))
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }
        }

        #endregion

        #region GetAlphaImage Method

        /// <summary>
        /// 指定した画像の指定した不透明度でのイメージを取得
        /// </summary>
        /// <param name="image">画像</param>
        /// <param name="alpha">不透明度</param>
        /// <returns>新しいイメージ</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static Image GetAlphaImage(Image image, byte alpha)
        {
            // A null image yields null, because the cache cannot take a null key.
            if (image == null)
            {
                return null;
            }
            else
            {
                // Because the method is Synchronized (it locks on the type), the factory runs at
                // most once per image and alpha pair even though GetOrAdd alone could run it more
                // than once under contention.
                return optionsImageAlpha.GetOrAdd(Tuple.Create(image, alpha), ((tuple) => ImageExt.AlphaImage(tuple.Item1, tuple.Item2)));
            }
        }

        #endregion

        #region GetDpiAware Method

        /// <summary>
        /// 起動中プロセスの DPI 認識動作を取得
        /// </summary>
        /// <returns>DPI 認識の種類</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static NativeMethods.ProcessDpiAwareness GetDpiAware()
        {
            // Starts as unaware so that a version or API failure reports the most conservative
            // value.
            var processDpiAware = NativeMethods.ProcessDpiAwareness.Process_DPI_Unaware;
            var osVer = Environment.OSVersion;
            // Only NT-family Windows 6.0 or later is asked; any other platform reports unaware.
            if (osVer.Platform == PlatformID.Win32NT && osVer.Version.Major >= 6)
            {
                // Vista 以降の場合
                if (osVer.Version.Major == 6 && osVer.Version.Minor >= 2 || osVer.Version.Major > 6)
                {
                    // Windows 8.1 以降 API を使用する場合
                    try
                    {
                        // Returns the native answer directly; if the call throws, control drops to
                        // the legacy query below instead of failing.
                        NativeMethods.GetProcessDpiAwareness(IntPtr.Zero, out processDpiAware);
                        return processDpiAware;
                    }
                    catch (Exception ex)
                    {
                        // Records and at once clears the VB Err state, so the exception is
                        // swallowed and the fallback runs.
                        ProjectData.SetProjectError(ex);
                        ProjectData.ClearProjectError();
                    }
                }

                // 旧 API を使用する場合
                try
                {
                    // The legacy query is boolean only, so an aware process is always reported as
                    // system-aware even if it is per-monitor aware.
                    if (!NativeMethods.IsProcessDPIAware())
                    {
                        return NativeMethods.ProcessDpiAwareness.Process_DPI_Unaware;
                    }

                    return NativeMethods.ProcessDpiAwareness.Process_System_DPI_Aware;
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                    return NativeMethods.ProcessDpiAwareness.Process_DPI_Unaware;
                }
            }
            else
            {
                // XP 以下の場合
                return NativeMethods.ProcessDpiAwareness.Process_DPI_Unaware;
            }
        }

        #endregion

        #region GetMonitorDpi, GetSystemDpi, GetWindowDpi Method

        /// <summary>
        /// モニター DPI を取得
        /// </summary>
        /// <param name="handle">ハンドル</param>
        /// <param name="dpi">DPI</param>
        /// <returns>成否</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static bool GetMonitorDpi(IntPtr handle, ref PointF dpi)
        {
            // Unsigned outputs of the native call; they become float coordinates of the returned
            // PointF.
            var dpiX = default(uint);
            var dpiY = default(uint);
            OperatingSystem osVer = Environment.OSVersion;
            // True for version 6.2 and above, the same threshold used by GetDpiAware and
            // SetDpiAware.
            var isVer61orLater = osVer.Version.Major == 6 && osVer.Version.Minor >= 2 || osVer.Version.Major > 6;
            if (osVer.Platform == PlatformID.Win32NT && isVer61orLater)
            {
                // Windows 8.1 以降 API を使用する場合
                try
                {
                    // Checks for ShCore.dll in the system folder or the current directory before
                    // calling, so a missing library returns false and RefreshDpi moves on to
                    // GetWindowDpi.
                    if (File.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "ShCore.dll")) || File.Exists("ShCore.dll"))
                    {
                        // Resolves the monitor that holds the window and reads its DPI; dpi is
                        // overwritten only on this success path.
                        NativeMethods.GetDpiForMonitor(NativeMethods.MonitorFromWindow(handle, 2), 0, out dpiX, out dpiY);
                        dpi = new PointF(dpiX, dpiY);
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                    // Any exception counts as failure and leaves dpi unchanged, so the caller's
                    // 96-DPI default survives.
                    return false;
                }
            }
            else
                return false;
        }

        /// <summary>
        /// 画像をスケーリング。DPI が 2.0 を超える倍率に対して拡大する場合のみスケーリング
        /// </summary>
        /// <param name="image">画像</param>
        /// <returns>スケーリングした画像</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static Image GetScaledImage(Image image, bool force = false)
        {
            // Without force, images are returned untouched unless ShouldScaleImage holds, that is,
            // unless some axis is scaled and not exactly 2.
            if (image == null || (!force && !ShouldScaleImage))
            {
                return image;
            }

            // The divisor assumes the source was drawn for 2x when not forced and for 1x when
            // forced. Traced example: a 100x100 image at ScaleX = ScaleY = 2.5 unforced gives
            // 100*2.5/2 = 125, so 125x125; at 1.5 it gives 75x75; forced at 1.5 it gives 150x150.
            float scale = !force ? 2f : 1f;
            // Forced calls at scale 1 on both axes return the original, since the target size
            // would equal the source.
            if (MathExt.ApproxEquals(scale, ScaleX) && MathExt.ApproxEquals(scale, ScaleY))
            {
                return image;
            }

            // Size.Ceiling rounds each fractional dimension up, so a result of 62.5 becomes 63 and
            // no pixel is lost.
            Size size = Size.Ceiling(new SizeF(image.Width * ScaleX / scale, image.Height * ScaleY / scale));
            // The cache key includes the target size, so the same image requested at another DPI
            // gets its own entry; rendering uses Zoom layout with high-quality bicubic
            // interpolation.
            return optionsImageScale.GetOrAdd(Tuple.Create(image, size), (tuple => ImageExt.ScaleImage(tuple.Item1, tuple.Item2, ImageLayout.Zoom, InterpolationMode.HighQualityBicubic)));
        }

        /// <summary>
        /// DPI スケーリングした Padding を取得
        /// </summary>
        /// <param name="padding">元のパディング</param>
        /// <returns>スケーリングしたパディング</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static Padding GetScaledPadding(Padding padding)
        {
            if (!Scaled)
            {
                return padding;
            }
            else
            {
                // Convert.ToInt32 rounds to the nearest integer with ties to even, so 10*1.25 =
                // 12.5 becomes 12 while 14*1.25 = 17.5 becomes 18.
                return new Padding(System.Convert.ToInt32(padding.Left * ScaleX), System.Convert.ToInt32(padding.Top * ScaleY), System.Convert.ToInt32(padding.Right * ScaleX), System.Convert.ToInt32(padding.Bottom * ScaleY));
            }
        }

        /// <summary>
        /// DPI スケーリングした Padding を取得
        /// </summary>
        /// <param name="left">左</param>
        /// <param name="top">上</param>
        /// <param name="right">右</param>
        /// <param name="bottom">下</param>
        /// <returns>スケーリングしたパディング</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static Padding GetScaledPadding(float left, float top, float right, float bottom)
        {
            // The float inputs are rounded before scaling, so a value is rounded twice: 2.5 rounds
            // to 2, and at scale 1.5 that gives 3 instead of 3.75 rounded to 4.
            return GetScaledPadding(System.Convert.ToInt32(left), System.Convert.ToInt32(top), System.Convert.ToInt32(right), System.Convert.ToInt32(bottom));
        }

        /// <summary>
        /// DPI スケーリングした Padding を取得
        /// </summary>
        /// <param name="left">左</param>
        /// <param name="top">上</param>
        /// <param name="right">右</param>
        /// <param name="bottom">下</param>
        /// <returns>スケーリングしたパディング</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static Padding GetScaledPadding(int left, int top, int right, int bottom)
        {
            // Forwards to the Padding overload, which holds the Scaled check and the rounding.
            return GetScaledPadding(new Padding(left, top, right, bottom));
        }

        /// <summary>
        /// DPI スケーリングした Point を取得
        /// </summary>
        /// <param name="pt">座標</param>
        /// <returns>スケーリングした座標</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static Point GetScaledPoint(Point pt)
        {
            if (!Scaled)
            {
                return pt;
            }
            else
            {
                // Left and right use ScaleX and top and bottom use ScaleY, so non-square DPI
                // scales each axis on its own; each result is rounded with ties to even.
                return new Point(System.Convert.ToInt32(pt.X * ScaleX), System.Convert.ToInt32(pt.Y * ScaleY));
            }
        }

        /// <summary>
        /// DPI スケーリングした Point を取得
        /// </summary>
        /// <param name="x">X 座標</param>
        /// <param name="y">Y 座標</param>
        /// <returns>スケーリングした座標</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static Point GetScaledPoint(int x, int y)
        {
            // Forwards to GetScaledPoint(Point), which rounds after scaling.
            return GetScaledPoint(new Point(x, y));
        }

        /// <summary>
        /// DPI スケーリングした PointF を取得
        /// </summary>
        /// <param name="pt">座標</param>
        /// <returns>スケーリングした座標</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static PointF GetScaledPoint(PointF pt)
        {
            if (!Scaled)
            {
                return pt;
            }
            else
            {
                // The float overload keeps the fractions, for example (3, 5) at scale 1.25 gives
                // (3.75, 6.25).
                return new PointF(pt.X * ScaleX, pt.Y * ScaleY);
            }
        }

        /// <summary>
        /// DPI スケーリングした PointF を取得
        /// </summary>
        /// <param name="x">X 座標</param>
        /// <param name="y">Y 座標</param>
        /// <returns>スケーリングした座標</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static PointF GetScaledPoint(float x, float y)
        {
            // Forwards to GetScaledPoint(PointF), so no rounding happens.
            return GetScaledPoint(new PointF(x, y));
        }

        /// <summary>
        /// DPI スケーリングした Size を取得
        /// </summary>
        /// <param name="size">サイズ</param>
        /// <returns>スケーリングしたサイズ</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static Size GetScaledSize(Size size)
        {
            if (!Scaled)
            {
                return size;
            }
            else
            {
                // Width uses ScaleX and height uses ScaleY; each product is rounded with ties to
                // even, so a width of 50 at 1.25 gives 62.5, which becomes 62.
                return new Size(System.Convert.ToInt32(size.Width * ScaleX), System.Convert.ToInt32(size.Height * ScaleY));
            }
        }

        /// <summary>
        /// DPI スケーリングした Size を取得
        /// </summary>
        /// <param name="width">X 座標</param>
        /// <param name="height">Y 座標</param>
        /// <returns>スケーリングしたサイズ</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static Size GetScaledSize(int width, int height)
        {
            // Forwards to the Size overload; the parameter comments call these coordinates, but
            // they are the width and height.
            return GetScaledSize(new Size(width, height));
        }

        /// <summary>
        /// DPI スケーリングした SizeF を取得
        /// </summary>
        /// <param name="size">サイズ</param>
        /// <returns>スケーリングしたサイズ</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static SizeF GetScaledSize(SizeF size)
        {
            if (!Scaled)
            {
                return size;
            }
            else
            {
                // No rounding, so fractional sizes keep their full precision.
                return new SizeF((size.Width * ScaleX), (size.Height * ScaleY));
            }
        }

        /// <summary>
        /// DPI スケーリングした SizeF を取得
        /// </summary>
        /// <param name="width">X 座標</param>
        /// <param name="height">Y 座標</param>
        /// <returns>スケーリングしたサイズ</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static SizeF GetScaledSize(float width, float height)
        {
            // Forwards to the SizeF overload, which leaves values unrounded.
            return GetScaledSize(new SizeF(width, height));
        }

        /// <summary>
        /// DPI スケーリングした値を取得
        /// </summary>
        /// <param name="val">値</param>
        /// <returns>スケーリングした値</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static int GetScaledValue(int val, ScaleXY scaleXY = DpiEx.ScaleXY.X)
        {
            // Scales in float and then rounds with ties to even, for example 7 at scale 1.5 gives
            // 10.5, which becomes 10.
            return System.Convert.ToInt32(GetScaledValue((float)val, scaleXY));
        }

        /// <summary>
        /// DPI スケーリングした値を取得
        /// </summary>
        /// <param name="val">値</param>
        /// <returns>スケーリングした値</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static float GetScaledValue(float val, ScaleXY scaleXY = DpiEx.ScaleXY.X)
        {
            if (!Scaled)
            {
                return val;
            }
            else
            {
                // The chosen axis decides the factor, so one number can follow either the
                // horizontal or the vertical scale.
                return val * (scaleXY == ScaleXY.X ? ScaleX : ScaleY);
            }
        }

        /// <summary>
        /// システム DPI を取得
        /// </summary>
        /// <param name="handle">ハンドル</param>
        /// <param name="dpi">DPI</param>
        /// <returns>成否</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static bool GetSystemDpi(IntPtr handle, ref PointF dpi)
        {
            try
            {
                // GetDC with a zero handle gives the screen device context; a zero return falls
                // through to false without reading anything.
                IntPtr dc = NativeMethods.GetDC(handle);
                if (dc != IntPtr.Zero)
                {
                    try
                    {
                        // LOGPIXELSX and LOGPIXELSY give the logical DPI per axis, which becomes
                        // the returned point.
                        dpi = new PointF(NativeMethods.GetDeviceCaps(dc, NativeMethods.DeviceCap.LOGPIXELSX), NativeMethods.GetDeviceCaps(dc, NativeMethods.DeviceCap.LOGPIXELSY));
                        return true;
                    }
                    finally
                    {
                        // The finally block releases the DC on both success and failure, and this
                        // runs after the return value is set.
                        NativeMethods.ReleaseDC(handle, dc);
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            return false;
        }

        /// <summary>
        /// ウィンドウ DPI を取得
        /// </summary>
        /// <param name="handle">ハンドル</param>
        /// <param name="dpi">DPI</param>
        /// <returns>成否</returns>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static bool GetWindowDpi(IntPtr handle, ref PointF dpi)
        {
            try
            {
                // The Graphics is disposed straight after its DPI is read; the handle only serves
                // to create it.
                using (Graphics graphics = Graphics.FromHwnd(handle))
                {
                    dpi = new PointF(graphics.DpiX, graphics.DpiY);
                }

                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
                // On failure dpi keeps whatever value the caller passed in, and RefreshDpi then
                // tries GetSystemDpi.
                return false;
            }
        }

        #endregion

        #region RefreshDpi Method

        /// <summary>
        /// ウィンドウの DPI を更新
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static void RefreshDpi()
        {
            PointF dpi = default;
            PointF scale = default;
            // A zero handle means no specific window is asked about, so every source reports for
            // the screen or primary context.
            RefreshDpi(IntPtr.Zero, out dpi, out scale);
            // This is the only overload that writes the static DPI and scale fields, so calling it
            // changes the results of every scaling helper from then on.
            DpiX = dpi.X;
            DpiY = dpi.Y;
            ScaleX = scale.X;
            ScaleY = scale.Y;
        }

        /// <summary>
        /// コントロールの所属するウィンドウの DPI を更新
        /// </summary>
        /// <param name="control">コントロール</param>
        /// <param name="scaleX">スケール X</param>
        /// <param name="scaleY">スケール Y</param>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static void RefreshDpi(Control control, out float scaleX, out float scaleY)
        {
            PointF dpi = default;
            PointF scale = default;
            // Returns the control's scale without touching the static fields, so DpiX and ScaleX
            // stay as they were.
            RefreshDpi(control, out dpi, out scale);
            scaleX = scale.X;
            scaleY = scale.Y;
        }

        /// <summary>
        /// ウィンドウの DPI を更新
        /// </summary>
        /// <param name="handle">ハンドル</param>
        /// <param name="scaleX">スケール X</param>
        /// <param name="scaleY">スケール Y</param>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static void RefreshDpi(IntPtr handle, out float scaleX, out float scaleY)
        {
            PointF dpi = default;
            PointF scale = default;
            // Same as the control overload but for a raw handle; the static fields are not
            // updated.
            RefreshDpi(handle, out dpi, out scale);
            scaleX = scale.X;
            scaleY = scale.Y;
        }

        /// <summary>
        /// コントロールの所属するウィンドウの DPI を更新
        /// </summary>
        /// <param name="control">コントロール</param>
        /// <param name="dpi">DPI</param>
        /// <param name="scale">スケール</param>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static void RefreshDpi(Control control, out PointF dpi, out PointF scale)
        {
            if (control == null)
            {
                // A null control falls back to the zero-handle lookup used by the parameterless
                // refresh.
                RefreshDpi(IntPtr.Zero, out dpi, out scale);
                return;
            }
            else
            {
                // Uses the owning form's handle when there is one, otherwise the control's own;
                // reading Handle creates the window handle if it does not exist yet.
                Func<Control, object> getControlDpi = target =>
                {
                    Control form = target.FindForm() ?? target;
                    RefreshDpi(form.Handle, out PointF d, out PointF s);
                    // Packs both results into one anonymous object, because the lambda has to
                    // return a single object.
                    return new { dpi = d, scale = s };
                };
                // The lookup is routed through ControlExt.InvokeIfRequired with the control as the
                // argument, and its object result is read back below.
                object result = ControlExt.InvokeIfRequired(control, getControlDpi, new object[] { control });
                if (result is not null)
                {
                    // 定義済みの型にキャスト
                    dpi = ((dynamic)result).dpi;
                    // The anonymous type cannot be named outside the lambda, so its members are
                    // read through dynamic binding.
                    scale = ((dynamic)result).scale;
                }
                else
                {
                    // A null result gives 96 DPI and scale 1, the same as an undetected display.
                    dpi = new PointF(DefaultDpiX, DefaultDpiY);
                    scale = new PointF(1f, 1f);
                }
            }
        }

        /// <summary>
        /// ウィンドウの DPI を更新
        /// </summary>
        /// <param name="handle">ハンドル</param>
        /// <param name="dpi">DPI</param>
        /// <param name="scale">スケール</param>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static void RefreshDpi(IntPtr handle, out PointF dpi, out PointF scale)
        {
            // The out parameter must be assigned before the try block; the finally block
            // overwrites it in every case.
            scale = default;
            // The first refresh makes the process DPI-aware before measuring, because an unaware
            // process can be shown a virtualized 96 DPI.
            if (!IsSet) { SetDpiAware(); }
            // Starting at 96 DPI means that if every source fails, the scale works out to exactly
            // 1.
            dpi = new PointF(DefaultDpiX, DefaultDpiY);
            try
            {
                // Source priority: monitor DPI first, then the window Graphics DPI, then the
                // device-context DPI; each later source runs only when the earlier one returns
                // false.
                if (!GetMonitorDpi(handle, ref dpi))
                {
                    if (!GetWindowDpi(handle, ref dpi))
                    {
                        GetSystemDpi(handle, ref dpi);
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
            finally
            {
                // Runs even after an exception, so scale always matches whatever dpi ended up as,
                // for example 120 DPI gives 1.25.
                scale = new PointF(dpi.X / DefaultDpiX, dpi.Y / DefaultDpiY);
            }
        }

        #endregion

        #region SetDpiAware Method

        /// <summary>
        /// 起動中プロセスの DPI 認識動作をシステム認識に設定
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static void SetDpiAware()
        {
            var processDpiAware = NativeMethods.ProcessDpiAwareness.Process_DPI_Unaware;
            // Marked as done before any native call, so one failing attempt through the newer API
            // does not make RefreshDpi call this again.
            IsSet = true;
            OperatingSystem osVer = Environment.OSVersion;
            // NT-family versions below 6.0 and other platforms do nothing, but IsSet stays true,
            // so no retry follows.
            if (osVer.Platform == PlatformID.Win32NT && osVer.Version.Major >= 6)
            {
                // Vista 以降場合
                if (osVer.Version.Major == 6 && osVer.Version.Minor >= 2 || osVer.Version.Major > 6)
                {
                    // Windows 8 以降です
                    try
                    {
                        NativeMethods.GetProcessDpiAwareness(IntPtr.Zero, out processDpiAware);
                        // Only an unaware process is switched to system-aware. A process that is
                        // already aware keeps its mode and continues to the legacy check below,
                        // where IsProcessDPIAware is expected to make the legacy call unnecessary.
                        if (processDpiAware == NativeMethods.ProcessDpiAwareness.Process_DPI_Unaware)
                        {
                            NativeMethods.SetProcessDpiAwareness(NativeMethods.ProcessDpiAwareness.Process_System_DPI_Aware);
                            // After a successful switch through the newer API the legacy API is
                            // skipped.
                            return;
                        }
                    }
                    catch (Exception ex)
                    {
                        ProjectData.SetProjectError(ex);
                        ProjectData.ClearProjectError();
                    }
                }

                // 旧 API を使用する場合
                try
                {
                    // Fallback used before 6.2, or when the newer API is missing or throws; it
                    // only switches an unaware process.
                    if (!NativeMethods.IsProcessDPIAware())
                    {
                        NativeMethods.SetProcessDPIAware();
                    }
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    // Clearing the flag makes the next RefreshDpi try the awareness setup again.
                    IsSet = false;
                    ProjectData.ClearProjectError();
                }
            }
        }

        #endregion
    }

    /// <summary>
    /// Extension form of <see cref="DpiEx.GetScaledValue(float, DpiEx.ScaleXY)"/>, e.g. (4f).ScaleX(DpiEx.ScaleXY.X).
    /// </summary>
    public static class DpiScaleExt
    {
        /// <summary>
        /// The method name does not fix the axis: the scaleXY argument picks it, so
        /// (4f).ScaleX(DpiEx.ScaleXY.Y) at ScaleY 1.5 gives 6.
        /// </summary>
        public static float ScaleX(this float val, DpiEx.ScaleXY scaleXY) => DpiEx.GetScaledValue(val, scaleXY);
    }
}
