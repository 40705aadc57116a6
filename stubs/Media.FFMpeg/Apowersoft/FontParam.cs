// A stand-in for the outside media library's type Apowersoft.Media.FFMpeg.FontParam, written from its
// callers (007 SubtitleInfo): the font and style of a subtitle. Callers only hand it on, so it has no
// members yet; it is serializable because 007 deep-clones the subtitle settings that hold it.
using System;

namespace Apowersoft.Media.FFMpeg
{
    [Serializable]
    public class FontParam
    {
    }
}
