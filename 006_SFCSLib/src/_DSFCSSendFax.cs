/*
 * Declares a dispatch-only COM interface for building a fax job inside a component. Recipient
 * entries go in through AddSendInfo or AddSendInfoEx, and documents through AddDocInfo and
 * SetDocInfoParam. Four Make methods then take cover, font and user strings and return an int.
 * SetupPrinter and TerminatePrinter form a separate pair: the first takes a folder and a file
 * name, and the second returns a string. The interface holds no state, so anything added between
 * calls is kept by the COM object.
 */
namespace SFCSLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("9801C84B-3996-48BD-8B35-ADA426060816"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
    public interface _DSFCSSendFax
    {
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(1)]
        void ResetSendInfo();
        /// <summary>
        /// Twelve strings go out as BSTRs in the declared order, followed by three shorts. Dispatch
        /// passes arguments by position, so swapping two string parameters here would send the
        /// wrong fields without any error.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(2)]
        int AddSendInfo([MarshalAs(UnmanagedType.BStr)] string pFax, [MarshalAs(UnmanagedType.BStr)] string pCompany, [MarshalAs(UnmanagedType.BStr)] string pDivision, [MarshalAs(UnmanagedType.BStr)] string pPosition, [MarshalAs(UnmanagedType.BStr)] string pName, [MarshalAs(UnmanagedType.BStr)] string pTitle, [MarshalAs(UnmanagedType.BStr)] string pTelephone, [MarshalAs(UnmanagedType.BStr)] string pZipCode, [MarshalAs(UnmanagedType.BStr)] string pAddress1, [MarshalAs(UnmanagedType.BStr)] string pAddress2, [MarshalAs(UnmanagedType.BStr)] string pFCode, [MarshalAs(UnmanagedType.BStr)] string pFreeArea, short sSpeed, short sComp, short sEcm);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(3)]
        void ResetDocInfo();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(4)]
        int AddDocInfo([MarshalAs(UnmanagedType.BStr)] string pDocName);
        /// <summary>
        /// sParam is a short, so a C# int must be cast before the call, and values above 32767
        /// cannot be expressed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(5)]
        void SetDocInfoParam(short sParam);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(6)]
        int MakeSendMission([MarshalAs(UnmanagedType.BStr)] string pCoverName, [MarshalAs(UnmanagedType.BStr)] string pUserInfo, [MarshalAs(UnmanagedType.BStr)] string pUserID, [MarshalAs(UnmanagedType.BStr)] string pAcount);
        /// <summary>
        /// Takes the same first fifteen arguments as AddSendInfo, then appends sLine and sPriority
        /// as shorts and pTime as a string, eighteen in all. It has its own DispId rather than
        /// being an overload, so the component sees two distinct methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(7)]
        int AddSendInfoEx([MarshalAs(UnmanagedType.BStr)] string pFax, [MarshalAs(UnmanagedType.BStr)] string pCompany, [MarshalAs(UnmanagedType.BStr)] string pDivision, [MarshalAs(UnmanagedType.BStr)] string pPosition, [MarshalAs(UnmanagedType.BStr)] string pName, [MarshalAs(UnmanagedType.BStr)] string pTitle, [MarshalAs(UnmanagedType.BStr)] string pTelephone, [MarshalAs(UnmanagedType.BStr)] string pZipCode, [MarshalAs(UnmanagedType.BStr)] string pAddress1, [MarshalAs(UnmanagedType.BStr)] string pAddress2, [MarshalAs(UnmanagedType.BStr)] string pFCode, [MarshalAs(UnmanagedType.BStr)] string pFreeArea, short sSpeed, short sComp, short sEcm, short sLine, short sPriority, [MarshalAs(UnmanagedType.BStr)] string pTime);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(8)]
        int SetupPrinter([MarshalAs(UnmanagedType.BStr)] string pFolder, [MarshalAs(UnmanagedType.BStr)] string pFileName);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string TerminatePrinter();
        /// <summary>
        /// Matches MakeSendMission at DispId 6 but inserts pFontName and sFontSize after
        /// pCoverName. Because arguments are positional, the font pair must stay in that place.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(10)]
        int MakeSendMissionEx([MarshalAs(UnmanagedType.BStr)] string pCoverName, [MarshalAs(UnmanagedType.BStr)] string pFontName, short sFontSize, [MarshalAs(UnmanagedType.BStr)] string pUserInfo, [MarshalAs(UnmanagedType.BStr)] string pUserID, [MarshalAs(UnmanagedType.BStr)] string pAcount);
        /// <summary>
        /// Unlike the other three Make methods it has no pAcount argument, and it takes pTransFile
        /// first.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(11)]
        int MakeTransFileForMailToFax([MarshalAs(UnmanagedType.BStr)] string pTransFile, [MarshalAs(UnmanagedType.BStr)] string pCoverName, [MarshalAs(UnmanagedType.BStr)] string pFontName, short sFontSize, [MarshalAs(UnmanagedType.BStr)] string pUserInfo, [MarshalAs(UnmanagedType.BStr)] string pUserID);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(12)]
        int MakeSendMissionToSharedFolder([MarshalAs(UnmanagedType.BStr)] string pSharedFolder, [MarshalAs(UnmanagedType.BStr)] string pCoverName, [MarshalAs(UnmanagedType.BStr)] string pFontName, short sFontSize, [MarshalAs(UnmanagedType.BStr)] string pUserInfo, [MarshalAs(UnmanagedType.BStr)] string pUserID, [MarshalAs(UnmanagedType.BStr)] string pAcount);
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(-552)]
        void AboutBox();
    }
}
