/*
 * Declares the managed bindings through which .NET code creates a COM video player object, drives
 * it and receives its events. VideoPlayerClass is the creatable class: constructing it makes the
 * runtime create the COM object by the class GUID, and the runtime routes each of its extern
 * members to that object. IVideoPlayer carries the commands and properties, _IVideoPlayerEvents
 * lists the callbacks the object fires, and the delegates give each callback a managed handler
 * type with the same parameters. No member has a managed body, so every behaviour lives in the COM
 * server.
 */
namespace SelnoBex {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System;

    /// <summary>
    /// The Guid is the class identifier the runtime hands to COM creation, so it must match the
    /// registered server, or construction throws a COMException. ClassInterfaceType.None adds no
    /// generated class interface, and ComSourceInterfaces names _IVideoPlayerEvents as the outgoing
    /// interface that the events below are wired to.
    /// </summary>
    [ComImport()]
    [Guid("A481288F-15E4-4FB9-B1EB-7392CB48C6F0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces(typeof(_IVideoPlayerEvents))]
    public class VideoPlayerClass : IVideoPlayer, VideoPlayer, _IVideoPlayerEvents_Event {
        
        /// <summary>
        /// Each DispId here repeats the one on the IVideoPlayer member of the same name, and
        /// late-bound callers reach the server by that number, so changing one on either side
        /// breaks the call. The file name is marshalled as a BSTR and passed in only.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void OpenFile([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CloseFile();

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Play();

        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Stop();
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Pause();

        /// <summary>
        /// The three seek methods differ only in how the target is given (a percent, a frame number
        /// or a time position); each takes a 32-bit int by value, and no range is checked on the
        /// managed side.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SeekToPercent([In()] int nPercent);

        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SeekToFrame([In()] int nFrame);

        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Seek([In()] int timePos);

        /// <summary>
        /// Both strings are marshalled as separate BSTRs in the order given, user first.
        /// </summary>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Register([In()] [MarshalAs(UnmanagedType.BStr)] string User,
                                      [In()] [MarshalAs(UnmanagedType.BStr)] string Password);

        /// <summary>
        /// COM interop marshals a bool return as a VARIANT_BOOL by default, which is what a dual
        /// interface expects.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsAudioVBR();

        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Refresh();

        /// <summary>
        /// FHidden only hides the method from type library browsers; it stays callable like any
        /// other member, under its own DispId 71.
        /// </summary>
        [DispId(71)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseStopEvent();
        /// <summary>
        /// The DispIds fall in groups 21–26, 32–40, 51–57 and 70 with gaps between them; they must
        /// stay equal to the server's. Get-only properties have no setter, so assigning one does
        /// not compile.
        /// </summary>
        [DispId(21)] public virtual extern int playerStatus { get; }
        [DispId(22)] public virtual extern bool playerTimerEnable { get; set; }
        /// <summary>
        /// The type is a 16-bit short, so the largest value is 32767; assigning an int such as
        /// 40000 needs an explicit cast and wraps to -25536.
        /// </summary>
        [DispId(23)] public virtual extern short playerTimerInterval { get; set; }
        [DispId(24)] public virtual extern int playerPreviewType { get; set; }
        [DispId(25)] public virtual extern int playerAudioVolume { get; set; }
        [DispId(26)] public virtual extern short playerAudioBalance { get; set; }
        [DispId(32)] public virtual extern int videoWidth { get; }
        [DispId(33)] public virtual extern int videoHeight { get; }
        [DispId(34)] public virtual extern double videoFrameRate { get; }
        [DispId(35)] public virtual extern int videoDuration { get; }
        [DispId(36)] public virtual extern int videoBitrate { get; }
        [DispId(37)] public virtual extern int videoFramesCount { get; }
        [DispId(38)] public virtual extern int videoCurrentTime { get; }
        [DispId(39)] public virtual extern int videoCurrentFrame { get; }
        [DispId(40)] public virtual extern bool hasVideo { get; }
        [DispId(51)] public virtual extern int audioFrequency { get; }
        [DispId(52)] public virtual extern int audioChannels { get; }
        [DispId(53)] public virtual extern int audioBitrate { get; }
        [DispId(54)] public virtual extern int audioDuration { get; }
        [DispId(55)] public virtual extern int audioCurrentTime { get; }
        [DispId(56)] public virtual extern int audioCurrentSample { get; }
        [DispId(57)] public virtual extern bool hasAudio { get; }
        /// <summary>
        /// An unsigned 32-bit value, so it can hold values above int.MaxValue without a sign.
        /// </summary>
        [DispId(70)] public virtual extern uint BackgroundColor { get; set; }
        /// <summary>
        /// Each event matches, by name and parameter list, one method of _IVideoPlayerEvents, and
        /// each handler type below has that method's signature, so a handler receives exactly the
        /// arguments the COM object passes.
        /// </summary>
        public virtual extern event _IVideoPlayerEvents_OnStopEventHandler OnStop;
        public virtual extern event _IVideoPlayerEvents_OnTimerEventHandler OnTimer;
        public virtual extern event _IVideoPlayerEvents_OnKeyDownEventHandler OnKeyDown;
        public virtual extern event _IVideoPlayerEvents_OnKeyUpEventHandler OnKeyUp;
        public virtual extern event _IVideoPlayerEvents_OnKeyPressEventHandler OnKeyPress;
        public virtual extern event _IVideoPlayerEvents_OnMouseDownEventHandler OnMouseDown;
        public virtual extern event _IVideoPlayerEvents_OnMouseUpEventHandler OnMouseUp;
        public virtual extern event _IVideoPlayerEvents_OnMouseMoveEventHandler OnMouseMove;
        public virtual extern event _IVideoPlayerEvents_OnDblClickEventHandler OnDblClick;
        public virtual extern event _IVideoPlayerEvents_OnResizeEventHandler OnResize;
        public virtual extern event _IVideoPlayerEvents_OnLostFocusEventHandler OnLostFocus;
        public virtual extern event _IVideoPlayerEvents_OnGotFocusEventHandler OnGotFocus;
        public virtual extern event _IVideoPlayerEvents_OnDropFilesEventHandler OnDropFiles;
    }
    
    /// <summary>
    /// With no InterfaceType attribute a ComImport interface is treated as dual, matching FDual:
    /// callers can bind by vtable or through IDispatch. On the vtable path the declaration order of
    /// members fixes the slot order, so reordering or inserting members breaks early-bound calls
    /// even when the DispIds stay the same.
    /// </summary>
    [ComImport()]
    [Guid("5C3347BD-739E-4432-B407-77F168AE732E")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVideoPlayer {
        
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OpenFile([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CloseFile();

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Play();

        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Stop();
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Pause();

        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SeekToPercent([In()] int nPercent);

        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SeekToFrame([In()] int nFrame);

        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Seek([In()] int timePos);

        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Register([In()] [MarshalAs(UnmanagedType.BStr)] string User,
                       [In()] [MarshalAs(UnmanagedType.BStr)] string Password);

        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsAudioVBR();

        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Refresh();

        /// <summary>
        /// Keeps its vtable slot right after Refresh; moving it shifts every property accessor
        /// below.
        /// </summary>
        [DispId(71)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RaiseStopEvent();
        /// <summary>
        /// Property accessors take vtable slots in declaration order after the methods, each setter
        /// right after its getter.
        /// </summary>
        [DispId(21)] int playerStatus { get; }
        [DispId(22)] bool playerTimerEnable { get; set; }
        [DispId(23)] short playerTimerInterval { get; set; }
        [DispId(24)] int playerPreviewType { get; set; }
        [DispId(25)] int playerAudioVolume { get; set; }
        [DispId(26)] short playerAudioBalance { get; set; }
        [DispId(32)] int videoWidth { get; }
        [DispId(33)] int videoHeight { get; }
        [DispId(34)] double videoFrameRate { get; }
        [DispId(35)] int videoDuration { get; }
        [DispId(36)] int videoBitrate { get; }
        [DispId(37)] int videoFramesCount { get; }
        [DispId(38)] int videoCurrentTime { get; }
        [DispId(39)] int videoCurrentFrame { get; }
        [DispId(40)] bool hasVideo { get; }
        [DispId(51)] int audioFrequency { get; }
        [DispId(52)] int audioChannels { get; }
        [DispId(53)] int audioBitrate { get; }
        [DispId(54)] int audioDuration { get; }
        [DispId(55)] int audioCurrentTime { get; }
        [DispId(56)] int audioCurrentSample { get; }
        [DispId(57)] bool hasAudio { get; }
        [DispId(70)] uint BackgroundColor { get; set; }
    }

    /// <summary>
    /// InterfaceIsIDispatch makes this a pure dispinterface: the server fires events through
    /// IDispatch::Invoke keyed only by DispId, so member order is irrelevant but the numbers 1–13
    /// must equal the ones the server fires.
    /// </summary>
    [ComImport()]
    [Guid("CCDE6E37-37E3-47B8-9059-D729E857FB30")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _IVideoPlayerEvents {
        
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnStop();

        /// <summary>
        /// Carries one int argument per firing, passed by value.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnTimer([In()] int nCurrentPercent);

        /// <summary>
        /// Both the key and the shift value arrive as plain ints; this interface declares no key or
        /// flag enum.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnKeyDown([In()] int KeyCode, [In()] int Shift);

        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnKeyUp([In()] int KeyCode, [In()] int Shift);

        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnKeyPress([In()] int KeyCode);

        /// <summary>
        /// The mouse callbacks share the order Button, X, Y, Shift, except OnMouseMove, which has
        /// no Button; a handler that swaps these reads the wrong values.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnMouseDown([In()] int Button, [In()] int X, [In()] int Y, [In()] int Shift);

        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnMouseUp([In()] int Button, [In()] int X, [In()] int Y, [In()] int Shift);

        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnMouseMove([In()] int X, [In()] int Y, [In()] int Shift);

        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnDblClick([In()] int Button, [In()] int X, [In()] int Y, [In()] int Shift);

        /// <summary>
        /// Reports the new size as two ints, width first.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnResize([In()] int newWidth, [In()] int newHeight);

        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnLostFocus();

        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnGotFocus();

        /// <summary>
        /// The BSTR the server sends arrives in the handler as a managed string.
        /// </summary>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnDropFiles([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);
    }

    /// <summary>
    /// ComVisible(false) keeps these handler types out of what is exposed to COM; each must keep
    /// the parameter list of the _IVideoPlayerEvents method it serves for the runtime to pass the
    /// arguments through.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IVideoPlayerEvents_OnStopEventHandler();

    [ComVisible(false)]
    public delegate void _IVideoPlayerEvents_OnTimerEventHandler([In()] int nCurrentPercent);

    [ComVisible(false)]
    public delegate void _IVideoPlayerEvents_OnKeyDownEventHandler([In()] int KeyCode, [In()] int Shift);

    [ComVisible(false)]
    public delegate void _IVideoPlayerEvents_OnKeyUpEventHandler([In()] int KeyCode, [In()] int Shift);

    [ComVisible(false)]
    public delegate void _IVideoPlayerEvents_OnKeyPressEventHandler([In()] int KeyCode);

    /// <summary>
    /// Same four ints in the same order as OnMouseDown in _IVideoPlayerEvents.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IVideoPlayerEvents_OnMouseDownEventHandler([In()] int Button, [In()] int X, 
                                                                     [In()] int Y, [In()] int Shift);

    [ComVisible(false)]
    public delegate void _IVideoPlayerEvents_OnMouseUpEventHandler([In()] int Button, [In()] int X, 
                                                                   [In()] int Y, [In()] int Shift);

    /// <summary>
    /// Three ints, since OnMouseMove carries no button.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IVideoPlayerEvents_OnMouseMoveEventHandler([In()] int X, [In()] int Y, 
                                                                     [In()] int Shift);

    [ComVisible(false)]
    public delegate void _IVideoPlayerEvents_OnDblClickEventHandler([In()] int Button, [In()] int X, 
                                                                    [In()] int Y, [In()] int Shift);

    /// <summary>
    /// Width comes before height, as in the OnResize callback.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IVideoPlayerEvents_OnResizeEventHandler([In()] int newWidth, 
                                                                   [In()] int newHeight);

    [ComVisible(false)]
    public delegate void _IVideoPlayerEvents_OnLostFocusEventHandler();

    [ComVisible(false)]
    public delegate void _IVideoPlayerEvents_OnGotFocusEventHandler();

    /// <summary>
    /// The only handler with a marshalled string; the BStr attribute matches the callback's
    /// declaration so the runtime converts the incoming BSTR.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IVideoPlayerEvents_OnDropFilesEventHandler([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);
}
