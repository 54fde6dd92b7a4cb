/*
 * Receives the audio editor's event calls through MibeLix._IAudioEditor2Events and turns each into
 * a raise on the owning AxAudioEditor2. Every handler builds an argument object, a plain
 * System.EventArgs when the event has no data or the matching _IAudioEditor2Events_*Event class
 * holding the raw values, and then calls the parent's RaiseOn method. The parent reference, set by
 * the constructor, is the only state, and every handler uses it.
 */
using System.Runtime.InteropServices;

namespace AxMibeLix
{
	/// <summary>
	/// With no class interface generated, COM callers reach this object only through the events
	/// interface.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxAudioEditor2EventMulticaster : MibeLix._IAudioEditor2Events
	{
		/// <summary>
		/// If this is null, the first incoming event throws NullReferenceException.
		/// </summary>
		private AxAudioEditor2 parent;

		public AxAudioEditor2EventMulticaster(AxAudioEditor2 parent)
		{
			this.parent = parent;
		}

		public virtual void DblClick()
		{
			System.EventArgs e = new System.EventArgs();
			// The parent is passed as sender, so subscribers see the control and not this
			// multicaster.
			parent.RaiseOnDblClick(parent, e);
		}

		/// <summary>
		/// Values are copied unchanged in the interface's order: button, shift, x, y, with x and y
		/// as short.
		/// </summary>
		public virtual void MouseDown(int button, int shift, short x, short y)
		{
			_IAudioEditor2Events_MouseDownEvent e = new _IAudioEditor2Events_MouseDownEvent(button, shift, x, y);
			parent.RaiseOnMouseDownEvent(parent, e);
		}

		public virtual void MouseUp(int button, int shift, short x, short y)
		{
			_IAudioEditor2Events_MouseUpEvent e = new _IAudioEditor2Events_MouseUpEvent(button, shift, x, y);
			parent.RaiseOnMouseUpEvent(parent, e);
		}

		public virtual void MouseMove(int button, int shift, short x, short y)
		{
			_IAudioEditor2Events_MouseMoveEvent e = new _IAudioEditor2Events_MouseMoveEvent(button, shift, x, y);
			parent.RaiseOnMouseMoveEvent(parent, e);
		}

		/// <summary>
		/// Both channel levels travel together in one argument object, so a handler reads left and
		/// right from the same call.
		/// </summary>
		public virtual void Meter(int levelLeft, int levelRight)
		{
			_IAudioEditor2Events_MeterEvent e = new _IAudioEditor2Events_MeterEvent(levelLeft, levelRight);
			parent.RaiseOnMeter(parent, e);
		}

		public virtual void BlockOperation(short percent)
		{
			_IAudioEditor2Events_BlockOperationEvent e = new _IAudioEditor2Events_BlockOperationEvent(percent);
			parent.RaiseOnBlockOperation(parent, e);
		}

		public virtual void ChangePosition()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnChangePosition(parent, e);
		}

		public virtual void EndPlay()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnEndPlay(parent, e);
		}

		public virtual void ChangePlayPosition()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnChangePlayPosition(parent, e);
		}

		public virtual void EndOperation()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnEndOperation(parent, e);
		}

		public virtual void MarkerClick(int num)
		{
			_IAudioEditor2Events_MarkerClickEvent e = new _IAudioEditor2Events_MarkerClickEvent(num);
			parent.RaiseOnMarkerClick(parent, e);
		}

		public virtual void NewMarker(int num)
		{
			_IAudioEditor2Events_NewMarkerEvent e = new _IAudioEditor2Events_NewMarkerEvent(num);
			parent.RaiseOnNewMarker(parent, e);
		}

		public virtual void GainChange(int newVolume)
		{
			_IAudioEditor2Events_GainChangeEvent e = new _IAudioEditor2Events_GainChangeEvent(newVolume);
			parent.RaiseOnGainChange(parent, e);
		}

		public virtual void ScaleXClick()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnScaleXClick(parent, e);
		}

		public virtual void ScaleYClick()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnScaleYClick(parent, e);
		}

		public virtual void ChangeMarker(int num)
		{
			_IAudioEditor2Events_ChangeMarkerEvent e = new _IAudioEditor2Events_ChangeMarkerEvent(num);
			parent.RaiseOnChangeMarker(parent, e);
		}
	}
}
