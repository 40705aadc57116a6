// A stand-in for the outside media library's type Zenvitor.Media.FFMpeg.StreamInfo, written from its
// callers (007 StreamInfo conversions): one stream of a source file, as ffprobe lists it.
using System;

namespace Zenvitor.Media.FFMpeg
{
    [Serializable]
    public class StreamInfo
    {
        /// <summary>The stream's index in the source (ffprobe streams[].index; -map 0:index).</summary>
        public int stream_index;
        /// <summary>The stream's language tag, or null.</summary>
        public string language;
        public string codec_name;
        public AVCodecID codec_id;
    }
}
