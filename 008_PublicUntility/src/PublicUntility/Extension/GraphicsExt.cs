/*
 * Provides drawing helpers over System.Drawing and Win32: building rounded-rectangle paths,
 * painting a layered rounded rectangle (shadow, fill, border, inner border), placing images,
 * pushing per-pixel-alpha bitmaps to layered windows, fitting a font size to a width, and applying
 * DPI transforms. The static constructor resolves private members of several System.Drawing types
 * once by reflection. DrawDriverString and DrawImage use those members to read native GDI+
 * handles, call GDI+ directly through NativeMethods, and return the status to the Graphics status
 * check. Every CreateRoundPath overload funnels into the RectangleF/ArcRadiusF version, which
 * DrawRoundRectangle calls once per layer.
 */
namespace PublicUntility.Extension
{
    using CustTypes;
    using Microsoft.VisualBasic.CompilerServices;
    using PublicUntility.Api;
    using System;
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Drawing.Imaging;
    using System.Linq;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    [StandardModule]
    public static class GraphicsExt
    {
        /// <summary>
        /// Reflection handle to the private status-check method of Graphics. The native calls below
        /// pass their integer GDI+ status through it so that the result is handled the same way as
        /// a built-in Graphics call.
        /// </summary>
        private static readonly MethodInfo StatusCheckMethod;
        /// <summary>
        /// Reflection handles to the private fields holding each wrapper's native GDI+ pointer.
        /// They are read per call to build the HandleRef arguments, so the managed wrapper stays
        /// referenced while native code uses the pointer.
        /// </summary>
        private static readonly FieldInfo NativeGraphicsField;
        private static readonly FieldInfo NativeFontField;
        private static readonly FieldInfo NativeBrushField;
        private static readonly FieldInfo NativeMatrixField;
        private static readonly FieldInfo NativeImageField;
        private static readonly FieldInfo NativeImageAttributesField;

        /// <summary>
        /// Runs once before the first use of any member, so every reflection lookup is done up
        /// front instead of on each draw call.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        static GraphicsExt()
        {
            // Khởi tạo reflection để gọi các phương thức của lớp Graphics
            GraphicsExt.StatusCheckMethod = typeof(Graphics).GetMethod("CheckErrorStatus", BindingFlags.Instance | BindingFlags.NonPublic);
            GraphicsExt.NativeGraphicsField = typeof(Graphics).GetField("nativeGraphics", BindingFlags.Instance | BindingFlags.NonPublic);
            GraphicsExt.NativeFontField = typeof(Font).GetField("nativeFont", BindingFlags.Instance | BindingFlags.NonPublic);
            GraphicsExt.NativeBrushField = typeof(Brush).GetField("nativeBrush", BindingFlags.Instance | BindingFlags.NonPublic);
            GraphicsExt.NativeMatrixField = typeof(Matrix).GetField("nativeMatrix", BindingFlags.Instance | BindingFlags.NonPublic);
            GraphicsExt.NativeImageField = typeof(Image).GetField("nativeImage", BindingFlags.Instance | BindingFlags.NonPublic);
            GraphicsExt.NativeImageAttributesField = typeof(ImageAttributes).GetField("nativeImageAttributes", BindingFlags.Instance | BindingFlags.NonPublic);
        }

        /// <summary>
        /// The integer radius is applied to all four corners. Scale factors multiply the arc sizes
        /// and edge offsets independently on each axis.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static GraphicsPath CreateRoundPath(this Rectangle rectangle, int allRadius, float scaleX = 1f, float scaleY = 1f)
        {
            return CreateRoundPath((RectangleF)rectangle, Convert.ToSingle(allRadius), scaleX, scaleY);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static GraphicsPath CreateRoundPath(this Rectangle rectangle, ArcRadius arcRadius, float scaleX = 1f, float scaleY = 1f)
        {
            return CreateRoundPath((RectangleF)rectangle, arcRadius, scaleX, scaleY);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static GraphicsPath CreateRoundPath(this Rectangle rectangle, ArcRadiusF arcRadius, float scaleX = 1f, float scaleY = 1f)
        {
            return CreateRoundPath((RectangleF)rectangle, arcRadius, scaleX, scaleY);
        }

        /// <summary>
        /// Builds a uniform radius for all four corners and forwards to the ArcRadiusF overload,
        /// which does the actual path construction.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static GraphicsPath CreateRoundPath(this RectangleF rectangle, float allRadius, float scaleX = 1f, float scaleY = 1f)
        {
            return CreateRoundPath(rectangle, new ArcRadiusF(allRadius), scaleX, scaleY);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static GraphicsPath CreateRoundPath(this RectangleF rectangle, ArcRadius arcRadius, float scaleX = 1f, float scaleY = 1f)
        {
            return CreateRoundPath(rectangle, (ArcRadiusF)arcRadius, scaleX, scaleY);
        }

        /// <summary>
        /// Traces the outline clockwise: top-left arc, top edge, top-right arc, right edge,
        /// bottom-right arc, bottom edge, bottom-left arc, left edge. Each straight edge starts and
        /// ends where the neighbouring corners leave off. The caller owns the returned path and
        /// must dispose it. An empty rectangle yields an empty path.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static GraphicsPath CreateRoundPath(this RectangleF rectangle, ArcRadiusF arcRadius, float scaleX = 1f, float scaleY = 1f)
        {
            GraphicsPath path = new GraphicsPath();
            if (!rectangle.IsEmpty)
            {
                // When the radius reports itself empty, a plain rectangle figure is added instead
                // of the clockwise outline.
                if (!arcRadius.IsEmpty)
                {
                    // Negative radii are clamped to zero so that a bad corner value cannot push an
                    // edge outward past the rectangle.
                    arcRadius = new ArcRadiusF(MathExt.Clamp(arcRadius.LeftTop, 0f, float.MaxValue), MathExt.Clamp(arcRadius.RightTop, 0f, float.MaxValue), MathExt.Clamp(arcRadius.LeftBottom, 0f, float.MaxValue), MathExt.Clamp(arcRadius.RightBottom, 0f, float.MaxValue));
                    // Non-positive scale factors fall back to 1, which keeps arc sizes and edge
                    // offsets from collapsing or flipping sign.
                    scaleX = (scaleX <= 0f) ? 1f : scaleX;
                    scaleY = (scaleY <= 0f) ? 1f : scaleY;
                    // A zero radius adds nothing here. The top edge then starts at Left + 0, which
                    // gives a sharp corner.
                    if (arcRadius.LeftTop > 0f)
                    {
                        // Radii between 0 and about 2 get a zero-length line at the corner point
                        // instead of an arc. That corner is drawn square, and the edges still stop
                        // short by the radius.
                        if (arcRadius.LeftTop <= 1.99999f)
                        {
                            path.AddLine(rectangle.Left, rectangle.Top, rectangle.Left, rectangle.Top);
                        }
                        else
                        {
                            // Arc bounding box is anchored at the top-left corner and is twice the
                            // radius on each axis. It sweeps from 180 to 270 degrees. For rect
                            // (0,0,100,50), radius 10 and scale 1, the box is (0,0,20,20), running
                            // from (0,10) to (10,0).
                            path.AddArc(rectangle.Left, rectangle.Top, (2f * arcRadius.LeftTop) * scaleX, (2f * arcRadius.LeftTop) * scaleY, 180f, 90f);
                        }
                    }
                    // Top edge runs between the tangent points of the two top corners. In the
                    // 100x50 example with radius 10 on both corners, it spans x = 10 to 90 at y =
                    // 0.
                    path.AddLine(new PointF(rectangle.Left + (arcRadius.LeftTop * scaleX), rectangle.Top), new PointF(rectangle.Right - (arcRadius.RightTop * scaleX), rectangle.Top));
                    if (arcRadius.RightTop > 0f)
                    {
                        if (arcRadius.RightTop <= 1.99999f)
                        {
                            path.AddLine(rectangle.Right, rectangle.Top, rectangle.Right, rectangle.Top);
                        }
                        else
                        {
                            // The box's left side is shifted back by the scaled diameter so its
                            // right side lies on rectangle.Right. It sweeps 270 to 360 degrees,
                            // ending at the top of the right edge.
                            path.AddArc(rectangle.Right - ((arcRadius.RightTop * 2f) * scaleX), rectangle.Top, (arcRadius.RightTop * 2f) * scaleX, (arcRadius.RightTop * 2f) * scaleY, 270f, 90f);
                        }
                    }
                    // Right edge uses the Y scale, because the vertical extent of the neighbouring
                    // arcs was scaled by scaleY.
                    path.AddLine(new PointF(rectangle.Right, rectangle.Top + (arcRadius.RightTop * scaleY)), new PointF(rectangle.Right, rectangle.Bottom - (arcRadius.RightBottom * scaleY)));
                    if (arcRadius.RightBottom > 0f)
                    {
                        if (arcRadius.RightBottom <= 1.99999f)
                        {
                            path.AddLine(rectangle.Right, rectangle.Bottom, rectangle.Right, rectangle.Bottom);
                        }
                        else
                        {
                            // The box is pulled in from both Right and Bottom by the scaled
                            // diameter. It sweeps 0 to 90 degrees, from the right edge down to the
                            // bottom edge.
                            path.AddArc(rectangle.Right - ((arcRadius.RightBottom * 2f) * scaleX), rectangle.Bottom - ((arcRadius.RightBottom * 2f) * scaleY), (arcRadius.RightBottom * 2f) * scaleX, (arcRadius.RightBottom * 2f) * scaleY, 0f, 90f);
                        }
                    }
                    // Bottom edge runs right-to-left, keeping the clockwise direction so
                    // consecutive segments connect end to start.
                    path.AddLine(new PointF(rectangle.Right - (arcRadius.RightBottom * scaleX), rectangle.Bottom), new PointF(rectangle.Left + (arcRadius.LeftBottom * scaleX), rectangle.Bottom));
                    if (arcRadius.LeftBottom > 0f)
                    {
                        if (arcRadius.LeftBottom <= 1.99999f)
                        {
                            path.AddLine(rectangle.Left, rectangle.Bottom, rectangle.Left, rectangle.Bottom);
                        }
                        else
                        {
                            // The box is anchored on Left and pulled up from Bottom by the scaled
                            // height. It sweeps 90 to 180 degrees, ending on the left edge.
                            path.AddArc(rectangle.Left, rectangle.Bottom - ((arcRadius.LeftBottom * 2f) * scaleY), (arcRadius.LeftBottom * 2f) * scaleX, (arcRadius.LeftBottom * 2f) * scaleY, 90f, 90f);
                        }
                    }
                    // Left edge climbs back to where the top-left arc began. CloseFigure then
                    // joins the last point to the first.
                    path.AddLine(new PointF(rectangle.Left, rectangle.Bottom - (arcRadius.LeftBottom * scaleY)), new PointF(rectangle.Left, rectangle.Top + (arcRadius.LeftTop * scaleY)));
                    path.CloseFigure();
                }
                else
                {
                    // An empty radius adds a plain rectangle figure.
                    path.AddRectangle(rectangle);
                }
            }
            return path;
        }

        /// <summary>
        /// Renders text glyph by glyph at caller-supplied positions through GDI+ DrawDriverString,
        /// with character-map lookup. An optional matrix is applied to the glyphs, and a null
        /// matrix becomes a zero handle. All other reference arguments are required and throw
        /// ArgumentNullException when null.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void DrawDriverString(Graphics graphics, string text, Font font, Brush brush, PointF[] positions, Matrix matrix = null)
        {
            IntPtr matrixHandle;
            if (graphics == null)
            {
                throw new ArgumentNullException("graphics");
            }
            if (text == null)
            {
                throw new ArgumentNullException("text");
            }
            if (font == null)
            {
                throw new ArgumentNullException("font");
            }
            if (brush == null)
            {
                throw new ArgumentNullException("brush");
            }
            if (positions == null)
            {
                throw new ArgumentNullException("positions");
            }
            // Native handles are read from the private fields of each wrapper. Wrapping them in
            // HandleRef ties each pointer's lifetime to its managed owner for the duration of the
            // call.
            IntPtr graphicsHandle = (IntPtr)GraphicsExt.NativeGraphicsField.GetValue(graphics);
            IntPtr fontHandle = (IntPtr)GraphicsExt.NativeFontField.GetValue(font);
            IntPtr brushHandle = (IntPtr)GraphicsExt.NativeBrushField.GetValue(brush);
            if (matrix != null)
            {
                matrixHandle = (IntPtr)GraphicsExt.NativeMatrixField.GetValue(matrix);
            }
            else
            {
                matrixHandle = IntPtr.Zero;
            }
            // PointF values are converted element by element to the interop point layout that the
            // native signature expects.
            NativeMethods.POINTF[] pointfArray = positions.Select<PointF, NativeMethods.POINTF>(f => (NativeMethods.POINTF)f).ToArray<NativeMethods.POINTF>();
            // text.Length is passed as the glyph count. The integer status from GDI+ is handed to
            // the Graphics status check instead of being inspected here.
            GraphicsExt.StatusCheckMethod.Invoke(graphics, new object[] { NativeMethods.GdipDrawDriverString(new HandleRef(graphics, graphicsHandle), text, text.Length, new HandleRef(font, fontHandle), new HandleRef(brush, brushHandle), pointfArray, NativeMethods.DriverStringOptions.CmapLookup, new HandleRef(matrix, matrixHandle)) });
        }

        /// <summary>
        /// Draws a source rectangle of the image into destRect through GDI+ DrawImageRectRect. It
        /// accepts a null ImageAttributes, which is passed as a zero handle, and passes no abort
        /// callback.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void DrawImage(Graphics graphics, Image image, RectangleF destRect, float srcX, float srcY, float srcWidth, float srcHeight, GraphicsUnit srcUnit, ImageAttributes imageAttrs)
        {
            IntPtr imageAttrsHandle;
            if (graphics == null)
            {
                throw new ArgumentNullException("graphics");
            }
            if (image == null)
            {
                throw new ArgumentNullException("image");
            }
            IntPtr graphicsHandle = (IntPtr)GraphicsExt.NativeGraphicsField.GetValue(graphics);
            IntPtr imageHandle = (IntPtr)GraphicsExt.NativeImageField.GetValue(image);
            if (imageAttrs == null)
            {
                imageAttrsHandle = IntPtr.Zero;
            }
            else
            {
                imageAttrsHandle = (IntPtr)GraphicsExt.NativeImageAttributesField.GetValue(imageAttrs);
            }
            // srcUnit is cast to its integer enum value because the native entry point takes a
            // plain int for the unit.
            int status = NativeMethods.GdipDrawImageRectRect(new HandleRef(graphics, graphicsHandle), new HandleRef(image, imageHandle), destRect.X, destRect.Y, destRect.Width, destRect.Height, srcX, srcY, srcWidth, srcHeight, (int)srcUnit, new HandleRef(imageAttrs, imageAttrsHandle), null, new HandleRef(null, IntPtr.Zero));
            // Any non-zero status is cleared when the image is an EMF metafile, so metafile draw
            // failures never reach the status check.
            if ((status != 0) && image.RawFormat.Equals(ImageFormat.Emf))
            {
                status = 0;
            }
            GraphicsExt.StatusCheckMethod.Invoke(graphics, new object[] { status });
        }

        /// <summary>
        /// Places the image at its own pixel size, centred in destRect. For a 32x32 image in
        /// (0,0,100,50), the target is (34,9,32,32). A larger image gets negative offsets and
        /// spills past destRect.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void DrawImageCenter(Graphics graphics, Image image, RectangleF destRect)
        {
            if (graphics == null)
            {
                throw new ArgumentNullException("graphics");
            }
            if (image == null)
            {
                throw new ArgumentNullException("image");
            }
            Size size = image.Size;
            RectangleF rect = new RectangleF(new PointF(destRect.Left + ((destRect.Width - size.Width) / 2f), destRect.Top + ((destRect.Height - size.Height) / 2f)), size);
            // When DpiEx reports scaling, DrawImage is used with the float rectangle. Otherwise
            // DrawImageUnscaled gets the rounded rectangle and draws at native size.
            if (DpiEx.Scaled)
            {
                graphics.DrawImage(image, rect);
            }
            else
            {
                graphics.DrawImageUnscaled(image, Rectangle.Round(rect));
            }
        }

        /// <summary>
        /// Pushes a 32-bit bitmap to a layered window at the control's position and size, using
        /// per-pixel alpha. It does nothing when either argument is null, the handle is not yet
        /// created, or the control is disposed.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void DrawImageLayered(Control ctrl, Bitmap bitmap)
        {
            if (((ctrl != null) && (bitmap != null)) && (ctrl.IsHandleCreated && !ctrl.IsDisposed))
            {
                IntPtr oldObject = IntPtr.Zero;
                IntPtr hObject = IntPtr.Zero;
                // Screen DC as the reference device, plus a compatible memory DC into which the
                // bitmap is selected as the source surface.
                IntPtr hdc = NativeMethods.GetDC(IntPtr.Zero);
                IntPtr hdcDest = NativeMethods.CreateCompatibleDC(hdc);
                try
                {
                    NativeMethods.POINT pptSrc = new NativeMethods.POINT(0, 0);
                    NativeMethods.POINT pptDst = new NativeMethods.POINT(ctrl.Left, ctrl.Top);
                    NativeMethods.SIZE psize = new NativeMethods.SIZE(ctrl.Width, ctrl.Height);
                    // AlphaFormat 1 with SourceConstantAlpha 0xff blends using the bitmap's own
                    // per-pixel alpha, with no additional global fading.
                    NativeMethods.BlendFunction pblend = new NativeMethods.BlendFunction
                    {
                        BlendOp = 0,
                        BlendFlags = 0,
                        SourceConstantAlpha = 0xff,
                        AlphaFormat = 1
                    };
                    // Color.FromArgb(0) is fully transparent black, used as the background colour
                    // when converting to an HBITMAP, so alpha is preserved.
                    hObject = bitmap.GetHbitmap(Color.FromArgb(0));
                    oldObject = NativeMethods.SelectObject(hdcDest, hObject);
                    // Source origin (0,0) and size equal to the control mean the bitmap's top-left
                    // region is mapped onto the whole window.
                    NativeMethods.UpdateLayeredWindow(ctrl.Handle, hdc, ref pptDst, ref psize, hdcDest, ref pptSrc, 0, ref pblend, NativeMethods.UpdateLayeredWindowFlags.ULW_ALPHA);
                }
                finally
                {
                    // The original object must be selected back into the memory DC before the
                    // HBITMAP is deleted. A GDI object cannot be deleted while it is still
                    // selected.
                    if (hObject != IntPtr.Zero)
                    {
                        NativeMethods.SelectObject(hdcDest, oldObject);
                        NativeMethods.DeleteObject(hObject);
                    }
                    // Both DCs are released whether or not the update succeeded, so repeated calls
                    // do not leak device contexts.
                    NativeMethods.ReleaseDC(IntPtr.Zero, hdc);
                    NativeMethods.DeleteDC(hdcDest);
                }
            }
        }

        /// <summary>
        /// Scales the image uniformly to fit inside destRect and centres it on the axis that has
        /// space left over.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void DrawImageZoom(Graphics graphics, Image image, RectangleF destRect)
        {
            if (graphics == null)
            {
                throw new ArgumentNullException("graphics");
            }
            if (image == null)
            {
                throw new ArgumentNullException("image");
            }
            Size size = image.Size;
            // The smaller of the two ratios fits the whole image. For a 100x50 image in a 200x200
            // rect, widthRatio is 2 and heightRatio is 4, so it is drawn 200x100 and centred
            // vertically at top + 50.
            float widthRatio = destRect.Width / ((float)size.Width);
            float heightRatio = destRect.Height / ((float)size.Height);
            // Equal ratios fall into the second branch, which fills destRect exactly, because the
            // computed width then matches destRect.Width.
            graphics.DrawImage(image, (widthRatio < heightRatio) ? new RectangleF(destRect.Left, destRect.Top + ((destRect.Height - (size.Height * widthRatio)) / 2f), destRect.Width, size.Height * widthRatio) : new RectangleF(destRect.Left + ((destRect.Width - (size.Width * heightRatio)) / 2f), destRect.Top, size.Width * heightRatio, destRect.Height));
        }

        /// <summary>
        /// Converts the RectangleF overload into the component-float DrawRectangle call.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void DrawRectangle(Graphics graphics, Pen pen, RectangleF rect)
        {
            graphics.DrawRectangle(pen, rect.X, rect.Y, rect.Width, rect.Height);
        }

        /// <summary>
        /// Paints up to four layers in order, shrinking the working rectangle after each layer so
        /// the next one sits inside it: an optional ring shadow, a background fill, a border, and
        /// an inner border. Caller-supplied brushes and pens are cloned and the clones disposed, so
        /// the originals are never resized or disposed here. A null Graphics or an empty rectangle
        /// draws nothing.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void DrawRoundRectangle(this Graphics g, RoundRectangleArgs arg)
        {
            RectangleF rectangle;
            if ((g != null) && !arg.Rectangle.IsEmpty)
            {
                // Non-positive scale factors are replaced by 1, the same rule CreateRoundPath
                // applies, so that insets below stay positive.
                arg.ScaleX = (arg.ScaleX <= 0f) ? 1f : arg.ScaleX;
                arg.ScaleY = (arg.ScaleY <= 0f) ? 1f : arg.ScaleY;
                rectangle = arg.Rectangle;
                // The shadow and fill use half-pixel offset for smoother edges. The previous mode
                // is restored before the borders are stroked.
                PixelOffsetMode pixelOffsetMode = g.PixelOffsetMode;
                g.PixelOffsetMode = PixelOffsetMode.Half;
                if (arg.DrawShadow)
                {
                    // Inner edge of the shadow ring: the rectangle shrunk by ShadowWidth on each
                    // side, scaled per axis.
                    RectangleF rect = rectangle;
                    rect.Inflate((-1 * arg.ShadowWidth) * arg.ScaleX, (-1 * arg.ShadowWidth) * arg.ScaleY);
                    // The outer path uses the full rectangle with each corner radius multiplied by
                    // RadiusFactor (1 when non-positive) plus ShadowWidth, so its corners stay
                    // concentric with the inner path.
                    GraphicsPath outerPath = CreateRoundPath(rectangle, new ArcRadiusF((arg.CornerRadius.LeftTop * ((arg.RadiusFactor <= 0f) ? 1f : arg.RadiusFactor)) + arg.ShadowWidth, (arg.CornerRadius.RightTop * ((arg.RadiusFactor <= 0f) ? 1f : arg.RadiusFactor)) + arg.ShadowWidth, (arg.CornerRadius.LeftBottom * ((arg.RadiusFactor <= 0f) ? 1f : arg.RadiusFactor)) + arg.ShadowWidth, (arg.CornerRadius.RightBottom * ((arg.RadiusFactor <= 0f) ? 1f : arg.RadiusFactor)) + arg.ShadowWidth), arg.ScaleX, arg.ScaleY);
                    try
                    {
                        GraphicsPath innerPath = CreateRoundPath(rect, arg.CornerRadius, arg.ScaleX, arg.ScaleY);
                        try
                        {
                            // The outer region minus the inner path leaves a ring exactly
                            // ShadowWidth wide, and only that ring is painted.
                            Region clip = new Region(outerPath);
                            try
                            {
                                clip.Exclude(innerPath);
                                // The path gradient starts at the outer boundary, position 0 with
                                // ShadowColorOuter, and fades toward the focus. FocusScales shrink
                                // the focus by the shadow width: width 100 with ShadowWidth 5
                                // gives 1 - 10/100 = 0.9, so the fade spans roughly the ring.
                                PathGradientBrush brush = new PathGradientBrush(outerPath)
                                {
                                    CenterPoint = new PointF(rectangle.X + (rectangle.Width / 2f), rectangle.Y + (rectangle.Height / 2f)),
                                    FocusScales = new PointF(1f - ((2f * arg.ShadowWidth) / rectangle.Width), 1f - ((2f * arg.ShadowWidth) / rectangle.Height))
                                };
                                ColorBlend blend = new ColorBlend
                                {
                                    Positions = new[] { 0f, 1f },
                                    Colors = new[] { arg.ShadowColorOuter, arg.ShadowColorInner }
                                };
                                brush.InterpolationColors = blend;
                                try
                                {
                                    g.FillRegion(brush, clip);
                                }
                                finally
                                {
                                    if (brush != null)
                                    {
                                        brush.Dispose();
                                    }
                                }
                            }
                            finally
                            {
                                if (clip != null)
                                {
                                    clip.Dispose();
                                }
                            }
                        }
                        finally
                        {
                            if (innerPath != null)
                            {
                                innerPath.Dispose();
                            }
                        }
                    }
                    finally
                    {
                        if (outerPath != null)
                        {
                            outerPath.Dispose();
                        }
                    }
                    // Later layers start inside the shadow. This repeats the same per-axis inset
                    // used for the inner path above.
                    rectangle.Inflate((-1 * arg.ShadowWidth) * arg.ScaleX, (-1 * arg.ShadowWidth) * arg.ScaleY);
                }
                if (arg.DrawBackground)
                {
                    // A clone is filled and disposed instead of the caller's brush. If the clone
                    // is not a Brush, the fill is skipped.
                    Brush backgroundBrush = arg.BackgroundBrush.Clone() as Brush;
                    try
                    {
                        if (backgroundBrush != null)
                        {
                            GraphicsPath backgroundPath = CreateRoundPath(rectangle, arg.CornerRadius, arg.ScaleX, arg.ScaleY);
                            try
                            {
                                g.FillPath(backgroundBrush, backgroundPath);
                            }
                            finally
                            {
                                if (backgroundPath != null)
                                {
                                    backgroundPath.Dispose();
                                }
                            }
                        }
                    }
                    finally
                    {
                        if (backgroundBrush != null)
                        {
                            backgroundBrush.Dispose();
                        }
                    }
                }
                g.PixelOffsetMode = pixelOffsetMode;
                if (arg.DrawBorder)
                {
                    // Widths above 1 move the path inward by (width-1)/2 plus half a scale unit,
                    // and reduce the radii by the same (width-1)/2. This keeps the centred stroke
                    // inside the rectangle: a pen width of 3 at scale 1 gives inset -1, an inflate
                    // of -1.5, and radii 1 smaller.
                    ArcRadiusF arcRadiusF = arg.CornerRadius;
                    // Pen width is scaled by ScaleX only, and the clone's width is set to this
                    // value before drawing.
                    float width = arg.BorderPen.Width * arg.ScaleX;
                    if (width > 1f)
                    {
                        float inset = (1f - width) / 2f;
                        rectangle.Inflate(inset - (arg.ScaleX / 2f), inset - (arg.ScaleX / 2f));
                        arcRadiusF = new ArcRadiusF(arcRadiusF.LeftTop + inset, arcRadiusF.RightTop + inset, arcRadiusF.LeftBottom + inset, arcRadiusF.RightBottom + inset);
                    }
                    Pen pen = arg.BorderPen.Clone() as Pen;
                    try
                    {
                        if (pen != null)
                        {
                            pen.Width = width;
                            GraphicsPath borderPath = CreateRoundPath(rectangle, arcRadiusF, arg.ScaleX, arg.ScaleY);
                            try
                            {
                                g.DrawPath(pen, borderPath);
                                // Shrinks by the stroke width so the inner border, if drawn,
                                // starts inside this one. This happens only when the cloned pen
                                // was usable.
                                rectangle.Inflate(-1f * pen.Width, -1f * pen.Width);
                            }
                            finally
                            {
                                if (borderPath != null)
                                {
                                    borderPath.Dispose();
                                }
                            }
                        }
                    }
                    finally
                    {
                        if (pen != null)
                        {
                            pen.Dispose();
                        }
                    }
                }
                // Same inset rules and shrinking as the outer border, using InnerBorderPen on
                // whatever rectangle is left after the previous layers.
                if (arg.DrawInnerBorder)
                {
                    ArcRadiusF cornerRadius = arg.CornerRadius;
                    float innerWidth = arg.InnerBorderPen.Width * arg.ScaleX;
                    if (innerWidth > 1f)
                    {
                        float innerInset = (1f - innerWidth) / 2f;
                        rectangle.Inflate(innerInset - (arg.ScaleX / 2f), innerInset - (arg.ScaleX / 2f));
                        cornerRadius = new ArcRadiusF(cornerRadius.LeftTop + innerInset, cornerRadius.RightTop + innerInset, cornerRadius.LeftBottom + innerInset, cornerRadius.RightBottom + innerInset);
                    }
                    Pen innerPen = arg.InnerBorderPen.Clone() as Pen;
                    try
                    {
                        if (innerPen != null)
                        {
                            innerPen.Width = innerWidth;
                            GraphicsPath innerBorderPath = CreateRoundPath(rectangle, cornerRadius, arg.ScaleX, arg.ScaleY);
                            try
                            {
                                g.DrawPath(innerPen, innerBorderPath);
                                rectangle.Inflate(-1f * innerPen.Width, -1f * innerPen.Width);
                            }
                            finally
                            {
                                if (innerBorderPath != null)
                                {
                                    innerBorderPath.Dispose();
                                }
                            }
                        }
                    }
                    finally
                    {
                        if (innerPen != null)
                        {
                            innerPen.Dispose();
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Returns the smallest integer rectangle covering rect grown by x and y. Left and top are
        /// floored and right and bottom ceiled: rect (1.2,0.5,3.5,2) with x=y=1 gives LTRB
        /// (0,-1,6,4).
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static Rectangle ExpandRect(RectangleF rect, float x = 0, float y = 0)
        {
            return Rectangle.FromLTRB(Convert.ToInt32(Math.Floor(rect.Left - x)), Convert.ToInt32(Math.Floor(rect.Top - y)), Convert.ToInt32(Math.Ceiling(rect.Right + x)), Convert.ToInt32(Math.Ceiling(rect.Bottom + y)));
        }

        /// <summary>
        /// Binary-searches a precomputed ladder of candidate sizes for the font size whose measured
        /// text width is within precision of expectWidth. It returns the size at the last index
        /// probed, which is the accepted match or the final probe when no candidate is close
        /// enough. Sizes are in the Font constructor's default unit.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static float GetNearestFontSize(Graphics graphics, FontFamily fontFamily, float expectWidth, string text, float precision = 0.1f, float minSize = 1f, float maxSize = 1000f)
        {
            if (graphics == null)
            {
                throw new ArgumentNullException("graphics");
            }
            if (fontFamily == null)
            {
                throw new ArgumentNullException("fontFamily");
            }
            if (text == null)
            {
                throw new ArgumentNullException("text");
            }
            // Negative minimum sizes become 0, and a maximum not above the minimum becomes minimum
            // + 1, so the candidate range is never empty or inverted.
            if (minSize < 0f)
            {
                minSize = 0f;
            }
            if (maxSize <= minSize)
            {
                maxSize = minSize + 1f;
            }
            // Candidates are spaced at a thirtieth of the precision. With the defaults (0.1, 1 to
            // 1000), the step is about 0.00333, giving roughly 299,700 sizes.
            float step = precision / 30f;
            // The candidate count is the range divided by the step, rounded up. Each entry is
            // minSize + i * step, so the array is sorted ascending as the search requires.
            float[] sizes = Enumerable.Range(0, Convert.ToInt32(Math.Ceiling((double)((maxSize - minSize) / step)))).Select<int, float>(i => (i * step) + minSize).ToArray<float>();
            float result = -1f;
            StringFormat format = new StringFormat(StringFormat.GenericTypographic)
            {
                Alignment = StringAlignment.Center,
                LineAlignment = StringAlignment.Center,
                FormatFlags = StringFormatFlags.MeasureTrailingSpaces
            };
            try
            {
                int low = sizes.GetLowerBound(0);
                int high = sizes.GetUpperBound(0);
                int index = low;
                while (low <= high)
                {
                    // The midpoint is rounded rather than truncated, so a span of two candidates
                    // probes the upper one first.
                    index = Convert.ToInt32(Math.Round((low + high) / 2.0));
                    Font font = new Font(fontFamily, sizes[index]);
                    try
                    {
                        SizeF ef = graphics.MeasureString(text, font, PointF.Empty, format);
                        // GenericTypographic measurement with trailing spaces gives the tight text
                        // width, without the padding MeasureString otherwise adds.
                        if (Math.Abs((float)(ef.Width - expectWidth)) < precision)
                        {
                            break;
                        }
                        // Width grows with size, so a too-wide result discards the upper half and
                        // a too-narrow one discards the lower half.
                        if (ef.Width > expectWidth)
                        {
                            high = index - 1;
                        }
                        else if (ef.Width < expectWidth)
                        {
                            low = index + 1;
                        }
                    }
                    finally
                    {
                        if (font != null)
                        {
                            font.Dispose();
                        }
                    }
                }
                result = sizes[index];
            }
            finally
            {
                if (format != null)
                {
                    format.Dispose();
                }
            }
            return result;
        }

        /// <summary>
        /// Asks DpiEx for the control's current X and Y scale factors and multiplies them onto the
        /// graphics transform, so later drawing in logical units is scaled.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void ScaleTransform(Graphics graphics, Control control)
        {
            float scaleX;
            float scaleY;
            DpiEx.RefreshDpi(control, out scaleX, out scaleY);
            graphics.ScaleTransform(scaleX, scaleY);
        }

        /// <summary>
        /// Same transform as the two-argument overload, and it also hands the factors back to the
        /// caller, for example to pass as ScaleX and ScaleY to the rounded-rectangle helpers.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void ScaleTransform(Graphics graphics, Control control, out float scaleX, out float scaleY)
        {
            DpiEx.RefreshDpi(control, out scaleX, out scaleY);
            graphics.ScaleTransform(scaleX, scaleY);
        }
    }
}
