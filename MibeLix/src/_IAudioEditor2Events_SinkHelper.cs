/*
 * Receives callbacks through the _IAudioEditor2Events interface and forwards each one to a
 * delegate stored in a public field of the same name. Callers subscribe by assigning or combining
 * handlers into those fields. Each callback first checks its field and does nothing when no
 * handler is set, so an event with no subscriber is simply dropped. The class keeps no other state
 * beyond an integer cookie field.
 */
namespace MibeLix
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// FHidden marks the type as hidden in the type library, and ClassInterfaceType.None stops a
    /// class interface from being generated, so COM clients see only the interfaces the class
    /// implements.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IAudioEditor2Events_SinkHelper : _IAudioEditor2Events
    {
        /// <summary>
        /// Each delegate field holds the handler for one callback; a multicast delegate here runs
        /// every combined handler in order when the callback fires.
        /// </summary>
        public _IAudioEditor2Events_BlockOperationEventHandler m_BlockOperationDelegate;
        public _IAudioEditor2Events_ChangeMarkerEventHandler m_ChangeMarkerDelegate;
        public _IAudioEditor2Events_ChangePlayPositionEventHandler m_ChangePlayPositionDelegate;
        public _IAudioEditor2Events_ChangePositionEventHandler m_ChangePositionDelegate;
        /// <summary>
        /// Starts at zero, and no method in this class reads or changes it afterwards, so any other
        /// value must be written by code outside the class.
        /// </summary>
        public int m_dwCookie;
        public _IAudioEditor2Events_DblClickEventHandler m_DblClickDelegate;
        public _IAudioEditor2Events_EndOperationEventHandler m_EndOperationDelegate;
        public _IAudioEditor2Events_EndPlayEventHandler m_EndPlayDelegate;
        public _IAudioEditor2Events_GainChangeEventHandler m_GainChangeDelegate;
        public _IAudioEditor2Events_MarkerClickEventHandler m_MarkerClickDelegate;
        public _IAudioEditor2Events_MeterEventHandler m_MeterDelegate;
        public _IAudioEditor2Events_MouseDownEventHandler m_MouseDownDelegate;
        public _IAudioEditor2Events_MouseMoveEventHandler m_MouseMoveDelegate;
        public _IAudioEditor2Events_MouseUpEventHandler m_MouseUpDelegate;
        public _IAudioEditor2Events_NewMarkerEventHandler m_NewMarkerDelegate;
        public _IAudioEditor2Events_ScaleXClickEventHandler m_ScaleXClickDelegate;
        public _IAudioEditor2Events_ScaleYClickEventHandler m_ScaleYClickDelegate;

        /// <summary>
        /// Internal, so only code in this assembly can create the sink; the explicit assignments
        /// match the defaults the fields would already have.
        /// </summary>
        internal _IAudioEditor2Events_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_DblClickDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_MouseUpDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MeterDelegate = null;
            this.m_BlockOperationDelegate = null;
            this.m_ChangePositionDelegate = null;
            this.m_EndPlayDelegate = null;
            this.m_ChangePlayPositionDelegate = null;
            this.m_EndOperationDelegate = null;
            this.m_MarkerClickDelegate = null;
            this.m_NewMarkerDelegate = null;
            this.m_GainChangeDelegate = null;
            this.m_ScaleXClickDelegate = null;
            this.m_ScaleYClickDelegate = null;
            this.m_ChangeMarkerDelegate = null;
        }

        /// <summary>
        /// Passes percent through unchanged as a short; the null check is what makes an
        /// unsubscribed callback a silent no-op, and an exception thrown by a handler is not caught
        /// here.
        /// </summary>
        public void BlockOperation(short percent)
        {
            if (this.m_BlockOperationDelegate != null)
            {
                this.m_BlockOperationDelegate(percent);
            }
        }

        /// <summary>
        /// The marker number is forwarded as given, with no range check against existing markers.
        /// </summary>
        public void ChangeMarker(int num)
        {
            if (this.m_ChangeMarkerDelegate != null)
            {
                this.m_ChangeMarkerDelegate(num);
            }
        }

        public void ChangePlayPosition()
        {
            if (this.m_ChangePlayPositionDelegate != null)
            {
                this.m_ChangePlayPositionDelegate();
            }
        }

        public void ChangePosition()
        {
            if (this.m_ChangePositionDelegate != null)
            {
                this.m_ChangePositionDelegate();
            }
        }

        public void DblClick()
        {
            if (this.m_DblClickDelegate != null)
            {
                this.m_DblClickDelegate();
            }
        }

        public void EndOperation()
        {
            if (this.m_EndOperationDelegate != null)
            {
                this.m_EndOperationDelegate();
            }
        }

        public void EndPlay()
        {
            if (this.m_EndPlayDelegate != null)
            {
                this.m_EndPlayDelegate();
            }
        }

        public void GainChange(int newVolume)
        {
            if (this.m_GainChangeDelegate != null)
            {
                this.m_GainChangeDelegate(newVolume);
            }
        }

        public void MarkerClick(int num)
        {
            if (this.m_MarkerClickDelegate != null)
            {
                this.m_MarkerClickDelegate(num);
            }
        }

        /// <summary>
        /// Forwards both channel levels in one call, left first and right second, so a handler
        /// receives one pair per callback.
        /// </summary>
        public void Meter(int levelLeft, int levelRight)
        {
            if (this.m_MeterDelegate != null)
            {
                this.m_MeterDelegate(levelLeft, levelRight);
            }
        }

        /// <summary>
        /// Button, shift, x and y reach the handler in the same order they arrive, with x and y
        /// kept as short values.
        /// </summary>
        public void MouseDown(int button, int shift, short x, short y)
        {
            if (this.m_MouseDownDelegate != null)
            {
                this.m_MouseDownDelegate(button, shift, x, y);
            }
        }

        public void MouseMove(int button, int shift, short x, short y)
        {
            if (this.m_MouseMoveDelegate != null)
            {
                this.m_MouseMoveDelegate(button, shift, x, y);
            }
        }

        public void MouseUp(int button, int shift, short x, short y)
        {
            if (this.m_MouseUpDelegate != null)
            {
                this.m_MouseUpDelegate(button, shift, x, y);
            }
        }

        /// <summary>
        /// Mirrors ChangeMarker and MarkerClick: the int argument goes to the handler untouched.
        /// </summary>
        public void NewMarker(int num)
        {
            if (this.m_NewMarkerDelegate != null)
            {
                this.m_NewMarkerDelegate(num);
            }
        }

        public void ScaleXClick()
        {
            if (this.m_ScaleXClickDelegate != null)
            {
                this.m_ScaleXClickDelegate();
            }
        }

        /// <summary>
        /// Like ScaleXClick, this takes no arguments, so a handler learns only that the callback
        /// fired.
        /// </summary>
        public void ScaleYClick()
        {
            if (this.m_ScaleYClickDelegate != null)
            {
                this.m_ScaleYClickDelegate();
            }
        }
    }
}
