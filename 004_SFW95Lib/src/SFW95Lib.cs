/*
 * Declares the managed view of a COM control's dispatch interface and its event interface so .NET
 * code can call the control through late-bound IDispatch calls. _DSFW95 carries the outgoing
 * calls: dialing, sending and receiving by file name and telephone number, printer setup, log and
 * queue access, routing and monitor commands, plus read-only log and queue properties.
 * _DSFW95Events lists three notifications, and the three delegates mirror their signatures so
 * managed handlers can be attached to them. Every member is bound by its DispId, so those numbers
 * must match the control's own type library.
 */
namespace SFW95Lib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComVisible(false) keeps this delegate out of COM export; its single int parameter mirrors
    /// EndConnection in _DSFW95Events, so the two signatures must stay identical.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DSFW95Events_EndConnectionEventHandler(int nRetCode);

    /// <summary>
    /// Parameterless, matching LogRenewal (dispatch id 2) in the event interface; keep both
    /// signatures in step.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DSFW95Events_LogRenewalEventHandler();

    /// <summary>
    /// Parameterless, matching QueRenewal (dispatch id 1) in the event interface.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DSFW95Events_QueRenewalEventHandler();

    /// <summary>
    /// FHidden hides this interface in type-library browsers. Because it is a pure dispatch
    /// interface, the runtime routes each call through IDispatch::Invoke by DispId. Member order
    /// here therefore carries no meaning, but every DispId must equal the control's.
    /// </summary>
    [ComImport, Guid("A7E33DE9-B7CD-11CF-85CD-0000E8CD7025"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DSFW95
    {
        /// <summary>
        /// -552 is the standard dispatch id reserved for an about box, not a number specific to
        /// this control.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-552)]
        void AboutBox();
        /// <summary>
        /// short maps to a 16-bit integer both ways, so any argument or result is limited to
        /// -32768..32767.
        /// </summary>
        [DispId(47), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short ChangePrnColor([In] short ColorMode);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(42)]
        int DefaultRoute();
        /// <summary>
        /// Both strings are marshalled as BSTRs, and a null managed string becomes a null BSTR; how
        /// the control treats that is up to the control.
        /// </summary>
        [DispId(40), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short Dial([In, MarshalAs(UnmanagedType.BStr)] string TelNumber, [MarshalAs(UnmanagedType.BStr), In] string DateTime);
        /// <summary>
        /// Declared before EventCheckStart yet it has the higher id (36 against 35); only the
        /// DispId decides which control method runs.
        /// </summary>
        [DispId(36), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void EventCheckEnd();
        [DispId(35), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void EventCheckStart();
        [DispId(32), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short FaxBreak();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(27)]
        short FaxRecv([MarshalAs(UnmanagedType.BStr), In] string RecvName, [In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string TelNumber, [MarshalAs(UnmanagedType.BStr), In] string DateTime);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(20)]
        short FaxSend([In, MarshalAs(UnmanagedType.BStr)] string SendName, [In, MarshalAs(UnmanagedType.BStr)] string FileName, [MarshalAs(UnmanagedType.BStr), In] string TelNumber, [MarshalAs(UnmanagedType.BStr), In] string DateTime);
        [DispId(48), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short FaxSendEx([MarshalAs(UnmanagedType.BStr), In] string SendName, [In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string TelNumber, [MarshalAs(UnmanagedType.BStr), In] string DateTime);
        /// <summary>
        /// Shares the first three string parameters with FaxSend and FaxSendEx. The single DateTime
        /// string is replaced by TimDesMode, the StartTime and FinTime strings, and two short mode
        /// values, passed in that order.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(53)]
        short FaxSendPlus([In, MarshalAs(UnmanagedType.BStr)] string SendName, [In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, MarshalAs(UnmanagedType.BStr)] string TelNumber, short TimDesMode, [MarshalAs(UnmanagedType.BStr), In] string StartTime, [In, MarshalAs(UnmanagedType.BStr)] string FinTime, short IntStransMode, short ErrStransMode);
        [DispId(29), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short FileCheck([MarshalAs(UnmanagedType.BStr), In] string FileName);
        /// <summary>
        /// The marshaller copies the returned BSTR into a managed string and releases the native
        /// one, so callers have nothing to free.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(44), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        string GetFaxRoute();
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(37), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        string GetPrnName([In] short FindFlag);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(38), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        string GetPrnPort();
        [DispId(24), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short LogCount();
        [DispId(25), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short LogDelete([In] short nLog);
        /// <summary>
        /// Takes a 32-bit id where LogDelete takes a 16-bit position. The two values are not
        /// interchangeable; for example, an id of 40000 cannot be passed to LogDelete at all.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(51)]
        short LogDeleteEx([In] int lDocID);
        [DispId(26), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short LogRead([In] short nLog);
        /// <summary>
        /// Takes a 16-bit position like LogRead but returns a 32-bit int, the reverse of
        /// LogDeleteEx's types.
        /// </summary>
        [DispId(52), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int LogReadEx([In] short nLog);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(41)]
        short MonControl([In] short Command);
        [DispId(19), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short MonExec([In] short mode);
        [DispId(39), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short MonExit();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(28)]
        short MonStatus();
        [DispId(21), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short QueCount();
        /// <summary>
        /// Same split as the log pair: this variant takes a 32-bit id, while QueDelete below takes
        /// a 16-bit position.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(49)]
        short QueDeleteEx([In] int lDocID);
        [DispId(22), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short QueDelete([In] short nQue);
        [DispId(23), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short QueRead([In] short nQue);
        /// <summary>
        /// Returns a 32-bit int where QueRead returns a short, though both take the same 16-bit
        /// position.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(50)]
        int QueReadEx([In] short nQue);
        /// <summary>
        /// Takes the route as a BSTR and returns nothing, unlike GetFaxRoute, which returns one.
        /// </summary>
        [DispId(45), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SetFaxRoute([In, MarshalAs(UnmanagedType.BStr)] string FaxRoute);
        /// <summary>
        /// The count is passed as a 16-bit short, so values above 32767 cannot be expressed.
        /// </summary>
        [DispId(30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short SetupAutoRecv([In] short RingCount);
        [DispId(33), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short SetupPrinter([In, MarshalAs(UnmanagedType.BStr)] string FileName, [MarshalAs(UnmanagedType.BStr), In] string DocName);
        [DispId(31), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short SetupSendRetry([In] short RetryCount);
        /// <summary>
        /// The route number is a 32-bit int, the same type DefaultRoute returns.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(43), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        string RouteName([In] int RouteNumber);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(34)]
        short TerminatePrinter();
        /// <summary>
        /// Unlike TerminatePrinter, this takes a 16-bit Command argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(46)]
        short TerminatePrinterEx([In] short Command);
        /// <summary>
        /// Read-only properties describing the entry last read by LogReadEx or QueReadEx.
        /// </summary>
        [DispId(1)]
        short LogType { [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Each getter carries the same DispId as its property, so the runtime issues a
        /// property-get Invoke for that id. No setter is declared, so managed code cannot write
        /// these values.
        /// </summary>
        [DispId(2)]
        short LogResult { [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// String getters return BSTRs that the marshaller converts to managed strings and
        /// releases.
        /// </summary>
        [DispId(3)]
        string LogDateTime { [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(4)]
        string LogSendName { [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(5)]
        string LogTelNumber { [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(6)]
        string LogFileName { [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(7)]
        string QueDateTime { [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(8)]
        string QueSendName { [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(9)]
        string QueTelNumber { [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(10)]
        string QueFileName { [DispId(10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    }

    /// <summary>
    /// The control calls out through this interface, so a managed sink implements these members.
    /// Incoming Invoke calls are matched by DispId, and the GUID is what a connection point is
    /// found by.
    /// </summary>
    [ComImport, Guid("A7E33DEA-B7CD-11CF-85CD-0000E8CD7025"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DSFW95Events
    {
        /// <summary>
        /// nRetCode arrives as a 32-bit value, the same type
        /// _DSFW95Events_EndConnectionEventHandler takes.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void EndConnection(int nRetCode);
        /// <summary>
        /// Both renewal notifications carry no arguments, so a handler only learns that the log or
        /// queue changed and must read it again through the _DSFW95 methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void LogRenewal();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void QueRenewal();
    }
}
