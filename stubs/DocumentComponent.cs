// Stand-in for the fax SDK's document component: the ActiveX control behind SFWDOCLib._DSfwDoc
// (CLSID 116DF9B1-7209-47CA-88D4-4ECBF29FD1AA), which AxSFWDOCLib.AxSfwDoc wraps. It works on real
// files (page work in DocumentImages.cs) and returns the codes of SfwDoc_Define.vb.
// Settings: the station folder (Station.cs); <station>/userinfo.txt, the sender details for cover
// sheets (lines Key=Value, keys Country Area Company Section Post Name ID FaxNumber Zip Address;
// Key@1=Value wins for mode 1); SFW_TWAIN_SOURCE, the image file the scanner stand-in "scans".
// The progress dialog flag (Dlg) shows nothing. Members that no program calls throw NotImplementedException.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using SFWDOCLib;

namespace StandIns
{
    [Guid("116DF9B1-7209-47CA-88D4-4ECBF29FD1AA")]
    [ComVisible(true)]
    [ClassInterface(ClassInterfaceType.None)]
    public class DocumentComponent : _DSfwDoc
    {
        public const string TwainSource = "SFW_TWAIN_SOURCE";

        static readonly string[] UserKeys = { "Country", "Area", "Company", "Section", "Post", "Name", "ID", "FaxNumber", "Zip", "Address" };
        readonly List<string> starFaxList = new List<string>();
        string[] coverUser = new string[0];

        static string Native(string text)
        {
            return DocumentImages.Name(text);
        }

        /// <summary>The pages of a file, or one page of it (page > 0): 0, or the missing-file, unreadable or bad-page code.</summary>
        static int Open(string file, int page, int badFile, int openFile, int badPage, out List<Bitmap> pages)
        {
            file = Native(file);
            pages = file == "" || !File.Exists(file) ? null : DocumentImages.Load(file);
            if (pages == null) return file == "" || !File.Exists(file) ? badFile : openFile;
            if (page >= 0 && page <= pages.Count)
            {
                if (page > 0)
                {
                    pages.Where((p, i) => i != page - 1).ToList().ForEach(p => p.Dispose());
                    pages = new List<Bitmap> { pages[page - 1] };
                }
                return 0;
            }
            DocumentImages.Dispose(pages);
            return badPage;
        }

        /// <summary>Writes the pages in the station's send format (TIFF, PackBits; mode 1 colour, else black and white).</summary>
        static int SendFile(List<Bitmap> pages, string file, short mode, int writeError)
        {
            try
            {
                return DocumentImages.Write(pages, Native(file), 2, 5, mode == 1 ? 5 : 1, 0) ? 0 : writeError;
            }
            finally
            {
                DocumentImages.Dispose(pages);
            }
        }

        static Bitmap First(string file)
        {
            List<Bitmap> pages;
            return Open(file, 1, 1, 1, 1, out pages) == 0 ? pages[0] : null;
        }

        static string Source()
        {
            string source = Environment.GetEnvironmentVariable(TwainSource);
            return string.IsNullOrEmpty(source) || !File.Exists(source) ? null : source;
        }

        static string Line(string label, params string[] parts)
        {
            string text = string.Join(" ", parts.Select(p => Station.Clean(p).Trim()).Where(p => p != ""));
            return text == "" ? null : (label + " " + text).Trim();
        }

        public short GetFileType(string FileName, ref short TiffComp)
        {
            return DocumentImages.FileType(Native(FileName), ref TiffComp);
        }

        public short GetFilePageCnt(string FileName)
        {
            List<Bitmap> pages = DocumentImages.Load(Native(FileName));
            DocumentImages.Dispose(pages);
            return (short)(pages == null ? 0 : pages.Count);
        }

        public int GetPageInfo(string FileName, short Page, ref short Color, ref int Width, ref int Height, ref int ResoX, ref int ResoY)
        {
            throw new NotImplementedException();
        }

        public int CheckStarfaxDocFile(string FileName)
        {
            throw new NotImplementedException();
        }

        public int IsCoverColor(string CoverName)
        {
            using (Bitmap page = First(CoverName))
            {
                return page == null ? 0 : DocumentImages.IsColour(page) ? 2 : 1;
            }
        }

        /// <summary>A readable cover is a Japanese-format one (1); 0 when it is no cover.</summary>
        public int GetCoverLangMode(string CoverName)
        {
            using (Bitmap page = First(CoverName))
            {
                return page == null ? 0 : 1;
            }
        }

        public int ConvertStarFaxFile(string ExiFileName, string NewFileName, short Mode, short Page, short Jquality, short Dlg)
        {
            List<Bitmap> pages;
            int result = Open(ExiFileName, Page, 22, 23, 21, out pages);
            return result != 0 ? result : SendFile(pages, NewFileName, Mode, 25);
        }

        public void ResetCombineStarFaxList()
        {
            starFaxList.Clear();
        }

        public int AddCombineStarFaxList(string AddFileName)
        {
            string file = Native(AddFileName);
            if (!File.Exists(file)) return 30;
            starFaxList.Add(file);
            return 0;
        }

        public int CombineStarFaxFile(string CmbFileName, short Mode, short Jquality, short Dlg)
        {
            if (starFaxList.Count == 0) return 30;
            List<List<Bitmap>> files = starFaxList.Select(DocumentImages.Load).ToList();
            if (files.Contains(null)) files.ForEach(DocumentImages.Dispose);
            return files.Contains(null) ? 32 : SendFile(files.SelectMany(f => f).ToList(), CmbFileName, Mode, 32);
        }

        public void ResetUserInfoForCover()
        {
            coverUser = new string[0];
        }

        public void SetUserInfoForCover(string Country, string Area, string Company, string Section, string Post, string Name, string ID, string pFaxNumber, string pZip, string Address)
        {
            coverUser = new[] { Country, Area, Company, Section, Post, Name, ID, pFaxNumber, pZip, Address };
        }

        /// <summary>Draws the fields (and the sender set for covers) onto the cover's first page and writes the send file.</summary>
        public int CoverToSendFile(string SrcFileName, string DisFileName, short Mode, string Company, string Division, string Position, string Name, string ZipCode, string Address1, string Address2, string Telephone, string Fax, string Title, string Page, string Memo)
        {
            Bitmap page = First(SrcFileName);
            if (page == null) return 40;
            DocumentImages.DrawLines(page, new[] { Line("To:", Company, Division, Position, Name), Line("", ZipCode, Address1, Address2),
                Line("TEL", Telephone), Line("FAX", Fax), Line("", Title), Line("Pages:", Page), Line("", Memo), Line("From:", coverUser) });
            return SendFile(new List<Bitmap> { page }, DisFileName, Mode, 41);
        }

        /// <summary>Writes a link file: its header line, then the full names of the cover and the document.</summary>
        public int MakeStarFaxLnkFile(string CoverName, string DocName, string LnkFileName)
        {
            string cover = Native(CoverName), doc = Native(DocName);
            if (!File.Exists(cover) || !File.Exists(doc)) return 50;
            try
            {
                File.WriteAllLines(Native(LnkFileName), new[] { DocumentImages.LinkHeader, Path.GetFullPath(cover), Path.GetFullPath(doc) });
                return 0;
            }
            catch (Exception)
            {
                return 25;
            }
        }

        public int ConvertFile(string ExiFileName, string NewFileName, short Page, short Type, short TiffComp, short Color, short Jquality, short SaveMode, short Paper, short FitPage, short Rotate, int Width, int Height, int ResoX, int ResoY, short Dlg)
        {
            List<Bitmap> pages;
            int result = Open(ExiFileName, Page, 61, 62, 60, out pages);
            return result != 0 ? result : DocumentImages.Convert(pages, Native(NewFileName), Type, TiffComp, Color, Jquality, SaveMode, Paper, FitPage, Rotate, Width, Height, ResoX, ResoY);
        }

        public void ResetCombineList()
        {
            throw new NotImplementedException();
        }

        public int AddCombineList(string AddFileName)
        {
            throw new NotImplementedException();
        }

        public int CombineFile(string CmbFileName, short Type, short TiffComp, short Color, short Jquality, short SaveMode, short Paper, int ResoX, int ResoY, short Dlg)
        {
            throw new NotImplementedException();
        }

        public int GetStarFaxFileFromTWAIN(string SaveFileName, short Mode, short Jquality)
        {
            throw new NotImplementedException();
        }

        public int SelectTWAIN()
        {
            return Source() == null ? 93 : 0;
        }

        public int GetFileFromTWAIN(string SaveFileName, short Type, short TiffComp, short Color, short Jquality, short SaveMode, short Paper, int ResoX, int ResoY)
        {
            List<Bitmap> pages;
            if (Source() == null || Open(Source(), 1, 1, 1, 1, out pages) != 0) return 104;
            int result = DocumentImages.Convert(pages, Native(SaveFileName), Type, TiffComp, Color, Jquality, SaveMode, Paper, 0, 0, 0, 0, ResoX, ResoY);
            return result == 0 ? 0 : result == 64 ? 105 : 103;
        }

        public int GetStarFaxUserInfo(short Mode, ref string Country, ref string Area, ref string Company, ref string Section, ref string Post, ref string Name, ref string ID, ref string FaxNumber, ref string Zip, ref string Address)
        {
            string file = Path.Combine(Station.Root, "userinfo.txt");
            var settings = new Dictionary<string, string>();
            foreach (string line in File.Exists(file) ? File.ReadAllLines(file) : new string[0])
            {
                int equals = line.IndexOf('=');
                if (equals > 0) settings[line.Substring(0, equals).Trim()] = line.Substring(equals + 1).Trim();
            }
            string[] values = UserKeys.Select(k => settings.ContainsKey(k + "@" + Mode) ? settings[k + "@" + Mode] : settings.ContainsKey(k) ? settings[k] : "").ToArray();
            Country = values[0]; Area = values[1]; Company = values[2]; Section = values[3]; Post = values[4];
            Name = values[5]; ID = values[6]; FaxNumber = values[7]; Zip = values[8]; Address = values[9];
            return 0;
        }

        public int GetStarFaxSendFolder(ref string Folder)
        {
            Folder = Station.Folder("send");
            return 0;
        }

        public int GetStarFaxRecvFolder(ref string Folder)
        {
            throw new NotImplementedException();
        }

        public void AboutBox()
        {
            throw new NotImplementedException();
        }
    }
}
