// A stand-in for the vendor's rectangle helpers in Zenvitor.Infrastructure, written from their callers
// (004 FormPlayerMask, which calls them unqualified, so they form a VB module here).
using System.Drawing;
using Microsoft.VisualBasic.CompilerServices;

namespace Zenvitor.Infrastructure
{
    [StandardModule]
    public static class RectangleHelper
    {
        public static RectangleF ConvertRectFloat(Rectangle rectangle)
        {
            return rectangle;
        }

        /// <summary>A copy of the rectangle grown by x on the left and right and by y on the top and bottom.</summary>
        public static RectangleF Inflate(RectangleF rectangle, float x, float y)
        {
            return RectangleF.Inflate(rectangle, x, y);
        }
    }
}
