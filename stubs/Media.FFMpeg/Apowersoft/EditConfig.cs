// A stand-in for the outside media library's type Apowersoft.Media.FFMpeg.EditConfig, written from its
// callers (004 FormEdit through TaskItem.EditConfig): the crop, rotation, speed, colour and volume
// edits of one task.
namespace Apowersoft.Media.FFMpeg
{
    public class EditConfig
    {
        /// <summary>The crop rectangle; a new config crops nothing (IsCrop false).</summary>
        public Crop Crop { get; set; } = new Crop();

        public Rotate Rotation { get; set; } = new Rotate();

        public Tempo Tempo { get; set; } = new Tempo();

        public Eq Eq { get; set; } = new Eq();

        public AudioVolume Volume { get; set; } = new AudioVolume();

        /// <summary>A copy that later edits of this config leave unchanged.</summary>
        public EditConfig CloneSelf()
        {
            return new EditConfig
            {
                Crop = Crop.CloneSelf(),
                Rotation = new Rotate { RotateStyle = Rotation.RotateStyle },
                Tempo = new Tempo { PerCent = Tempo.PerCent },
                Eq = new Eq { BrightValue = Eq.BrightValue, ContrastValue = Eq.ContrastValue, SaturationValue = Eq.SaturationValue },
                Volume = new AudioVolume { PerCent = Volume.PerCent }
            };
        }
    }
}
