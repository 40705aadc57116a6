// The Apowersoft name of the media library's progress sample (defined in Zenvitor/Progress_EventData.cs),
// as the program's TaskItem receives it from an Apowersoft ConvertTask.
namespace Apowersoft.Media.FFMpeg
{
    public class Progress_EventData : Zenvitor.Media.FFMpeg.Progress_EventData
    {
    }
}
