// A stand-in for the outside media library's enum Apowersoft.Media.FFMpeg.EnumVideoOption, written
// from its callers (004 FormEdit's rotate and flip buttons): the rotation or flip of the frame.
namespace Apowersoft.Media.FFMpeg
{
    public enum EnumVideoOption
    {
        None,
        Rotate180,
        RotateMode1,
        RotateMode2,
        RotateMode3,
        RotateMode4
    }
}
