// Part of the stand-in for the outside media library's ConvertTask (core in ConvertTask.cs), written
// from its callers (004 FormTrim): the trim segments a task keeps or cuts out. FormTrim edits
// CutClips and CutClipsStyle; Save commits them, Reset goes back to what was last committed.
using Apowersoft.Media.FFMpeg;

namespace Zenvitor.Media.FFMpeg
{
    public partial class ConvertTask
    {
        public CutClip[] CutClips { get; set; } = new CutClip[0];

        public CutClipsStyle CutClipsStyle { get; set; }

        /// <summary>The segments last committed by Save; these are the ones a conversion applies.</summary>
        internal CutClip[] SavedCutClips { get; private set; } = new CutClip[0];

        internal CutClipsStyle SavedCutClipsStyle { get; private set; }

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
    }
}
