// Stand-in (part of FaxStation): the fax printer driver. SetupPrinter names the file the next print
// job becomes and gives that name to the Win32 stand-in (stubs/win32) in the environment variable
// SFW_PRINT_FILE; the Win32 stand-in writes the job's record at that path (format in sfwin32.c:
// "T left top right bottom fontheight format text", "L x1 y1 x2 y2 width", "F file"), and
// TerminatePrinter renders the record into one TIFF page at the same path.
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
        private const int PageWidth = 1728, PageHeight = 2292;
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
            using (Bitmap page = new Bitmap(PageWidth, PageHeight))
            {
                page.SetResolution(204, 196);
                using (Graphics graphics = Graphics.FromImage(page))
                {
                    graphics.Clear(Color.White);
                    foreach (string line in record)
                    {
                        picture |= Draw(graphics, line);
                    }
                }
                // One TIFF page (PackBits): black and white, or full colour where an image was printed.
                if (!DocumentImages.Write(new List<Bitmap> { page }, printFile, 2, 5, picture ? 5 : 1, 0)) return SFWER_WRITEFAIL;
            }
            printFile = null;
            Environment.SetEnvironmentVariable(PrintVariable, null);
            return SFWER_SUCCESS;
        }

        /// <summary>Draws one item of the record; true for an image.</summary>
        private static bool Draw(Graphics graphics, string line)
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
                return DrawFile(graphics, line.Substring(2));
            }
            return false;
        }

        /// <summary>A printed file: an image is drawn fitted to the page, anything else as lines of text.</summary>
        private static bool DrawFile(Graphics graphics, string file)
        {
            byte[] bytes = File.ReadAllBytes(file);
            try
            {
                using (MemoryStream stream = new MemoryStream(bytes))
                using (Image image = Image.FromStream(stream))
                {
                    float scale = Math.Min((float)PageWidth / image.Width, (float)PageHeight / image.Height);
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
            using (Font font = new Font(FontFamily.GenericMonospace, 32, GraphicsUnit.Pixel))
            {
                float y = 80;
                foreach (string line in Encoding.UTF8.GetString(bytes).Split('\n'))
                {
                    graphics.DrawString(line.TrimEnd('\r'), font, Brushes.Black, 80, y);
                    y += 40;
                }
            }
            return false;
        }
    }
}
