/*
 * Wraps an ActiveX control in a Windows Forms AxHost so a form can start and stop recording and
 * playback and subscribe to the control's events. AxHost creates the control from the class id,
 * AttachInterfaces casts it into ocx, and CreateSink connects an event sink to the control's
 * _DSolbezoEvents connection point. Each method checks ocx before forwarding, and the internal
 * Raise methods hand event data to the delegates collected by the four event accessors.
 */
using System;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Windows.Forms;
namespace AxIxviNex
{
	/// <summary>
	/// The class id here and the string given to the base constructor name the same control, so
	/// they must change together.
	/// </summary>
	[AxHost.ClsidAttribute("{49671485-b7e8-42a0-862f-fb0f9758058e}"), DesignTimeVisible(true), DefaultEvent("PlayCompleted")]
	public class AxSolbezo : AxHost
	{
		/// <summary>
		/// Stays null until AttachInterfaces succeeds; each method below throws
		/// InvalidActiveXStateException while it is null.
		/// </summary>
		private IxviNex._DSolbezo ocx;
		private AxSolbezoEventMulticaster eventMulticaster;
		private AxHost.ConnectionPointCookie cookie;
		/// <summary>
		/// Each of these four fields holds the combined handler list for one public event and is
		/// null while nothing is subscribed.
		/// </summary>
		private System.EventHandler PlayCompletedEvent;
		private _DSolbezoEvents_QCPCreatedEventHandler QCPCreatedEvent;
		private _DSolbezoEvents_QCPErrorEventHandler QCPErrorEvent;
		private _DSolbezoEvents_MailErrorEventHandler MailErrorEvent;

		public AxSolbezo() : base("49671485-b7e8-42a0-862f-fb0f9758058e")
		{
		}

		public virtual void StartRecording()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("StartRecording", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.StartRecording();
		}

		public virtual void StopRecording()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("StopRecording", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.StopRecording();
		}

		public virtual void Play()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Play", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Play();
		}

		public virtual void StopPlay()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("StopPlay", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.StopPlay();
		}

		public event System.EventHandler PlayCompleted
		{
			// Synchronized takes a lock on this instance, so two threads adding or removing
			// handlers at once cannot lose one.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { PlayCompletedEvent = (System.EventHandler)Delegate.Combine(PlayCompletedEvent, value); }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { PlayCompletedEvent = (System.EventHandler)Delegate.Remove(PlayCompletedEvent, value); }
		}

		public event _DSolbezoEvents_QCPCreatedEventHandler QCPCreated
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { QCPCreatedEvent = (_DSolbezoEvents_QCPCreatedEventHandler)Delegate.Combine(QCPCreatedEvent, value); }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { QCPCreatedEvent = (_DSolbezoEvents_QCPCreatedEventHandler)Delegate.Remove(QCPCreatedEvent, value); }
		}

		public event _DSolbezoEvents_QCPErrorEventHandler QCPError
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { QCPErrorEvent = (_DSolbezoEvents_QCPErrorEventHandler)Delegate.Combine(QCPErrorEvent, value); }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { QCPErrorEvent = (_DSolbezoEvents_QCPErrorEventHandler)Delegate.Remove(QCPErrorEvent, value); }
		}

		public event _DSolbezoEvents_MailErrorEventHandler MailError
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { MailErrorEvent = (_DSolbezoEvents_MailErrorEventHandler)Delegate.Combine(MailErrorEvent, value); }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { MailErrorEvent = (_DSolbezoEvents_MailErrorEventHandler)Delegate.Remove(MailErrorEvent, value); }
		}

		/// <summary>
		/// If building the sink or the connection throws, the exception is dropped and cookie stays
		/// null, so no control event reaches the subscribers.
		/// </summary>
		protected override void CreateSink()
		{
			try
			{
				eventMulticaster = new AxSolbezoEventMulticaster(this);
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(IxviNex._DSolbezoEvents));
			}
			catch (System.Exception)
			{
			}
		}

		/// <summary>
		/// The empty catch also absorbs the failure when CreateSink left cookie null.
		/// </summary>
		protected override void DetachSink()
		{
			try
			{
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
				// A failed cast leaves ocx null, so the methods above throw rather than reach the
				// control.
				ocx = (IxviNex._DSolbezo)GetOcx();
			}
			catch (System.Exception)
			{
			}
		}

		/// <summary>
		/// The null check lets an event with no subscribers pass silently; every handler receives
		/// the same e, so a field that one handler changes is seen by the next.
		/// </summary>
		internal void RaiseOnPlayCompleted(object sender, System.EventArgs e)
		{
			if (PlayCompletedEvent != null)
			{
				PlayCompletedEvent(sender, e);
			}
		}

		internal void RaiseOnQCPCreated(object sender, _DSolbezoEvents_QCPCreatedEvent e)
		{
			if (QCPCreatedEvent != null)
			{
				QCPCreatedEvent(sender, e);
			}
		}

		internal void RaiseOnQCPError(object sender, _DSolbezoEvents_QCPErrorEvent e)
		{
			if (QCPErrorEvent != null)
			{
				QCPErrorEvent(sender, e);
			}
		}

		internal void RaiseOnMailError(object sender, _DSolbezoEvents_MailErrorEvent e)
		{
			if (MailErrorEvent != null)
			{
				MailErrorEvent(sender, e);
			}
		}
	}

	public delegate void _DSolbezoEvents_QCPCreatedEventHandler(object sender, _DSolbezoEvents_QCPCreatedEvent e);
	public delegate void _DSolbezoEvents_QCPErrorEventHandler(object sender, _DSolbezoEvents_QCPErrorEvent e);
	public delegate void _DSolbezoEvents_MailErrorEventHandler(object sender, _DSolbezoEvents_MailErrorEvent e);

	/// <summary>
	/// Holds the values of one QCPCreated event; the constructor copies its arguments without
	/// checks, and the fields stay public and writable.
	/// </summary>
	public class _DSolbezoEvents_QCPCreatedEvent
	{
		public string filename;
		public int duration;
		public int size;

		public _DSolbezoEvents_QCPCreatedEvent(string filename, int duration, int size)
		{
			this.filename = filename;
			this.duration = duration;
			this.size = size;
		}
	}

	public class _DSolbezoEvents_QCPErrorEvent
	{
		public short errorcode;
		public string errorstring;

		public _DSolbezoEvents_QCPErrorEvent(short errorcode, string errorstring)
		{
			this.errorcode = errorcode;
			this.errorstring = errorstring;
		}
	}

	/// <summary>
	/// This has the same short-and-string shape as QCPError but is a separate type, so a handler
	/// written for one event cannot be attached to the other.
	/// </summary>
	public class _DSolbezoEvents_MailErrorEvent
	{
		public short code;
		public string description;

		public _DSolbezoEvents_MailErrorEvent(short code, string description)
		{
			this.code = code;
			this.description = description;
		}
	}
}
