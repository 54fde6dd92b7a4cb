/*
 * Exposes a native COM video-capture object to .NET. Every member is an extern stub with no
 * managed body, so each call is forwarded by the runtime to the COM instance created from the
 * class's CLSID. The members cover several areas: enumerating devices and formats (count methods
 * paired with name methods that take an int Index), controlling capture and time-shift, DV tape
 * transport, TV tuner and satellite tuning, and named extra parameters exchanged as variants.
 * Events raised by the native object reach managed subscribers through the event source interface
 * named in the class attributes. The wrapper itself checks no arguments or call order before
 * forwarding.
 */
namespace JalviZa
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport together with FCanCreate means that new VideoDxCaptureClass() creates the COM
    /// object from the Guid CLSID, which must be registered on the machine or construction throws a
    /// COMException. DefaultMember names Register, which also carries DispId 0, the dispatch
    /// default member. ClassInterfaceType.None stops the runtime from generating a class interface,
    /// so members are reached only through the implemented interfaces.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), DefaultMember("Register"), Guid("640B1717-3BB0-44C4-86A2-46AA68A975C6"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("JalviZa._IVideoDxCaptureEvents\0\0")]
    public class VideoDxCaptureClass : IVideoDxCapture, VideoDxCapture, _IVideoDxCaptureEvents_Event
    {
        /// <summary>
        /// FHidden keeps this member out of type-library browsers, but it stays public and callable
        /// like any other member; it takes and returns nothing, so all of its work is native.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(16)]
        public virtual extern void _OnTimer();
        /// <summary>
        /// The return is marshalled as a VARIANT (UnmanagedType.Struct), so the caller gets a boxed
        /// object whose runtime type follows the variant the native side holds for ParamName. Check
        /// its type before casting. Values are written with SetAdditionalParam.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(18)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetAdditionalParam([In, MarshalAs(UnmanagedType.BStr)] string ParamName);
        /// <summary>
        /// First of several count/name pairs: the caller reads a count, then requests names one int
        /// Index at a time. Each name comes back as a BSTR that the marshaller converts to a .NET
        /// string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(115)]
        public virtual extern int GetAnalogVideoStandardCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(116)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAnalogVideoStandardName([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(42)]
        public virtual extern int GetAudioDeviceCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(127)]
        public virtual extern int GetAudioDeviceInputCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(129)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAudioDeviceInputName([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(43)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAudioDeviceName([In] int Index);
        /// <summary>
        /// The out Array receives a SAFEARRAY that the marshaller converts to a managed Array. Its
        /// element type and rank are set by the native side, so cast after checking rather than
        /// assuming a particular array type; GetVideoArray below works the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        public virtual extern void GetAudioArray(out Array audioArray);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(121)]
        public virtual extern int GetColorSpaceCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(123)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetColorSpaceName([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        public virtual extern int GetDeviceStatus();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(112)]
        public virtual extern int GetMPEG2EncoderCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(113)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMPEG2EncoderName([In] int Index);
        /// <summary>
        /// Satellite members form a chain of lists: satellites, transponders, then transponder
        /// channels, each read through a count and by-index accessors.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(140)]
        public virtual extern int GetSatelliteCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(141)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSatelliteName([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(148)]
        public virtual extern int GetSatTransponderChannelsCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(149)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSatTransponderChannelName([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(150)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSatTransponderChannelProviderName([In] int Index);
        /// <summary>
        /// Unlike its neighbours, this returns a raw int per channel Index rather than a name; the
        /// codes are not interpreted in managed code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(152)]
        public virtual extern int GetSatTransponderChannelServiceType([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(143)]
        public virtual extern int GetSatTransponderCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(144)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSatTransponderName([In] int Index);
        /// <summary>
        /// Takes no index, so which transponder these three values describe is decided by the
        /// native object, not by an argument. All three are [Out] and are overwritten on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(146)]
        public virtual extern void GetSatTransponderParams([Out] out int Frequency, [Out] out int Polarization, [Out] out int SymbolRate);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(105)]
        public virtual extern int GetTVTunerAudioFrequency();
        /// <summary>
        /// Because these are ref rather than out, C# requires both ints to be assigned before the
        /// call, even though the native side supplies the minimum and maximum channel.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(96)]
        public virtual extern void GetTVTunerChannelMinMax(ref int lMinChannel, ref int lMaxChannel);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(101)]
        public virtual extern int GetTVTunerFormatCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(102)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetTVTunerFormatName([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(99)]
        public virtual extern int GetTVTunerInputConnectionsCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(91)]
        public virtual extern int GetTVTunerModeCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(92)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetTVTunerModeName([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(104)]
        public virtual extern int GetTVTunerVideoFrequency();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
        public virtual extern void GetVideoArray(out Array videoArray);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(40)]
        public virtual extern int GetVideoDeviceCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(41)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetVideoDeviceName([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(118)]
        public virtual extern int GetVideoFormatCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(120)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetVideoFormatName([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(80)]
        public virtual extern int GetVideoInputCount();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(81)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetVideoInputName([In] int Index);
        /// <summary>
        /// A bool return defaults to VARIANT_BOOL marshalling in COM interop, so the native true
        /// (-1) arrives as true. The same int Dialog value is what ShowDialog takes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(50)]
        public virtual extern bool IsDialogAvailable([In] int Dialog);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(52)]
        public virtual extern bool IsDVCameraControlAvailable();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(109)]
        public virtual extern bool IsMPEG2StreamAvailable();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
        public virtual extern bool IsPreview();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(90)]
        public virtual extern bool IsTVTunerAvailable();
        /// <summary>
        /// Returns an int, unlike the bool-returning Is methods around it, so callers must compare
        /// the raw value rather than treat it as true or false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(108)]
        public virtual extern int IsTVTunerSignalPresent();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(151)]
        public virtual extern bool IsSatTransponderChannelScrambled([In] int Index);
        /// <summary>
        /// From here, capture and DV transport methods return an int from the native object. A
        /// failing HRESULT still becomes an exception through the runtime, but the int itself is
        /// not interpreted here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        public virtual extern int ContinueCapture();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(56)]
        public virtual extern int DVForward();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(55)]
        public virtual extern int DVPause();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(53)]
        public virtual extern int DVPlay();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(58)]
        public virtual extern int DVRecord();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(57)]
        public virtual extern int DVRewind();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(59)]
        public virtual extern int DVStepForward();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(60)]
        public virtual extern int DVStepRewind();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(54)]
        public virtual extern int DVStop();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern int PauseCapture();
        /// <summary>
        /// ParamValue is marshalled as a VARIANT, so the .NET type chosen sets the variant type: an
        /// int becomes VT_I4, a double VT_R8 and a string VT_BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(17)]
        public virtual extern void SetAdditionalParam([In, MarshalAs(UnmanagedType.BStr)] string ParamName, [In, MarshalAs(UnmanagedType.Struct)] object ParamValue);
        /// <summary>
        /// Eight values go in one call; videoFramerate is the only double, so a rate such as 29.97
        /// is passed as written rather than scaled to an integer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        public virtual extern int SetCaptureParams([In] int videoDeviceNum, [In] int videoWidth, [In] int videoHeight, [In] double videoFramerate, [In] int audioDeviceNum, [In] int audioChannels, [In] int audioFrequency, [In] int audioBitsPerSample);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(110)]
        public virtual extern void SetMediaFormat([In] int MediaFormat);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(147)]
        public virtual extern int ScanSatTransponder();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(51)]
        public virtual extern int ShowDialog([In] int Dialog);
        /// <summary>
        /// Start methods here have matching Stop methods: StartCapture with StopCapture,
        /// StartRecordToDVTape with StopRecordToDVTape, and StartTimeShift with StopTimeShift.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        public virtual extern int StartCapture();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        public virtual extern int StartRecordToDVTape();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(124)]
        public virtual extern int StartTimeShift();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern int StopCapture();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        public virtual extern int StopRecordToDVTape();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(125)]
        public virtual extern int StopTimeShift();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(107)]
        public virtual extern void StoreTVTunerAutoTune();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(106)]
        public virtual extern int TVTunerAutoTune([In] int ChannelNumber);
        /// <summary>
        /// ZoomCoef is a single-precision float, so a coefficient such as 1.1 reaches the native
        /// side with about seven significant digits.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(25)]
        public virtual extern void Zoom([In] float ZoomCoef);
        /// <summary>
        /// DispId 0 is the dispatch default member, matching the class's DefaultMember attribute.
        /// Both strings travel as BSTRs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
        public virtual extern void Register([MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.BStr)] string Password);
        /// <summary>
        /// These properties and the events below carry no DispId here; they are reached through the
        /// implemented interfaces, which hold their dispatch declarations.
        /// </summary>
        public virtual extern bool videoPreview { get; set; }
        public virtual extern int videoDeviceNum { get; set; }
        public virtual extern int audioDeviceNum { get; set; }
        public virtual extern string FileName { get; set; }
        /// <summary>
        /// Attaching the first handler to one of these events makes the runtime connect a sink to
        /// the native object's connection point for _IVideoDxCaptureEvents. Detaching handlers
        /// removes that connection.
        /// </summary>
        public virtual extern event _IVideoDxCaptureEvents_DblClkEventHandler DblClk;
        public virtual extern event _IVideoDxCaptureEvents_DeviceStatusEventEventHandler DeviceStatusEvent;
        public virtual extern event _IVideoDxCaptureEvents_FpsEventEventHandler FpsEvent;
        public virtual extern event _IVideoDxCaptureEvents_KeyDownEventHandler KeyDown;
        public virtual extern event _IVideoDxCaptureEvents_KeyUpEventHandler KeyUp;
        public virtual extern event _IVideoDxCaptureEvents_MouseDownEventHandler MouseDown;
        public virtual extern event _IVideoDxCaptureEvents_MouseMoveEventHandler MouseMove;
        public virtual extern event _IVideoDxCaptureEvents_MouseUpEventHandler MouseUp;
    }
}
