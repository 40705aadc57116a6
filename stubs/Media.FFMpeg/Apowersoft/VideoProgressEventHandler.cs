// A stand-in for the outside media library's delegate Apowersoft.Media.FFMpeg.VideoProgressEventHandler,
// written from its callers (004 TaskItem): the progress callback of a ConvertTask.
using System;

namespace Apowersoft.Media.FFMpeg
{
    public delegate void VideoProgressEventHandler(Progress_EventData data, EventArgs e);
}
