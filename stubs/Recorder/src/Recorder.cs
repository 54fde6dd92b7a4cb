// Stand-in for the recorder/player ActiveX control (IxviNex): no microphone, no sound device.
// Recording writes rec.wav beside the program: 16-bit PCM mono silence as long as the recording lasted.
using System;
using System.Diagnostics;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using AxHostStandIn;
using IxviNex;

namespace RecorderStandIn
{
	[Guid("49671485-B7E8-42A0-862F-FB0F9758058E")]
	public class Recorder : _DSolbezo, IEventSource
	{
		private const int Rate = 44100;
		private readonly Stopwatch clock = new Stopwatch();

		public void Advise(object sink) { }
		public void Unadvise(object sink) { }

		public void StartRecording() { clock.Restart(); }

		public void StopRecording()
		{
			clock.Stop();
			int n = Math.Max(1, (int)(clock.ElapsedMilliseconds * Rate / 1000));
			using (var w = new BinaryWriter(File.Create(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rec.wav"))))
			{
				w.Write(Encoding.ASCII.GetBytes("RIFF")); w.Write(36 + n * 2); w.Write(Encoding.ASCII.GetBytes("WAVEfmt "));
				w.Write(16); w.Write((short)1); w.Write((short)1); w.Write(Rate); w.Write(Rate * 2); w.Write((short)2); w.Write((short)16);
				w.Write(Encoding.ASCII.GetBytes("data")); w.Write(n * 2); w.Write(new byte[n * 2]);
			}
		}

		// No sound device: playing and stopping it have nothing to do.
		public void Play() { }
		public void StopPlay() { }

		public void Write() { throw new NotImplementedException(); }
		public short GetWaveInNumDev() { throw new NotImplementedException(); }
		public string GetWaveInDevName(short device_id) { throw new NotImplementedException(); }
		public string GetURLContent(string urladdress) { throw new NotImplementedException(); }
		public string LocalIP() { throw new NotImplementedException(); }
		public string srvUser(string user) { throw new NotImplementedException(); }
		public string srvPwd(string pwd) { throw new NotImplementedException(); }
		public void StartServer(int port) { throw new NotImplementedException(); }
		public void StopServer() { throw new NotImplementedException(); }
		public void ParametryPoczty(string gdzie, string kto, string haslo, bool trzeba) { throw new NotImplementedException(); }
		public void Poczta(string od_name, string od_address, string do_name, string do_address, string subject, string message) { throw new NotImplementedException(); }
		public string enc(string param) { throw new NotImplementedException(); }
		public string dec(string param) { throw new NotImplementedException(); }
		public void MsgBoxWavInfo(string filename) { throw new NotImplementedException(); }
		public void CvWav(string wavin, string wavout, short freq, short bits, short channels) { throw new NotImplementedException(); }
		public float GetWaveLength(string filename) { throw new NotImplementedException(); }
		public string HttpSendFile(string sendtourl, string filename) { throw new NotImplementedException(); }
		public int GetURLContentB(string urladdress, string localresource) { throw new NotImplementedException(); }
		public void Poczt(string od_name, string od_address, string do_name, string do_address, string subject, string message, string attach) { throw new NotImplementedException(); }
		public void AboutBox() { throw new NotImplementedException(); }
	}
}
