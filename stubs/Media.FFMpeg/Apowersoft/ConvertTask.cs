// The Apowersoft name of the media library's ConvertTask (core in Zenvitor/ConvertTask.cs), under which
// the program's TaskItem creates tasks: it adds the progress callback and event, whose types callers
// use under this name.
using System;

namespace Apowersoft.Media.FFMpeg
{
    public partial class ConvertTask : Zenvitor.Media.FFMpeg.ConvertTask
    {
        private VideoProgressEventHandler _progressHandler;

        public ConvertTask(string filePath) : base(filePath)
        {
        }

        public event VideoProgressEventHandler ProgressChanged;

        /// <summary>Sets the callback that Convert reports progress to; a later call replaces it.</summary>
        public void SetProgressChangedHandler(VideoProgressEventHandler handler)
        {
            _progressHandler = handler;
        }

        protected override void OnProgressChanged(double seconds)
        {
            var data = new Progress_EventData { p_length = seconds };
            _progressHandler?.Invoke(data, EventArgs.Empty);
            ProgressChanged?.Invoke(data, EventArgs.Empty);
        }
    }
}
