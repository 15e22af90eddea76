/*
 * Runs the fax server's send, mail and print jobs through the Ax wrappers. xUnit builds a new
 * instance for each test, so every test gets its own temporary station folder, a one-page TIFF
 * document, and a shown form holding the three controls. Dispose removes both the form and the
 * folder. Each test fills the recipient, document or address lists, calls a Make method, and reads
 * the job files written under the station's server folder through Server.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using AxSFCSLib;
using Xunit;

namespace SFCSLib.Tests
{
    /// <summary>
    /// The fax server's jobs through the Ax wrappers on a shown form (the Mono start makes each
    /// control's component), against a fresh station folder.
    /// </summary>
    public class SfcsJobTests : IDisposable
    {
        private readonly string station = Path.Combine(Path.GetTempPath(), "sfcs" + Guid.NewGuid().ToString("N"));
        private readonly string document;
        private readonly Form form = new Form();
        private readonly AxSFCSSendFax sendFax = new AxSFCSSendFax();
        private readonly AxSFCSSendMail sendMail = new AxSFCSSendMail();
        private readonly AxSFCSPrtFile prtFile = new AxSFCSPrtFile();

        public SfcsJobTests()
        {
            // Set before anything else so that every later call and the server folder read by
            // Server point at this test's folder.
            Environment.SetEnvironmentVariable("SFW_STATION", station);
            Directory.CreateDirectory(station);
            document = Path.Combine(station, "doc.tif");
            using (Bitmap page = new Bitmap(200, 100))
            {
                // A blank 200 by 100 bitmap saved as TIFF is the document that the fax, mail and
                // print jobs name.
                page.Save(document, ImageFormat.Tiff);
            }
            form.Controls.AddRange(new Control[] { sendFax, sendMail, prtFile });
            // Showing the form initializes the controls. Before that, calls on them throw, as
            // AxStartTests checks.
            form.Show();
        }

        public void Dispose()
        {
            form.Dispose();
            Directory.Delete(station, true);
        }

        private string Server(string name)
        {
            // Carriage returns are stripped, so the assertions written with \n hold whether the
            // job lines end in CRLF or LF.
            return File.ReadAllText(Path.Combine(station, "server", name)).Replace("\r", "");
        }

        [DllImport("shell32.dll")]
        private static extern int ShellExecuteA(int hwnd, string lpOperation, string lpFile, string lpParameters, string lpDirectory, int nShowCmd);

        private void AddTwoRecipients()
        {
            sendFax.ResetSendInfo();
            // The fax number ends in a NUL, and the job is expected to show it cut there:
            // Fax=03-1111-2222.
            Assert.Equal(0, sendFax.AddSendInfo("03-1111-2222\0", "Alpha", "", "", "Taro", "", "", "", "", "", "", "", 0, 0, 1));
            // The Ex form takes more arguments; the 2 among them appears as Line=2 in the second
            // recipient's job.
            Assert.Equal(0, sendFax.AddSendInfoEx("06-3333-4444", "Beta", "", "", "Hanako", "", "", "", "", "", "", "", 0, 0, 1, 2, 1, "12:00"));
            sendFax.ResetDocInfo();
            Assert.Equal(0, sendFax.AddDocInfo(document + "\0"));
        }

        [Fact]
        public void SendFaxOfAPrintedDocumentWritesOneJobPerRecipient()
        {
            string text = Path.Combine(station, "memo.txt");
            File.WriteAllText(text, "Memo");
            // The printer is set to write printed.tif into the station folder. The shell then
            // prints memo.txt to it, and TerminatePrinter returns the resulting file, which must
            // be a TIFF.
            Assert.Equal(0, sendFax.SetupPrinter(station, "printed.tif\0"));
            Assert.True(ShellExecuteA(0, "print", text, null, null, 0) > 32);
            string printed = sendFax.TerminatePrinter();
            using (Image image = Image.FromFile(printed))
            {
                Assert.Equal(ImageFormat.Tiff.Guid, image.RawFormat.Guid);
            }
            AddTwoRecipients();
            // Added after the document, so the job lists the document first and the printed file
            // second.
            sendFax.AddDocInfo(printed);
            sendFax.SetDocInfoParam(3);

            Assert.Equal(0, sendFax.MakeSendMissionEx("cover1", "Gothic", 12, "info", "user1", "acct"));

            // One job file is written per recipient, numbered from 0001 in the order the
            // recipients were added.
            string first = Server("FAX0001.job"), second = Server("FAX0002.job");
            Assert.Contains("Fax=03-1111-2222\n", first);
            Assert.Contains("Document=" + document + "\nDocument=" + printed + "\n", first);
            Assert.Contains("Fax=06-3333-4444\n", second);
            Assert.Contains("Line=2\n", second);
            Assert.Contains("Cover=cover1\n", second);
            Assert.Contains("DocParam=3\n", second);
        }

        [Fact]
        public void SharedFolderAndTransferFileTakeTheJobs()
        {
            AddTwoRecipients();
            string shared = Directory.CreateDirectory(Path.Combine(station, "shared")).FullName;
            string transFile = Path.Combine(station, "trans.txt");

            Assert.Equal(0, sendFax.MakeSendMissionToSharedFolder(shared, "", "", 0, "", "user1", ""));
            Assert.Equal(0, sendFax.MakeTransFileForMailToFax(transFile, "", "", 0, "", "user1"));
            // A shared folder that does not exist makes the call return -4.
            Assert.Equal(-4, sendFax.MakeSendMissionToSharedFolder(Path.Combine(station, "none"), "", "", 0, "", "user1", ""));

            Assert.Equal(2, Directory.GetFiles(shared, "FAX*.job").Length);
            // Splitting on the section header gives one more part than there are sections: two
            // [FaxJob] sections give three parts, so the count is 2.
            Assert.Equal(2, File.ReadAllText(transFile).Split(new[] { "[FaxJob]" }, StringSplitOptions.None).Length - 1);
            // The server folder is never created when jobs go to a shared folder or a transfer
            // file.
            Assert.False(Directory.Exists(Path.Combine(station, "server")));
        }

        [Fact]
        public void SendMailWritesTheMailJob()
        {
            sendMail.ResetToInfo();
            sendMail.ResetCcInfo();
            sendMail.ResetAttachInfo();
            sendMail.AddToInfo("taro@example.com");
            sendMail.AddCcInfo("hanako@example.com");
            sendMail.AddAttachInfo(document);

            Assert.Equal(0, sendMail.MakeEMailMission("Subject 1", "Body text"));

            Assert.Equal("[MailJob]\nTo=taro@example.com\nCc=hanako@example.com\nAttach=" + document + "\nSubject=Subject 1\n\nBody text\n", Server("MAIL0001.job"));
        }

        [Fact]
        public void PrintWritesThePrintJob()
        {
            prtFile.ResetDocInfo();
            prtFile.AddDocInfo(document);

            Assert.Equal(0, prtFile.MakePrintMission());

            Assert.Equal("[PrintJob]\nDocument=" + document + "\n", Server("PRT0001.job"));
        }

        [Fact]
        public void MissingDocumentWritesNoJob()
        {
            AddTwoRecipients();
            sendFax.AddDocInfo(Path.Combine(station, "missing.tif"));

            Assert.Equal(-3, sendFax.MakeSendMission("", "", "user1", ""));

            // GetFiles would throw if the folder were absent, so the server folder must exist yet
            // be empty after the -3 return.
            Assert.Empty(Directory.GetFiles(Path.Combine(station, "server")));
        }
    }
}
