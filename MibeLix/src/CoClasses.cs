/*
 * Declares managed wrappers for eight COM coclasses: each class is ComImport, and each of its
 * methods is virtual extern with InternalCall, so a call has no managed body and goes straight to
 * the COM object behind the instance. Arguments cross the boundary by the runtime's interop rules:
 * strings as BSTRs, object values as VARIANTs, interfaces as interface pointers. A failure HRESULT
 * from the component comes back as a managed exception, because no method uses PreserveSig. The
 * classes hold no managed fields, so any state lives in the COM objects. AudioEditor2Class also
 * lists _IAudioEditor2Events as its event source and implements _IAudioEditor2Events_Event, which
 * exposes those callbacks as .NET events. An AudioEditor2LameEncClass instance fits the
 * AudioEditor2LameEnc parameter of SetFormatMP3Ex.
 */
namespace MibeLix
{
    /// <summary>
    /// The runtime creates the COM object registered under this Guid whenever this class is
    /// instantiated with new. Instantiation fails if the component is not registered on the
    /// machine. FCanCreate marks the coclass as creatable, and ClassInterfaceType.None means no extra
    /// class interface is generated. All members are reached through the listed interfaces.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("2C146E0F-29FE-4BA6-ABB0-E92C23BB2A24")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComSourceInterfacesAttribute(typeof(MibeLix._IAudioEditor2Events))]
    public partial class AudioEditor2Class : MibeLix.IAudioEditor2, MibeLix.AudioEditor2, MibeLix._IAudioEditor2Events_Event
    {
        /// <summary>
        /// Calling Open(path) alone sends FormatTypeConstants.DEFAULT for FormatType, because the
        /// C# compiler copies the declared default into the caller's call site. The path is
        /// marshaled as a BSTR. Parameter types and order must match what the component exposes,
        /// since no managed code sits between caller and object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Open([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FormatTypeConstants.DEFAULT)] MibeLix.FormatTypeConstants FormatType);

        /// <summary>
        /// Both arguments are required; unlike ConvertSampleType, New declares no defaults. The two
        /// parameters have distinct enum types, so passing them in the wrong order fails to
        /// compile, except for a literal 0, which C# converts implicitly to any enum type.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void New([global::System.Runtime.InteropServices.InAttribute()] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] MibeLix.ChannelsConstants nChannels);

        /// <summary>
        /// Selected sits between the path and the optional format and has no default, so the
        /// shortest call is Save(path, false), which sends FormatTypeConstants.DEFAULT as the third
        /// argument. Only FormatType can be left out.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Save([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName, [global::System.Runtime.InteropServices.InAttribute()] bool Selected, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FormatTypeConstants.DEFAULT)] MibeLix.FormatTypeConstants FormatType);

        /// <summary>
        /// Takes no arguments and returns nothing. Like every member here, it reaches the COM
        /// object directly, and an error the component reports surfaces as an exception.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Close();

        /// <summary>
        /// Play() sends PlayTypeConstants.NORMALPLAY. The DispIds jump from 4 to 10 here. Each
        /// number is the component's identifier for that member, so the numbers are kept as
        /// declared, not renumbered.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Play([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.PlayTypeConstants.NORMALPLAY)] MibeLix.PlayTypeConstants PlayType);

        /// <summary>
        /// Record() sends RecordTypeConstants.RECORD_MIX. Any other member of the enum passes
        /// through unchanged, because the wrapper has no body that could check it.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Record([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.RecordTypeConstants.RECORD_MIX)] MibeLix.RecordTypeConstants RecordType);

        /// <summary>
        /// Parameterless, as are Pause and Continue below. Whatever playback or recording state
        /// these affect is held by the COM object, because the wrapper keeps no fields of its own.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Stop();

        /// <summary>
        /// No arguments or result. The call order among Play, Pause, Continue and Stop is not
        /// enforced on the managed side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(13)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Pause();

        /// <summary>
        /// Continue is an ordinary method name here. The word is not reserved in a method name, so
        /// it needs no escaping when called.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Continue();

        /// <summary>
        /// Returns an untyped System.Array. The element type and rank are set by the component and
        /// are not fixed by this signature, so callers must check or cast the result. nSamples is
        /// an int, which caps one request at int.MaxValue.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(15)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Array GetAudioArray([global::System.Runtime.InteropServices.InAttribute()] int nSamples);

        /// <summary>
        /// Array is passed by ref, so the argument must be a variable, and after the call that
        /// variable may refer to a different array if the component writes one back. The parameter
        /// name matches the System.Array type name; this compiles, because the type is written
        /// fully qualified.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(16)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void PutAudioArray(ref System.Array Array);

        /// <summary>
        /// ZoomIn, ZoomOut and ZoomFull take no arguments. The zoom state they act on is held by
        /// the COM object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(20)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ZoomIn();

        /// <summary>
        /// DispId 21 sits in the 20 to 26 run of view-related members. Its number must stay as the
        /// component defines it.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(21)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ZoomOut();

        /// <summary>
        /// No parameters. The extent it zooms to is decided inside the component.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(22)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ZoomFull();

        /// <summary>
        /// Start and End are both int, so swapping them compiles without complaint. Naming the
        /// arguments, as in Zoom(Start: a, End: b), keeps the order visible at the call site.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(23)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Zoom([global::System.Runtime.InteropServices.InAttribute()] int Start, [global::System.Runtime.InteropServices.InAttribute()] int End);

        /// <summary>
        /// No arguments. It is a plain forwarding call like the zoom members around it.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(24)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Refresh();

        /// <summary>
        /// ZoomVertical() sends 100 for Procent. Any other int is passed as is, with no range check
        /// on the managed side, since the method has no body.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(25)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ZoomVertical([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(100)] int Procent);

        /// <summary>
        /// fileBMP is marshaled as a BSTR. Nothing on the managed side checks the path or its
        /// extension before the call.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(26)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SaveWaveImage([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileBMP);

        /// <summary>
        /// Undo and Redo take no arguments, so the history they walk is kept entirely by the COM
        /// object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(30)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Undo();

        /// <summary>
        /// DispId 31 pairs with Undo at 30. Both must keep the numbers the component assigns.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(31)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Redo();

        /// <summary>
        /// Copy, Cut and Paste take no arguments and carry DispIds 40 to 42. The buffer they share
        /// lives in the component.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(40)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Copy();

        /// <summary>
        /// No parameters. What it removes is decided by the component's current state, not by an
        /// argument.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(41)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Cut();

        /// <summary>
        /// Takes no source argument. The file-based and clipboard-based variants further down are
        /// separate members with their own DispIds.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(42)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Paste();

        /// <summary>
        /// fileName is marshaled as a BSTR. Unlike Paste, the source is named by the caller.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(43)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void PasteFromFile([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);

        /// <summary>
        /// AmplifySelect and AmplifyPaste are both float, so swapping them compiles and silently
        /// sends the values in the wrong roles. Named arguments guard against this.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(44)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Mix([global::System.Runtime.InteropServices.InAttribute()] float AmplifySelect, [global::System.Runtime.InteropServices.InAttribute()] float AmplifyPaste);

        /// <summary>
        /// The argument order is gain, path, gain. The file name sits between the two floats, so
        /// moving it will not compile, but swapping the two gains compiles and silently mixes the wrong
        /// values.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(45)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void MixFromFile([global::System.Runtime.InteropServices.InAttribute()] float AmplifySelect, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileNamePaste, [global::System.Runtime.InteropServices.InAttribute()] float AmplifyPaste);

        /// <summary>
        /// DispIds 46 to 48 continue the 40 run of editing members. This one takes no arguments.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(46)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void PasteFromClipboard();

        /// <summary>
        /// No arguments or result. Any clipboard failure the component reports arrives as an
        /// exception.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(47)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void CopyToClipboard();

        /// <summary>
        /// No arguments. The range it deletes is whatever the component holds as its selection.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(48)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void DeleteSelect();

        /// <summary>
        /// With no arguments it sends FQ_44_KHZ and STEREO. ConvertSampleType(f) sends f and still
        /// STEREO. To set only the channels, name the argument, as in ConvertSampleType(Channels:
        /// c), so the frequency default still applies.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(110)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ConvertSampleType([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_44_KHZ)] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.ChannelsConstants.STEREO)] MibeLix.ChannelsConstants Channels);

        /// <summary>
        /// Named as a pair with EndOperations at DispId 131. These declarations do not enforce any
        /// pairing, so matching the calls is up to the caller.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(130)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void BeginOperations();

        /// <summary>
        /// Takes no arguments. Nothing here checks that BeginOperations was called first.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(131)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void EndOperations();

        /// <summary>
        /// Both strings are marshaled as BSTRs. DispId 500 stands apart from the numbered runs
        /// above and must stay as declared.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(500)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Register([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrUser, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrPassword);
    }
    /// <summary>
    /// Another creatable coclass with its own Guid. Its only members are the two accessor halves of
    /// AdvancedValue, and both carry DispId 8.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("45385FA4-4714-452E-BDA1-E791496C7420")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AudioEditor2DeviceLineClass : MibeLix.IAudioEditor2DeviceLine, MibeLix.AudioEditor2DeviceLine
    {
        /// <summary>
        /// The getter half of an indexed property: SpecialName with the get_ prefix marks it as an
        /// accessor, and UnmanagedType.Struct on the object return means a VARIANT, so the managed
        /// type of the result depends on what the component sends. index is a short, so callers
        /// must narrow wider values before the call.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object get_AdvancedValue([global::System.Runtime.InteropServices.InAttribute()] short index);

        /// <summary>
        /// Shares DispId 8 with the getter. Under IDispatch the two are told apart by the invoke
        /// kind, property get versus put, not by number. pVal is sent as a VARIANT built from the
        /// boxed object, so its runtime type decides the variant type the component receives.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.CompilerServices.SpecialNameAttribute()]
        public virtual extern void set_AdvancedValue([global::System.Runtime.InteropServices.InAttribute()] short index, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object pVal);
    }
    /// <summary>
    /// A coclass whose members take format parameters. Each SetFormat method declares its own
    /// defaults, so leaving arguments out gives different settings per method: SetFormatPCM() sends
    /// FQ_8_KHZ, MONO and BPS_16_BIT, while SetFormatRAW() sends PCM, FQ_44_KHZ, STEREO and
    /// BPS_16_BIT.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("CA7B11B2-937E-43AA-B5E8-2D7F084FD39E")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AudioEditor2FileFormatClass : MibeLix.IAudioEditor2FileFormat, MibeLix.AudioEditor2FileFormat
    {
        /// <summary>
        /// Returns a bool from the component. The meaning of true or false is set by the component,
        /// not by this wrapper.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool SetFormatFromMenu();

        /// <summary>
        /// fileName is marshaled as a BSTR. It is the only argument, so every other setting comes
        /// from the component.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatLikeSample([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);

        /// <summary>
        /// All three arguments are optional, defaulting to FQ_8_KHZ, MONO and BPS_16_BIT.
        /// SetFormatPCM(f) therefore sends f with MONO and 16 bits.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatPCM([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_8_KHZ)] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.ChannelsConstants.MONO)] MibeLix.ChannelsConstants nChannels, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.BitsPerSampleConstants.BPS_16_BIT)] MibeLix.BitsPerSampleConstants BitsPerSample);

        /// <summary>
        /// TypeCompress comes first, before the same three parameters SetFormatPCM takes. Carrying
        /// a call over as SetFormatRAW(f, c, b) puts a FrequencyConstants value in the
        /// RawTypeCompressConstants slot, which fails to compile, because the enum types differ.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatRAW([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.RawTypeCompressConstants.PCM)] MibeLix.RawTypeCompressConstants TypeCompress, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_44_KHZ)] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.ChannelsConstants.STEREO)] MibeLix.ChannelsConstants nChannels, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.BitsPerSampleConstants.BPS_16_BIT)] MibeLix.BitsPerSampleConstants BitsPerSample);

        /// <summary>
        /// Defaults are FQ_8_KHZ and MONO, the same as SetFormatULAW. Each parameter has its own
        /// enum type.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatALAW([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_8_KHZ)] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.ChannelsConstants.MONO)] MibeLix.ChannelsConstants nChannels);

        /// <summary>
        /// Same parameter list and defaults as SetFormatALAW. Only the DispId and name differ, so
        /// calling the wrong one compiles without complaint.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatULAW([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_8_KHZ)] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.ChannelsConstants.MONO)] MibeLix.ChannelsConstants nChannels);

        /// <summary>
        /// Defaults are FQ_44_KHZ and STEREO, unlike ALAW and ULAW. SetFormatADPCM() therefore
        /// sends a different frequency and channel count from those two.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatADPCM([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_44_KHZ)] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.ChannelsConstants.STEREO)] MibeLix.ChannelsConstants nChannels);

        /// <summary>
        /// Takes only a frequency, defaulting to FQ_8_KHZ. No channel or bits parameter exists for
        /// the caller to set.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatGSM([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_8_KHZ)] MibeLix.FrequencyConstants Frequency);

        /// <summary>
        /// Same single optional frequency and default as SetFormatGSM. The two differ only in name
        /// and DispId.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatVOX([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_8_KHZ)] MibeLix.FrequencyConstants Frequency);

        /// <summary>
        /// Takes no parameters, so every setting comes from the component.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatDSP();

        /// <summary>
        /// The order is Frequency, Bitrate, nChannels, with defaults FQ_44_KHZ, BR_128_KBPS and
        /// STEREO. Because the enum types differ, putting channels before bitrate does not compile.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatMP2([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_44_KHZ)] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.BitrateConstants.BR_128_KBPS)] MibeLix.BitrateConstants Bitrate, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.ChannelsConstants.STEREO)] MibeLix.ChannelsConstants nChannels);

        /// <summary>
        /// Same order and defaults as SetFormatMP2. SetFormatOggVorbis puts channels before
        /// bitrate, so code switching between them must reorder the arguments; the differing types
        /// catch a mistake at compile time.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatMP3([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_44_KHZ)] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.BitrateConstants.BR_128_KBPS)] MibeLix.BitrateConstants Bitrate, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.ChannelsConstants.STEREO)] MibeLix.ChannelsConstants nChannels);

        /// <summary>
        /// LameFormat is typed as the AudioEditor2LameEnc interface and marshaled as an interface
        /// pointer. An AudioEditor2LameEncClass instance is valid here, because that class
        /// implements AudioEditor2LameEnc.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(13)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatMP3Ex([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] MibeLix.AudioEditor2LameEnc LameFormat);

        /// <summary>
        /// NominalBitrate, MinBitrate and MaxBitrate share one enum type, so swapping them compiles
        /// silently. Defaults are FQ_44_KHZ, STEREO, BR_128_KBPS, BR_NONE, BR_NONE and -1 for
        /// Quality. The trailing short uses C# default syntax, which records the same optional
        /// metadata as the attributes on the others.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatOggVorbis([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_44_KHZ)] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.ChannelsConstants.STEREO)] MibeLix.ChannelsConstants nChannels, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.BitrateConstants.BR_128_KBPS)] MibeLix.BitrateConstants NominalBitrate, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.BitrateConstants.BR_NONE)] MibeLix.BitrateConstants MinBitrate, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.BitrateConstants.BR_NONE)] MibeLix.BitrateConstants MaxBitrate, [global::System.Runtime.InteropServices.InAttribute()] short Quality = -1);

        /// <summary>
        /// SetFormatWMA() sends 28 for Profile. The int is passed through unchanged, with no
        /// managed check.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(15)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatWMA([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(28)] int Profile);

        /// <summary>
        /// One optional frequency, defaulting to FQ_8_KHZ, like GSM and VOX.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(16)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatG721([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_8_KHZ)] MibeLix.FrequencyConstants Frequency);

        /// <summary>
        /// The default bits value is BPS_3_BIT, with FQ_8_KHZ for the frequency.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(17)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatG723([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_8_KHZ)] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.BitsPerSampleConstants.BPS_3_BIT)] MibeLix.BitsPerSampleConstants BitsPerSample);

        /// <summary>
        /// Same parameter list as SetFormatG723, but BitsPerSample defaults to BPS_4_BIT, so
        /// SetFormatG723() and SetFormatG726() send different second arguments.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(18)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatG726([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.FrequencyConstants.FQ_8_KHZ)] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.BitsPerSampleConstants.BPS_4_BIT)] MibeLix.BitsPerSampleConstants BitsPerSample);

        /// <summary>
        /// Takes its arguments in the same order as SetFormatMP2 and SetFormatMP3: frequency,
        /// bitrate, channels. Checked values can be passed to either setter unchanged. Unlike the
        /// setters, every argument is required.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(30)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsFormatMpegAvailable([global::System.Runtime.InteropServices.InAttribute()] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] MibeLix.BitrateConstants Bitrate, [global::System.Runtime.InteropServices.InAttribute()] MibeLix.ChannelsConstants Channels);

        /// <summary>
        /// The first three arguments follow SetFormatOggVorbis's order and are required. MinBitrate
        /// and MaxBitrate default to BR_NONE, as in the setter. There is no Quality parameter here.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(31)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsFormatOggVorbisAvailable([global::System.Runtime.InteropServices.InAttribute()] MibeLix.FrequencyConstants Frequency, [global::System.Runtime.InteropServices.InAttribute()] MibeLix.ChannelsConstants nChannels, [global::System.Runtime.InteropServices.InAttribute()] MibeLix.BitrateConstants NominalBitrate, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.BitrateConstants.BR_NONE)] MibeLix.BitrateConstants MinBitrate, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(MibeLix.BitrateConstants.BR_NONE)] MibeLix.BitrateConstants MaxBitrate);
    }
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("FA3D34A2-C60D-461B-8463-C9AF9A158966")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public partial class AudioEditor2FileInfoClass : MibeLix.IAudioEditor2FileInfo, MibeLix.AudioEditor2FileInfo
    {
        /// <summary>
        /// nGenre is a short. The BSTR the component returns is converted to a managed string by
        /// the runtime's return marshaling.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GenreToString([global::System.Runtime.InteropServices.InAttribute()] short nGenre);
    }
    /// <summary>
    /// A coclass implementing AudioEditor2LameEnc, the interface type that SetFormatMP3Ex accepts.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("1E2C4B09-9669-4B23-9BD3-913A71EE0399")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AudioEditor2LameEncClass : MibeLix.IAudioEditor2LameEnc, MibeLix.AudioEditor2LameEnc
    {
        /// <summary>
        /// CommandLine is marshaled as a BSTR and is not parsed or checked on the managed side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetParamsFromCommandLine([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string CommandLine);

        /// <summary>
        /// Preset is a short defaulting to 0 through C# default syntax. Its signature matches
        /// SetParamsFromAltPreset's exactly.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetParamsFromPreset([global::System.Runtime.InteropServices.InAttribute()] short Preset = 0);

        /// <summary>
        /// Its signature is identical to SetParamsFromPreset's, so calling one in place of the
        /// other compiles. Only the DispId routes the call differently.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetParamsFromAltPreset([global::System.Runtime.InteropServices.InAttribute()] short Preset = 0);
    }
    /// <summary>
    /// A coclass whose two members insert and delete markers, both forwarded to the COM object.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("43337B50-9827-4050-A6DE-A6849CB57BF5")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AudioEditor2MarkersClass : MibeLix.IAudioEditor2Markers, MibeLix.AudioEditor2Markers
    {
        /// <summary>
        /// Position and Length are both int, and Language, Country, Dialect and CodePage are all
        /// short defaulting to 0, so swaps within either group compile silently. Label is required,
        /// while Note and Text are optional BSTRs. Naming the trailing arguments keeps them in
        /// their intended slots.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Insert([global::System.Runtime.InteropServices.InAttribute()] int Position, [global::System.Runtime.InteropServices.InAttribute()] int Length, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Label, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Note, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Text, [global::System.Runtime.InteropServices.InAttribute()] short Language = 0, [global::System.Runtime.InteropServices.InAttribute()] short Country = 0, [global::System.Runtime.InteropServices.InAttribute()] short Dialect = 0, [global::System.Runtime.InteropServices.InAttribute()] short CodePage = 0);

        /// <summary>
        /// No parameter identifies a marker, so what it acts on is decided inside the COM object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Delete();
    }
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("B800E60F-B1CD-4C13-8645-5B0AD304C9EF")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public partial class AudioEditor2PositionClass : MibeLix.IAudioEditor2Position, MibeLix.AudioEditor2Position
    {
        /// <summary>
        /// The parameter is named Millisec and typed int, and the result is also an int, so a
        /// result beyond int range cannot be returned through this signature.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int SecToSamples([global::System.Runtime.InteropServices.InAttribute()] int Millisec);

        /// <summary>
        /// Both the argument and the result are int, so any fractional part of the converted value
        /// cannot be represented in the return.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int SamplesToSec([global::System.Runtime.InteropServices.InAttribute()] int Samples);

        /// <summary>
        /// Num is a plain int, with no managed range check before the call reaches the component.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GoToMarker([global::System.Runtime.InteropServices.InAttribute()] int Num);
    }
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("44F2EAE9-0EAB-4C11-BB78-976F0FDC666C")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public partial class AudioEditor2ScaleClass : MibeLix.IAudioEditor2Scale, MibeLix.AudioEditor2Scale
    {
        /// <summary>
        /// SpecialName with the let_ prefix marks a by-value property put, as opposed to putref.
        /// pVal is marshaled as an interface pointer, and ComAliasName records the type-library
        /// alias stdole.IFontDisp. Callers need a reference to the stdole assembly to pass one.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.CompilerServices.SpecialNameAttribute()]
        public virtual extern void let_Font([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] [global::System.Runtime.InteropServices.ComAliasNameAttribute("stdole.IFontDisp")] stdole.IFontDisp pVal);
    }
}
