/*
 * Runs one fax job, one mail job and one print job through the fax server's controls, then prints
 * the job files they left. One generated TIFF page serves as the document for all three jobs. The
 * three control wrappers are hosted on a shown form before any call. Each job's lists are reset,
 * filled and then turned into a mission.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Windows.Forms;
using AxSFCSLib;

namespace SfcsExample
{
    /// <summary>
    /// Sends a fax to two recipients with one document, one mail with an attachment and prints one
    /// file through the fax server's controls; prints each call's result and the job files written.
    /// </summary>
    internal static class Program
    {
        /// <summary>
        /// The ActiveX controls wrapped by the Ax classes need a single-threaded apartment.
        /// </summary>
        [STAThread]
        private static void Main()
        {
            string work = Path.Combine(Path.GetTempPath(), "SfcsExample");
            Directory.CreateDirectory(work);
            string document = Path.Combine(work, "document.tif");
            using (Bitmap page = new Bitmap(1728, 1000))
            using (Graphics graphics = Graphics.FromImage(page))
            using (Font font = new Font(FontFamily.GenericSansSerif, 40))
            {
                // A new Bitmap starts fully transparent, so the page is filled with white before
                // the text is drawn.
                graphics.Clear(Color.White);
                graphics.DrawString("Fax server example", font, Brushes.Black, 100, 100);
                page.Save(document, ImageFormat.Tiff);
            }
            string station = Environment.GetEnvironmentVariable("SFW_STATION");
            // With SFW_STATION unset or empty, the station is .sfwstation in the user profile, for
            // example C:\Users\a\.sfwstation\server.
            string server = Path.Combine(string.IsNullOrEmpty(station) ? Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".sfwstation") : station, "server");
            // The start time is set back one second so that files stamped in the same second the
            // run began still pass the later >= check.
            DateTime start = DateTime.Now.AddSeconds(-1);

            AxSFCSSendFax sendFax = new AxSFCSSendFax();
            AxSFCSSendMail sendMail = new AxSFCSSendMail();
            AxSFCSPrtFile prtFile = new AxSFCSPrtFile();
            Form form = new Form();
            form.Controls.AddRange(new Control[] { sendFax, sendMail, prtFile });
            // Showing the form creates the control handles, and the wrappers' methods are only
            // called after that.
            form.Show();

            sendFax.ResetSendInfo();
            Print("AddSendInfo", sendFax.AddSendInfo("03-1234-5678", "Alpha Co.", "Sales", "", "Taro Yamada", "Mr.", "03-1234-5670", "100-0001", "Tokyo", "", "", "", 0, 0, 1));
            Print("AddSendInfoEx", sendFax.AddSendInfoEx("06-8765-4321", "Beta Ltd.", "", "", "Hanako Suzuki", "Ms.", "", "", "Osaka", "", "", "", 0, 0, 1, 1, 2, ""));
            sendFax.ResetDocInfo();
            Print("AddDocInfo", sendFax.AddDocInfo(document));
            Print("MakeSendMission", sendFax.MakeSendMission("", "example", "user1", "sales"));

            sendMail.ResetToInfo();
            sendMail.ResetCcInfo();
            sendMail.ResetAttachInfo();
            Print("AddToInfo", sendMail.AddToInfo("taro@example.com"));
            Print("AddCcInfo", sendMail.AddCcInfo("hanako@example.com"));
            Print("AddAttachInfo", sendMail.AddAttachInfo(document));
            Print("MakeEMailMission", sendMail.MakeEMailMission("Example", "The document is attached."));

            prtFile.ResetDocInfo();
            Print("AddDocInfo", prtFile.AddDocInfo(document));
            Print("MakePrintMission", prtFile.MakePrintMission());
            form.Close();

            // GetFiles throws if the server folder does not exist.
            string[] files = Directory.GetFiles(server);
            Array.Sort(files);
            foreach (string file in files)
            {
                if (File.GetLastWriteTime(file) >= start)
                {
                    Console.WriteLine("--- " + file);
                    Console.Write(File.ReadAllText(file));
                }
            }
        }

        private static void Print(string call, int result)
        {
            Console.WriteLine(call + ": " + result);
        }
    }
}
