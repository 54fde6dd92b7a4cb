namespace IxviNex
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    /// <summary>
    ///Provides the implementation of the connection point interface.
    ///</summary>
    internal sealed partial class _DSolbezoEvents_EventProvider : _DSolbezoEvents_Event, IDisposable
    {
        ///<summary>
        ///Holds the connection point container.
        ///</summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        ///<summary>
        ///Event sink helpers maintain a list of event sinks with their cookies.
        ///</summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        ///<summary>
        ///The connection point.
        ///</summary>
        private IConnectionPoint m_ConnectionPoint = null;
        
        /// <summary>
        ///Searches for the implemented connection point and initializes the
        ///event sink helper list.
        ///</summary>
        private void Init()
        {
            IConnectionPoint connectionpoint = null;
            // IID of the event interface this provider connects to.
            Guid riid = new Guid(new byte[] {
                    32,
                    140,
                    42,
                    149,
                    65,
                    50,
                    169,
                    66,
                    137,
                    89,
                    195,
                    94,
                    27,
                    15,
                    232,
                    197});
            // The connection point is looked up by the IID held in riid.
            m_ConnectionPointContainer.FindConnectionPoint(ref riid, out connectionpoint);
            m_ConnectionPoint = connectionpoint;
            // The list is set here together with the connection point and nulled together with it,
            // so the add methods can rely on it whenever the connection point is set.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        ///Adds a delegate to the event.
        ///</summary>
        public void add_PlayCompleted(_DSolbezoEvents_PlayCompletedEventHandler rhs)
        {
            // One lock on this instance serializes adding and removing for all four events,
            // because they share the connection point and the sink list.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Null both before the first handler is added and after the last one was removed.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _DSolbezoEvents_SinkHelper event_sink_helper = new _DSolbezoEvents_SinkHelper();
                int cookie = 0;
                // Each handler gets its own sink and its own Advise call; the returned cookie is
                // the only way to Unadvise that sink later, so it is kept on the helper.
                m_ConnectionPoint.Advise(event_sink_helper, out cookie);
                event_sink_helper.m_dwCookie = cookie;
                event_sink_helper.m_PlayCompletedDelegate = rhs;
                // The helper is listed only after Advise returns, so a failed Advise leaves the
                // list unchanged.
                m_aEventSinkHelpers.Add(event_sink_helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Removes a delegate from the event.
        ///</summary>
        public void remove_PlayCompleted(_DSolbezoEvents_PlayCompletedEventHandler rhs)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Null when no handler is registered, in which case removing does nothing.
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1))
                    {
                        _DSolbezoEvents_SinkHelper event_sink_helper = ((_DSolbezoEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        // Sinks for the other three events share this list with a null field here,
                        // so the null check skips them; delegate equality matches the same method
                        // on the same target, and only the first match is removed, so a handler
                        // added twice needs two removals.
                        if ((event_sink_helper.m_PlayCompletedDelegate != null) 
                                    && event_sink_helper.m_PlayCompletedDelegate.Equals(rhs))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(event_sink_helper.m_dwCookie);
                            // A count of 1 means this sink was the last one for any of the four
                            // events, since all share one list; the connection point is then
                            // released and the list dropped so the next add calls Init again.
                            if ((count == 1))
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // RemoveAt shifts later entries down and count is not refreshed, so
                            // the scan must stop after one removal.
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Adds a delegate to the event.
        ///</summary>
        public void add_QCPCreated(_DSolbezoEvents_QCPCreatedEventHandler rhs)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _DSolbezoEvents_SinkHelper event_sink_helper = new _DSolbezoEvents_SinkHelper();
                int cookie = 0;
                // As for PlayCompleted, the cookie from Advise is kept so this sink can be
                // unadvised later.
                m_ConnectionPoint.Advise(event_sink_helper, out cookie);
                event_sink_helper.m_dwCookie = cookie;
                event_sink_helper.m_QCPCreatedDelegate = rhs;
                m_aEventSinkHelpers.Add(event_sink_helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Removes a delegate from the event.
        ///</summary>
        public void remove_QCPCreated(_DSolbezoEvents_QCPCreatedEventHandler rhs)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1))
                    {
                        _DSolbezoEvents_SinkHelper event_sink_helper = ((_DSolbezoEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if ((event_sink_helper.m_QCPCreatedDelegate != null) 
                                    && event_sink_helper.m_QCPCreatedDelegate.Equals(rhs))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(event_sink_helper.m_dwCookie);
                            // Releasing here covers sinks of every event type, not only
                            // QCPCreated.
                            if ((count == 1))
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Adds a delegate to the event.
        ///</summary>
        public void add_QCPError(_DSolbezoEvents_QCPErrorEventHandler rhs)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _DSolbezoEvents_SinkHelper event_sink_helper = new _DSolbezoEvents_SinkHelper();
                int cookie = 0;
                // As for PlayCompleted, the cookie from Advise is kept so this sink can be
                // unadvised later.
                m_ConnectionPoint.Advise(event_sink_helper, out cookie);
                event_sink_helper.m_dwCookie = cookie;
                event_sink_helper.m_QCPErrorDelegate = rhs;
                m_aEventSinkHelpers.Add(event_sink_helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Removes a delegate from the event.
        ///</summary>
        public void remove_QCPError(_DSolbezoEvents_QCPErrorEventHandler rhs)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1))
                    {
                        _DSolbezoEvents_SinkHelper event_sink_helper = ((_DSolbezoEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if ((event_sink_helper.m_QCPErrorDelegate != null) 
                                    && event_sink_helper.m_QCPErrorDelegate.Equals(rhs))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(event_sink_helper.m_dwCookie);
                            // Releasing here covers sinks of every event type, not only QCPError.
                            if ((count == 1))
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Adds a delegate to the event.
        ///</summary>
        public void add_MailError(_DSolbezoEvents_MailErrorEventHandler rhs)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _DSolbezoEvents_SinkHelper event_sink_helper = new _DSolbezoEvents_SinkHelper();
                int cookie = 0;
                // As for PlayCompleted, the cookie from Advise is kept so this sink can be
                // unadvised later.
                m_ConnectionPoint.Advise(event_sink_helper, out cookie);
                event_sink_helper.m_dwCookie = cookie;
                event_sink_helper.m_MailErrorDelegate = rhs;
                m_aEventSinkHelpers.Add(event_sink_helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Removes a delegate from the event.
        ///</summary>
        public void remove_MailError(_DSolbezoEvents_MailErrorEventHandler rhs)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1))
                    {
                        _DSolbezoEvents_SinkHelper event_sink_helper = ((_DSolbezoEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if ((event_sink_helper.m_MailErrorDelegate != null) 
                                    && event_sink_helper.m_MailErrorDelegate.Equals(rhs))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(event_sink_helper.m_dwCookie);
                            // Releasing here covers sinks of every event type, not only MailError.
                            if ((count == 1))
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        ///Initializes _DSolbezoEvents_EventProvider.
        ///</summary>
        public _DSolbezoEvents_EventProvider(object container)
        {
            // The cast throws if the object does not implement IConnectionPointContainer; no
            // connection point is looked up until the first handler is added.
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }
        
        /// <summary>
        ///Clear up action to be performed when the class is destroyed.
        ///</summary>
        public void Dispose()
        {
            // Finalization is suppressed after the explicit call so the garbage collector does not
            // run the same cleanup again.
            this.Cleanup();
            GC.SuppressFinalize(this);
        }
    }
}
