/*
 * Declares the managed face of the viewer control. VideoView combines the IVideoView members with
 * the _IVideoViewEvents_Event events, and its CoClass attribute makes new VideoView() create a
 * VideoViewClass. ComEventInterface ties the events interface to _IVideoViewEvents_EventProvider,
 * whose explicit accessors here forward each subscribe or unsubscribe to its add_ or remove_
 * method, which advises or unadvises a sink on the control's connection point.
 */
namespace EvsaTor
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the same as IVideoView's, so this interface and IVideoView share one COM
    /// identity.
    /// </summary>
    [ComImport, Guid("1BF4DEE2-9518-4356-AA36-A8DD49FB5696"), CoClass(typeof(VideoViewClass))]
    public interface VideoView : IVideoView, _IVideoViewEvents_Event
    {
    }

    /// <summary>
    /// FHidden and ComVisible(false) keep this event interface out of COM, so only managed callers
    /// subscribe through it.
    /// </summary>
    [ComEventInterface(typeof(_IVideoViewEvents), typeof(_IVideoViewEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _IVideoViewEvents_Event
    {
        event _IVideoViewEvents_OnKeyDownEventHandler OnKeyDown;
        event _IVideoViewEvents_OnKeyUpEventHandler OnKeyUp;
        event _IVideoViewEvents_OnKeyPressEventHandler OnKeyPress;
        event _IVideoViewEvents_OnMouseDownEventHandler OnMouseDown;
        event _IVideoViewEvents_OnMouseUpEventHandler OnMouseUp;
        event _IVideoViewEvents_OnMouseMoveEventHandler OnMouseMove;
        event _IVideoViewEvents_OnDblClickEventHandler OnDblClick;
    }

    internal sealed partial class _IVideoViewEvents_EventProvider
    {
        /// <summary>
        /// Each accessor is explicit, so the events are reachable only through the
        /// _IVideoViewEvents_Event interface. Each add or remove goes straight to the provider's
        /// method for that event.
        /// </summary>
        event _IVideoViewEvents_OnKeyDownEventHandler _IVideoViewEvents_Event.OnKeyDown { add { add_OnKeyDown(value); } remove { remove_OnKeyDown(value); } }
        event _IVideoViewEvents_OnKeyUpEventHandler _IVideoViewEvents_Event.OnKeyUp { add { add_OnKeyUp(value); } remove { remove_OnKeyUp(value); } }
        event _IVideoViewEvents_OnKeyPressEventHandler _IVideoViewEvents_Event.OnKeyPress { add { add_OnKeyPress(value); } remove { remove_OnKeyPress(value); } }
        event _IVideoViewEvents_OnMouseDownEventHandler _IVideoViewEvents_Event.OnMouseDown { add { add_OnMouseDown(value); } remove { remove_OnMouseDown(value); } }
        event _IVideoViewEvents_OnMouseUpEventHandler _IVideoViewEvents_Event.OnMouseUp { add { add_OnMouseUp(value); } remove { remove_OnMouseUp(value); } }
        event _IVideoViewEvents_OnMouseMoveEventHandler _IVideoViewEvents_Event.OnMouseMove { add { add_OnMouseMove(value); } remove { remove_OnMouseMove(value); } }
        event _IVideoViewEvents_OnDblClickEventHandler _IVideoViewEvents_Event.OnDblClick { add { add_OnDblClick(value); } remove { remove_OnDblClick(value); } }
    }
}
