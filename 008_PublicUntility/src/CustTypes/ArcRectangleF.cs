using System.Drawing;

namespace CustTypes
{
    /// <summary>
    /// The box a rounded rectangle is drawn in, by <see cref="ArcGraphics"/> together with an <see cref="ArcRadiusF"/>.
    /// </summary>
    public struct ArcRectangleF
    {
        public ArcRectangleF(float x, float y, float width, float height)
        {
            X = x;
            Y = y;
            Width = width;
            Height = height;
        }

        public float X { get; }
        public float Y { get; }
        public float Width { get; }
        public float Height { get; }

        public RectangleF ToRectangleF() => new RectangleF(X, Y, Width, Height);
    }
}
