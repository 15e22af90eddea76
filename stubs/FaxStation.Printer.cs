// Stand-in (part of FaxStation): the fax printer driver. SetupPrinter names the file the next print
// job becomes and gives that name to the Win32 stand-in (stubs/win32) in the environment variable
// SFW_PRINT_FILE; the Win32 stand-in writes the job's record at that path (format in sfwin32.c:
// "T left top right bottom fontheight format text", "L x1 y1 x2 y2 width", "F file"), and
// TerminatePrinter renders the record into TIFF pages at the same path (a printed text file takes
// as many pages as its lines need).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;

namespace StandIns
{
    public partial class FaxStation
    {
        private const string PrintVariable = "SFW_PRINT_FILE";
        private string printFile;

        public short SetupPrinter(string FileName, string DocName)
        {
            string file = Native(FileName);
            if (file.Length == 0) return SFWER_PARAMETER;
            if (!Directory.Exists(Path.GetDirectoryName(Path.GetFullPath(file)))) return SFWER_WRITEFAIL;
            printFile = file;
            Environment.SetEnvironmentVariable(PrintVariable, file);
            return SFWER_SUCCESS;
        }

        /// <summary>Finishes the print job: non-zero while nothing has been printed since SetupPrinter.</summary>
        public short TerminatePrinter()
        {
            if (printFile == null || !File.Exists(printFile)) return SFWER_NODATA;
            string[] record = File.ReadAllLines(printFile, Encoding.UTF8);
            bool picture = false;
            List<Bitmap> pages = new List<Bitmap> { DocumentImages.FaxPage() };
            try
            {
                using (Graphics graphics = Graphics.FromImage(pages[0]))
                {
                    foreach (string line in record)
                    {
                        picture |= Draw(graphics, pages, line);
                    }
                }
                // TIFF pages (PackBits): black and white, or full colour where an image was printed.
                if (!DocumentImages.Write(pages, printFile, 2, 5, picture ? 5 : 1, 0)) return SFWER_WRITEFAIL;
            }
            finally
            {
                DocumentImages.Dispose(pages);
            }
            printFile = null;
            Environment.SetEnvironmentVariable(PrintVariable, null);
            return SFWER_SUCCESS;
        }

        /// <summary>Draws one item of the record on the first page (a text file on the pages from it on); true for an image.</summary>
        private static bool Draw(Graphics graphics, List<Bitmap> pages, string line)
        {
            string[] item = line.Split(new char[] { ' ' }, 8);
            Func<int, int> n = i => int.Parse(item[i]);
            if (item[0] == "L" && item.Length >= 6)
            {
                using (Pen pen = new Pen(Color.Black, n(5)))
                {
                    graphics.DrawLine(pen, n(1), n(2), n(3), n(4));
                }
            }
            else if (item[0] == "T" && item.Length >= 7)
            {
                // DrawText's format: DT_CENTER 1, DT_RIGHT 2, DT_VCENTER 4, DT_BOTTOM 8 (these two
                // with DT_SINGLELINE 32 only).
                int format = n(6);
                string text = item.Length > 7 ? Regex.Replace(item[7], @"\\(.)", m => m.Groups[1].Value == "n" ? "\n" : m.Groups[1].Value == "r" ? "" : m.Groups[1].Value) : "";
                using (StringFormat layout = new StringFormat())
                using (Font font = new Font(FontFamily.GenericSansSerif, n(5) > 0 ? n(5) : 16, GraphicsUnit.Pixel))
                {
                    layout.Alignment = (format & 1) != 0 ? StringAlignment.Center : (format & 2) != 0 ? StringAlignment.Far : StringAlignment.Near;
                    if ((format & 32) != 0)
                    {
                        layout.FormatFlags = StringFormatFlags.NoWrap;
                        layout.LineAlignment = (format & 4) != 0 ? StringAlignment.Center : (format & 8) != 0 ? StringAlignment.Far : StringAlignment.Near;
                    }
                    graphics.DrawString(text, font, Brushes.Black, RectangleF.FromLTRB(n(1), n(2), n(3), n(4)), layout);
                }
            }
            else if (item[0] == "F" && item.Length >= 2)
            {
                return DrawFile(graphics, pages, line.Substring(2));
            }
            return false;
        }

        /// <summary>A printed file: an image is drawn fitted to the page, anything else as lines of text on as many pages as they need.</summary>
        private static bool DrawFile(Graphics graphics, List<Bitmap> pages, string file)
        {
            byte[] bytes = File.ReadAllBytes(file);
            try
            {
                using (MemoryStream stream = new MemoryStream(bytes))
                using (Image image = Image.FromStream(stream))
                {
                    float scale = Math.Min((float)DocumentImages.PageWidth / image.Width, (float)DocumentImages.PageHeight / image.Height);
                    graphics.DrawImage(image, 0, 0, image.Width * scale, image.Height * scale);
                    return true;
                }
            }
            catch (ArgumentException)
            {
            }
            catch (OutOfMemoryException)
            {
            }
            DocumentImages.DrawText(pages, Encoding.UTF8.GetString(bytes));
            return false;
        }
    }
}
