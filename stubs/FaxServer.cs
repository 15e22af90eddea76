// Stand-in: the fax server's client controls SFCSSendFax, SFCSSendMail and SFCSPrtFile (the ActiveX
// components behind _DSFCSSendFax, _DSFCSSendMail and _DSFCSPrtFile). A mission checks its lists and
// that each document or attachment exists, then writes its job records as text files into the
// station folder's "server" folder (FAX0001.job, MAIL0001.job, PRT0001.job, ...), or into the shared
// folder or transfer file that the call names. A fax record is "[FaxJob]" and Key=Value lines: the
// recipient's fields, then Cover, Font, FontSize, UserInfo, UserID, Account, DocParam and one
// Document line per document. A mail record is "[MailJob]", To/Cc/Attach/Subject lines, an empty
// line and the body. A print record is "[PrintJob]" and one Document line per document.
// SendFax's SetupPrinter/TerminatePrinter are the fax station's fax printer (FaxStation.Printer.cs).
// Result codes (the interfaces name none): 0 done; -1 a list is empty (no recipient, To address or
// document); -2 an Add call got an empty number, address or name; -3 a document or attachment does
// not exist; -4 the record could not be written (shared folder or transfer file's folder missing).
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;

namespace StandIns
{
    internal static class ServerJobs
    {
        public const int Done = 0, EmptyList = -1, EmptyName = -2, NoFile = -3, NotWritten = -4;

        public static string Field(string key, string value)
        {
            return key + "=" + Station.Clean(value);
        }

        /// <summary>Adds the cleaned name to the list: EmptyName when it is empty.</summary>
        public static int Add(List<string> list, string name)
        {
            name = Station.Clean(name);
            if (name.Length == 0)
            {
                return EmptyName;
            }
            list.Add(name);
            return Done;
        }

        /// <summary>EmptyList without documents (when required), NoFile when one does not exist.</summary>
        public static int Check(List<string> files, bool required)
        {
            if (required && files.Count == 0)
            {
                return EmptyList;
            }
            foreach (string file in files)
            {
                if (!File.Exists(file))
                {
                    return NoFile;
                }
            }
            return Done;
        }

        /// <summary>Writes the record as the next free PREFIXnnnn.job in the folder.</summary>
        public static int Write(string folder, string prefix, List<string> lines)
        {
            if (!Directory.Exists(folder))
            {
                return NotWritten;
            }
            for (int n = 1; ; n++)
            {
                string path = Path.Combine(folder, prefix + n.ToString("D4") + ".job");
                if (File.Exists(path))
                {
                    continue;
                }
                try
                {
                    using (StreamWriter writer = new StreamWriter(new FileStream(path, FileMode.CreateNew)))
                    {
                        lines.ForEach(writer.WriteLine);
                    }
                    return Done;
                }
                catch (Exception)
                {
                    if (!File.Exists(path))
                    {
                        return NotWritten;
                    }
                }
            }
        }
    }

    [ComVisible(true), ClassInterface(ClassInterfaceType.None), Guid("D073E414-9992-4C02-9C5B-BF771408804C")]
    public class SFCSSendFax : SFCSLib._DSFCSSendFax
    {
        private readonly List<List<string>> recipients = new List<List<string>>();
        private readonly List<string> documents = new List<string>();
        private short docParam;
        private FaxStation printer;
        private string printFile;

        public void ResetSendInfo()
        {
            recipients.Clear();
        }

        /// <summary>A recipient added this way has Line 0, Priority 0 and no Time.</summary>
        public int AddSendInfo(string pFax, string pCompany, string pDivision, string pPosition, string pName, string pTitle, string pTelephone, string pZipCode, string pAddress1, string pAddress2, string pFCode, string pFreeArea, short sSpeed, short sComp, short sEcm)
        {
            return AddSendInfoEx(pFax, pCompany, pDivision, pPosition, pName, pTitle, pTelephone, pZipCode, pAddress1, pAddress2, pFCode, pFreeArea, sSpeed, sComp, sEcm, 0, 0, "");
        }

        public int AddSendInfoEx(string pFax, string pCompany, string pDivision, string pPosition, string pName, string pTitle, string pTelephone, string pZipCode, string pAddress1, string pAddress2, string pFCode, string pFreeArea, short sSpeed, short sComp, short sEcm, short sLine, short sPriority, string pTime)
        {
            if (Station.Clean(pFax).Length == 0)
            {
                return ServerJobs.EmptyName;
            }
            string[] keys = { "Fax", "Company", "Division", "Position", "Name", "Title", "Telephone", "ZipCode", "Address1", "Address2", "FCode", "FreeArea", "Time" };
            string[] values = { pFax, pCompany, pDivision, pPosition, pName, pTitle, pTelephone, pZipCode, pAddress1, pAddress2, pFCode, pFreeArea, pTime };
            List<string> recipient = new List<string>();
            for (int i = 0; i < keys.Length; i++)
            {
                recipient.Add(ServerJobs.Field(keys[i], values[i]));
            }
            recipient.AddRange(new string[] { "Speed=" + sSpeed, "Comp=" + sComp, "Ecm=" + sEcm, "Line=" + sLine, "Priority=" + sPriority });
            recipients.Add(recipient);
            return ServerJobs.Done;
        }

        public void ResetDocInfo()
        {
            documents.Clear();
            docParam = 0;
        }

        public int AddDocInfo(string pDocName)
        {
            return ServerJobs.Add(documents, pDocName);
        }

        public void SetDocInfoParam(short sParam)
        {
            docParam = sParam;
        }

        public int MakeSendMission(string pCoverName, string pUserInfo, string pUserID, string pAcount)
        {
            return Mission(Station.Folder("server"), null, pCoverName, "", 0, pUserInfo, pUserID, pAcount);
        }

        public int MakeSendMissionEx(string pCoverName, string pFontName, short sFontSize, string pUserInfo, string pUserID, string pAcount)
        {
            return Mission(Station.Folder("server"), null, pCoverName, pFontName, sFontSize, pUserInfo, pUserID, pAcount);
        }

        public int MakeSendMissionToSharedFolder(string pSharedFolder, string pCoverName, string pFontName, short sFontSize, string pUserInfo, string pUserID, string pAcount)
        {
            return Mission(Station.Clean(pSharedFolder), null, pCoverName, pFontName, sFontSize, pUserInfo, pUserID, pAcount);
        }

        /// <summary>All recipients' records go into the one transfer file, which is overwritten.</summary>
        public int MakeTransFileForMailToFax(string pTransFile, string pCoverName, string pFontName, short sFontSize, string pUserInfo, string pUserID)
        {
            return Mission(null, Station.Clean(pTransFile), pCoverName, pFontName, sFontSize, pUserInfo, pUserID, "");
        }

        private int Mission(string folder, string transFile, string cover, string font, short fontSize, string userInfo, string userID, string account)
        {
            int result = recipients.Count == 0 ? ServerJobs.EmptyList : ServerJobs.Check(documents, true);
            List<string> mission = new List<string> { ServerJobs.Field("Cover", cover), ServerJobs.Field("Font", font), "FontSize=" + fontSize, ServerJobs.Field("UserInfo", userInfo), ServerJobs.Field("UserID", userID), ServerJobs.Field("Account", account), "DocParam=" + docParam };
            documents.ForEach(document => mission.Add("Document=" + document));
            List<string> all = new List<string>();
            for (int i = 0; i < recipients.Count && result == ServerJobs.Done; i++)
            {
                List<string> job = new List<string> { "[FaxJob]" };
                job.AddRange(recipients[i]);
                job.AddRange(mission);
                all.AddRange(job);
                if (transFile == null)
                {
                    result = ServerJobs.Write(folder, "FAX", job);
                }
            }
            if (transFile != null && result == ServerJobs.Done)
            {
                try
                {
                    File.WriteAllLines(transFile, all);
                }
                catch (Exception)
                {
                    result = ServerJobs.NotWritten;
                }
            }
            return result;
        }

        /// <summary>
        /// The fax printer is the station's (FaxStation.Printer.cs): the next print job becomes
        /// pFolder\pFileName. Its codes: 0, -2 no file name, -10 the folder does not exist.
        /// </summary>
        public int SetupPrinter(string pFolder, string pFileName)
        {
            string name = Station.Clean(pFileName);
            printer = new FaxStation();
            printFile = name.Length == 0 ? "" : Path.Combine(Station.Clean(pFolder), name);
            return printer.SetupPrinter(printFile, name);
        }

        /// <summary>The printed TIFF's path, or "" when nothing was printed since SetupPrinter.</summary>
        public string TerminatePrinter()
        {
            FaxStation done = printer;
            printer = null;
            return done != null && done.TerminatePrinter() == 0 ? printFile : "";
        }

        public void AboutBox()
        {
            throw new NotImplementedException();
        }
    }

    [ComVisible(true), ClassInterface(ClassInterfaceType.None), Guid("F19C3906-E2E7-4E89-91BF-2909F8503F3B")]
    public class SFCSSendMail : SFCSLib._DSFCSSendMail
    {
        private readonly List<string> to = new List<string>(), cc = new List<string>(), attach = new List<string>();

        public void ResetToInfo()
        {
            to.Clear();
        }

        public int AddToInfo(string pToAddress)
        {
            return ServerJobs.Add(to, pToAddress);
        }

        public void ResetCcInfo()
        {
            cc.Clear();
        }

        public int AddCcInfo(string pCcAddress)
        {
            return ServerJobs.Add(cc, pCcAddress);
        }

        public void ResetAttachInfo()
        {
            attach.Clear();
        }

        public int AddAttachInfo(string pAttachName)
        {
            return ServerJobs.Add(attach, pAttachName);
        }

        public int MakeEMailMission(string pSubject, string pTheBody)
        {
            int result = to.Count == 0 ? ServerJobs.EmptyList : ServerJobs.Check(attach, false);
            if (result != ServerJobs.Done)
            {
                return result;
            }
            List<string> job = new List<string> { "[MailJob]" };
            to.ForEach(address => job.Add("To=" + address));
            cc.ForEach(address => job.Add("Cc=" + address));
            attach.ForEach(file => job.Add("Attach=" + file));
            job.Add(ServerJobs.Field("Subject", pSubject));
            job.Add("");
            job.Add(Station.Clean(pTheBody));
            return ServerJobs.Write(Station.Folder("server"), "MAIL", job);
        }

        public void AboutBox()
        {
            throw new NotImplementedException();
        }
    }

    [ComVisible(true), ClassInterface(ClassInterfaceType.None), Guid("68789A01-2565-4306-9BDD-203493D6D57C")]
    public class SFCSPrtFile : SFCSLib._DSFCSPrtFile
    {
        private readonly List<string> documents = new List<string>();

        public void ResetDocInfo()
        {
            documents.Clear();
        }

        public int AddDocInfo(string pDocName)
        {
            return ServerJobs.Add(documents, pDocName);
        }

        public int MakePrintMission()
        {
            int result = ServerJobs.Check(documents, true);
            if (result != ServerJobs.Done)
            {
                return result;
            }
            List<string> job = new List<string> { "[PrintJob]" };
            documents.ForEach(document => job.Add("Document=" + document));
            return ServerJobs.Write(Station.Folder("server"), "PRT", job);
        }

        public void AboutBox()
        {
            throw new NotImplementedException();
        }
    }
}
