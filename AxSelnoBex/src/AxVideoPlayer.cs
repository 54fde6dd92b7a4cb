/*
 * Wraps an ActiveX video player in a Windows Forms control by deriving from AxHost, so the player
 * can sit on a form and be driven from managed code. AxHost creates the COM object from the CLSID
 * given to the base constructor, and AttachInterfaces then casts it to the player interface and
 * keeps it in ocx. Every property and method checks that ocx is set and then forwards to it.
 * CreateSink connects an event multicaster, which gets a reference to this control, through a
 * connection point, and DetachSink disconnects it. The internal RaiseOn methods invoke handler
 * lists held in private delegate fields, which the public events' add and remove accessors
 * maintain.
 */
namespace AxSelnoBex
{
    using System;
    using System.Drawing;
    using System.ComponentModel;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Argument object for the OnDropFiles event: RaiseOnOnDropFiles hands one instance to every
    /// subscribed handler.
    /// </summary>
    public class _IVideoPlayerEvents_OnDropFilesEvent
    {
        /// <summary>
        /// Public and writable, so a handler can change the name that later handlers in the same
        /// invocation list see.
        /// </summary>
        public string fileName;

        /// <summary>
        /// Stores the name exactly as given; null and empty strings are accepted without a check.
        /// </summary>
        public _IVideoPlayerEvents_OnDropFilesEvent(string fileName)
        {
            this.fileName = fileName;
        }
    }

    /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer"]/*' />
    /// <internalonly/>
    [
        DefaultEvent("OnStop"),
        AxHost.ClsidAttribute("{a481288f-15e4-4fb9-b1eb-7392cb48c6f0}")
    ]
    [DesignTimeVisibleAttribute(true)]
    public class AxVideoPlayer: AxHost
    {

        /// <summary>
        /// Typed view of the live COM object. It stays null until AttachInterfaces succeeds, and
        /// while it is null every wrapper member below throws instead of forwarding.
        /// </summary>
        private SelnoBex.IVideoPlayer ocx;

        /// <summary>
        /// Event sink built in CreateSink from a reference to this control; it is assigned before
        /// the connection point is made, so it can be non-null even when connecting failed.
        /// </summary>
        private AxVideoPlayerEventMulticaster eventMulticaster = null;
        /// <summary>
        /// Connection to the control's event interface. It is assigned only when the
        /// ConnectionPointCookie constructor returns, and DetachSink disconnects it.
        /// </summary>
        private ConnectionPointCookie cookie;

        /// <summary>
        /// Passes the same CLSID string as the ClsidAttribute above; AxHost uses it to instantiate
        /// the ActiveX object, and nothing here touches ocx, so members cannot be used until AxHost
        /// has created the control.
        /// </summary>
        public AxVideoPlayer()
            : base("a481288f-15e4-4fb9-b1eb-7392cb48c6f0")
        {
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.playerStatus"]/*' />
        [DispId(21)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]        
        public virtual int playerStatus
        {
            // Read-only: the wrapper has no setter, so the value can only come from the control.
            get
            {
                // Shared guard pattern: a null ocx means the ActiveX object was not created or the
                // cast in AttachInterfaces failed, and the exception reports the member name and
                // whether it was a get, a set or a method call.
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("playerStatus", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The value comes back unchanged; the meaning of each status number is defined by
                // the control, not here.
                return ocx.playerStatus;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.playerTimerEnable"]/*' />
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]        
        [DispId(22)]
        public virtual bool playerTimerEnable
        {
            // Hidden from designer serialization like every property here, so designer code never
            // writes it into InitializeComponent, where ocx may still be null and the getter would
            // throw.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("playerTimerEnable", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.playerTimerEnable;
            }
            // The setter has its own guard with PropertySet, so an exception raised on assignment
            // is reported as a set, not a get.
            set
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("playerTimerEnable", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Forwarded as given; whether a timer actually starts depends on the control.
                ocx.playerTimerEnable = value;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.playerTimerInterval"]/*' />
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]        
        [DispId(23)]
        public virtual short playerTimerInterval
        {
            // Typed as short to match the COM signature, so callers are limited to -32768..32767
            // and a larger int needs an explicit cast.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("playerTimerInterval", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.playerTimerInterval;
            }
            // No range check on the way in: zero or negative values reach the control unchanged.
            set
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("playerTimerInterval", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.playerTimerInterval = value;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.playerPreviewType"]/*' />
        [DispId(24), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int playerPreviewType
        {
            // The getter returns the raw int from the control; no mapping to named values is done
            // here.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("playerPreviewType", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.playerPreviewType;
            }
            // Any int is forwarded unchanged; invalid values are handled, if at all, by the
            // control.
            set
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("playerPreviewType", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.playerPreviewType = value;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.playerAudioVolume"]/*' />
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(25)]
        public virtual int playerAudioVolume
        {
            // Returns the control's current value, which may differ from the last value set if the
            // control adjusts it.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("playerAudioVolume", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.playerAudioVolume;
            }
            // There is no clamping here: setting 1000 or -1 passes exactly that number to the
            // control.
            set
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("playerAudioVolume", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.playerAudioVolume = value;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.playerAudioBalance"]/*' />
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(26)]
        public virtual short playerAudioBalance
        {
            // Short, like the timer interval, so values outside -32768..32767 need a cast before
            // they can be assigned.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("playerAudioBalance", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.playerAudioBalance;
            }
            // Forwarded without validation, so the control decides what happens to out-of-range
            // values.
            set
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("playerAudioBalance", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.playerAudioBalance = value;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.videoWidth"]/*' />
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(32)]
        public virtual int videoWidth
        {
            // Read-only media information. It has no setter, so assigning it is a compile-time
            // error rather than a COM failure.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("videoWidth", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Whatever the control reports is returned as is, including any value it gives
                // when no file is open.
                return ocx.videoWidth;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.videoHeight"]/*' />
        [DispId(33), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int videoHeight
        {
            // Same null guard as the other properties; the value is read from the control on every
            // access and never cached.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("videoHeight", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.videoHeight;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.videoFrameRate"]/*' />
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(34)]
        public virtual double videoFrameRate
        {
            // The only double-valued property here, so fractional rates pass through without
            // rounding.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("videoFrameRate", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.videoFrameRate;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.videoDuration"]/*' />
        [DispId(35), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int videoDuration
        {
            // The units of this value are defined by the control; the wrapper performs no
            // conversion.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("videoDuration", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.videoDuration;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.videoBitrate"]/*' />
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(36)]
        public virtual int videoBitrate
        {
            // Read on demand from the control on each access.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("videoBitrate", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.videoBitrate;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.videoFramesCount"]/*' />
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(37)]
        public virtual int videoFramesCount
        {
            // Read-only; no caching, so repeated reads during playback can return different
            // values.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("videoFramesCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.videoFramesCount;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.videoCurrentTime"]/*' />
        [DispId(38), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int videoCurrentTime
        {
            // Changes during playback, so each read makes a fresh call to the control.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("videoCurrentTime", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.videoCurrentTime;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.videoCurrentFrame"]/*' />
        [DispId(39), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int videoCurrentFrame
        {
            // Forwarded on every read; compare with SeekToFrame, which moves this position.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("videoCurrentFrame", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.videoCurrentFrame;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.hasVideo"]/*' />
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(40)]
        public virtual bool hasVideo
        {
            // The result comes straight from the control, so it is only meaningful after a file
            // has been opened through OpenFile.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("hasVideo", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.hasVideo;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.audioFrequency"]/*' />
        [DispId(51)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int audioFrequency
        {
            // Audio stream information, guarded and forwarded in the same way as the video
            // properties.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("audioFrequency", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.audioFrequency;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.audioChannels"]/*' />
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(52)]
        public virtual int audioChannels
        {
            // Read-only pass-through to the control.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("audioChannels", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.audioChannels;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.audioBitrate"]/*' />
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(53)]
        public virtual int audioBitrate
        {
            // Returned unchanged; for variable-bitrate audio see IsAudioVBR.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("audioBitrate", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.audioBitrate;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.audioDuration"]/*' />
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]        
        [DispId(54)]
        public virtual int audioDuration
        {
            // Kept separate from videoDuration because the control reports each stream on its own.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("audioDuration", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.audioDuration;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.audioCurrentTime"]/*' />
        [DispId(55), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int audioCurrentTime
        {
            // Read from the control each time, so the value moves during playback.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("audioCurrentTime", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.audioCurrentTime;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.audioCurrentSample"]/*' />
        [DispId(56), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int audioCurrentSample
        {
            // Forwarded on every read; the wrapper does no arithmetic on samples.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("audioCurrentSample", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.audioCurrentSample;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.hasAudio"]/*' />
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(57)]
        public virtual bool hasAudio
        {
            // Lets callers test for an audio stream before reading the audio properties.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("hasAudio", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.hasAudio;
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.BackgroundColor"]/*' />
        [DispId(70), ComAliasName("System.UInt32")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual Color BackgroundColor
        {
            // ComAliasName marks the COM value as an unsigned OLE color, which must be converted
            // to and from System.Drawing.Color at this boundary.
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("BackgroundColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // An OLE color is stored as 0x00BBGGRR, so a stored 0x000000FF comes back as pure
                // red.
                return AxHost.GetColorFromOleColor(ocx.BackgroundColor);
            }
            // Guarded separately so a failed assignment reports PropertySet.
            set
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("BackgroundColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Converts the other way: Color.Red becomes OLE color 0x000000FF before it is
                // stored in the control.
                ocx.BackgroundColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OpenFile"]/*' />
        public virtual void OpenFile(string fileName)
        {
            // Methods use the MethodInvoke kind, so the exception text says a method, not a
            // property, was called too early.
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("OpenFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The name is forwarded unchanged; null or a missing file is left to the control to
            // handle.
            ocx.OpenFile(fileName);
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.CloseFile"]/*' />
        public virtual void CloseFile()
        {
            // Same guard: the call is refused only when the ActiveX object is missing, not when no
            // file is open.
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("CloseFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Forwarded with no local state to reset, because the wrapper keeps no copy of file
            // information.
            ocx.CloseFile();
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.Play"]/*' />
        public virtual void Play()
        {
            // Checked before each call, so Play fails fast with an AxHost exception instead of a
            // null reference.
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("Play", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Plain pass-through; any playback state lives in the control.
            ocx.Play();
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.Stop"]/*' />
        public virtual void Stop()
        {
            // Guarded like the other transport calls.
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("Stop", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The wrapper raises no event itself here; OnStop handlers run only through
            // RaiseOnOnStop.
            ocx.Stop();
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.Pause"]/*' />
        public virtual void Pause()
        {
            // Same MethodInvoke guard as Play and Stop.
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("Pause", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Forwarded unchanged to the control.
            ocx.Pause();
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.SeekToPercent"]/*' />
        public virtual void SeekToPercent(int nPercent)
        {
            // One of three seek methods, each taking a different kind of position: percent, frame
            // number or time.
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SeekToPercent", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // No range check is made, so a value such as -5 or 150 is passed to the control as
            // given.
            ocx.SeekToPercent(nPercent);
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.SeekToFrame"]/*' />
        public virtual void SeekToFrame(int nFrame)
        {
            // Guarded like the other seek calls.
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SeekToFrame", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The frame number is forwarded unchanged; videoFramesCount is available for range
            // checks by the caller.
            ocx.SeekToFrame(nFrame);
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.Seek"]/*' />
        public virtual void Seek(int timePos)
        {
            // Guarded like SeekToPercent and SeekToFrame.
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("Seek", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The time position is forwarded in whatever units the control uses; nothing is
            // converted here.
            ocx.Seek(timePos);
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.Register"]/*' />
        public virtual void Register(string user, string password)
        {
            // Guard first, so neither argument is handed anywhere while ocx is null.
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("Register", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Both strings are passed straight to the control; the wrapper neither stores nor
            // checks them.
            ocx.Register(user, password);
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.IsAudioVBR"]/*' />
        public virtual bool IsAudioVBR()
        {
            // The only method here that returns a value, and it still throws instead of returning
            // false when ocx is null.
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("IsAudioVBR", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The result comes straight from the control's answer for the open file.
            return ocx.IsAudioVBR();
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.Refresh"]/*' />
        public virtual void Refresh()
        {
            // Declared virtual without override, so it hides Control.Refresh: a call through a
            // Control-typed reference runs the base repaint, and only calls typed as AxVideoPlayer
            // reach the control.
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("Refresh", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Forwarded to the ActiveX object's own Refresh.
            ocx.Refresh();
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.RaiseStopEvent"]/*' />
        public virtual void RaiseStopEvent()
        {
            // Guarded like the other methods.
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("RaiseStopEvent", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Only forwards to the control; the managed OnStop event is raised by RaiseOnOnStop,
            // not here.
            ocx.RaiseStopEvent();
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OnStop"]/*' />

        private EventHandler ___event_OnStop;

        /// <summary>
        /// DefaultEvent names this event, so the designer wires OnStop when the control is
        /// double-clicked.
        /// </summary>
        public event EventHandler OnStop
        {
            // Synchronized on an instance accessor locks this object, so concurrent adds and
            // removes cannot overwrite each other's new delegate.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Combine builds a new delegate rather than changing the old one: with A already
                // subscribed, adding B invokes A then B, and combining with a null field just
                // returns the new handler.
                ___event_OnStop = (EventHandler)System.Delegate.Combine(___event_OnStop, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                // Remove returns the list without the last matching entry; removing a handler that
                // was never added leaves the list unchanged, and removing the only one yields
                // null.
                ___event_OnStop = (EventHandler)System.Delegate.Remove(___event_OnStop, value);
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OnTimer"]/*' />

        private _IVideoPlayerEvents_OnTimerEventHandler ___event_OnTimer;

        /// <summary>
        /// Same accessor pattern as OnStop, with the event's own delegate type carrying the timer
        /// arguments.
        /// </summary>
        public event _IVideoPlayerEvents_OnTimerEventHandler OnTimer
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Handlers are called in the order they were added.
                ___event_OnTimer = (_IVideoPlayerEvents_OnTimerEventHandler)System.Delegate.Combine(___event_OnTimer, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                ___event_OnTimer = (_IVideoPlayerEvents_OnTimerEventHandler)System.Delegate.Remove(___event_OnTimer, value);
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OnKeyDown"]/*' />

        private _IVideoPlayerEvents_OnKeyDownEventHandler ___event_OnKeyDown;

        /// <summary>
        /// Its name matches Control's protected OnKeyDown method, which this event hides in this
        /// class; handlers receive the control's own key arguments, not KeyEventArgs.
        /// </summary>
        public event _IVideoPlayerEvents_OnKeyDownEventHandler OnKeyDown
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                ___event_OnKeyDown = (_IVideoPlayerEvents_OnKeyDownEventHandler)System.Delegate.Combine(___event_OnKeyDown, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                ___event_OnKeyDown = (_IVideoPlayerEvents_OnKeyDownEventHandler)System.Delegate.Remove(___event_OnKeyDown, value);
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OnKeyUp"]/*' />

        private _IVideoPlayerEvents_OnKeyUpEventHandler ___event_OnKeyUp;

        /// <summary>
        /// Same accessor pattern with its own handler field.
        /// </summary>
        public event _IVideoPlayerEvents_OnKeyUpEventHandler OnKeyUp
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                ___event_OnKeyUp = (_IVideoPlayerEvents_OnKeyUpEventHandler)System.Delegate.Combine(___event_OnKeyUp, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                ___event_OnKeyUp = (_IVideoPlayerEvents_OnKeyUpEventHandler)System.Delegate.Remove(___event_OnKeyUp, value);
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OnKeyPress"]/*' />

        private _IVideoPlayerEvents_OnKeyPressEventHandler ___event_OnKeyPress;

        /// <summary>
        /// Same accessor pattern; the argument type comes from the control's event interface.
        /// </summary>
        public event _IVideoPlayerEvents_OnKeyPressEventHandler OnKeyPress
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                ___event_OnKeyPress = (_IVideoPlayerEvents_OnKeyPressEventHandler)System.Delegate.Combine(___event_OnKeyPress, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                ___event_OnKeyPress = (_IVideoPlayerEvents_OnKeyPressEventHandler)System.Delegate.Remove(___event_OnKeyPress, value);
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OnMouseDown"]/*' />

        private _IVideoPlayerEvents_OnMouseDownEventHandler ___event_OnMouseDown;

        /// <summary>
        /// Mouse events use their own delegate types instead of MouseEventHandler, so handlers must
        /// match those signatures.
        /// </summary>
        public event _IVideoPlayerEvents_OnMouseDownEventHandler OnMouseDown
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                ___event_OnMouseDown = (_IVideoPlayerEvents_OnMouseDownEventHandler)System.Delegate.Combine(___event_OnMouseDown, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                ___event_OnMouseDown = (_IVideoPlayerEvents_OnMouseDownEventHandler)System.Delegate.Remove(___event_OnMouseDown, value);
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OnMouseUp"]/*' />

        private _IVideoPlayerEvents_OnMouseUpEventHandler ___event_OnMouseUp;

        /// <summary>
        /// Same pattern as OnMouseDown.
        /// </summary>
        public event _IVideoPlayerEvents_OnMouseUpEventHandler OnMouseUp
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                ___event_OnMouseUp = (_IVideoPlayerEvents_OnMouseUpEventHandler)System.Delegate.Combine(___event_OnMouseUp, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                ___event_OnMouseUp = (_IVideoPlayerEvents_OnMouseUpEventHandler)System.Delegate.Remove(___event_OnMouseUp, value);
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OnMouseMove"]/*' />

        private _IVideoPlayerEvents_OnMouseMoveEventHandler ___event_OnMouseMove;

        /// <summary>
        /// Same pattern; its raise method runs once for each move the sink delivers.
        /// </summary>
        public event _IVideoPlayerEvents_OnMouseMoveEventHandler OnMouseMove
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                ___event_OnMouseMove = (_IVideoPlayerEvents_OnMouseMoveEventHandler)System.Delegate.Combine(___event_OnMouseMove, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                ___event_OnMouseMove = (_IVideoPlayerEvents_OnMouseMoveEventHandler)System.Delegate.Remove(___event_OnMouseMove, value);
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OnDblClick"]/*' />

        private _IVideoPlayerEvents_OnDblClickEventHandler ___event_OnDblClick;

        /// <summary>
        /// Same accessor pattern with its own argument type.
        /// </summary>
        public event _IVideoPlayerEvents_OnDblClickEventHandler OnDblClick
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                ___event_OnDblClick = (_IVideoPlayerEvents_OnDblClickEventHandler)System.Delegate.Combine(___event_OnDblClick, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                ___event_OnDblClick = (_IVideoPlayerEvents_OnDblClickEventHandler)System.Delegate.Remove(___event_OnDblClick, value);
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OnResize"]/*' />

        private _IVideoPlayerEvents_OnResizeEventHandler ___event_OnResize;

        /// <summary>
        /// Hides Control's protected OnResize method in this class; it carries the control's own
        /// resize arguments.
        /// </summary>
        public event _IVideoPlayerEvents_OnResizeEventHandler OnResize
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                ___event_OnResize = (_IVideoPlayerEvents_OnResizeEventHandler)System.Delegate.Combine(___event_OnResize, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                ___event_OnResize = (_IVideoPlayerEvents_OnResizeEventHandler)System.Delegate.Remove(___event_OnResize, value);
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OnLostFocus"]/*' />

        private EventHandler ___event_OnLostFocus;

        /// <summary>
        /// Plain EventHandler, like OnStop, since this event carries no extra data.
        /// </summary>
        public event EventHandler OnLostFocus
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                ___event_OnLostFocus = (EventHandler)System.Delegate.Combine(___event_OnLostFocus, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                ___event_OnLostFocus = (EventHandler)System.Delegate.Remove(___event_OnLostFocus, value);
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OnGotFocus"]/*' />

        private EventHandler ___event_OnGotFocus;

        /// <summary>
        /// Same plain EventHandler pattern as OnLostFocus.
        /// </summary>
        public event EventHandler OnGotFocus
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                ___event_OnGotFocus = (EventHandler)System.Delegate.Combine(___event_OnGotFocus, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                ___event_OnGotFocus = (EventHandler)System.Delegate.Remove(___event_OnGotFocus, value);
            }
        }

        /// <include file='doc\AxVideoPlayer.uex' path='docs/doc[@for="AxVideoPlayer.OnDropFiles"]/*' />

        private _IVideoPlayerEvents_OnDropFilesEventHandler ___event_OnDropFiles;

        /// <summary>
        /// Handlers receive an _IVideoPlayerEvents_OnDropFilesEvent whose fileName field holds the
        /// dropped name.
        /// </summary>
        public event _IVideoPlayerEvents_OnDropFilesEventHandler OnDropFiles
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                ___event_OnDropFiles = (_IVideoPlayerEvents_OnDropFilesEventHandler)System.Delegate.Combine(___event_OnDropFiles, value);
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                ___event_OnDropFiles = (_IVideoPlayerEvents_OnDropFilesEventHandler)System.Delegate.Remove(___event_OnDropFiles, value);
            }
        }

        /// <summary>
        /// Uses ocx as the event source, so it depends on AttachInterfaces having set ocx first.
        /// </summary>
        protected override void CreateSink()
        {
            // Create the Listener (aka Sink) that will handle events from the ActiveX control
            try 
            {
                // Assigned before the cookie, so if connecting fails eventMulticaster is still set
                // while cookie keeps its previous value.
                eventMulticaster = new AxVideoPlayerEventMulticaster(this);
                // The interface type tells the connection point which outgoing interface the
                // multicaster implements; any failure is swallowed below, leaving the control
                // usable but without events.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, 
                        typeof(SelnoBex._IVideoPlayerEvents));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Counterpart of CreateSink.
        /// </summary>
        protected override void DetachSink()
        {
            // disconnect the Listener (aka Sink) that was handling events from the ActiveX control
            try 
            {
                // If CreateSink never assigned cookie, this call on null throws and the catch
                // below absorbs it, so detaching never fails outward.
                cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Called by AxHost once the ActiveX object exists; this is the only place ocx is assigned.
        /// </summary>
        protected override void AttachInterfaces()
        {
            // Get Ocx casted to the proper type
            try 
            {
                // If the object does not implement the interface, the cast throws, the exception
                // is swallowed, and ocx stays null, so later member calls raise
                // InvalidActiveXStateException.
                ocx = (SelnoBex.IVideoPlayer)this.GetOcx();
            }
            catch (Exception)
            {
            }
        }


        /// <summary>
        /// Internal, so code in this assembly, such as the multicaster holding this control, can
        /// raise the public event, while outside callers can only subscribe.
        /// </summary>
        internal void RaiseOnOnStop(object sender, System.EventArgs e)
        {
            // The field is null when no handler is attached, because removing the last handler
            // leaves null; without this check the call would throw.
            if (___event_OnStop != null)
            {
                // sender and e are passed on unchanged, so handlers see whatever sender the caller
                // supplied.
                ___event_OnStop(sender, e);
            }
        }

        /// <summary>
        /// Same null-checked raise as RaiseOnOnStop, for the timer event.
        /// </summary>
        internal void RaiseOnOnTimer(object sender, AxSelnoBex._IVideoPlayerEvents_OnTimerEvent e)
        {
            if (___event_OnTimer != null)
            {
                ___event_OnTimer(sender, e);
            }
        }

        /// <summary>
        /// With no OnKeyDown subscribers the call does nothing.
        /// </summary>
        internal void RaiseOnOnKeyDown(object sender, AxSelnoBex._IVideoPlayerEvents_OnKeyDownEvent e)
        {
            if (___event_OnKeyDown != null)
            {
                ___event_OnKeyDown(sender, e);
            }
        }

        /// <summary>
        /// Same null-checked raise pattern.
        /// </summary>
        internal void RaiseOnOnKeyUp(object sender, AxSelnoBex._IVideoPlayerEvents_OnKeyUpEvent e)
        {
            if (___event_OnKeyUp != null)
            {
                ___event_OnKeyUp(sender, e);
            }
        }

        /// <summary>
        /// Same null-checked raise pattern for key presses.
        /// </summary>
        internal void RaiseOnOnKeyPress(object sender, AxSelnoBex._IVideoPlayerEvents_OnKeyPressEvent e)
        {
            if (___event_OnKeyPress != null)
            {
                ___event_OnKeyPress(sender, e);
            }
        }

        /// <summary>
        /// Raises OnMouseDown only when at least one handler is attached.
        /// </summary>
        internal void RaiseOnOnMouseDown(object sender, AxSelnoBex._IVideoPlayerEvents_OnMouseDownEvent e)
        {
            if (___event_OnMouseDown != null)
            {
                ___event_OnMouseDown(sender, e);
            }
        }

        /// <summary>
        /// Same null-checked raise pattern.
        /// </summary>
        internal void RaiseOnOnMouseUp(object sender, AxSelnoBex._IVideoPlayerEvents_OnMouseUpEvent e)
        {
            if (___event_OnMouseUp != null)
            {
                ___event_OnMouseUp(sender, e);
            }
        }

        /// <summary>
        /// Same null-checked raise pattern for mouse movement.
        /// </summary>
        internal void RaiseOnOnMouseMove(object sender, AxSelnoBex._IVideoPlayerEvents_OnMouseMoveEvent e)
        {
            if (___event_OnMouseMove != null)
            {
                ___event_OnMouseMove(sender, e);
            }
        }

        /// <summary>
        /// Same null-checked raise pattern.
        /// </summary>
        internal void RaiseOnOnDblClick(object sender, AxSelnoBex._IVideoPlayerEvents_OnDblClickEvent e)
        {
            if (___event_OnDblClick != null)
            {
                ___event_OnDblClick(sender, e);
            }
        }

        /// <summary>
        /// Raises the resize event with the control's own argument type.
        /// </summary>
        internal void RaiseOnOnResize(object sender, AxSelnoBex._IVideoPlayerEvents_OnResizeEvent e)
        {
            if (___event_OnResize != null)
            {
                ___event_OnResize(sender, e);
            }
        }

        /// <summary>
        /// EventArgs is passed through as received; no new instance is created.
        /// </summary>
        internal void RaiseOnOnLostFocus(object sender, System.EventArgs e)
        {
            if (___event_OnLostFocus != null)
            {
                ___event_OnLostFocus(sender, e);
            }
        }

        /// <summary>
        /// Same pattern as RaiseOnOnLostFocus.
        /// </summary>
        internal void RaiseOnOnGotFocus(object sender, System.EventArgs e)
        {
            if (___event_OnGotFocus != null)
            {
                ___event_OnGotFocus(sender, e);
            }
        }

        /// <summary>
        /// The same argument object goes to every handler in order, so a change one handler makes
        /// to fileName is visible to the handlers after it.
        /// </summary>
        internal void RaiseOnOnDropFiles(object sender, AxSelnoBex._IVideoPlayerEvents_OnDropFilesEvent e)
        {
            if (___event_OnDropFiles != null)
            {
                ___event_OnDropFiles(sender, e);
            }
        }

    }
}
