/*
 * Declares the event interface through which the native capture object reports device status,
 * frame rate, and mouse and keyboard input. Each event has a matching delegate, and managed code
 * subscribes to it through the coclass events.
 */
namespace JalviZa
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComVisible(false) keeps these delegates out of any exported type library; only managed
    /// subscribers use them.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IVideoDxCaptureEvents_DblClkEventHandler();

    /// <summary>
    /// The status code and its BSTR description arrive together, so a handler can log the text
    /// without mapping the codes itself.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IVideoDxCaptureEvents_DeviceStatusEventEventHandler(int statusCode, [MarshalAs(UnmanagedType.BStr)] string statusDescription);

    [ComVisible(false)]
    public delegate void _IVideoDxCaptureEvents_FpsEventEventHandler([In] double fps);

    /// <summary>
    /// Shift is passed through as a plain int; its bits are not decoded here.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IVideoDxCaptureEvents_KeyDownEventHandler([In] int KeyCode, [In] int Shift);

    [ComVisible(false)]
    public delegate void _IVideoDxCaptureEvents_KeyUpEventHandler([In] int KeyCode, [In] int Shift);

    /// <summary>
    /// The three mouse delegates share one signature, so a single method can be attached to
    /// MouseDown, MouseMove and MouseUp.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IVideoDxCaptureEvents_MouseDownEventHandler([In] int button, [In] int Shift, [In] int x, [In] int y);

    [ComVisible(false)]
    public delegate void _IVideoDxCaptureEvents_MouseMoveEventHandler([In] int button, [In] int Shift, [In] int x, [In] int y);

    [ComVisible(false)]
    public delegate void _IVideoDxCaptureEvents_MouseUpEventHandler([In] int button, [In] int Shift, [In] int x, [In] int y);

    /// <summary>
    /// Sink calls arrive through IDispatch by DispId. MouseMove is 8 although it is declared before
    /// MouseUp's 6, so declaration order here does not matter.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("DCBA4646-4BE2-4C5C-B055-9242A9A87A1A"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _IVideoDxCaptureEvents
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        void DblClk();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void DeviceStatusEvent(int statusCode, [MarshalAs(UnmanagedType.BStr)] string statusDescription);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void FpsEvent([In] double fps);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void KeyDown([In] int KeyCode, [In] int Shift);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void KeyUp([In] int KeyCode, [In] int Shift);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void MouseDown([In] int button, [In] int Shift, [In] int x, [In] int y);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        void MouseMove([In] int button, [In] int Shift, [In] int x, [In] int y);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void MouseUp([In] int button, [In] int Shift, [In] int x, [In] int y);
    }
}
