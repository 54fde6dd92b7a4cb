/*
 * Connects managed handlers to the ParsingVideoFile event of the native video file object. The
 * event provider finds the connection point on the first subscription, then creates, advises and
 * stores one sink for each handler added. Removal unadvises the first sink whose delegate is equal
 * to the handler, and Dispose unadvises every sink left. All three paths lock the provider.
 */
namespace VelriVan
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    [ComImport, Guid("1E3B9A6D-1410-45AB-94A2-944D3AD87A17"), CoClass(typeof(VideoFileClass))]
    public interface VideoFile : IVideoFile, _IVideoFileEvents_Event
    {
    }

    [ComEventInterface(typeof(_IVideoFileEvents), typeof(_IVideoFileEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _IVideoFileEvents_Event
    {
        event _IVideoFileEvents_ParsingVideoFileEventHandler ParsingVideoFile;
    }

    public enum FileTypes
    {
        ftVideo
    }

    internal sealed class _IVideoFileEvents_EventProvider : _IVideoFileEvents_Event, IDisposable
    {
        private IConnectionPointContainer m_ConnectionPointContainer;
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Holds one sink per added handler, in subscription order, so remove and Dispose can find
        /// each cookie.
        /// </summary>
        private ArrayList m_aEventSinkHelpers = new ArrayList();

        public _IVideoFileEvents_EventProvider(object container)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }

        public event _IVideoFileEvents_ParsingVideoFileEventHandler ParsingVideoFile
        {
            add
            {
                lock (this)
                {
                    // The connection point is looked up only once, on the first add, and reused
                    // for every later sink.
                    if (m_ConnectionPoint == null)
                    {
                        Guid guid = typeof(_IVideoFileEvents).GUID;
                        m_ConnectionPointContainer.FindConnectionPoint(ref guid, out m_ConnectionPoint);
                    }
                    _IVideoFileEvents_SinkHelper helper = new _IVideoFileEvents_SinkHelper();
                    // Advise writes the cookie straight into the sink's field, and Unadvise later
                    // needs that value.
                    m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                    helper.m_ParsingVideoFileDelegate = value;
                    m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock (this)
                {
                    foreach (_IVideoFileEvents_SinkHelper helper in m_aEventSinkHelpers)
                    {
                        // Delegates are compared by equality, so if the same handler was added
                        // twice, one remove detaches only the first matching sink.
                        if (helper.m_ParsingVideoFileDelegate == value)
                        {
                            m_aEventSinkHelpers.Remove(helper);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Returning right away stops the loop as soon as the list changes; a
                            // handler that was never added is ignored.
                            return;
                        }
                    }
                }
            }
        }

        public void Dispose()
        {
            lock (this)
            {
                foreach (_IVideoFileEvents_SinkHelper helper in m_aEventSinkHelpers) m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                // The list is cleared after unadvising, so a later remove finds nothing.
                m_aEventSinkHelpers.Clear();
            }
        }
    }
}
