/*
 * Declares a dispatch-only COM interface for assembling an e-mail job in a component. Three
 * Reset/Add pairs handle To addresses, Cc addresses and attachment names, and each Add sends one
 * BSTR and returns an int. MakeEMailMission passes the subject and body, and the interface itself
 * stores nothing.
 */
namespace SFCSLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("74EEFEC5-A6F5-4E12-8927-3B19947EFC50"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
    public interface _DSFCSSendMail
    {
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(1)]
        void ResetToInfo();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(2)]
        int AddToInfo([MarshalAs(UnmanagedType.BStr)] string pToAddress);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(3)]
        void ResetCcInfo();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(4)]
        int AddCcInfo([MarshalAs(UnmanagedType.BStr)] string pCcAddress);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(5)]
        void ResetAttachInfo();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(6)]
        int AddAttachInfo([MarshalAs(UnmanagedType.BStr)] string pAttachName);
        /// <summary>
        /// Only the subject and body are passed here. The To, Cc and attachment entries are not
        /// arguments, so they must already be held by the component from the earlier Add calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(7)]
        int MakeEMailMission([MarshalAs(UnmanagedType.BStr)] string pSubject, [MarshalAs(UnmanagedType.BStr)] string pTheBody);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(-552)]
        void AboutBox();
    }
}
