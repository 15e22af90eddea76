namespace SFCSLib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    /// <summary>
    ///SinkHelper Class for _DSFCSLogSnedEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSLogSnedEvents_SinkHelper : _DSFCSLogSnedEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSLogSnedEvents_SinkHelper() {
            // The cookie starts at zero, before this sink is tied to any connection point. Under
            // the COM connection point rules, Advise hands back a cookie and Unadvise needs that
            // same cookie to end the connection. This field must therefore keep the value exactly
            // as it was given. If it is overwritten, that connection can no longer be ended.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSLogDiffEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSLogDiffEvents_SinkHelper : _DSFCSLogDiffEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSLogDiffEvents_SinkHelper() {
            // An int field is already zero when the object is created, so this line only states
            // the starting value explicitly. Keep every sink starting from the same zero state so
            // that a sink which was never connected can be told apart by its cookie alone.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSEnvEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSEnvEvents_SinkHelper : _DSFCSEnvEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSEnvEvents_SinkHelper() {
            // The constructor is internal, so only code in this assembly can create a sink.
            // Outside callers reach these notices through the event interface on the coclass, here
            // SFCSEnvClass implementing _DSFCSEnvEvents_Event, not by building a sink themselves.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSLogRecvEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSLogRecvEvents_SinkHelper : _DSFCSLogRecvEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSLogRecvEvents_SinkHelper() {
            // With ClassInterfaceType.None, COM sees no generated class interface on this sink.
            // Its callable surface is exactly _DSFCSLogRecvEvents. Adding public members to this
            // class does not expose them to the component.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSSendMailEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSSendMailEvents_SinkHelper : _DSFCSSendMailEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSSendMailEvents_SinkHelper() {
            // A cookie only has meaning for the connection point that issued it. A value taken
            // from one source object cannot be used to disconnect this sink from another.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSSendFaxEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSSendFaxEvents_SinkHelper : _DSFCSSendFaxEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSSendFaxEvents_SinkHelper() {
            // FHidden only marks the type as hidden from type-browsing tools. It does not restrict
            // access; the class stays public and can still be referenced by name.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSLogQueEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSLogQueEvents_SinkHelper : _DSFCSLogQueEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSLogQueEvents_SinkHelper() {
            // One field holds one cookie, so one sink instance can track only one connection at a
            // time. Each separate connection needs its own sink if every one of them must later be
            // ended.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSPrtFileEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSPrtFileEvents_SinkHelper : _DSFCSPrtFileEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSPrtFileEvents_SinkHelper() {
            // All eight sink classes differ only in the event interface they implement. Any change
            // to how the cookie is set or kept here should be made the same way in each of them,
            // or the sinks will no longer behave alike.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///The managed wrapper coclass used to communicate with the unmanaged SFCSLib.SFCSEnv component.
    ///</summary>
    [ComImport]
    [Guid("6952F734-D439-428F-A663-1CB315C2AC86")]
    [ComSourceInterfaces("SFCSLib._DSFCSEnvEvents\0\0")]
    [TypeLibType(((short)(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)))]
    [ClassInterface(ClassInterfaceType.None)]
    public class SFCSEnvClass : SFCSLib._DSFCSEnv, SFCSEnv, _DSFCSEnvEvents_Event {
        
        /// <summary>
        ///Simple Method : CheckInstall
        ///</summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int CheckInstall();
        
        /// <summary>
        ///Simple Method : CheckSubFolder
        ///</summary>
        /// <param name="lMode">A int value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int CheckSubFolder(int lMode);
        
        /// <summary>
        ///Simple Method : CheckServiceStatus
        ///</summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern int CheckServiceStatus();
        
        /// <summary>
        ///Simple Method : GetSfcsFolder
        ///</summary>
        /// <param name="pGet">A string value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern int GetSfcsFolder([MarshalAs(UnmanagedType.BStr)] ref string pGet);
        
        /// <summary>
        ///Simple Method : GetCtrlFolder
        ///</summary>
        /// <param name="pGet">A string value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern int GetCtrlFolder([MarshalAs(UnmanagedType.BStr)] ref string pGet);
        
        /// <summary>
        ///Simple Method : GetDataFolder
        ///</summary>
        /// <param name="pGet">A string value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern int GetDataFolder([MarshalAs(UnmanagedType.BStr)] ref string pGet);
        
        /// <summary>
        ///Simple Method : GetSubFolder
        ///</summary>
        /// <param name="lMode">A int value.</param>
        /// <param name="pGet">A string value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern int GetSubFolder(
                    int lMode, 
                    [MarshalAs(UnmanagedType.BStr)] ref string pGet);
        
        /// <summary>
        ///Simple Method : GetRunInfoString
        ///</summary>
        /// <param name="pSection">A string value.</param>
        /// <param name="pKey">A string value.</param>
        /// <param name="pDefault">A string value.</param>
        /// <param name="pGet">A string value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern int GetRunInfoString(
                    [MarshalAs(UnmanagedType.BStr)] string pSection, 
                    [MarshalAs(UnmanagedType.BStr)] string pKey, 
                    [MarshalAs(UnmanagedType.BStr)] string pDefault, 
                    [MarshalAs(UnmanagedType.BStr)] ref string pGet);
        
        /// <summary>
        ///Simple Method : GetRunInfoInt
        ///</summary>
        /// <param name="pSection">A string value.</param>
        /// <param name="pKey">A string value.</param>
        /// <param name="lDefault">A int value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern int GetRunInfoInt(
                    [MarshalAs(UnmanagedType.BStr)] string pSection, 
                    [MarshalAs(UnmanagedType.BStr)] string pKey, 
                    int lDefault);
        
        /// <summary>
        ///Simple Method : GetViewerFolder
        ///</summary>
        /// <param name="pGet">A string value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern int GetViewerFolder([MarshalAs(UnmanagedType.BStr)] ref string pGet);
        
        /// <summary>
        ///Simple Method : ResetChgLineInfo
        ///</summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void ResetChgLineInfo();
        
        /// <summary>
        ///Simple Method : AddChgLineInfo
        ///</summary>
        /// <param name="sLine">A short value.</param>
        /// <param name="sSend">A short value.</param>
        /// <param name="sReceive">A short value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern int AddChgLineInfo(
                    short sLine, 
                    short sSend, 
                    short sReceive);
        
        /// <summary>
        ///Simple Method : MakeChgLineMission
        ///</summary>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern int MakeChgLineMission();
        
        /// <summary>
        ///This method displays the component's about dialog box.
        ///</summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        public virtual extern void AboutBox();
    }
    
    /// <summary>
    ///The managed wrapper coclass used to communicate with the unmanaged SFCSLib.SFCSLogDiff component.
    ///</summary>
    [ComImport]
    [Guid("4A794F3D-FCC4-42B4-9376-212BBAF9D25F")]
    [ComSourceInterfaces("SFCSLib._DSFCSLogDiffEvents\0\0")]
    [TypeLibType(((short)(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)))]
    [ClassInterface(ClassInterfaceType.None)]
    public class SFCSLogDiffClass : SFCSLib._DSFCSLogDiff, SFCSLogDiff, _DSFCSLogDiffEvents_Event {
        
        /// <summary>
        ///Simple Method : GetRecvAddNoti
        ///</summary>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int GetRecvAddNoti();
        
        /// <summary>
        ///Simple Method : GetRecvRecItemString
        ///</summary>
        /// <param name="sItem">A short value.</param>
        /// <param name="pGet">A string value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int GetRecvRecItemString(
                    short sItem, 
                    [MarshalAs(UnmanagedType.BStr)] ref string pGet);
        
        /// <summary>
        ///Simple Method : GetRecvRecItemInt
        ///</summary>
        /// <param name="sItem">A short value.</param>
        /// <param name="plGet">A int value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern int GetRecvRecItemInt(short sItem, ref int plGet);
        
        /// <summary>
        ///Simple Method : GetSendAddNoti
        ///</summary>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern int GetSendAddNoti();
        
        /// <summary>
        ///Simple Method : GetSendRecItemString
        ///</summary>
        /// <param name="sItem">A short value.</param>
        /// <param name="pGet">A string value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern int GetSendRecItemString(
                    short sItem, 
                    [MarshalAs(UnmanagedType.BStr)] ref string pGet);
        
        /// <summary>
        ///Simple Method : GetSendRecItemInt
        ///</summary>
        /// <param name="sItem">A short value.</param>
        /// <param name="plGet">A int value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern int GetSendRecItemInt(short sItem, ref int plGet);
        
        /// <summary>
        ///Simple Method : GetRecvDelNoti
        ///</summary>
        /// <param name="pGetJobID">A string value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern int GetRecvDelNoti([MarshalAs(UnmanagedType.BStr)] ref string pGetJobID);
        
        /// <summary>
        ///Simple Method : GetSendDelNoti
        ///</summary>
        /// <param name="pGetJobID">A string value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern int GetSendDelNoti([MarshalAs(UnmanagedType.BStr)] ref string pGetJobID);
        
        /// <summary>
        ///This method displays the component's about dialog box.
        ///</summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        public virtual extern void AboutBox();
    }
    
    /// <summary>
    ///The managed wrapper coclass used to communicate with the unmanaged SFCSLib.SFCSLogQue component.
    ///</summary>
    [ComImport]
    [Guid("6D47A8A9-A14A-4EF7-9D51-5D5F53DAFD56")]
    [ComSourceInterfaces("SFCSLib._DSFCSLogQueEvents\0\0")]
    [TypeLibType(((short)(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)))]
    [ClassInterface(ClassInterfaceType.None)]
    public class SFCSLogQueClass : SFCSLib._DSFCSLogQue, SFCSLogQue, _DSFCSLogQueEvents_Event {
        
        /// <summary>
        ///Simple Method : Load
        ///</summary>
        /// <param name="sDlg">A short value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int Load(short sDlg);
        
        /// <summary>
        ///Simple Method : Release
        ///</summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void Release();
        
        /// <summary>
        ///Simple Method : Reload
        ///</summary>
        /// <param name="sDlg">A short value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern int Reload(short sDlg);
        
        /// <summary>
        ///Simple Method : GetRecCount
        ///</summary>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern int GetRecCount();
        
        /// <summary>
        ///Simple Method : GetRecItemString
        ///</summary>
        /// <param name="lRec">A int32 value.</param>
        /// <param name="sItem">A short value.</param>
        /// <param name="pGet">A string value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern int GetRecItemString(
                    int lRec, 
                    short sItem, 
                    [MarshalAs(UnmanagedType.BStr)] ref string pGet);
        
        /// <summary>
        ///Simple Method : GetRecItemInt
        ///</summary>
        /// <param name="lRec">A int32 value.</param>
        /// <param name="sItem">A short value.</param>
        /// <param name="plGet">A int value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern int GetRecItemInt(int lRec, short sItem, ref int plGet);
        
        /// <summary>
        ///Simple Method : ResetDelInfo
        ///</summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void ResetDelInfo();
        
        /// <summary>
        ///Simple Method : AddDelInfo
        ///</summary>
        /// <param name="pJobID">A string value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern int AddDelInfo([MarshalAs(UnmanagedType.BStr)] string pJobID);
        
        /// <summary>
        ///Simple Method : MakeDelMission
        ///</summary>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern int MakeDelMission();
        
        /// <summary>
        ///Simple Method : GetRecComStatus
        ///</summary>
        /// <param name="lRec">A int32 value.</param>
        /// <param name="plGetStatus">A int value.</param>
        /// <returns>A int value.</returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern int GetRecComStatus(int lRec, ref int plGetStatus);
        
        /// <summary>
        ///This method displays the component's about dialog box.
        ///</summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        public virtual extern void AboutBox();
    }
}
