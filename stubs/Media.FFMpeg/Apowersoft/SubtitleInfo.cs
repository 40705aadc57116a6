// A stand-in for the outside media library's type Apowersoft.Media.FFMpeg.SubtitleInfo, written from
// its callers (007 SubtitleInfo conversions): a subtitle file to add to the output.
using System;

namespace Apowersoft.Media.FFMpeg
{
    [Serializable]
    public class SubtitleInfo
    {
        /// <summary>Working copy of the subtitle file used during a run.</summary>
        public string sub_temp_path;
        public string subtitles_path;
        /// <summary>Subtitle format, such as srt or ass.</summary>
        public string subtitles_type;
        public FontParam subtitle_params;
        /// <summary>Code page the subtitle text is read in.</summary>
        public int codec_page;
    }
}
