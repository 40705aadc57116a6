// A stand-in for the outside media library's type Apowersoft.Media.FFMpeg.FontParam, written from its
// callers (007 SubtitleInfo, 004 FormEdit's subtitle tab): the font and style of a burned-in subtitle,
// as the style override of ffmpeg's subtitles filter. It is serializable because 007 deep-clones the
// subtitle settings that hold it.
using System;
using System.Drawing;
using System.Globalization;

namespace Apowersoft.Media.FFMpeg
{
    [Serializable]
    public class FontParam
    {
        public string font_name = "Arial";
        /// <summary>Size in subtitle script pixels; the script frame is 288 pixels high.</summary>
        public float font_size = 16;
        /// <summary>Text colour as ARGB.</summary>
        public int font_color = Color.White.ToArgb();
        /// <summary>Transparency of the text in percent: 0 opaque, 100 invisible.</summary>
        public int transparency;
        /// <summary>Place on the frame, centred, in the style override's numbering: 2 bottom, 10 middle, 6 top.</summary>
        public int alignment = 2;
        /// <summary>Distance from the top or bottom edge, in script pixels.</summary>
        public int margin_v = 10;
        /// <summary>Border, outline and shadow parts, comma-separated, such as "BorderStyle=1,Outline=0,Shadow=0".</summary>
        public string style;

        /// <summary>The force_style value of the subtitles filter.</summary>
        public string ToForceStyle()
        {
            var color = Color.FromArgb(font_color);
            return string.Format(CultureInfo.InvariantCulture, "FontName={0},FontSize={1},PrimaryColour={2},Alignment={3},MarginV={4}",
                       font_name, font_size, AssColor(Color.FromArgb(color.A * (100 - transparency) / 100, color)), alignment, margin_v) +
                   (string.IsNullOrEmpty(style) ? "" : "," + style);
        }

        /// <summary>A colour as subtitle styles write it: &amp;HAABBGGRR, where alpha 00 is opaque.</summary>
        public static string AssColor(Color color)
        {
            return string.Format("&H{0:X2}{1:X2}{2:X2}{3:X2}", 255 - color.A, color.B, color.G, color.R);
        }
    }
}
