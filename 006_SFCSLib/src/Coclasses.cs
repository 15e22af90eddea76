/*
 * Declares managed wrappers for several creatable unmanaged ActiveX components. Each class is tied
 * by its Guid to one unmanaged class, so constructing it with new makes the runtime create that
 * COM object, and each extern member forwards its call to that object. The wrappers have no fields
 * and no managed logic, so all state lives in the unmanaged object behind an instance, and calls
 * that depend on each other must use the same instance. PreserveSig hands each component's int or
 * string result back as an ordinary return value instead of turning it into an exception. Events
 * come from the source interface named in each ComSourceInterfaces attribute.
 */
namespace SFCSLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///The managed wrapper coclass used to communicate with the unmanaged SFCSLib.SFCSEnv component.
    ///</summary>
    [ComImport]
    [Guid("6952F734-D439-428F-A663-1CB315C2AC86")]
    [ComSourceInterfaces("SFCSLib._DSFCSEnvEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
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
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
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
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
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
    
    /// <summary>
    /// The CLSID in GuidAttribute decides which unmanaged class new SFCSLogRecvClass() creates, so
    /// it must match a registered class or construction throws a COMException. ComSourceInterfaces
    /// takes a null-separated list of names, ended by the double null, and here it lists one event
    /// interface; handlers added through _DSFCSLogRecvEvents_Event connect to it.
    /// ClassInterfaceType.None means no class interface is generated, so members are reached only
    /// through the implemented interfaces.
    /// </summary>
    [GuidAttribute("4B067C5B-7226-407F-B29A-5CB60531FB0D")]
    [ComSourceInterfacesAttribute("SFCSLib._DSFCSLogRecvEvents\0\0")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [ComImportAttribute()]
    public class SFCSLogRecvClass : _DSFCSLogRecv, SFCSLogRecv, _DSFCSLogRecvEvents_Event
    {
        /// <summary>
        /// Passes the short sDlg through unchanged and hands back the component's int as is.
        /// PreserveSig means no HRESULT is turned into an exception, so the caller must test this
        /// int itself.
        /// </summary>
        [DispId(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int Load(short sDlg);

        /// <summary>
        /// This is an ordinary dispatch member with DISPID 2 that takes and returns nothing. It is
        /// separate from IUnknown reference counting, so calling it does not free the runtime
        /// callable wrapper; that still needs Marshal.ReleaseComObject or garbage collection.
        /// </summary>
        [DispId(2)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void Release();

        /// <summary>
        /// Has the same shape as Load, a short in and the component's int back. For late-bound
        /// IDispatch callers the member is identified only by DISPID 3, so renaming the managed
        /// method leaves dispatch unchanged, while changing the number does not.
        /// </summary>
        [DispId(3)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int Reload(short sDlg);

        /// <summary>
        /// Takes no input and returns the component's int without any check or caching, so each
        /// call goes to the unmanaged object again.
        /// </summary>
        [DispId(4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int GetRecCount();

        /// <summary>
        /// lRec is a 32-bit record index and sItem a 16-bit selector, and the wrapper checks
        /// neither, so any range limit comes from the component alone. pGet is marshaled as a BSTR
        /// in both directions: the caller's string goes in, and on return the variable holds the
        /// BSTR the component left, overwriting the caller's value.
        /// </summary>
        [DispId(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int GetRecItemString(int lRec, short sItem, [MarshalAs(UnmanagedType.BStr)] ref string pGet);

        /// <summary>
        /// plGet is an in/out int: its current value is passed in and the variable then holds what
        /// the component stored. The int return value is a separate result and has to be read apart
        /// from plGet.
        /// </summary>
        [DispId(6)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int GetRecItemInt(int lRec, short sItem, ref int plGet);

        /// <summary>
        /// Returns nothing, so the caller learns nothing from this call about whether the component
        /// cleared anything.
        /// </summary>
        [DispId(7)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void ResetDelInfo();

        /// <summary>
        /// pJobID has no ref, so it is marshaled in only and the component cannot change the
        /// caller's string. A null string is marshaled as a null BSTR. The int result is returned
        /// unchanged.
        /// </summary>
        [DispId(8)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int AddDelInfo([MarshalAs(UnmanagedType.BStr)] string pJobID);

        /// <summary>
        /// Takes no arguments, so whatever it works on must already be held by the unmanaged object
        /// behind this instance. Any setup calls such as AddDelInfo therefore only affect it when
        /// made on this same instance, not on a second wrapper.
        /// </summary>
        [DispId(9)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int MakeDelMission();

        /// <summary>
        /// DISPID -552 is the standard ActiveX DISPID_ABOUTBOX, the identifier containers use to
        /// show a control's About dialog.
        /// </summary>
        [DispId(-552)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void AboutBox();
    }

    /// <summary>
    /// Declares the same ten members with the same DISPIDs and signatures as SFCSLogRecvClass, but
    /// with its own CLSID and its own event interface. At the COM level the two create different
    /// unmanaged objects, so an instance of one cannot stand in for the other, and code written for
    /// one is not shared through a common managed base.
    /// </summary>
    [GuidAttribute("409A4E39-6249-43EE-AC41-D285AD07C429")]
    [ComSourceInterfacesAttribute("SFCSLib._DSFCSLogSnedEvents\0\0")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [ComImportAttribute()]
    public class SFCSLogSnedClass : _DSFCSLogSned, SFCSLogSned, _DSFCSLogSnedEvents_Event
    {
        /// <summary>
        /// Only marshals the short sDlg across; the int result is neither checked nor kept by the
        /// wrapper.
        /// </summary>
        [DispId(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int Load(short sDlg);

        /// <summary>
        /// A plain dispatch member named Release that has nothing to do with the COM reference
        /// count on this wrapper.
        /// </summary>
        [DispId(2)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void Release();

        /// <summary>
        /// Same signature as Load with DISPID 3; whatever the component does on a second load is
        /// not visible from the wrapper.
        /// </summary>
        [DispId(3)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int Reload(short sDlg);

        /// <summary>
        /// Returns the component's int directly with no arguments; nothing in the wrapper keeps it
        /// consistent with earlier calls.
        /// </summary>
        [DispId(4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int GetRecCount();

        /// <summary>
        /// The index and selector are marshaled without validation. pGet is an in/out BSTR, so the
        /// string passed in is replaced on return.
        /// </summary>
        [DispId(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int GetRecItemString(int lRec, short sItem, [MarshalAs(UnmanagedType.BStr)] ref string pGet);

        /// <summary>
        /// Writes its value through the ref int plGet and returns a separate int, so callers need
        /// both to read the outcome.
        /// </summary>
        [DispId(6)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int GetRecItemInt(int lRec, short sItem, ref int plGet);

        /// <summary>
        /// A void call with no arguments, which gives the caller no result to test.
        /// </summary>
        [DispId(7)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void ResetDelInfo();

        /// <summary>
        /// Sends one job identifier string, marshaled in only; the int the component returns comes
        /// back unchanged.
        /// </summary>
        [DispId(8)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int AddDelInfo([MarshalAs(UnmanagedType.BStr)] string pJobID);

        /// <summary>
        /// Has no parameters, so it depends entirely on state held in this instance's unmanaged
        /// object.
        /// </summary>
        [DispId(9)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int MakeDelMission();

        /// <summary>
        /// Standard DISPID_ABOUTBOX member of this control.
        /// </summary>
        [DispId(-552)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void AboutBox();
    }

    /// <summary>
    /// Binds to a different CLSID and exposes four members: a reset, an add taking a document name,
    /// a make call with no input, and AboutBox. Like the other wrappers it holds nothing on the
    /// managed side.
    /// </summary>
    [GuidAttribute("68789A01-2565-4306-9BDD-203493D6D57C")]
    [ComSourceInterfacesAttribute("SFCSLib._DSFCSPrtFileEvents\0\0")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [ComImportAttribute()]
    public class SFCSPrtFileClass : _DSFCSPrtFile, SFCSPrtFile, _DSFCSPrtFileEvents_Event
    {
        /// <summary>
        /// Void and parameterless, so nothing here reports the outcome.
        /// </summary>
        [DispId(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void ResetDocInfo();

        /// <summary>
        /// pDocName is marshaled in only as a BSTR, and a null string arrives as a null BSTR. The
        /// component's int is returned without interpretation.
        /// </summary>
        [DispId(2)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int AddDocInfo([MarshalAs(UnmanagedType.BStr)] string pDocName);

        /// <summary>
        /// Receives no arguments, so everything it uses must already be held by the unmanaged
        /// object behind this wrapper from earlier calls on it.
        /// </summary>
        [DispId(3)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int MakePrintMission();

        /// <summary>
        /// Standard ActiveX About-box entry point, DISPID -552.
        /// </summary>
        [DispId(-552)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void AboutBox();
    }

    /// <summary>
    /// Binds to its own CLSID and has the widest surface here: 13 members, including separate send
    /// and document reset/add pairs, four Make variants with different argument lists, and a
    /// SetupPrinter/TerminatePrinter pair. All data passed in stays in the one unmanaged object
    /// behind the instance.
    /// </summary>
    [GuidAttribute("D073E414-9992-4C02-9C5B-BF771408804C")]
    [ComSourceInterfacesAttribute("SFCSLib._DSFCSSendFaxEvents\0\0")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [ComImportAttribute()]
    public class SFCSSendFaxClass : _DSFCSSendFax, SFCSSendFax, _DSFCSSendFaxEvents_Event
    {
        /// <summary>
        /// Void with no arguments; it touches only this instance's unmanaged object.
        /// </summary>
        [DispId(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void ResetSendInfo();

        /// <summary>
        /// Takes twelve BSTR strings followed by three shorts, all in only, and none are checked by
        /// the wrapper. COM matches arguments by position, so swapping two of the same-typed
        /// strings still compiles and marshals without error and the values simply reach the wrong
        /// parameters.
        /// </summary>
        [DispId(2)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int AddSendInfo([MarshalAs(UnmanagedType.BStr)] string pFax, [MarshalAs(UnmanagedType.BStr)] string pCompany, [MarshalAs(UnmanagedType.BStr)] string pDivision, 
                                              [MarshalAs(UnmanagedType.BStr)] string pPosition, [MarshalAs(UnmanagedType.BStr)] string pName, [MarshalAs(UnmanagedType.BStr)] string pTitle, 
                                              [MarshalAs(UnmanagedType.BStr)] string pTelephone, [MarshalAs(UnmanagedType.BStr)] string pZipCode, [MarshalAs(UnmanagedType.BStr)] string pAddress1, 
                                              [MarshalAs(UnmanagedType.BStr)] string pAddress2, [MarshalAs(UnmanagedType.BStr)] string pFCode, [MarshalAs(UnmanagedType.BStr)] string pFreeArea, short sSpeed, 
                                              short sComp, short sEcm);

        /// <summary>
        /// Shares its name with SFCSPrtFileClass.ResetDocInfo, but each call goes to the object
        /// behind its own instance, so clearing here leaves a print-file object untouched.
        /// </summary>
        [DispId(3)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void ResetDocInfo();

        /// <summary>
        /// Passes a single in-only BSTR and returns the component's int as is.
        /// </summary>
        [DispId(4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int AddDocInfo([MarshalAs(UnmanagedType.BStr)] string pDocName);

        /// <summary>
        /// Void, so whether sParam was accepted cannot be seen from this call.
        /// </summary>
        [DispId(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void SetDocInfoParam(short sParam);

        /// <summary>
        /// Four in-only BSTR arguments, pCoverName, pUserInfo, pUserID and pAcount in that order;
        /// no document or recipient data is passed here, so that data must already be in this
        /// instance's object.
        /// </summary>
        [DispId(6)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int MakeSendMission([MarshalAs(UnmanagedType.BStr)] string pCoverName, [MarshalAs(UnmanagedType.BStr)] string pUserInfo, [MarshalAs(UnmanagedType.BStr)] string pUserID, 
                                                  [MarshalAs(UnmanagedType.BStr)] string pAcount);

        /// <summary>
        /// Takes the same twelve strings and three shorts as AddSendInfo in the same order, then
        /// two more shorts, sLine and sPriority, and a final string pTime, 18 arguments in all.
        /// Because the first 15 match, moving a call from AddSendInfo to this member means
        /// appending the three new values at the end.
        /// </summary>
        [DispId(7)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int AddSendInfoEx([MarshalAs(UnmanagedType.BStr)] string pFax, [MarshalAs(UnmanagedType.BStr)] string pCompany, [MarshalAs(UnmanagedType.BStr)] string pDivision, 
                                                [MarshalAs(UnmanagedType.BStr)] string pPosition, [MarshalAs(UnmanagedType.BStr)] string pName, [MarshalAs(UnmanagedType.BStr)] string pTitle, 
                                                [MarshalAs(UnmanagedType.BStr)] string pTelephone, [MarshalAs(UnmanagedType.BStr)] string pZipCode, [MarshalAs(UnmanagedType.BStr)] string pAddress1, 
                                                [MarshalAs(UnmanagedType.BStr)] string pAddress2, [MarshalAs(UnmanagedType.BStr)] string pFCode, [MarshalAs(UnmanagedType.BStr)] string pFreeArea, 
                                                short sSpeed, short sComp, short sEcm, short sLine, short sPriority, [MarshalAs(UnmanagedType.BStr)] string pTime);

        /// <summary>
        /// Two in-only strings, pFolder then pFileName, and an int result; the wrapper does not
        /// combine or check them.
        /// </summary>
        [DispId(8)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int SetupPrinter([MarshalAs(UnmanagedType.BStr)] string pFolder, [MarshalAs(UnmanagedType.BStr)] string pFileName);

        /// <summary>
        /// The only member here that returns a string. With PreserveSig there is no separate int
        /// status, so the returned string, converted from the component's BSTR by the marshaler, is
        /// the only output.
        /// </summary>
        [DispId(9)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [PreserveSig()]
        public virtual extern string TerminatePrinter();

        /// <summary>
        /// Matches MakeSendMission with pFontName and the short sFontSize inserted after
        /// pCoverName, six arguments in all: pCoverName, pFontName, sFontSize, pUserInfo, pUserID,
        /// pAcount.
        /// </summary>
        [DispId(10)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int MakeSendMissionEx([MarshalAs(UnmanagedType.BStr)] string pCoverName, [MarshalAs(UnmanagedType.BStr)] string pFontName, short sFontSize, 
                                                    [MarshalAs(UnmanagedType.BStr)] string pUserInfo, [MarshalAs(UnmanagedType.BStr)] string pUserID, [MarshalAs(UnmanagedType.BStr)] string pAcount);

        /// <summary>
        /// Starts with pTransFile and then takes MakeSendMissionEx's arguments through pUserID,
        /// with no pAcount at the end, so it has six arguments and not seven.
        /// </summary>
        [DispId(11)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int MakeTransFileForMailToFax([MarshalAs(UnmanagedType.BStr)] string pTransFile, [MarshalAs(UnmanagedType.BStr)] string pCoverName, 
                                                            [MarshalAs(UnmanagedType.BStr)] string pFontName, short sFontSize, [MarshalAs(UnmanagedType.BStr)] string pUserInfo, 
                                                            [MarshalAs(UnmanagedType.BStr)] string pUserID);

        /// <summary>
        /// Adds pSharedFolder in front of the six MakeSendMissionEx arguments, seven in all. Its
        /// int result is returned unchanged, like the other Make variants.
        /// </summary>
        [DispId(12)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int MakeSendMissionToSharedFolder([MarshalAs(UnmanagedType.BStr)] string pSharedFolder, [MarshalAs(UnmanagedType.BStr)] string pCoverName, 
                                                                [MarshalAs(UnmanagedType.BStr)] string pFontName, short sFontSize, [MarshalAs(UnmanagedType.BStr)] string pUserInfo, 
                                                                [MarshalAs(UnmanagedType.BStr)] string pUserID, [MarshalAs(UnmanagedType.BStr)] string pAcount);

        /// <summary>
        /// DISPID_ABOUTBOX member for the fax-send control.
        /// </summary>
        [DispId(-552)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void AboutBox();
    }

    /// <summary>
    /// Binds to its own CLSID and exposes eight members: reset/add pairs for To, Cc and attachment
    /// entries, a MakeEMailMission taking a subject and body, and AboutBox. The lists these calls
    /// work on are held only in the unmanaged object behind the instance.
    /// </summary>
    [GuidAttribute("F19C3906-E2E7-4E89-91BF-2909F8503F3B")]
    [ComSourceInterfacesAttribute("SFCSLib._DSFCSSendMailEvents\0\0")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [ComImportAttribute()]
    public class SFCSSendMailClass : _DSFCSSendMail, SFCSSendMail, _DSFCSSendMailEvents_Event
    {
        /// <summary>
        /// Void and parameterless, and it acts only on this instance's object.
        /// </summary>
        [DispId(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void ResetToInfo();

        /// <summary>
        /// One in-only BSTR per call; the wrapper does not split or check the address string.
        /// </summary>
        [DispId(2)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int AddToInfo([MarshalAs(UnmanagedType.BStr)] string pToAddress);

        /// <summary>
        /// Works like ResetToInfo but is a separate member with DISPID 3, which lets a caller
        /// target the Cc entries on their own.
        /// </summary>
        [DispId(3)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void ResetCcInfo();

        /// <summary>
        /// Passes one in-only BSTR and returns the component's int without interpretation.
        /// </summary>
        [DispId(4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int AddCcInfo([MarshalAs(UnmanagedType.BStr)] string pCcAddress);

        /// <summary>
        /// Void with no arguments; it reports no result.
        /// </summary>
        [DispId(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void ResetAttachInfo();

        /// <summary>
        /// pAttachName is passed in only and is not checked by the wrapper; any handling of the
        /// name happens in the component.
        /// </summary>
        [DispId(6)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int AddAttachInfo([MarshalAs(UnmanagedType.BStr)] string pAttachName);

        /// <summary>
        /// Takes only the subject and body, so recipients and attachments must come from earlier
        /// To, Cc and Attach calls on this same instance.
        /// </summary>
        [DispId(7)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int MakeEMailMission([MarshalAs(UnmanagedType.BStr)] string pSubject, [MarshalAs(UnmanagedType.BStr)] string pTheBody);

        /// <summary>
        /// Standard About-box entry point, DISPID -552, for the mail control.
        /// </summary>
        [DispId(-552)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern void AboutBox();
    }
}
