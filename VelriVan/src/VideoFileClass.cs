/*
 * Declares a managed wrapper for a native COM component that reads and writes audio and video
 * data. .NET code creates it with new, and the runtime then forwards every call through extern
 * stubs to that one native object. No logic runs on the managed side. ReadVideo, CloseFile and the
 * codec and profile getters take no file or format argument, so the open file, the read position
 * and the chosen formats all live inside the native instance. Opening or creating a file, setting
 * formats, reading or writing, and closing must therefore all go through the same object. While a
 * file is parsed, progress comes back through the _IVideoFileEvents dispatch interface, whose
 * handler can also pass a value back to the component.
 */
namespace VelriVan {
    
    
    /// <summary>
    ///The CoClass VideoFileClass.
    ///</summary>

    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComSourceInterfacesAttribute("VelriVan._IVideoFileEvents\0\0")]
    [global::System.Runtime.InteropServices.GuidAttribute("8A4B99CF-4AA2-4BDE-8244-F661FBD24306")]
    public class VideoFileClass : IVideoFile, VideoFile, _IVideoFileEvents_Event 
    {
        
        /// <summary>
        /// The DispId is the number that late-bound callers use to reach this method, so every
        /// DispId here must keep matching the component's type library. The file name crosses as a
        /// BSTR, and the int result comes straight from the native side. None of these methods sets
        /// PreserveSig, so a failing HRESULT reaches managed callers as an exception.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern int OpenFile([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);
        
        /// <summary>
        /// fileType is a plain int whose meaning the native component sets. No enum on the managed side
        /// restricts it.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern void CreateFile([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName, [global::System.Runtime.InteropServices.InAttribute()] int fileType);
        
        /// <summary>
        /// Takes no argument, so it acts on whatever file the native instance currently holds from
        /// OpenFile or CreateFile.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern void CloseFile();
        
        /// <summary>
        /// nSamples sets how many samples are asked for. The result is typed only as System.Array,
        /// so the caller must cast it to whatever element type the component fills in.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern global::System.Array ReadAudio([global::System.Runtime.InteropServices.InAttribute()] int nSamples);
        
        /// <summary>
        /// Takes no count or position, so what it returns depends on the instance's current read
        /// position. That position can be moved by the seek and skip methods below.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern global::System.Array ReadVideo();
        
        /// <summary>
        /// Instead of getting a new array back, the caller passes ref to a single byte, for example
        /// ref buffer[0], and the component writes through that address. No length crosses the
        /// boundary, so the storage behind it must already be as large as the frame the component
        /// produces. The bool result is marshaled as a VARIANT_BOOL.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern bool ReadVideoFast([global::System.Runtime.InteropServices.InAttribute()] ref byte pVideo);
        
        /// <summary>
        /// The array goes out by reference, and nothing here checks its element type or length. It
        /// has to match what the component expects for the audio format set before writing.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern void WriteAudio([global::System.Runtime.InteropServices.InAttribute()] ref global::System.Array pAudio);
        
        /// <summary>
        /// Video counterpart of WriteAudio, with the same untyped System.Array passed by reference
        /// and no managed-side check of its shape.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual extern void WriteVideo([global::System.Runtime.InteropServices.InAttribute()] ref global::System.Array pVideo);
        
        /// <summary>
        /// Write counterpart of ReadVideoFast. Only the address of one byte goes out, with no
        /// length, so the buffer behind it must hold a whole frame in the layout the component
        /// expects.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        public virtual extern void WriteVideoFast([global::System.Runtime.InteropServices.InAttribute()] ref byte pVideo);
        
        /// <summary>
        /// timePos is a plain int passed through unchecked. TimeToFrames and TimeToSamples convert
        /// such a value when a frame or sample position is needed instead.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        public virtual extern void Seek([global::System.Runtime.InteropServices.InAttribute()] int timePos);
        
        /// <summary>
        /// Absolute frame position. FramesToTime converts it into the time value Seek takes, given
        /// a frame rate.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(13)]
        public virtual extern void SeekToFrame([global::System.Runtime.InteropServices.InAttribute()] int framePos);
        
        /// <summary>
        /// Absolute sample position. SamplesToTime converts it into a time value, given a sample
        /// frequency.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
        public virtual extern void SeekToSample([global::System.Runtime.InteropServices.InAttribute()] int samplePos);
        
        /// <summary>
        /// Frequency and Channels are plain ints with no managed-side check, so zero or negative
        /// values reach the component unchanged.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(15)]
        public virtual extern void SetAudioArrayFormat([global::System.Runtime.InteropServices.InAttribute()] int Frequency, [global::System.Runtime.InteropServices.InAttribute()] int Channels);
        
        /// <summary>
        /// frameRate is a double, so fractional rates can be passed. Width and Height go through
        /// unchecked.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(16)]
        public virtual extern void SetVideoArrayFormat([global::System.Runtime.InteropServices.InAttribute()] int Width, [global::System.Runtime.InteropServices.InAttribute()] int Height, [global::System.Runtime.InteropServices.InAttribute()] double frameRate);
        
        /// <summary>
        /// Takes the file name itself rather than acting on the open file. The bool result crosses
        /// as a VARIANT_BOOL.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(20)]
        public virtual extern bool IsAVIFile([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);
        
        /// <summary>
        /// Same shape as IsAVIFile: a BSTR name in and a VARIANT_BOOL answer out.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(21)]
        public virtual extern bool IsMPEGFile([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);
        
        /// <summary>
        /// Another name-based check with the same shape as IsAVIFile. It does not depend on which
        /// file the instance holds.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(22)]
        public virtual extern bool IsWMVFile([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);
        
        /// <summary>
        /// Name-based check with the same BSTR-in, bool-out marshaling as the other Is...File
        /// methods.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(23)]
        public virtual extern bool IsQuickTimeFile([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);
        
        /// <summary>
        /// Same pattern again: the file name is sent as a BSTR and a bool comes back.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(24)]
        public virtual extern bool IsRMFile([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);
        
        /// <summary>
        /// Takes the same BSTR file name as the format-specific checks above it, but its name
        /// carries no single format.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(26)]
        public virtual extern bool IsVideoFile([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);
        
        /// <summary>
        /// Moves by a count of frames relative to the current position, unlike SeekToFrame, which
        /// takes an absolute frame.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(27)]
        public virtual extern void SkipVideo([global::System.Runtime.InteropServices.InAttribute()] int nFrames);
        
        /// <summary>
        /// Relative counterpart of SeekToSample, counted in samples from the current position.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(28)]
        public virtual extern void SkipAudio([global::System.Runtime.InteropServices.InAttribute()] int nSamples);
        
        /// <summary>
        /// Both strings cross as BSTRs. The method returns nothing, so a refusal can only show up
        /// as an exception from a failing HRESULT.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(29)]
        public virtual extern void Register([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strUser, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string strPassword);
        
        /// <summary>
        /// BitsPerSample is optional with a default of 16, so SetAVIAudioFormatPCM(44100, 2) sends
        /// Frequency 44100, Channels 2 and BitsPerSample 16. Frequency and Channels have no
        /// InAttribute, but as by-value parameters they are input-only anyway.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(50)]
        public virtual extern void SetAVIAudioFormatPCM(int Frequency, int Channels, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.Optional()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(16)] int BitsPerSample);
        
        /// <summary>
        /// Takes only Frequency and Channels, with no bits-per-sample argument like the PCM variant
        /// has.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(51)]
        public virtual extern void SetAVIAudioFormatADPCM(int Frequency, int Channels);
        
        /// <summary>
        /// Same two-argument shape as the ADPCM setter: Frequency and Channels, passed unchecked.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(52)]
        public virtual extern void SetAVIAudioFormatALAW(int Frequency, int Channels);
        
        /// <summary>
        /// Same parameters as the ALAW setter. Only the DispId tells the component which format was
        /// chosen.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(53)]
        public virtual extern void SetAVIAudioFormatULAW(int Frequency, int Channels);
        
        /// <summary>
        /// The only AVI audio setter with no Channels argument, so the channel count is left
        /// entirely to the component.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(54)]
        public virtual extern void SetAVIAudioFormatGSM(int Frequency);
        
        /// <summary>
        /// Bitrate comes first, before Frequency and Channels, so positional callers must keep that
        /// order.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(55)]
        public virtual extern void SetAVIAudioFormatMP3(int Bitrate, int Frequency, int Channels);
        
        /// <summary>
        /// Takes the frame size. The codec count, selection and FCC handler members below take no
        /// size, so they rely on whatever state this call leaves in the instance.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(60)]
        public virtual extern void LoadAVIVideoCodecs(int Width, int Height);
        
        /// <summary>
        /// The managed side does not check codec numbers passed to SetAVIVideoCodecNum against this
        /// count.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(61)]
        public virtual extern int GetAVIVideoCodecCount();
        
        /// <summary>
        /// Reads back the selection that SetAVIVideoCodecNum stores in the instance.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(62)]
        public virtual extern int GetAVIVideoCodecNum();
        
        /// <summary>
        /// codecNum reaches the component unchecked. Keeping it within the count from
        /// GetAVIVideoCodecCount is up to the caller.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(63)]
        public virtual extern void SetAVIVideoCodecNum([global::System.Runtime.InteropServices.InAttribute()] int codecNum);
        
        /// <summary>
        /// The BSTR return is converted into a managed string by the marshaler. The method takes no
        /// index, so it reports on the codec currently selected in the instance.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(64)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetAVIVideoCodecFCCHandler();
        
        /// <summary>
        /// Has no parameters, so it works on whichever codec the instance currently has selected.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(65)]
        public virtual extern void ConfigureAVIVideoCodec();
        
        /// <summary>
        /// Same parameter shape as SetVideoArrayFormat: integer width and height with a double
        /// frame rate.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(66)]
        public virtual extern void SetAVIVideoFormat([global::System.Runtime.InteropServices.InAttribute()] int Width, [global::System.Runtime.InteropServices.InAttribute()] int Height, [global::System.Runtime.InteropServices.InAttribute()] double frameRate);
        
        /// <summary>
        /// A separate frame rate from the one in SetAVIVideoFormat. Both are doubles, so
        /// non-integer rates can be passed.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(67)]
        public virtual extern void SetAVIInputFrameRate([global::System.Runtime.InteropServices.InAttribute()] double frameRate);
        
        /// <summary>
        /// Parameterless query whose answer comes from the instance's current AVI audio settings,
        /// marshaled as a VARIANT_BOOL.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(68)]
        public virtual extern bool IsAVIAudioVBR();
        
        /// <summary>
        /// All three values are plain ints sent unchecked, with audioBitrate first.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(70)]
        public virtual extern void SetMPEGAudioFormat([global::System.Runtime.InteropServices.InAttribute()] int audioBitrate, [global::System.Runtime.InteropServices.InAttribute()] int Frequency, [global::System.Runtime.InteropServices.InAttribute()] int Channels);
        
        /// <summary>
        /// MPEGVersion is a plain int with no managed enum, so any value reaches the component. The
        /// frame rate is a double, as in the other video setters.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(71)]
        public virtual extern void SetMPEGVideoFormat([global::System.Runtime.InteropServices.InAttribute()] int MPEGVersion, [global::System.Runtime.InteropServices.InAttribute()] int videoBitrate, [global::System.Runtime.InteropServices.InAttribute()] int Width, [global::System.Runtime.InteropServices.InAttribute()] int Height, [global::System.Runtime.InteropServices.InAttribute()] double frameRate);
        
        /// <summary>
        /// Profile is an unrestricted int, passed alongside frequency and channels.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(72)]
        public virtual extern void SetQTAudioFormat([global::System.Runtime.InteropServices.InAttribute()] int Frequency, [global::System.Runtime.InteropServices.InAttribute()] int Channels, [global::System.Runtime.InteropServices.InAttribute()] int Profile);
        
        /// <summary>
        /// Profile comes last, after the frame rate, unlike the audio variant where it follows
        /// Channels.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(73)]
        public virtual extern void SetQTVideoFormat([global::System.Runtime.InteropServices.InAttribute()] int Width, [global::System.Runtime.InteropServices.InAttribute()] int Height, [global::System.Runtime.InteropServices.InAttribute()] double frameRate, [global::System.Runtime.InteropServices.InAttribute()] int Profile);
        
        /// <summary>
        /// The path crosses as a BSTR. The WMV profile number, count and name members below take no
        /// file argument, so they work on whatever this call loaded into the instance.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(80)]
        public virtual extern void LoadWMVProfileFile([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string profileFileName);
        
        /// <summary>
        /// nProfile is sent unchecked. Keeping it within GetWMVProfileCount is up to the caller.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(81)]
        public virtual extern void SetWMVProfileNum([global::System.Runtime.InteropServices.InAttribute()] int nProfile);
        
        /// <summary>
        /// Returns the profile number currently stored in the instance, as set by SetWMVProfileNum.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(82)]
        public virtual extern int GetWMVProfileNum();
        
        /// <summary>
        /// Count of profiles the instance knows about after LoadWMVProfileFile.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(83)]
        public virtual extern int GetWMVProfileCount();
        
        /// <summary>
        /// Takes no index, unlike GetRMProfileName, so it names the profile currently selected. The
        /// BSTR result becomes a managed string.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(84)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetWMVProfileName();
        
        /// <summary>
        /// Parameterless query about the instance's current WMV file, returned as a VARIANT_BOOL.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(85)]
        public virtual extern bool IsWMVFileIndexed();
        
        /// <summary>
        /// Like SetWMVProfileNum, this passes the number through with no range check against
        /// GetRMProfileCount.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(90)]
        public virtual extern void SetRMProfileNum([global::System.Runtime.InteropServices.InAttribute()] int nProfile);
        
        /// <summary>
        /// Reads back the RM profile number stored by SetRMProfileNum.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(91)]
        public virtual extern int GetRMProfileNum();
        
        /// <summary>
        /// Count used to bound the numbers passed to SetRMProfileNum and GetRMProfileName.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(92)]
        public virtual extern int GetRMProfileCount();
        
        /// <summary>
        /// nProfile is optional with a default of 0, so GetRMProfileName() asks the component for
        /// profile 0 rather than for the current selection.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(93)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetRMProfileName([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.Optional()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int nProfile);
        
        /// <summary>
        /// Parameterless, unlike IsAVIFile(fileName), so the answer comes from the component itself
        /// rather than from a given file.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(100)]
        public virtual extern bool IsAVIFileAvailable();
        
        /// <summary>
        /// Same parameterless shape as IsAVIFileAvailable. Its VARIANT_BOOL result is marshaled to
        /// a managed bool.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(101)]
        public virtual extern bool IsMPEGFileAvailable();
        
        /// <summary>
        /// Parameterless availability query, marshaled like the others in this group.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(102)]
        public virtual extern bool IsWMVFileAvailable();
        
        /// <summary>
        /// Another parameterless availability query with no file argument.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(103)]
        public virtual extern bool IsRMFileAvailable();
        
        /// <summary>
        /// Last of the parameterless availability queries. Its answer depends only on the native
        /// component.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(104)]
        public virtual extern bool IsQuickTimeFileAvailable();
        
        /// <summary>
        /// Returns a plain int with no managed enum to restrict it.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(108)]
        public virtual extern int GetCurrentVideoType();
        
        /// <summary>
        /// newVal is sent as is. GetCurrentVideoType reads back the value held in the instance.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(109)]
        public virtual extern void SetCurrentVideoType([global::System.Runtime.InteropServices.InAttribute()] int newVal);
        
        /// <summary>
        /// Frequency is passed in, so the conversion does not use the open file's audioFrequency.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(120)]
        public virtual extern int SamplesToTime([global::System.Runtime.InteropServices.InAttribute()] int nSamples, [global::System.Runtime.InteropServices.InAttribute()] int Frequency);
        
        /// <summary>
        /// The first parameter is named mSeconds. It is converted at the given Frequency, and the
        /// result is an int, so any fraction is handled by the component.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(121)]
        public virtual extern int TimeToSamples([global::System.Runtime.InteropServices.InAttribute()] int mSeconds, [global::System.Runtime.InteropServices.InAttribute()] int Frequency);
        
        /// <summary>
        /// Takes its own frameRate as a double rather than reading videoFrameRate from the open
        /// file.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(122)]
        public virtual extern int FramesToTime([global::System.Runtime.InteropServices.InAttribute()] int nFrames, [global::System.Runtime.InteropServices.InAttribute()] double frameRate);
        
        /// <summary>
        /// Inverse direction of FramesToTime, with the same explicit double frameRate and an int
        /// result.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(123)]
        public virtual extern int TimeToFrames([global::System.Runtime.InteropServices.InAttribute()] int mSeconds, [global::System.Runtime.InteropServices.InAttribute()] double frameRate);
        
        /// <summary>
        /// Count of key frames in the instance's current file. It bounds the index given to
        /// GetKeyFrameNum.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(140)]
        public virtual extern int GetKeyFrameCount();
        
        /// <summary>
        /// keyFrameIndex counts key frames only, while the returned int is a frame number of the
        /// kind IsKeyFrame takes.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(141)]
        public virtual extern int GetKeyFrameNum([global::System.Runtime.InteropServices.InAttribute()] int keyFrameIndex);
        
        /// <summary>
        /// nFrame is an ordinary frame number, as used by SeekToFrame, not an index into the
        /// key-frame list.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(142)]
        public virtual extern bool IsKeyFrame([global::System.Runtime.InteropServices.InAttribute()] int nFrame);
        
        /// <summary>
        /// ParamValue is marshaled as a VARIANT because of UnmanagedType.Struct, so any
        /// VARIANT-compatible value can be passed. ParamName goes as a BSTR.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(143)]
        public virtual extern void SetAdditionalParam([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamName, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object ParamValue);
        
        /// <summary>
        /// The VARIANT result comes back as object, so callers must cast or test it for the type
        /// stored under that ParamName.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(144)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object GetAdditionalParam([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamName);
        /// <summary>
        /// Readable and writable, unlike the other properties here, so a caller can change it on
        /// the native instance.
        /// </summary>
        public virtual extern bool hasAudio { get; set; }
        /// <summary>
        /// Settable like hasAudio. The value lives in the native object, not in a managed field.
        /// </summary>
        public virtual extern bool hasVideo { get; set; }
        /// <summary>
        /// Read-only value reported by the native instance for its current file.
        /// </summary>
        public virtual extern int audioFrequency { get; }
        /// <summary>
        /// Read-only, reported by the component together with audioFrequency.
        /// </summary>
        public virtual extern int audioChannels { get; }
        /// <summary>
        /// Read-only. SetVideoArrayFormat and the format setters are the ways to give sizes to the
        /// component.
        /// </summary>
        public virtual extern int videoWidth { get; }
        /// <summary>
        /// Read-only counterpart of videoWidth.
        /// </summary>
        public virtual extern int videoHeight { get; }
        /// <summary>
        /// A double, like the frameRate parameters, so non-integer rates come through unrounded.
        /// </summary>
        public virtual extern double videoFrameRate { get; }
        /// <summary>
        /// An int whose unit is set by the component. The converters above can relate it to frames
        /// or samples.
        /// </summary>
        public virtual extern int videoDuration { get; }
        /// <summary>
        /// Read-only position that moves with reads, seeks and skips on the video side.
        /// </summary>
        public virtual extern int videoCurrentTime { get; }
        /// <summary>
        /// Audio-side position, kept separately from videoCurrentTime by the native instance.
        /// </summary>
        public virtual extern int audioCurrentTime { get; }
        /// <summary>
        /// Adding a handler makes the runtime connect a sink for _IVideoFileEvents to the
        /// component, and removing it undoes that. The handler then runs each time the component
        /// fires ParsingVideoFile.
        /// </summary>
        public virtual extern event _IVideoFileEvents_ParsingVideoFileEventHandler ParsingVideoFile;
    }
    
    /// <summary>
    ///The handler for the ParsingVideoFile event of _IVideoFileEvents.
    ///</summary>

    [global::System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IVideoFileEvents_ParsingVideoFileEventHandler(int Percent, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OutAttribute()] ref short Cancel);
    
    /// <summary>
    ///The event source interface _IVideoFileEvents.
    ///</summary>

    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("16B76730-E41B-4FB9-B32C-3643D6AA8391")]
    [global::System.Runtime.InteropServices.InterfaceTypeAttribute(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _IVideoFileEvents 
    {
        /// <summary>
        /// The component invokes this through IDispatch using DispId 1, so a managed sink must keep
        /// that number. Cancel is marshaled in and out, so a value the handler writes is passed
        /// back to the component that raised the event.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        void ParsingVideoFile(int Percent, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OutAttribute()] ref short Cancel);
    }
}
