// A stand-in for the outside media library's type Apowersoft.Media.FFMpeg.CropArea, written from its
// callers (004 FormEdit, which starts a crop from one of these rectangles): the crop areas of the
// frame being edited, in source pixels, as the code that knows the frame sets them.
using System.Drawing;

namespace Apowersoft.Media.FFMpeg
{
    public static class CropArea
    {
        /// <summary>The whole frame.</summary>
        public static RectangleF OriginRectangle { get; set; }

        /// <summary>The largest rectangle of the chosen aspect ratio centred in the frame.</summary>
        public static RectangleF KeepAspectRatioLetterbox { get; set; }
    }
}
