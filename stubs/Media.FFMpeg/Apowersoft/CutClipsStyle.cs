// A stand-in for the outside media library's enum Apowersoft.Media.FFMpeg.CutClipsStyle, written from
// its callers (004 FormTrim): whether a task's clips are kept or cut out of the output.
namespace Apowersoft.Media.FFMpeg
{
    public enum CutClipsStyle
    {
        Keep,
        Remove
    }
}
