// A stand-in for the outside media library's type Apowersoft.Media.FFMpeg.Tempo, written from its
// callers (004 FormEdit's speed slider): the playback speed of the output.
namespace Apowersoft.Media.FFMpeg
{
    public class Tempo
    {
        /// <summary>Slider position from 0 to 100; 50, the default, leaves the speed unchanged.</summary>
        public int PerCent { get; set; } = 50;
    }
}
