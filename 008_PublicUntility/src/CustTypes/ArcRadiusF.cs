/*
 * Holds four read-only corner radii as floats and lets designers and property grids read and write
 * them as one line of text. ArcRadiusFConverter splits the text on the first character of the
 * culture's list separator and parses each part with that culture. It needs exactly four numbers
 * in leftTop, rightTop, leftBottom, rightBottom order. ConvertTo writes them in the same order, so
 * the text parses back to the same value.
 */
using System;
using System.ComponentModel;
using System.Globalization;
using System.Linq;

namespace CustTypes
{
    /// <summary>
    /// Corner radii of a rounded rectangle; converts from and to the text "leftTop,rightTop,leftBottom,rightBottom".
    /// </summary>
    [TypeConverter(typeof(ArcRadiusFConverter))]
    public struct ArcRadiusF
    {
        /// <summary>
        /// Uses one value for all four corners, so new ArcRadiusF(4) equals new ArcRadiusF(4, 4, 4,
        /// 4).
        /// </summary>
        public ArcRadiusF(float all) : this(all, all, all, all)
        {
        }

        public ArcRadiusF(float leftTop, float rightTop, float leftBottom, float rightBottom)
        {
            LeftTop = leftTop;
            RightTop = rightTop;
            LeftBottom = leftBottom;
            RightBottom = rightBottom;
        }

        public float LeftTop { get; }
        public float RightTop { get; }
        public float LeftBottom { get; }
        public float RightBottom { get; }

        /// <summary>
        /// The floats are compared exactly, so default(ArcRadiusF) is empty but a radius of 0.001
        /// on any one corner is not.
        /// </summary>
        public bool IsEmpty => LeftTop == 0f && RightTop == 0f && LeftBottom == 0f && RightBottom == 0f;
    }

    /// <summary>
    /// Converts <see cref="ArcRadiusF"/> from and to four numbers joined by the culture's list separator.
    /// </summary>
    public class ArcRadiusFConverter : TypeConverter
    {
        public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType)
        {
            return sourceType == typeof(string) || base.CanConvertFrom(context, sourceType);
        }

        public override object ConvertFrom(ITypeDescriptorContext context, CultureInfo culture, object value)
        {
            if (!(value is string text))
                return base.ConvertFrom(context, culture, value);
            culture = culture ?? CultureInfo.CurrentCulture;
            // With en-US the separator is ',', so " 1, 2 ,3,4" trims and parses to 1, 2, 3, 4. A
            // blank part, as in "1,,3,4", makes float.Parse throw a FormatException before the
            // count check runs.
            var parts = text.Split(culture.TextInfo.ListSeparator[0]).Select(s => float.Parse(s.Trim(), culture)).ToArray();
            if (parts.Length != 4)
                throw new ArgumentException("ArcRadiusF needs four values: leftTop, rightTop, leftBottom, rightBottom.", nameof(value));
            return new ArcRadiusF(parts[0], parts[1], parts[2], parts[3]);
        }

        public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
        {
            if (destinationType == typeof(string) && value is ArcRadiusF r)
            {
                // A null culture falls back to the current culture here and in ConvertFrom, so
                // text written by one parses back under the same culture.
                culture = culture ?? CultureInfo.CurrentCulture;
                return string.Join(culture.TextInfo.ListSeparator, new[] { r.LeftTop, r.RightTop, r.LeftBottom, r.RightBottom }.Select(f => f.ToString(culture)));
            }
            return base.ConvertTo(context, culture, value, destinationType);
        }
    }
}
