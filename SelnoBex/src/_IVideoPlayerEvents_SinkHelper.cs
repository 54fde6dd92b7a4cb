/*
 * Receives event callbacks from a video player control through the _IVideoPlayerEvents interface
 * and relays each one to the delegate field of the same name. Each callback checks its own
 * delegate for null and, when none is set, returns without doing anything, so events nobody has
 * subscribed to are dropped silently. The delegate fields and the cookie are public and are filled
 * in from outside; apart from the constructor's reset, this class never assigns them.
 */
namespace SelnoBex
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// With ClassInterfaceType.None, COM clients see only the implemented event interface and no
    /// automatic class interface; FHidden hides the type in type library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _IVideoPlayerEvents_SinkHelper : _IVideoPlayerEvents
    {
        /// <summary>
        /// Cookie stored alongside the sink; the shown code only sets it to zero, so its value
        /// comes entirely from whoever assigns it later.
        /// </summary>
        public int m_dwCookie;
        public _IVideoPlayerEvents_OnDblClickEventHandler m_OnDblClickDelegate;
        public _IVideoPlayerEvents_OnDropFilesEventHandler m_OnDropFilesDelegate;
        public _IVideoPlayerEvents_OnGotFocusEventHandler m_OnGotFocusDelegate;
        public _IVideoPlayerEvents_OnKeyDownEventHandler m_OnKeyDownDelegate;
        public _IVideoPlayerEvents_OnKeyPressEventHandler m_OnKeyPressDelegate;
        public _IVideoPlayerEvents_OnKeyUpEventHandler m_OnKeyUpDelegate;
        public _IVideoPlayerEvents_OnLostFocusEventHandler m_OnLostFocusDelegate;
        public _IVideoPlayerEvents_OnMouseDownEventHandler m_OnMouseDownDelegate;
        public _IVideoPlayerEvents_OnMouseMoveEventHandler m_OnMouseMoveDelegate;
        public _IVideoPlayerEvents_OnMouseUpEventHandler m_OnMouseUpDelegate;
        public _IVideoPlayerEvents_OnResizeEventHandler m_OnResizeDelegate;
        public _IVideoPlayerEvents_OnStopEventHandler m_OnStopDelegate;
        public _IVideoPlayerEvents_OnTimerEventHandler m_OnTimerDelegate;

        /// <summary>
        /// The constructor is internal, so only code in this assembly can create sinks; every
        /// assignment here repeats the zero or null the runtime already gives new fields.
        /// </summary>
        internal _IVideoPlayerEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_OnStopDelegate = null;
            this.m_OnTimerDelegate = null;
            this.m_OnKeyDownDelegate = null;
            this.m_OnKeyUpDelegate = null;
            this.m_OnKeyPressDelegate = null;
            this.m_OnMouseDownDelegate = null;
            this.m_OnMouseUpDelegate = null;
            this.m_OnMouseMoveDelegate = null;
            this.m_OnDblClickDelegate = null;
            this.m_OnResizeDelegate = null;
            this.m_OnLostFocusDelegate = null;
            this.m_OnGotFocusDelegate = null;
            this.m_OnDropFilesDelegate = null;
        }

        /// <summary>
        /// Button, coordinates and shift state pass through unchanged; their units and bit encoding
        /// are whatever the control sends.
        /// </summary>
        public void OnDblClick(int button, int x, int y, int shift)
        {
            if (this.m_OnDblClickDelegate != null)
            {
                this.m_OnDblClickDelegate(button, x, y, shift);
            }
        }

        /// <summary>
        /// The file name is forwarded without any check, so an empty or null string reaches the
        /// handler as is.
        /// </summary>
        public void OnDropFiles(string fileName)
        {
            if (this.m_OnDropFilesDelegate != null)
            {
                this.m_OnDropFilesDelegate(fileName);
            }
        }

        public void OnGotFocus()
        {
            if (this.m_OnGotFocusDelegate != null)
            {
                this.m_OnGotFocusDelegate();
            }
        }

        /// <summary>
        /// Key down and key up carry the key code and shift state, while key press below carries a
        /// single character code.
        /// </summary>
        public void OnKeyDown(int keyCode, int shift)
        {
            if (this.m_OnKeyDownDelegate != null)
            {
                this.m_OnKeyDownDelegate(keyCode, shift);
            }
        }

        /// <summary>
        /// The character code stays an int and is not converted to a char before the handler sees
        /// it.
        /// </summary>
        public void OnKeyPress(int keyAscii)
        {
            if (this.m_OnKeyPressDelegate != null)
            {
                this.m_OnKeyPressDelegate(keyAscii);
            }
        }

        public void OnKeyUp(int keyCode, int shift)
        {
            if (this.m_OnKeyUpDelegate != null)
            {
                this.m_OnKeyUpDelegate(keyCode, shift);
            }
        }

        public void OnLostFocus()
        {
            if (this.m_OnLostFocusDelegate != null)
            {
                this.m_OnLostFocusDelegate();
            }
        }

        public void OnMouseDown(int button, int x, int y, int shift)
        {
            if (this.m_OnMouseDownDelegate != null)
            {
                this.m_OnMouseDownDelegate(button, x, y, shift);
            }
        }

        /// <summary>
        /// Unlike the other mouse events, the control passes no button on a move.
        /// </summary>
        public void OnMouseMove(int x, int y, int shift)
        {
            if (this.m_OnMouseMoveDelegate != null)
            {
                this.m_OnMouseMoveDelegate(x, y, shift);
            }
        }

        public void OnMouseUp(int button, int x, int y, int shift)
        {
            if (this.m_OnMouseUpDelegate != null)
            {
                this.m_OnMouseUpDelegate(button, x, y, shift);
            }
        }

        public void OnResize(int width, int height)
        {
            if (this.m_OnResizeDelegate != null)
            {
                this.m_OnResizeDelegate(width, height);
            }
        }

        public void OnStop()
        {
            if (this.m_OnStopDelegate != null)
            {
                this.m_OnStopDelegate();
            }
        }

        /// <summary>
        /// The percentage is forwarded without a range check, so a value outside 0 to 100 reaches
        /// the handler unchanged.
        /// </summary>
        public void OnTimer(int nCurrentPercent)
        {
            if (this.m_OnTimerDelegate != null)
            {
                this.m_OnTimerDelegate(nCurrentPercent);
            }
        }
    }
}
