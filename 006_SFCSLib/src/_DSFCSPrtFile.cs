/*
 * Declares a dispatch-only COM interface shaped as a document list. ResetDocInfo takes nothing,
 * AddDocInfo sends one document name as a BSTR, and MakePrintMission takes nothing and returns an
 * int.
 */
namespace SFCSLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("722A433F-4DF8-4AF1-928D-FF54DE010F5F"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
    public interface _DSFCSPrtFile
    {
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(1)]
        void ResetDocInfo();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(2)]
        int AddDocInfo([MarshalAs(UnmanagedType.BStr)] string pDocName);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(3)]
        int MakePrintMission();
        /// <summary>
        /// DispId -552 is the standard ActiveX about-box dispatch ID, so this call shows the
        /// control's own about dialog.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(-552)]
        void AboutBox();
    }
}
