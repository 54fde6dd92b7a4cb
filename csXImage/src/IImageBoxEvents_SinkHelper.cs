/*
 * Receives the COM source's event calls for one registration and forwards each call to the
 * delegate stored for that event, doing nothing when that delegate is null. The event provider
 * sets the cookie and exactly one delegate on each helper, so each helper relays one event.
 */
namespace csXImage;

using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

/// <summary>
/// ClassInterfaceType.None exposes only the implemented IImageBoxEvents interface to COM, with no
/// generated class interface; FHidden marks the type as hidden in type-library browsers.
/// </summary>
[ClassInterfaceAttribute(ClassInterfaceType.None)]
[TypeLibType(TypeLibTypeFlags.FHidden)]
public sealed class IImageBoxEvents_SinkHelper : csXImage.IImageBoxEvents
{
  /// <summary>
  /// Public fields written directly by the event provider; it sets one of them per helper and
  /// leaves the rest null.
  /// </summary>
  public csXImage.IImageBoxEvents_OnMouseMoveEventHandler m_OnMouseMoveDelegate;
  public csXImage.IImageBoxEvents_OnMouseUpEventHandler m_OnMouseUpDelegate;
  public csXImage.IImageBoxEvents_OnMouseDownEventHandler m_OnMouseDownDelegate;
  public csXImage.IImageBoxEvents_OnClickEventHandler m_OnClickDelegate;
  public csXImage.IImageBoxEvents_OnDblClickEventHandler m_OnDblClickDelegate;
  public csXImage.IImageBoxEvents_OnScrollEventHandler m_OnScrollDelegate;
  public csXImage.IImageBoxEvents_OnAcquireEventHandler m_OnAcquireDelegate;
  public csXImage.IImageBoxEvents_OnAcquireCancelEventHandler m_OnAcquireCancelDelegate;
  /// <summary>
  /// Cookie returned by Advise, kept so the provider can Unadvise this helper.
  /// </summary>
  public int m_dwCookie;

  /// <summary>
  /// Internal, so only code in this assembly can create helpers.
  /// </summary>
  internal IImageBoxEvents_SinkHelper()
  {
    m_dwCookie = 0;
    m_OnMouseMoveDelegate = null;
    m_OnMouseUpDelegate = null;
    m_OnMouseDownDelegate = null;
    m_OnClickDelegate = null;
    m_OnDblClickDelegate = null;
    m_OnScrollDelegate = null;
    m_OnAcquireDelegate = null;
    m_OnAcquireCancelDelegate = null;
  }

  /// <summary>
  /// Each method passes its arguments through unchanged; the null check drops calls for events this
  /// helper holds no delegate for.
  /// </summary>
  public void OnMouseMove(short ShiftState, int X, int Y)
  {
    if (m_OnMouseMoveDelegate != null)
      m_OnMouseMoveDelegate(ShiftState, X, Y);
  }

  public void OnMouseUp(short Button, short ShiftState, int X, int Y)
  {
    if (m_OnMouseUpDelegate != null)
      m_OnMouseUpDelegate(Button, ShiftState, X, Y);
  }

  public void OnMouseDown(short Button, short ShiftState, int X, int Y)
  {
    if (m_OnMouseDownDelegate != null)
      m_OnMouseDownDelegate(Button, ShiftState, X, Y);
  }

  public void OnClick()
  {
    if (m_OnClickDelegate != null)
      m_OnClickDelegate();
  }

  public void OnDblClick()
  {
    if (m_OnDblClickDelegate != null)
      m_OnDblClickDelegate();
  }

  public void OnScroll()
  {
    if (m_OnScrollDelegate != null)
      m_OnScrollDelegate();
  }

  public void OnAcquire()
  {
    if (m_OnAcquireDelegate != null)
      m_OnAcquireDelegate();
  }

  /// <summary>
  /// Like the others, this does nothing unless this helper was created for an OnAcquireCancel
  /// handler.
  /// </summary>
  public void OnAcquireCancel()
  {
    if (m_OnAcquireCancelDelegate != null)
      m_OnAcquireCancelDelegate();
  }
}
