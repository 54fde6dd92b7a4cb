using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxIxviNex
{
	/// <summary>
	/// With ClassInterfaceType.None, COM sees only the implemented event interface, so each
	/// callback below is reached through that interface.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxSolbezoEventMulticaster : IxviNex._DSolbezoEvents
	{
		
		/// <summary>
		/// Set once in the constructor; every callback forwards to this control's matching Raise
		/// method.
		/// </summary>
		private AxSolbezo parent;

		public AxSolbezoEventMulticaster(AxSolbezo parent)
		{
			this.parent = parent;
		}

		
		public virtual void PlayCompleted()
		{
			System.EventArgs e = new System.EventArgs();
			// The control is passed as sender, so handlers see it rather than this forwarder; no
			// data travels with this event.
			parent.RaiseOnPlayCompleted(parent, e);
		}

		public virtual void QCPCreated(string filename, int duration, int size)
		{
			// The three callback arguments are packed into one event object before forwarding.
			_DSolbezoEvents_QCPCreatedEvent e = new _DSolbezoEvents_QCPCreatedEvent(filename, duration, size);
			parent.RaiseOnQCPCreated(parent, e);
		}

		public virtual void QCPError(short errorcode, string errorstring)
		{
			_DSolbezoEvents_QCPErrorEvent e = new _DSolbezoEvents_QCPErrorEvent(errorcode, errorstring);
			parent.RaiseOnQCPError(parent, e);
		}

		public virtual void MailError(short code, string description)
		{
			_DSolbezoEvents_MailErrorEvent e = new _DSolbezoEvents_MailErrorEvent(code, description);
			parent.RaiseOnMailError(parent, e);
		}
	}
}
