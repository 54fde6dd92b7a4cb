// Stand-in for the audio editor ActiveX control: 16-bit PCM audio in memory, read from WAV or MP3 (NLayer) and written as PCM WAV.
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using NLayer;

namespace AudioEditorStandIn
{
	public class Sound
	{
		public short[] Data = new short[0];
		public int Rate = 44100, Channels = 2;

		public int Frames => Data.Length / Channels;

		public static short Clamp(double v) { return (short)Math.Max(-32768, Math.Min(32767, Math.Round(v))); }

		public Sound Part(int start, int end)
		{
			var s = new Sound { Rate = Rate, Channels = Channels, Data = new short[(end - start) * Channels] };
			Array.Copy(Data, start * Channels, s.Data, 0, s.Data.Length);
			return s;
		}

		public Sound To(int rate, int channels)
		{
			if (rate == Rate && channels == Channels) return this;
			int n = (int)((long)Frames * rate / Rate);
			var s = new Sound { Rate = rate, Channels = channels, Data = new short[n * channels] };
			for (int i = 0; i < n; i++)
			{
				int j = (int)((long)i * Rate / rate) * Channels;
				for (int c = 0; c < channels; c++)
					s.Data[i * channels + c] = channels < Channels ? (short)((Data[j] + Data[j + 1]) / 2) : Data[j + Math.Min(c, Channels - 1)];
			}
			return s;
		}

		// progress(percent) returns false when the operation is to stop; Load then returns null.
		// A file it cannot open (missing, or neither WAV nor MP3) is reported as the control does, by an ApplicationException.
		public static Sound Load(string fileName, Func<int, bool> progress)
		{
			try
			{
				using (var fs = File.OpenRead(fileName))
				{
					var head = new byte[4];
					fs.Read(head, 0, 4);
					fs.Position = 0;
					return Encoding.ASCII.GetString(head) == "RIFF" ? LoadWav(fs, progress) : LoadMp3(fs, progress);
				}
			}
			catch (Exception e) when (e is IOException || e is InvalidDataException)
			{
				throw new ApplicationException("Cannot open " + fileName + ": " + e.Message);
			}
		}

		private static Sound LoadWav(Stream fs, Func<int, bool> progress)
		{
			var b = new BinaryReader(fs).ReadBytes((int)fs.Length);
			var s = new Sound();
			int bytes = 2, pos = 12, start = 0, len = 0;
			while (pos + 8 <= b.Length)
			{
				string id = Encoding.ASCII.GetString(b, pos, 4);
				int size = BitConverter.ToInt32(b, pos + 4);
				if (id == "fmt ") { s.Channels = BitConverter.ToInt16(b, pos + 10); s.Rate = BitConverter.ToInt32(b, pos + 12); bytes = BitConverter.ToInt16(b, pos + 22) / 8; }
				if (id == "data") { start = pos + 8; len = Math.Min(size, b.Length - start); }
				pos += 8 + size + (size & 1);
			}
			int n = len / bytes / s.Channels * s.Channels, step = Math.Max(1, n / 20);
			s.Data = new short[n];
			for (int i = 0; i < n; i++)
			{
				int p = start + i * bytes;
				s.Data[i] = bytes == 1 ? (short)((b[p] - 128) << 8) : (short)(b[p + bytes - 2] | b[p + bytes - 1] << 8);
				if ((i + 1) % step == 0 && i + 1 < n && !progress((int)((i + 1L) * 100 / n))) return null;
			}
			return progress(100) ? s : null;
		}

		private static Sound LoadMp3(Stream fs, Func<int, bool> progress)
		{
			using (var mp = new MpegFile(fs))
			{
				var s = new Sound { Rate = mp.SampleRate, Channels = mp.Channels };
				var data = new List<short>();
				var buf = new float[s.Channels * 1152 * 4];
				int n, last = 0;
				while ((n = mp.ReadSamples(buf, 0, buf.Length)) > 0)
				{
					for (int i = 0; i < n; i++) data.Add(Clamp(buf[i] * 32767));
					int pct = (int)(fs.Position * 100 / Math.Max(1, fs.Length));
					if (pct / 5 > last / 5 && pct < 100 && !progress(last = pct)) return null;
				}
				s.Data = data.ToArray();
				return progress(100) ? s : null;
			}
		}

		// Writes frames start..end as a 16-bit PCM WAV file; returns false (and removes the file) when progress stops it.
		public bool Save(string fileName, int start, int end, Func<int, bool> progress)
		{
			int n = (end - start) * Channels, step = Math.Max(1, n / 20);
			bool ok = true;
			using (var w = new BinaryWriter(File.Create(fileName)))
			{
				w.Write(Encoding.ASCII.GetBytes("RIFF")); w.Write(36 + n * 2); w.Write(Encoding.ASCII.GetBytes("WAVEfmt "));
				w.Write(16); w.Write((short)1); w.Write((short)Channels); w.Write(Rate); w.Write(Rate * Channels * 2); w.Write((short)(Channels * 2)); w.Write((short)16);
				w.Write(Encoding.ASCII.GetBytes("data")); w.Write(n * 2);
				var buf = new byte[step * 2];
				for (int i = 0; i < n && ok; i += step)
				{
					int k = Math.Min(step, n - i);
					Buffer.BlockCopy(Data, (start * Channels + i) * 2, buf, 0, k * 2);
					w.Write(buf, 0, k * 2);
					ok = progress((int)((i + (long)k) * 100 / n));
				}
				if (n == 0) ok = progress(100);
			}
			if (!ok) File.Delete(fileName);
			return ok;
		}
	}
}
