/*
 * Declares the managed side of a COM video view control and the route events take back out of it.
 * IVideoView exposes the control's commands and properties by dispatch id. VideoViewClass is the
 * creatable COM class whose extern members the runtime forwards to the COM object.
 * _IVideoViewEvents is the dispatch-only interface through which the control raises keyboard and
 * mouse events. _IVideoViewEvents_SinkHelper implements that interface and relays each incoming
 * call to whichever delegate field has been set, and the delegate types at the end fix each
 * event's signature.
 */
namespace EvsaTor
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Hidden from type-library browsers and given no generated class interface, so COM sees it
    /// only through _IVideoViewEvents. All seven event methods follow one pattern: check their
    /// delegate field, then forward the arguments unchanged.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class _IVideoViewEvents_SinkHelper : _IVideoViewEvents
    {
        /// <summary>
        /// Public so code outside the class can combine or remove handlers. A multicast delegate
        /// stored here runs each attached handler in order when the event arrives.
        /// </summary>
        public _IVideoViewEvents_OnKeyDownEventHandler m_OnKeyDownDelegate;
        public _IVideoViewEvents_OnKeyUpEventHandler m_OnKeyUpDelegate;
        public _IVideoViewEvents_OnKeyPressEventHandler m_OnKeyPressDelegate;
        public _IVideoViewEvents_OnMouseDownEventHandler m_OnMouseDownDelegate;
        public _IVideoViewEvents_OnMouseUpEventHandler m_OnMouseUpDelegate;
        public _IVideoViewEvents_OnMouseMoveEventHandler m_OnMouseMoveDelegate;
        public _IVideoViewEvents_OnDblClickEventHandler m_OnDblClickDelegate;
        public int m_dwCookie;

        public void OnKeyDown(int keyCode, int shift)
        {
            // With no handler attached the call returns without doing anything, so events arriving
            // before anyone subscribes are dropped. An exception thrown by a handler propagates
            // out of this method to whatever raised the event.
            if (this.m_OnKeyDownDelegate != null)
            {
                this.m_OnKeyDownDelegate(keyCode, shift);
            }
        }

        public void OnKeyUp(int keyCode, int shift)
        {
            if (this.m_OnKeyUpDelegate != null)
            {
                this.m_OnKeyUpDelegate(keyCode, shift);
            }
        }

        public void OnKeyPress(int keyCode)
        {
            if (this.m_OnKeyPressDelegate != null)
            {
                this.m_OnKeyPressDelegate(keyCode);
            }
        }

        /// <summary>
        /// Button and shift arrive as the raw integers the control sent; no mapping to managed
        /// enumerations happens here, and the coordinates are passed through as given.
        /// </summary>
        public void OnMouseDown(int button, int x, int y, int shift)
        {
            if (this.m_OnMouseDownDelegate != null)
            {
                this.m_OnMouseDownDelegate(button, x, y, shift);
            }
        }

        public void OnMouseUp(int button, int x, int y, int shift)
        {
            if (this.m_OnMouseUpDelegate != null)
            {
                this.m_OnMouseUpDelegate(button, x, y, shift);
            }
        }

        public void OnMouseMove(int x, int y, int shift)
        {
            if (this.m_OnMouseMoveDelegate != null)
            {
                this.m_OnMouseMoveDelegate(x, y, shift);
            }
        }

        public void OnDblClick(int button, int x, int y, int shift)
        {
            if (this.m_OnDblClickDelegate != null)
            {
                this.m_OnDblClickDelegate(button, x, y, shift);
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can create sinks. The fields are reset
        /// explicitly even though they already default to zero and null.
        /// </summary>
        internal _IVideoViewEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_OnKeyDownDelegate = null;
            this.m_OnKeyUpDelegate = null;
            this.m_OnKeyPressDelegate = null;
            this.m_OnMouseDownDelegate = null;
            this.m_OnMouseUpDelegate = null;
            this.m_OnMouseMoveDelegate = null;
            this.m_OnDblClickDelegate = null;
        }
    }

    /// <summary>
    /// Dual interface, so calls can bind through the vtable in declaration order or through
    /// IDispatch by the DispIds below. Reordering members or changing ids would break one of those
    /// two paths.
    /// </summary>
    [ComImport, Guid("1BF4DEE2-9518-4356-AA36-A8DD49FB5696"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IVideoView
    {
        /// <summary>
        /// Both strings are marshaled as BSTRs for the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(100)]
        void Register([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Password);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(101)]
        void Start([In] int Width, [In] int Height);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(102)]
        void Stop();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(103)]
        void Clear();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(104)]
        bool IsStarted();
        /// <summary>
        /// The array crosses as a SAFEARRAY passed by reference, so the control receives its
        /// element type and bounds along with the data.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(201)]
        void SendVideoArray([In] ref Array Array);
        /// <summary>
        /// Only a reference to a single byte crosses over, with no length. A caller passes the
        /// first element of its buffer by ref, and the control reads onward from that address.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(202)]
        void SendVideoArrayFast([In] ref byte Array);
        [DispId(1001)] int videoPreviewType { get; set; }
        [DispId(1002)] int videoWidth { get; }
        [DispId(1003)] int videoHeight { get; }
        [DispId(1004)] double videoAspect { get; set; }
        /// <summary>
        /// -501 is the standard dispatch id for a stock BackColor property. The colour travels
        /// packed into a 32-bit unsigned integer.
        /// </summary>
        [DispId(-501)] uint BackColor { get; set; }
    }

    /// <summary>
    /// Pure dispatch interface: the control raises events by calling IDispatch::Invoke with ids 1
    /// to 7. Each call is therefore matched to a sink method by DispId, not by name or declaration
    /// order.
    /// </summary>
    [ComImport, Guid("549EAEE4-35B9-4DC0-971F-00D69B9914F0"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _IVideoViewEvents
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void OnKeyDown([In] int KeyCode, [In] int Shift);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void OnKeyUp([In] int KeyCode, [In] int Shift);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void OnKeyPress([In] int KeyCode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void OnMouseDown([In] int Button, [In] int X, [In] int Y, [In] int Shift);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void OnMouseUp([In] int Button, [In] int X, [In] int Y, [In] int Shift);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void OnMouseMove([In] int X, [In] int Y, [In] int Shift);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        void OnDblClick([In] int Button, [In] int X, [In] int Y, [In] int Shift);
    }

    /// <summary>
    /// Creatable class whose extern members have no managed body; the runtime forwards each one to
    /// the underlying COM object. The ComSourceInterfaces string is a null-separated list ending in
    /// a double null, naming _IVideoViewEvents as the only event source.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("3C74D128-AB84-47E2-B0F7-2650D36A65D4"), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("EvsaTor._IVideoViewEvents\0\0")]
    public class VideoViewClass : IVideoView, VideoView, _IVideoViewEvents_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(100)]
        public virtual extern void Register([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Password);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(101)]
        public virtual extern void Start([In] int Width, [In] int Height);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(102)]
        public virtual extern void Stop();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(103)]
        public virtual extern void Clear();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(104)]
        public virtual extern bool IsStarted();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(201)]
        public virtual extern void SendVideoArray([In] ref Array Array);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(202)]
        public virtual extern void SendVideoArrayFast([In] ref byte Array);
        [DispId(1001)] public virtual extern int videoPreviewType { get; set; }
        [DispId(1002)] public virtual extern int videoWidth { get; }
        [DispId(1003)] public virtual extern int videoHeight { get; }
        [DispId(1004)] public virtual extern double videoAspect { get; set; }
        [DispId(-501)] public virtual extern uint BackColor { get; set; }
        /// <summary>
        /// These events are extern like the methods, so their add and remove logic comes from the
        /// runtime's handling of the COM event source rather than from a managed body.
        /// </summary>
        public virtual extern event _IVideoViewEvents_OnKeyDownEventHandler OnKeyDown;
        public virtual extern event _IVideoViewEvents_OnKeyUpEventHandler OnKeyUp;
        public virtual extern event _IVideoViewEvents_OnKeyPressEventHandler OnKeyPress;
        public virtual extern event _IVideoViewEvents_OnMouseDownEventHandler OnMouseDown;
        public virtual extern event _IVideoViewEvents_OnMouseUpEventHandler OnMouseUp;
        public virtual extern event _IVideoViewEvents_OnMouseMoveEventHandler OnMouseMove;
        public virtual extern event _IVideoViewEvents_OnDblClickEventHandler OnDblClick;
    }

    /// <summary>
    /// These delegate signatures mirror _IVideoViewEvents parameter for parameter.
    /// ComVisible(false) keeps them out of anything exported to COM.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IVideoViewEvents_OnDblClickEventHandler([In] int Button, [In] int X, [In] int Y, [In] int Shift);

    [ComVisible(false)]
    public delegate void _IVideoViewEvents_OnKeyDownEventHandler([In] int KeyCode, [In] int Shift);

    [ComVisible(false)]
    public delegate void _IVideoViewEvents_OnKeyPressEventHandler([In] int KeyCode);

    [ComVisible(false)]
    public delegate void _IVideoViewEvents_OnKeyUpEventHandler([In] int KeyCode, [In] int Shift);

    [ComVisible(false)]
    public delegate void _IVideoViewEvents_OnMouseDownEventHandler([In] int Button, [In] int X, [In] int Y, [In] int Shift);

    [ComVisible(false)]
    public delegate void _IVideoViewEvents_OnMouseMoveEventHandler([In] int X, [In] int Y, [In] int Shift);

    [ComVisible(false)]
    public delegate void _IVideoViewEvents_OnMouseUpEventHandler([In] int Button, [In] int X, [In] int Y, [In] int Shift);
}
