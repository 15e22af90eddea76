/*
 * Declares a dispatch-only COM interface with the same nine DispIds and signatures as
 * _DSFCSLogSned. That lets one calling pattern serve both: load, count records, read items per
 * record, and queue job IDs for deletion. Calls are resolved by DispId through IDispatch, so
 * renaming a member is harmless, but renumbering one sends calls to a different component method.
 */
namespace SFCSLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("59E3A4A5-0915-42A7-9110-33CEC34ABE06"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
    public interface _DSFCSLogRecv
    {
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(1)]
        int Load(short sDlg);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(2)]
        void Release();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(3)]
        int Reload(short sDlg);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(4)]
        int GetRecCount();
        /// <summary>
        /// lRec and sItem are passed through unchanged, and this interface does no range checking.
        /// GetRecCount is the only bound it exposes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(5)]
        int GetRecItemString(int lRec, short sItem, [MarshalAs(UnmanagedType.BStr)] ref string pGet);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(6)]
        int GetRecItemInt(int lRec, short sItem, ref int plGet);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(7)]
        void ResetDelInfo();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(8)]
        int AddDelInfo([MarshalAs(UnmanagedType.BStr)] string pJobID);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(9)]
        int MakeDelMission();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(-552)]
        void AboutBox();
    }
}
