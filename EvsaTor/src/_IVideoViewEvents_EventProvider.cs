/*
 * Bridges a COM object's event connection point to .NET delegates for seven key, mouse and
 * double-click events. The constructor keeps the object as a connection point container. An add_
 * call that finds no connection point held runs Init, which looks one up and starts a list of sink
 * helpers. Each add_ call then creates a new sink helper, advises it on the connection point,
 * stores the returned cookie and the handler on it, and appends it to the list. Each remove_ call
 * unadvises the first helper holding an equal delegate for its event, and when that was the last
 * helper it releases the connection point and drops the list, so the next add_ starts over under
 * the same instance lock.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices;
using ComTypes = System.Runtime.InteropServices.ComTypes;

namespace EvsaTor {

  internal sealed partial class _IVideoViewEvents_EventProvider : _IVideoViewEvents_Event, IDisposable {

    /// <summary>
    /// Set once by the constructor from the object passed in; Init asks it for the connection
    /// point.
    /// </summary>
    ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
    /// <summary>
    /// Holds one sink helper per successful add_ call, in the order added; null before the first
    /// add_ and again after the last helper is removed.
    /// </summary>
    ArrayList m_aEventSinkHelpers;
    /// <summary>
    /// Null until Init succeeds and again after the last helper is removed; add_ methods test it to
    /// decide whether Init is needed.
    /// </summary>
    ComTypes.IConnectionPoint m_ConnectionPoint;

    /// <summary>
    /// Runs inside an add_ lock and only while no connection point is held, so a list that still
    /// has helpers is never replaced here.
    /// </summary>
    private void Init() {
      // Interface ID of the event interface, built from its 16 raw bytes; it must match a source
      // interface the container exposes or FindConnectionPoint fails.
      Guid IID__IVideoViewEvents = new Guid(new byte[] { 0xe4, 0xae, 0x9e, 0x54, 0xb9, 0x35, 0xc0, 0x4d, 0x97, 0x1f, 0x00, 0xd6, 0x9b, 0x99, 0x14, 0xf0 });
      // If this throws, the list below is not created and m_ConnectionPoint stays null, so a later
      // add_ tries Init again.
      m_ConnectionPointContainer.FindConnectionPoint(ref IID__IVideoViewEvents, out m_ConnectionPoint);

      m_aEventSinkHelpers = new System.Collections.ArrayList();
    }

    /// <summary>
    /// Subscribes one OnKeyDown handler. Every call gets its own sink helper and connection, so
    /// adding the same handler twice advises twice and needs two removes.
    /// </summary>
    public void add_OnKeyDown(_IVideoViewEvents_OnKeyDownEventHandler handler)
    {
      // Locking the instance makes the list and the connection point change together across
      // concurrent adds and removes.
      lock (this)
      {
        // True on the first subscription and after the last helper of any event was removed.
        if (m_ConnectionPoint == null) Init();

        _IVideoViewEvents_SinkHelper sinkHelper = new _IVideoViewEvents_SinkHelper();

        int cookie = 0;
        // Registers the helper with the COM source, which then calls it for events; the cookie
        // identifies this connection for Unadvise. If Advise throws, the helper is never added to
        // the list.
        m_ConnectionPoint.Advise(sinkHelper, out cookie);
        sinkHelper.m_dwCookie = cookie;
        // Only this event's delegate is set on the helper, so remove_ methods for other events
        // test their own delegate field against it.
        sinkHelper.m_OnKeyDownDelegate = handler;

        m_aEventSinkHelpers.Add(sinkHelper);
      }
    }
    /// <summary>
    /// Unsubscribes the first helper whose OnKeyDown delegate equals handler; delegate equality
    /// compares target and method, so a new delegate to the same method matches. An unknown handler
    /// does nothing.
    /// </summary>
    public void remove_OnKeyDown(_IVideoViewEvents_OnKeyDownEventHandler handler)
    {
      lock (this)
      {
        // Null when nothing is subscribed, either before any add_ or after the last removal, so
        // removing then is a no-op.
        if (m_aEventSinkHelpers == null) return;

        // count is read before any removal; the loop breaks right after removing, so the shrunken
        // list is never indexed again.
        int index, count = m_aEventSinkHelpers.Count;

        for (index = 0; index < count; index++)
        {
          _IVideoViewEvents_SinkHelper sinkHelper = (_IVideoViewEvents_SinkHelper)m_aEventSinkHelpers[index];

          if (sinkHelper.m_OnKeyDownDelegate != null && sinkHelper.m_OnKeyDownDelegate.Equals(handler))
          {
            // The helper leaves the list before Unadvise runs, so if Unadvise throws the helper is
            // already gone from the list.
            m_aEventSinkHelpers.RemoveAt(index);
            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

            // count was read before RemoveAt, so 1 means the list is now empty, whatever event the
            // other helpers served. Example: with one OnKeyDown and one OnMouseMove helper,
            // removing OnKeyDown sees count 2 and keeps the connection point.
            if (count == 1)
            {
              // Releases the runtime wrapper's reference to the connection point; nulling both
              // fields makes the next add_ run Init again.
              Marshal.ReleaseComObject(m_ConnectionPoint);
              m_ConnectionPoint = null;
              m_aEventSinkHelpers = null;
            }
            break;
          }
        }
      }
    }

    /// <summary>
    /// Same steps as add_OnKeyDown, storing the handler as the helper's OnKeyUp delegate.
    /// </summary>
    public void add_OnKeyUp(_IVideoViewEvents_OnKeyUpEventHandler handler)
    {
      lock (this)
      {
        if (m_ConnectionPoint == null) Init();

        _IVideoViewEvents_SinkHelper sinkHelper = new _IVideoViewEvents_SinkHelper();

        int cookie = 0;
        m_ConnectionPoint.Advise(sinkHelper, out cookie);
        sinkHelper.m_dwCookie = cookie;
        sinkHelper.m_OnKeyUpDelegate = handler;

        m_aEventSinkHelpers.Add(sinkHelper);
      }
    }
    /// <summary>
    /// Same search and cleanup as remove_OnKeyDown, matching on the OnKeyUp delegate.
    /// </summary>
    public void remove_OnKeyUp(_IVideoViewEvents_OnKeyUpEventHandler handler)
    {
      lock (this)
      {
        if (m_aEventSinkHelpers == null) return;

        int index, count = m_aEventSinkHelpers.Count;

        for (index = 0; index < count; index++)
        {
          _IVideoViewEvents_SinkHelper sinkHelper = (_IVideoViewEvents_SinkHelper)m_aEventSinkHelpers[index];

          if (sinkHelper.m_OnKeyUpDelegate != null && sinkHelper.m_OnKeyUpDelegate.Equals(handler))
          {
            m_aEventSinkHelpers.RemoveAt(index);
            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

            if (count == 1)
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

    /// <summary>
    /// Same steps as add_OnKeyDown, storing the handler as the helper's OnKeyPress delegate.
    /// </summary>
    public void add_OnKeyPress(_IVideoViewEvents_OnKeyPressEventHandler handler)
    {
      lock (this)
      {
        if (m_ConnectionPoint == null) Init();

        _IVideoViewEvents_SinkHelper sinkHelper = new _IVideoViewEvents_SinkHelper();

        int cookie = 0;
        m_ConnectionPoint.Advise(sinkHelper, out cookie);
        sinkHelper.m_dwCookie = cookie;
        sinkHelper.m_OnKeyPressDelegate = handler;

        m_aEventSinkHelpers.Add(sinkHelper);
      }
    }
    /// <summary>
    /// Same search and cleanup as remove_OnKeyDown, matching on the OnKeyPress delegate.
    /// </summary>
    public void remove_OnKeyPress(_IVideoViewEvents_OnKeyPressEventHandler handler)
    {
      lock (this)
      {
        if (m_aEventSinkHelpers == null) return;

        int index, count = m_aEventSinkHelpers.Count;

        for (index = 0; index < count; index++)
        {
          _IVideoViewEvents_SinkHelper sinkHelper = (_IVideoViewEvents_SinkHelper)m_aEventSinkHelpers[index];

          if (sinkHelper.m_OnKeyPressDelegate != null && sinkHelper.m_OnKeyPressDelegate.Equals(handler))
          {
            m_aEventSinkHelpers.RemoveAt(index);
            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

            if (count == 1)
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

    /// <summary>
    /// Same steps as add_OnKeyDown, storing the handler as the helper's OnMouseDown delegate.
    /// </summary>
    public void add_OnMouseDown(_IVideoViewEvents_OnMouseDownEventHandler handler)
    {
      lock (this)
      {
        if (m_ConnectionPoint == null) Init();

        _IVideoViewEvents_SinkHelper sinkHelper = new _IVideoViewEvents_SinkHelper();

        int cookie = 0;
        m_ConnectionPoint.Advise(sinkHelper, out cookie);
        sinkHelper.m_dwCookie = cookie;
        sinkHelper.m_OnMouseDownDelegate = handler;

        m_aEventSinkHelpers.Add(sinkHelper);
      }
    }
    /// <summary>
    /// Same search and cleanup as remove_OnKeyDown, matching on the OnMouseDown delegate.
    /// </summary>
    public void remove_OnMouseDown(_IVideoViewEvents_OnMouseDownEventHandler handler)
    {
      lock (this)
      {
        if (m_aEventSinkHelpers == null) return;

        int index, count = m_aEventSinkHelpers.Count;

        for (index = 0; index < count; index++)
        {
          _IVideoViewEvents_SinkHelper sinkHelper = (_IVideoViewEvents_SinkHelper)m_aEventSinkHelpers[index];

          if (sinkHelper.m_OnMouseDownDelegate != null && sinkHelper.m_OnMouseDownDelegate.Equals(handler))
          {
            m_aEventSinkHelpers.RemoveAt(index);
            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

            if (count == 1)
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

    /// <summary>
    /// Same steps as add_OnKeyDown, storing the handler as the helper's OnMouseUp delegate.
    /// </summary>
    public void add_OnMouseUp(_IVideoViewEvents_OnMouseUpEventHandler handler)
    {
      lock (this)
      {
        if (m_ConnectionPoint == null) Init();

        _IVideoViewEvents_SinkHelper sinkHelper = new _IVideoViewEvents_SinkHelper();

        int cookie = 0;
        m_ConnectionPoint.Advise(sinkHelper, out cookie);
        sinkHelper.m_dwCookie = cookie;
        sinkHelper.m_OnMouseUpDelegate = handler;

        m_aEventSinkHelpers.Add(sinkHelper);
      }
    }
    /// <summary>
    /// Same search and cleanup as remove_OnKeyDown, matching on the OnMouseUp delegate.
    /// </summary>
    public void remove_OnMouseUp(_IVideoViewEvents_OnMouseUpEventHandler handler)
    {
      lock (this)
      {
        if (m_aEventSinkHelpers == null) return;

        int index, count = m_aEventSinkHelpers.Count;

        for (index = 0; index < count; index++)
        {
          _IVideoViewEvents_SinkHelper sinkHelper = (_IVideoViewEvents_SinkHelper)m_aEventSinkHelpers[index];

          if (sinkHelper.m_OnMouseUpDelegate != null && sinkHelper.m_OnMouseUpDelegate.Equals(handler))
          {
            m_aEventSinkHelpers.RemoveAt(index);
            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

            if (count == 1)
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

    /// <summary>
    /// Same steps as add_OnKeyDown, storing the handler as the helper's OnMouseMove delegate.
    /// </summary>
    public void add_OnMouseMove(_IVideoViewEvents_OnMouseMoveEventHandler handler)
    {
      lock (this)
      {
        if (m_ConnectionPoint == null) Init();

        _IVideoViewEvents_SinkHelper sinkHelper = new _IVideoViewEvents_SinkHelper();

        int cookie = 0;
        m_ConnectionPoint.Advise(sinkHelper, out cookie);
        sinkHelper.m_dwCookie = cookie;
        sinkHelper.m_OnMouseMoveDelegate = handler;

        m_aEventSinkHelpers.Add(sinkHelper);
      }
    }
    /// <summary>
    /// Same search and cleanup as remove_OnKeyDown, matching on the OnMouseMove delegate.
    /// </summary>
    public void remove_OnMouseMove(_IVideoViewEvents_OnMouseMoveEventHandler handler)
    {
      lock (this)
      {
        if (m_aEventSinkHelpers == null) return;

        int index, count = m_aEventSinkHelpers.Count;

        for (index = 0; index < count; index++)
        {
          _IVideoViewEvents_SinkHelper sinkHelper = (_IVideoViewEvents_SinkHelper)m_aEventSinkHelpers[index];

          if (sinkHelper.m_OnMouseMoveDelegate != null && sinkHelper.m_OnMouseMoveDelegate.Equals(handler))
          {
            m_aEventSinkHelpers.RemoveAt(index);
            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

            if (count == 1)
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

    /// <summary>
    /// Same steps as add_OnKeyDown, storing the handler as the helper's OnDblClick delegate.
    /// </summary>
    public void add_OnDblClick(_IVideoViewEvents_OnDblClickEventHandler handler)
    {
      lock (this)
      {
        if (m_ConnectionPoint == null) Init();

        _IVideoViewEvents_SinkHelper sinkHelper = new _IVideoViewEvents_SinkHelper();

        int cookie = 0;
        m_ConnectionPoint.Advise(sinkHelper, out cookie);
        sinkHelper.m_dwCookie = cookie;
        sinkHelper.m_OnDblClickDelegate = handler;

        m_aEventSinkHelpers.Add(sinkHelper);
      }
    }
    /// <summary>
    /// Same search and cleanup as remove_OnKeyDown, matching on the OnDblClick delegate.
    /// </summary>
    public void remove_OnDblClick(_IVideoViewEvents_OnDblClickEventHandler handler)
    {
      lock (this)
      {
        if (m_aEventSinkHelpers == null) return;

        int index, count = m_aEventSinkHelpers.Count;

        for (index = 0; index < count; index++)
        {
          _IVideoViewEvents_SinkHelper sinkHelper = (_IVideoViewEvents_SinkHelper)m_aEventSinkHelpers[index];

          if (sinkHelper.m_OnDblClickDelegate != null && sinkHelper.m_OnDblClickDelegate.Equals(handler))
          {
            m_aEventSinkHelpers.RemoveAt(index);
            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

            if (count == 1)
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

    /// <summary>
    /// Only stores the container; no connection point is looked up until the first add_ call.
    /// </summary>
    public _IVideoViewEvents_EventProvider(Object container)
    {
      // The cast throws InvalidCastException if container does not implement
      // IConnectionPointContainer.
      m_ConnectionPointContainer = (ComTypes.IConnectionPointContainer)container;
    }
    /// <summary>
    /// Neither unadvises the helpers nor releases the connection point; subscriptions end only
    /// through the remove_ methods.
    /// </summary>
    public void Dispose()
    {
      // This class declares no finalizer, so the Finalize found here is Object's, which does
      // nothing, and SuppressFinalize has no finalizer to suppress.
      GetType().GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(this, null);
      GC.SuppressFinalize(this);
    }
  }
}
