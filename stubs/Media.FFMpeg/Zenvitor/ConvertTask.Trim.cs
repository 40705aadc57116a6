// Part of the stand-in for the outside media library's ConvertTask (core in ConvertTask.cs), written
// from its callers (004 FormTrim): the trim segments a task keeps or cuts out. FormTrim edits
// CutClips and CutClipsStyle; Save commits them, Reset goes back to what was last committed. A
// conversion keeps (or cuts out) the committed segments with ffmpeg's select and aselect filters.
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using Apowersoft.Media.FFMpeg;

namespace Zenvitor.Media.FFMpeg
{
    public partial class ConvertTask
    {
        public CutClip[] CutClips { get; set; } = new CutClip[0];

        public CutClipsStyle CutClipsStyle { get; set; }

        /// <summary>The segments last committed by Save; these are the ones a conversion applies.</summary>
        public CutClip[] SavedCutClips { get; private set; } = new CutClip[0];

        public CutClipsStyle SavedCutClipsStyle { get; private set; }

        public void Save()
        {
            SavedCutClips = CutClips;
            SavedCutClipsStyle = CutClipsStyle;
        }

        public void Reset()
        {
            CutClips = SavedCutClips;
            CutClipsStyle = SavedCutClipsStyle;
        }

        // Frames from Start up to (not including) Stop of any segment are kept, or with Remove all
        // others; the kept frames are then retimed back to back, e.g. 2-5 s of 10 s keeps 3 s.
        partial void AddTrimFilters(List<string> videoFilters, List<string> audioFilters)
        {
            if (SavedCutClips.Length == 0) return;
            var inClip = string.Join("+", SavedCutClips.Select(c => string.Format(CultureInfo.InvariantCulture,
                "gte(t\\,{0})*lt(t\\,{1})", c.Start.TotalSeconds, c.Stop.TotalSeconds)));
            if (SavedCutClipsStyle == CutClipsStyle.Remove) inClip = "not(" + inClip + ")";
            videoFilters.Add("select=" + inClip + ",setpts=N/FRAME_RATE/TB");
            audioFilters.Add("aselect=" + inClip + ",asetpts=N/SR/TB");
        }
    }
}
