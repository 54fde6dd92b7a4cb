/*
 * Wraps a COM video view control, identified by its class id, as a Windows Forms control through
 * AxHost. AxHost creates the control, then calls AttachInterfaces to cast it to EvsaTor.IVideoView
 * and CreateSink to connect an AxVideoViewEventMulticaster to the control's event interface.
 * Properties and methods forward to that interface and throw InvalidActiveXStateException while it
 * is null. Events travel the other way: the control calls the multicaster, which wraps the
 * arguments in an event object and passes it to a RaiseOn method of the owning AxVideoView. That
 * method invokes whatever delegates were subscribed through the matching public event.
 */
namespace AxEvsaTor
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    
    
    /// <summary>
    /// The class id here and the string passed to the base constructor name the same COM class and
    /// must be kept identical, braces aside.
    /// </summary>
    [AxHost.ClsidAttribute("{3c74d128-ab84-47e2-b0f7-2650d36a65d4}")]
    [DefaultEvent("OnKeyDown")]
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    public class AxVideoView : AxHost
    {
        
        /// <summary>
        /// Typed interface to the hosted control. It stays null until AttachInterfaces succeeds,
        /// and every forwarding member tests it first.
        /// </summary>
        private EvsaTor.IVideoView ocx;
        
        /// <summary>
        /// Receives the control's event calls and routes them back into this instance. It is held
        /// in a field so it stays reachable for as long as the connection exists.
        /// </summary>
        private AxVideoViewEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Handle for the connection between the control and the multicaster. DetachSink uses it to
        /// disconnect.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// Each of the seven delegate fields holds the handler chain for one public event and is
        /// null when that event has no subscribers.
        /// </summary>
        private _IVideoViewEvents_OnKeyDownEventHandler _keyDownEvent;
        
        private _IVideoViewEvents_OnKeyUpEventHandler _keyUpEvent;
        
        private _IVideoViewEvents_OnKeyPressEventHandler _keyPressEvent;
        
        private _IVideoViewEvents_OnMouseDownEventHandler _mouseDownEvent;
        
        private _IVideoViewEvents_OnMouseUpEventHandler _mouseUpEvent;
        
        private _IVideoViewEvents_OnMouseMoveEventHandler _mouseMoveEvent;
        
        private _IVideoViewEvents_OnDblClickEventHandler _dblClickEvent;
        
        /// <summary>
        /// AxHost uses this class id to create the COM control. The typed interface is not
        /// available at this point, so ocx is still null.
        /// </summary>
        public AxVideoView() : 
                base("3c74d128-ab84-47e2-b0f7-2650d36a65d4")
        {
        }
        
        /// <summary>
        /// Hidden from designer serialization, so the designer does not emit an assignment for this
        /// property. It is only read or written at run time, once the control exists.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [DispId(1001)]
        public virtual int videoPreviewType
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("videoPreviewType", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.videoPreviewType;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("videoPreviewType", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.videoPreviewType = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [DispId(1002)]
        public virtual int videoWidth
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("videoWidth", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.videoWidth;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [DispId(1003)]
        public virtual int videoHeight
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("videoHeight", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.videoHeight;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [DispId(1004)]
        public virtual double videoAspect
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("videoAspect", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.videoAspect;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("videoAspect", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.videoAspect = value;
            }
        }
        
        [System.ComponentModel.BrowsableAttribute(true)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [DispId(-501)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        [System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)]
        public override System.Drawing.Color BackColor
        {
            get
            {
                // The control's value is used only when the control exists and AxHost reports its
                // properties as valid. Otherwise the base value is returned, so reading the color
                // never throws.
                if (((this.ocx != null) 
                            && this.PropsValid()))
                {
                    return GetColorFromOleColor(this.ocx.BackColor);
                }
                return base.BackColor;
            }
            set
            {
                // The base value is set first and in every case, so a color assigned before the
                // control exists is still kept by the host.
                base.BackColor = value;
                if ((this.ocx != null))
                {
                    this.ocx.BackColor = GetOleColorFromColor(value);
                }
            }
        }
        
        /// <summary>
        /// Each event uses explicit accessors over a private delegate field rather than a
        /// field-like event.
        /// </summary>
        public event _IVideoViewEvents_OnKeyDownEventHandler OnKeyDown
        {

            // Synchronized locks the instance for each add and remove, so two threads subscribing
            // at once cannot overwrite each other's result from Combine or Remove.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Combine with a null field returns the new handler alone, so the first
                // subscription needs no special case.
                this._keyDownEvent = ((_IVideoViewEvents_OnKeyDownEventHandler)(System.Delegate.Combine(this._keyDownEvent, value)));
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                // Remove returns null once the last handler is gone, and the Raise method then
                // does nothing.
                this._keyDownEvent = ((_IVideoViewEvents_OnKeyDownEventHandler)(System.Delegate.Remove(this._keyDownEvent, value)));
            }
        }
        
        public event _IVideoViewEvents_OnKeyUpEventHandler OnKeyUp
        {

            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this._keyUpEvent = ((_IVideoViewEvents_OnKeyUpEventHandler)(System.Delegate.Combine(this._keyUpEvent, value)));
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this._keyUpEvent = ((_IVideoViewEvents_OnKeyUpEventHandler)(System.Delegate.Remove(this._keyUpEvent, value)));
            }
        }
        
        public event _IVideoViewEvents_OnKeyPressEventHandler OnKeyPress
        {

            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this._keyPressEvent = ((_IVideoViewEvents_OnKeyPressEventHandler)(System.Delegate.Combine(this._keyPressEvent, value)));
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this._keyPressEvent = ((_IVideoViewEvents_OnKeyPressEventHandler)(System.Delegate.Remove(this._keyPressEvent, value)));
            }
        }
        
        public event _IVideoViewEvents_OnMouseDownEventHandler OnMouseDown
        {

            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this._mouseDownEvent = ((_IVideoViewEvents_OnMouseDownEventHandler)(System.Delegate.Combine(this._mouseDownEvent, value)));
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this._mouseDownEvent = ((_IVideoViewEvents_OnMouseDownEventHandler)(System.Delegate.Remove(this._mouseDownEvent, value)));
            }
        }
        
        public event _IVideoViewEvents_OnMouseUpEventHandler OnMouseUp
        {

            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this._mouseUpEvent = ((_IVideoViewEvents_OnMouseUpEventHandler)(System.Delegate.Combine(this._mouseUpEvent, value)));
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this._mouseUpEvent = ((_IVideoViewEvents_OnMouseUpEventHandler)(System.Delegate.Remove(this._mouseUpEvent, value)));
            }
        }
        
        public event _IVideoViewEvents_OnMouseMoveEventHandler OnMouseMove
        {

            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this._mouseMoveEvent = ((_IVideoViewEvents_OnMouseMoveEventHandler)(System.Delegate.Combine(this._mouseMoveEvent, value)));
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this._mouseMoveEvent = ((_IVideoViewEvents_OnMouseMoveEventHandler)(System.Delegate.Remove(this._mouseMoveEvent, value)));
            }
        }
        
        public event _IVideoViewEvents_OnDblClickEventHandler OnDblClick
        {

            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this._dblClickEvent = ((_IVideoViewEvents_OnDblClickEventHandler)(System.Delegate.Combine(this._dblClickEvent, value)));
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this._dblClickEvent = ((_IVideoViewEvents_OnDblClickEventHandler)(System.Delegate.Remove(this._dblClickEvent, value)));
            }
        }
        
        /// <summary>
        /// Passes both strings straight to the control; nothing is checked or stored on this side.
        /// </summary>
        public virtual void Register(string name, string password)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Register", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Register(name, password);
        }
        
        /// <summary>
        /// The width and height go to the control unchanged; this wrapper does not compare them
        /// with videoWidth or videoHeight.
        /// </summary>
        public virtual void Start(int width, int height)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Start", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Start(width, height);
        }
        
        public virtual void Stop()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Stop", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Stop();
        }
        
        public virtual void Clear()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Clear", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Clear();
        }
        
        /// <summary>
        /// The answer comes from the control each time; no started state is kept on this side.
        /// </summary>
        public virtual bool IsStarted()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("IsStarted", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.IsStarted();
        }
        
        /// <summary>
        /// The array is passed by reference, so the control may replace the caller's variable with
        /// another array.
        /// </summary>
        public virtual void SendVideoArray(ref System.Array array)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SendVideoArray", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SendVideoArray(ref array);
        }
        
        /// <summary>
        /// Passes a single byte by reference; what the control reads from that location depends on
        /// the interface declaration.
        /// </summary>
        public virtual void SendVideoArrayFast(ref byte array)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SendVideoArrayFast", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SendVideoArrayFast(ref array);
        }
        
        /// <summary>
        /// AxHost calls this after the control is created. The multicaster is built first because
        /// the connection point needs it as the sink object.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxVideoViewEventMulticaster(this);
                // Registers the multicaster with the control for the _IVideoViewEvents interface.
                // If this throws, the exception is caught below, cookie stays null, and none of
                // the public events is raised.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(EvsaTor._IVideoViewEvents));
            }
            catch (System.Exception )
            {
            }
        }
        
        /// <summary>
        /// AxHost calls this when the control is torn down, which ends event delivery to the
        /// multicaster.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // When CreateSink failed, cookie is null and this call throws; the catch absorbs
                // that exception along with any failure from the disconnect itself.
                this.cookie.Disconnect();
            }
            catch (System.Exception )
            {
            }
        }
        
        /// <summary>
        /// AxHost calls this once the COM control exists. If the cast fails, ocx stays null, and
        /// the methods and video properties above then throw InvalidActiveXStateException instead of
        /// reaching the control.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((EvsaTor.IVideoView)(this.GetOcx()));
            }
            catch (System.Exception )
            {
            }
        }
        
        /// <summary>
        /// Each RaiseOn method tests its field for null and then calls the delegate directly, so
        /// handlers run synchronously on the thread that called the multicaster. An exception from
        /// a handler goes back to that caller.
        /// </summary>
        internal void RaiseOnOnKeyDown(object sender, _IVideoViewEvents_OnKeyDownEvent e)
        {
            if ((this._keyDownEvent != null))
            {
                this._keyDownEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnKeyUp(object sender, _IVideoViewEvents_OnKeyUpEvent e)
        {
            if ((this._keyUpEvent != null))
            {
                this._keyUpEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnKeyPress(object sender, _IVideoViewEvents_OnKeyPressEvent e)
        {
            if ((this._keyPressEvent != null))
            {
                this._keyPressEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnMouseDown(object sender, _IVideoViewEvents_OnMouseDownEvent e)
        {
            if ((this._mouseDownEvent != null))
            {
                this._mouseDownEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnMouseUp(object sender, _IVideoViewEvents_OnMouseUpEvent e)
        {
            if ((this._mouseUpEvent != null))
            {
                this._mouseUpEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnMouseMove(object sender, _IVideoViewEvents_OnMouseMoveEvent e)
        {
            if ((this._mouseMoveEvent != null))
            {
                this._mouseMoveEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnDblClick(object sender, _IVideoViewEvents_OnDblClickEvent e)
        {
            if ((this._dblClickEvent != null))
            {
                this._dblClickEvent(sender, e);
            }
        }
    }
    
    /// <summary>
    /// ClassInterfaceType.None means COM sees only the event interface this class implements, with
    /// no extra class interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxVideoViewEventMulticaster : EvsaTor._IVideoViewEvents
    {
        
        /// <summary>
        /// Owning control. Each event is raised on it, and it is also passed as the sender.
        /// </summary>
        private AxVideoView parent;
        
        public AxVideoViewEventMulticaster(AxVideoView parent)
        {
            this.parent = parent;
        }
        
        /// <summary>
        /// Wraps the key code and shift value in an event object. The sender is the parent rather
        /// than the multicaster, so handlers receive the AxVideoView they subscribed to.
        /// </summary>
        public virtual void OnKeyDown(int keyCode, int shift)
        {
            _IVideoViewEvents_OnKeyDownEvent e = new _IVideoViewEvents_OnKeyDownEvent(keyCode, shift);
            this.parent.RaiseOnOnKeyDown(this.parent, e);
        }
        
        public virtual void OnKeyUp(int keyCode, int shift)
        {
            _IVideoViewEvents_OnKeyUpEvent e = new _IVideoViewEvents_OnKeyUpEvent(keyCode, shift);
            this.parent.RaiseOnOnKeyUp(this.parent, e);
        }
        
        /// <summary>
        /// Key press carries only the key code, with no shift value.
        /// </summary>
        public virtual void OnKeyPress(int keyCode)
        {
            _IVideoViewEvents_OnKeyPressEvent e = new _IVideoViewEvents_OnKeyPressEvent(keyCode);
            this.parent.RaiseOnOnKeyPress(this.parent, e);
        }
        
        /// <summary>
        /// Mouse down, up and double click carry the button, x, y and shift values in the order the
        /// control supplies them.
        /// </summary>
        public virtual void OnMouseDown(int button, int x, int y, int shift)
        {
            _IVideoViewEvents_OnMouseDownEvent e = new _IVideoViewEvents_OnMouseDownEvent(button, x, y, shift);
            this.parent.RaiseOnOnMouseDown(this.parent, e);
        }
        
        public virtual void OnMouseUp(int button, int x, int y, int shift)
        {
            _IVideoViewEvents_OnMouseUpEvent e = new _IVideoViewEvents_OnMouseUpEvent(button, x, y, shift);
            this.parent.RaiseOnOnMouseUp(this.parent, e);
        }
        
        /// <summary>
        /// Mouse move carries no button value, only x, y and shift.
        /// </summary>
        public virtual void OnMouseMove(int x, int y, int shift)
        {
            _IVideoViewEvents_OnMouseMoveEvent e = new _IVideoViewEvents_OnMouseMoveEvent(x, y, shift);
            this.parent.RaiseOnOnMouseMove(this.parent, e);
        }
        
        /// <summary>
        /// Same argument list as mouse down and up, routed to the double-click handlers.
        /// </summary>
        public virtual void OnDblClick(int button, int x, int y, int shift)
        {
            _IVideoViewEvents_OnDblClickEvent e = new _IVideoViewEvents_OnDblClickEvent(button, x, y, shift);
            this.parent.RaiseOnOnDblClick(this.parent, e);
        }
    }
}
