/*
 * Declares a dispatch-only COM interface whose members match _DSFCSLogRecv one for one, DispIds 1
 * to 9 plus AboutBox. The component does the loading, counting, reading and deletion queuing
 * behind them. Because dispatch calls are matched by DispId, the numbers here must agree with the
 * component's type library, while member order in this declaration does not matter.
 */
namespace SFCSLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden), Guid("0912EA94-EADD-4314-9915-C23ADDC24EAE"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DSFCSLogSned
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
        /// pGet is passed by ref as a BSTR. The caller's string goes in, and whatever the component
        /// writes replaces it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(5)]
        int GetRecItemString(int lRec, short sItem, [MarshalAs(UnmanagedType.BStr)] ref string pGet);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(6)]
        int GetRecItemInt(int lRec, short sItem, ref int plGet);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(7)]
        void ResetDelInfo();
        /// <summary>
        /// pJobID is sent by value. A null string reaches the component as a null BSTR rather than
        /// an empty one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(8)]
        int AddDelInfo([MarshalAs(UnmanagedType.BStr)] string pJobID);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(9)]
        int MakeDelMission();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(-552)]
        void AboutBox();
    }
}
