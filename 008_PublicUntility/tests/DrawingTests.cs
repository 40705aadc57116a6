/*
 * Tests the drawing helpers: rounded rectangle paths and borders, text parsing of the corner
 * radius type, DPI scale factors and shortening text to a width.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using CustTypes;
using PublicUntility.Extension;
using Xunit;

namespace PublicUntility.Tests
{
    public class DrawingTests
    {
        [Fact]
        public void CreateRoundPath_CutsRoundedCorners_NegativeRadiusGivesSquareCorner()
        {
            var rect = new Rectangle(0, 0, 40, 40);
            // A 40 by 40 square with radius 10 on every corner, one with a negative first radius,
            // and an empty rectangle.
            using (var round = rect.CreateRoundPath(new ArcRadiusF(10f)))
            using (var mixed = rect.CreateRoundPath(new ArcRadiusF(-5f, 10f, 10f, 10f)))
            using (var empty = Rectangle.Empty.CreateRoundPath(new ArcRadiusF(10f)))
            {
                Assert.True(round.IsVisible(20, 20));
                // Point (1,1) lies about 12.7 from the arc centre (10,10), beyond the radius 10,
                // so it is cut off; (38,38) likewise.
                Assert.False(round.IsVisible(1, 1));
                Assert.False(round.IsVisible(38, 38));
                Assert.Equal(new RectangleF(0, 0, 40, 40), round.GetBounds());
                // A negative left-top radius gives a square corner, so (1,1) is inside, while the
                // right-top corner stays rounded.
                Assert.True(mixed.IsVisible(1, 1));
                Assert.False(mixed.IsVisible(38, 1));
                // An empty rectangle gives a path with no points.
                Assert.Equal(0, empty.PointCount);
            }
        }

        [Fact]
        public void DrawRoundRectangle_DrawsBorderAlongEdgesButNotInCorners()
        {
            using (var bmp = new Bitmap(40, 40))
            using (var g = Graphics.FromImage(bmp))
            using (var pen = new Pen(Color.Red))
            {
                // Draws only the border; the new bitmap starts transparent, so every untouched
                // pixel keeps alpha 0.
                g.DrawRoundRectangle(new RoundRectangleArgs
                {
                    Rectangle = new Rectangle(0, 0, 40, 40),
                    CornerRadius = new ArcRadiusF(10f),
                    DrawBorder = true,
                    BorderPen = pen
                });
                // The midpoint of the top edge is red, while the rounded corner pixel and the
                // centre stay transparent.
                Assert.True(bmp.GetPixel(20, 0).R > 128 && bmp.GetPixel(20, 0).A > 128);
                Assert.Equal(0, bmp.GetPixel(0, 0).A);
                Assert.Equal(0, bmp.GetPixel(20, 20).A);
            }
        }

        [Fact]
        public void ArcRadiusF_ConvertsFromDefaultValueText_AndRejectsWrongCount()
        {
            // As 004 declares it: DefaultValue(GetType(CustTypes.ArcRadiusF), "0,0,0,0").
            var empty = (ArcRadiusF)new DefaultValueAttribute(typeof(ArcRadiusF), "0,0,0,0").Value;
            Assert.True(empty.IsEmpty);

            // The invariant text is four comma-separated floats in the order left-top, right-top,
            // left-bottom, right-bottom; three values throw.
            var converter = TypeDescriptor.GetConverter(typeof(ArcRadiusF));
            var r = (ArcRadiusF)converter.ConvertFromInvariantString("1,2.5,3,4");
            Assert.Equal(new[] { 1f, 2.5f, 3f, 4f }, new[] { r.LeftTop, r.RightTop, r.LeftBottom, r.RightBottom });
            Assert.Equal("1,2.5,3,4", converter.ConvertToInvariantString(r));
            Assert.Throws<ArgumentException>(() => converter.ConvertFromInvariantString("1,2,3"));
        }

        [Fact]
        public void DpiScale_FollowsWindowDpi()
        {
            using (var form = new Form())
            using (var g = Graphics.FromHwnd(form.Handle))
            {
                // Each scale is the window's DPI over 96, so 144 DPI gives 1.5, compared to three
                // decimals.
                DpiEx.RefreshDpi(form, out float scaleX, out float scaleY);
                Assert.Equal(g.DpiX / 96f, scaleX, 3);
                Assert.Equal(g.DpiY / 96f, scaleY, 3);
            }
            // 004 TrackBarVertical: (4.0F).ScaleX(DpiEx.ScaleXY.X).
            Assert.Equal(4f * DpiEx.ScaleX, (4f).ScaleX(DpiEx.ScaleXY.X), 3);
        }

        [Fact]
        public void GetEllipsisText_KeepsFittingText_ShortensTooWideText()
        {
            using (var font = new Font(FontFamily.GenericSansSerif, 10f))
            using (var g = Graphics.FromHwnd(IntPtr.Zero))
            {
                const string text = "A rather long item text for a narrow combo box";
                // At width 2000 the text fits and comes back unchanged.
                Assert.Equal(text, StringExt.GetEllipsisText(text, font, 2000f, StringExt.EllipsisFormat.End));

                // Half the measured width forces shortening, and the result must be shorter and
                // fit that width.
                float width = g.MeasureString(text, font).Width / 2;
                string shortened = StringExt.GetEllipsisText(text, font, width, StringExt.EllipsisFormat.End);
                Assert.True(shortened.Length < text.Length);
                Assert.True(g.MeasureString(shortened, font).Width <= width);
            }
        }
    }
}
