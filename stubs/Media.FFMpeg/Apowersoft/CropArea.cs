// A stand-in for the outside media library's type Apowersoft.Media.FFMpeg.CropArea, written from its
// callers (004 FormEdit, which starts a crop from one of these rectangles and scales it to the frame
// size): the crop areas of the frame being edited, as fractions of the frame's width and height.
using System.Drawing;

namespace Apowersoft.Media.FFMpeg
{
    public static class CropArea
    {
        /// <summary>The whole frame.</summary>
        public static RectangleF OriginRectangle { get; } = new RectangleF(0, 0, 1, 1);

        /// <summary>The largest rectangle of the chosen aspect ratio centred in the frame; the whole
        /// frame until the code that knows the ratio sets it.</summary>
        public static RectangleF KeepAspectRatioLetterbox { get; set; } = new RectangleF(0, 0, 1, 1);
    }
}
