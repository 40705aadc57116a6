// A stand-in for the outside media library's type Apowersoft.Media.FFMpeg.VideoConvert, written from its
// callers (004 TaskItem): the converter engine object. The callers only declare fields of this type, so
// it has no members; the work itself is done by ConvertTask.
namespace Apowersoft.Media.FFMpeg
{
    public class VideoConvert
    {
    }
}
