// A stand-in for the outside media library's rotation setting (EditConfig.Rotation), written from its
// callers (004 FormEdit): how the frame is turned or flipped.
namespace Apowersoft.Media.FFMpeg
{
    public class Rotate
    {
        public EnumVideoOption RotateStyle { get; set; } = EnumVideoOption.None;
    }
}
