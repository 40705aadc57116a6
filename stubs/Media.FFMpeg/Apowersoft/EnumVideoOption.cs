// A stand-in for the outside media library's enum Apowersoft.Media.FFMpeg.EnumVideoOption, written
// from its callers (004 FormEdit's rotate and flip buttons): the rotation or flip of the frame.
namespace Apowersoft.Media.FFMpeg
{
    public enum EnumVideoOption
    {
        None,
        /// <summary>Mirrored left to right (ffmpeg hflip).</summary>
        Rotate180,
        /// <summary>Upside down (vflip).</summary>
        RotateMode1,
        /// <summary>Both flips, that is turned by 180 degrees (hflip,vflip).</summary>
        RotateMode2,
        /// <summary>Turned by 90 degrees clockwise (transpose=1).</summary>
        RotateMode3,
        /// <summary>Turned by 90 degrees counter-clockwise (transpose=2).</summary>
        RotateMode4
    }
}
