/*
 * Declares the dispatch event interface of a media connector that passes native audio and video
 * blocks, encoder frame rates and parameter-change notices to managed handlers, with one delegate
 * type per event.
 */
namespace JalviZa
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _IMediaEventConnectorEvents_OnAudioBlockEventHandler(ref byte pData, int Size);

    [ComVisible(false)]
    public delegate void _IMediaEventConnectorEvents_OnChangeParamsEventHandler();

    [ComVisible(false)]
    public delegate void _IMediaEventConnectorEvents_OnEncodeBlockEventHandler(double fps);

    [ComVisible(false)]
    public delegate void _IMediaEventConnectorEvents_OnVideoBlockEventHandler(ref byte pData, int Size);

    /// <summary>
    /// Dispatch calls are matched by DispId, so OnEncodeBlock (4) listed before OnChangeParams (3)
    /// does no harm.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("0D77226B-F52D-4E8F-9A53-DF8E8272BDE3"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _IMediaEventConnectorEvents
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void OnAudioBlock(ref byte pData, [In] int Size);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void OnEncodeBlock(double fps);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void OnChangeParams();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void OnVideoBlock(ref byte pData, [In] int Size);
    }
}
