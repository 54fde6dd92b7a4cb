#pragma warning disable CS0465
namespace JalviZa
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Because of the CoClass attribute, new VideoDxCapture() creates a VideoDxCaptureClass object.
    /// One reference then serves both the IVideoDxCapture calls and event subscription.
    /// </summary>
    [ComImport, Guid("4F3B2976-C789-41D9-91B7-3AA601E0B072"), CoClass(typeof(VideoDxCaptureClass))]
    public interface VideoDxCapture : IVideoDxCapture, _IVideoDxCaptureEvents_Event
    {
    }

    [ComImport, Guid("1E9B3144-77B9-490D-B005-E1FC80C48E4F"), CoClass(typeof(MediaEventConnectorClass))]
    public interface MediaEventConnector : IMediaEventConnector, _IMediaEventConnectorEvents_Event
    {
    }

    /// <summary>
    /// ComEventInterface ties this interface to the _IVideoDxCaptureEvents source interface and
    /// names the provider class that implements it. TypeLibType(16) is the FHidden flag, and
    /// ComVisible(false) keeps the interface out of COM.
    /// </summary>
    [ComEventInterface(typeof(_IVideoDxCaptureEvents), typeof(_IVideoDxCaptureEvents_EventProvider)), TypeLibType(16), ComVisible(false)]
    public interface _IVideoDxCaptureEvents_Event
    {
        event _IVideoDxCaptureEvents_DblClkEventHandler DblClk;
        event _IVideoDxCaptureEvents_DeviceStatusEventEventHandler DeviceStatusEvent;
        event _IVideoDxCaptureEvents_FpsEventEventHandler FpsEvent;
        event _IVideoDxCaptureEvents_KeyDownEventHandler KeyDown;
        event _IVideoDxCaptureEvents_KeyUpEventHandler KeyUp;
        event _IVideoDxCaptureEvents_MouseDownEventHandler MouseDown;
        event _IVideoDxCaptureEvents_MouseMoveEventHandler MouseMove;
        event _IVideoDxCaptureEvents_MouseUpEventHandler MouseUp;
    }

    [ComEventInterface(typeof(_IMediaEventConnectorEvents), typeof(_IMediaEventConnectorEvents_EventProvider)), TypeLibType(16), ComVisible(false)]
    public interface _IMediaEventConnectorEvents_Event
    {
        event _IMediaEventConnectorEvents_OnAudioBlockEventHandler OnAudioBlock;
        event _IMediaEventConnectorEvents_OnChangeParamsEventHandler OnChangeParams;
        event _IMediaEventConnectorEvents_OnEncodeBlockEventHandler OnEncodeBlock;
        event _IMediaEventConnectorEvents_OnVideoBlockEventHandler OnVideoBlock;
    }

    internal sealed partial class _IVideoDxCaptureEvents_EventProvider
    {
        /// <summary>
        /// Each explicit event forwards += to its add_ method and -= to its remove_ method. No
        /// delegate field is kept here for any of the eight events.
        /// </summary>
        event _IVideoDxCaptureEvents_DblClkEventHandler _IVideoDxCaptureEvents_Event.DblClk { add { add_DblClk(value); } remove { remove_DblClk(value); } }
        event _IVideoDxCaptureEvents_DeviceStatusEventEventHandler _IVideoDxCaptureEvents_Event.DeviceStatusEvent { add { add_DeviceStatusEvent(value); } remove { remove_DeviceStatusEvent(value); } }
        event _IVideoDxCaptureEvents_FpsEventEventHandler _IVideoDxCaptureEvents_Event.FpsEvent { add { add_FpsEvent(value); } remove { remove_FpsEvent(value); } }
        event _IVideoDxCaptureEvents_KeyDownEventHandler _IVideoDxCaptureEvents_Event.KeyDown { add { add_KeyDown(value); } remove { remove_KeyDown(value); } }
        event _IVideoDxCaptureEvents_KeyUpEventHandler _IVideoDxCaptureEvents_Event.KeyUp { add { add_KeyUp(value); } remove { remove_KeyUp(value); } }
        event _IVideoDxCaptureEvents_MouseDownEventHandler _IVideoDxCaptureEvents_Event.MouseDown { add { add_MouseDown(value); } remove { remove_MouseDown(value); } }
        event _IVideoDxCaptureEvents_MouseMoveEventHandler _IVideoDxCaptureEvents_Event.MouseMove { add { add_MouseMove(value); } remove { remove_MouseMove(value); } }
        event _IVideoDxCaptureEvents_MouseUpEventHandler _IVideoDxCaptureEvents_Event.MouseUp { add { add_MouseUp(value); } remove { remove_MouseUp(value); } }

        private void Finalize()
        {
            // Locking the provider instance keeps this teardown from running at the same time as
            // other code that locks the same object.
            lock (this)
            {
                // A null connection point means nothing was connected or teardown already ran, so
                // a second call returns without touching the sinks.
                if (m_ConnectionPoint == null) return;
                // Each sink helper keeps the cookie it was advised with, and Unadvise needs that
                // exact cookie. This loop must run before the connection point is released on the
                // next line.
                foreach (_IVideoDxCaptureEvents_SinkHelper helper in m_aEventSinkHelpers) m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                // Clearing both fields after the release sends later calls to the early return
                // above instead of reaching a released object.
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _IMediaEventConnectorEvents_EventProvider
    {
        event _IMediaEventConnectorEvents_OnAudioBlockEventHandler _IMediaEventConnectorEvents_Event.OnAudioBlock { add { add_OnAudioBlock(value); } remove { remove_OnAudioBlock(value); } }
        event _IMediaEventConnectorEvents_OnChangeParamsEventHandler _IMediaEventConnectorEvents_Event.OnChangeParams { add { add_OnChangeParams(value); } remove { remove_OnChangeParams(value); } }
        event _IMediaEventConnectorEvents_OnEncodeBlockEventHandler _IMediaEventConnectorEvents_Event.OnEncodeBlock { add { add_OnEncodeBlock(value); } remove { remove_OnEncodeBlock(value); } }
        event _IMediaEventConnectorEvents_OnVideoBlockEventHandler _IMediaEventConnectorEvents_Event.OnVideoBlock { add { add_OnVideoBlock(value); } remove { remove_OnVideoBlock(value); } }

        /// <summary>
        /// Uses the same teardown as the video provider: unadvise every media event sink by its
        /// cookie, release the point, then clear both fields so a repeat call returns early.
        /// </summary>
        private void Finalize()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_IMediaEventConnectorEvents_SinkHelper helper in m_aEventSinkHelpers) m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
