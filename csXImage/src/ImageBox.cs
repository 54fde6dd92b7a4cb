/*
 * Declares the COM interop interfaces for the image box. ImageBox joins the empty IImageBox with
 * the eight events, and the ComEventInterface attribute routes each event's add and remove to
 * IImageBoxEvents_EventProvider, which connects sinks to the object's connection point.
 */
namespace csXImage
{
    using System.Runtime.InteropServices;

    [ComImport, Guid("E7D3A9F6-0073-4B22-A10B-E9CB52496620")]
    public interface IImageBox
    {
    }

    /// <summary>
    /// CoClass lets new ImageBox() create an ImageBoxClass instance.
    /// </summary>
    [ComImport, Guid("E7D3A9F6-0073-4B22-A10B-E9CB52496620"), CoClass(typeof(ImageBoxClass))]
    public interface ImageBox : IImageBox, IImageBoxEvents_Event
    {
    }

    [ComEventInterface(typeof(IImageBoxEvents), typeof(IImageBoxEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IImageBoxEvents_Event
    {
        event IImageBoxEvents_OnMouseMoveEventHandler OnMouseMove;
        event IImageBoxEvents_OnMouseUpEventHandler OnMouseUp;
        event IImageBoxEvents_OnMouseDownEventHandler OnMouseDown;
        event IImageBoxEvents_OnClickEventHandler OnClick;
        event IImageBoxEvents_OnDblClickEventHandler OnDblClick;
        event IImageBoxEvents_OnScrollEventHandler OnScroll;
        event IImageBoxEvents_OnAcquireEventHandler OnAcquire;
        event IImageBoxEvents_OnAcquireCancelEventHandler OnAcquireCancel;
    }
}
