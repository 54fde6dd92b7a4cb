using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IxviNex
{
    /// <summary>
    /// _DSolbezoEvents_SinkHelper
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSolbezoEvents_SinkHelper : _DSolbezoEvents
    {
        #region _DSolbezoEvents_SinkHelper Members
        /// <summary>
        /// Each delegate stays null until a handler is attached; the sink methods below check for
        /// null, so an event with no handler is ignored instead of throwing.
        /// </summary>
        public _DSolbezoEvents_PlayCompletedEventHandler m_PlayCompletedDelegate = null;
        public _DSolbezoEvents_QCPCreatedEventHandler m_QCPCreatedDelegate = null;
        public _DSolbezoEvents_QCPErrorEventHandler m_QCPErrorDelegate = null;
        public _DSolbezoEvents_MailErrorEventHandler m_MailErrorDelegate = null;

        /// <summary>
        /// Holds the connection-point cookie for this sink; code that unhooks the sink needs this
        /// value to disconnect it.
        /// </summary>
        public Int32 m_dwCookie = 0;

        /// <summary>
        /// Internal constructor: only code inside this assembly can create a sink, which keeps
        /// sinks tied to the event wiring.
        /// </summary>
        internal _DSolbezoEvents_SinkHelper()
        {
        }

        /// <summary>
        /// Called by the COM control through the _DSolbezoEvents interface, so this signature
        /// must keep matching that interface.
        /// </summary>
        public void PlayCompleted()
        {
            if (m_PlayCompletedDelegate != null) 
            { 
                m_PlayCompletedDelegate();
            } 
            return;
        }

        /// <summary>
        /// Forwards the three event arguments to the handler unchanged and in the same order.
        /// </summary>
        public void QCPCreated(string filename, Int32 duration, Int32 size)
        {
            if (m_QCPCreatedDelegate != null) 
            { 
                m_QCPCreatedDelegate(filename,duration,size);
            } 
            return;
        }

        /// <summary>
        /// The Int16 and string are passed through as received; this class neither checks nor maps
        /// the code.
        /// </summary>
        public void QCPError(Int16 errorcode, string errorstring)
        {
            if (m_QCPErrorDelegate != null) 
            { 
                m_QCPErrorDelegate(errorcode,errorstring);
            } 
            return;
        }

        public void MailError(Int16 code, string description)
        {
            if (m_MailErrorDelegate != null) 
            { 
                m_MailErrorDelegate(code,description);
            } 
            return;
        }

        #endregion
    }

    /// <summary>
    /// The COM class id, the source interface and the dispatch ids below must match the registered
    /// control, or activation and late-bound calls fail. FLicensed marks the control as one that
    /// may need a license when it is created.
    /// </summary>
    [ComImport, Guid("49671485-B7E8-42A0-862F-FB0F9758058E"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl), ComSourceInterfaces("IxviNex._DSolbezoEvents\0\0"), ClassInterface(ClassInterfaceType.None)]
    public class SolbezoClass : _DSolbezo, Solbezo, _DSolbezoEvents_Event
    {
        /// <summary>
        /// PreserveSig with InternalCall sends the call straight to the COM object with no managed
        /// body. Each DispId selects the method on the control, so the ids must not be renumbered.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern void StartRecording();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern void StopRecording();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        public virtual extern void Play();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        public virtual extern void Write();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        public virtual extern short GetWaveInNumDev();
        /// <summary>
        /// The returned BSTR is converted to a managed string, and the native string is released by
        /// the marshaller.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetWaveInDevName(short device_id);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        public virtual extern void StopPlay();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetURLContent([MarshalAs(UnmanagedType.BStr)] string urladdress);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string LocalIP();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(12)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string srvUser([MarshalAs(UnmanagedType.BStr)] string user);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(13)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string srvPwd([MarshalAs(UnmanagedType.BStr)] string pwd);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(14)]
        public virtual extern void StartServer(int port);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(15)]
        public virtual extern void StopServer();
        /// <summary>
        /// The mail settings are given here, not to the Poczta and Poczt calls, which
        /// take only sender, recipient, subject, message and, for Poczt, an attachment.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16)]
        public virtual extern void ParametryPoczty([MarshalAs(UnmanagedType.BStr)] string gdzie, [MarshalAs(UnmanagedType.BStr)] string kto, [MarshalAs(UnmanagedType.BStr)] string haslo, bool trzeba);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(17)]
        public virtual extern void Poczta([MarshalAs(UnmanagedType.BStr)] string od_name, [MarshalAs(UnmanagedType.BStr)] string od_address, [MarshalAs(UnmanagedType.BStr)] string do_name, [MarshalAs(UnmanagedType.BStr)] string do_address, [MarshalAs(UnmanagedType.BStr)] string subject, [MarshalAs(UnmanagedType.BStr)] string message);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(18)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string enc([MarshalAs(UnmanagedType.BStr)] string param);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(19)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string dec([MarshalAs(UnmanagedType.BStr)] string param);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(20)]
        public virtual extern void MsgBoxWavInfo([MarshalAs(UnmanagedType.BStr)] string filename);
        /// <summary>
        /// freq, bits and channels are Int16, so values above 32767 cannot be passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(21)]
        public virtual extern void CvWav([MarshalAs(UnmanagedType.BStr)] string wavin, [MarshalAs(UnmanagedType.BStr)] string wavout, short freq, short bits, short channels);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(22)]
        public virtual extern float GetWaveLength([MarshalAs(UnmanagedType.BStr)] string filename);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(23)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string HttpSendFile([MarshalAs(UnmanagedType.BStr)] string sendtourl, [MarshalAs(UnmanagedType.BStr)] string filename);
        /// <summary>
        /// Returns an int, whereas GetURLContent returns the content as a string; this method is
        /// given a localresource argument as well.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(24)]
        public virtual extern int GetURLContentB([MarshalAs(UnmanagedType.BStr)] string urladdress, [MarshalAs(UnmanagedType.BStr)] string localresource);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(25)]
        public virtual extern void Poczt([MarshalAs(UnmanagedType.BStr)] string od_name, [MarshalAs(UnmanagedType.BStr)] string od_address, [MarshalAs(UnmanagedType.BStr)] string do_name, [MarshalAs(UnmanagedType.BStr)] string do_address, [MarshalAs(UnmanagedType.BStr)] string subject, [MarshalAs(UnmanagedType.BStr)] string message, [MarshalAs(UnmanagedType.BStr)] string attach);
        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX, the id containers use to show a control's
        /// About dialog.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-552)]
        public virtual extern void AboutBox();
        public virtual extern event _DSolbezoEvents_PlayCompletedEventHandler PlayCompleted;
        public virtual extern event _DSolbezoEvents_QCPCreatedEventHandler QCPCreated;
        public virtual extern event _DSolbezoEvents_QCPErrorEventHandler QCPError;
        public virtual extern event _DSolbezoEvents_MailErrorEventHandler MailError;
    }
}
