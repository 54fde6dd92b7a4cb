// Stand-in for the audio editor ActiveX control: its Position, FileInfo, Colors, ScaleX/ScaleY and Channels objects.
using System;
using MibeLix;

namespace AudioEditorStandIn
{
	public class Position : AudioEditor2Position
	{
		private readonly AudioEditor ed;

		public Position(AudioEditor ed) { this.ed = ed; }

		// Positions are in samples (frames); the "Sec" conversions work in milliseconds.
		public int SecToSamples(int Millisec) { return (int)((long)Millisec * ed.snd.Rate / 1000); }
		public int SamplesToSec(int Samples) { return (int)((long)Samples * 1000 / ed.snd.Rate); }
		/// <summary>
		/// GoToMarker throws NotImplementedException in this stub, as GenreToString does below,
		/// while the control implements both.
		/// </summary>
		public void GoToMarker(int Num) { throw new NotImplementedException(); }
		public int CurrentPosition => ed.cur;
		public int TotalSamples => ed.snd.Frames;
		public int StartSelect { get => ed.selStart; set => ed.Select(value, ed.selEnd, ed.selected); }
		public int EndSelect { get => ed.selEnd; set => ed.Select(ed.selStart, value, ed.selected); }
		public bool Selected { get => ed.selected; set => ed.Select(ed.selStart, ed.selEnd, value); }
	}

	public class FileInfo : AudioEditor2FileInfo
	{
		private readonly AudioEditor ed;

		public FileInfo(AudioEditor ed) { this.ed = ed; }

		public string GenreToString(short nGenre) { throw new NotImplementedException(); }
		public int Frequency => ed.snd.Rate;
	}

	public class Colors : AudioEditor2Colors
	{
		public uint Background { get; set; }
		public uint Grid { get; set; }
		public uint AnalogWaveform { get; set; }
		public uint DigitalWaveform { get; set; }
		public uint SelectBackground { get; set; }
		public uint SelectAnalogWaveform { get; set; }
		public uint SelectDigitalWaveform { get; set; }
		public uint SelectCenterLine { get; set; }
		public uint Cursor { get; set; }
		public uint CueMarker { get; set; }
		public uint PlayCursor { get; set; }
	}

	public class Scale : AudioEditor2Scale
	{
		public void let_Font(stdole.IFontDisp pVal) { }
		public short Type { get; set; }
		public bool Visible { get; set; } = true;
	}

	public class Channels : AudioEditor2Channel
	{
		public int Num { get; set; } = 2;
		public bool Visible { get; set; } = true;
	}
}
