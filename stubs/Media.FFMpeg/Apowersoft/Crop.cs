// A stand-in for the outside media library's type Apowersoft.Media.FFMpeg.Crop, written from its
// callers (004 FormEdit): the part of the frame to keep, in source pixels (ffmpeg crop=w:h:x:y).
namespace Apowersoft.Media.FFMpeg
{
    public class Crop
    {
        public int X { get; set; }
        public int Y { get; set; }
        public int Width { get; set; }
        public int Height { get; set; }

        /// <summary>Whether the output is cropped to this rectangle.</summary>
        public bool IsCrop { get; set; }

        /// <summary>No crop.</summary>
        public Crop()
        {
        }

        /// <summary>A crop to the given rectangle; width and height come before x and y.</summary>
        public Crop(int width, int height, int x, int y)
        {
            Width = width;
            Height = height;
            X = x;
            Y = y;
            IsCrop = true;
        }

        public Crop CloneSelf()
        {
            return (Crop)MemberwiseClone();
        }
    }
}
