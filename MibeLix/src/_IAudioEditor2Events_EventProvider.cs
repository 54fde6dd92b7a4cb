/*
 * Connects COM connection-point events from an editor object to .NET delegates. The constructor
 * stores the source object as a connection point container. The first add_ call runs Init, which
 * looks up the connection point for one event interface and creates a list of sink helpers. Each
 * add_ call advises a new sink helper that carries one handler and keeps its cookie. Each remove_
 * call finds the first helper whose delegate for that event equals the handler and unadvises it;
 * if that helper was the only one, it releases the connection point and clears both fields so the
 * next add_ starts over. All add_ and remove_ methods lock this instance, because every event kind
 * shares one list and one connection point.
 */
namespace MibeLix
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    internal sealed partial class _IAudioEditor2Events_EventProvider : _IAudioEditor2Events_Event, IDisposable
    {
        
        /// <summary>
        /// Set once by the constructor and kept for the object's life. Init queries it again each
        /// time the connection point has been dropped, so an add_ after the last handler was
        /// removed can reconnect.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink helper for each successful add_ call, across all event kinds, in the
        /// order they were added. It is null before the first add_ and again after the last helper
        /// is removed. Init replaces it with a fresh list whenever the connection point is found
        /// again.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means no connection is open. Every add_ method checks it to decide whether to run
        /// Init, and the remove_ methods set it back to null when the last helper goes.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Called only from an add_ method, under the lock, when no connection point is held. If
        /// FindConnectionPoint throws, neither field is assigned, so the calling add_ fails and
        /// leaves the fields as they were, and a later add_ tries the lookup again.
        /// </summary>
        private void Init()
        {
            IConnectionPoint connectionPoint = null;
            // The Guid(byte[]) constructor needs exactly 16 bytes. The value identifies the
            // outgoing event interface that the container is asked for, so FindConnectionPoint
            // only succeeds if the source exposes that interface.
            Guid IID__IAudioEditor2Events = new Guid(new byte[] {7,220,225,193,24,166,72,79,130,92,109,111,3,131,192,99});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref IID__IAudioEditor2Events, out connectionPoint);
            // Assigned only after the lookup returns, so the null check in the add_ methods stays
            // accurate when the lookup throws.
            this.m_ConnectionPoint = connectionPoint;
            // Each Init makes a new, empty list. Init only runs when the connection point is null,
            // and the remove_ path that nulls the connection point has already dropped the old
            // list, so no advised helper is discarded here.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Registers a double-click handler by creating a dedicated sink helper and advising it on
        /// the shared connection point. Adding the same handler twice creates two helpers and two
        /// advise connections, and each one needs its own remove_DblClick call.
        /// </summary>
        public void add_DblClick(_IAudioEditor2Events_DblClickEventHandler handler)
        {
            // The lock covers the whole check, Init, Advise and Add sequence. Two threads
            // therefore cannot both see a null connection point and run Init twice, and the list
            // never changes while a remove_ method is scanning it.
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    // Lookup is lazy: the constructor does not look anything up, so a provider
                    // with no handlers holds no connection point.
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                // Advise gives the helper to the COM source as an event sink and returns a cookie
                // that identifies this one connection; Unadvise needs that cookie later. If Advise
                // throws, the helper is never added to the list, and the finally block still
                // releases the lock.
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                // The cookie is stored on the helper itself so that remove_ can unadvise exactly
                // the connection that belongs to the matched handler.
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                // This method sets only the double-click delegate on the new helper. The remove_
                // methods use the null check on their own event's field to skip helpers that were
                // added for other events.
                _IAudioEditor2Events_SinkHelper.m_DblClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes at most one registration: the first helper, in insertion order, whose
        /// double-click delegate equals handler. Delegate equality compares target and method, so a
        /// new delegate to the same method on the same object matches. Nothing changes if the
        /// handler was never added, if no add_ has happened yet, or if the last helper is already
        /// gone.
        /// </summary>
        public void remove_DblClick(_IAudioEditor2Events_DblClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Null when nothing has been added yet, or when the last helper was removed and
                // the connection was released.
                if ((this.m_aEventSinkHelpers != null))
                {
                    // cnt is read once, before the loop. It stays a valid bound because the loop
                    // breaks right after the single RemoveAt it can perform. It also records the
                    // count before removal, which decides whether the connection is released.
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    // The list can be empty but not null if the only add_ after an Init failed at
                    // Advise. In that case this check skips the do-while, whose body would
                    // otherwise read element 0.
                    if ((0 < cnt))
                    {
                        do 
                        {
                            // Each element is a helper created by an add_ method, so the cast
                            // holds. Helpers for other events share this list and are skipped by
                            // the null check below.
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Example: the list is [A(double-click h1), B(mouse-down h2),
                            // C(double-click h1)] and cnt is 3. remove_DblClick(h1) matches A at
                            // index 0, removes it and breaks, so C stays registered until a second
                            // call.
                            if (((sh.m_DblClickDelegate != null) 
                                        && (sh.m_DblClickDelegate.Equals(handler) 
                                        == true)))
                            {
                                // The helper leaves the list before Unadvise runs. If Unadvise
                                // throws, the helper is already gone, and the exception passes out
                                // after the finally block releases the lock.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // Unadvise with the stored cookie ends this helper's connection on
                                // the COM source's connection point.
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                // cnt is the count before this removal. If it is above 1, other
                                // helpers, possibly for other events, still use the connection
                                // point, so it stays open. Example: with cnt 3, two helpers remain
                                // and the loop breaks here; with cnt 1, none remain and control
                                // falls through to the release.
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                // Reached only when the removed helper was the last one.
                                // ReleaseComObject drops the runtime wrapper's reference to the
                                // connection point. Nulling both fields makes the next add_ call
                                // run Init and build a fresh list.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            // No match at this index, so move on. If index reaches cnt, the loop
                            // ends and nothing changes.
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                // Exit runs on every path, including an exception from Unadvise or
                // ReleaseComObject, so a failed removal never leaves the instance locked.
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Uses the same registration steps as add_DblClick but stores the handler in the
        /// mouse-down field. The helper shares the list and connection point with every other event
        /// kind. A mouse-down add_ that arrives when only double-click handlers exist skips Init
        /// and reuses the open connection.
        /// </summary>
        public void add_MouseDown(_IAudioEditor2Events_MouseDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_MouseDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches only helpers whose mouse-down field is set. A helper created by add_DblClick
        /// gets no mouse-down delegate from that call, so it is passed over here.
        /// </summary>
        public void remove_MouseDown(_IAudioEditor2Events_MouseDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_MouseDownDelegate != null) 
                                        && (sh.m_MouseDownDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                // Removing the last mouse-down handler does not close the
                                // connection while helpers for other events remain. Example: the
                                // list is [mouse-down, meter] and cnt is 2, so this branch breaks
                                // and the meter helper stays advised on the same connection point.
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Each call costs one Advise call to the COM source and adds one list entry. Handlers
        /// never share a helper, even when they are for the same event kind.
        /// </summary>
        public void add_MouseUp(_IAudioEditor2Events_MouseUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_MouseUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removal scans helpers for all events one by one, so its cost grows with the total number
        /// of registrations, not just the mouse-up ones.
        /// </summary>
        public void remove_MouseUp(_IAudioEditor2Events_MouseUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // A null handler never matches, because a non-null delegate's
                            // Equals(null) returns false, so remove_MouseUp(null) changes nothing.
                            if (((sh.m_MouseUpDelegate != null) 
                                        && (sh.m_MouseUpDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// If an earlier full removal released the connection point, this call finds it null and
        /// runs Init again, querying the container that the constructor stored.
        /// </summary>
        public void add_MouseMove(_IAudioEditor2Events_MouseMoveEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_MouseMoveDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Calls to different remove_ methods on different threads run one after the other because
        /// they share the lock. The second call sees the list and count that the first one left.
        /// </summary>
        public void remove_MouseMove(_IAudioEditor2Events_MouseMoveEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_MouseMoveDelegate != null) 
                                        && (sh.m_MouseMoveDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                // After this release, a remove_ call for any event finds the list
                                // null and returns at once.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a meter handler in the same way. Its helper sits in the same list as the
        /// helpers for click and mouse events, in the order the add_ calls happened.
        /// </summary>
        public void add_Meter(_IAudioEditor2Events_MeterEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_MeterDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Example: meter handlers m1 and m2 are added in that order, giving [S1(m1), S2(m2)].
        /// remove_Meter(m2) reads cnt 2, skips index 0, removes index 1 and unadvises S2's cookie.
        /// It then breaks because 1 &lt; 2, leaving [S1] with the connection still open.
        /// </summary>
        public void remove_Meter(_IAudioEditor2Events_MeterEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_MeterDelegate != null) 
                                        && (sh.m_MeterDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The lock object is this instance. Any other code that locks on the provider object
        /// therefore waits for handler registration, and holds it up while it keeps the lock.
        /// </summary>
        public void add_BlockOperation(_IAudioEditor2Events_BlockOperationEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_BlockOperationDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// If the scan finds no block-operation helper, nothing is unadvised and the connection
        /// point is kept. This holds even when the list contains only helpers for other events.
        /// </summary>
        public void remove_BlockOperation(_IAudioEditor2Events_BlockOperationEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_BlockOperationDelegate != null) 
                                        && (sh.m_BlockOperationDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// If Init runs and FindConnectionPoint throws, this call fails before any helper is
        /// created. The next add_ for any event retries the lookup.
        /// </summary>
        public void add_ChangePosition(_IAudioEditor2Events_ChangePositionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_ChangePositionDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Calling this twice for a handler that was added once does no harm. The second scan finds
        /// no match and leaves the list and connection untouched.
        /// </summary>
        public void remove_ChangePosition(_IAudioEditor2Events_ChangePositionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_ChangePositionDelegate != null) 
                                        && (sh.m_ChangePositionDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers an end-play handler. Its connection lasts until a matching remove_EndPlay
        /// call, or until whatever Dispose triggers.
        /// </summary>
        public void add_EndPlay(_IAudioEditor2Events_EndPlayEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                // The cookie starts at 0 only because the local needs a value before it is passed
                // as an out argument. Advise always overwrites it before it is stored.
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_EndPlayDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Example of the release path: with one end-play helper and nothing else, cnt is 1. After
        /// RemoveAt and Unadvise, the connection point is released and both fields become null; the
        /// list object is dropped rather than cleared.
        /// </summary>
        public void remove_EndPlay(_IAudioEditor2Events_EndPlayEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_EndPlayDelegate != null) 
                                        && (sh.m_EndPlayDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The helper goes into the list only after Advise has succeeded and its cookie has been
        /// stored. So every helper that a remove_ method finds carries the cookie of a live advise.
        /// </summary>
        public void add_ChangePlayPosition(_IAudioEditor2Events_ChangePlayPositionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_ChangePlayPositionDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The first equal delegate wins. If the same handler was added three times, it takes three
        /// calls to drop all its connections, and each call removes the earliest one that remains.
        /// </summary>
        public void remove_ChangePlayPosition(_IAudioEditor2Events_ChangePlayPositionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_ChangePlayPositionDelegate != null) 
                                        && (sh.m_ChangePlayPositionDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The cookie and delegate are written before the helper enters the list, and the lock is
        /// held throughout. A remove_ running on another thread never sees a half-filled helper.
        /// </summary>
        public void add_EndOperation(_IAudioEditor2Events_EndOperationEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_EndOperationDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// RemoveAt shifts each later helper down one position. That cannot disturb the scan,
        /// because the loop stops right after the removal.
        /// </summary>
        public void remove_EndOperation(_IAudioEditor2Events_EndOperationEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_EndOperationDelegate != null) 
                                        && (sh.m_EndOperationDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a marker-click handler. Each call opens its own advise connection, and only
        /// that connection's cookie can end it.
        /// </summary>
        public void add_MarkerClick(_IAudioEditor2Events_MarkerClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_MarkerClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the earliest marker-click registration equal to handler. When that registration
        /// is the last helper of any kind, the connection point is released as well.
        /// </summary>
        public void remove_MarkerClick(_IAudioEditor2Events_MarkerClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_MarkerClickDelegate != null) 
                                        && (sh.m_MarkerClickDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a new-marker handler. When this is the first registration, or the first after
        /// a full removal, the call also performs the connection point lookup.
        /// </summary>
        public void add_NewMarker(_IAudioEditor2Events_NewMarkerEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_NewMarkerDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Compares only the new-marker field, so a helper whose new-marker delegate is null is
        /// skipped before Equals is called.
        /// </summary>
        public void remove_NewMarker(_IAudioEditor2Events_NewMarkerEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_NewMarkerDelegate != null) 
                                        && (sh.m_NewMarkerDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a gain-change handler on the shared connection, adding one helper to the list
        /// that every event kind uses.
        /// </summary>
        public void add_GainChange(_IAudioEditor2Events_GainChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_GainChangeDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// When the matched helper is not the last one, only its own connection is unadvised. The
        /// connection point and the other helpers stay as they are.
        /// </summary>
        public void remove_GainChange(_IAudioEditor2Events_GainChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_GainChangeDelegate != null) 
                                        && (sh.m_GainChangeDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a handler for the x-scale click event. Its helper's cookie stays on the helper
        /// until a matching remove_ScaleXClick unadvises it.
        /// </summary>
        public void add_ScaleXClick(_IAudioEditor2Events_ScaleXClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_ScaleXClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Example: the list is [S1(x-click a), S2(y-click b)] and remove_ScaleXClick(a) runs with
        /// cnt 2. It removes index 0 and unadvises S1, then breaks, leaving [S2] on the open
        /// connection.
        /// </summary>
        public void remove_ScaleXClick(_IAudioEditor2Events_ScaleXClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_ScaleXClickDelegate != null) 
                                        && (sh.m_ScaleXClickDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a handler for the y-scale click event, with the same lock, lazy Init and
        /// Advise order as the other add_ methods.
        /// </summary>
        public void add_ScaleYClick(_IAudioEditor2Events_ScaleYClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_ScaleYClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Skips helpers whose y-scale click field is null. An x-scale click helper at the same
        /// position is never mistaken for a y-scale one.
        /// </summary>
        public void remove_ScaleYClick(_IAudioEditor2Events_ScaleYClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_ScaleYClickDelegate != null) 
                                        && (sh.m_ScaleYClickDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a marker-change handler. If Advise throws, the list and the connection point
        /// stay as they were before the call, apart from a possible Init.
        /// </summary>
        public void add_ChangeMarker(_IAudioEditor2Events_ChangeMarkerEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _IAudioEditor2Events_SinkHelper _IAudioEditor2Events_SinkHelper = new _IAudioEditor2Events_SinkHelper();
                System.Int32 cookie = 0;
                this.m_ConnectionPoint.Advise(_IAudioEditor2Events_SinkHelper, out cookie);
                _IAudioEditor2Events_SinkHelper.m_dwCookie = cookie;
                _IAudioEditor2Events_SinkHelper.m_ChangeMarkerDelegate = handler;
                this.m_aEventSinkHelpers.Add(_IAudioEditor2Events_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the earliest equal marker-change registration. When nothing matches, nothing
        /// changes, including the case where the list is null.
        /// </summary>
        public void remove_ChangeMarker(_IAudioEditor2Events_ChangeMarkerEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    System.Int32 cnt = this.m_aEventSinkHelpers.Count;
                    System.Int32 index = 0;
                    if ((0 < cnt))
                    {
                        do 
                        {
                            _IAudioEditor2Events_SinkHelper sh = ((_IAudioEditor2Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sh.m_ChangeMarkerDelegate != null) 
                                        && (sh.m_ChangeMarkerDelegate.Equals(handler) 
                                        == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
                                if ((1 < cnt))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < cnt));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Stores the event source and does nothing else. The cast throws InvalidCastException at
        /// construction if the object does not implement IConnectionPointContainer, and no
        /// connection point is looked up until the first add_ call.
        /// </summary>
        public _IAudioEditor2Events_EventProvider(object container)
        {
            m_ConnectionPointContainer = ((IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Dispose itself takes no lock around the call to Cleanup, unlike the add_ and remove_
        /// methods, which all lock this instance.
        /// </summary>
        public void Dispose()
        {
            // Runs the finalizer's cleanup directly. SuppressFinalize then keeps the runtime from
            // calling the finalizer again for this object.
            this.Cleanup();
            System.GC.SuppressFinalize(this);
        }
    }
}
