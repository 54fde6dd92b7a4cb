/*
 * Declares handler delegate types for the video player's ten events, from timer through key,
 * mouse, double-click and resize to dropped files. Each one takes the sender as object and a
 * second argument typed to its own event's argument class. A method subscribed to one of these
 * events must have exactly that shape.
 */
namespace AxSelnoBex
{
    public delegate void _IVideoPlayerEvents_OnTimerEventHandler(object sender, _IVideoPlayerEvents_OnTimerEvent e);

    public delegate void _IVideoPlayerEvents_OnKeyDownEventHandler(object sender, _IVideoPlayerEvents_OnKeyDownEvent e);

    public delegate void _IVideoPlayerEvents_OnKeyUpEventHandler(object sender, _IVideoPlayerEvents_OnKeyUpEvent e);

    public delegate void _IVideoPlayerEvents_OnKeyPressEventHandler(object sender, _IVideoPlayerEvents_OnKeyPressEvent e);

    public delegate void _IVideoPlayerEvents_OnMouseDownEventHandler(object sender, _IVideoPlayerEvents_OnMouseDownEvent e);

    public delegate void _IVideoPlayerEvents_OnMouseUpEventHandler(object sender, _IVideoPlayerEvents_OnMouseUpEvent e);

    public delegate void _IVideoPlayerEvents_OnMouseMoveEventHandler(object sender, _IVideoPlayerEvents_OnMouseMoveEvent e);

    public delegate void _IVideoPlayerEvents_OnDblClickEventHandler(object sender, _IVideoPlayerEvents_OnDblClickEvent e);

    public delegate void _IVideoPlayerEvents_OnResizeEventHandler(object sender, _IVideoPlayerEvents_OnResizeEvent e);

    public delegate void _IVideoPlayerEvents_OnDropFilesEventHandler(object sender, _IVideoPlayerEvents_OnDropFilesEvent e);
}
