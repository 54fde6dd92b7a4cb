/*
 * Two classes expose COM connection-point events as .NET add and remove accessors: one has four
 * events, the other eight. Each wraps an IConnectionPointContainer given to its constructor and
 * connects lazily, so the first add runs Init to find the connection point and create the sink
 * list. Every add advises a new sink helper that holds one delegate and its cookie, and every
 * remove finds the first helper holding an equal delegate, drops it and unadvises its cookie. When
 * the last helper goes, the connection point is released and both fields go back to null, so a
 * later add starts over through Init. All add and remove calls lock on the provider instance.
 */
namespace JalviZa
{
    using System;

    internal sealed partial class _IMediaEventConnectorEvents_EventProvider : _IMediaEventConnectorEvents_Event, IDisposable
    {
        /// <summary>
        /// One sink helper per successful add, in add order. It is null before the first add and
        /// again after the last handler is removed, always together with m_ConnectionPoint.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Found by Init. A null value is what tells an add accessor that Init must run before it
        /// can advise.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Set only in the constructor and never cleared, so Init can look up the connection point
        /// again after a full release.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Looks up the connection point for one interface id and starts an empty sink list. Only
        /// the add accessors call it, under the lock, when m_ConnectionPoint is null. It replaces
        /// the list, but the list is null at that point too, because both fields are always set and
        /// cleared together.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint point;
            // Guid(byte[]) needs exactly 16 bytes. The resulting id is what FindConnectionPoint
            // searches for, so it must name an outgoing interface the container supports.
            Guid guid = new Guid(new byte[] { 
                0x6b, 0x22, 0x77, 13, 0x2d, 0xf5, 0x8f, 0x4e, 0x9a, 0x53, 0xdf, 0x8e, 130, 0x72, 0xbd, 0xe3
             });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = point;
            // The list is created only after the point is stored, so if FindConnectionPoint
            // throws, the point stays null and the next add tries Init again.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Advises a new sink helper on the connection point and keeps it in the list together with
        /// the cookie that Advise returned. Each call makes its own helper and cookie, even for a
        /// delegate already added. Adding the same handler twice therefore means two advises, and
        /// two removes are needed to undo them.
        /// </summary>
        public void add_OnAudioBlock(_IMediaEventConnectorEvents_OnAudioBlockEventHandler h)
        {
            // Locking the instance makes the null check, Init, Advise and the list update one step
            // with respect to every other add and remove accessor on this provider.
            lock (this)
            {
                // A null point means either no add has run yet or every handler has been removed.
                // In both cases the list is also null, so Init must run before Advise or list use.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IMediaEventConnectorEvents_SinkHelper helper = new _IMediaEventConnectorEvents_SinkHelper();
                int pdwCookie = 0;
                // Advise hands the helper to the COM source as the event sink. If Advise throws,
                // the helper has not yet been added to the list, so the list stays consistent with
                // the live connections.
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                // The cookie is kept on the helper itself. It is the only handle Unadvise accepts
                // later to end this connection.
                helper.m_dwCookie = pdwCookie;
                // Only this one delegate field is set on the helper. The remove accessors rely on
                // that, because each one matches helpers only by the field for its own event.
                helper.m_OnAudioBlockDelegate = h;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same path as add_OnAudioBlock, but the handler goes into the change-params field, so
        /// only remove_OnChangeParams can find this helper later.
        /// </summary>
        public void add_OnChangeParams(_IMediaEventConnectorEvents_OnChangeParamsEventHandler h)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IMediaEventConnectorEvents_SinkHelper helper = new _IMediaEventConnectorEvents_SinkHelper();
                int pdwCookie = 0;
                // This is a separate connection with its own cookie, even when helpers for other
                // events are already advised on the same point.
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_OnChangeParamsDelegate = h;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same path as the other add accessors, with the handler stored in the encode-block field
        /// that remove_OnEncodeBlock searches.
        /// </summary>
        public void add_OnEncodeBlock(_IMediaEventConnectorEvents_OnEncodeBlockEventHandler h)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IMediaEventConnectorEvents_SinkHelper helper = new _IMediaEventConnectorEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_OnEncodeBlockDelegate = h;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same path again. The video-block field is set, and the new helper joins the shared list
        /// used by all four events.
        /// </summary>
        public void add_OnVideoBlock(_IMediaEventConnectorEvents_OnVideoBlockEventHandler h)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IMediaEventConnectorEvents_SinkHelper helper = new _IMediaEventConnectorEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_OnVideoBlockDelegate = h;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Only stores the container, and no COM call is made until the first add. Casting a COM
        /// object queries it for IConnectionPointContainer and throws InvalidCastException if it
        /// does not support that interface.
        /// </summary>
        public _IMediaEventConnectorEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Runs Finalize now: every sink is unadvised and the connection point released. Finalize
        /// is a plain private method here, not a finalizer, so nothing else runs it.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Finds the first helper whose audio-block delegate equals h, removes it from the list and
        /// unadvises its cookie. Delegate equality means the same target and method for a simple
        /// delegate. It does nothing when the list is null, empty or has no match, or when h is
        /// null, because a delegate never equals null.
        /// </summary>
        public void remove_OnAudioBlock(_IMediaEventConnectorEvents_OnAudioBlockEventHandler h)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    // Count is read before any removal, so in the matching branch it still
                    // includes the helper about to be removed.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _IMediaEventConnectorEvents_SinkHelper helper = (_IMediaEventConnectorEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                            // Helpers that were added for other events have this field null and
                            // are skipped.
                            if ((helper.m_OnAudioBlockDelegate != null) && helper.m_OnAudioBlockDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // For example, with count 3, two helpers remain after this removal
                                // and the point is kept for them. With count 1 the list is now
                                // empty, so the point is released below.
                                if (count > 1)
                                {
                                    return;
                                }
                                // ReleaseComObject drops the runtime wrapper's reference to the
                                // connection point. Clearing both fields then restores the state
                                // from before the first add, so the next add goes through Init
                                // again.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                return;
                            }
                            // The loop stops at the first match, so each call removes at most one
                            // helper, even if h was added more than once.
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Same search as remove_OnAudioBlock, but it matches on the change-params field, so
        /// helpers for other events are never removed here.
        /// </summary>
        public void remove_OnChangeParams(_IMediaEventConnectorEvents_OnChangeParamsEventHandler h)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _IMediaEventConnectorEvents_SinkHelper helper = (_IMediaEventConnectorEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                            if ((helper.m_OnChangeParamsDelegate != null) && helper.m_OnChangeParamsDelegate.Equals(h))
                            {
                                // The list shrinks before Unadvise is called, while count keeps
                                // its earlier value for the release check that follows.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    return;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                return;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Same removal logic applied to the encode-block field. Releasing the connection point
        /// depends on the whole shared list becoming empty, not just on the helpers for this event.
        /// </summary>
        public void remove_OnEncodeBlock(_IMediaEventConnectorEvents_OnEncodeBlockEventHandler h)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _IMediaEventConnectorEvents_SinkHelper helper = (_IMediaEventConnectorEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                            if ((helper.m_OnEncodeBlockDelegate != null) && helper.m_OnEncodeBlockDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    return;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                return;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Same removal logic for the video-block field. For example, if one audio and one video
        /// helper exist, removing the video handler leaves count 2 above 1, so the point stays
        /// connected for the audio sink.
        /// </summary>
        public void remove_OnVideoBlock(_IMediaEventConnectorEvents_OnVideoBlockEventHandler h)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _IMediaEventConnectorEvents_SinkHelper helper = (_IMediaEventConnectorEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                            if ((helper.m_OnVideoBlockDelegate != null) && helper.m_OnVideoBlockDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    return;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                return;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }
    }

    internal sealed partial class _IVideoDxCaptureEvents_EventProvider : _IVideoDxCaptureEvents_Event, IDisposable
    {
        /// <summary>
        /// Shared by all eight events of this provider. Any mix of helpers counts toward keeping
        /// the connection point alive.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null before the first add and after the last remove, always together with
        /// m_aEventSinkHelpers.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Kept for the provider's lifetime so that Init can repeat the lookup after a full
        /// release.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Same lazy setup as the other provider's Init, but with this provider's own 16-byte
        /// interface id. It runs only from an add accessor under the lock, when the point is null.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint point;
            Guid guid = new Guid(new byte[] { 70, 70, 0xba, 220, 0xe2, 0x4b, 0x5c, 0x4c, 0xb0, 0x55, 0x92, 0x42, 0xa9, 0xa8, 0x7a, 0x1a });
            // FindConnectionPoint returns the connection point for the id. Advise and Unadvise on
            // it are how every handler below is connected and disconnected.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = point;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Subscribes h through a new helper advised on the shared connection point. The helper
        /// carries only the double-click delegate and the cookie that Advise returned.
        /// </summary>
        public void add_DblClk(_IVideoDxCaptureEvents_DblClkEventHandler h)
        {
            lock (this)
            {
                // This check also covers a provider whose handlers were all removed earlier, since
                // removal clears the point back to null.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IVideoDxCaptureEvents_SinkHelper helper = new _IVideoDxCaptureEvents_SinkHelper();
                int pdwCookie = 0;
                // Each add makes its own COM connection, so n handlers across any of the eight
                // events mean n advised sinks on one point.
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_DblClkDelegate = h;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same path as add_DblClk, with the handler stored in the device-status field.
        /// </summary>
        public void add_DeviceStatusEvent(_IVideoDxCaptureEvents_DeviceStatusEventEventHandler h)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IVideoDxCaptureEvents_SinkHelper helper = new _IVideoDxCaptureEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_DeviceStatusEventDelegate = h;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same path, with the handler stored in the fps field that only remove_FpsEvent matches
        /// on.
        /// </summary>
        public void add_FpsEvent(_IVideoDxCaptureEvents_FpsEventEventHandler h)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IVideoDxCaptureEvents_SinkHelper helper = new _IVideoDxCaptureEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_FpsEventDelegate = h;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same path for key-down. A second add of the same delegate creates a second helper and a
        /// second cookie.
        /// </summary>
        public void add_KeyDown(_IVideoDxCaptureEvents_KeyDownEventHandler h)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IVideoDxCaptureEvents_SinkHelper helper = new _IVideoDxCaptureEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_KeyDownDelegate = h;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same path for key-up, using its own helper and cookie.
        /// </summary>
        public void add_KeyUp(_IVideoDxCaptureEvents_KeyUpEventHandler h)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IVideoDxCaptureEvents_SinkHelper helper = new _IVideoDxCaptureEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_KeyUpDelegate = h;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same path for mouse-down.
        /// </summary>
        public void add_MouseDown(_IVideoDxCaptureEvents_MouseDownEventHandler h)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IVideoDxCaptureEvents_SinkHelper helper = new _IVideoDxCaptureEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_MouseDownDelegate = h;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same path for mouse-move, where the helper's mouse-move field holds h.
        /// </summary>
        public void add_MouseMove(_IVideoDxCaptureEvents_MouseMoveEventHandler h)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IVideoDxCaptureEvents_SinkHelper helper = new _IVideoDxCaptureEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_MouseMoveDelegate = h;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Same path for mouse-up, the last of the eight events that share this list and point.
        /// </summary>
        public void add_MouseUp(_IVideoDxCaptureEvents_MouseUpEventHandler h)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IVideoDxCaptureEvents_SinkHelper helper = new _IVideoDxCaptureEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_MouseUpDelegate = h;
                this.m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Stores the container without connecting. The cast throws InvalidCastException for an
        /// object that does not support IConnectionPointContainer.
        /// </summary>
        public _IVideoDxCaptureEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Same teardown as the media connector provider's Dispose, through the private Finalize
        /// method, which the runtime never calls on its own.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Removes the first helper whose double-click delegate equals h and unadvises its cookie.
        /// A null list, an empty list, no match or a null h all leave everything unchanged.
        /// </summary>
        public void remove_DblClk(_IVideoDxCaptureEvents_DblClkEventHandler h)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    // This is the size before removal, so a value of 1 in the matching branch
                    // means the list has just become empty.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _IVideoDxCaptureEvents_SinkHelper helper = (_IVideoDxCaptureEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                            if ((helper.m_DblClkDelegate != null) && helper.m_DblClkDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Returning here keeps the point connected for the helpers that
                                // remain, whatever events they belong to.
                                if (count > 1)
                                {
                                    return;
                                }
                                // Runs only when the removed helper was the last one in the list.
                                // After this, the provider is back in its initial state apart from
                                // the stored container.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                return;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Same removal as remove_DblClk, matching on the device-status field only.
        /// </summary>
        public void remove_DeviceStatusEvent(_IVideoDxCaptureEvents_DeviceStatusEventEventHandler h)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _IVideoDxCaptureEvents_SinkHelper helper = (_IVideoDxCaptureEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                            if ((helper.m_DeviceStatusEventDelegate != null) && helper.m_DeviceStatusEventDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    return;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                return;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Same removal, matching on the fps field. For example, with fps and key-down helpers
        /// present, count is 2, so removing the fps handler keeps the point connected.
        /// </summary>
        public void remove_FpsEvent(_IVideoDxCaptureEvents_FpsEventEventHandler h)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _IVideoDxCaptureEvents_SinkHelper helper = (_IVideoDxCaptureEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                            if ((helper.m_FpsEventDelegate != null) && helper.m_FpsEventDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    return;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                return;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Same removal, matching on the key-down field. It removes one helper per call, so a
        /// handler added twice needs two calls.
        /// </summary>
        public void remove_KeyDown(_IVideoDxCaptureEvents_KeyDownEventHandler h)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _IVideoDxCaptureEvents_SinkHelper helper = (_IVideoDxCaptureEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                            if ((helper.m_KeyDownDelegate != null) && helper.m_KeyDownDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    return;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                return;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Same removal, matching on the key-up field.
        /// </summary>
        public void remove_KeyUp(_IVideoDxCaptureEvents_KeyUpEventHandler h)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _IVideoDxCaptureEvents_SinkHelper helper = (_IVideoDxCaptureEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                            if ((helper.m_KeyUpDelegate != null) && helper.m_KeyUpDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    return;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                return;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Same removal, matching on the mouse-down field. Helpers for the other seven events are
        /// skipped because this field is null on them.
        /// </summary>
        public void remove_MouseDown(_IVideoDxCaptureEvents_MouseDownEventHandler h)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _IVideoDxCaptureEvents_SinkHelper helper = (_IVideoDxCaptureEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                            if ((helper.m_MouseDownDelegate != null) && helper.m_MouseDownDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    return;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                return;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Same removal, matching on the mouse-move field.
        /// </summary>
        public void remove_MouseMove(_IVideoDxCaptureEvents_MouseMoveEventHandler h)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _IVideoDxCaptureEvents_SinkHelper helper = (_IVideoDxCaptureEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                            if ((helper.m_MouseMoveDelegate != null) && helper.m_MouseMoveDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    return;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                return;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Same removal, matching on the mouse-up field. If this was the last helper of any event,
        /// the connection point is released and both fields are reset to null.
        /// </summary>
        public void remove_MouseUp(_IVideoDxCaptureEvents_MouseUpEventHandler h)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            _IVideoDxCaptureEvents_SinkHelper helper = (_IVideoDxCaptureEvents_SinkHelper)this.m_aEventSinkHelpers[index];
                            if ((helper.m_MouseUpDelegate != null) && helper.m_MouseUpDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    return;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                return;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
        }
    }
}
