// A stand-in for the outside media library's enum Apowersoft.Media.FFMpeg.EnumVideoFilter, written
// from its callers (004 FormEdit, which shows the rotate buttons from it): the same choices as
// EnumVideoOption, with the same numbers, under the filter's name.
namespace Apowersoft.Media.FFMpeg
{
    public enum EnumVideoFilter
    {
        None = EnumVideoOption.None,
        Rotate180 = EnumVideoOption.Rotate180,
        RotateMode1 = EnumVideoOption.RotateMode1,
        RotateMode2 = EnumVideoOption.RotateMode2,
        RotateMode3 = EnumVideoOption.RotateMode3,
        RotateMode4 = EnumVideoOption.RotateMode4
    }
}
