// A stand-in for the outside media library's player Zenvitor.Media.FFMpeg.VideoPlayClass, written from
// its callers (004 PlayerService): the renderer that plays a task into a picture box. It is no real
// player: it shows the frame at the play position, grabbed with Debian's ffmpeg, a few times a second,
// with no sound. Position and end are reported on the picture box's thread.
using System;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Threading;
using System.Windows.Forms;

namespace Zenvitor.Media.FFMpeg
{
    public delegate void VideoPlayProgressEventHandler(Progress_EventData data, EventArgs e);

    public class VideoPlayClass : IDisposable
    {
        private readonly ConvertTask _task;
        private readonly PictureBox _picture;
        private Thread _thread;
        private volatile bool _playing;
        private volatile bool _closed;
        private double _position;

        public VideoPlayClass(ConvertTask task, PictureBox picture)
        {
            _task = task;
            _picture = picture;
        }

        /// <summary>Whether playback starts again at the end of the input.</summary>
        public bool IsLoop { get; set; }

        public bool IsPlaying => _playing;

        /// <summary>Length of the input in seconds.</summary>
        public double Duration => _task.SourceInfo.Duration;

        /// <summary>The play position in seconds.</summary>
        public double Position => _position;

        /// <summary>Playback reached the end of the input and stopped.</summary>
        public event EventHandler PlayerCloseEvent;

        /// <summary>A frame was shown; p_length is its position in seconds.</summary>
        public event VideoPlayProgressEventHandler VideoPlayProgressEvent;

        public void Play()
        {
            if (_playing) return;
            if (_position >= Duration) _position = 0;
            _playing = true;
            _thread = new Thread(Run) { IsBackground = true };
            _thread.Start();
        }

        public void Pause()
        {
            _playing = false;
            _thread?.Join();
            _thread = null;
        }

        /// <summary>Moves to seconds, kept within the input, and shows the frame there.</summary>
        public void Seek(double seconds)
        {
            var playing = _playing;
            Pause();
            _position = Math.Max(0, Math.Min(seconds, Duration));
            if (playing) Play();
            else ShowFrame();
        }

        private void Run()
        {
            var clock = Stopwatch.StartNew();
            var start = _position;
            while (_playing)
            {
                _position = Math.Min(start + clock.Elapsed.TotalSeconds, Duration);
                ShowFrame();
                if (_position < Duration) continue;
                if (IsLoop)
                {
                    start = 0;
                    clock.Restart();
                    continue;
                }
                _playing = false;
                Post(() => PlayerCloseEvent?.Invoke(this, EventArgs.Empty));
            }
        }

        /// <summary>Grabs the frame at the position and puts it in the picture box.</summary>
        private void ShowFrame()
        {
            var position = _position;
            var frame = GrabFrame(_task.SourcePath, Math.Max(0, Math.Min(position, Duration - 0.1)));
            Post(() =>
            {
                if (frame != null)
                {
                    var old = _picture.Image;
                    _picture.Image = frame;
                    old?.Dispose();
                }
                VideoPlayProgressEvent?.Invoke(new Progress_EventData { p_length = position }, EventArgs.Empty);
            });
        }

        private static Bitmap GrabFrame(string path, double seconds)
        {
            var psi = new ProcessStartInfo("ffmpeg",
                "-nostdin -v error -ss " + seconds.ToString("0.###", CultureInfo.InvariantCulture) + " -i \"" + path + "\" -frames:v 1 -f image2pipe -vcodec bmp -")
            {
                UseShellExecute = false,
                RedirectStandardOutput = true,
                CreateNoWindow = true
            };
            using (var p = Process.Start(psi))
            using (var data = new MemoryStream())
            {
                p.StandardOutput.BaseStream.CopyTo(data);
                p.WaitForExit();
                if (data.Length == 0) return null;
                using (var image = Image.FromStream(data)) return new Bitmap(image);
            }
        }

        /// <summary>
        /// Runs action on the picture box's thread, or here when it has no window; once the player
        /// is closed, nothing more reaches the picture box.
        /// </summary>
        private void Post(Action action)
        {
            Action guarded = () => { if (!_closed) action(); };
            if (_picture.IsHandleCreated && !_picture.IsDisposed) _picture.BeginInvoke(guarded);
            else guarded();
        }

        public void Dispose()
        {
            Pause();
            _closed = true;
        }
    }
}
