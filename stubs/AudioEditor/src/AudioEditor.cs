// Stand-in for the audio editor ActiveX control (MibeLix): edits 16-bit PCM in memory; plays silently by moving the play position.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using AxHostStandIn;
using MibeLix;

namespace AudioEditorStandIn
{
	[Guid("2c146e0f-29fe-4ba6-abb0-e92c23bb2a24")]
	public class AudioEditor : IAudioEditor2, IHostedControl, IEventSource
	{
		// CopyToClipboard/PasteFromClipboard: one clipboard for every editor of the process.
		public static Sound Clipboard;
		internal Sound snd = new Sound();
		internal int cur, selStart, selEnd;
		internal bool selected;
		private Sound clip;
		private readonly List<Sound> undo = new List<Sound>();
		private readonly List<_IAudioEditor2Events> sinks = new List<_IAudioEditor2Events>();
		private readonly Timer timer = new Timer { Interval = 40 };
		private readonly Stopwatch clock = new Stopwatch();
		private int playFrom, playTo, zoom = 1, viewStart, anchor;
		private bool cancel, drag;
		private Control host;

		public AudioEditor()
		{
			timer.Tick += (o, e) => Tick();
			Position = new Position(this);
			Transform = new Transform(this);
			FileInfo = new FileInfo(this);
		}

		public void SetHost(Control host)
		{
			this.host = host;
			host.MouseDown += (o, e) => Mouse(0, e);
			host.MouseMove += (o, e) => Mouse(1, e);
			host.MouseUp += (o, e) => Mouse(2, e);
		}

		public void Advise(object sink) { sinks.Add((_IAudioEditor2Events)sink); }

		public void Unadvise(object sink) { sinks.Remove((_IAudioEditor2Events)sink); }

		private void Raise(Action<_IAudioEditor2Events> a) { foreach (var s in sinks.ToArray()) a(s); }

		private bool Progress(int percent) { Raise(s => s.BlockOperation((short)percent)); return !cancel; }

		internal (int, int) Range() { return selected && selEnd > selStart ? (selStart, selEnd) : (0, snd.Frames); }

		internal int At() { return selected ? selStart : cur; }

		internal void Select(int start, int end, bool on)
		{
			selStart = Math.Max(0, Math.Min(snd.Frames, start));
			selEnd = Math.Max(0, Math.Min(snd.Frames, end));
			selected = on;
			Raise(s => s.ChangePosition());
		}

		internal void Edit(Sound s)
		{
			undo.Add(snd);
			if (undo.Count > 20) undo.RemoveAt(0);
			snd = s;
		}

		private Sound Fit(Sound s) { return snd.Data.Length == 0 ? s : s.To(snd.Rate, snd.Channels); }

		internal void Insert(Sound s, int start, int end)
		{
			if (s == null) return;
			var f = Fit(s);
			var d = snd.Data.Take(start * snd.Channels).Concat(f.Data).Concat(snd.Data.Skip(end * snd.Channels)).ToArray();
			Edit(new Sound { Rate = f.Rate, Channels = f.Channels, Data = d });
			Select(start, start + f.Frames, true);
		}

		private void Insert(Sound s) { Insert(s, At(), selected ? selEnd : cur); }

		private void Mix(Sound s, float amplifySelect, float amplifyPaste)
		{
			if (s == null) return;
			var f = Fit(s);
			int at = At() * f.Channels;
			var d = new short[Math.Max(snd.Data.Length, at + f.Data.Length)];
			Array.Copy(snd.Data, d, snd.Data.Length);
			for (int i = 0; i < f.Data.Length; i++) d[at + i] = Sound.Clamp(d[at + i] * amplifySelect / 100 + f.Data[i] * amplifyPaste / 100);
			Edit(new Sound { Rate = f.Rate, Channels = f.Channels, Data = d });
			Select(At(), At() + f.Frames, true);
		}

		public void Open(string fileName, FormatTypeConstants FormatType = FormatTypeConstants.DEFAULT)
		{
			Close();
			cancel = false;
			snd = Sound.Load(fileName, Progress) ?? new Sound();
			Select(0, 0, false);
		}

		public void Save(string fileName, bool Selected, FormatTypeConstants FormatType = FormatTypeConstants.DEFAULT)
		{
			var (s, e) = Selected ? Range() : (0, snd.Frames);
			cancel = false;
			snd.Save(fileName, s, e, Progress);
		}

		public void Close()
		{
			Stop();
			snd = new Sound();
			undo.Clear();
			cur = viewStart = 0;
			zoom = 1;
			Select(0, 0, false);
		}

		/// <summary>
		/// Play makes no sound in this stub, unlike the control, which sends the audio to an output
		/// device; here a 40 ms timer only moves the play position and raises ChangePlayPosition,
		/// then EndPlay.
		/// </summary>
		public void Play(PlayTypeConstants PlayType = PlayTypeConstants.NORMALPLAY)
		{
			Stop();
			(playFrom, playTo) = selected ? Range() : (cur < snd.Frames ? cur : 0, snd.Frames);
			cur = playFrom;
			clock.Restart();
			timer.Start();
		}

		private void Tick()
		{
			cur = (int)Math.Min(playTo, playFrom + clock.ElapsedMilliseconds * snd.Rate / 1000);
			Raise(s => s.ChangePlayPosition());
			if (cur < playTo) return;
			timer.Stop();
			Raise(s => s.EndPlay());
		}

		public void Stop() { timer.Stop(); }

		private void Zoom(int z)
		{
			zoom = Math.Max(1, z);
			int visible = snd.Frames / zoom;
			viewStart = Math.Max(0, Math.Min(snd.Frames - visible, At() - visible / 2));
		}

		public void ZoomIn() { Zoom(zoom * 2); }

		public void ZoomOut() { Zoom(zoom / 2); }

		public void ZoomFull() { Zoom(1); }

		private void Mouse(int kind, MouseEventArgs e)
		{
			int x = Math.Max(0, Math.Min(host.Width, e.X));
			int p = viewStart + (int)((long)x * (snd.Frames / zoom) / Math.Max(1, host.Width));
			if (kind == 0) { drag = true; anchor = cur = p; Select(p, p, false); }
			else if (drag) Select(Math.Min(anchor, p), Math.Max(anchor, p), p != anchor);
			if (kind == 2) drag = false;
			int b = ((e.Button & MouseButtons.Left) != 0 ? 1 : 0) | ((e.Button & MouseButtons.Right) != 0 ? 2 : 0) | ((e.Button & MouseButtons.Middle) != 0 ? 4 : 0);
			var k = Control.ModifierKeys;
			int sh = ((k & Keys.Shift) != 0 ? 1 : 0) | ((k & Keys.Control) != 0 ? 2 : 0) | ((k & Keys.Alt) != 0 ? 4 : 0);
			if (kind == 0) Raise(s => s.MouseDown(b, sh, (short)e.X, (short)e.Y));
			else if (kind == 1) Raise(s => s.MouseMove(b, sh, (short)e.X, (short)e.Y));
			else Raise(s => s.MouseUp(b, sh, (short)e.X, (short)e.Y));
		}

		public void Undo()
		{
			if (undo.Count == 0) return;
			snd = undo[undo.Count - 1];
			undo.RemoveAt(undo.Count - 1);
			Select(selStart, selEnd, selected);
		}

		public void Copy() { var (s, e) = Range(); clip = snd.Part(s, e); }

		public void Cut() { var (s, e) = Range(); clip = snd.Part(s, e); Insert(new Sound(), s, e); Select(s, s, false); }

		public void Paste() { Insert(clip); }

		public void CopyToClipboard() { var (s, e) = Range(); Clipboard = snd.Part(s, e); }

		public void PasteFromClipboard() { Insert(Clipboard); }

		public void Mix(float AmplifySelect, float AmplifyPaste) { Mix(Clipboard, AmplifySelect, AmplifyPaste); }

		public void MixFromFile(float AmplifySelect, string fileNamePaste, float AmplifyPaste) { Mix(Sound.Load(fileNamePaste, p => true), AmplifySelect, AmplifyPaste); }

		public void PasteFromFile(string fileName) { Insert(Sound.Load(fileName, p => true)); }

		public void DeleteSelect() { var (s, e) = Range(); Insert(new Sound(), s, e); Select(s, s, false); }

		public void EndOperations() { cancel = true; }

		public void BeginOperations() { }

		public void Register(string bstrUser, string bstrPassword) { }

		public void Refresh() { }

		/// <summary>
		/// New, Record, Pause, Continue, the audio array methods, ranged and vertical zoom,
		/// SaveWaveImage, Redo and ConvertSampleType all throw NotImplementedException in this
		/// stub, whereas the control carries them out.
		/// </summary>
		public void New(FrequencyConstants Frequency, ChannelsConstants nChannels) { throw new NotImplementedException(); }
		public void Record(RecordTypeConstants RecordType = RecordTypeConstants.RECORD_MIX) { throw new NotImplementedException(); }
		public void Pause() { throw new NotImplementedException(); }
		public void Continue() { throw new NotImplementedException(); }
		public Array GetAudioArray(int nSamples) { throw new NotImplementedException(); }
		public void PutAudioArray(ref Array Array) { throw new NotImplementedException(); }
		public void Zoom(int Start, int End) { throw new NotImplementedException(); }
		public void ZoomVertical(int Procent = 100) { throw new NotImplementedException(); }
		public void SaveWaveImage(string fileBMP) { throw new NotImplementedException(); }
		public void Redo() { throw new NotImplementedException(); }
		public void ConvertSampleType(FrequencyConstants Frequency = FrequencyConstants.FQ_44_KHZ, ChannelsConstants Channels = ChannelsConstants.STEREO) { throw new NotImplementedException(); }

		public short TypeBorder { get; set; }
		public MousePointerConstants MousePointer { get; set; }
		public string MouseCustom { get; set; }
		public bool MouseEventsEnabled { get; set; } = true;
		public TypeViewConstants TypeView { get; set; }
		public string TempDirectory { get; set; }
		public string TempFileName { get; set; }
		public int UndoRedoCount { get; set; } = 20;
		public bool UndoEnabled => undo.Count > 0;
		/// <summary>
		/// RedoEnabled is always false here, since this stub has no redo.
		/// </summary>
		public bool RedoEnabled => false;
		public AudioEditor2Scale ScaleX { get; set; } = new Scale();
		public AudioEditor2Scale ScaleY { get; set; } = new Scale();
		public AudioEditor2Colors Colors { get; set; } = new Colors();
		public AudioEditor2FileInfo FileInfo { get; }
		public AudioEditor2Device DeviceInput => null;
		public AudioEditor2Device DeviceOutput => null;
		public AudioEditor2Recorder Recorder => null;
		public AudioEditor2Transform Transform { get; }
		public AudioEditor2Position Position { get; }
		public AudioEditor2Channel Channels { get; } = new Channels();
		public AudioEditor2Markers Markers => null;
		public AudioEditor2FileFormat FileFormat => null;
		public ErrorConstants LastErrorNum => default;
		public short Status => 0;
		public short RecordVisualizationType { get; set; }
		public bool MarkerBarEnabled { get; set; }
		public bool MarkerBackgroundEnabled { get; set; }
		public int FileBufferSize { get; set; }
	}
}
