// A stand-in for the outside media library's watermark setting, written from its caller (004 Watermark,
// handed to a task by TaskItem): one picture laid over every frame of the output. A text watermark
// comes as a picture of its text.
using System.Drawing;

namespace Zenvitor.Media.FFMpeg
{
    public class WatermarkParam
    {
        /// <summary>The picture file; its transparent pixels stay transparent.</summary>
        public string image_path;
        /// <summary>Where the picture is drawn, in pixels of a frame of reference_size.</summary>
        public RectangleF rectangle;
        public Size reference_size;
        /// <summary>Transparency in percent: 0 opaque, 100 invisible.</summary>
        public int transparency;
    }
}
