// Stand-in for the webcam capture ActiveX control (JalviZa): one video and one audio device and no camera; stopping writes FileName as an uncompressed AVI of plain frames and silence for the time captured.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using AxHostStandIn;
using JalviZa;

namespace VideoStandIns
{
	[Guid("640b1717-3bb0-44c4-86a2-46aa68a975c6")]
	public class VideoDxCapture : IVideoDxCapture, IEventSource
	{
		private const int Width = 160, Height = 120, Fps = 10, Rate = 22050;
		private readonly List<_IVideoDxCaptureEvents> sinks = new List<_IVideoDxCaptureEvents>();
		private readonly Timer timer = new Timer { Interval = 1000 };
		private readonly Stopwatch clock = new Stopwatch();
		private int status;

		public VideoDxCapture() { timer.Tick += (o, e) => Raise(s => s.FpsEvent(Fps)); }

		public void Advise(object sink) { sinks.Add((_IVideoDxCaptureEvents)sink); }

		public void Unadvise(object sink) { sinks.Remove((_IVideoDxCaptureEvents)sink); }

		private void Raise(Action<_IVideoDxCaptureEvents> a) { foreach (var s in sinks.ToArray()) a(s); }

		private int Status(int value)
		{
			status = value;
			timer.Enabled = value == 1;
			if (value == 1) clock.Start(); else clock.Stop();
			Raise(s => s.DeviceStatusEvent(value, new[] { "Stopped", "Capturing", "Paused" }[value]));
			return 0;
		}

		public void Register(string Name, string Password) { }
		public bool videoPreview { get; set; }
		public int videoDeviceNum { get; set; }
		public int audioDeviceNum { get; set; }
		public string FileName { get; set; }
		public int GetVideoDeviceCount() { return 1; }
		public int GetAudioDeviceCount() { return 1; }
		public int GetDeviceStatus() { return status; }
		public int ShowDialog(int Dialog) { return 0; }
		public int PauseCapture() { return status == 1 ? Status(2) : 0; }
		public int ContinueCapture() { return status == 2 ? Status(1) : 0; }

		public int StartCapture()
		{
			clock.Reset();
			return Status(1);
		}

		public int StopCapture()
		{
			if (status == 0) return 0;
			Status(0);
			var dib = new byte[40 + Width * 3 * Height];
			AviReader.Header(dib, Width, Height);
			for (int i = 40; i < dib.Length; i += 3) { dib[i] = 0x90; dib[i + 1] = 0x60; dib[i + 2] = 0x30; }
			var silence = new byte[Rate / Fps * 2];
			using (var avi = new AviWriter(FileName, Width, Height, Fps, Rate, 1))
				for (long n = Math.Max(1, clock.ElapsedMilliseconds * Fps / 1000); n > 0; n--) { avi.Video(dib); avi.Audio(silence); }
			return 0;
		}

		public int StartRecordToDVTape() { throw new NotImplementedException(); }
		public int StopRecordToDVTape() { throw new NotImplementedException(); }
		public int SetCaptureParams(int videoDeviceNum, int videoWidth, int videoHeight, double videoFramerate, int audioDeviceNum, int audioChannels, int audioFrequency, int audioBitsPerSample) { throw new NotImplementedException(); }
		public bool IsPreview() { throw new NotImplementedException(); }
		public void GetVideoArray(out System.Array videoArray) { throw new NotImplementedException(); }
		public void GetAudioArray(out System.Array audioArray) { throw new NotImplementedException(); }
		public void _OnTimer() { throw new NotImplementedException(); }
		public void SetAdditionalParam(string ParamName, object ParamValue) { throw new NotImplementedException(); }
		public object GetAdditionalParam(string ParamName) { throw new NotImplementedException(); }
		public void Zoom(float ZoomCoef) { throw new NotImplementedException(); }
		public string GetVideoDeviceName(int Index) { throw new NotImplementedException(); }
		public string GetAudioDeviceName(int Index) { throw new NotImplementedException(); }
		public bool IsDialogAvailable(int Dialog) { throw new NotImplementedException(); }
		public bool IsDVCameraControlAvailable() { throw new NotImplementedException(); }
		public int DVPlay() { throw new NotImplementedException(); }
		public int DVStop() { throw new NotImplementedException(); }
		public int DVPause() { throw new NotImplementedException(); }
		public int DVForward() { throw new NotImplementedException(); }
		public int DVRewind() { throw new NotImplementedException(); }
		public int DVRecord() { throw new NotImplementedException(); }
		public int DVStepForward() { throw new NotImplementedException(); }
		public int DVStepRewind() { throw new NotImplementedException(); }
		public int GetVideoInputCount() { throw new NotImplementedException(); }
		public string GetVideoInputName(int Index) { throw new NotImplementedException(); }
		public bool IsTVTunerAvailable() { throw new NotImplementedException(); }
		public int GetTVTunerModeCount() { throw new NotImplementedException(); }
		public string GetTVTunerModeName(int Index) { throw new NotImplementedException(); }
		public void GetTVTunerChannelMinMax(ref int lMinChannel, ref int lMaxChannel) { throw new NotImplementedException(); }
		public int GetTVTunerInputConnectionsCount() { throw new NotImplementedException(); }
		public int GetTVTunerFormatCount() { throw new NotImplementedException(); }
		public string GetTVTunerFormatName(int Index) { throw new NotImplementedException(); }
		public int GetTVTunerVideoFrequency() { throw new NotImplementedException(); }
		public int GetTVTunerAudioFrequency() { throw new NotImplementedException(); }
		public int TVTunerAutoTune(int ChannelNumber) { throw new NotImplementedException(); }
		public void StoreTVTunerAutoTune() { throw new NotImplementedException(); }
		public int IsTVTunerSignalPresent() { throw new NotImplementedException(); }
		public bool IsMPEG2StreamAvailable() { throw new NotImplementedException(); }
		public void SetMediaFormat(int MediaFormat) { throw new NotImplementedException(); }
		public int GetMPEG2EncoderCount() { throw new NotImplementedException(); }
		public string GetMPEG2EncoderName(int Index) { throw new NotImplementedException(); }
		public int GetAnalogVideoStandardCount() { throw new NotImplementedException(); }
		public string GetAnalogVideoStandardName(int Index) { throw new NotImplementedException(); }
		public int GetVideoFormatCount() { throw new NotImplementedException(); }
		public string GetVideoFormatName(int Index) { throw new NotImplementedException(); }
		public int GetColorSpaceCount() { throw new NotImplementedException(); }
		public string GetColorSpaceName(int Index) { throw new NotImplementedException(); }
		public int StartTimeShift() { throw new NotImplementedException(); }
		public int StopTimeShift() { throw new NotImplementedException(); }
		public int GetAudioDeviceInputCount() { throw new NotImplementedException(); }
		public string GetAudioDeviceInputName(int Index) { throw new NotImplementedException(); }
		public int GetSatelliteCount() { throw new NotImplementedException(); }
		public string GetSatelliteName(int Index) { throw new NotImplementedException(); }
		public int GetSatTransponderCount() { throw new NotImplementedException(); }
		public string GetSatTransponderName(int Index) { throw new NotImplementedException(); }
		public void GetSatTransponderParams(out int Frequency, out int Polarization, out int SymbolRate) { throw new NotImplementedException(); }
		public int ScanSatTransponder() { throw new NotImplementedException(); }
		public int GetSatTransponderChannelsCount() { throw new NotImplementedException(); }
		public string GetSatTransponderChannelName(int Index) { throw new NotImplementedException(); }
		public string GetSatTransponderChannelProviderName(int Index) { throw new NotImplementedException(); }
		public bool IsSatTransponderChannelScrambled(int Index) { throw new NotImplementedException(); }
		public int GetSatTransponderChannelServiceType(int Index) { throw new NotImplementedException(); }
	}
}
