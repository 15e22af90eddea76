/*
 * Declares the dispatch interface a caller uses to reach the SFCS environment control, with one
 * member per DispId and no bodies of its own; the interop runtime turns each call into a call on
 * the control. Most members return an int result, and the string lookups hand their answer back
 * through a ref string parameter rather than as the return value.
 */
namespace SFCSLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// GuidAttribute holds the IID the runtime asks the control for. InterfaceIsIDispatch sends
    /// every call through IDispatch::Invoke with the member's DispId instead of a vtable slot, so
    /// the order of members here does not matter, but each DispId must match the control's.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("B53308B5-639F-4983-8B18-00D3115C5F1D")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DSFCSEnv
    {
        [DispId(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        int CheckInstall();

        [DispId(2)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        int CheckSubFolder(int lMode);

        [DispId(3)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        int CheckServiceStatus();

        /// <summary>
        /// The ref BStr parameter is in and out: the caller's string is marshalled in and replaced
        /// by the one the control returns. GetCtrlFolder, GetDataFolder, GetSubFolder,
        /// GetViewerFolder and GetRunInfoString follow the same pattern.
        /// </summary>
        [DispId(4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        int GetSfcsFolder([MarshalAs(UnmanagedType.BStr)] ref string pGet);

        [DispId(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        int GetCtrlFolder([MarshalAs(UnmanagedType.BStr)] ref string pGet);

        [DispId(6)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        int GetDataFolder([MarshalAs(UnmanagedType.BStr)] ref string pGet);

        [DispId(7)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        int GetSubFolder(int lMode, [MarshalAs(UnmanagedType.BStr)] ref string pGet);

        [DispId(8)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        int GetRunInfoString([MarshalAs(UnmanagedType.BStr)] string pSection, [MarshalAs(UnmanagedType.BStr)] string pKey, [MarshalAs(UnmanagedType.BStr)] string pDefault, 
                              [MarshalAs(UnmanagedType.BStr)] ref string pGet);

        /// <summary>
        /// Unlike GetRunInfoString, this one gives its value as the method's result, with lDefault
        /// passed in, rather than through a ref parameter.
        /// </summary>
        [DispId(9)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        int GetRunInfoInt([MarshalAs(UnmanagedType.BStr)] string pSection, [MarshalAs(UnmanagedType.BStr)] string pKey, int lDefault);

        [DispId(10)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        int GetViewerFolder([MarshalAs(UnmanagedType.BStr)] ref string pGet);

        [DispId(11)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void ResetChgLineInfo();

        [DispId(12)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        int AddChgLineInfo(short sLine, short sSend, short sReceive);

        [DispId(13)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        int MakeChgLineMission();

        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX that ActiveX controls use for their About
        /// box.
        /// </summary>
        [DispId(-552)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void AboutBox();
    }
}
