/*
 * Static helpers for WinForms controls: data bindings that fall back to a detached placeholder on
 * failure, text-fitting font sizing, cross-thread invocation that tolerates missing or disposed
 * controls, nested painting suspension, edge hit-testing with matching resize cursors, cue banners
 * and balloon tips on edit windows, and drawing a bitmap into a layered window. Painting
 * suspension keeps per-control counts in a shared concurrent dictionary, so every
 * FreezePainting(c, true) that actually froze must be paired with a FreezePainting(c, false).
 * Several helpers reach native windows through NativeMethods messages, and two call non-public
 * ButtonBase members through reflection handles cached at type initialization.
 */
using System;
using System.Collections.Concurrent;
using System.Drawing;
using System.Linq.Expressions;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using PublicUntility.Api;

namespace PublicUntility.Extension
{
    public static class ControlExt
    {
        /// <summary>
        /// Nesting depth of FreezePainting per control; an entry outlives a call only while its
        /// count is above zero.
        /// </summary>
        private static readonly ConcurrentDictionary<Control, int> dicControlFreezedPaintingCount = new ConcurrentDictionary<Control, int>();
        /// <summary>
        /// Reflection handles to non-public ButtonBase instance members, looked up by name once
        /// during type initialization; a lookup that finds nothing leaves the field null.
        /// </summary>
        private static readonly PropertyInfo pScaledImage = typeof(ButtonBase).GetProperty("ScaledImage", BindingFlags.Instance | BindingFlags.NonPublic);
        private static readonly MethodInfo mCreateStringFormat = typeof(ButtonBase).GetMethod("CreateStringFormat", BindingFlags.Instance | BindingFlags.NonPublic);
        private static readonly MethodInfo pTextFormatFlags = typeof(ButtonBase).GetMethod("CommonCreateTextFormatFlags", BindingFlags.Instance | BindingFlags.NonPublic);

        /// <summary>
        /// Resolves both property names from the lambdas and adds the binding to the control's
        /// DataBindings. Any exception, from name extraction or from the binding itself, yields a
        /// Binding with an empty property name and no data source that is attached to no control,
        /// so callers can detect failure only by inspecting the result.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static Binding AddDataBinding<TTarget, TTargetProperty, TSource, TSourceProperty>(this TTarget control, Expression<Func<TTarget, TTargetProperty>> controlProperty, TSource @object, Expression<Func<TSource, TSourceProperty>> objectProperty) where TTarget : Control
        {
            Binding r;
            try
            {
                r = control.DataBindings.Add(ExpressionExt.ExtractPropertyName(controlProperty), @object, ExpressionExt.ExtractPropertyName(objectProperty));
            }
            catch (Exception)
            {
                r = new Binding(string.Empty, null, string.Empty);
            }
            return r;
        }

        /// <summary>
        /// Same as the basic overload, also passing formattingEnabled and updateMode to
        /// DataBindings.Add, with the same placeholder on failure.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static Binding AddDataBinding<TTarget, TTargetProperty, TSource, TSourceProperty>(this TTarget control, Expression<Func<TTarget, TTargetProperty>> controlProperty, TSource @object, Expression<Func<TSource, TSourceProperty>> objectProperty, bool formattingEnabled, DataSourceUpdateMode updateMode) where TTarget : Control
        {
            Binding r;
            try
            {
                r = control.DataBindings.Add(ExpressionExt.ExtractPropertyName(controlProperty), @object, ExpressionExt.ExtractPropertyName(objectProperty), formattingEnabled, updateMode);
            }
            catch (Exception)
            {
                r = new Binding(string.Empty, null, string.Empty);
            }
            return r;
        }

        /// <summary>
        /// Adds nullValue, formatString and formatInfo to the arguments; failure handling matches
        /// the other overloads.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static Binding AddDataBinding<TTarget, TTargetProperty, TSource, TSourceProperty>(this TTarget control, Expression<Func<TTarget, TTargetProperty>> controlProperty, TSource @object, Expression<Func<TSource, TSourceProperty>> objectProperty, bool formattingEnabled, DataSourceUpdateMode updateMode, object nullValue, string formatString, IFormatProvider formatInfo) where TTarget : Control
        {
            Binding r;
            try
            {
                r = control.DataBindings.Add(ExpressionExt.ExtractPropertyName(controlProperty), @object, ExpressionExt.ExtractPropertyName(objectProperty), formattingEnabled, updateMode, nullValue, formatString, formatInfo);
            }
            catch (Exception)
            {
                r = new Binding(string.Empty, null, string.Empty);
            }
            return r;
        }

        /// <summary>
        /// Replaces the control's font with one sized by AdjustFontSize, keeping family, style,
        /// unit, GDI charset and vertical flag; a null control or any exception leaves the font
        /// unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void AdjustFont(Control control, float initEmSize, float reservedWidth = 32.0F)
        {
            try
            {
                if (control != null)
                {
                    Font oldFont = control.Font;
                    control.Font = new Font(oldFont.FontFamily, AdjustFontSize(control, initEmSize, reservedWidth), oldFont.Style, oldFont.Unit, oldFont.GdiCharSet, oldFont.GdiVerticalFont);
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Finds the largest size, searching downward from 24 in steps of 0.5 in the font's own
        /// unit, at which the control's text measures narrower than the client width minus
        /// reservedWidth. Example: a 200-wide client with the default 32 reserved leaves 168, so
        /// 24, 23.5, 23 and so on are tried until one measures under 168. initEmSize does not seed
        /// the search; it is returned only for a null control, empty text, no fitting size, or an
        /// exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static float AdjustFontSize(Control control, float initEmSize, float reservedWidth = 32.0F)
        {
            try
            {
                if (control != null)
                {
                    string strText = control.Text;
                    if (!string.IsNullOrEmpty(strText))
                    {
                        Font oldFont = control.Font;
                        // If reservedWidth equals or exceeds the client width, this is zero or
                        // negative and no measured width can be smaller, so the search runs out.
                        float numWidth = control.ClientRectangle.Width - reservedWidth;
                        using (Graphics graphics = control.CreateGraphics())
                        {
                            float numEmSize = 24.0F;
                            do
                            {
                                // Each candidate font is disposed right after measuring; only its
                                // Size value leaves the loop.
                                using (Font newFont = new Font(oldFont.FontFamily, numEmSize, oldFont.Style, oldFont.Unit, oldFont.GdiCharSet, oldFont.GdiVerticalFont))
                                {
                                    if (graphics.MeasureString(strText, newFont).Width < numWidth)
                                    {
                                        return newFont.Size;
                                    }
                                }
                                // When the size reaches 0 the Font constructor rejects it and
                                // throws, and the catch turns that into returning initEmSize, the
                                // same result as finding no size that fits.
                                numEmSize = numEmSize - 0.5F;
                            } while (numEmSize >= 0.0F);
                        }
                    }
                }
            }
            catch (Exception)
            {
            }
            return initEmSize;
        }

        /// <summary>
        /// needHandle = true, so nothing is posted until the control's handle exists.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void BeginInvokeIfRequired(Control control, Delegate method, params object[] args)
        {
            BeginInvokeIfRequired(control, true, method, args);
        }

        /// <summary>
        /// Posts method to the control's thread with BeginInvoke whenever the control is non-null,
        /// not disposing or disposed, and, if needHandle is set, has a handle. It posts even when
        /// already on that thread, so the call runs later and never inline; when the checks fail
        /// the call is dropped without notice.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void BeginInvokeIfRequired(Control control, bool needHandle, Delegate method, params object[] args)
        {
            try
            {
                if (control != null && (!needHandle || control.IsHandleCreated) && !control.Disposing && !control.IsDisposed)
                {
                    // The control can be disposed between the checks and this call; the resulting
                    // ObjectDisposedException is swallowed.
                    control.BeginInvoke(method, args);
                }
            }
            catch (ObjectDisposedException)
            {
            }
        }

        /// <summary>
        /// Reference-counted redraw suspension: only the outermost freeze sends WM_SETREDRAW off,
        /// and only the matching last unfreeze turns redraw back on and repaints. Example: freeze,
        /// freeze, unfreeze, unfreeze moves the count 1, 2, 1, 0, sending one off message, one on
        /// message and one repaint.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void FreezePainting(Control control, bool isToFreeze)
        {
            if (control == null)
            {
                throw new ArgumentNullException("control");
            }
            // Seeds a zero entry so the indexer reads below cannot throw KeyNotFoundException.
            if (!dicControlFreezedPaintingCount.ContainsKey(control))
            {
                dicControlFreezedPaintingCount.TryAdd(control, 0);
            }
            // A freeze request on a control without a handle or not visible is neither applied nor
            // counted, so its matching unfreeze finds count 0 and does nothing.
            if (isToFreeze && control.IsHandleCreated && control.Visible)
            {
                if (dicControlFreezedPaintingCount[control] == 0)
                {
                    NativeMethods.SendMessage(new HandleRef(control, control.Handle), NativeMethods.WindowMessages.WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero);
                }
                dicControlFreezedPaintingCount[control] += 1;
            }
            if (!isToFreeze)
            {
                // An unfreeze with no outstanding freeze does nothing, so surplus unfreezes cannot
                // drive the count negative.
                if (dicControlFreezedPaintingCount[control] != 0)
                {
                    dicControlFreezedPaintingCount[control] -= 1;
                    if (dicControlFreezedPaintingCount[control] == 0)
                    {
                        NativeMethods.SendMessage(new HandleRef(control, control.Handle), NativeMethods.WindowMessages.WM_SETREDRAW, (IntPtr)1, IntPtr.Zero);
                        // Invalidate and Erase with AllChildren and Frame repaint the control, its
                        // children and its non-client area, since drawing was suppressed while
                        // redraw was off.
                        NativeMethods.RedrawWindow(new HandleRef(control, control.Handle), IntPtr.Zero, NativeMethods.NullHandleRef, NativeMethods.RedrawWindows.Invalidate | NativeMethods.RedrawWindows.Erase | NativeMethods.RedrawWindows.AllChildren | NativeMethods.RedrawWindows.Frame);
                    }
                }
            }
            int remainingCount;
            // Drops the entry once the count is zero, including the zero entry seeded above for
            // calls that froze nothing, so the dictionary keeps only currently frozen controls
            // referenced.
            if (dicControlFreezedPaintingCount.TryGetValue(control, out remainingCount) && remainingCount == 0)
            {
                dicControlFreezedPaintingCount.TryRemove(control, out remainingCount);
            }
        }

        /// <summary>
        /// needHandle = true variant.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static object InvokeAllways(Control control, Delegate method, params object[] args)
        {
            return InvokeAllways(control, true, method, args);
        }

        /// <summary>
        /// Unlike InvokeIfRequired, runs method whenever it is non-null: it marshals to the UI
        /// thread only when the control is usable and InvokeRequired, and otherwise calls it
        /// directly on the current thread, even for a null, disposed or handle-less control.
        /// Returns the method's result, or null for a null method or an ObjectDisposedException.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static object InvokeAllways(Control control, bool needHandle, Delegate method, params object[] args)
        {
            object r;
            try
            {
                if (method == null)
                {
                    r = null;
                }
                else
                {
                    if (control != null && (!needHandle || control.IsHandleCreated) && (!control.Disposing && !control.IsDisposed) && control.InvokeRequired)
                    {
                        // Re-enters this method on the control's thread, where InvokeRequired is
                        // false, so the second pass reaches DynamicInvoke; Invoke blocks until it
                        // returns and hands back its result.
                        r = control.Invoke(new Func<Control, bool, Delegate, object[], object>(InvokeAllways), new object[] { control, needHandle, method, args });
                    }
                    else
                    {
                        // DynamicInvoke binds late, so args must match the delegate's parameters
                        // in count and type at run time.
                        r = method.DynamicInvoke(args);
                    }
                }
            }
            catch (ObjectDisposedException)
            {
                r = null;
            }
            return r;
        }

        /// <summary>
        /// needHandle = true variant.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static object InvokeIfRequired(Control control, Delegate method, params object[] args)
        {
            return InvokeIfRequired(control, true, method, args);
        }

        /// <summary>
        /// Runs method only when the control is usable: a null method, null control, missing handle
        /// while needHandle is set, or a disposing or disposed control all return null without
        /// calling it. On the owning thread it runs directly; otherwise it re-enters itself through
        /// Invoke on that thread and returns the result.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static object InvokeIfRequired(Control control, bool needHandle, Delegate method, params object[] args)
        {
            object r;
            try
            {
                if (method == null || control == null || (needHandle && !control.IsHandleCreated) || (control.Disposing || control.IsDisposed))
                {
                    r = null;
                }
                else if (!control.InvokeRequired)
                {
                    r = method.DynamicInvoke(args);
                }
                else
                {
                    r = control.Invoke(new Func<Control, bool, Delegate, object[], object>(InvokeIfRequired), new object[] { control, needHandle, method, args });
                }
            }
            catch (ObjectDisposedException)
            {
                r = null;
            }
            return r;
        }

        /// <summary>
        /// Classifies a screen point, converted to client coordinates, into edge bands of the given
        /// thicknesses: left when X is below Left, right when X is at or beyond width minus Right,
        /// and a corner when Y is also in the top or bottom band. Example: a 100 by 50 client with
        /// 4 on every side maps client point (98, 2) to HTTOPRIGHT and (50, 25) to HTCLIENT. The
        /// left test runs first, so it wins where bands overlap, and points outside the client area
        /// land in an edge band, never HTCLIENT.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        [CLSCompliant(false)]
        public static NativeMethods.HitTests ScreenPointToHitTest(Control control, Point screenPoint, Padding edgeThickness)
        {
            NativeMethods.HitTests r;
            Point point = control.PointToClient(screenPoint);
            if (point.X < edgeThickness.Left)
            {
                if (point.Y < edgeThickness.Top)
                {
                    r = NativeMethods.HitTests.HTTOPLEFT;
                }
                else if (point.Y >= (control.ClientSize.Height - edgeThickness.Bottom))
                {
                    r = NativeMethods.HitTests.HTBOTTOMLEFT;
                }
                else
                {
                    r = NativeMethods.HitTests.HTLEFT;
                }
            }
            else if (point.X >= (control.ClientSize.Width - edgeThickness.Right))
            {
                if (point.Y < edgeThickness.Top)
                {
                    r = NativeMethods.HitTests.HTTOPRIGHT;
                }
                else
                {
                    if (point.Y >= (control.ClientSize.Height - edgeThickness.Bottom))
                    {
                        r = NativeMethods.HitTests.HTBOTTOMRIGHT;
                    }
                    else
                    {
                        r = NativeMethods.HitTests.HTRIGHT;
                    }
                }
            }
            else if (point.Y < edgeThickness.Top)
            {
                r = NativeMethods.HitTests.HTTOP;
            }
            else if (point.Y >= (control.ClientSize.Height - edgeThickness.Bottom))
            {
                r = NativeMethods.HitTests.HTBOTTOM;
            }
            else
            {
                r = NativeMethods.HitTests.HTCLIENT;
            }
            return r;
        }

        /// <summary>
        /// Sets the resize cursor matching the hit-test code, with diagonally opposite corners
        /// sharing one cursor; any other code, HTCLIENT included, restores the control's default
        /// through ResetCursor.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        [CLSCompliant(false)]
        public static void SetCursorFromHitTest(Control control, NativeMethods.HitTests hitTest)
        {
            switch (hitTest)
            {
                case NativeMethods.HitTests.HTLEFT:
                case NativeMethods.HitTests.HTRIGHT:
                    control.Cursor = Cursors.SizeWE;
                    break;
                case NativeMethods.HitTests.HTTOP:
                case NativeMethods.HitTests.HTBOTTOM:
                    control.Cursor = Cursors.SizeNS;
                    break;
                case NativeMethods.HitTests.HTTOPRIGHT:
                case NativeMethods.HitTests.HTBOTTOMLEFT:
                    control.Cursor = Cursors.SizeNESW;
                    break;
                case NativeMethods.HitTests.HTTOPLEFT:
                case NativeMethods.HitTests.HTBOTTOMRIGHT:
                    control.Cursor = Cursors.SizeNWSE;
                    break;
                default:
                    control.ResetCursor();
                    break;
            }
        }

        /// <summary>
        /// Sends EM_SETCUEBANNER to the control's own window, and reading Handle creates that
        /// window if it does not exist yet. A null watermark is sent as an empty string, and
        /// showFocused keeps the cue visible while the edit has focus.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void SetWatermark(Control control, string watermark = null, bool showFocused = false)
        {
            NativeMethods.SendMessage(new HandleRef(control, control.Handle), NativeMethods.WindowMessages.EM_SETCUEBANNER, showFocused, watermark ?? string.Empty);
        }

        /// <summary>
        /// Calls ButtonBase's non-public CreateStringFormat on the button through the cached
        /// MethodInfo and falls back to StringFormat.GenericDefault when the result is null or not
        /// a StringFormat.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static StringFormat CreateStringFormat(ButtonBase button)
        {
            StringFormat s = mCreateStringFormat.Invoke(button, new object[] { }) as StringFormat;
            if (s == null)
            {
                s = StringFormat.GenericDefault;
            }
            return s;
        }

        /// <summary>
        /// Calls the non-public CommonCreateTextFormatFlags through reflection; a null return
        /// becomes TextFormatFlags.Default, otherwise the boxed value is unboxed through the
        /// nullable cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static TextFormatFlags CreateTextFormatFlags(ButtonBase button)
        {
            TextFormatFlags r;
            TextFormatFlags? flags = (TextFormatFlags?)pTextFormatFlags.Invoke(button, new object[] { });
            if (!flags.HasValue)
            {
                r = TextFormatFlags.Default;
            }
            else
            {
                r = flags.GetValueOrDefault();
            }
            return r;
        }

        /// <summary>
        /// Pushes a bitmap into a window with UpdateLayeredWindow at the window's current screen
        /// rectangle, with alpha as a constant opacity over the whole image, where 0xFF adds no
        /// extra transparency. A zero hWnd or null image does nothing, and UpdateLayeredWindow
        /// affects only windows with the layered extended style.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void DrawImageLayered(IntPtr hWnd, Bitmap image, byte alpha = 0xFF)
        {
            if (hWnd != IntPtr.Zero && image != null)
            {
                IntPtr oldBits = IntPtr.Zero;
                IntPtr hBitmap = IntPtr.Zero;
                IntPtr screenDC = NativeMethods.GetDC(IntPtr.Zero);
                IntPtr memDC = NativeMethods.CreateCompatibleDC(screenDC);
                try
                {
                    NativeMethods.RECT rect = new NativeMethods.RECT();
                    if (NativeMethods.GetWindowRect(hWnd, ref rect))
                    {
                        // Source origin (0, 0) in the memory DC, so the bitmap is copied from its
                        // top-left corner.
                        NativeMethods.POINT topPos = NativeMethods.POINT.Empty;
                        NativeMethods.POINT drawingLocation = rect.DrawingLocation;
                        NativeMethods.SIZE drawingSize = rect.DrawingSize;
                        NativeMethods.BlendFunction blend = new NativeMethods.BlendFunction
                        {
                            BlendOp = 0,
                            BlendFlags = 0,
                            SourceConstantAlpha = alpha,
                            AlphaFormat = 1
                        };
                        // GetHbitmap creates a GDI bitmap that this method owns and deletes in
                        // finally; the background argument is the colour with ARGB value zero.
                        hBitmap = image.GetHbitmap(Color.FromArgb(0));
                        oldBits = NativeMethods.SelectObject(memDC, hBitmap);
                        // Drawing happens only when GetWindowRect succeeds; on failure the DCs are
                        // still released in finally.
                        NativeMethods.UpdateLayeredWindow(hWnd, screenDC, ref drawingLocation, ref drawingSize, memDC, ref topPos, 0U, ref blend, NativeMethods.UpdateLayeredWindowFlags.ULW_ALPHA);
                    }
                }
                finally
                {
                    // The original object is selected back before DeleteObject because GDI does
                    // not delete a bitmap still selected into a DC; skipped when no bitmap was
                    // created.
                    if (hBitmap != IntPtr.Zero)
                    {
                        NativeMethods.SelectObject(memDC, oldBits);
                        NativeMethods.DeleteObject(hBitmap);
                    }
                    NativeMethods.ReleaseDC(IntPtr.Zero, screenDC);
                    NativeMethods.DeleteDC(memDC);
                }
            }
        }

        /// <summary>
        /// Shared sender of EM_SETCUEBANNER to an already-resolved edit handle; a null cue becomes
        /// an empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private static void SetCueBanner(HandleRef edit, string cue = null, bool showFocused = false)
        {
            NativeMethods.SendMessage(edit, NativeMethods.WindowMessages.EM_SETCUEBANNER, showFocused, cue ?? string.Empty);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void SetCueBanner(ComboBox control, string cue = null, bool showFocused = false)
        {
            // The cue goes to the child edit window reported by GetComboBoxInfo, not to the combo
            // box itself; cbi is the HandleRef wrapper so it stays reachable for the call.
            NativeMethods.ComboBoxInfo cbi = NativeMethods.GetComboBoxInfo(control.Handle);
            SetCueBanner(new HandleRef(cbi, cbi.hwndEdit), cue, showFocused);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void SetCueBanner(TextBox control, string cue = null, bool showFocused = false)
        {
            // A TextBox is itself the edit window, so its own handle is used.
            SetCueBanner(new HandleRef(control, control.Handle), cue, showFocused);
        }

        /// <summary>
        /// Fills the balloon structure, setting cbStruct to its marshalled size, and sends
        /// EM_SHOWBALLOONTIP with the structure by reference to the edit handle.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private static void ShowBalloonTip(HandleRef edit, string text = null, string title = null, ToolTipIcon icon = ToolTipIcon.None)
        {
            NativeMethods.EditBalloonTip balloonTip = new NativeMethods.EditBalloonTip();
            balloonTip.cbStruct = Marshal.SizeOf(typeof(NativeMethods.EditBalloonTip));
            balloonTip.pszText = text;
            balloonTip.pszTitle = title;
            balloonTip.ttiIcon = icon;
            NativeMethods.SendMessage(edit, NativeMethods.WindowMessages.EM_SHOWBALLOONTIP, 0, ref balloonTip);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void ShowBalloonTip(ComboBox control, string text = null, string title = null, ToolTipIcon icon = ToolTipIcon.None)
        {
            NativeMethods.ComboBoxInfo cbi = NativeMethods.GetComboBoxInfo(control.Handle);
            // Targets the combo box's inner edit window from GetComboBoxInfo, as SetCueBanner
            // does.
            ShowBalloonTip(new HandleRef(cbi, cbi.hwndEdit), text, title, icon);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void ShowBalloonTip(TextBox control, string text = null, string title = null, ToolTipIcon icon = ToolTipIcon.None)
        {
            // Uses the text box's own handle, which reading Handle creates if needed.
            ShowBalloonTip(new HandleRef(control, control.Handle), text, title, icon);
        }
    }
}
