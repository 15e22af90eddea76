/*
 * Declares the managed binding for a COM automation component whose members inspect, convert,
 * combine and scan document image files and build cover pages. Calls go through a runtime callable
 * wrapper, which turns each one into an IDispatch Invoke using the member's DispId. Strings are
 * marshaled as BSTRs, and in/out parameters are copied to the component and back. Some members
 * take no file list or user data, so the combine and cover steps rely on state that earlier calls
 * left inside the same component instance. Results come back as raw short or int values, and their
 * meaning is defined by the component.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace SFWDOCLib
{
    /// <summary>
    /// Dispatch-only interface: every call is routed by DispId and not by vtable slot.
    /// Members can be reordered here without effect, but a DispId must never change or the wrong
    /// component method runs.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [global::System.Runtime.InteropServices.Guid("6FA87E05-8B0E-4FBF-AB5C-8BD3CB37413D")]
    [global::System.Runtime.InteropServices.InterfaceType(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DSfwDoc
    {
        /// <summary>
        /// FileName is input only, but TiffComp is in/out: the caller's current value is sent to
        /// the component and then replaced by whatever it writes back, so initialize it before the
        /// call. The result is a 16-bit short.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1)]
        short GetFileType([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string FileName, [In] [Out] ref short TiffComp);

        /// <summary>
        /// The count comes back as a 16-bit short, so it can only range from -32768 to 32767. How
        /// zero or negative values are read is up to the component.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(2)]
        short GetFilePageCnt([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string FileName);

        /// <summary>
        /// Page uses the same 16-bit type as the count from GetFilePageCnt, so that value can be
        /// used as a page bound without casting. The five ref parameters carry the page's color,
        /// size and resolution back to the caller. Width, Height and the two resolutions are 32-bit
        /// ints.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(3)]
        int GetPageInfo([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string FileName, [In] short Page, [In] [Out] ref short Color, [In] [Out] ref int Width, [In] [Out] ref int Height, [In] [Out] ref int ResoX, [In] [Out] ref int ResoY);

        /// <summary>
        /// Takes only the file name and reports through a 32-bit int. Unlike GetFileType and
        /// GetFilePageCnt, the status here is not a short, so callers must not assume one result
        /// width across members.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(4)]
        int CheckStarfaxDocFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string FileName);

        /// <summary>
        /// The answer arrives as a 32-bit int, not a Boolean.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(5)]
        int IsCoverColor([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string CoverName);

        /// <summary>
        /// Dispatch passes arguments by position. Mode, Page, Jquality and Dlg are all shorts, so
        /// swapping two of them here would still compile but would hand each value to the wrong
        /// component parameter.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(6)]
        int ConvertStarFaxFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string ExiFileName, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string NewFileName, [In] short Mode, [In] short Page, [In] short Jquality, [In] short Dlg);

        /// <summary>
        /// Takes no arguments and returns nothing, so its only effect is on state held inside the
        /// component. It pairs with AddCombineStarFaxList and CombineStarFaxFile below.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(7)]
        void ResetCombineStarFaxList();

        /// <summary>
        /// Adds one file name per call. CombineStarFaxFile receives no file list, so names added
        /// here must stay inside the component until that call. All three calls must therefore go
        /// through the same COM object reference.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(8)]
        int AddCombineStarFaxList([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string AddFileName);

        /// <summary>
        /// Takes only the output name and the same trailing Mode, Jquality and Dlg shorts as
        /// ConvertStarFaxFile, with no Page. Its inputs are whatever the component has gathered
        /// from AddCombineStarFaxList.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(9)]
        int CombineStarFaxFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string CmbFileName, [In] short Mode, [In] short Jquality, [In] short Dlg);

        /// <summary>
        /// Void and parameterless, like ResetCombineStarFaxList. Whatever it changes lives in the
        /// component, where SetUserInfoForCover's values are also held.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(10)]
        void ResetUserInfoForCover();

        /// <summary>
        /// Ten BSTR inputs are passed by position, in the same order as the ten ref strings of
        /// GetStarFaxUserInfo: Country through Address. Keep both lists aligned when editing either
        /// one. This method returns nothing, so no status code comes back.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(11)]
        void SetUserInfoForCover([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Country, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Area, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Company, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Section, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Post, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Name, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string ID, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string pFaxNumber, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string pZip, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Address);

        /// <summary>
        /// Takes its own twelve text fields after Mode, a different set from SetUserInfoForCover
        /// (for example Division, Position, two address lines, Telephone). Here Page is a BSTR
        /// string, unlike the short Page used elsewhere, so page text is passed as given rather
        /// than as a number.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(12)]
        int CoverToSendFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string SrcFileName, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string DisFileName, [In] short Mode, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Company, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Division, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Position, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Name, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string ZipCode, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Address1, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Address2, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Telephone, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Fax, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Title, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Page, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string Memo);

        /// <summary>
        /// Three BSTR paths go in and a 32-bit int status comes out. No parameter is written back,
        /// so any result exists only in the files the component produces.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(13)]
        int MakeStarFaxLnkFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string CoverName, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string DocName, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string LnkFileName);

        /// <summary>
        /// Sixteen positional arguments. Their types match the values other members return:
        /// TiffComp is the short filled by GetFileType, Color is a short, and Width, Height, ResoX
        /// and ResoY are ints as in GetPageInfo. For example, values read for one page can be
        /// passed straight through without casts.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(14)]
        int ConvertFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string ExiFileName, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string NewFileName, [In] short Page, [In] short Type, [In] short TiffComp, [In] short Color, [In] short Jquality, [In] short SaveMode, [In] short Paper, [In] short FitPage, [In] short Rotate, [In] int Width, [In] int Height, [In] int ResoX, [In] int ResoY, [In] short Dlg);

        /// <summary>
        /// A separate member from ResetCombineStarFaxList, with its own DispId. It belongs with
        /// AddCombineList and CombineFile below, not with the list built by DispIds 7 to 9.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(15)]
        void ResetCombineList();

        /// <summary>
        /// One file per call, with an int status. CombineFile takes no list, so these names must be
        /// held by the same component instance until that call.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(16)]
        int AddCombineList([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string AddFileName);

        /// <summary>
        /// Carries ConvertFile's format settings (Type through Paper, ResoX, ResoY, Dlg) but drops
        /// Page, Width, Height, FitPage and Rotate. The output is built from whatever
        /// AddCombineList has collected.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(17)]
        int CombineFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string CmbFileName, [In] short Type, [In] short TiffComp, [In] short Color, [In] short Jquality, [In] short SaveMode, [In] short Paper, [In] int ResoX, [In] int ResoY, [In] short Dlg);

        /// <summary>
        /// No source file is named, because the image is acquired through the TWAIN scanner
        /// interface. Only the output path, Mode and Jquality are sent, matching
        /// ConvertStarFaxFile's Mode/Jquality pair.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(18)]
        int GetStarFaxFileFromTWAIN([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string SaveFileName, [In] short Mode, [In] short Jquality);

        /// <summary>
        /// Parameterless, with an int result. Any device choice it makes is kept inside the
        /// component for the TWAIN acquisition calls.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(19)]
        int SelectTWAIN();

        /// <summary>
        /// Uses the same Type, TiffComp, Color, Jquality, SaveMode, Paper, ResoX and ResoY sequence
        /// as CombineFile, without a Dlg argument.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(20)]
        int GetFileFromTWAIN([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string SaveFileName, [In] short Type, [In] short TiffComp, [In] short Color, [In] short Jquality, [In] short SaveMode, [In] short Paper, [In] int ResoX, [In] int ResoY);

        /// <summary>
        /// Takes only the cover name and returns a 32-bit int, like IsCoverColor.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(21)]
        int GetCoverLangMode([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] string CoverName);

        /// <summary>
        /// Mode is input only. Each of the ten ref strings is sent as a BSTR, and the managed
        /// variable is then replaced by a new string built from the BSTR the component returns. The
        /// field order matches SetUserInfoForCover.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(22)]
        int GetStarFaxUserInfo([In] short Mode, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] [Out] ref string Country, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] [Out] ref string Area, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] [Out] ref string Company, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] [Out] ref string Section, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] [Out] ref string Post, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] [Out] ref string Name, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] [Out] ref string ID, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] [Out] ref string FaxNumber, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] [Out] ref string Zip, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] [Out] ref string Address);

        /// <summary>
        /// The folder path comes back through the ref string, and the int result is a separate
        /// status. Read both rather than relying on the string alone.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(23)]
        int GetStarFaxSendFolder([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] [Out] ref string Folder);

        /// <summary>
        /// Same shape as GetStarFaxSendFolder: the path arrives in the ref string and the status
        /// arrives as the int.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(24)]
        int GetStarFaxRecvFolder([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr), In] [Out] ref string Folder);

        /// <summary>
        /// DispId -552 is the standard OLE stock DISPID_ABOUTBOX that containers invoke to show a
        /// control's about dialog. Like the positive ids, it has to stay exactly as written.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(-552)]
        void AboutBox();
    }
}
