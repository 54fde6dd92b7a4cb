/*
 * Bridges a COM object's connection-point events to .NET event handlers for eight events. Each
 * handler added to any event gets its own IImageBoxEvents_SinkHelper. The helper is registered
 * with the COM source through Advise and holds the handler in the field for that event; the source
 * calls the helper's methods, and the helper forwards to whichever delegate it holds. The
 * connection point is looked up lazily on the first add, and all helpers sit in one shared list.
 * Removing the last helper unadvises it, releases the connection point and drops the list, so a
 * later add starts over through Init.
 */
namespace csXImage;

using System;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices.ComTypes;

internal sealed partial class IImageBoxEvents_EventProvider :
  csXImage.IImageBoxEvents_Event, IDisposable
{
  /// <summary>
  /// Set once by the constructor and kept for the provider's lifetime; Init queries it again each
  /// time the connection point has to be re-acquired.
  /// </summary>
  private IConnectionPointContainer
  m_ConnectionPointContainer;
  /// <summary>
  /// One entry per handler currently added, across all eight events. It is null before the first
  /// add and again after the last handler is removed, and each entry's cookie identifies its own
  /// Advise registration.
  /// </summary>
  private ArrayList 
  m_aEventSinkHelpers;
  /// <summary>
  /// Null until the first add and again after the last remove; the add accessors test it to decide
  /// whether Init must run.
  /// </summary>
  private IConnectionPoint 
  m_ConnectionPoint;

  /// <summary>
  /// Looks up the connection point and starts an empty helper list. It is called only from add
  /// accessors while holding the lock, and only when m_ConnectionPoint is null, at which point the
  /// list is also null, so no advised helper is discarded.
  /// </summary>
  private void Init()
  {
    // The fixed interface ID passed to FindConnectionPoint to select which of the container's
    // connection points to use.
    Guid tmp_guid = new Guid(0x62e57fc3, 0x1ccd, 0x11d7, 0x83, 0x44, 0x00, 0xc1, 0x26, 0x11, 0x73, 0xf0);
    m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out m_ConnectionPoint);
    m_aEventSinkHelpers = new ArrayList();
  }

  public event csXImage.IImageBoxEvents_OnMouseMoveEventHandler OnMouseMove
  {
    add
    {
      // Locks on the provider itself, so adds and removes for all eight events, which share the
      // list and connection point, run one at a time.
      System.Threading.Monitor.Enter(this);
      try
      {
        // On the first add, or on the first add after every handler was removed, the connection
        // point is acquired again.
        if (m_ConnectionPoint == null)
          Init();

        // A fresh helper is made per handler, even for the same delegate added twice, so each
        // handler has its own registration and cookie and can be removed on its own.
        var helper = new IImageBoxEvents_SinkHelper();
        var cookie = 0;

        // Advise registers the helper with the COM source and returns the cookie that Unadvise
        // needs later. Only the delegate set below is non-null on this helper, so it forwards just
        // this one event.
        m_ConnectionPoint.Advise(helper, out cookie);
        helper.m_dwCookie = cookie;
        helper.m_OnMouseMoveDelegate = value;
        m_aEventSinkHelpers.Add(helper);
      }
      finally
      {
        // Exit in finally releases the lock even if Init or Advise throws; in that case the helper
        // never reaches the list.
        System.Threading.Monitor.Exit(this);
      }
    }
    remove
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Null when nothing has been added or everything was removed; a remove then does nothing.
        if ((m_aEventSinkHelpers != null))
        {
          int             index;
          // The count is taken before any removal, so cnt == 1 below means the helper being
          // removed is the last one left for any event.
          int             cnt = m_aEventSinkHelpers.Count;

          // Scans in add order and removes only the first helper whose delegate equals value. A
          // delegate added twice must be removed twice, and a value that was never added changes
          // nothing.
          for (index=0; index < (cnt); index++)
          {
            IImageBoxEvents_SinkHelper tmp;

            tmp = (IImageBoxEvents_SinkHelper)m_aEventSinkHelpers[index];
            if (
                (tmp.m_OnMouseMoveDelegate != null) &&
                (tmp.m_OnMouseMoveDelegate.Equals(value))
            )
            {
              // The entry leaves the list before Unadvise, which uses the cookie saved at add time
              // to end just this helper's registration.
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
              // Example: with two handlers added, the first remove sees cnt 2 and keeps the
              // connection point. The second sees cnt 1, releases the COM reference and nulls both
              // fields, so the next add calls Init again.
              if ((cnt == 1))
              {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
              }
              // Besides stopping at the first match, the break keeps the loop, whose bound is
              // still the old count, from indexing past the shortened list.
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
  }

  /// <summary>
  /// Same add/remove pattern as OnMouseMove, keyed on the helper's m_OnMouseUpDelegate. It shares
  /// the lock, list and connection point with every other event, so removing the last OnMouseUp
  /// handler while other handlers remain keeps the connection open.
  /// </summary>
  public event csXImage.IImageBoxEvents_OnMouseUpEventHandler OnMouseUp
  {
    add
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_ConnectionPoint == null)
          Init();

        var helper = new IImageBoxEvents_SinkHelper();
        var cookie = 0;

        m_ConnectionPoint.Advise(helper, out cookie);
        helper.m_dwCookie = cookie;
        helper.m_OnMouseUpDelegate = value;
        m_aEventSinkHelpers.Add(helper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    remove
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if ((m_aEventSinkHelpers != null))
        {
          int             index;
          int             cnt = m_aEventSinkHelpers.Count;

          for (index=0; index < (cnt); index++)
          {
            IImageBoxEvents_SinkHelper tmp;

            tmp = (IImageBoxEvents_SinkHelper)m_aEventSinkHelpers[index];
            if (
                (tmp.m_OnMouseUpDelegate != null) &&
                (tmp.m_OnMouseUpDelegate.Equals(value))
            )
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
              // cnt counts helpers for all events, so the release happens only when no handler of
              // any event is left.
              if ((cnt == 1))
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
  }

  /// <summary>
  /// Same pattern, matching helpers by m_OnMouseDownDelegate when removing.
  /// </summary>
  public event csXImage.IImageBoxEvents_OnMouseDownEventHandler OnMouseDown
  {
    add
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_ConnectionPoint == null)
          Init();

        var helper = new IImageBoxEvents_SinkHelper();
        var cookie = 0;

        m_ConnectionPoint.Advise(helper, out cookie);
        helper.m_dwCookie = cookie;
        helper.m_OnMouseDownDelegate = value;
        m_aEventSinkHelpers.Add(helper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    remove
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if ((m_aEventSinkHelpers != null))
        {
          int             index;
          int             cnt = m_aEventSinkHelpers.Count;

          for (index=0; index < (cnt); index++)
          {
            IImageBoxEvents_SinkHelper tmp;

            tmp = (IImageBoxEvents_SinkHelper)m_aEventSinkHelpers[index];
            if (
                (tmp.m_OnMouseDownDelegate != null) &&
                (tmp.m_OnMouseDownDelegate.Equals(value))
            )
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
              if ((cnt == 1))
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
  }

  /// <summary>
  /// Same pattern for OnClick, whose handler takes no arguments; removal matches on
  /// m_OnClickDelegate.
  /// </summary>
  public event csXImage.IImageBoxEvents_OnClickEventHandler OnClick
  {
    add
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_ConnectionPoint == null)
          Init();

        var helper = new IImageBoxEvents_SinkHelper();
        var cookie = 0;

        m_ConnectionPoint.Advise(helper, out cookie);
        helper.m_dwCookie = cookie;
        helper.m_OnClickDelegate = value;
        m_aEventSinkHelpers.Add(helper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    remove
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if ((m_aEventSinkHelpers != null))
        {
          int             index;
          int             cnt = m_aEventSinkHelpers.Count;

          for (index=0; index < (cnt); index++)
          {
            IImageBoxEvents_SinkHelper tmp;

            tmp = (IImageBoxEvents_SinkHelper)m_aEventSinkHelpers[index];
            if (
                (tmp.m_OnClickDelegate != null) &&
                (tmp.m_OnClickDelegate.Equals(value))
            )
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
              if ((cnt == 1))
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
  }

  /// <summary>
  /// Same pattern, keyed on m_OnDblClickDelegate.
  /// </summary>
  public event csXImage.IImageBoxEvents_OnDblClickEventHandler OnDblClick
  {
    add
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_ConnectionPoint == null)
          Init();

        var helper = new IImageBoxEvents_SinkHelper();
        var cookie = 0;

        m_ConnectionPoint.Advise(helper, out cookie);
        helper.m_dwCookie = cookie;
        helper.m_OnDblClickDelegate = value;
        m_aEventSinkHelpers.Add(helper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    remove
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if ((m_aEventSinkHelpers != null))
        {
          int             index;
          int             cnt = m_aEventSinkHelpers.Count;

          for (index=0; index < (cnt); index++)
          {
            IImageBoxEvents_SinkHelper tmp;

            tmp = (IImageBoxEvents_SinkHelper)m_aEventSinkHelpers[index];
            if (
                (tmp.m_OnDblClickDelegate != null) &&
                (tmp.m_OnDblClickDelegate.Equals(value))
            )
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
              if ((cnt == 1))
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
  }

  /// <summary>
  /// Same pattern, keyed on m_OnScrollDelegate.
  /// </summary>
  public event csXImage.IImageBoxEvents_OnScrollEventHandler OnScroll
  {
    add
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_ConnectionPoint == null)
          Init();

        var helper = new IImageBoxEvents_SinkHelper();
        var cookie = 0;

        m_ConnectionPoint.Advise(helper, out cookie);
        helper.m_dwCookie = cookie;
        helper.m_OnScrollDelegate = value;
        m_aEventSinkHelpers.Add(helper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    remove
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if ((m_aEventSinkHelpers != null))
        {
          int             index;
          int             cnt = m_aEventSinkHelpers.Count;

          for (index=0; index < (cnt); index++)
          {
            IImageBoxEvents_SinkHelper tmp;

            tmp = (IImageBoxEvents_SinkHelper)m_aEventSinkHelpers[index];
            if (
                (tmp.m_OnScrollDelegate != null) &&
                (tmp.m_OnScrollDelegate.Equals(value))
            )
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
              if ((cnt == 1))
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
  }

  /// <summary>
  /// Same pattern, keyed on m_OnAcquireDelegate.
  /// </summary>
  public event csXImage.IImageBoxEvents_OnAcquireEventHandler OnAcquire
  {
    add
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_ConnectionPoint == null)
          Init();

        var helper = new IImageBoxEvents_SinkHelper();
        var cookie = 0;

        m_ConnectionPoint.Advise(helper, out cookie);
        helper.m_dwCookie = cookie;
        helper.m_OnAcquireDelegate = value;
        m_aEventSinkHelpers.Add(helper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    remove
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if ((m_aEventSinkHelpers != null))
        {
          int             index;
          int             cnt = m_aEventSinkHelpers.Count;

          for (index=0; index < (cnt); index++)
          {
            IImageBoxEvents_SinkHelper tmp;

            tmp = (IImageBoxEvents_SinkHelper)m_aEventSinkHelpers[index];
            if (
                (tmp.m_OnAcquireDelegate != null) &&
                (tmp.m_OnAcquireDelegate.Equals(value))
            )
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
              if ((cnt == 1))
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
  }

  /// <summary>
  /// Same pattern, keyed on m_OnAcquireCancelDelegate; like every remove, it frees the connection
  /// point only when this is the last helper of any event.
  /// </summary>
  public event csXImage.IImageBoxEvents_OnAcquireCancelEventHandler OnAcquireCancel
  {
    add
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_ConnectionPoint == null)
          Init();

        var helper = new IImageBoxEvents_SinkHelper();
        var cookie = 0;

        m_ConnectionPoint.Advise(helper, out cookie);
        helper.m_dwCookie = cookie;
        helper.m_OnAcquireCancelDelegate = value;
        m_aEventSinkHelpers.Add(helper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    remove
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if ((m_aEventSinkHelpers != null))
        {
          int             index;
          int             cnt = m_aEventSinkHelpers.Count;

          for (index=0; index < (cnt); index++)
          {
            IImageBoxEvents_SinkHelper tmp;

            tmp = (IImageBoxEvents_SinkHelper)m_aEventSinkHelpers[index];
            if (
                (tmp.m_OnAcquireCancelDelegate != null) &&
                (tmp.m_OnAcquireCancelDelegate.Equals(value))
            )
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
              if ((cnt == 1))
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
  }

  /// <summary>
  /// The container must expose IConnectionPointContainer, or the cast throws InvalidCastException.
  /// Nothing is looked up here; Init does that on the first add.
  /// </summary>
  public IImageBoxEvents_EventProvider(Object container)
  {
    this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
  }

  public void Dispose()
  {
    // Runs the instance's Finalize through reflection, since C# code cannot call Finalize
    // directly; Invoke dispatches to an override if the type has one.
    typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
    // Keeps the runtime from calling Finalize again later for this object.
    GC.SuppressFinalize(this);
  }
}
