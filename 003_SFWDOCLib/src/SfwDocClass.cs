/*
 * Exposes a native COM component to managed code as a class whose members are all extern stubs.
 * The runtime routes each call to the native object identified by the class GUID and hands back
 * the raw short or int that the native side returns. The class declares no fields, so any state
 * carried from one call to the next lives in the native object, not here. Strings cross the
 * boundary as BSTRs, and ref parameters let the native side write values back into the caller's
 * variables.
 */
namespace SFWDOCLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// ComImport makes constructing SfwDocClass create the native object through COM from the GUID
    /// below, rather than running managed constructor code. ClassInterface None means no extra
    /// class interface is generated, so callers reach members through the implemented interfaces.
    /// The ComSourceInterfaces string is a null-separated list naming the event interface.
    /// </summary>
    [ComImport()]
    [Guid("116DF9B1-7209-47CA-88D4-4ECBF29FD1AA")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("SFWDOCLib._DSfwDocEvents\0\0")]
    public class SfwDocClass : _DSfwDoc, SfwDoc, _DSfwDocEvents_Event
    {
        
        /// <summary>
        /// PreserveSig passes the native return value back unchanged instead of turning a failure
        /// code into an exception, so callers must check the returned short themselves. TiffComp is
        /// passed by reference, so whatever the native side writes replaces the caller's value.
        /// Each DispId is the number used for late-bound calls, and changing it would send those
        /// calls to a different member.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern short GetFileType([MarshalAs(UnmanagedType.BStr)] string FileName, ref short TiffComp);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern short GetFilePageCnt([MarshalAs(UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Page is a 16-bit value, so page numbers above 32767 cannot be expressed. The five ref
        /// arguments come back written by the native side, and C# requires the caller to assign
        /// them before passing them by ref.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern int GetPageInfo([MarshalAs(UnmanagedType.BStr)] string FileName, short Page, ref short Color, ref int Width, ref int Height, ref int ResoX, ref int ResoY);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern int CheckStarfaxDocFile([MarshalAs(UnmanagedType.BStr)] string FileName);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern int IsCoverColor([MarshalAs(UnmanagedType.BStr)] string CoverName);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern int ConvertStarFaxFile([MarshalAs(UnmanagedType.BStr)] string ExiFileName, [MarshalAs(UnmanagedType.BStr)] string NewFileName, short Mode, short Page, short Jquality, short Dlg);
        
        /// <summary>
        /// Takes no arguments and returns nothing, so its only effect is on state inside the native
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void ResetCombineStarFaxList();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern int AddCombineStarFaxList([MarshalAs(UnmanagedType.BStr)] string AddFileName);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern int CombineStarFaxFile([MarshalAs(UnmanagedType.BStr)] string CmbFileName, short Mode, short Jquality, short Dlg);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void ResetUserInfoForCover();
        
        /// <summary>
        /// The ten strings are matched by position on the native side, so reordering these
        /// parameters would swap fields without any compile error.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void SetUserInfoForCover(
                        [MarshalAs(UnmanagedType.BStr)] string Country, 
                        [MarshalAs(UnmanagedType.BStr)] string Area, 
                        [MarshalAs(UnmanagedType.BStr)] string Company, 
                        [MarshalAs(UnmanagedType.BStr)] string Section, 
                        [MarshalAs(UnmanagedType.BStr)] string Post, 
                        [MarshalAs(UnmanagedType.BStr)] string Name, 
                        [MarshalAs(UnmanagedType.BStr)] string ID, 
                        [MarshalAs(UnmanagedType.BStr)] string pFaxNumber, 
                        [MarshalAs(UnmanagedType.BStr)] string pZip, 
                        [MarshalAs(UnmanagedType.BStr)] string Address);
        
        /// <summary>
        /// Page is a BSTR here, unlike the short Page of other methods, so it is sent as text. The
        /// remaining strings are positional like the other long argument lists.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern int CoverToSendFile(
                        [MarshalAs(UnmanagedType.BStr)] string SrcFileName, 
                        [MarshalAs(UnmanagedType.BStr)] string DisFileName, 
                        short Mode, 
                        [MarshalAs(UnmanagedType.BStr)] string Company, 
                        [MarshalAs(UnmanagedType.BStr)] string Division, 
                        [MarshalAs(UnmanagedType.BStr)] string Position, 
                        [MarshalAs(UnmanagedType.BStr)] string Name, 
                        [MarshalAs(UnmanagedType.BStr)] string ZipCode, 
                        [MarshalAs(UnmanagedType.BStr)] string Address1, 
                        [MarshalAs(UnmanagedType.BStr)] string Address2, 
                        [MarshalAs(UnmanagedType.BStr)] string Telephone, 
                        [MarshalAs(UnmanagedType.BStr)] string Fax, 
                        [MarshalAs(UnmanagedType.BStr)] string Title, 
                        [MarshalAs(UnmanagedType.BStr)] string Page, 
                        [MarshalAs(UnmanagedType.BStr)] string Memo);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern int MakeStarFaxLnkFile([MarshalAs(UnmanagedType.BStr)] string CoverName, [MarshalAs(UnmanagedType.BStr)] string DocName, [MarshalAs(UnmanagedType.BStr)] string LnkFileName);
        
        /// <summary>
        /// Width, Height, ResoX and ResoY are 32-bit ints, while the other numeric options are
        /// 16-bit shorts. A larger value cast to short at the call site wraps silently: for
        /// example, (short)40000 becomes -25536.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern int ConvertFile(
                        [MarshalAs(UnmanagedType.BStr)] string ExiFileName, 
                        [MarshalAs(UnmanagedType.BStr)] string NewFileName, 
                        short Page, 
                        short Type, 
                        short TiffComp, 
                        short Color, 
                        short Jquality, 
                        short SaveMode, 
                        short Paper, 
                        short FitPage, 
                        short Rotate, 
                        int Width, 
                        int Height, 
                        int ResoX, 
                        int ResoY, 
                        short Dlg);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern void ResetCombineList();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(16)]
        public virtual extern int AddCombineList([MarshalAs(UnmanagedType.BStr)] string AddFileName);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern int CombineFile(
                        [MarshalAs(UnmanagedType.BStr)] string CmbFileName, 
                        short Type, short TiffComp, 
                        short Color, 
                        short Jquality, 
                        short SaveMode, 
                        short Paper, 
                        int ResoX, 
                        int ResoY, 
                        short Dlg);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(18)]
        public virtual extern int GetStarFaxFileFromTWAIN([MarshalAs(UnmanagedType.BStr)] string SaveFileName, short Mode, short Jquality);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(19)]
        public virtual extern int SelectTWAIN();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(20)]
        public virtual extern int GetFileFromTWAIN(
                        [MarshalAs(UnmanagedType.BStr)] string SaveFileName, 
                        short Type, 
                        short TiffComp, 
                        short Color, 
                        short Jquality, 
                        short SaveMode, 
                        short Paper, 
                        int ResoX, 
                        int ResoY);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(21)]
        public virtual extern int GetCoverLangMode([MarshalAs(UnmanagedType.BStr)] string CoverName);
        
        /// <summary>
        /// Each ref string is both sent and received. After the call, each variable holds whatever
        /// string the native side left in it, so values passed in may be replaced.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(22)]
        public virtual extern int GetStarFaxUserInfo(
                        short Mode, 
                        [MarshalAs(UnmanagedType.BStr)] ref string Country, 
                        [MarshalAs(UnmanagedType.BStr)] ref string Area, 
                        [MarshalAs(UnmanagedType.BStr)] ref string Company, 
                        [MarshalAs(UnmanagedType.BStr)] ref string Section, 
                        [MarshalAs(UnmanagedType.BStr)] ref string Post, 
                        [MarshalAs(UnmanagedType.BStr)] ref string Name, 
                        [MarshalAs(UnmanagedType.BStr)] ref string ID, 
                        [MarshalAs(UnmanagedType.BStr)] ref string FaxNumber, 
                        [MarshalAs(UnmanagedType.BStr)] ref string Zip, 
                        [MarshalAs(UnmanagedType.BStr)] ref string Address);
        
        /// <summary>
        /// Folder is ref, so the path comes back in the caller's variable, while the int return is
        /// passed back unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(23)]
        public virtual extern int GetStarFaxSendFolder([MarshalAs(UnmanagedType.BStr)] ref string Folder);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(24)]
        public virtual extern int GetStarFaxRecvFolder([MarshalAs(UnmanagedType.BStr)] ref string Folder);
        
        /// <summary>
        /// -552 is the standard dispatch ID for an About box in COM controls, so containers can
        /// find this method without knowing its name.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        public virtual extern void AboutBox();
    }
}
