// Stand-in for the fax viewer program SfwVw20.exe that the programs start with Shell
// ("<install folder>\SfwVw20.exe [/T<title>] <file>"): opens the fax file (a TIFF or another image)
// in a window showing its pages one under another.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Windows.Forms;

namespace StandIns
{
    internal static class Viewer
    {
        [STAThread]
        private static void Main(string[] args)
        {
            string file = null, title = "SfwVw20";
            foreach (string arg in args)
            {
                if (File.Exists(arg))
                {
                    file = arg;
                }
                else if (arg.StartsWith("/T"))
                {
                    title = arg.Substring(2);
                }
            }
            Form form = new Form { Text = file == null ? title : title + " - " + Path.GetFileName(file), Width = 720, Height = 900 };
            FlowLayoutPanel pages = new FlowLayoutPanel { Dock = DockStyle.Fill, AutoScroll = true, FlowDirection = FlowDirection.TopDown, WrapContents = false };
            form.Controls.Add(pages);
            try
            {
                if (file == null)
                {
                    throw new FileNotFoundException("no file given");
                }
                // Read through a stream so that Mono's path mapping (MONO_IOMAP) applies to the name.
                using (Stream stream = File.OpenRead(file))
                using (Image image = Image.FromStream(stream))
                {
                    int count = image.GetFrameCount(FrameDimension.Page);
                    for (int i = 0; i < count; i++)
                    {
                        image.SelectActiveFrame(FrameDimension.Page, i);
                        // Fax pages are often finer across than down (204 x 98 dpi): shown at their true aspect.
                        float across = image.HorizontalResolution, down = image.VerticalResolution;
                        int height = across > 0 && down > 0 ? (int)(image.Height * across / down) : image.Height;
                        Bitmap page = new Bitmap(image.Width, height);
                        using (Graphics g = Graphics.FromImage(page))
                        {
                            g.DrawImage(image, 0, 0, image.Width, height);
                        }
                        pages.Controls.Add(new PictureBox { Image = page, SizeMode = PictureBoxSizeMode.Zoom, BorderStyle = BorderStyle.FixedSingle, Width = 660, Height = 660 * height / image.Width });
                    }
                }
            }
            catch (Exception e) when (e is ArgumentException || e is IOException || e is UnauthorizedAccessException)
            {
                pages.Controls.Add(new Label { Text = file + ": " + e.Message, AutoSize = true });
            }
            Application.Run(form);
        }
    }
}
