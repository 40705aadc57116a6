// A stand-in for the outside media library's type Apowersoft.Media.FFMpeg.Eq, written from its
// callers (004 FormEdit's effect sliders): brightness, contrast and saturation (ffmpeg eq filter).
namespace Apowersoft.Media.FFMpeg
{
    public class Eq
    {
        /// <summary>Slider positions from 0 to 100; 50, the default, leaves the picture unchanged.</summary>
        public int BrightValue { get; set; } = 50;
        public int ContrastValue { get; set; } = 50;
        public int SaturationValue { get; set; } = 50;
    }
}
