/*
 * Two sink classes receive COM event calls and pass each one on to a delegate stored in a public
 * field. Each event method checks its own delegate field and calls it with the same arguments if
 * it is set, or returns without doing anything if it is null. The class attributes use
 * ClassInterfaceType.None, so no class interface is generated and the event interface each class
 * implements is what COM sees; FHidden marks the type as hidden in the type library. The
 * constructors are internal, so only code in this assembly can create a sink, and every sink
 * starts with all delegates null and a cookie of zero.
 */
#pragma warning disable 1591

namespace JalviZa
{
    /// <summary>
    /// Support class for the _IMediaEventConnectorEvents event sink
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _IMediaEventConnectorEvents_SinkHelper : _IMediaEventConnectorEvents
    {

        /// <summary>
        /// Each delegate field matches one event method. Because these are plain fields rather than
        /// events, assigning a new delegate replaces the old one; combining delegates is the way to
        /// have more than one handler.
        /// </summary>
        public _IMediaEventConnectorEvents_OnAudioBlockEventHandler m_OnAudioBlockDelegate;

        public _IMediaEventConnectorEvents_OnVideoBlockEventHandler m_OnVideoBlockDelegate;

        public _IMediaEventConnectorEvents_OnChangeParamsEventHandler m_OnChangeParamsDelegate;

        public _IMediaEventConnectorEvents_OnEncodeBlockEventHandler m_OnEncodeBlockDelegate;

        /// <summary>
        /// Starts at zero; the event provider stores here the cookie that Advise returned, and
        /// passes it back to Unadvise when the handler is removed.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// pData is passed on by reference, so the handler sees the same storage location the
        /// caller supplied, and any write the handler makes to it reaches the caller. Size is
        /// passed on unchanged.
        /// </summary>
        public void OnAudioBlock(ref byte pData, int Size)
        {
            if ((this.m_OnAudioBlockDelegate != null))
            {
                this.m_OnAudioBlockDelegate(ref pData, Size);
                return;
            }
        }

        public void OnVideoBlock(ref byte pData, int Size)
        {
            if ((this.m_OnVideoBlockDelegate != null))
            {
                this.m_OnVideoBlockDelegate(ref pData, Size);
                return;
            }
        }

        /// <summary>
        /// This event has no arguments, so the handler receives only the call itself.
        /// </summary>
        public void OnChangeParams()
        {
            if ((this.m_OnChangeParamsDelegate != null))
            {
                this.m_OnChangeParamsDelegate();
                return;
            }
        }

        /// <summary>
        /// The fps value reaches the handler exactly as received, with no rounding or range check.
        /// </summary>
        public void OnEncodeBlock(double fps)
        {
            if ((this.m_OnEncodeBlockDelegate != null))
            {
                this.m_OnEncodeBlockDelegate(fps);
                return;
            }
        }
        /// <summary>
        /// The constructor resets every field explicitly, so any event that arrives before a
        /// handler is assigned is ignored.
        /// </summary>
        internal _IMediaEventConnectorEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_OnAudioBlockDelegate = null;
            this.m_OnVideoBlockDelegate = null;
            this.m_OnChangeParamsDelegate = null;
            this.m_OnEncodeBlockDelegate = null;
        }
    }

    /// <summary>
    /// Support class for the _IVideoDxCaptureEvents event sink
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _IVideoDxCaptureEvents_SinkHelper : _IVideoDxCaptureEvents
    {

        /// <summary>
        /// These fields follow the same pattern as the sink above: one delegate per event method,
        /// and null means the event is ignored.
        /// </summary>
        public _IVideoDxCaptureEvents_DeviceStatusEventEventHandler m_DeviceStatusEventDelegate;

        public _IVideoDxCaptureEvents_FpsEventEventHandler m_FpsEventDelegate;

        public _IVideoDxCaptureEvents_KeyDownEventHandler m_KeyDownDelegate;

        public _IVideoDxCaptureEvents_KeyUpEventHandler m_KeyUpDelegate;

        public _IVideoDxCaptureEvents_MouseDownEventHandler m_MouseDownDelegate;

        public _IVideoDxCaptureEvents_MouseUpEventHandler m_MouseUpDelegate;

        public _IVideoDxCaptureEvents_DblClkEventHandler m_DblClkDelegate;

        public _IVideoDxCaptureEvents_MouseMoveEventHandler m_MouseMoveDelegate;

        /// <summary>
        /// The constructor sets this to zero; no method in this class reads or writes it after
        /// that.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// statusDescription is passed on as received, including when it is null, so handlers must
        /// allow for that case.
        /// </summary>
        public void DeviceStatusEvent(int statusCode, string statusDescription)
        {
            if ((this.m_DeviceStatusEventDelegate != null))
            {
                this.m_DeviceStatusEventDelegate(statusCode, statusDescription);
                return;
            }
        }

        public void FpsEvent(double fps)
        {
            if ((this.m_FpsEventDelegate != null))
            {
                this.m_FpsEventDelegate(fps);
                return;
            }
        }

        /// <summary>
        /// KeyCode and Shift are passed on as raw integers with no translation; KeyUp forwards them
        /// the same way.
        /// </summary>
        public void KeyDown(int KeyCode, int Shift)
        {
            if ((this.m_KeyDownDelegate != null))
            {
                this.m_KeyDownDelegate(KeyCode, Shift);
                return;
            }
        }

        public void KeyUp(int KeyCode, int Shift)
        {
            if ((this.m_KeyUpDelegate != null))
            {
                this.m_KeyUpDelegate(KeyCode, Shift);
                return;
            }
        }

        /// <summary>
        /// The button, Shift and the x and y coordinates are passed on in the order received;
        /// MouseUp and MouseMove forward the same four values.
        /// </summary>
        public void MouseDown(int button, int Shift, int x, int y)
        {
            if ((this.m_MouseDownDelegate != null))
            {
                this.m_MouseDownDelegate(button, Shift, x, y);
                return;
            }
        }

        public void MouseUp(int button, int Shift, int x, int y)
        {
            if ((this.m_MouseUpDelegate != null))
            {
                this.m_MouseUpDelegate(button, Shift, x, y);
                return;
            }
        }

        public void DblClk()
        {
            if ((this.m_DblClkDelegate != null))
            {
                this.m_DblClkDelegate();
                return;
            }
        }

        public void MouseMove(int button, int Shift, int x, int y)
        {
            if ((this.m_MouseMoveDelegate != null))
            {
                this.m_MouseMoveDelegate(button, Shift, x, y);
                return;
            }
        }
        /// <summary>
        /// Every delegate starts null, so a new sink ignores all eight events until a caller
        /// assigns handlers.
        /// </summary>
        internal _IVideoDxCaptureEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_DeviceStatusEventDelegate = null;
            this.m_FpsEventDelegate = null;
            this.m_KeyDownDelegate = null;
            this.m_KeyUpDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_MouseUpDelegate = null;
            this.m_DblClkDelegate = null;
            this.m_MouseMoveDelegate = null;
        }
    }
}
