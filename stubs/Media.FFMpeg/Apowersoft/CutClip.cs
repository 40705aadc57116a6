// A stand-in for the outside media library's trim segment (the elements of ConvertTask.CutClips),
// written from its callers (004 FormTrim): one segment of the source, from Start to Stop.
using System;

namespace Apowersoft.Media.FFMpeg
{
    public class CutClip
    {
        public TimeSpan Start { get; }
        public TimeSpan Stop { get; }

        public CutClip(TimeSpan start, TimeSpan stop)
        {
            Start = start;
            Stop = stop;
        }
    }
}
