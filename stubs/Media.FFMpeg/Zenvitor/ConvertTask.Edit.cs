// Part of the stand-in for the outside media library's ConvertTask (core in ConvertTask.cs), written
// from its callers (004 FormEdit through TaskItem.EditConfig): the crop, rotation, speed, colour and
// volume edits a conversion applies, as ffmpeg filters.
using System;
using System.Collections.Generic;
using System.Globalization;
using Apowersoft.Media.FFMpeg;

namespace Zenvitor.Media.FFMpeg
{
    public partial class ConvertTask
    {
        /// <summary>The edits the program hands the task before Convert; Nothing converts unedited.</summary>
        public EditConfig EditConfig { get; set; }

        // Sliders run from 0 to 100 with 50 as "unchanged": speed 0-100 gives 0.5x to 2x, volume,
        // contrast and saturation 0 to twice the original, brightness -1 to +1.
        partial void AddEditFilters(List<string> videoFilters, List<string> audioFilters)
        {
            var edit = EditConfig;
            if (edit == null) return;
            var crop = edit.Crop;
            if (crop != null && crop.IsCrop)
                videoFilters.Add(Invariant("crop={0}:{1}:{2}:{3}", crop.Width, crop.Height, crop.X, crop.Y));
            switch (edit.Rotation.RotateStyle)
            {
                case EnumVideoOption.Rotate180: videoFilters.Add("hflip"); break;
                case EnumVideoOption.RotateMode1: videoFilters.Add("vflip"); break;
                case EnumVideoOption.RotateMode2: videoFilters.Add("hflip,vflip"); break;
                case EnumVideoOption.RotateMode3: videoFilters.Add("transpose=1"); break;
                case EnumVideoOption.RotateMode4: videoFilters.Add("transpose=2"); break;
            }
            var eq = edit.Eq;
            if (eq.BrightValue != 50 || eq.ContrastValue != 50 || eq.SaturationValue != 50)
                videoFilters.Add(Invariant("eq=brightness={0}:contrast={1}:saturation={2}",
                    (eq.BrightValue - 50) / 50.0, eq.ContrastValue / 50.0, eq.SaturationValue / 50.0));
            if (edit.Tempo.PerCent != 50)
            {
                var speed = Math.Pow(2, (edit.Tempo.PerCent - 50) / 50.0);
                videoFilters.Add(Invariant("setpts=PTS/{0}", speed));
                audioFilters.Add(Invariant("atempo={0}", speed));
            }
            if (edit.Volume.PerCent != 50)
                audioFilters.Add(Invariant("volume={0}", edit.Volume.PerCent / 50.0));
        }

        private static string Invariant(string format, params object[] args)
        {
            return string.Format(CultureInfo.InvariantCulture, format, args);
        }
    }
}
