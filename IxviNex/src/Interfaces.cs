#pragma warning disable CS1591

namespace IxviNex
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The GUID must match the control's registered dispatch interface, or the cast from the COM
    /// object fails at run time.
    /// </summary>
    [ComImport()]
    [Guid("34B0C594-4D73-412B-B58B-256EE0E623DD")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface _DSolbezo
    {
        /// <summary>
        /// These DispIds are the dispatch contract with the control; calls bind by number, so
        /// changing or reusing one silently calls a different method.
        /// </summary>
        [DispId(3)]
        void StartRecording();
        
        [DispId(4)]
        void StopRecording();
        
        [DispId(5)]
        void Play();
        
        [DispId(6)]
        void Write();
        
        [DispId(7)]
        short GetWaveInNumDev();
        
        /// <summary>
        /// The returned BSTR is marshalled into a managed string and the native copy is freed by
        /// the marshaller.
        /// </summary>
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetWaveInDevName(short device_id);
        
        [DispId(9)]
        void StopPlay();
        
        [DispId(10)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetURLContent([MarshalAs(UnmanagedType.BStr)] string urladdress);
        
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string LocalIP();
        
        [DispId(12)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string srvUser([MarshalAs(UnmanagedType.BStr)] string user);
        
        [DispId(13)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string srvPwd([MarshalAs(UnmanagedType.BStr)] string pwd);
        
        [DispId(14)]
        void StartServer(int port);
        
        [DispId(15)]
        void StopServer();
        
        [DispId(16)]
        void ParametryPoczty([MarshalAs(UnmanagedType.BStr)] string gdzie, [MarshalAs(UnmanagedType.BStr)] string kto, [MarshalAs(UnmanagedType.BStr)] string haslo, bool trzeba);
        
        [DispId(17)]
        void Poczta([MarshalAs(UnmanagedType.BStr)] string od_name, [MarshalAs(UnmanagedType.BStr)] string od_address, [MarshalAs(UnmanagedType.BStr)] string do_name, [MarshalAs(UnmanagedType.BStr)] string do_address, [MarshalAs(UnmanagedType.BStr)] string subject, [MarshalAs(UnmanagedType.BStr)] string message);
        
        [DispId(18)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string enc([MarshalAs(UnmanagedType.BStr)] string param);
        
        [DispId(19)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string dec([MarshalAs(UnmanagedType.BStr)] string param);
        
        [DispId(20)]
        void MsgBoxWavInfo([MarshalAs(UnmanagedType.BStr)] string filename);
        
        [DispId(21)]
        void CvWav([MarshalAs(UnmanagedType.BStr)] string wavin, [MarshalAs(UnmanagedType.BStr)] string wavout, short freq, short bits, short channels);
        
        [DispId(22)]
        float GetWaveLength([MarshalAs(UnmanagedType.BStr)] string filename);
        
        [DispId(23)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string HttpSendFile([MarshalAs(UnmanagedType.BStr)] string sendtourl, [MarshalAs(UnmanagedType.BStr)] string filename);
        
        /// <summary>
        /// Returns an int status rather than content; the content goes to localresource.
        /// </summary>
        [DispId(24)]
        int GetURLContentB([MarshalAs(UnmanagedType.BStr)] string urladdress, [MarshalAs(UnmanagedType.BStr)] string localresource);
        
        [DispId(25)]
        void Poczt([MarshalAs(UnmanagedType.BStr)] string od_name, [MarshalAs(UnmanagedType.BStr)] string od_address, [MarshalAs(UnmanagedType.BStr)] string do_name, [MarshalAs(UnmanagedType.BStr)] string do_address, [MarshalAs(UnmanagedType.BStr)] string subject, [MarshalAs(UnmanagedType.BStr)] string message, [MarshalAs(UnmanagedType.BStr)] string attach);
        
        /// <summary>
        /// DispId -552 is the standard OLE Automation id for AboutBox, so hosts find it by that
        /// number rather than by name; do not renumber it.
        /// </summary>
        [DispId(-552)]
        void AboutBox();
    }
    
    /// <summary>
    /// Source interface for events; its GUID must match the control's outgoing interface for
    /// connection points to attach handlers.
    /// </summary>
    [ComImport()]
    [Guid("952A8C20-3241-42A9-8959-C35E1B0FE8C5")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSolbezoEvents
    {
        /// <summary>
        /// Event DispIds here number separately from the method DispIds above, so the same number
        /// in both is intended.
        /// </summary>
        [DispId(1)]
        void PlayCompleted();
        
        [DispId(2)]
        void QCPCreated([MarshalAs(UnmanagedType.BStr)] string filename, int duration, int size);
        
        [DispId(3)]
        void QCPError(short errorcode, [MarshalAs(UnmanagedType.BStr)] string errorstring);
        
        [DispId(4)]
        void MailError(short code, [MarshalAs(UnmanagedType.BStr)] string description);
    }
    
    /// <summary>
    /// The delegates are hidden from COM and exist only for managed subscribers; their parameter
    /// lists must match the event signatures exactly.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DSolbezoEvents_MailErrorEventHandler(short code, [MarshalAs(UnmanagedType.BStr)] string description);
    
    [ComVisible(false)]
    public delegate void _DSolbezoEvents_PlayCompletedEventHandler();
    
    [ComVisible(false)]
    public delegate void _DSolbezoEvents_QCPCreatedEventHandler([MarshalAs(UnmanagedType.BStr)] string filename, int duration, int size);
    
    [ComVisible(false)]
    public delegate void _DSolbezoEvents_QCPErrorEventHandler(short errorcode, [MarshalAs(UnmanagedType.BStr)] string errorstring);
}
#pragma warning restore CS1591
