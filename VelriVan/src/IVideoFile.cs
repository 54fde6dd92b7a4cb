#pragma warning disable CS1591

namespace VelriVan
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// FHidden marks the type as hidden in a type library. ClassInterfaceType.None stops a class
    /// interface from being generated, so COM sees this object only through _IVideoFileEvents.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IVideoFileEvents_SinkHelper : _IVideoFileEvents
    {
        /// <summary>
        /// Every ParsingVideoFile call goes to this delegate. While it is null, events still arrive
        /// but are dropped.
        /// </summary>
        public _IVideoFileEvents_ParsingVideoFileEventHandler m_ParsingVideoFileDelegate;

        /// <summary>
        /// Connection cookie held as an int. It starts at zero, and nothing in this class reads or
        /// changes it after construction.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Percent is forwarded unchanged, and Cancel is forwarded by reference, so a value the
        /// handler writes reaches the event source. With no delegate, Cancel is left exactly as the
        /// source sent it.
        /// </summary>
        public void ParsingVideoFile(int Percent, ref short Cancel)
        {
            if (m_ParsingVideoFileDelegate != null)
            {
                m_ParsingVideoFileDelegate.Invoke(Percent, ref Cancel);
                return;
            }

            return;
        }

        /// <summary>
        /// The constructor is internal, so only code in this assembly can create a sink. A new sink
        /// starts with no delegate and a zero cookie.
        /// </summary>
        internal _IVideoFileEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_ParsingVideoFileDelegate = null;
        }
    }

    /// <summary>
    /// The Guid is the identity COM uses for this interface. Because the interface is dual,
    /// early-bound calls go through vtable slots taken from the order of the member declarations.
    /// Moving, adding or removing a member here shifts every later slot, while DispId values govern
    /// only late-bound IDispatch calls.
    /// </summary>
    [ComImport]
    [Guid("1E3B9A6D-1410-45AB-94A2-944D3AD87A17")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible)]
    public interface IVideoFile
    {
        [DispId(1)]
        int OpenFile([In, MarshalAs(UnmanagedType.BStr)] string fileName);
        [DispId(2)]
        void CreateFile([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In] int fileType);
        [DispId(3)]
        void CloseFile();
        [DispId(4)]
        System.Array ReadAudio([In] int nSamples);
        [DispId(6)]
        System.Array ReadVideo();
        /// <summary>
        /// Fills a caller buffer through a reference to its first byte, so the buffer must already
        /// have room for a whole frame in the format set by SetVideoArrayFormat.
        /// </summary>
        [DispId(7)]
        bool ReadVideoFast([In] ref byte pVideo);
        [DispId(8)]
        void WriteAudio([In] ref System.Array pAudio);
        [DispId(10)]
        void WriteVideo([In] ref System.Array pVideo);
        /// <summary>
        /// Like ReadVideoFast, this passes the address of a single byte, so the caller must pass
        /// the first element of a buffer laid out as the component expects.
        /// </summary>
        [DispId(11)]
        void WriteVideoFast([In] ref byte pVideo);
        [DispId(12)]
        void Seek([In] int timePos);
        [DispId(13)]
        void SeekToFrame([In] int framePos);
        [DispId(14)]
        void SeekToSample([In] int samplePos);
        [DispId(15)]
        void SetAudioArrayFormat([In] int Frequency, [In] int Channels);
        [DispId(16)]
        void SetVideoArrayFormat([In] int Width, [In] int Height, [In] double frameRate);

        [DispId(20)]
        bool IsAVIFile([In, MarshalAs(UnmanagedType.BStr)] string fileName);
        [DispId(21)]
        bool IsMPEGFile([In, MarshalAs(UnmanagedType.BStr)] string fileName);
        [DispId(22)]
        bool IsWMVFile([In, MarshalAs(UnmanagedType.BStr)] string fileName);
        [DispId(23)]
        bool IsQuickTimeFile([In, MarshalAs(UnmanagedType.BStr)] string fileName);
        [DispId(24)]
        bool IsRMFile([In, MarshalAs(UnmanagedType.BStr)] string fileName);
        [DispId(26)]
        bool IsVideoFile([In, MarshalAs(UnmanagedType.BStr)] string fileName);
        [DispId(27)]
        void SkipVideo([In] int nFrames);
        [DispId(28)]
        void SkipAudio([In] int nSamples);
        [DispId(29)]
        void Register([In, MarshalAs(UnmanagedType.BStr)] string strUser, [In, MarshalAs(UnmanagedType.BStr)] string strPassword);

        /// <summary>
        /// Optional together with DefaultParameterValue(16) lets C# callers leave out
        /// BitsPerSample, in which case 16 is passed.
        /// </summary>
        [DispId(50)]
        void SetAVIAudioFormatPCM(int Frequency, int Channels, [In, Optional, DefaultParameterValue(16)] int BitsPerSample);
        [DispId(51)]
        void SetAVIAudioFormatADPCM(int Frequency, int Channels);
        [DispId(52)]
        void SetAVIAudioFormatALAW(int Frequency, int Channels);
        [DispId(53)]
        void SetAVIAudioFormatULAW(int Frequency, int Channels);
        [DispId(54)]
        void SetAVIAudioFormatGSM(int Frequency);
        [DispId(55)]
        void SetAVIAudioFormatMP3(int Bitrate, int Frequency, int Channels);
        [DispId(60)]
        void LoadAVIVideoCodecs(int Width, int Height);
        [DispId(61)]
        int GetAVIVideoCodecCount();
        [DispId(62)]
        int GetAVIVideoCodecNum();
        [DispId(63)]
        void SetAVIVideoCodecNum([In] int codecNum);
        [DispId(64)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAVIVideoCodecFCCHandler();
        [DispId(65)]
        void ConfigureAVIVideoCodec();
        [DispId(66)]
        void SetAVIVideoFormat([In] int Width, [In] int Height, [In] double frameRate);
        [DispId(67)]
        void SetAVIInputFrameRate([In] double frameRate);
        [DispId(68)]
        bool IsAVIAudioVBR();

        [DispId(70)]
        void SetMPEGAudioFormat([In] int audioBitrate, [In] int Frequency, [In] int Channels);
        [DispId(71)]
        void SetMPEGVideoFormat([In] int MPEGVersion, [In] int videoBitrate, [In] int Width, [In] int Height, [In] double frameRate);
        [DispId(72)]
        void SetQTAudioFormat([In] int Frequency, [In] int Channels, [In] int Profile);
        [DispId(73)]
        void SetQTVideoFormat([In] int Width, [In] int Height, [In] double frameRate, [In] int Profile);

        [DispId(80)]
        void LoadWMVProfileFile([In, MarshalAs(UnmanagedType.BStr)] string profileFileName);
        [DispId(81)]
        void SetWMVProfileNum([In] int nProfile);
        [DispId(82)]
        int GetWMVProfileNum();
        [DispId(83)]
        int GetWMVProfileCount();
        [DispId(84)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetWMVProfileName();
        [DispId(85)]
        bool IsWMVFileIndexed();

        [DispId(90)]
        void SetRMProfileNum([In] int nProfile);
        [DispId(91)]
        int GetRMProfileNum();
        [DispId(92)]
        int GetRMProfileCount();
        /// <summary>
        /// When nProfile is left out, 0 is passed.
        /// </summary>
        [DispId(93)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetRMProfileName([In, Optional, DefaultParameterValue(0)] int nProfile);

        [DispId(100)]
        bool IsAVIFileAvailable();
        [DispId(101)]
        bool IsMPEGFileAvailable();
        [DispId(102)]
        bool IsWMVFileAvailable();
        [DispId(103)]
        bool IsRMFileAvailable();
        [DispId(104)]
        bool IsQuickTimeFileAvailable();

        [DispId(108)]
        int GetCurrentVideoType();
        [DispId(109)]
        void SetCurrentVideoType([In] int newVal);
        [DispId(120)]
        int SamplesToTime([In] int nSamples, [In] int Frequency);
        [DispId(121)]
        int TimeToSamples([In] int mSeconds, [In] int Frequency);
        [DispId(122)]
        int FramesToTime([In] int nFrames, [In]  double frameRate);
        [DispId(123)]
        int TimeToFrames([In] int mSeconds, [In] double frameRate);
        [DispId(140)]
        int GetKeyFrameCount();
        [DispId(141)]
        int GetKeyFrameNum([In] int keyFrameIndex);
        [DispId(142)]
        bool IsKeyFrame([In] int nFrame);

        /// <summary>
        /// MarshalAs Struct sends ParamValue as a VARIANT, so any value a VARIANT can carry may be
        /// passed. GetAdditionalParam returns its result as a VARIANT in the same way.
        /// </summary>
        [DispId(143)]
        void SetAdditionalParam([In, MarshalAs(UnmanagedType.BStr)] string ParamName, [In, MarshalAs(UnmanagedType.Struct)] object ParamValue);
        [DispId(144)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetAdditionalParam([In, MarshalAs(UnmanagedType.BStr)] string ParamName);
        /// <summary>
        /// These properties have no DispId, but their declaration order still fixes their vtable
        /// slots after the methods. hasAudio and hasVideo are the only writable properties.
        /// </summary>
        bool hasAudio { get; set; }
        bool hasVideo { get; set; }
        int audioFrequency { get; }
        int audioChannels { get; }
        int videoWidth { get; }
        int videoHeight { get; }
        double videoFrameRate { get; }
        int videoDuration { get; }
        int videoCurrentTime { get; }
        int audioCurrentTime { get; }
    }

}
