/*
 * Tests the range helpers, static property lookup by name and the null check of ForEach.
 */
using System;
using System.Drawing;
using PublicUntility.Extension;
using Xunit;

namespace PublicUntility.Tests
{
    public class HelperTests
    {
        [Fact]
        public void Clamp_AcceptsBoundsInEitherOrder()
        {
            Assert.Equal(10, 12.Clamp(0, 10));
            // Bounds may come in either order: 12 clamped between 10 and 0 still gives 10, and -3
            // gives 0.
            Assert.Equal(10, 12.Clamp(10, 0));
            Assert.Equal(0, (-3).Clamp(10, 0));
            Assert.Equal(5, 5.Clamp(10, 0));
        }

        [Fact]
        public void IsClamp_IncludesBounds_IsClampNeq_ExcludesThem()
        {
            // 003/007 list boxes: index.IsClamp(0, Items.Count - 1), index.IsClampNeq(-1, Items.Count).
            Assert.True(0.IsClamp(0, 4));
            Assert.True(4.IsClamp(4, 0));
            Assert.False(5.IsClamp(0, 4));
            // IsClampNeq excludes both bounds, so with -1 and 5 only 0 to 4 pass, while IsClamp
            // includes its bounds.
            Assert.False((-1).IsClampNeq(-1, 5));
            Assert.False(5.IsClampNeq(5, -1));
            Assert.True(0.IsClampNeq(-1, 5));
        }

        [Fact]
        public void InvokeStaticGetProperty_ReadsStaticProperty_NullWhenMissing()
        {
            // 007 ImageListBoxProfile looks image names up this way and falls back on null.
            Assert.Equal(Color.Red, "Red".InvokeStaticGetProperty(typeof(Color)));
            // A name with no matching static property gives null rather than an exception.
            Assert.Null("NoSuchColour".InvokeStaticGetProperty(typeof(Color)));
        }

        [Fact]
        public void ForEach_NullSource_NamesTheParameter()
        {
            var e = Assert.Throws<ArgumentNullException>(() => IEnumerableExt.ForEach<int>(null, i => { }));
            // The exception must name the parameter source.
            Assert.Equal("source", e.ParamName);
        }
    }
}
