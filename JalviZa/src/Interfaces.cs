/*
 * Declares the managed view of a native capture component reached through COM.
 * IMediaEventConnector carries raw media blocks and format data. IVideoDxCapture drives devices,
 * capture, DV tape transport, TV tuner and satellite scanning. MediaEventConnectorClass is a
 * creatable coclass that implements the connector interface and exposes four events. No method
 * here has a managed body, so the runtime forwards every call to the COM object and converts
 * arguments as the marshaling attributes say; binary data goes in as a first-byte reference, comes
 * back as IntPtr, and lists are read as a count and then names by index.
 */
namespace JalviZa {
    /// <summary>
    /// Event connector through which video and audio format data passes between the host and the
    /// capture component. Every member is an InternalCall stub, so calls go straight to the COM
    /// object and argument layout must match the type library exactly.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.ComConversionLoss, System.Runtime.InteropServices.Guid("1e9b3144-77b9-490d-b005-e1fc80c48e4f"), System.Runtime.InteropServices.TypeLibType(4288)]
    public interface IMediaEventConnector {
        /// <summary>
        /// The buffer goes in as a reference to its first byte, so a caller passes an element such
        /// as ref buffer[0], and Size is the only length information that reaches the component. On
        /// an empty array, ref buffer[0] throws IndexOutOfRangeException before the COM call is
        /// made. nType is passed through as a plain int with no check in this wrapper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1)]
        void RaiseEvent([System.Runtime.InteropServices.In] ref byte pData, [System.Runtime.InteropServices.In] int Size, [System.Runtime.InteropServices.In] int nType);
        /// <summary>
        /// Both arguments are by reference, so the caller passes two int variables, for example
        /// both set to 0, and reads whatever the component leaves in them after the call. The
        /// wrapper adds no validation of the values either way.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(4)]
        void GetVideoSize([System.Runtime.InteropServices.In] ref int nWidth, [System.Runtime.InteropServices.In] ref int nHeight);
        /// <summary>
        /// Counterpart of GetVideoSize but by value. The two ints are copied into the call and
        /// nothing comes back, so a zero or negative size reaches the component unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(5)]
        void SetVideoSize([System.Runtime.InteropServices.In] int nWidth, [System.Runtime.InteropServices.In] int nHeight);
        /// <summary>
        /// The IntPtr is handed back exactly as the component produced it, and no managed structure
        /// describes what it points to. Reading it needs Marshal calls with a layout defined
        /// outside this file, and an IntPtr.Zero result has to be tested before any read.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(6)]
        System.IntPtr GetVideoInfo();
        /// <summary>
        /// A second pointer, separate from GetVideoInfo and returned the same raw way. SetVideoInfo
        /// takes its two buffers as pInfo and pInfo2, matching these two getters by name.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(7)]
        System.IntPtr GetVideoInfo2();
        /// <summary>
        /// Audio counterpart of GetVideoInfo. It returns a raw pointer the same way, with nothing
        /// in this file describing its layout.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(8)]
        System.IntPtr GetAudioInfo();
        /// <summary>
        /// Both buffers travel as references to their first bytes. Unlike RaiseEvent, no length is
        /// passed, so nothing in this call tells the component how large either buffer is.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(9)]
        void SetVideoInfo([System.Runtime.InteropServices.In] ref byte pInfo, [System.Runtime.InteropServices.In] ref byte pInfo2);
        /// <summary>
        /// Takes one buffer by first-byte reference with no length, the same shape as each half of
        /// SetVideoInfo.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(10)]
        void SetAudioInfo([System.Runtime.InteropServices.In] ref byte pInfo);
        /// <summary>
        /// The OnEncodeBlock event on MediaEventConnectorClass also carries a double named fps. The
        /// sink helper's OnEncodeBlock forwards that value to its handler unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(11)]
        void EncodeEvent([System.Runtime.InteropServices.In] double fps);
    }

    /// <summary>
    /// DefaultMember names Register, so a default-member call on this interface through late
    /// binding dispatches to Register.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Reflection.DefaultMember("Register"), System.Runtime.InteropServices.Guid("4F3B2976-C789-41D9-91B7-3AA601E0B072"), System.Runtime.InteropServices.TypeLibType(4288)]
    public interface IVideoDxCapture {
        /// <summary>
        /// Both strings are converted to BSTRs for the call, and a null managed string goes across
        /// as a null BSTR. DispId 0 is the COM dispatch ID reserved for an object's default value
        /// member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0)]
        void Register([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Password);
        /// <summary>
        /// PreserveSig is not set, so a failing HRESULT from the component surfaces as a
        /// COMException. The int returned is the separate return value and is not inspected here.
        /// The other int-returning capture and tape calls behave the same way.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(2)]
        int StartCapture();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(3)]
        int StopCapture();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(4)]
        int PauseCapture();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(5)]
        int ContinueCapture();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(6)]
        int StartRecordToDVTape();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(7)]
        int StopRecordToDVTape();
        /// <summary>
        /// Eight positional arguments must line up with the component's signature exactly. All are
        /// ints except the double frame rate, so swapping videoWidth and videoHeight, or
        /// audioChannels and audioFrequency, still compiles and passes silently.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(8)]
        int SetCaptureParams([System.Runtime.InteropServices.In] int videoDeviceNum, [System.Runtime.InteropServices.In] int videoWidth, [System.Runtime.InteropServices.In] int videoHeight, [System.Runtime.InteropServices.In] double videoFramerate, [System.Runtime.InteropServices.In] int audioDeviceNum, [System.Runtime.InteropServices.In] int audioChannels, [System.Runtime.InteropServices.In] int audioFrequency, [System.Runtime.InteropServices.In] int audioBitsPerSample);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(9)]
        int GetDeviceStatus();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(10)]
        bool IsPreview();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(12)]
        void GetVideoArray(out System.Array videoArray);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(15)]
        void GetAudioArray(out System.Array audioArray);
        /// <summary>
        /// FHidden only hides this member from type library browsing. It remains a public interface
        /// member callable from managed code like any other.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(16), System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        void _OnTimer();
        /// <summary>
        /// UnmanagedType.Struct marshals the object as a VARIANT, so any value the marshaler can
        /// put in one can be sent; an int 1, for example, becomes a VT_I4 holding 1. The name
        /// selects the setting, and GetAdditionalParam reads by the same name.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(17)]
        void SetAdditionalParam([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamName, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ParamValue);
        /// <summary>
        /// The returned VARIANT is converted to a managed object that the caller unboxes or
        /// converts. A VT_EMPTY VARIANT arrives as null.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(18)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetAdditionalParam([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamName);
        /// <summary>
        /// The coefficient is a 4-byte float, not the double the frame-rate arguments use. Passing
        /// a double value therefore needs an explicit cast or an f suffix on a literal.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(25)]
        void Zoom([System.Runtime.InteropServices.In] float ZoomCoef);
        /// <summary>
        /// Count and name getters come in pairs throughout this interface. The Index given to each
        /// name getter is sent to the component as is, with no range check in this wrapper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(40)]
        int GetVideoDeviceCount();
        /// <summary>
        /// The BSTR result is converted to a managed string by the marshaler, and a null BSTR comes
        /// back as null. Every other BStr-returning name getter here works the same way.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(41)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetVideoDeviceName([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(42)]
        int GetAudioDeviceCount();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(43)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetAudioDeviceName([System.Runtime.InteropServices.In] int Index);
        /// <summary>
        /// Dialog is a bare int code with no enum in this file. ShowDialog takes the same code, so
        /// a caller can test a value here before passing it there.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(50)]
        bool IsDialogAvailable([System.Runtime.InteropServices.In] int Dialog);
        /// <summary>
        /// The call is synchronous like every stub here, so the calling thread waits until the
        /// component returns the int result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(51)]
        int ShowDialog([System.Runtime.InteropServices.In] int Dialog);
        /// <summary>
        /// The DV transport methods that follow, DVPlay through DVStepRewind, each take no
        /// arguments and return an int.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(52)]
        bool IsDVCameraControlAvailable();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(53)]
        int DVPlay();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(54)]
        int DVStop();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(55)]
        int DVPause();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(56)]
        int DVForward();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(57)]
        int DVRewind();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(58)]
        int DVRecord();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(59)]
        int DVStepForward();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(60)]
        int DVStepRewind();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(80)]
        int GetVideoInputCount();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(81)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetVideoInputName([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(90)]
        bool IsTVTunerAvailable();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(91)]
        int GetTVTunerModeCount();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(92)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetTVTunerModeName([System.Runtime.InteropServices.In] int Index);
        /// <summary>
        /// These are plain ref parameters without the In attribute, unlike GetVideoSize, so values
        /// the component writes come back in the caller's variables. A caller typically initialises
        /// both, for example to 0, and reads them after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(96)]
        void GetTVTunerChannelMinMax(ref int lMinChannel, ref int lMaxChannel);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(99)]
        int GetTVTunerInputConnectionsCount();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(101)]
        int GetTVTunerFormatCount();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(102)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetTVTunerFormatName([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(104)]
        int GetTVTunerVideoFrequency();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(105)]
        int GetTVTunerAudioFrequency();
        /// <summary>
        /// Takes a channel number and returns an int. StoreTVTunerAutoTune takes no argument naming
        /// a channel, so any link between the two calls lives inside the component.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(106)]
        int TVTunerAutoTune([System.Runtime.InteropServices.In] int ChannelNumber);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(107)]
        void StoreTVTunerAutoTune();
        /// <summary>
        /// Unlike the other Is methods here, this one returns an int rather than a bool, so the
        /// result has to be compared as a number.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(108)]
        int IsTVTunerSignalPresent();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(109)]
        bool IsMPEG2StreamAvailable();
        /// <summary>
        /// The format is an int code with no enum in this file, and the method returns nothing, so
        /// there is no result to check beyond a COMException on a failing HRESULT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(110)]
        void SetMediaFormat([System.Runtime.InteropServices.In] int MediaFormat);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(112)]
        int GetMPEG2EncoderCount();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(113)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetMPEG2EncoderName([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(115)]
        int GetAnalogVideoStandardCount();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(116)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetAnalogVideoStandardName([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(118)]
        int GetVideoFormatCount();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(120)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetVideoFormatName([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(121)]
        int GetColorSpaceCount();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(123)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetColorSpaceName([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(124)]
        int StartTimeShift();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(125)]
        int StopTimeShift();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(127)]
        int GetAudioDeviceInputCount();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(129)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetAudioDeviceInputName([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(140)]
        int GetSatelliteCount();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(141)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetSatelliteName([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(143)]
        int GetSatTransponderCount();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(144)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetSatTransponderName([System.Runtime.InteropServices.In] int Index);
        /// <summary>
        /// All three values come back through out parameters, so C# lets the caller pass unassigned
        /// variables. The marshaler fills them from the component's results.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(146)]
        void GetSatTransponderParams(out int Frequency, out int Polarization, out int SymbolRate);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(147)]
        int ScanSatTransponder();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(148)]
        int GetSatTransponderChannelsCount();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(149)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetSatTransponderChannelName([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(150)][return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetSatTransponderChannelProviderName([System.Runtime.InteropServices.In] int Index);
        /// <summary>
        /// Takes the same kind of Index as the channel name and provider getters beside it. The
        /// answer comes back as a VARIANT_BOOL converted to bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(151)]
        bool IsSatTransponderChannelScrambled([System.Runtime.InteropServices.In] int Index);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(152)]
        int GetSatTransponderChannelServiceType([System.Runtime.InteropServices.In] int Index);
        /// <summary>
        /// These properties come last and carry no DispId or MethodImpl attributes. On a ComImport
        /// interface members map to COM slots in declaration order, with each property taking a
        /// getter and a setter slot, so moving them or inserting a member above them shifts the
        /// slots the runtime calls.
        /// </summary>
        bool videoPreview { get; set; }
        /// <summary>
        /// SetCaptureParams also takes an argument of this name, as it does for audioDeviceNum
        /// below.
        /// </summary>
        int videoDeviceNum { get; set; }
        int audioDeviceNum { get; set; }
        /// <summary>
        /// A string property on a COM interface is marshaled as a BSTR by default in both
        /// directions.
        /// </summary>
        string FileName { get; set; }
    }

    /// <summary>
    /// COM coclass wrapper for the event connector. ClassInterface 0 means no class interface is
    /// generated, so callers reach members only through the implemented interfaces.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None), System.Runtime.InteropServices.Guid("913226A2-A42B-468A-AD3F-89604756D123"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate), System.Runtime.InteropServices.ComSourceInterfaces("JalviZa._IMediaEventConnectorEvents\0\0")]
    [System.Runtime.InteropServices.ComImport]
    public class MediaEventConnectorClass : IMediaEventConnector, MediaEventConnector, _IMediaEventConnectorEvents_Event {
        /// <summary>
        /// Each member repeats the interface declaration with the same DispId, and being virtual
        /// extern it has no managed body. Constructing MediaEventConnectorClass creates the COM
        /// object, and calls go through the runtime to it. The ComSourceInterfaces string names the
        /// event source interface, with the embedded nulls closing the list as that attribute's
        /// format requires.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1)]
        public virtual extern void RaiseEvent([System.Runtime.InteropServices.In] ref byte pData, [System.Runtime.InteropServices.In] int Size, [System.Runtime.InteropServices.In] int nType);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(4)]
        public virtual extern void GetVideoSize([System.Runtime.InteropServices.In] ref int nWidth, [System.Runtime.InteropServices.In] ref int nHeight);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(5)]
        public virtual extern void SetVideoSize([System.Runtime.InteropServices.In] int nWidth, [System.Runtime.InteropServices.In] int nHeight);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(6)]
        public virtual extern System.IntPtr GetVideoInfo();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(7)]
        public virtual extern System.IntPtr GetVideoInfo2();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(8)]
        public virtual extern System.IntPtr GetAudioInfo();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(9)]
        public virtual extern void SetVideoInfo([System.Runtime.InteropServices.In] ref byte pInfo, [System.Runtime.InteropServices.In] ref byte pInfo2);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(10)]
        public virtual extern void SetAudioInfo([System.Runtime.InteropServices.In] ref byte pInfo);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(11)]
        public virtual extern void EncodeEvent([System.Runtime.InteropServices.In] double fps);
        /// <summary>
        /// The delegate type is the one stored in
        /// _IMediaEventConnectorEvents_SinkHelper.m_OnAudioBlockDelegate, and that helper's
        /// OnAudioBlock passes the received ref byte and Size straight to it.
        /// </summary>
        public virtual extern event _IMediaEventConnectorEvents_OnAudioBlockEventHandler OnAudioBlock;
        /// <summary>
        /// Carries no arguments, so a handler learns only that the event fired. To get current
        /// values it has to query the connector, for example through GetVideoSize.
        /// </summary>
        public virtual extern event _IMediaEventConnectorEvents_OnChangeParamsEventHandler OnChangeParams;
        /// <summary>
        /// The handler receives the double exactly as the sink helper's OnEncodeBlock got it, with
        /// no rounding or checking in between.
        /// </summary>
        public virtual extern event _IMediaEventConnectorEvents_OnEncodeBlockEventHandler OnEncodeBlock;
        /// <summary>
        /// Same shape as OnAudioBlock. The handler gets a reference to the first byte rather than
        /// an array, so reading the block means treating that reference as the start of Size bytes.
        /// </summary>
        public virtual extern event _IMediaEventConnectorEvents_OnVideoBlockEventHandler OnVideoBlock;
    }
}
