#pragma warning disable CS1591

namespace csXImage
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Because the interface is imported and dispatch-only, COM invokes these methods through
    /// IDispatch by DispId rather than by order or name, so the numbers below must keep matching
    /// the COM type library or events reach the wrong method.
    /// </summary>
    [ComImport()]
    [Guid("62E57FC3-1CCD-11D7-8344-00C1261173F0")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IImageBoxEvents
    {
        
        [DispId(1)]
        void OnMouseMove([In()] short ShiftState, [In()] int X, [In()] int Y);
        
        [DispId(2)]
        void OnMouseUp([In()] short Button, [In()] short ShiftState, [In()] int X, [In()] int Y);
        
        [DispId(3)]
        void OnMouseDown([In()] short Button, [In()] short ShiftState, [In()] int X, [In()] int Y);
        
        [DispId(4)]
        void OnClick();
        
        [DispId(5)]
        void OnDblClick();
        
        [DispId(6)]
        void OnScroll();
        
        [DispId(7)]
        void OnAcquire();
        
        [DispId(8)]
        void OnAcquireCancel();
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of what COM sees.
    /// </summary>
    [ComVisible(false)]
    public delegate void IImageBoxEvents_OnMouseMoveEventHandler([In()] short ShiftState, [In()] int X, [In()] int Y);

    [ComVisible(false)]
    public delegate void IImageBoxEvents_OnMouseUpEventHandler([In()] short Button, [In()] short ShiftState, [In()] int X, [In()] int Y);

    [ComVisible(false)]
    public delegate void IImageBoxEvents_OnMouseDownEventHandler([In()] short Button, [In()] short ShiftState, [In()] int X, [In()] int Y);

    [ComVisible(false)]
    public delegate void IImageBoxEvents_OnClickEventHandler();

    [ComVisible(false)]
    public delegate void IImageBoxEvents_OnDblClickEventHandler();

    [ComVisible(false)]
    public delegate void IImageBoxEvents_OnScrollEventHandler();

    [ComVisible(false)]
    public delegate void IImageBoxEvents_OnAcquireEventHandler();

    [ComVisible(false)]
    public delegate void IImageBoxEvents_OnAcquireCancelEventHandler();
}
