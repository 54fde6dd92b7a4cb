#pragma warning disable CS0465
namespace SelnoBex
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Because of ComImport and CoClass, `new VideoPlayer()` compiles to creating VideoPlayerClass
    /// and returns it as this interface.
    /// </summary>
    [ComImport, Guid("5C3347BD-739E-4432-B407-77F168AE732E"), CoClass(typeof(VideoPlayerClass))]
    public interface VideoPlayer : IVideoPlayer, _IVideoPlayerEvents_Event
    {
    }

    /// <summary>
    /// ComEventInterface names _IVideoPlayerEvents as the source interface. It also names the
    /// provider class that carries out add and remove when code subscribes through this interface.
    /// </summary>
    [ComEventInterface(typeof(_IVideoPlayerEvents), typeof(_IVideoPlayerEvents_EventProvider)), TypeLibType(16), ComVisible(false)]
    public interface _IVideoPlayerEvents_Event
    {
        event _IVideoPlayerEvents_OnStopEventHandler OnStop;
        event _IVideoPlayerEvents_OnTimerEventHandler OnTimer;
        event _IVideoPlayerEvents_OnKeyDownEventHandler OnKeyDown;
        event _IVideoPlayerEvents_OnKeyUpEventHandler OnKeyUp;
        event _IVideoPlayerEvents_OnKeyPressEventHandler OnKeyPress;
        event _IVideoPlayerEvents_OnMouseDownEventHandler OnMouseDown;
        event _IVideoPlayerEvents_OnMouseUpEventHandler OnMouseUp;
        event _IVideoPlayerEvents_OnMouseMoveEventHandler OnMouseMove;
        event _IVideoPlayerEvents_OnDblClickEventHandler OnDblClick;
        event _IVideoPlayerEvents_OnResizeEventHandler OnResize;
        event _IVideoPlayerEvents_OnLostFocusEventHandler OnLostFocus;
        event _IVideoPlayerEvents_OnGotFocusEventHandler OnGotFocus;
        event _IVideoPlayerEvents_OnDropFilesEventHandler OnDropFiles;
    }

    internal sealed partial class _IVideoPlayerEvents_EventProvider
    {
        /// <summary>
        /// Explicit, so these events bind only through the _IVideoPlayerEvents_Event interface that
        /// ComEventInterface points the runtime at.
        /// </summary>
        event _IVideoPlayerEvents_OnStopEventHandler _IVideoPlayerEvents_Event.OnStop { add { add_OnStop(value); } remove { remove_OnStop(value); } }
        event _IVideoPlayerEvents_OnTimerEventHandler _IVideoPlayerEvents_Event.OnTimer { add { add_OnTimer(value); } remove { remove_OnTimer(value); } }
        event _IVideoPlayerEvents_OnKeyDownEventHandler _IVideoPlayerEvents_Event.OnKeyDown { add { add_OnKeyDown(value); } remove { remove_OnKeyDown(value); } }
        event _IVideoPlayerEvents_OnKeyUpEventHandler _IVideoPlayerEvents_Event.OnKeyUp { add { add_OnKeyUp(value); } remove { remove_OnKeyUp(value); } }
        event _IVideoPlayerEvents_OnKeyPressEventHandler _IVideoPlayerEvents_Event.OnKeyPress { add { add_OnKeyPress(value); } remove { remove_OnKeyPress(value); } }
        event _IVideoPlayerEvents_OnMouseDownEventHandler _IVideoPlayerEvents_Event.OnMouseDown { add { add_OnMouseDown(value); } remove { remove_OnMouseDown(value); } }
        event _IVideoPlayerEvents_OnMouseUpEventHandler _IVideoPlayerEvents_Event.OnMouseUp { add { add_OnMouseUp(value); } remove { remove_OnMouseUp(value); } }
        event _IVideoPlayerEvents_OnMouseMoveEventHandler _IVideoPlayerEvents_Event.OnMouseMove { add { add_OnMouseMove(value); } remove { remove_OnMouseMove(value); } }
        event _IVideoPlayerEvents_OnDblClickEventHandler _IVideoPlayerEvents_Event.OnDblClick { add { add_OnDblClick(value); } remove { remove_OnDblClick(value); } }
        event _IVideoPlayerEvents_OnResizeEventHandler _IVideoPlayerEvents_Event.OnResize { add { add_OnResize(value); } remove { remove_OnResize(value); } }
        event _IVideoPlayerEvents_OnLostFocusEventHandler _IVideoPlayerEvents_Event.OnLostFocus { add { add_OnLostFocus(value); } remove { remove_OnLostFocus(value); } }
        event _IVideoPlayerEvents_OnGotFocusEventHandler _IVideoPlayerEvents_Event.OnGotFocus { add { add_OnGotFocus(value); } remove { remove_OnGotFocus(value); } }
        event _IVideoPlayerEvents_OnDropFilesEventHandler _IVideoPlayerEvents_Event.OnDropFiles { add { add_OnDropFiles(value); } remove { remove_OnDropFiles(value); } }

        /// <summary>
        /// Takes a lock on this instance, then does nothing if the connection point is already
        /// null, as after an earlier run.
        /// </summary>
        private void Finalize()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                // Unadvise calls through the connection point, so it has to come before the
                // release below. With no try block, an exception here leaves both fields set.
                foreach (_IVideoPlayerEvents_SinkHelper helper in m_aEventSinkHelpers) m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                // Drops the runtime wrapper's reference to the connection point, which is why the
                // field is nulled right after.
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
