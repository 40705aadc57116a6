// A stand-in for the outside media library's type Zenvitor.Media.FFMpeg.ExternalAudioInfo, written
// from its callers (007 ExternalAudioInfo conversions): an audio file to put into the output.
using System;

namespace Zenvitor.Media.FFMpeg
{
    [Serializable]
    public class ExternalAudioInfo
    {
        public string audio_path;
        /// <summary>Length of the audio; the callers hand it on without stating its unit.</summary>
        public long duration;

        public ExternalAudioInfo(string audioPath, long duration)
        {
            audio_path = audioPath;
            this.duration = duration;
        }
    }
}
