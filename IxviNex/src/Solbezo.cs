/*
 * Declares the managed face of a COM control and the wiring for its events. Solbezo joins the
 * method and event interfaces, and handlers attached to the four events are routed to the
 * provider's add and remove methods, which share one connection point and sink list. Cleanup,
 * reached from the finalizer, unadvises remaining sinks and releases that connection point.
 */
namespace IxviNex
{
    using System.Runtime.InteropServices;

    [ComImport, Guid("34B0C594-4D73-412B-B58B-256EE0E623DD"), CoClass(typeof(SolbezoClass))]
    public interface Solbezo : _DSolbezo, _DSolbezoEvents_Event
    {
    }

    [ComEventInterface(typeof(_DSolbezoEvents), typeof(_DSolbezoEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DSolbezoEvents_Event
    {
        event _DSolbezoEvents_PlayCompletedEventHandler PlayCompleted;
        event _DSolbezoEvents_QCPCreatedEventHandler QCPCreated;
        event _DSolbezoEvents_QCPErrorEventHandler QCPError;
        event _DSolbezoEvents_MailErrorEventHandler MailError;
    }

    internal sealed partial class _DSolbezoEvents_EventProvider
    {
        event _DSolbezoEvents_PlayCompletedEventHandler _DSolbezoEvents_Event.PlayCompleted { add { add_PlayCompleted(value); } remove { remove_PlayCompleted(value); } }
        event _DSolbezoEvents_QCPCreatedEventHandler _DSolbezoEvents_Event.QCPCreated { add { add_QCPCreated(value); } remove { remove_QCPCreated(value); } }
        event _DSolbezoEvents_QCPErrorEventHandler _DSolbezoEvents_Event.QCPError { add { add_QCPError(value); } remove { remove_QCPError(value); } }
        event _DSolbezoEvents_MailErrorEventHandler _DSolbezoEvents_Event.MailError { add { add_MailError(value); } remove { remove_MailError(value); } }

        ~_DSolbezoEvents_EventProvider()
        {
            Cleanup();
        }

        private void Cleanup()
        {
            // Same lock as the add and remove methods, so teardown never interleaves with them.
            lock (this)
            {
                // Null when no handler is attached or Cleanup already ran, so a repeat call does
                // nothing.
                if (m_ConnectionPoint == null) return;
                // Each sink is detached by the cookie its Advise call returned.
                foreach (_DSolbezoEvents_SinkHelper helper in m_aEventSinkHelpers) m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
