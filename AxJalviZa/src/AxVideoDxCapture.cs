/*
 * Hosts a capture ActiveX control in Windows Forms and exposes its device numbers, output file
 * name, preview flag and capture calls. AxHost builds the control from the class id,
 * AttachInterfaces stores it in ocx, and CreateSink connects an AxVideoDxCaptureEventMulticaster,
 * which turns the control's status and frame-rate callbacks into calls to RaiseOnDeviceStatusEvent
 * and RaiseOnFpsEvent. Every property and method checks ocx first and throws
 * InvalidActiveXStateException until it is attached, then forwards the call unchanged. The int
 * results of the capture calls are the control's own values, returned without interpretation.
 */
using System;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Windows.Forms;
namespace AxJalviZa
{
	/// <summary>
	/// DefaultEvent makes DeviceStatusEvent the handler the designer creates on double-click; the
	/// class id must match the string passed to the base constructor.
	/// </summary>
	[AxHost.ClsidAttribute("{640b1717-3bb0-44c4-86a2-46aa68a975c6}"), DesignTimeVisible(true), DefaultEvent("DeviceStatusEvent")]
	public class AxVideoDxCapture : AxHost
	{
		/// <summary>
		/// Null until AttachInterfaces casts the control; each member below throws while it is
		/// null.
		/// </summary>
		private JalviZa.IVideoDxCapture ocx;
		private AxVideoDxCaptureEventMulticaster eventMulticaster;
		private AxHost.ConnectionPointCookie cookie;
		/// <summary>
		/// These two fields hold the handler lists for DeviceStatusEvent and FpsEvent and are null
		/// while nothing is subscribed.
		/// </summary>
		private _IVideoDxCaptureEvents_DeviceStatusEventEventHandler DeviceStatusEventEvent;
		private _IVideoDxCaptureEvents_FpsEventEventHandler FpsEventEvent;

		public AxVideoDxCapture() : base("640b1717-3bb0-44c4-86a2-46aa68a975c6")
		{
		}

		/// <summary>
		/// Kept out of generated designer code because the getter throws until the control is
		/// attached; the same holds for the three properties below.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool videoPreview
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("videoPreview", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.videoPreview;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("videoPreview", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.videoPreview = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int videoDeviceNum
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("videoDeviceNum", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.videoDeviceNum;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("videoDeviceNum", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.videoDeviceNum = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int audioDeviceNum
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("audioDeviceNum", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.audioDeviceNum;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("audioDeviceNum", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.audioDeviceNum = value;
			}
		}

		/// <summary>
		/// The string is forwarded as given, null included; no path check is made here.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string FileName
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FileName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FileName;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FileName", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FileName = value;
			}
		}

		/// <summary>
		/// Name and Password reach the control unchanged.
		/// </summary>
		public virtual void Register(string Name, string Password)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Register", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Register(Name, Password);
		}

		/// <summary>
		/// The int comes straight from the control; nothing here maps it to success or failure.
		/// </summary>
		public virtual int StartCapture()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("StartCapture", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.StartCapture();
		}

		public virtual int StopCapture()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("StopCapture", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.StopCapture();
		}

		/// <summary>
		/// No pause state is kept here, so calling PauseCapture or ContinueCapture out of order is
		/// left to the control to handle.
		/// </summary>
		public virtual int PauseCapture()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("PauseCapture", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.PauseCapture();
		}

		public virtual int ContinueCapture()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ContinueCapture", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.ContinueCapture();
		}

		public virtual int GetDeviceStatus()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("GetDeviceStatus", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.GetDeviceStatus();
		}

		public virtual int GetVideoDeviceCount()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("GetVideoDeviceCount", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.GetVideoDeviceCount();
		}

		public virtual int GetAudioDeviceCount()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("GetAudioDeviceCount", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.GetAudioDeviceCount();
		}

		/// <summary>
		/// Dialog is forwarded with no range check or mapping.
		/// </summary>
		public virtual int ShowDialog(int Dialog)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ShowDialog", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.ShowDialog(Dialog);
		}

		public event _IVideoDxCaptureEvents_DeviceStatusEventEventHandler DeviceStatusEvent
		{
			// Synchronized locks this instance, so concurrent subscribe and unsubscribe calls
			// cannot drop a handler.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { DeviceStatusEventEvent = (_IVideoDxCaptureEvents_DeviceStatusEventEventHandler)Delegate.Combine(DeviceStatusEventEvent, value); }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { DeviceStatusEventEvent = (_IVideoDxCaptureEvents_DeviceStatusEventEventHandler)Delegate.Remove(DeviceStatusEventEvent, value); }
		}

		public event _IVideoDxCaptureEvents_FpsEventEventHandler FpsEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { FpsEventEvent = (_IVideoDxCaptureEvents_FpsEventEventHandler)Delegate.Combine(FpsEventEvent, value); }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { FpsEventEvent = (_IVideoDxCaptureEvents_FpsEventEventHandler)Delegate.Remove(FpsEventEvent, value); }
		}

		/// <summary>
		/// If building the multicaster or the connection throws, the exception is dropped, cookie
		/// stays null, and DeviceStatusEvent and FpsEvent never fire.
		/// </summary>
		protected override void CreateSink()
		{
			try
			{
				eventMulticaster = new AxVideoDxCaptureEventMulticaster(this);
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(JalviZa._IVideoDxCaptureEvents));
			}
			catch (System.Exception)
			{
			}
		}

		protected override void DetachSink()
		{
			try
			{
				// If CreateSink left cookie null, the call throws and the empty catch absorbs it.
				cookie.Disconnect();
			}
			catch (System.Exception)
			{
			}
		}

		protected override void AttachInterfaces()
		{
			try
			{
				// A failed cast leaves ocx null, so the members above throw rather than reach the
				// control.
				ocx = (JalviZa.IVideoDxCapture)GetOcx();
			}
			catch (System.Exception)
			{
			}
		}

		/// <summary>
		/// The null check keeps a callback with no subscribers from throwing; the multicaster
		/// passes this control as sender.
		/// </summary>
		internal void RaiseOnDeviceStatusEvent(object sender, _IVideoDxCaptureEvents_DeviceStatusEventEvent e)
		{
			if (DeviceStatusEventEvent != null)
			{
				DeviceStatusEventEvent(sender, e);
			}
		}

		internal void RaiseOnFpsEvent(object sender, _IVideoDxCaptureEvents_FpsEventEvent e)
		{
			if (FpsEventEvent != null)
			{
				FpsEventEvent(sender, e);
			}
		}
	}

	public delegate void _IVideoDxCaptureEvents_DeviceStatusEventEventHandler(object sender, _IVideoDxCaptureEvents_DeviceStatusEventEvent e);
	public delegate void _IVideoDxCaptureEvents_FpsEventEventHandler(object sender, _IVideoDxCaptureEvents_FpsEventEvent e);

	/// <summary>
	/// Holds one status callback's values; the fields are public and writable, and the same object
	/// goes to every subscribed handler.
	/// </summary>
	public class _IVideoDxCaptureEvents_DeviceStatusEventEvent
	{
		public int statusCode;
		public string statusDescription;

		public _IVideoDxCaptureEvents_DeviceStatusEventEvent(int statusCode, string statusDescription)
		{
			this.statusCode = statusCode;
			this.statusDescription = statusDescription;
		}
	}

	public class _IVideoDxCaptureEvents_FpsEventEvent
	{
		/// <summary>
		/// The frame rate arrives from the control as a double and is stored unchanged.
		/// </summary>
		public double fps;

		public _IVideoDxCaptureEvents_FpsEventEvent(double fps)
		{
			this.fps = fps;
		}
	}
}
