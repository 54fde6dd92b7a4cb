/*
 * Receives video player callbacks through the _IVideoPlayerEvents interface and turns each one
 * into an event on the parent AxVideoPlayer. Each method packs its arguments into a new
 * event-argument object and calls the matching Raise method on the parent, passing the parent as
 * the sender. Handlers therefore see the control, not this forwarding object, as the source. The
 * only shared state is the parent reference set in the constructor.
 */
using System.Runtime.InteropServices;

namespace AxSelnoBex
{
    /// <summary>
    /// ClassInterfaceType.None stops COM from generating a class interface, so callers reach this
    /// object only through the interfaces it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxVideoPlayerEventMulticaster :
        SelnoBex._IVideoPlayerEvents
    {
        /// <summary>
        /// Every callback goes through this reference without a null check, so a null parent makes
        /// each callback throw a NullReferenceException.
        /// </summary>
        private AxVideoPlayer parent;

        public AxVideoPlayerEventMulticaster(AxVideoPlayer parent)
        {
            this.parent = parent;
        }

        /// <summary>
        /// OnStop, OnLostFocus and OnGotFocus carry no data, so each call passes a fresh empty
        /// EventArgs.
        /// </summary>
        public virtual void OnStop()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnStop(parent, e);
        }

        /// <summary>
        /// The percentage is passed on unchanged, with no range check.
        /// </summary>
        public virtual void OnTimer(int nCurrentPercent)
        {
            _IVideoPlayerEvents_OnTimerEvent e = new _IVideoPlayerEvents_OnTimerEvent(nCurrentPercent);
            parent.RaiseOnOnTimer(parent, e);
        }

        public virtual void OnKeyDown(int keyCode, int shift)
        {
            _IVideoPlayerEvents_OnKeyDownEvent e = new _IVideoPlayerEvents_OnKeyDownEvent(keyCode, shift);
            parent.RaiseOnOnKeyDown(parent, e);
        }

        public virtual void OnKeyUp(int keyCode, int shift)
        {
            _IVideoPlayerEvents_OnKeyUpEvent e = new _IVideoPlayerEvents_OnKeyUpEvent(keyCode, shift);
            parent.RaiseOnOnKeyUp(parent, e);
        }

        public virtual void OnKeyPress(int keyCode)
        {
            _IVideoPlayerEvents_OnKeyPressEvent e = new _IVideoPlayerEvents_OnKeyPressEvent(keyCode);
            parent.RaiseOnOnKeyPress(parent, e);
        }

        /// <summary>
        /// OnMouseDown, OnMouseUp and OnDblClick build their arguments in the same order: button,
        /// x, y, shift.
        /// </summary>
        public virtual void OnMouseDown(int button, int x, int y, int shift)
        {
            _IVideoPlayerEvents_OnMouseDownEvent e = new _IVideoPlayerEvents_OnMouseDownEvent(button, x, y, shift);
            parent.RaiseOnOnMouseDown(parent, e);
        }

        public virtual void OnMouseUp(int button, int x, int y, int shift)
        {
            _IVideoPlayerEvents_OnMouseUpEvent e = new _IVideoPlayerEvents_OnMouseUpEvent(button, x, y, shift);
            parent.RaiseOnOnMouseUp(parent, e);
        }

        public virtual void OnMouseMove(int x, int y, int shift)
        {
            _IVideoPlayerEvents_OnMouseMoveEvent e = new _IVideoPlayerEvents_OnMouseMoveEvent(x, y, shift);
            parent.RaiseOnOnMouseMove(parent, e);
        }

        public virtual void OnDblClick(int button, int x, int y, int shift)
        {
            _IVideoPlayerEvents_OnDblClickEvent e = new _IVideoPlayerEvents_OnDblClickEvent(button, x, y, shift);
            parent.RaiseOnOnDblClick(parent, e);
        }

        public virtual void OnResize(int newWidth, int newHeight)
        {
            _IVideoPlayerEvents_OnResizeEvent e = new _IVideoPlayerEvents_OnResizeEvent(newWidth, newHeight);
            parent.RaiseOnOnResize(parent, e);
        }

        public virtual void OnLostFocus()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnLostFocus(parent, e);
        }

        public virtual void OnGotFocus()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnGotFocus(parent, e);
        }

        /// <summary>
        /// The file name is passed on as received, so a null name reaches the handlers.
        /// </summary>
        public virtual void OnDropFiles(string fileName)
        {
            _IVideoPlayerEvents_OnDropFilesEvent e = new _IVideoPlayerEvents_OnDropFilesEvent(fileName);
            parent.RaiseOnOnDropFiles(parent, e);
        }
    }
}
