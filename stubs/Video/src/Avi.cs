// Stand-in for the file reading and writing of the video components: uncompressed AVI (24-bit DIB frames, 16-bit PCM audio).
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace VideoStandIns
{
	public class AviReader : IDisposable
	{
		public int Width, Height, Rate, Channels;
		public double Fps;
		private readonly FileStream fs;
		private readonly List<long> offsets = new List<long>(), sounds = new List<long>();
		private readonly List<int> sizes = new List<int>();
		private byte[] audio;
		private string type;

		public AviReader(string path)
		{
			fs = File.OpenRead(path.Replace('\\', '/'));
			var r = new BinaryReader(fs);
			if (Fcc(r) != "RIFF") throw new InvalidDataException("Not an AVI file: " + path);
			fs.Position = 0;
			Walk(r, fs.Length);
		}

		public int Frames => offsets.Count;
		public bool HasVideo => Frames > 0;
		public bool HasAudio => Rate > 0;
		public int Duration => HasVideo ? (int)(Frames * 1000 / Fps) : 0;

		// All the PCM bytes, read at first use: sounds holds each audio chunk's offset and size.
		public byte[] Audio
		{
			get
			{
				if (audio != null) return audio;
				var m = new MemoryStream();
				for (int i = 0; i < sounds.Count; i += 2) { fs.Position = sounds[i]; var b = new byte[sounds[i + 1]]; m.Write(b, 0, fs.Read(b, 0, b.Length)); }
				return audio = m.ToArray();
			}
		}

		private static string Fcc(BinaryReader r) { return Encoding.ASCII.GetString(r.ReadBytes(4)); }

		private void Walk(BinaryReader r, long end)
		{
			while (fs.Position + 8 <= end)
			{
				string id = Fcc(r);
				int size = r.ReadInt32();
				long at = fs.Position, next = at + size + (size & 1);
				if (id == "RIFF" || id == "LIST") { r.ReadInt32(); Walk(r, Math.Min(next, end)); }
				else if (id == "strh") type = Fcc(r);
				else if (id == "strf" && type == "vids") { r.ReadInt32(); Width = r.ReadInt32(); Height = r.ReadInt32(); }
				else if (id == "strf" && type == "auds") { r.ReadInt16(); Channels = r.ReadInt16(); Rate = r.ReadInt32(); }
				else if ((id.EndsWith("db") || id.EndsWith("dc")) && size == 0) { offsets.Add(offsets[Frames - 1]); sizes.Add(sizes[sizes.Count - 1]); }
				else if (id.EndsWith("db") || id.EndsWith("dc")) { offsets.Add(at); sizes.Add(size); }
				else if (id.EndsWith("wb")) sounds.AddRange(new long[] { at, size });
				if (id == "strh" && type == "vids") { fs.Position = at + 20; int scale = r.ReadInt32(); Fps = (double)r.ReadInt32() / scale; }
				fs.Position = next;
			}
		}

		// Frame i as a 24-bit DIB: BITMAPINFOHEADER, then bottom-up BGR rows padded to 4 bytes.
		public byte[] Frame(int i)
		{
			int h = Math.Abs(Height), stride = (Width * 3 + 3) & ~3, src = sizes[i] / h;
			var dib = new byte[40 + stride * h];
			Header(dib, Width, h);
			fs.Position = offsets[i];
			var data = new byte[sizes[i]];
			fs.Read(data, 0, data.Length);
			for (int y = 0; y < h; y++) Buffer.BlockCopy(data, (Height < 0 ? h - 1 - y : y) * src, dib, 40 + y * stride, Width * 3);
			return dib;
		}

		public static void Header(byte[] b, int w, int h)
		{
			var m = new BinaryWriter(new MemoryStream(b));
			m.Write(40); m.Write(w); m.Write(h); m.Write((short)1); m.Write((short)24); m.Write(0); m.Write(((w * 3 + 3) & ~3) * h);
		}

		public void Dispose() { fs.Dispose(); }
	}

	public class AviWriter : IDisposable
	{
		public int Frames, Samples;
		private readonly int width, height, rate, channels;
		private readonly double fps;
		private readonly FileStream fs;
		private readonly BinaryWriter w;
		private readonly MemoryStream index = new MemoryStream();
		private long movi;

		// rate 0: no audio stream.
		public AviWriter(string path, int width, int height, double fps, int rate, int channels)
		{
			this.width = width; this.height = height; this.fps = fps; this.rate = rate; this.channels = channels;
			fs = File.Create(path.Replace('\\', '/'));
			w = new BinaryWriter(fs);
			Headers();
		}

		public int Duration => (int)(Frames * 1000 / fps);

		private void Fcc(string s) { w.Write(Encoding.ASCII.GetBytes(s)); }

		private void Headers()
		{
			int stride = (width * 3 + 3) & ~3, block = 2 * channels, strl = 12 + 64 + 48;
			Fcc("RIFF"); w.Write((int)fs.Length - 8); Fcc("AVI ");
			Fcc("LIST"); w.Write(4 + 64 + strl + (rate > 0 ? 12 + 64 + 24 : 0)); Fcc("hdrl");
			Fcc("avih"); w.Write(56); w.Write((int)(1000000 / fps)); w.Write((int)(stride * height * fps + rate * block)); w.Write(0); w.Write(0x10);
			w.Write(Frames); w.Write(0); w.Write(rate > 0 ? 2 : 1); w.Write(stride * height); w.Write(width); w.Write(height); w.Write(new byte[16]);
			Fcc("LIST"); w.Write(strl - 8); Fcc("strl");
			Fcc("strh"); w.Write(56); Fcc("vids"); w.Write(0); w.Write(0); w.Write(0); w.Write(0); w.Write(1000); w.Write((int)Math.Round(fps * 1000)); w.Write(0);
			w.Write(Frames); w.Write(stride * height); w.Write(-1); w.Write(0); w.Write((short)0); w.Write((short)0); w.Write((short)width); w.Write((short)height);
			Fcc("strf"); w.Write(40); var bih = new byte[40]; AviReader.Header(bih, width, height); w.Write(bih);
			if (rate > 0)
			{
				Fcc("LIST"); w.Write(4 + 64 + 24); Fcc("strl");
				Fcc("strh"); w.Write(56); Fcc("auds"); w.Write(0); w.Write(0); w.Write(0); w.Write(0); w.Write(block); w.Write(rate * block); w.Write(0);
				w.Write(Samples); w.Write(rate * block); w.Write(-1); w.Write(block); w.Write(0L);
				Fcc("strf"); w.Write(16); w.Write((short)1); w.Write((short)channels); w.Write(rate); w.Write(rate * block); w.Write((short)block); w.Write((short)16);
			}
			Fcc("LIST"); w.Write(4); Fcc("movi");
			movi = fs.Position - 4;
		}

		private void Chunk(string id, byte[] data, int offset, int count)
		{
			var x = new BinaryWriter(index);
			x.Write(Encoding.ASCII.GetBytes(id)); x.Write(0x10); x.Write((int)(fs.Position - movi)); x.Write(count);
			Fcc(id); w.Write(count); w.Write(data, offset, count);
			if ((count & 1) == 1) w.Write((byte)0);
		}

		// A 24-bit DIB (40-byte header, bottom-up padded rows) of the size given at creation.
		public void Video(byte[] dib)
		{
			Chunk("00db", dib, BitConverter.ToInt32(dib, 0), dib.Length - BitConverter.ToInt32(dib, 0));
			Frames++;
		}

		public void Audio(byte[] pcm)
		{
			Chunk("01wb", pcm, 0, pcm.Length);
			Samples += pcm.Length / (2 * channels);
		}

		public void Dispose()
		{
			long end = fs.Position;
			Fcc("idx1"); w.Write((int)index.Length); index.WriteTo(fs);
			fs.Position = 0;
			Headers();
			fs.Position = movi - 4;
			w.Write((int)(end - movi));
			w.Dispose();
		}
	}
}
