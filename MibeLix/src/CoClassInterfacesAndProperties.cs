/*
 * Declares the early-bound interfaces of an audio editor COM component and its helper objects,
 * plus the extern properties and events of the classes that implement them. Interfaces marked with
 * CoClass can be created with new. The others are obtained from properties of the editor, such as
 * Colors, Channels, DeviceInput and Recorder. Each IAudioEditor2 property is repeated on
 * AudioEditor2Class with the same DispId. Events on the class go through the connection point of
 * _IAudioEditor2Events, and every call is forwarded to the native component with no managed logic
 * in between.
 */
namespace MibeLix
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// new AudioEditor2() creates AudioEditor2Class, and that one reference exposes both the
    /// IAudioEditor2 members and the _IAudioEditor2Events_Event events. The next eight interfaces
    /// pair an interface with its coclass in the same way but carry no events.
    /// </summary>
    [ComImport, Guid("43A74675-1E82-4D9E-9685-283898543C45"), CoClass(typeof(AudioEditor2Class))]
    public interface AudioEditor2 : IAudioEditor2, _IAudioEditor2Events_Event {}
    [ComImport, Guid("8842ED11-F270-48EF-BE67-A5229A479E55"), CoClass(typeof(AudioEditor2TransformClass))]
    public interface AudioEditor2Transform : IAudioEditor2Transform {}
    [ComImport, Guid("FBAE0062-387B-4792-A3AE-9E05A60C0A72"), CoClass(typeof(AudioEditor2LameEncClass))]
    public interface AudioEditor2LameEnc : IAudioEditor2LameEnc {}
    [ComImport, Guid("EADDF1EF-3D78-420F-A599-26D1D218529B"), CoClass(typeof(AudioEditor2DeviceLineClass))]
    public interface AudioEditor2DeviceLine : IAudioEditor2DeviceLine {}
    [ComImport, Guid("CBEFB454-CA76-4A1E-B022-7A343EDDE094"), CoClass(typeof(AudioEditor2FileFormatClass))]
    public interface AudioEditor2FileFormat : IAudioEditor2FileFormat {}
    [ComImport, Guid("E7EA999E-EA4C-405A-B7FD-CF8ADEEF548B"), CoClass(typeof(AudioEditor2FileInfoClass))]
    public interface AudioEditor2FileInfo : IAudioEditor2FileInfo {}
    [ComImport, Guid("D7AAA633-952E-41B7-AE05-65856718D030"), CoClass(typeof(AudioEditor2MarkersClass))]
    public interface AudioEditor2Markers : IAudioEditor2Markers {}
    [ComImport, Guid("327C35B4-BA24-4892-B3C9-17CA13F520B9"), CoClass(typeof(AudioEditor2PositionClass))]
    public interface AudioEditor2Position : IAudioEditor2Position {}
    [ComImport, Guid("EDAEAF1B-0D7A-4964-8D88-86B0B1F43F1C"), CoClass(typeof(AudioEditor2ScaleClass))]
    public interface AudioEditor2Scale : IAudioEditor2Scale {}

    /// <summary>
    /// Colors are plain uint values on a dual interface, so they can be reached through the vtable
    /// or through IDispatch. In a ComImport interface the member order sets the vtable slots, so
    /// reordering or inserting properties makes early-bound calls reach the wrong native accessor.
    /// </summary>
    [ComImport, Guid("8B1D1A5E-F783-4867-8479-85CBD70662E2"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IAudioEditor2Colors
    {
        uint Background { get; set; }
        uint Grid { get; set; }
        uint AnalogWaveform { get; set; }
        uint DigitalWaveform { get; set; }
        uint SelectBackground { get; set; }
        uint SelectAnalogWaveform { get; set; }
        uint SelectDigitalWaveform { get; set; }
        uint SelectCenterLine { get; set; }
        uint Cursor { get; set; }
        uint CueMarker { get; set; }
        uint PlayCursor { get; set; }
    }
    /// <summary>
    /// This interface shares its Guid with IAudioEditor2Colors, so both names stand for the same
    /// COM interface. It has no CoClass attribute, so it cannot be created with new and comes from
    /// the editor's Colors property.
    /// </summary>
    [ComImport, Guid("8B1D1A5E-F783-4867-8479-85CBD70662E2")]
    public interface AudioEditor2Colors : IAudioEditor2Colors {}

    [ComImport, Guid("CCEE5475-62FD-4DE1-8F15-CA0343870C30"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IAudioEditor2Channel
    {
        int Num { get; set; }
        bool Visible { get; set; }
    }
    /// <summary>
    /// Follows the same pattern as AudioEditor2Colors: one Guid serves both names, and an instance
    /// comes from the editor's Channels property.
    /// </summary>
    [ComImport, Guid("CCEE5475-62FD-4DE1-8F15-CA0343870C30")]
    public interface AudioEditor2Channel : IAudioEditor2Channel {}

    /// <summary>
    /// No members are declared here, so early-bound code can only hold and pass the reference,
    /// while FDispatchable allows calls through IDispatch. Both DeviceInput and DeviceOutput return
    /// this type.
    /// </summary>
    [ComImport, Guid("9990206E-D2C1-443F-A20F-85C911B2EC23"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface AudioEditor2Device {}
    /// <summary>
    /// Also memberless here; the editor's read-only Recorder property returns it.
    /// </summary>
    [ComImport, Guid("C77BEF89-9B1A-4C8A-B21B-EF99F42C9CF6"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface AudioEditor2Recorder {}

    public partial interface IAudioEditor2
    {
        /// <summary>
        /// The DispIds in this block mirror the AudioEditor2Class properties one for one, from 150
        /// through 401.
        /// </summary>
        [DispId(150)] short TypeBorder { get; set; }
        [DispId(151)] MousePointerConstants MousePointer { get; set; }
        /// <summary>
        /// BStr marshalling converts between the managed string and a COM BSTR on every get and
        /// set. The same applies to TempDirectory and TempFileName.
        /// </summary>
        [DispId(152)] string MouseCustom { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(153)] bool MouseEventsEnabled { get; set; }
        [DispId(154)] TypeViewConstants TypeView { get; set; }
        [DispId(155)] string TempDirectory { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(156)] string TempFileName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(157)] int UndoRedoCount { get; set; }
        /// <summary>
        /// UndoEnabled and RedoEnabled are read-only, so callers can check them before calling Undo
        /// or Redo but cannot set them.
        /// </summary>
        [DispId(158)] bool UndoEnabled { get; }
        [DispId(159)] bool RedoEnabled { get; }
        /// <summary>
        /// ScaleX and ScaleY share the AudioEditor2Scale type and, unlike FileInfo, Position and
        /// the device properties, both have setters.
        /// </summary>
        [DispId(200)] AudioEditor2Scale ScaleX { get; set; }
        [DispId(201)] AudioEditor2Scale ScaleY { get; set; }
        [DispId(202)] AudioEditor2Colors Colors { get; set; }
        [DispId(203)] AudioEditor2FileInfo FileInfo { get; }
        [DispId(204)] AudioEditor2Device DeviceInput { get; }
        [DispId(205)] AudioEditor2Device DeviceOutput { get; }
        [DispId(206)] AudioEditor2Recorder Recorder { get; }
        [DispId(208)] AudioEditor2Transform Transform { get; }
        [DispId(209)] AudioEditor2Position Position { get; }
        [DispId(210)] AudioEditor2Channel Channels { get; }
        [DispId(211)] AudioEditor2Markers Markers { get; }
        [DispId(212)] AudioEditor2FileFormat FileFormat { get; }
        /// <summary>
        /// LastErrorNum is typed ErrorConstants, while Status is a raw short; both are read-only.
        /// </summary>
        [DispId(220)] ErrorConstants LastErrorNum { get; }
        [DispId(222)] short Status { get; }
        [DispId(290)] short RecordVisualizationType { get; set; }
        [DispId(291)] bool MarkerBarEnabled { get; set; }
        [DispId(292)] bool MarkerBackgroundEnabled { get; set; }
        [DispId(401)] int FileBufferSize { get; set; }
    }

    public partial interface IAudioEditor2Position
    {
        /// <summary>
        /// Positions and the total are 32-bit ints, so a sample index above int.MaxValue cannot be
        /// expressed. CurrentPosition and TotalSamples are read-only, while the selection can be
        /// set.
        /// </summary>
        int CurrentPosition { get; }
        int TotalSamples { get; }
        /// <summary>
        /// StartSelect, EndSelect and Selected are separate properties. Nothing in these
        /// declarations links them, so whether setting the bounds also changes Selected is decided
        /// by the component.
        /// </summary>
        int StartSelect { get; set; }
        int EndSelect { get; set; }
        bool Selected { get; set; }
    }

    public partial interface IAudioEditor2FileInfo
    {
        int Frequency { get; }
    }

    public partial interface IAudioEditor2Scale
    {
        /// <summary>
        /// Type is a bare short with no enum, so no range is enforced on the managed side.
        /// </summary>
        short Type { get; set; }
        bool Visible { get; set; }
    }

    /// <summary>
    /// Links this event interface to the _IAudioEditor2Events source interface and its provider
    /// class. TypeLibType(16) is the FHidden flag.
    /// </summary>
    [ComEventInterface(typeof(_IAudioEditor2Events), typeof(_IAudioEditor2Events_EventProvider)), TypeLibType(16), ComVisible(false)]
    public interface _IAudioEditor2Events_Event
    {
        /// <summary>
        /// There are sixteen events here. AudioEditor2Class implements this interface, so an event
        /// added here must also be declared there with the same delegate type.
        /// </summary>
        event _IAudioEditor2Events_DblClickEventHandler DblClick;
        event _IAudioEditor2Events_MouseDownEventHandler MouseDown;
        event _IAudioEditor2Events_MouseUpEventHandler MouseUp;
        event _IAudioEditor2Events_MouseMoveEventHandler MouseMove;
        event _IAudioEditor2Events_MeterEventHandler Meter;
        event _IAudioEditor2Events_BlockOperationEventHandler BlockOperation;
        event _IAudioEditor2Events_ChangePositionEventHandler ChangePosition;
        event _IAudioEditor2Events_EndPlayEventHandler EndPlay;
        event _IAudioEditor2Events_ChangePlayPositionEventHandler ChangePlayPosition;
        event _IAudioEditor2Events_EndOperationEventHandler EndOperation;
        event _IAudioEditor2Events_MarkerClickEventHandler MarkerClick;
        event _IAudioEditor2Events_NewMarkerEventHandler NewMarker;
        event _IAudioEditor2Events_GainChangeEventHandler GainChange;
        event _IAudioEditor2Events_ScaleXClickEventHandler ScaleXClick;
        event _IAudioEditor2Events_ScaleYClickEventHandler ScaleYClick;
        event _IAudioEditor2Events_ChangeMarkerEventHandler ChangeMarker;
    }

    public partial class AudioEditor2Class
    {
        /// <summary>
        /// These properties are extern with no body, so the runtime's COM forwarding supplies each
        /// accessor. Their DispIds repeat those on IAudioEditor2.
        /// </summary>
        [DispId(150)] public virtual extern short TypeBorder { get; set; }
        [DispId(151)] public virtual extern MousePointerConstants MousePointer { get; set; }
        [DispId(152)] public virtual extern string MouseCustom { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(153)] public virtual extern bool MouseEventsEnabled { get; set; }
        [DispId(154)] public virtual extern TypeViewConstants TypeView { get; set; }
        [DispId(155)] public virtual extern string TempDirectory { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(156)] public virtual extern string TempFileName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(157)] public virtual extern int UndoRedoCount { get; set; }
        [DispId(158)] public virtual extern bool UndoEnabled { get; }
        [DispId(159)] public virtual extern bool RedoEnabled { get; }
        [DispId(200)] public virtual extern AudioEditor2Scale ScaleX { get; set; }
        [DispId(201)] public virtual extern AudioEditor2Scale ScaleY { get; set; }
        [DispId(202)] public virtual extern AudioEditor2Colors Colors { get; set; }
        [DispId(203)] public virtual extern AudioEditor2FileInfo FileInfo { get; }
        [DispId(204)] public virtual extern AudioEditor2Device DeviceInput { get; }
        [DispId(205)] public virtual extern AudioEditor2Device DeviceOutput { get; }
        [DispId(206)] public virtual extern AudioEditor2Recorder Recorder { get; }
        [DispId(208)] public virtual extern AudioEditor2Transform Transform { get; }
        [DispId(209)] public virtual extern AudioEditor2Position Position { get; }
        [DispId(210)] public virtual extern AudioEditor2Channel Channels { get; }
        [DispId(211)] public virtual extern AudioEditor2Markers Markers { get; }
        [DispId(212)] public virtual extern AudioEditor2FileFormat FileFormat { get; }
        [DispId(220)] public virtual extern ErrorConstants LastErrorNum { get; }
        [DispId(222)] public virtual extern short Status { get; }
        [DispId(290)] public virtual extern short RecordVisualizationType { get; set; }
        [DispId(291)] public virtual extern bool MarkerBarEnabled { get; set; }
        [DispId(292)] public virtual extern bool MarkerBackgroundEnabled { get; set; }
        [DispId(401)] public virtual extern int FileBufferSize { get; set; }
        /// <summary>
        /// These extern events satisfy _IAudioEditor2Events_Event. Subscriptions are wired through
        /// the source interface that ComSourceInterfaces names on AudioEditor2Class.
        /// </summary>
        public virtual extern event _IAudioEditor2Events_DblClickEventHandler DblClick;
        public virtual extern event _IAudioEditor2Events_MouseDownEventHandler MouseDown;
        public virtual extern event _IAudioEditor2Events_MouseUpEventHandler MouseUp;
        public virtual extern event _IAudioEditor2Events_MouseMoveEventHandler MouseMove;
        public virtual extern event _IAudioEditor2Events_MeterEventHandler Meter;
        public virtual extern event _IAudioEditor2Events_BlockOperationEventHandler BlockOperation;
        public virtual extern event _IAudioEditor2Events_ChangePositionEventHandler ChangePosition;
        public virtual extern event _IAudioEditor2Events_EndPlayEventHandler EndPlay;
        public virtual extern event _IAudioEditor2Events_ChangePlayPositionEventHandler ChangePlayPosition;
        public virtual extern event _IAudioEditor2Events_EndOperationEventHandler EndOperation;
        public virtual extern event _IAudioEditor2Events_MarkerClickEventHandler MarkerClick;
        public virtual extern event _IAudioEditor2Events_NewMarkerEventHandler NewMarker;
        public virtual extern event _IAudioEditor2Events_GainChangeEventHandler GainChange;
        public virtual extern event _IAudioEditor2Events_ScaleXClickEventHandler ScaleXClick;
        public virtual extern event _IAudioEditor2Events_ScaleYClickEventHandler ScaleYClick;
        public virtual extern event _IAudioEditor2Events_ChangeMarkerEventHandler ChangeMarker;
    }

    public partial class AudioEditor2PositionClass
    {
        /// <summary>
        /// Provides the IAudioEditor2Position properties as extern members, so every read goes to
        /// the component and no value is held in managed fields.
        /// </summary>
        public virtual extern int CurrentPosition { get; }
        public virtual extern int TotalSamples { get; }
        public virtual extern int StartSelect { get; set; }
        public virtual extern int EndSelect { get; set; }
        public virtual extern bool Selected { get; set; }
    }

    public partial class AudioEditor2FileInfoClass
    {
        /// <summary>
        /// The read-only int frequency is taken straight from the component on each read.
        /// </summary>
        public virtual extern int Frequency { get; }
    }

    public partial class AudioEditor2ScaleClass
    {
        /// <summary>
        /// These are the extern accessors for IAudioEditor2Scale; the Type value passes through as
        /// a raw short.
        /// </summary>
        public virtual extern short Type { get; set; }
        public virtual extern bool Visible { get; set; }
    }
}
