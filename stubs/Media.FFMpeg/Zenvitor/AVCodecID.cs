// A stand-in for the outside media library's enum Zenvitor.Media.FFMpeg.AVCodecID, written from its
// callers (007 StreamInfo). It follows ffmpeg's own AVCodecID numbering; callers only compare values
// and convert them to Integer, so a value is added here, with its ffmpeg number, once a caller names it.
namespace Zenvitor.Media.FFMpeg
{
    public enum AVCodecID
    {
    }
}
