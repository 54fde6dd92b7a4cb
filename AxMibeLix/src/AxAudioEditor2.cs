/*
 * Hosts a COM ActiveX audio editor control as a Windows Forms control by deriving from AxHost,
 * exposing the control's properties and methods as .NET members and its COM events as .NET events.
 * AxHost calls AttachInterfaces to cast the hosted object into the ocx field. It then calls
 * CreateSink to connect an event multicaster to the control's event interface, and DetachSink to
 * break that connection. Each property accessor and each public method other than the event
 * accessors first checks ocx, throws InvalidActiveXStateException while it is null, and otherwise
 * forwards the call unchanged. The shorter overloads supply fixed defaults. Event subscriptions
 * live in private delegate fields that the internal RaiseOn methods invoke.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Windows.Forms;
namespace AxMibeLix
{
	/// <summary>
	/// The CLSID in this attribute and the string passed to the base constructor name the same COM
	/// class and must stay identical. DefaultEvent makes DblClick the event the designer wires up
	/// when the control is double-clicked, and DesignTimeVisible(true) lets the control appear at
	/// design time.
	/// </summary>
	[AxHost.ClsidAttribute("{2c146e0f-29fe-4ba6-abb0-e92c23bb2a24}"), DesignTimeVisible(true), DefaultEvent("DblClick")]
	public class AxAudioEditor2 : AxHost
	{
		/// <summary>
		/// Typed interface to the hosted COM object, assigned only in AttachInterfaces. It is null
		/// until that call succeeds, which is exactly the condition every property and method below
		/// tests before touching the control.
		/// </summary>
		private MibeLix.IAudioEditor2 ocx;
		/// <summary>
		/// Sink object created in CreateSink with a reference back to this wrapper, and handed to
		/// the connection point as the implementation of the _IAudioEditor2Events interface.
		/// </summary>
		private AxMibeLix.AxAudioEditor2EventMulticaster eventMulticaster;
		/// <summary>
		/// Handle for the event connection made in CreateSink; DetachSink disconnects through it.
		/// It is null if CreateSink never got as far as creating it.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;
		/// <summary>
		/// Backing delegate fields, one per public event below, changed only by the custom add and
		/// remove accessors and read by the matching RaiseOn method; a null field means the event
		/// has no subscribers.
		/// </summary>
		private System.EventHandler DblClickEvent;
		/// <summary>
		/// Field names append Event to the event name, so the event MouseDownEvent is backed by the
		/// field MouseDownEventEvent.
		/// </summary>
		private AxMibeLix._IAudioEditor2Events_MouseDownEventHandler MouseDownEventEvent;
		private AxMibeLix._IAudioEditor2Events_MouseUpEventHandler MouseUpEventEvent;
		private AxMibeLix._IAudioEditor2Events_MouseMoveEventHandler MouseMoveEventEvent;
		private AxMibeLix._IAudioEditor2Events_MeterEventHandler MeterEvent;
		private AxMibeLix._IAudioEditor2Events_BlockOperationEventHandler BlockOperationEvent;
		private System.EventHandler ChangePositionEvent;
		private System.EventHandler EndPlayEvent;
		private System.EventHandler ChangePlayPositionEvent;
		private System.EventHandler EndOperationEvent;
		private AxMibeLix._IAudioEditor2Events_MarkerClickEventHandler MarkerClickEvent;
		private AxMibeLix._IAudioEditor2Events_NewMarkerEventHandler NewMarkerEvent;
		private AxMibeLix._IAudioEditor2Events_GainChangeEventHandler GainChangeEvent;
		private System.EventHandler ScaleXClickEvent;
		private System.EventHandler ScaleYClickEvent;
		private AxMibeLix._IAudioEditor2Events_ChangeMarkerEventHandler ChangeMarkerEvent;
		/// <summary>
		/// Only passes the CLSID to AxHost; no COM call is made here, and ocx stays null until
		/// AxHost later calls AttachInterfaces.
		/// </summary>
		public AxAudioEditor2() : base("2c146e0f-29fe-4ba6-abb0-e92c23bb2a24")
		{
		}
		/// <summary>
		/// DesignerSerializationVisibility.Hidden keeps the designer from writing this value into
		/// generated initialization code, so it has to be set at run time. Both accessors throw
		/// InvalidActiveXStateException naming the property and whether a get or a set was
		/// attempted.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(150)]
		public virtual short TypeBorder
		{
			get
			{
				// This check runs on every read and write, because the COM object may not exist
				// yet or may have failed to attach, and calling through a null ocx would otherwise
				// give an unhelpful NullReferenceException.
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TypeBorder", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// No value is cached in the wrapper, so each read goes to the control and reflects
				// its current state.
				return ocx.TypeBorder;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TypeBorder", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.TypeBorder = value;
			}
			
		}
		
		/// <summary>
		/// Typed with the control's own MousePointerConstants enumeration, so values pass straight
		/// through without conversion or range checks.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(151)]
		public virtual MibeLix.MousePointerConstants MousePointer
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MousePointer;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.MousePointer = value;
			}
			
		}
		
		/// <summary>
		/// The string is forwarded as is; the wrapper does no validation of null or empty values.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(152)]
		public virtual string MouseCustom
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MouseCustom", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MouseCustom;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MouseCustom", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.MouseCustom = value;
			}
			
		}
		
		/// <summary>
		/// Same pass-through pattern as the properties above: a read queries the control, a write
		/// assigns straight to it.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(153)]
		public virtual bool MouseEventsEnabled
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MouseEventsEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MouseEventsEnabled;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MouseEventsEnabled", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.MouseEventsEnabled = value;
			}
			
		}
		
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(154)]
		public virtual MibeLix.TypeViewConstants TypeView
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TypeView", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TypeView;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TypeView", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.TypeView = value;
			}
			
		}
		
		/// <summary>
		/// Path strings for TempDirectory and TempFileName are forwarded without any existence or
		/// format check by the wrapper.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(155)]
		public virtual string TempDirectory
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TempDirectory", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TempDirectory;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TempDirectory", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.TempDirectory = value;
			}
			
		}
		
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(156)]
		public virtual string TempFileName
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TempFileName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TempFileName;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("TempFileName", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.TempFileName = value;
			}
			
		}
		
		/// <summary>
		/// Unlike UndoEnabled and RedoEnabled below, this property has a setter. Any int, including
		/// zero or a negative number, reaches the control unchecked.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(157)]
		public virtual int UndoRedoCount
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("UndoRedoCount", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.UndoRedoCount;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("UndoRedoCount", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.UndoRedoCount = value;
			}
			
		}
		
		/// <summary>
		/// Get-only: there is no setter, so assigning UndoEnabled does not compile.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(158)]
		public virtual bool UndoEnabled
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("UndoEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.UndoEnabled;
			}
			
		}
		
		/// <summary>
		/// Get-only, like UndoEnabled.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(159)]
		public virtual bool RedoEnabled
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("RedoEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.RedoEnabled;
			}
			
		}
		
		/// <summary>
		/// Browsable(false) keeps this object-valued property out of the property grid. Both
		/// accessors exchange the control's own AudioEditor2Scale object with no wrapping.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(200)]
		public virtual MibeLix.AudioEditor2Scale ScaleX
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ScaleX", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ScaleX;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ScaleX", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.ScaleX = value;
			}
			
		}
		
		/// <summary>
		/// Same pattern as ScaleX, reaching a separate control property through its own DispId.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(201)]
		public virtual MibeLix.AudioEditor2Scale ScaleY
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ScaleY", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ScaleY;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ScaleY", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.ScaleY = value;
			}
			
		}
		
		/// <summary>
		/// One of the few object-valued properties here with a setter; the assigned
		/// AudioEditor2Colors object is forwarded unchanged.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(202)]
		public virtual MibeLix.AudioEditor2Colors Colors
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Colors", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Colors;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Colors", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.Colors = value;
			}
			
		}
		
		/// <summary>
		/// Get-only, unlike ScaleX, ScaleY and Colors, so the object itself cannot be replaced
		/// through this wrapper.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(203)]
		public virtual MibeLix.AudioEditor2FileInfo FileInfo
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FileInfo", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FileInfo;
			}
		}
		
		/// <summary>
		/// DeviceInput and DeviceOutput share the type AudioEditor2Device and differ only in which
		/// control property they read.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(204)]
		public virtual MibeLix.AudioEditor2Device DeviceInput
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DeviceInput", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.DeviceInput;
			}
		}
		
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(205)]
		public virtual MibeLix.AudioEditor2Device DeviceOutput
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DeviceOutput", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.DeviceOutput;
			}
		}
		
		/// <summary>
		/// Get-only accessor returning the control's recorder object unchanged.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(206)]
		public virtual MibeLix.AudioEditor2Recorder Recorder
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Recorder", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Recorder;
			}
		}
		
		/// <summary>
		/// Get-only accessor returning the control's transform object unchanged.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(208)]
		public virtual MibeLix.AudioEditor2Transform Transform
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Transform", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Transform;
			}
		}
		
		/// <summary>
		/// Get-only. ChangePosition and ChangePlayPosition below use plain EventArgs, which carry
		/// no data, so their handlers have to query the control for any new state.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(209)]
		public virtual MibeLix.AudioEditor2Position Position
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Position", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Position;
			}
		}
		
		/// <summary>
		/// Get-only accessor for the channel object; like the other object properties it is hidden
		/// from the property grid.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(210)]
		public virtual MibeLix.AudioEditor2Channel Channels
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Channels", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Channels;
			}
			
		}
		
		/// <summary>
		/// Get-only accessor for the marker object; the marker events below use their own argument
		/// types.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(211)]
		public virtual MibeLix.AudioEditor2Markers Markers
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Markers", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Markers;
			}
		}
		
		/// <summary>
		/// Get-only accessor for the file format object.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(212)]
		public virtual MibeLix.AudioEditor2FileFormat FileFormat
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FileFormat", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FileFormat;
			}
			
		}
		
		/// <summary>
		/// Returns the control's ErrorConstants value. The wrapper never reads it itself, so no
		/// method here throws based on its value.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(220)]
		public virtual MibeLix.ErrorConstants LastErrorNum
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("LastErrorNum", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.LastErrorNum;
			}
		}
		
		/// <summary>
		/// The raw short is returned; the wrapper attaches no meaning to any particular value.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(222)]
		public virtual short Status
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Status", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Status;
			}
		}
		
		/// <summary>
		/// Any short is forwarded without a range check.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(290)]
		public virtual short RecordVisualizationType
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("RecordVisualizationType", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.RecordVisualizationType;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("RecordVisualizationType", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.RecordVisualizationType = value;
			}
			
		}
		
		/// <summary>
		/// Boolean forwarded both ways, like MarkerBackgroundEnabled below.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(291)]
		public virtual bool MarkerBarEnabled
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MarkerBarEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MarkerBarEnabled;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MarkerBarEnabled", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.MarkerBarEnabled = value;
			}
			
		}
		
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(292)]
		public virtual bool MarkerBackgroundEnabled
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MarkerBackgroundEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MarkerBackgroundEnabled;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MarkerBackgroundEnabled", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.MarkerBackgroundEnabled = value;
			}
			
		}
		
		/// <summary>
		/// The int is forwarded unchecked, including zero and negative values.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(401)]
		public virtual int FileBufferSize
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FileBufferSize", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FileBufferSize;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FileBufferSize", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				ocx.FileBufferSize = value;
			}
			
		}
		
		
		/// <summary>
		/// Custom accessors replace field-like events. MethodImplOptions.Synchronized locks this
		/// instance for each add and remove, so two threads subscribing at once cannot lose each
		/// other's change. Delegate.Combine with a null field just returns the new handler.
		/// </summary>
		public event System.EventHandler DblClick
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				// Adding handler A and then B gives the invocation list A, B. Adding A again gives
				// A, B, A, and a later remove of A drops only the last A, leaving A, B.
				this.DblClickEvent = (System.EventHandler)System.Delegate.Combine(this.DblClickEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				// Removing a handler that is not subscribed leaves the list unchanged, and
				// removing the only handler sets the field to null.
				this.DblClickEvent = (System.EventHandler)System.Delegate.Remove(this.DblClickEvent, value);
			}
		}
		
		/// <summary>
		/// This is a separate event from the inherited Control.MouseDown; subscribing to one does
		/// not subscribe to the other. The handler receives the control's own argument type.
		/// </summary>
		public event AxMibeLix._IAudioEditor2Events_MouseDownEventHandler MouseDownEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.MouseDownEventEvent = (AxMibeLix._IAudioEditor2Events_MouseDownEventHandler)System.Delegate.Combine(this.MouseDownEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.MouseDownEventEvent = (AxMibeLix._IAudioEditor2Events_MouseDownEventHandler)System.Delegate.Remove(this.MouseDownEventEvent, value);
			}
		}
		
		/// <summary>
		/// Separate from the inherited Control.MouseUp, with the same synchronized add and remove
		/// pattern.
		/// </summary>
		public event AxMibeLix._IAudioEditor2Events_MouseUpEventHandler MouseUpEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.MouseUpEventEvent = (AxMibeLix._IAudioEditor2Events_MouseUpEventHandler)System.Delegate.Combine(this.MouseUpEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.MouseUpEventEvent = (AxMibeLix._IAudioEditor2Events_MouseUpEventHandler)System.Delegate.Remove(this.MouseUpEventEvent, value);
			}
		}
		
		/// <summary>
		/// Separate from the inherited Control.MouseMove, with the same synchronized add and remove
		/// pattern.
		/// </summary>
		public event AxMibeLix._IAudioEditor2Events_MouseMoveEventHandler MouseMoveEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.MouseMoveEventEvent = (AxMibeLix._IAudioEditor2Events_MouseMoveEventHandler)System.Delegate.Combine(this.MouseMoveEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.MouseMoveEventEvent = (AxMibeLix._IAudioEditor2Events_MouseMoveEventHandler)System.Delegate.Remove(this.MouseMoveEventEvent, value);
			}
		}
		
		/// <summary>
		/// Its handler type _IAudioEditor2Events_MeterEventHandler carries control-specific
		/// arguments, unlike the plain EventHandler events.
		/// </summary>
		public event AxMibeLix._IAudioEditor2Events_MeterEventHandler Meter
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.MeterEvent = (AxMibeLix._IAudioEditor2Events_MeterEventHandler)System.Delegate.Combine(this.MeterEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.MeterEvent = (AxMibeLix._IAudioEditor2Events_MeterEventHandler)System.Delegate.Remove(this.MeterEvent, value);
			}
		}
		
		/// <summary>
		/// Same pattern, with a control-specific argument type.
		/// </summary>
		public event AxMibeLix._IAudioEditor2Events_BlockOperationEventHandler BlockOperation
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.BlockOperationEvent = (AxMibeLix._IAudioEditor2Events_BlockOperationEventHandler)System.Delegate.Combine(this.BlockOperationEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.BlockOperationEvent = (AxMibeLix._IAudioEditor2Events_BlockOperationEventHandler)System.Delegate.Remove(this.BlockOperationEvent, value);
			}
		}
		
		/// <summary>
		/// Uses plain EventHandler, so subscribers get no position data in the arguments.
		/// </summary>
		public event System.EventHandler ChangePosition
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.ChangePositionEvent = (System.EventHandler)System.Delegate.Combine(this.ChangePositionEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.ChangePositionEvent = (System.EventHandler)System.Delegate.Remove(this.ChangePositionEvent, value);
			}
		}
		
		/// <summary>
		/// Plain EventHandler event; it is raised only through RaiseOnEndPlay.
		/// </summary>
		public event System.EventHandler EndPlay
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.EndPlayEvent = (System.EventHandler)System.Delegate.Combine(this.EndPlayEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.EndPlayEvent = (System.EventHandler)System.Delegate.Remove(this.EndPlayEvent, value);
			}
		}
		
		/// <summary>
		/// Plain EventHandler event, independent of ChangePosition.
		/// </summary>
		public event System.EventHandler ChangePlayPosition
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.ChangePlayPositionEvent = (System.EventHandler)System.Delegate.Combine(this.ChangePlayPositionEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.ChangePlayPositionEvent = (System.EventHandler)System.Delegate.Remove(this.ChangePlayPositionEvent, value);
			}
		}
		
		/// <summary>
		/// Plain EventHandler event raised through RaiseOnEndOperation.
		/// </summary>
		public event System.EventHandler EndOperation
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.EndOperationEvent = (System.EventHandler)System.Delegate.Combine(this.EndOperationEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.EndOperationEvent = (System.EventHandler)System.Delegate.Remove(this.EndOperationEvent, value);
			}
		}
		
		/// <summary>
		/// MarkerClick, NewMarker and ChangeMarker each have their own argument type.
		/// </summary>
		public event AxMibeLix._IAudioEditor2Events_MarkerClickEventHandler MarkerClick
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.MarkerClickEvent = (AxMibeLix._IAudioEditor2Events_MarkerClickEventHandler)System.Delegate.Combine(this.MarkerClickEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.MarkerClickEvent = (AxMibeLix._IAudioEditor2Events_MarkerClickEventHandler)System.Delegate.Remove(this.MarkerClickEvent, value);
			}
		}
		
		public event AxMibeLix._IAudioEditor2Events_NewMarkerEventHandler NewMarker
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.NewMarkerEvent = (AxMibeLix._IAudioEditor2Events_NewMarkerEventHandler)System.Delegate.Combine(this.NewMarkerEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.NewMarkerEvent = (AxMibeLix._IAudioEditor2Events_NewMarkerEventHandler)System.Delegate.Remove(this.NewMarkerEvent, value);
			}
		}
		
		/// <summary>
		/// Same synchronized pattern, with a control-specific argument type.
		/// </summary>
		public event AxMibeLix._IAudioEditor2Events_GainChangeEventHandler GainChange
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.GainChangeEvent = (AxMibeLix._IAudioEditor2Events_GainChangeEventHandler)System.Delegate.Combine(this.GainChangeEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.GainChangeEvent = (AxMibeLix._IAudioEditor2Events_GainChangeEventHandler)System.Delegate.Remove(this.GainChangeEvent, value);
			}
		}
		
		/// <summary>
		/// ScaleXClick and ScaleYClick are plain EventHandler events with separate backing fields.
		/// </summary>
		public event System.EventHandler ScaleXClick
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.ScaleXClickEvent = (System.EventHandler)System.Delegate.Combine(this.ScaleXClickEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.ScaleXClickEvent = (System.EventHandler)System.Delegate.Remove(this.ScaleXClickEvent, value);
			}
		}
		
		public event System.EventHandler ScaleYClick
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.ScaleYClickEvent = (System.EventHandler)System.Delegate.Combine(this.ScaleYClickEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.ScaleYClickEvent = (System.EventHandler)System.Delegate.Remove(this.ScaleYClickEvent, value);
			}
		}
		
		/// <summary>
		/// Last of the events; its backing field is read by RaiseOnChangeMarker at the end of the
		/// class.
		/// </summary>
		public event AxMibeLix._IAudioEditor2Events_ChangeMarkerEventHandler ChangeMarker
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.ChangeMarkerEvent = (AxMibeLix._IAudioEditor2Events_ChangeMarkerEventHandler)System.Delegate.Combine(this.ChangeMarkerEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.ChangeMarkerEvent = (AxMibeLix._IAudioEditor2Events_ChangeMarkerEventHandler)System.Delegate.Remove(this.ChangeMarkerEvent, value);
			}
		}
		
		/// <summary>
		/// Both strings are forwarded as given; nothing is stored on the wrapper.
		/// </summary>
		public virtual void Register(string bstrUser, string bstrPassword)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Register", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Register(bstrUser, bstrPassword);
		}

		/// <summary>
		/// Uses DEFAULT, which leaves the choice of format to the control.
		/// </summary>
		public virtual void Open(string fileName)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Open", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Calls the COM method directly rather than the two-argument overload, so overriding
			// that virtual overload in a subclass does not change this one. The same holds for
			// every defaulting overload here.
			ocx.Open(fileName, MibeLix.FormatTypeConstants.DEFAULT);
		}

		/// <summary>
		/// Both Open overloads report the same method name in the exception, so the message does
		/// not show which overload was called.
		/// </summary>
		public virtual void Open(string fileName, MibeLix.FormatTypeConstants formatType)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Open", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Open(fileName, formatType);
		}

		/// <summary>
		/// Starts a new, empty sound with the given sample rate and channel count.
		/// </summary>
		public virtual void New(MibeLix.FrequencyConstants frequency, MibeLix.ChannelsConstants nChannels)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("New", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Frequency and channel count are the control's own enumeration values, passed without
			// conversion.
			ocx.New(frequency, nChannels);
		}

		/// <summary>
		/// The selected flag is forwarded as given. Like Open, this overload uses
		/// DEFAULT.
		/// </summary>
		public virtual void Save(string fileName, bool selected)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Save", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Goes straight to the COM method with DEFAULT, not through the three-argument virtual
			// overload.
			ocx.Save(fileName, selected, MibeLix.FormatTypeConstants.DEFAULT);
		}

		public virtual void Save(string fileName, bool selected, MibeLix.FormatTypeConstants formatType)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Save", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Full form: all three arguments reach the control unchanged.
			ocx.Save(fileName, selected, formatType);
		}

		public virtual void Close()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Close", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Forwarded with no bookkeeping on the wrapper side; ocx stays set after the call, so
			// later calls still reach the control.
			ocx.Close();
		}

		/// <summary>
		/// With no argument, this plays using NORMALPLAY.
		/// </summary>
		public virtual void Play()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Play", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// NORMALPLAY is hard-coded here instead of delegating to Play(playType).
			ocx.Play(MibeLix.PlayTypeConstants.NORMALPLAY);
		}

		public virtual void Play(MibeLix.PlayTypeConstants playType)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Play", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Play(playType);
		}

		/// <summary>
		/// With no argument, this records using RECORD_MIX.
		/// </summary>
		public virtual void Record()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Record", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// RECORD_MIX is hard-coded here instead of delegating to Record(recordType).
			ocx.Record(MibeLix.RecordTypeConstants.RECORD_MIX);
		}

		public virtual void Record(MibeLix.RecordTypeConstants recordType)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Record", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Record(recordType);
		}

		/// <summary>
		/// Stop, Pause and Continue keep no state in the wrapper; every call is forwarded as is.
		/// </summary>
		public virtual void Stop()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Stop", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Stop();
		}

		public virtual void Pause()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Pause", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Pause();
		}

		public virtual void Continue()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Continue", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Continue();
		}

		/// <summary>
		/// The element type and rank of the returned System.Array come from the control. nSamples
		/// is forwarded without a range check, so zero or negative values reach the control.
		/// </summary>
		public virtual System.Array GetAudioArray(int nSamples)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("GetAudioArray", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.GetAudioArray(nSamples);
		}

		/// <summary>
		/// Because the parameter is ref, the control may replace the caller's array reference, so
		/// after the call array can refer to a different object.
		/// </summary>
		public virtual void PutAudioArray(ref System.Array array)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("PutAudioArray", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.PutAudioArray(ref array);
		}

		/// <summary>
		/// ZoomIn, ZoomOut and ZoomFull take no arguments and are plain forwards.
		/// </summary>
		public virtual void ZoomIn()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ZoomIn", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ZoomIn();
		}

		public virtual void ZoomOut()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ZoomOut", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ZoomOut();
		}

		public virtual void ZoomFull()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ZoomFull", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ZoomFull();
		}

		/// <summary>
		/// Neither bound is checked here; start greater than end or negative values are passed on
		/// unchanged.
		/// </summary>
		public virtual void Zoom(int start, int end)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Zoom", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Zoom(start, end);
		}

		/// <summary>
		/// Declared without override, so it hides Control.Refresh. A call through a Control or
		/// AxHost reference runs the base repaint, while a call through this type goes to the COM
		/// Refresh.
		/// </summary>
		public virtual void Refresh()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Refresh", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Refresh();
		}

		public virtual void ZoomVertical()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ZoomVertical", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The parameterless overload passes the fixed value 100 as procent, directly to the
			// COM method.
			ocx.ZoomVertical(100);
		}

		public virtual void ZoomVertical(int procent)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ZoomVertical", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// procent is forwarded without any range check.
			ocx.ZoomVertical(procent);
		}

		public virtual void SaveWaveImage(string fileBMP)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("SaveWaveImage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The file name is forwarded as given; the wrapper does not check the path or the
			// extension.
			ocx.SaveWaveImage(fileBMP);
		}

		public virtual void Undo()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Undo", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The wrapper does not consult UndoEnabled first, so calling Undo when nothing can be
			// undone is left to the control to handle.
			ocx.Undo();
		}

		public virtual void Redo()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Redo", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Likewise, RedoEnabled is not checked before forwarding.
			ocx.Redo();
		}

		/// <summary>
		/// Copy, Cut and Paste are argument-free forwards.
		/// </summary>
		public virtual void Copy()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Copy", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Copy();
		}

		public virtual void Cut()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Cut", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Cut();
		}

		public virtual void Paste()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Paste", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Paste();
		}

		public virtual void PasteFromFile(string fileName)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("PasteFromFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The file name is forwarded unchecked, as with the other file methods.
			ocx.PasteFromFile(fileName);
		}

		public virtual void Mix(float amplifySelect, float amplifyPaste)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Mix", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The two float factors are forwarded exactly as given; no clamping is done here.
			ocx.Mix(amplifySelect, amplifyPaste);
		}

		public virtual void MixFromFile(float amplifySelect, string fileNamePaste, float amplifyPaste)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("MixFromFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Argument order matters: the factor for the selection comes first, then the file to
			// mix in, then its factor.
			ocx.MixFromFile(amplifySelect, fileNamePaste, amplifyPaste);
		}

		public virtual void PasteFromClipboard()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("PasteFromClipboard", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// PasteFromClipboard and CopyToClipboard are plain forwards with the usual null check.
			ocx.PasteFromClipboard();
		}

		public virtual void CopyToClipboard()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("CopyToClipboard", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.CopyToClipboard();
		}

		public virtual void DeleteSelect()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("DeleteSelect", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Forwarded without checking whether anything is selected.
			ocx.DeleteSelect();
		}

		/// <summary>
		/// The parameterless overload converts to FQ_44_KHZ stereo.
		/// </summary>
		public virtual void ConvertSampleType()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ConvertSampleType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Calls the COM method directly with FQ_44_KHZ and STEREO rather than through the
			// two-argument virtual overload.
			ocx.ConvertSampleType(MibeLix.FrequencyConstants.FQ_44_KHZ, MibeLix.ChannelsConstants.STEREO);
		}

		public virtual void ConvertSampleType(MibeLix.FrequencyConstants frequency, MibeLix.ChannelsConstants channels)		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ConvertSampleType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ConvertSampleType(frequency, channels);
		}

		/// <summary>
		/// The wrapper keeps no count of BeginOperations calls, so nothing here enforces that each
		/// is matched by EndOperations.
		/// </summary>
		public virtual void BeginOperations()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("BeginOperations", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.BeginOperations();
		}

		public virtual void EndOperations()		
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("EndOperations", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.EndOperations();
		}

		/// <summary>
		/// AxHost calls this override to hook up events. It is the only place the multicaster and
		/// cookie are created.
		/// </summary>
		protected override void CreateSink()
		{
			try
			{
				// The multicaster receives this instance so the wrapper's internal RaiseOn methods
				// are reachable from it.
				eventMulticaster = new AxMibeLix.AxAudioEditor2EventMulticaster(this);
				// ConnectionPointCookie looks up the connection point for _IAudioEditor2Events on
				// ocx and advises the sink. If ocx is null or the lookup fails, the exception is
				// caught below, and no COM events reach the .NET events.
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(MibeLix._IAudioEditor2Events));
			}
			catch (System.Exception)
			{
			}
		}
		
		/// <summary>
		/// AxHost calls this override when the event connection is torn down.
		/// </summary>
		protected override void DetachSink()
		{
			try
			{
				// If CreateSink never set cookie, this line throws, and the catch below handles
				// that case as well.
				cookie.Disconnect();
			}
			catch (System.Exception)
			{
			}
		}
		
		/// <summary>
		/// AxHost calls this override once the COM object exists, and it must run before any
		/// property or method can succeed.
		/// </summary>
		protected override void AttachInterfaces()
		{
			try
			{
				// The cast throws if the object does not implement IAudioEditor2. The catch then
				// leaves ocx null, so every member keeps throwing InvalidActiveXStateException.
				ocx = (MibeLix.IAudioEditor2) GetOcx();
			}
			catch (System.Exception)
			{
			}
		}
		
		/// <summary>
		/// Each RaiseOn method checks its delegate for null before invoking it, because invoking a
		/// null delegate throws. sender and e are passed to the handlers unchanged.
		/// </summary>
		internal void RaiseOnDblClick(object sender, System.EventArgs e)
		{
			if (DblClickEvent != null)
			{
				// Handlers run in invocation-list order on the calling thread, and an exception
				// from one stops the rest from running.
				DblClickEvent(sender, e);
			}
		}
		
		/// <summary>
		/// Same null-check-then-invoke pattern, with the control-specific argument object passed
		/// through unchanged.
		/// </summary>
		internal void RaiseOnMouseDownEvent(object sender, AxMibeLix._IAudioEditor2Events_MouseDownEvent e)
		{
			if (MouseDownEventEvent != null)
			{
				MouseDownEventEvent(sender, e);
			}
		}
		
		internal void RaiseOnMouseUpEvent(object sender, AxMibeLix._IAudioEditor2Events_MouseUpEvent e)
		{
			if (MouseUpEventEvent != null)
			{
				MouseUpEventEvent(sender, e);
			}
		}
		
		internal void RaiseOnMouseMoveEvent(object sender, AxMibeLix._IAudioEditor2Events_MouseMoveEvent e)
		{
			if (MouseMoveEventEvent != null)
			{
				MouseMoveEventEvent(sender, e);
			}
		}
		
		/// <summary>
		/// The argument object is handed to subscribers as received, with nothing copied.
		/// </summary>
		internal void RaiseOnMeter(object sender, AxMibeLix._IAudioEditor2Events_MeterEvent e)
		{
			if (MeterEvent != null)
			{
				MeterEvent(sender, e);
			}
		}
		
		internal void RaiseOnBlockOperation(object sender, AxMibeLix._IAudioEditor2Events_BlockOperationEvent e)
		{
			if (BlockOperationEvent != null)
			{
				BlockOperationEvent(sender, e);
			}
		}
		
		/// <summary>
		/// Raises the plain EventHandler event; it carries only what sender and e hold.
		/// </summary>
		internal void RaiseOnChangePosition(object sender, System.EventArgs e)
		{
			if (ChangePositionEvent != null)
			{
				ChangePositionEvent(sender, e);
			}
		}
		
		internal void RaiseOnEndPlay(object sender, System.EventArgs e)
		{
			if (EndPlayEvent != null)
			{
				EndPlayEvent(sender, e);
			}
		}
		
		internal void RaiseOnChangePlayPosition(object sender, System.EventArgs e)
		{
			if (ChangePlayPositionEvent != null)
			{
				ChangePlayPositionEvent(sender, e);
			}
		}
		
		internal void RaiseOnEndOperation(object sender, System.EventArgs e)
		{
			if (EndOperationEvent != null)
			{
				EndOperationEvent(sender, e);
			}
		}
		
		/// <summary>
		/// Marker events are raised through separate methods, each with its own argument type.
		/// </summary>
		internal void RaiseOnMarkerClick(object sender, AxMibeLix._IAudioEditor2Events_MarkerClickEvent e)
		{
			if (MarkerClickEvent != null)
			{
				MarkerClickEvent(sender, e);
			}
		}
		
		internal void RaiseOnNewMarker(object sender, AxMibeLix._IAudioEditor2Events_NewMarkerEvent e)
		{
			if (NewMarkerEvent != null)
			{
				NewMarkerEvent(sender, e);
			}
		}
		
		internal void RaiseOnGainChange(object sender, AxMibeLix._IAudioEditor2Events_GainChangeEvent e)
		{
			if (GainChangeEvent != null)
			{
				GainChangeEvent(sender, e);
			}
		}
		
		/// <summary>
		/// ScaleXClick and ScaleYClick have separate raise methods and fields, so a handler on one
		/// never fires for the other.
		/// </summary>
		internal void RaiseOnScaleXClick(object sender, System.EventArgs e)
		{
			if (ScaleXClickEvent != null)
			{
				ScaleXClickEvent(sender, e);
			}
		}
		
		internal void RaiseOnScaleYClick(object sender, System.EventArgs e)
		{
			if (ScaleYClickEvent != null)
			{
				ScaleYClickEvent(sender, e);
			}
		}
		
		/// <summary>
		/// Same pattern as the other raise methods: nothing happens when ChangeMarker has no
		/// subscribers.
		/// </summary>
		internal void RaiseOnChangeMarker(object sender, AxMibeLix._IAudioEditor2Events_ChangeMarkerEvent e)
		{
			if (ChangeMarkerEvent != null)
			{
				ChangeMarkerEvent(sender, e);
			}
		}
	}
}
