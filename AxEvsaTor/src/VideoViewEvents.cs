/*
 * Defines argument holders for key down, key up, key press, mouse down, mouse up, mouse move and
 * double-click notifications, plus one delegate type per holder. Each constructor copies its
 * parameters straight into public mutable fields, and a handler receives the holder as the
 * delegate's second parameter.
 */
namespace AxEvsaTor
{


    /// <summary>
    /// Fields are public and writable, so when one instance is passed to a multicast delegate,
    /// later handlers see any change an earlier handler made.
    /// </summary>
    public class _IVideoViewEvents_OnKeyDownEvent
    {

        public int keyCode;

        /// <summary>
        /// shift is stored exactly as given, with no range or flag check, so any int passes
        /// through.
        /// </summary>
        public int shift;

        public _IVideoViewEvents_OnKeyDownEvent(int keyCode, int shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    public class _IVideoViewEvents_OnKeyUpEvent
    {

        public int keyCode;

        public int shift;

        public _IVideoViewEvents_OnKeyUpEvent(int keyCode, int shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    /// <summary>
    /// Unlike the down and up holders, key press carries only keyCode and no shift value.
    /// </summary>
    public class _IVideoViewEvents_OnKeyPressEvent
    {

        public int keyCode;

        public _IVideoViewEvents_OnKeyPressEvent(int keyCode)
        {
            this.keyCode = keyCode;
        }
    }
    public class _IVideoViewEvents_OnMouseDownEvent
    {

        public int button;

        public int x;

        public int y;

        public int shift;

        public _IVideoViewEvents_OnMouseDownEvent(int button, int x, int y, int shift)
        {
            this.button = button;
            this.x = x;
            this.y = y;
            this.shift = shift;
        }
    }

    public class _IVideoViewEvents_OnMouseUpEvent
    {

        public int button;

        public int x;

        public int y;

        public int shift;

        public _IVideoViewEvents_OnMouseUpEvent(int button, int x, int y, int shift)
        {
            this.button = button;
            this.x = x;
            this.y = y;
            this.shift = shift;
        }
    }

    /// <summary>
    /// Move has no button field, unlike mouse down, mouse up and double-click, which share the
    /// button, x, y, shift parameter order.
    /// </summary>
    public class _IVideoViewEvents_OnMouseMoveEvent
    {

        public int x;

        public int y;

        public int shift;

        public _IVideoViewEvents_OnMouseMoveEvent(int x, int y, int shift)
        {
            this.x = x;
            this.y = y;
            this.shift = shift;
        }
    }

    public class _IVideoViewEvents_OnDblClickEvent
    {

        public int button;

        public int x;

        public int y;

        public int shift;

        public _IVideoViewEvents_OnDblClickEvent(int button, int x, int y, int shift)
        {
            this.button = button;
            this.x = x;
            this.y = y;
            this.shift = shift;
        }
    }

    /// <summary>
    /// Each delegate pairs an untyped sender with one holder type, so a handler must cast sender
    /// itself to reach the source.
    /// </summary>
    public delegate void _IVideoViewEvents_OnDblClickEventHandler(object sender, _IVideoViewEvents_OnDblClickEvent e);

    public delegate void _IVideoViewEvents_OnKeyDownEventHandler(object sender, _IVideoViewEvents_OnKeyDownEvent e);

    public delegate void _IVideoViewEvents_OnKeyPressEventHandler(object sender, _IVideoViewEvents_OnKeyPressEvent e);

    public delegate void _IVideoViewEvents_OnKeyUpEventHandler(object sender, _IVideoViewEvents_OnKeyUpEvent e);

    public delegate void _IVideoViewEvents_OnMouseDownEventHandler(object sender, _IVideoViewEvents_OnMouseDownEvent e);

    public delegate void _IVideoViewEvents_OnMouseMoveEventHandler(object sender, _IVideoViewEvents_OnMouseMoveEvent e);

    public delegate void _IVideoViewEvents_OnMouseUpEventHandler(object sender, _IVideoViewEvents_OnMouseUpEvent e);
}
