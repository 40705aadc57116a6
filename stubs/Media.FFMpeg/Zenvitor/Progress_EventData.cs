// A stand-in for the outside media library's type Zenvitor.Media.FFMpeg.Progress_EventData, written from
// its callers (004 PlayerService, TaskItem through the Apowersoft subclass): one progress sample of a run.
namespace Zenvitor.Media.FFMpeg
{
    public class Progress_EventData
    {
        /// <summary>Seconds of the source processed (or played) so far.</summary>
        public double p_length;
    }
}
