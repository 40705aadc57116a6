// A stand-in for the outside media library's player Zenvitor.Media.FFMpeg.VideoPlayClass, written from
// its callers (004 PlayerService): the renderer that plays a task into a picture box. Only what the
// callers set is here so far.
namespace Zenvitor.Media.FFMpeg
{
    public class VideoPlayClass
    {
        /// <summary>Whether playback starts again at the end of the input.</summary>
        public bool IsLoop { get; set; }
    }
}
