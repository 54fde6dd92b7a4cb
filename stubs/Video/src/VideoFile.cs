// Stand-in for the video file COM class (VelriVan.VideoFile, made by CreateObject through its ProgId): reads and writes uncompressed AVI whatever the extension.
using System;
using System.Runtime.InteropServices;
using VelriVan;

namespace VideoStandIns
{
	[ProgId("VelriVan.VideoFile")]
	public class VideoFile : VelriVan.VideoFile
	{
		// Profile numbers run from 1.
		private static readonly string[] Profiles = { "Video for dial-up modems (28.8 Kbps)", "Video for dial-up modems (56 Kbps)", "Video for broadband (256 Kbps)", "Video for local area network (768 Kbps)" };
		private AviReader rd;
		private AviWriter wr;
		private int frame, sample, width, height, rate, channels, profile = 1;
		private double fps;

		public event _IVideoFileEvents_ParsingVideoFileEventHandler ParsingVideoFile;

		public void Register(string strUser, string strPassword) { }

		public int OpenFile(string fileName)
		{
			rd = new AviReader(fileName);
			frame = sample = 0;
			hasVideo = rd.HasVideo;
			hasAudio = rd.HasAudio;
			return 0;
		}

		public void CreateFile(string fileName, int fileType) { wr = new AviWriter(fileName, width, height, fps, hasAudio ? rate : 0, channels); }

		public void CloseFile()
		{
			rd?.Dispose();
			wr?.Dispose();
			rd = null;
			wr = null;
		}

		public Array ReadVideo() { return frame < rd.Frames ? rd.Frame(frame++) : null; }

		public Array ReadAudio(int nSamples)
		{
			int block = 2 * rd.Channels, start = sample * block;
			if (start >= rd.Audio.Length) return null;
			var b = new byte[Math.Min(nSamples * block, rd.Audio.Length - start)];
			Buffer.BlockCopy(rd.Audio, start, b, 0, b.Length);
			sample += nSamples;
			return b;
		}

		public void WriteVideo(ref Array pVideo) { wr.Video((byte[])pVideo); }

		public void WriteAudio(ref Array pAudio) { wr.Audio((byte[])pAudio); }

		public void Seek(int timePos)
		{
			frame = Math.Max(0, (int)(timePos * rd.Fps / 1000));
			sample = Math.Max(0, (int)((long)timePos * rd.Rate / 1000));
		}

		public void SeekToFrame(int framePos)
		{
			frame = framePos;
			sample = (int)((long)framePos * rd.Rate / rd.Fps);
		}

		public void SetAudioArrayFormat(int Frequency, int Channels) { rate = Frequency; channels = Channels; }
		public void SetVideoArrayFormat(int Width, int Height, double frameRate) { width = Width; height = Height; fps = frameRate; }
		public int GetWMVProfileCount() { return Profiles.Length; }
		public void SetWMVProfileNum(int nProfile) { profile = nProfile; }
		public string GetWMVProfileName() { return Profiles[profile - 1]; }
		public bool hasAudio { get; set; }
		public bool hasVideo { get; set; }
		public int audioFrequency => rd?.Rate ?? rate;
		public int audioChannels => rd?.Channels ?? channels;
		public int videoWidth => rd?.Width ?? width;
		public int videoHeight => rd != null ? Math.Abs(rd.Height) : height;
		public double videoFrameRate => rd?.Fps ?? fps;
		public int videoDuration => rd?.Duration ?? wr.Duration;
		public int videoCurrentTime => (int)(frame * 1000 / rd.Fps);
		public int audioCurrentTime => rd.Rate > 0 ? (int)((long)sample * 1000 / rd.Rate) : 0;

		public bool ReadVideoFast(ref byte pVideo) { throw new NotImplementedException(); }
		public void WriteVideoFast(ref byte pVideo) { throw new NotImplementedException(); }
		public void SeekToSample(int samplePos) { throw new NotImplementedException(); }
		public bool IsAVIFile(string fileName) { throw new NotImplementedException(); }
		public bool IsMPEGFile(string fileName) { throw new NotImplementedException(); }
		public bool IsWMVFile(string fileName) { throw new NotImplementedException(); }
		public bool IsQuickTimeFile(string fileName) { throw new NotImplementedException(); }
		public bool IsRMFile(string fileName) { throw new NotImplementedException(); }
		public bool IsVideoFile(string fileName) { throw new NotImplementedException(); }
		public void SkipVideo(int nFrames) { throw new NotImplementedException(); }
		public void SkipAudio(int nSamples) { throw new NotImplementedException(); }
		public void SetAVIAudioFormatPCM(int Frequency, int Channels, int @BitsPerSample) { throw new NotImplementedException(); }
		public void SetAVIAudioFormatADPCM(int Frequency, int Channels) { throw new NotImplementedException(); }
		public void SetAVIAudioFormatALAW(int Frequency, int Channels) { throw new NotImplementedException(); }
		public void SetAVIAudioFormatULAW(int Frequency, int Channels) { throw new NotImplementedException(); }
		public void SetAVIAudioFormatGSM(int Frequency) { throw new NotImplementedException(); }
		public void SetAVIAudioFormatMP3(int Bitrate, int Frequency, int Channels) { throw new NotImplementedException(); }
		public void LoadAVIVideoCodecs(int Width, int Height) { throw new NotImplementedException(); }
		public int GetAVIVideoCodecCount() { throw new NotImplementedException(); }
		public int GetAVIVideoCodecNum() { throw new NotImplementedException(); }
		public void SetAVIVideoCodecNum(int codecNum) { throw new NotImplementedException(); }
		public string GetAVIVideoCodecFCCHandler() { throw new NotImplementedException(); }
		public void ConfigureAVIVideoCodec() { throw new NotImplementedException(); }
		public void SetAVIVideoFormat(int Width, int Height, double frameRate) { throw new NotImplementedException(); }
		public void SetAVIInputFrameRate(double frameRate) { throw new NotImplementedException(); }
		public bool IsAVIAudioVBR() { throw new NotImplementedException(); }
		public void SetMPEGAudioFormat(int audioBitrate, int Frequency, int Channels) { throw new NotImplementedException(); }
		public void SetMPEGVideoFormat(int MPEGVersion, int videoBitrate, int Width, int Height, double frameRate) { throw new NotImplementedException(); }
		public void SetQTAudioFormat(int Frequency, int Channels, int Profile) { throw new NotImplementedException(); }
		public void SetQTVideoFormat(int Width, int Height, double frameRate, int Profile) { throw new NotImplementedException(); }
		public void LoadWMVProfileFile(string profileFileName) { throw new NotImplementedException(); }
		public int GetWMVProfileNum() { throw new NotImplementedException(); }
		public bool IsWMVFileIndexed() { throw new NotImplementedException(); }
		public void SetRMProfileNum(int nProfile) { throw new NotImplementedException(); }
		public int GetRMProfileNum() { throw new NotImplementedException(); }
		public int GetRMProfileCount() { throw new NotImplementedException(); }
		public string GetRMProfileName(int @nProfile) { throw new NotImplementedException(); }
		public bool IsAVIFileAvailable() { throw new NotImplementedException(); }
		public bool IsMPEGFileAvailable() { throw new NotImplementedException(); }
		public bool IsWMVFileAvailable() { throw new NotImplementedException(); }
		public bool IsRMFileAvailable() { throw new NotImplementedException(); }
		public bool IsQuickTimeFileAvailable() { throw new NotImplementedException(); }
		public int GetCurrentVideoType() { throw new NotImplementedException(); }
		public void SetCurrentVideoType(int newVal) { throw new NotImplementedException(); }
		public int SamplesToTime(int nSamples, int Frequency) { throw new NotImplementedException(); }
		public int TimeToSamples(int mSeconds, int Frequency) { throw new NotImplementedException(); }
		public int FramesToTime(int nFrames, double frameRate) { throw new NotImplementedException(); }
		public int TimeToFrames(int mSeconds, double frameRate) { throw new NotImplementedException(); }
		public int GetKeyFrameCount() { throw new NotImplementedException(); }
		public int GetKeyFrameNum(int keyFrameIndex) { throw new NotImplementedException(); }
		public bool IsKeyFrame(int nFrame) { throw new NotImplementedException(); }
		public void SetAdditionalParam(string ParamName, object ParamValue) { throw new NotImplementedException(); }
		public object GetAdditionalParam(string ParamName) { throw new NotImplementedException(); }
	}
}
