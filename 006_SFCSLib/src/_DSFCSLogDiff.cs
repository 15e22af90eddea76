/*
 * Declares a dispatch-only COM interface for reading send and receive notification data from a
 * component. Two calls return ints, the per-item getters fill a caller's string or int by
 * reference, and two more hand back a job ID string. Calls travel through IDispatch by DispId, so
 * those numbers, not the member names or their order, must match the component's type library.
 */
namespace SFCSLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("EAB19EB2-D5F3-4FA8-A166-C1BD8E0BF705")]
    public interface _DSFCSLogDiff
    {
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(1)]
        int GetRecvAddNoti();

        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(2)]
        int GetRecvRecItemString(short sItem, [MarshalAs(UnmanagedType.BStr)] ref string pGet);

        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(3)]
        int GetRecvRecItemInt(short sItem, ref int plGet);

        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(4)]
        int GetSendAddNoti();

        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(5)]
        int GetSendRecItemString(short sItem, [MarshalAs(UnmanagedType.BStr)] ref string pGet);

        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(6)]
        int GetSendRecItemInt(short sItem, ref int plGet);

        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(7)]
        int GetRecvDelNoti([MarshalAs(UnmanagedType.BStr)] ref string pGetJobID);

        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(8)]
        int GetSendDelNoti([MarshalAs(UnmanagedType.BStr)] ref string pGetJobID);

        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(-552)]
        void AboutBox();
    }
}
