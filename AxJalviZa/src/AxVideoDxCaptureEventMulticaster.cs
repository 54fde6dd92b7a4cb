/*
 * Receives the capture control's event callbacks for one AxVideoDxCapture. The status and
 * frame-rate calls are wrapped in event objects and raised on the parent with the parent as
 * sender, so handlers see the wrapper rather than this sink.
 */
using System.Runtime.InteropServices;

namespace AxJalviZa
{
	[ClassInterface(ClassInterfaceType.None)]
	public class AxVideoDxCaptureEventMulticaster : JalviZa._IVideoDxCaptureEvents
	{
		private AxVideoDxCapture parent;

		public AxVideoDxCaptureEventMulticaster(AxVideoDxCapture parent)
		{
			this.parent = parent;
		}

		public virtual void DeviceStatusEvent(int statusCode, string statusDescription)
		{
			_IVideoDxCaptureEvents_DeviceStatusEventEvent e = new _IVideoDxCaptureEvents_DeviceStatusEventEvent(statusCode, statusDescription);
			parent.RaiseOnDeviceStatusEvent(parent, e);
		}

		public virtual void FpsEvent(double fps)
		{
			_IVideoDxCaptureEvents_FpsEventEvent e = new _IVideoDxCaptureEvents_FpsEventEvent(fps);
			parent.RaiseOnFpsEvent(parent, e);
		}

		/// <summary>
		/// This handler and the five below do nothing, so double-click, key and mouse callbacks
		/// from the control are not passed on to AxVideoDxCapture.
		/// </summary>
		public virtual void DblClk()
		{
		}

		public virtual void KeyDown(int KeyCode, int Shift)
		{
		}

		public virtual void KeyUp(int KeyCode, int Shift)
		{
		}

		public virtual void MouseDown(int button, int Shift, int x, int y)
		{
		}

		public virtual void MouseMove(int button, int Shift, int x, int y)
		{
		}

		public virtual void MouseUp(int button, int Shift, int x, int y)
		{
		}
	}
}
