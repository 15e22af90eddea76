/*
 * Exposes a COM control to .NET code. STARFAXClass ties each managed method and property to a
 * dispatch identifier, so calls go straight to the created COM object, and it declares three
 * events against a source interface named in its attributes. _DSFW95Events_EventProvider
 * implements those events itself: it finds the connection point on an IConnectionPointContainer
 * only when first needed. It then advises one _DSFW95Events_SinkHelper per subscribed handler, and
 * each helper forwards only its own delegate. The connection point, helper list and cookies are
 * shared state guarded by a monitor on the provider, and the connection point is released once its
 * last helper is removed.
 */
#pragma warning disable 1591

namespace SFW95Lib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// The class is ComImport with this GUID as its class identifier, so constructing it asks COM
    /// to create that class. None of the extern members has a managed body; the runtime forwards
    /// each call to the COM object. The source-interfaces string lists event interface names
    /// separated by a null character and closed by a double null, here with a single entry. The
    /// type library flags mark the class as creatable and as a control.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("682EA883-92C3-11CF-85CD-0000E8CD7025")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [ComSourceInterfacesAttribute("SFW95Lib._DSFW95Events\0\0")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    public class STARFAXClass : _DSFW95, STARFAX, _DSFW95Events_Event {
        
        // _DSFW95
        
        [DispIdAttribute(39)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short MonExit();
        
        /// <summary>
        /// The returned BSTR is marshalled into a new managed string. The DispIdAttribute value,
        /// not the declaration order, ties each member to its COM counterpart, which is why the
        /// numbers here run 39, 38, 40, 19 out of sequence.
        /// </summary>
        [DispIdAttribute(38)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetPrnPort();
        
        /// <summary>
        /// Both arguments travel as BSTRs. The format DateTime must have is decided by the
        /// component, and the short result is whatever status it reports; nothing in managed code
        /// checks it.
        /// </summary>
        [DispIdAttribute(40)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short Dial([MarshalAs(UnmanagedType.BStr)] string TelNumber, [MarshalAs(UnmanagedType.BStr)] string DateTime);
        
        /// <summary>
        /// mode is a 16-bit value, so callers holding an int must narrow it into the range -32768
        /// to 32767 before the call.
        /// </summary>
        [DispIdAttribute(19)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short MonExec(short mode);
        
        /// <summary>
        /// All four parameters are strings, so swapping FileName and TelNumber still compiles; call
        /// sites must keep this exact order. FaxRecv at 27 and FaxSendEx at 48 use the same
        /// four-string shape.
        /// </summary>
        [DispIdAttribute(20)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short FaxSend([MarshalAs(UnmanagedType.BStr)] string SendName, [MarshalAs(UnmanagedType.BStr)] string FileName, [MarshalAs(UnmanagedType.BStr)] string TelNumber, [MarshalAs(UnmanagedType.BStr)] string DateTime);
        
        /// <summary>
        /// The short result can report at most 32767. QueRead and QueReadEx both take a short
        /// index, which matches this range.
        /// </summary>
        [DispIdAttribute(21)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short QueCount();
        
        /// <summary>
        /// This member takes a short, while QueDeleteEx at 49 takes an int. The two are separate
        /// dispatch members, so one cannot stand in for the other.
        /// </summary>
        [DispIdAttribute(22)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short QueDelete(short nQue);
        
        /// <summary>
        /// Returns only a short status, so any detail about an entry has to come from the read-only
        /// properties further down.
        /// </summary>
        [DispIdAttribute(23)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short QueRead(short nQue);
        
        /// <summary>
        /// Like QueCount, the result is capped by the short return type; LogRead and LogReadEx take
        /// a short index to match.
        /// </summary>
        [DispIdAttribute(24)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short LogCount();
        
        /// <summary>
        /// Takes a short, while LogDeleteEx at 51 takes an int identifier under its own dispatch
        /// id.
        /// </summary>
        [DispIdAttribute(25)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short LogDelete(short nLog);
        
        [DispIdAttribute(26)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short LogRead(short nLog);
        
        /// <summary>
        /// Has the same parameter order as FaxSend, and all four are BSTR strings, so positional
        /// mistakes are not caught at compile time.
        /// </summary>
        [DispIdAttribute(27)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short FaxRecv([MarshalAs(UnmanagedType.BStr)] string RecvName, [MarshalAs(UnmanagedType.BStr)] string FileName, [MarshalAs(UnmanagedType.BStr)] string TelNumber, [MarshalAs(UnmanagedType.BStr)] string DateTime);
        
        [DispIdAttribute(28)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short MonStatus();
        
        /// <summary>
        /// A null FileName is marshalled as a null BSTR. How the component reacts to that is not
        /// decided in this code.
        /// </summary>
        [DispIdAttribute(29)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short FileCheck([MarshalAs(UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// RingCount is passed through as a short with no range check on the managed side.
        /// </summary>
        [DispIdAttribute(30)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short SetupAutoRecv(short RingCount);
        
        [DispIdAttribute(31)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short SetupSendRetry(short RetryCount);
        
        [DispIdAttribute(32)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short FaxBreak();
        
        /// <summary>
        /// Both strings are marshalled as BSTRs. TerminatePrinter at 34 and TerminatePrinterEx at
        /// 46 are separate members that take no argument and a short Command respectively.
        /// </summary>
        [DispIdAttribute(33)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short SetupPrinter([MarshalAs(UnmanagedType.BStr)] string FileName, [MarshalAs(UnmanagedType.BStr)] string DocName);
        
        [DispIdAttribute(34)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short TerminatePrinter();
        
        /// <summary>
        /// Returns void, so there is no status to inspect. EventCheckEnd at dispatch id 36 is the
        /// matching void call.
        /// </summary>
        [DispIdAttribute(35)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void EventCheckStart();
        
        [DispIdAttribute(36)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void EventCheckEnd();
        
        /// <summary>
        /// FindFlag is a short passed as is; the returned BSTR becomes a new managed string on
        /// every call.
        /// </summary>
        [DispIdAttribute(37)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetPrnName(short FindFlag);
        
        [DispIdAttribute(41)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short MonControl(short Command);
        
        /// <summary>
        /// Returns a 32-bit int, the same width RouteName accepts as RouteNumber.
        /// </summary>
        [DispIdAttribute(42)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int DefaultRoute();
        
        [DispIdAttribute(43)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string RouteName(int RouteNumber);
        
        /// <summary>
        /// GetFaxRoute returns a string and SetFaxRoute at 45 takes one, so a value read here can
        /// be passed back unchanged.
        /// </summary>
        [DispIdAttribute(44)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFaxRoute();
        
        [DispIdAttribute(45)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetFaxRoute([MarshalAs(UnmanagedType.BStr)] string FaxRoute);
        
        [DispIdAttribute(46)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short TerminatePrinterEx(short Command);
        
        [DispIdAttribute(47)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short ChangePrnColor(short ColorMode);
        
        [DispIdAttribute(48)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short FaxSendEx([MarshalAs(UnmanagedType.BStr)] string SendName, [MarshalAs(UnmanagedType.BStr)] string FileName, [MarshalAs(UnmanagedType.BStr)] string TelNumber, [MarshalAs(UnmanagedType.BStr)] string DateTime);
        
        [DispIdAttribute(49)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short QueDeleteEx(int lDocID);

        /// <summary>
        /// Returns an int rather than the short that QueRead returns. QueDeleteEx takes an int as
        /// well, so a value read here fits its parameter without narrowing.
        /// </summary>
        [DispIdAttribute(50)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int QueReadEx(short nQue);

        [DispIdAttribute(51)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short LogDeleteEx(int lDocID);
        
        /// <summary>
        /// Returns an int like QueReadEx. The existing note above the properties ties the Log*
        /// properties to the entry this call read last.
        /// </summary>
        [DispIdAttribute(52)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int LogReadEx(short nLog);
        
        /// <summary>
        /// Takes eight arguments of mixed types. A positional call must keep StartTime and FinTime
        /// between TimDesMode and IntStransMode, and the two trailing flags are shorts, not
        /// strings.
        /// </summary>
        [DispIdAttribute(53)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short FaxSendPlus([MarshalAs(UnmanagedType.BStr)] string SendName, [MarshalAs(UnmanagedType.BStr)] string FileName, [MarshalAs(UnmanagedType.BStr)] string TelNumber, short TimDesMode, [MarshalAs(UnmanagedType.BStr)] string StartTime, [MarshalAs(UnmanagedType.BStr)] string FinTime, short IntStransMode, short ErrStransMode);
        
        /// <summary>
        /// -552 is the standard OLE dispatch identifier for a control's about box, which is why it
        /// breaks the positive numbering.
        /// </summary>
        [DispIdAttribute(-552)]
        [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
        
        // Read-only properties of the entry last read by LogReadEx or QueReadEx.
        
        [DispIdAttribute(1)]
        public virtual extern short LogType { [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [DispIdAttribute(1)] get; }
        
        [DispIdAttribute(2)]
        public virtual extern short LogResult { [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [DispIdAttribute(2)] get; }
        
        /// <summary>
        /// Each string getter marshals a BSTR, so every read is a separate COM call that allocates
        /// a new managed string; read once into a local when the value is used repeatedly.
        /// </summary>
        [DispIdAttribute(3)]
        public virtual extern string LogDateTime { [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [DispIdAttribute(3)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispIdAttribute(4)]
        public virtual extern string LogSendName { [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [DispIdAttribute(4)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispIdAttribute(5)]
        public virtual extern string LogTelNumber { [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [DispIdAttribute(5)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispIdAttribute(6)]
        public virtual extern string LogFileName { [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [DispIdAttribute(6)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        /// <summary>
        /// The Que* getters use dispatch ids 7 to 10, right after the Log* ids 1 to 6; the ids, not
        /// the names, select the COM property.
        /// </summary>
        [DispIdAttribute(7)]
        public virtual extern string QueDateTime { [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [DispIdAttribute(7)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispIdAttribute(8)]
        public virtual extern string QueSendName { [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [DispIdAttribute(8)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispIdAttribute(9)]
        public virtual extern string QueTelNumber { [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [DispIdAttribute(9)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispIdAttribute(10)]
        public virtual extern string QueFileName { [MethodImplAttribute(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [DispIdAttribute(10)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        // _DSFW95Events_Event
        
        public virtual extern event _DSFW95Events_QueRenewalEventHandler QueRenewal;
        
        public virtual extern event _DSFW95Events_LogRenewalEventHandler LogRenewal;
        
        /// <summary>
        /// EndConnection is the only one of the three events whose handler receives a value, an int
        /// passed to the delegate as is.
        /// </summary>
        public virtual extern event _DSFW95Events_EndConnectionEventHandler EndConnection;
    }
    
    /// <summary>
    /// One instance is advised to the connection point per subscribed handler, and the provider
    /// fills just one of its delegate slots. The source may call every advised helper for each
    /// event, so each helper forwards only the event it was created for. FHidden keeps the type out
    /// of type library browsing.
    /// </summary>
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed class _DSFW95Events_SinkHelper : _DSFW95Events
    {
        
        /// <summary>
        /// Holds the cookie returned by Advise. The remove_* methods pass it to Unadvise to detach
        /// exactly this helper.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The provider sets exactly one of the three delegate fields on each helper it creates;
        /// the other two stay null.
        /// </summary>
        public _DSFW95Events_QueRenewalEventHandler m_QueRenewalDelegate;
        
        public _DSFW95Events_LogRenewalEventHandler m_LogRenewalDelegate;
        
        public _DSFW95Events_EndConnectionEventHandler m_EndConnectionDelegate;
        
        /// <summary>
        /// The null check turns calls for events this helper was not created for into silent
        /// no-ops.
        /// </summary>
        public void QueRenewal()
        {
            if ((this.m_QueRenewalDelegate != null))
            {
                this.m_QueRenewalDelegate();
            }
        }
        
        public void LogRenewal()
        {
            if ((this.m_LogRenewalDelegate != null))
            {
                this.m_LogRenewalDelegate();
            }
        }
        
        /// <summary>
        /// nRetCode is handed to the delegate unchanged; no value is interpreted here.
        /// </summary>
        public void EndConnection(int nRetCode)
        {
            if ((this.m_EndConnectionDelegate != null))
            {
                this.m_EndConnectionDelegate(nRetCode);
            }
        }
        
        /// <summary>
        /// The constructor is internal, so only this assembly creates helpers. Fields start at
        /// their defaults until the provider fills the cookie and one delegate after Advise.
        /// </summary>
        internal _DSFW95Events_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_QueRenewalDelegate = null;
            this.m_LogRenewalDelegate = null;
            this.m_EndConnectionDelegate = null;
        }
    }
    
    internal sealed partial class _DSFW95Events_EventProvider : _DSFW95Events_Event, IDisposable
    {
        
        /// <summary>
        /// Set once by the constructor and never changed. Init queries it each time the connection
        /// point has to be found again.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Null before the first add and again after the last removal; the remove_* methods treat
        /// null as nothing subscribed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null marks the lazy state: each add_* calls Init when it is null, and a removal that
        /// empties the list releases it and nulls it again.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// If FindConnectionPoint throws, neither field is set, so the next add retries Init.
        /// Recreating the list here means it exists whenever the connection point does.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            // The GUID is built from its integer parts rather than parsed from text. It must match
            // the events interface the object exposes, or FindConnectionPoint fails.
            System.Guid eventsGuid = new System.Guid(0xa7e33dea, 0xb7cd, 0x11cf, 0x85, 0xcd, 0, 0, 0xe8, 0xcd, 0x70, 0x25);
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out pConnectionPoint);
            this.m_ConnectionPoint = pConnectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Each call advises a new helper. Adding the same handler twice therefore gives two
        /// connections, two invocations per event, and needs two removals.
        /// </summary>
        public void add_QueRenewal(_DSFW95Events_QueRenewalEventHandler handler)
        {
            // Locking on this serializes every add and remove across all three events, because
            // they share the connection point and the helper list.
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _DSFW95Events_SinkHelper helper = new _DSFW95Events_SinkHelper();
                int cookie = 0;
                // Advise runs before the helper is stored, so if it throws, the list stays as it
                // was and no cookie is recorded.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_QueRenewalDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Scans from the front and removes only the first helper whose QueRenewal delegate equals
        /// handler. Delegate equality compares target and method, so an equal but separately
        /// created delegate still matches. A handler that was never added, or a call made when
        /// nothing is subscribed, changes nothing.
        /// </summary>
        public void remove_QueRenewal(_DSFW95Events_QueRenewalEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    // count is read before RemoveAt, so count == 1 below means the list held one
                    // helper and is now empty. With helpers [A, B], removing A sees count 2 and
                    // keeps the connection point; removing B later sees count 1 and tears
                    // everything down.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            _DSFW95Events_SinkHelper helper = ((_DSFW95Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_QueRenewalDelegate != null) 
                                        && helper.m_QueRenewalDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // Unadvise uses the cookie recorded by the matching add, which
                                // detaches only this helper's connection.
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if ((count == 1))
                                {
                                    // Releasing and nulling the connection point lets the next add
                                    // call Init again to fetch a fresh one.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // break stops after the first match, so other helpers holding an
                                // equal delegate stay connected.
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Follows the same steps as add_QueRenewal but stores the handler in the LogRenewal slot.
        /// Helpers for all three events share one list and one connection point.
        /// </summary>
        public void add_LogRenewal(_DSFW95Events_LogRenewalEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _DSFW95Events_SinkHelper helper = new _DSFW95Events_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_LogRenewalDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Compares only LogRenewal slots, so helpers created for the other two events are never
        /// matched here even if they wrap the same target.
        /// </summary>
        public void remove_LogRenewal(_DSFW95Events_LogRenewalEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            _DSFW95Events_SinkHelper helper = ((_DSFW95Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_LogRenewalDelegate != null) 
                                        && helper.m_LogRenewalDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // count covers helpers of all three events, so the connection
                                // point is released only when the last subscription of any kind
                                // goes.
                                if ((count == 1))
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Follows the same steps as the other add methods and stores the handler in the
        /// EndConnection slot, whose delegate takes the int argument.
        /// </summary>
        public void add_EndConnection(_DSFW95Events_EndConnectionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _DSFW95Events_SinkHelper helper = new _DSFW95Events_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_EndConnectionDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Like the other removals, it detaches only the first helper whose EndConnection delegate
        /// equals handler.
        /// </summary>
        public void remove_EndConnection(_DSFW95Events_EndConnectionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            _DSFW95Events_SinkHelper helper = ((_DSFW95Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((helper.m_EndConnectionDelegate != null) 
                                        && helper.m_EndConnectionDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // As in the other removals, this count is taken before RemoveAt
                                // and spans all event kinds.
                                if ((count == 1))
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The cast throws InvalidCastException if container does not implement
        /// IConnectionPointContainer. No connection point is looked up until the first handler is
        /// added.
        /// </summary>
        public _DSFW95Events_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Looks up a non-public instance Finalize through reflection and invokes it on this
        /// object. SuppressFinalize then keeps the garbage collector from running it a second time.
        /// </summary>
        public void Dispose()
        {
            this.GetType().GetMethod("Finalize", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
#pragma warning restore 1591
