/*
 * Bridges COM connection-point events from a container object to .NET delegates. The constructor
 * only stores the container; the first add_ call runs Init, which looks up one connection point by
 * a fixed interface GUID and creates the list of sink helpers. Each of the 13 add_ methods builds
 * a new _IVideoPlayerEvents_SinkHelper, advises it on that connection point, stores the returned
 * cookie and the handler on it, and appends it to the list. Each remove_ method unadvises the
 * first helper holding an equal delegate for its event; when that was the last helper, it releases
 * the connection point and drops the list, so the next add_ goes through Init again. All add_ and
 * remove_ methods lock on the instance while they touch the shared fields.
 */
#pragma warning disable CS1591
namespace SelnoBex {
    internal sealed partial class _IVideoPlayerEvents_EventProvider : _IVideoPlayerEvents_Event, System.IDisposable {
        /// <summary>
        /// Calls this instance's Finalize directly, then SuppressFinalize takes the object off the
        /// finalization queue so the runtime does not call Finalize again after Dispose.
        /// </summary>
        public void Dispose() {
            Finalize();
            System.GC.SuppressFinalize(this);
        }
        /// <summary>
        /// Source of connection points, cast from the constructor argument; Init queries it each
        /// time the connection point is null, so it is kept for the life of the provider.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per add_ call, in subscription order. It is null before the first
        /// add_ and again after the last helper is removed, which is why every remove_ checks it
        /// before reading Count.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Connection point on which every helper is advised. It is null until Init runs and is
        /// reset to null after the last removal; that null test is what makes an add_ call Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Called only from the add_ methods, while the lock is held and the connection point is
        /// null. If the container has no connection point for this GUID, FindConnectionPoint raises
        /// an exception and both fields keep their previous values, because they are assigned only
        /// after the call returns.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
            // Interface identifier built from 16 bytes in System.Guid byte-array order, where the
            // first three groups are read little-endian. It is passed by ref because the COM
            // signature takes a pointer to the GUID.
            System.Guid tempGUID = new System.Guid(new byte[] {
                    55,
                    110,
                    222,
                    204,
                    227,
                    55,
                    184,
                    71,
                    144,
                    89,
                    215,
                    41,
                    232,
                    87,
                    251,
                    48});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tempGUID, out tempConnectionPoint);
            this.m_ConnectionPoint = tempConnectionPoint;
            // A new list is created every time Init runs. Init runs only while no helper is
            // advised, so helpers from an earlier connection never mix with new ones.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Subscribes one handler. Every call creates its own helper and its own Advise, so adding
        /// the same delegate twice yields two helpers with two cookies, and undoing that takes two
        /// remove_OnStop calls.
        /// </summary>
        public void add_OnStop(SelnoBex._IVideoPlayerEvents_OnStopEventHandler handler) {
            // Locking keeps the null check, Init and the list append together, so two threads
            // cannot both see a null connection point and both run Init.
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = new SelnoBex._IVideoPlayerEvents_SinkHelper();
                int tempCookie = 0;
                // Advise hands the helper to the COM source and returns a cookie that identifies
                // this subscription. If Advise throws, the helper never reaches the list, so no
                // remove_ call will later try to unadvise it.
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                // The cookie is the only key Unadvise accepts, so it must live on the helper that
                // the list keeps.
                tempSinkHelper.m_dwCookie = tempCookie;
                // Only this event's delegate field is set, and the helper's other delegate fields
                // are left alone. This is why each remove_ method tests its own field for null
                // before calling Equals.
                tempSinkHelper.m_OnStopDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// Undoes one earlier add_OnStop. The scan starts at index 0 and stops at the first helper
        /// whose OnStop delegate equals handler, so of two identical subscriptions the older one is
        /// removed first. A handler that was never added, or a call when no list exists, changes
        /// nothing.
        /// </summary>
        public void remove_OnStop(SelnoBex._IVideoPlayerEvents_OnStopEventHandler handler) {
            lock(this) {
                // Null means nothing is subscribed: either no add_ has run yet, or the last
                // remove_ cleared the list.
                if ((this.m_aEventSinkHelpers != null)) {
                    // The count is read once before the loop. The loop breaks right after any
                    // removal, so the shrinking list is never indexed past its end.
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < helperCount)) {
                        do {
                            SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = ((SelnoBex._IVideoPlayerEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Delegate Equals compares target and method, and for multicast
                            // delegates the invocation lists. A new delegate built from the same
                            // instance method therefore still matches the stored one.
                            if ((tempSinkHelper.m_OnStopDelegate != null && tempSinkHelper.m_OnStopDelegate.Equals(handler))) {
                                // The entry leaves the list before Unadvise is called. The list
                                // and the set of advised cookies disagree only inside this locked
                                // block.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                // helperCount is the size before RemoveAt, so a value of 1 means
                                // the list is now empty. Example: with two helpers, removing one
                                // leaves one and the connection point stays; removing that one
                                // later sees helperCount 1 and takes the else branch.
                                if ((helperCount > 1)) {
                                    break;
                                }
                                else {
                                    // With no helpers left, the connection point wrapper is
                                    // released and both fields are cleared, which returns the
                                    // object to its just-constructed state. The container
                                    // reference is kept so that a later add_ can run Init again.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                            }
                            index = (index + 1);
                        }
                        while ((index < helperCount));
                    }
                }
            }
        }
        
        /// <summary>
        /// Shares the single connection point and helper list with every other event here. An
        /// OnTimer helper and an OnStop helper sit side by side in m_aEventSinkHelpers, each
        /// advised separately with its own cookie.
        /// </summary>
        public void add_OnTimer(SelnoBex._IVideoPlayerEvents_OnTimerEventHandler handler) {
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = new SelnoBex._IVideoPlayerEvents_SinkHelper();
                int tempCookie = 0;
                // The null check above guarantees that Init has set m_ConnectionPoint before
                // Advise is called on it.
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnTimerDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// Only helpers whose OnTimer field is set can match. Helpers created by the other add_
        /// methods leave this field unset, so they are never removed here.
        /// </summary>
        public void remove_OnTimer(SelnoBex._IVideoPlayerEvents_OnTimerEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < helperCount)) {
                        do {
                            SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = ((SelnoBex._IVideoPlayerEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if ((tempSinkHelper.m_OnTimerDelegate != null && tempSinkHelper.m_OnTimerDelegate.Equals(handler))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                // Example: with helpers [OnStop, OnTimer], removing the OnTimer
                                // handler sees helperCount 2, so the connection point stays alive
                                // for the OnStop helper.
                                if ((helperCount > 1)) {
                                    break;
                                }
                                else {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                            }
                            index = (index + 1);
                        }
                        while ((index < helperCount));
                    }
                }
            }
        }
        
        /// <summary>
        /// Each call costs one Advise round trip to the COM source. Many key-down handlers
        /// therefore mean that many separate sinks, not one shared sink.
        /// </summary>
        public void add_OnKeyDown(SelnoBex._IVideoPlayerEvents_OnKeyDownEventHandler handler) {
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = new SelnoBex._IVideoPlayerEvents_SinkHelper();
                int tempCookie = 0;
                // The out cookie is initialised to 0 only to satisfy definite assignment; the
                // helper keeps the value that Advise writes.
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnKeyDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// Passing null as handler matches nothing. The stored field's null check runs first, and
        /// Equals(null) on a stored delegate returns false.
        /// </summary>
        public void remove_OnKeyDown(SelnoBex._IVideoPlayerEvents_OnKeyDownEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < helperCount)) {
                        do {
                            SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = ((SelnoBex._IVideoPlayerEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if ((tempSinkHelper.m_OnKeyDownDelegate != null && tempSinkHelper.m_OnKeyDownDelegate.Equals(handler))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                else {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                            }
                            index = (index + 1);
                        }
                        while ((index < helperCount));
                    }
                }
            }
        }
        
        /// <summary>
        /// The helper is advised before it is appended. If the append ran first, a failed Advise
        /// would leave a helper in the list with no valid cookie for remove_ to unadvise.
        /// </summary>
        public void add_OnKeyUp(SelnoBex._IVideoPlayerEvents_OnKeyUpEventHandler handler) {
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = new SelnoBex._IVideoPlayerEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnKeyUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// When several helpers match, one call removes only the first. A handler added three times
        /// needs three remove_OnKeyUp calls before it stops being advised.
        /// </summary>
        public void remove_OnKeyUp(SelnoBex._IVideoPlayerEvents_OnKeyUpEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < helperCount)) {
                        do {
                            SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = ((SelnoBex._IVideoPlayerEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if ((tempSinkHelper.m_OnKeyUpDelegate != null && tempSinkHelper.m_OnKeyUpDelegate.Equals(handler))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                // The break is needed even when helpers remain. The loop bound
                                // still holds the old count, so continuing after RemoveAt would
                                // skip the entry that shifted into this index and could read past
                                // the new end.
                                if ((helperCount > 1)) {
                                    break;
                                }
                                else {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                            }
                            index = (index + 1);
                        }
                        while ((index < helperCount));
                    }
                }
            }
        }
        
        /// <summary>
        /// The lock target is the provider instance itself. Any other code that locks on this
        /// object is serialized with every add_ and remove_ call here.
        /// </summary>
        public void add_OnKeyPress(SelnoBex._IVideoPlayerEvents_OnKeyPressEventHandler handler) {
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = new SelnoBex._IVideoPlayerEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnKeyPressDelegate = handler;
                // Appending preserves subscription order, which is the order the remove_ scans use
                // to pick the first match.
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// Subscriptions are found only by walking m_aEventSinkHelpers and never by asking the COM
        /// source. A helper must therefore stay in the list for as long as it is advised.
        /// </summary>
        public void remove_OnKeyPress(SelnoBex._IVideoPlayerEvents_OnKeyPressEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < helperCount)) {
                        do {
                            SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = ((SelnoBex._IVideoPlayerEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if ((tempSinkHelper.m_OnKeyPressDelegate != null && tempSinkHelper.m_OnKeyPressDelegate.Equals(handler))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                else {
                                    // ReleaseComObject decrements the runtime callable wrapper's
                                    // reference count on the connection point obtained in Init.
                                    // The field is nulled right after so that no later call
                                    // reaches the released wrapper.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                            }
                            index = (index + 1);
                        }
                        while ((index < helperCount));
                    }
                }
            }
        }
        
        /// <summary>
        /// The first add_ of any event type, after construction or after the list was emptied, is
        /// the call that runs Init. Every later add_ reuses the same connection point.
        /// </summary>
        public void add_OnMouseDown(SelnoBex._IVideoPlayerEvents_OnMouseDownEventHandler handler) {
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = new SelnoBex._IVideoPlayerEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnMouseDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// Worked case: helpers [MouseDown A, MouseUp B, MouseDown A]. Removing A matches at index
        /// 0, removes it and unadvises its cookie, leaving [MouseUp B, MouseDown A] with the
        /// connection point still held.
        /// </summary>
        public void remove_OnMouseDown(SelnoBex._IVideoPlayerEvents_OnMouseDownEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < helperCount)) {
                        do {
                            SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = ((SelnoBex._IVideoPlayerEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if ((tempSinkHelper.m_OnMouseDownDelegate != null && tempSinkHelper.m_OnMouseDownDelegate.Equals(handler))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // Unadvise uses the cookie saved by add_OnMouseDown; once it
                                // returns, the COM source no longer holds that helper as a sink.
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                else {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                            }
                            index = (index + 1);
                        }
                        while ((index < helperCount));
                    }
                }
            }
        }
        
        /// <summary>
        /// An exception from Init or Advise propagates to the caller and leaves the list contents
        /// unchanged, because the append is the last step.
        /// </summary>
        public void add_OnMouseUp(SelnoBex._IVideoPlayerEvents_OnMouseUpEventHandler handler) {
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = new SelnoBex._IVideoPlayerEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnMouseUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// A non-null list is normally non-empty, because the only path that empties it also sets
        /// it to null. The 0 &lt; helperCount test covers the case where Init built a list but the
        /// Advise that followed threw.
        /// </summary>
        public void remove_OnMouseUp(SelnoBex._IVideoPlayerEvents_OnMouseUpEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < helperCount)) {
                        do {
                            SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = ((SelnoBex._IVideoPlayerEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if ((tempSinkHelper.m_OnMouseUpDelegate != null && tempSinkHelper.m_OnMouseUpDelegate.Equals(handler))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                else {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                            }
                            index = (index + 1);
                        }
                        while ((index < helperCount));
                    }
                }
            }
        }
        
        /// <summary>
        /// Mouse-move subscriptions follow the same rule of one helper per call, each with its own
        /// cookie and the handler in the mouse-move field.
        /// </summary>
        public void add_OnMouseMove(SelnoBex._IVideoPlayerEvents_OnMouseMoveEventHandler handler) {
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = new SelnoBex._IVideoPlayerEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnMouseMoveDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// The whole scan runs under the lock, so an add_ on another thread cannot append between
        /// the Count read and the RemoveAt that follows.
        /// </summary>
        public void remove_OnMouseMove(SelnoBex._IVideoPlayerEvents_OnMouseMoveEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < helperCount)) {
                        do {
                            SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = ((SelnoBex._IVideoPlayerEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if ((tempSinkHelper.m_OnMouseMoveDelegate != null && tempSinkHelper.m_OnMouseMoveDelegate.Equals(handler))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                else {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                            }
                            index = (index + 1);
                        }
                        while ((index < helperCount));
                    }
                }
            }
        }
        
        /// <summary>
        /// Double-click handlers use the same shared connection point. The helper's only difference
        /// from the other add_ methods is which delegate field receives the handler.
        /// </summary>
        public void add_OnDblClick(SelnoBex._IVideoPlayerEvents_OnDblClickEventHandler handler) {
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = new SelnoBex._IVideoPlayerEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnDblClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// After the last helper goes, m_aEventSinkHelpers is null rather than empty. Every remove_
        /// tolerates that, and every add_ recreates the list through Init because the connection
        /// point was nulled in the same step.
        /// </summary>
        public void remove_OnDblClick(SelnoBex._IVideoPlayerEvents_OnDblClickEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < helperCount)) {
                        do {
                            SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = ((SelnoBex._IVideoPlayerEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if ((tempSinkHelper.m_OnDblClickDelegate != null && tempSinkHelper.m_OnDblClickDelegate.Equals(handler))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                else {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                            }
                            index = (index + 1);
                        }
                        while ((index < helperCount));
                    }
                }
            }
        }
        
        /// <summary>
        /// Resize handlers are subscribed exactly as the others are. The new helper is appended
        /// even if an equal delegate is already present.
        /// </summary>
        public void add_OnResize(SelnoBex._IVideoPlayerEvents_OnResizeEventHandler handler) {
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = new SelnoBex._IVideoPlayerEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnResizeDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// A do-while sits behind an explicit 0 &lt; helperCount test, so the body never runs on an
        /// empty list and never reads element 0 of one.
        /// </summary>
        public void remove_OnResize(SelnoBex._IVideoPlayerEvents_OnResizeEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < helperCount)) {
                        do {
                            SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = ((SelnoBex._IVideoPlayerEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if ((tempSinkHelper.m_OnResizeDelegate != null && tempSinkHelper.m_OnResizeDelegate.Equals(handler))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                else {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                            }
                            index = (index + 1);
                        }
                        while ((index < helperCount));
                    }
                }
            }
        }
        
        /// <summary>
        /// Lost-focus subscriptions store the handler in their own field. Removing them therefore
        /// needs remove_OnLostFocus, not another event's remove_.
        /// </summary>
        public void add_OnLostFocus(SelnoBex._IVideoPlayerEvents_OnLostFocusEventHandler handler) {
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = new SelnoBex._IVideoPlayerEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnLostFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// Unadvise runs after RemoveAt. If it throws, the helper is already out of the list and
        /// the release branch below is not reached, even when that helper was the last one.
        /// </summary>
        public void remove_OnLostFocus(SelnoBex._IVideoPlayerEvents_OnLostFocusEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < helperCount)) {
                        do {
                            SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = ((SelnoBex._IVideoPlayerEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if ((tempSinkHelper.m_OnLostFocusDelegate != null && tempSinkHelper.m_OnLostFocusDelegate.Equals(handler))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                else {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                            }
                            index = (index + 1);
                        }
                        while ((index < helperCount));
                    }
                }
            }
        }
        
        /// <summary>
        /// Got-focus handlers get a fresh helper and cookie per call, like every other add_ here.
        /// </summary>
        public void add_OnGotFocus(SelnoBex._IVideoPlayerEvents_OnGotFocusEventHandler handler) {
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = new SelnoBex._IVideoPlayerEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnGotFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// Matching checks only the got-focus field. The same delegate registered for lost focus is
        /// left advised when this method removes the got-focus one.
        /// </summary>
        public void remove_OnGotFocus(SelnoBex._IVideoPlayerEvents_OnGotFocusEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < helperCount)) {
                        do {
                            SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = ((SelnoBex._IVideoPlayerEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if ((tempSinkHelper.m_OnGotFocusDelegate != null && tempSinkHelper.m_OnGotFocusDelegate.Equals(handler))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                else {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                            }
                            index = (index + 1);
                        }
                        while ((index < helperCount));
                    }
                }
            }
        }
        
        /// <summary>
        /// Drop-files handlers are the last of the 13 event types handled here; the body follows
        /// the same Init, Advise, store and append steps as the rest.
        /// </summary>
        public void add_OnDropFiles(SelnoBex._IVideoPlayerEvents_OnDropFilesEventHandler handler) {
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = new SelnoBex._IVideoPlayerEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnDropFilesDelegate = handler;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }
        
        /// <summary>
        /// A successful match always ends the loop: it either breaks with helpers remaining or
        /// tears down the connection when this was the only helper.
        /// </summary>
        public void remove_OnDropFiles(SelnoBex._IVideoPlayerEvents_OnDropFilesEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < helperCount)) {
                        do {
                            SelnoBex._IVideoPlayerEvents_SinkHelper tempSinkHelper = ((SelnoBex._IVideoPlayerEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if ((tempSinkHelper.m_OnDropFilesDelegate != null && tempSinkHelper.m_OnDropFilesDelegate.Equals(handler))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((helperCount > 1)) {
                                    break;
                                }
                                else {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                            }
                            index = (index + 1);
                        }
                        while ((index < helperCount));
                    }
                }
            }
        }
        
        /// <summary>
        /// Only stores the container, so no COM call happens until the first add_. The cast queries
        /// the object for IConnectionPointContainer and throws InvalidCastException if the object
        /// does not implement it.
        /// </summary>
        public _IVideoPlayerEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
    }
}
#pragma warning restore CS1591
