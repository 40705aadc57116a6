// Part of the stand-in for the outside media library's ConvertTask (core in ConvertTask.cs), written
// from its callers (004 TaskItem with FormEdit's watermark and subtitle tabs): the watermarks and the
// subtitle drawn onto the picture, as ffmpeg filters that follow the trim and edit filters.
using System.Collections.Generic;
using System.Globalization;
using System.Text;
using Apowersoft.Media.FFMpeg;

namespace Zenvitor.Media.FFMpeg
{
    public partial class ConvertTask
    {
        /// <summary>Pictures laid over every frame, in this order.</summary>
        public WatermarkParam[] Watermarks { get; set; } = new WatermarkParam[0];

        /// <summary>The subtitle file burned into the picture, or null.</summary>
        public SubtitleInfo Subtitle { get; set; }

        partial void AddOverlayFilters(List<string> videoFilters, List<string> audioFilters)
        {
            for (var i = 0; i < Watermarks.Length; i++)
            {
                // The rectangle is scaled from the reference size to the frame as it is at this point
                // of the chain (scale2ref names it iw, ih; overlay main_w, main_h), so crops and
                // output sizes keep its place.
                var w = Watermarks[i];
                double rw = w.reference_size.Width, rh = w.reference_size.Height;
                videoFilters.Add(string.Format(CultureInfo.InvariantCulture,
                    "null[m{0}];movie={1},format=rgba,colorchannelmixer=aa={2}[w{0}];" +
                    "[w{0}][m{0}]scale2ref=w=iw*{3}:h=ih*{4}[s{0}][n{0}];[n{0}][s{0}]overlay=x=main_w*{5}:y=main_h*{6}",
                    i, Quote(w.image_path), (100 - w.transparency) / 100.0,
                    w.rectangle.Width / rw, w.rectangle.Height / rh, w.rectangle.X / rw, w.rectangle.Y / rh));
            }
            if (Subtitle == null || string.IsNullOrEmpty(Subtitle.subtitles_path)) return;
            var subtitles = new StringBuilder("subtitles=" + Quote(Subtitle.subtitles_path));
            // iconv knows Windows code pages as CPnnn, and the others by their web names (utf-8, koi8-r ...).
            var page = Subtitle.codec_page;
            if (page > 0) subtitles.Append(":charenc=" + (page < 1300 ? "CP" + page : Encoding.GetEncoding(page).WebName));
            if (Subtitle.subtitle_params != null) subtitles.Append(":force_style='" + Subtitle.subtitle_params.ToForceStyle() + "'");
            videoFilters.Add(subtitles.ToString());
        }

        /// <summary>A file path as a filter option value: quoted, with '/' separators and ':' escaped.</summary>
        private static string Quote(string path)
        {
            return "'" + path.Replace('\\', '/').Replace(":", "\\:") + "'";
        }
    }
}
