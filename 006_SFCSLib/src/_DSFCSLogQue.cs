/*
 * Declares a dispatch-only COM interface for reading and deleting records held by a component.
 * Load and Reload take a short, GetRecCount returns a count, and the GetRec getters read one item
 * of one record into a ref argument. Deletion is expressed through ResetDelInfo, AddDelInfo with a
 * job ID string, and MakeDelMission. The interface stores nothing, so any list those calls build
 * lives in the COM object.
 */
namespace SFCSLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("06158AA7-4ACD-4B7B-AC50-2BBC2968A5E4"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
    public interface _DSFCSLogQue
    {
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(1)]
        int Load(short sDlg);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(2)]
        void Release();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(3)]
        int Reload(short sDlg);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(4)]
        int GetRecCount();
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
        /// <summary>
        /// This member sits at DispId 10, beyond the nine members that share DispIds and signatures
        /// with _DSFCSLogRecv and _DSFCSLogSned. The status is written into plGetStatus through the
        /// ref argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(10)]
        int GetRecComStatus(int lRec, ref int plGetStatus);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(-552)]
        void AboutBox();
    }
}
