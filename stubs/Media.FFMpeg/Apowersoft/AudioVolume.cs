// A stand-in for the outside media library's type Apowersoft.Media.FFMpeg.AudioVolume, written from
// its callers (004 FormEdit's volume slider): the volume of the output.
namespace Apowersoft.Media.FFMpeg
{
    public class AudioVolume
    {
        /// <summary>Slider position from 0 to 100; 50, the default, leaves the volume unchanged.</summary>
        public int PerCent { get; set; } = 50;
    }
}
