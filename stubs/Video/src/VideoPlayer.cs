// Stand-in for the video player ActiveX control (SelnoBex): reads an AVI file's header, plays by moving the time on a timer and raising OnTimer; draws nothing.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using AxHostStandIn;
using SelnoBex;

namespace VideoStandIns
{
	[Guid("a481288f-15e4-4fb9-b1eb-7392cb48c6f0")]
	public class VideoPlayer : IVideoPlayer, IHostedControl, IEventSource
	{
		private readonly List<_IVideoPlayerEvents> sinks = new List<_IVideoPlayerEvents>();
		private readonly Timer timer = new Timer { Interval = 100 };
		private readonly Stopwatch clock = new Stopwatch();
		private int time, from, frames, duration, width, height;
		private double fps;

		public VideoPlayer() { timer.Tick += (o, e) => Tick(); }

		public void SetHost(Control host)
		{
			host.AllowDrop = true;
			host.DragEnter += (o, e) => e.Effect = e.Data.GetDataPresent(DataFormats.FileDrop) ? DragDropEffects.Copy : DragDropEffects.None;
			host.DragDrop += (o, e) => Raise(s => s.OnDropFiles(((string[])e.Data.GetData(DataFormats.FileDrop))[0]));
		}

		public void Advise(object sink) { sinks.Add((_IVideoPlayerEvents)sink); }

		public void Unadvise(object sink) { sinks.Remove((_IVideoPlayerEvents)sink); }

		private void Raise(Action<_IVideoPlayerEvents> a) { foreach (var s in sinks.ToArray()) a(s); }

		private void Tick()
		{
			time = Math.Min(duration, from + (int)clock.ElapsedMilliseconds);
			Raise(s => s.OnTimer(duration > 0 ? (int)(100L * time / duration) : 0));
			if (time < duration) return;
			Pause();
			Raise(s => s.OnStop());
		}

		public void OpenFile(string FileName)
		{
			CloseFile();
			using (var avi = new AviReader(FileName)) { frames = avi.Frames; fps = avi.Fps; duration = avi.Duration; width = avi.Width; height = Math.Abs(avi.Height); }
		}

		public void CloseFile() { Pause(); time = frames = duration = width = height = 0; fps = 0; }

		public void Play()
		{
			if (time >= duration) time = 0;
			from = time;
			clock.Restart();
			timer.Start();
		}

		public void Stop() { Pause(); time = 0; }

		public void Pause() { timer.Stop(); clock.Reset(); }

		public void SeekToFrame(int nFrame) { Seek(fps > 0 ? (int)Math.Ceiling(nFrame * 1000 / fps) : 0); }

		public void Seek(int timePos)
		{
			time = from = Math.Max(0, Math.Min(duration, timePos));
			if (timer.Enabled) clock.Restart();
		}

		public void Register(string User, string Password) { }
		public void Refresh() { }
		public int playerPreviewType { get; set; }
		public int videoWidth => width;
		public int videoHeight => height;
		public double videoFrameRate => fps;
		public int videoDuration => duration;
		public int videoFramesCount => frames;
		public int videoCurrentTime => time;
		public int videoCurrentFrame => Math.Max(0, Math.Min(frames - 1, (int)(time * fps / 1000)));
		public bool hasVideo => frames > 0;

		public void SeekToPercent(int nPercent) { throw new NotImplementedException(); }
		public bool IsAudioVBR() { throw new NotImplementedException(); }
		public void RaiseStopEvent() { throw new NotImplementedException(); }
		public int playerStatus => throw new NotImplementedException();
		public bool playerTimerEnable { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
		public short playerTimerInterval { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
		public int playerAudioVolume { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
		public short playerAudioBalance { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
		public uint BackgroundColor { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
		public int videoBitrate => throw new NotImplementedException();
		public int audioFrequency => throw new NotImplementedException();
		public int audioChannels => throw new NotImplementedException();
		public int audioBitrate => throw new NotImplementedException();
		public int audioDuration => throw new NotImplementedException();
		public int audioCurrentTime => throw new NotImplementedException();
		public int audioCurrentSample => throw new NotImplementedException();
		public bool hasAudio => throw new NotImplementedException();
	}
}
