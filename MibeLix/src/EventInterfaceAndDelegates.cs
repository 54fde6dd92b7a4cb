/*
 * Declares the dispatch contract through which a COM audio editor control reports events, together
 * with one .NET delegate type per event. The control calls into an implementer of
 * _IAudioEditor2Events by DISPID. Each delegate copies the parameter list of the interface member
 * with the same name, so a handler built on it takes exactly the arguments the control passes.
 * Changing a signature therefore means editing both the interface member and its delegate. Warning
 * 1591 (missing XML doc on a public member) is switched off for the whole file and restored at the
 * end.
 */
#pragma warning disable 1591

namespace MibeLix
{
    /// <summary>
    /// COM source (event) interface of the audio editor control. FDispatchable marks it
    /// dispatchable, and InterfaceIsIDispatch makes it a pure dispinterface, so the control invokes
    /// these members by DISPID through IDispatch::Invoke rather than by vtable slot; member order
    /// here does not matter, but each DispId must match the control's type library or the event
    /// never reaches its handler.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [global::System.Runtime.InteropServices.GuidAttribute("C1E1DC07-A618-4F48-825C-6D6F0383C063")]
    [global::System.Runtime.InteropServices.InterfaceTypeAttribute(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _IAudioEditor2Events
    {
        
        // Methods
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DblClick();

        /// <summary>
        /// Button and Shift arrive as 32-bit ints, but the coordinates are 16-bit shorts, so a
        /// position only fits if it lies between -32768 and 32767. MouseUp and MouseMove and all
        /// three mouse delegates repeat this same four-argument layout.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseDown(
            [global::System.Runtime.InteropServices.InAttribute()]
            int Button, 
            [global::System.Runtime.InteropServices.InAttribute()]
            int Shift, 
            [global::System.Runtime.InteropServices.InAttribute()]
            short x, 
            [global::System.Runtime.InteropServices.InAttribute()]
            short y);

        /// <summary>
        /// The same argument types as MouseDown. Only DispId 3 tells the two apart, because a
        /// dispinterface is matched by id and not by name.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseUp(
            [global::System.Runtime.InteropServices.InAttribute()]
            int Button, 
            [global::System.Runtime.InteropServices.InAttribute()]
            int Shift, 
            [global::System.Runtime.InteropServices.InAttribute()]
            short x, 
            [global::System.Runtime.InteropServices.InAttribute()]
            short y);

        /// <summary>
        /// The layout matches the other mouse events. If the parameter types here drift from the
        /// control's type library, the dispatch call fails to convert its arguments instead of
        /// reaching the handler.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseMove(
            [global::System.Runtime.InteropServices.InAttribute()]
            int Button, 
            [global::System.Runtime.InteropServices.InAttribute()]
            int Shift, 
            [global::System.Runtime.InteropServices.InAttribute()]
            short x, 
            [global::System.Runtime.InteropServices.InAttribute()]
            short y);

        /// <summary>
        /// Arguments are bound by position, left level first and right second. Swapping the two
        /// parameters here would silently swap the channels in every handler.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Meter(
            [global::System.Runtime.InteropServices.InAttribute()]
            int LevelLeft, 
            [global::System.Runtime.InteropServices.InAttribute()]
            int LevelRight);

        /// <summary>
        /// The progress value is a 16-bit short, not an int. Its delegate must use short too, or a
        /// handler cannot be attached without conversion.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BlockOperation(
            [global::System.Runtime.InteropServices.InAttribute()]
            short Percent);

        /// <summary>
        /// This event and the next two carry no arguments. A handler learns only that the event
        /// happened and must read any new state from the control itself.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ChangePosition();

        /// <summary>
        /// DispId 8 carries no payload.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EndPlay();

        /// <summary>
        /// This is DispId 9. Position-related notifications use two separate ids, 7 and 9, so they
        /// cannot share one handler by id.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ChangePlayPosition();

        /// <summary>
        /// The ids skip from 9 to 11. Ids are fixed by the control and not by their place in this
        /// list, so they must not be renumbered to close the gap.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EndOperation();

        /// <summary>
        /// This is one of three events (12, 13 and 18) that pass a single int, Num. Each still has
        /// its own delegate type, so handlers are not interchangeable without conversion.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MarkerClick(
            [global::System.Runtime.InteropServices.InAttribute()]
            int Num);

        /// <summary>
        /// This event has the same single-int shape as MarkerClick, but is routed by DispId 13.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(13)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void NewMarker(
            [global::System.Runtime.InteropServices.InAttribute()]
            int Num);

        /// <summary>
        /// The new gain arrives as a plain int, with no range check on this side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GainChange(
            [global::System.Runtime.InteropServices.InAttribute()]
            int newVolume);

        /// <summary>
        /// The ids skip from 14 to 16. As with 10, the number must stay exactly as the control
        /// defines it.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(16)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ScaleXClick();

        /// <summary>
        /// A no-argument event, paired with ScaleXClick and distinguished only by DispId 17.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(17)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ScaleYClick();

        /// <summary>
        /// This is the last member and the highest id, 18. It passes the same single int as
        /// MarkerClick and NewMarker.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(18)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ChangeMarker(
            [global::System.Runtime.InteropServices.InAttribute()]
            int Num);
    }

    /// <summary>
    /// ComVisible(false) keeps this delegate and all the others below out of any COM export, so
    /// they exist only for managed subscribers. Percent stays a short so that it matches
    /// BlockOperation.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_BlockOperationEventHandler(
        [global::System.Runtime.InteropServices.In]
        short Percent);

    /// <summary>
    /// Mirrors ChangeMarker(int Num).
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_ChangeMarkerEventHandler(
        [global::System.Runtime.InteropServices.In]
        int Num);

    /// <summary>
    /// The no-argument delegates from here through EndPlay mirror the parameterless interface
    /// events one for one.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_ChangePlayPositionEventHandler();

    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_ChangePositionEventHandler();

    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_DblClickEventHandler();

    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_EndOperationEventHandler();

    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_EndPlayEventHandler();

    /// <summary>
    /// Mirrors GainChange. The parameter name newVolume is kept, though only its int type and
    /// position matter for the call.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_GainChangeEventHandler(
        [global::System.Runtime.InteropServices.In]
        int newVolume);

    /// <summary>
    /// Mirrors MarkerClick and has the same shape as the ChangeMarker and NewMarker delegates.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_MarkerClickEventHandler(
        [global::System.Runtime.InteropServices.In]
        int Num);

    /// <summary>
    /// Keeps the left-then-right order of Meter, so the first argument a handler receives is the
    /// left level.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_MeterEventHandler(
        [global::System.Runtime.InteropServices.In]
        int LevelLeft, 
        [global::System.Runtime.InteropServices.In]
        int LevelRight);

    /// <summary>
    /// Uses the same int, int, short, short order as the interface member. Reordering it would feed
    /// the coordinates into the Button and Shift slots.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_MouseDownEventHandler(
        [global::System.Runtime.InteropServices.In]
        int Button, 
        [global::System.Runtime.InteropServices.In]
        int Shift, 
        [global::System.Runtime.InteropServices.In]
        short x, 
        [global::System.Runtime.InteropServices.In]
        short y);

    /// <summary>
    /// Mirrors MouseMove exactly.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_MouseMoveEventHandler(
        [global::System.Runtime.InteropServices.In]
        int Button, 
        [global::System.Runtime.InteropServices.In]
        int Shift, 
        [global::System.Runtime.InteropServices.In]
        short x, 
        [global::System.Runtime.InteropServices.In]
        short y);

    /// <summary>
    /// Mirrors MouseUp exactly.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_MouseUpEventHandler(
        [global::System.Runtime.InteropServices.In]
        int Button, 
        [global::System.Runtime.InteropServices.In]
        int Shift, 
        [global::System.Runtime.InteropServices.In]
        short x, 
        [global::System.Runtime.InteropServices.In]
        short y);

    /// <summary>
    /// Mirrors NewMarker(int Num).
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_NewMarkerEventHandler(
        [global::System.Runtime.InteropServices.In]
        int Num);

    /// <summary>
    /// Mirrors ScaleXClick, which takes no arguments.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_ScaleXClickEventHandler();

    /// <summary>
    /// Mirrors ScaleYClick, which takes no arguments.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IAudioEditor2Events_ScaleYClickEventHandler();
}
#pragma warning restore 1591
