using System.Drawing;
using System.Drawing.Drawing2D;
using Microsoft.VisualBasic.CompilerServices;
using PublicUntility.Extension;

namespace CustTypes
{
    /// <summary>
    /// Drawing of rounded rectangles described by <see cref="ArcRadiusF"/>, and the DPI scaling used
    /// with it. A standard module, so VB code importing CustTypes calls <see cref="Ix"/> unqualified.
    /// </summary>
    [StandardModule]
    public static class ArcGraphics
    {
        /// <summary>
        /// Fills rect with color, rounded by radius; a transparent or empty colour draws nothing.
        /// </summary>
        public static void DrawByArcRadius(this Graphics graphics, ArcRadiusF radius, RectangleF rect, Color color)
        {
            if (color.IsEmpty || color.A == 0)
                return;
            using (var brush = new SolidBrush(color))
            using (GraphicsPath path = rect.CreateRoundPath(radius))
                graphics.FillPath(brush, path);
        }

        public static void FillRoundedRectangle(this Graphics graphics, Brush brush, ArcRectangleF rect, ArcRadiusF radius)
        {
            using (GraphicsPath path = rect.ToRectangleF().CreateRoundPath(radius))
                graphics.FillPath(brush, path);
        }

        public static void DrawRoundedRectangle(this Graphics graphics, Pen pen, ArcRectangleF rect, ArcRadiusF radius)
        {
            using (GraphicsPath path = rect.ToRectangleF().CreateRoundPath(radius))
                graphics.DrawPath(pen, path);
        }

        /// <summary>
        /// Draws text with GDI+ (the compatible text rendering) in rect.
        /// </summary>
        public static void SetCompatibleString(this Graphics graphics, RectangleF rect, string text, Font font, Color color, StringFormat format)
        {
            using (var brush = new SolidBrush(color))
                graphics.DrawString(text, font, brush, rect, format);
        }

        /// <summary>
        /// value scaled to the horizontal DPI, e.g. 5 at 144 dpi gives 8 (7.5 rounded to even).
        /// </summary>
        public static int Ix(int value) => DpiEx.GetScaledValue(value, DpiEx.ScaleXY.X);
    }
}
