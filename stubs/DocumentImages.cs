// Stand-in (part of the document component's stand-in, DocumentComponent.cs): the page work of the
// fax SDK's document component. Reads pages with System.Drawing (a text file: its lines drawn on fax
// pages), changes them as the conversion asks, writes JPEG through System.Drawing and BMP/TIFF bytes
// itself (libgdiplus writes neither indexed pixels nor more than one TIFF page).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;

namespace StandIns
{
    /// <summary>
    /// Detects a file's type from its leading bytes, then loads its pages as white-backed 32-bit
    /// bitmaps: a text file is drawn line by line onto fax-sized pages, and a link file yields its
    /// cover's pages followed by its document's. Convert first checks its arguments, then crops,
    /// rotates and resamples each page according to saveMode, draws it onto a blank page, and
    /// passes the list to Write; its finally block disposes the pages whatever the outcome. Write
    /// reduces the chosen pages to a Raster holding a palette and per-pixel indices for the
    /// requested colour mode. It then encodes the first page as BMP or JPEG, or every page as one
    /// TIFF, with PackBits compression when comp is 5. The TIFF writer links each page's directory
    /// through the offset slot left by the previous one.
    /// </summary>
    internal static class DocumentImages
    {
        /// <summary>First line of a link file; the next two lines name the cover and the document.</summary>
        public const string LinkHeader = "SFWLNK";

        /// <summary>A fax page (the fax printer's, and a text document's): size in pixels, resolution in dpi.</summary>
        public const int PageWidth = 1728, PageHeight = 2292, PageDx = 204, PageDy = 196;

        // Paper codes of SfwDoc_Define.vb with their size in 0.1 mm.
        static readonly int[][] Papers = { new[] { 0, 2100, 2970 }, new[] { 1, 2570, 3640 }, new[] { 2, 2970, 4200 },
            new[] { 3, 1480, 2100 }, new[] { 4, 1820, 2570 }, new[] { 10, 2794, 4318 }, new[] { 11, 2159, 3556 },
            new[] { 12, 2159, 2794 }, new[] { 13, 1397, 2159 } };

        sealed class Raster
        {
            public int W, H, Bits = 24;
            public float Dx, Dy;
            public int[] Argb, Pal;
            public byte[] Idx;
            public bool Gray;
        }

        /// <summary>A name as the caller passes it: cut at the first NUL, trailing blanks dropped (as Windows does).</summary>
        public static string Name(string text)
        {
            string name = Station.Clean(text).TrimEnd(' ');
            return Path.DirectorySeparatorChar == '/' ? name.Replace('\\', '/') : name;
        }

        /// <summary>The file type by content (SFWDOC_FileType_*); a TIFF's compression goes to comp (SFWDOC_TiffComp_*, 0 for none of them).</summary>
        public static short FileType(string name, ref short comp)
        {
            try
            {
                byte[] bytes = File.ReadAllBytes(name);
                string head = Encoding.ASCII.GetString(bytes, 0, Math.Min(8, bytes.Length));
                if (head.StartsWith("BM")) return 1;
                if (head.StartsWith("II*\0") || head.StartsWith("MM\0*"))
                {
                    Func<int, int, int> at = (o, n) => Enumerable.Range(0, n).Sum(k => bytes[o + k] << 8 * (bytes[0] == 'M' ? n - 1 - k : k));
                    int ifd = at(4, 4), entry = Enumerable.Range(0, at(ifd, 2)).Select(i => ifd + 2 + i * 12).FirstOrDefault(e => at(e, 2) == 259);
                    int v = entry > 0 ? at(entry + 8, 2) : 0;
                    comp = (short)(v == 1 ? 1 : v == 2 ? 2 : v == 3 ? 3 : v == 4 ? 7 : v == 32773 ? 5 : v == 6 || v == 7 ? 8 : 0);
                    return 2;
                }
                if (bytes[0] == 0x0A && bytes[2] == 1) return 3;
                if (BitConverter.ToUInt32(bytes, 0) == 0x3ADE68B1) return 5;
                if (head.StartsWith(LinkHeader)) return 6;
                if (bytes[0] == 0xFF && bytes[1] == 0xD8 && bytes[2] == 0xFF) return 7;
                if (head.StartsWith("%PDF")) return 9;
                return (short)(bytes.Take(4096).All(c => c >= 32 || c == 9 || c == 10 || c == 12 || c == 13 || c == 26 || c == 27) ? 8 : 0);
            }
            catch (Exception)
            {
                return 0;
            }
        }

        /// <summary>All pages of an image or text file (a link file: the cover's pages, then the document's), white behind; null when unreadable.</summary>
        public static List<Bitmap> Load(string name)
        {
            short comp = 0, type = FileType(name, ref comp);
            if (type == 6)
            {
                string[] lines = File.ReadAllLines(name);
                List<Bitmap> cover = lines.Length > 2 ? Load(lines[1]) : null, doc = cover != null ? Load(lines[2]) : null;
                if (doc == null) Dispose(cover);
                return doc == null ? null : cover.Concat(doc).ToList();
            }
            var pages = new List<Bitmap>();
            try
            {
                byte[] bytes = File.ReadAllBytes(name);
                if (type == 8)
                {
                    // One page at least, as the fax printer gives for an empty file.
                    pages.Add(FaxPage());
                    DrawText(pages, Encoding.UTF8.GetString(bytes));
                    return pages;
                }
                using (Image image = Image.FromStream(new MemoryStream(bytes)))
                {
                    // libgdiplus reads no BMP resolution (0): the header's pixels per metre give it.
                    Func<float, int, float> dpi = (r, at) => r > 0 || type != 1 ? r : BitConverter.ToInt32(bytes, at) * 0.0254f;
                    var dimension = new FrameDimension(image.FrameDimensionsList[0]);
                    for (int i = 0, n = image.GetFrameCount(dimension); i < n; i++)
                    {
                        image.SelectActiveFrame(dimension, i);
                        Bitmap page = Blank(image.Width, image.Height, dpi(image.HorizontalResolution, 38), dpi(image.VerticalResolution, 42));
                        pages.Add(page);
                        using (Graphics g = Graphics.FromImage(page))
                        {
                            g.DrawImage(image, 0, 0, image.Width, image.Height);
                        }
                    }
                }
                return pages;
            }
            catch (Exception)
            {
                Dispose(pages);
                return null;
            }
        }

        public static void Dispose(List<Bitmap> pages)
        {
            if (pages != null) pages.ForEach(p => p.Dispose());
        }

        /// <summary>A blank fax page.</summary>
        public static Bitmap FaxPage()
        {
            return Blank(PageWidth, PageHeight, PageDx, PageDy);
        }

        /// <summary>
        /// Draws the lines of a text (monospace, 40 px apart, 80 px margins) from the top of the first
        /// page on, adding fax pages to the list as the lines need; a line break at the end makes no line.
        /// </summary>
        public static void DrawText(List<Bitmap> pages, string text)
        {
            string[] lines = text.Split('\n');
            int perPage = (PageHeight - 160) / 40;
            using (var font = new Font(FontFamily.GenericMonospace, 32, GraphicsUnit.Pixel))
            {
                for (int i = 0; i < lines.Length - (text.EndsWith("\n") ? 1 : 0); i++)
                {
                    if (i / perPage == pages.Count) pages.Add(FaxPage());
                    using (Graphics g = Graphics.FromImage(pages[i / perPage]))
                    {
                        g.DrawString(lines[i].TrimEnd('\r'), font, Brushes.Black, 80, 80 + i % perPage * 40);
                    }
                }
            }
        }

        static Bitmap Blank(int w, int h, float dx, float dy)
        {
            var page = new Bitmap(w, h, PixelFormat.Format32bppArgb);
            page.SetResolution(dx > 0 ? dx : 96, dy > 0 ? dy : 96);
            using (Graphics g = Graphics.FromImage(page))
            {
                g.Clear(Color.White);
            }
            return page;
        }

        /// <summary>
        /// Changes the pages as ConvertFile asks and writes them: fit 1 cuts white margins, rotate
        /// counts right quarter turns, resolutions resample, saveMode 1 paper size, 2 width A4/B4/A3,
        /// 3 width A4, 4 width/height in pixels. Returns 0 or the SFWDOC_ERR_CF_* code; disposes the pages.
        /// </summary>
        public static int Convert(List<Bitmap> pages, string file, int type, int comp, int color, int quality,
            int saveMode, int paper, int fit, int rotate, int width, int height, int resoX, int resoY)
        {
            try
            {
                if (rotate < 0 || rotate > 3) return 66;
                if (fit < 0 || fit > 1) return 67;
                if (saveMode < 0 || saveMode > 4 || width < 0 || height < 0 || resoX < 0 || resoY < 0 || saveMode == 1 && !Papers.Any(p => p[0] == paper)) return 65;
                if (type != 1 && type != 2 && type != 7 || type == 2 && comp != 1 && comp != 5) return 64;
                for (int i = 0; i < pages.Count; i++)
                {
                    Bitmap p = pages[i];
                    if (fit == 1) p = pages[i] = Replace(p, Trim(p));
                    p.RotateFlip((RotateFlipType)rotate);
                    float dx = resoX > 0 ? resoX : p.HorizontalResolution, dy = resoY > 0 ? resoY : p.VerticalResolution;
                    int w = (int)Math.Round(p.Width * dx / p.HorizontalResolution), h = (int)Math.Round(p.Height * dy / p.VerticalResolution);
                    int cw = 0, ch = 0;
                    Func<int, int> paperW = code => (int)(Papers.First(s => s[0] == code)[1] * dx / 254), paperH = code => (int)(Papers.First(s => s[0] == code)[2] * dy / 254);
                    if (saveMode == 1)
                    {
                        cw = paperW(paper);
                        ch = paperH(paper);
                        double scale = Math.Min((double)cw / w, (double)ch / h);
                        w = (int)(w * scale);
                        h = (int)(h * scale);
                    }
                    else if (saveMode == 2 || saveMode == 3)
                    {
                        int to = saveMode == 3 || w <= paperW(0) ? paperW(0) : w <= paperW(1) ? paperW(1) : paperW(2);
                        h = (int)((long)h * to / w);
                        w = to;
                    }
                    else if (saveMode == 4 && (width > 0 || height > 0))
                    {
                        int ow = w;
                        w = width > 0 ? width : (int)((long)w * height / h);
                        h = height > 0 ? height : (int)((long)h * width / ow);
                    }
                    if (w < 1 || h < 1 || w > 20000 || h > 20000) return 65;
                    Bitmap n = Blank(cw > 0 ? cw : w, ch > 0 ? ch : h, dx, dy);
                    using (Graphics g = Graphics.FromImage(n))
                    {
                        g.DrawImage(p, 0, 0, w, h);
                    }
                    pages[i] = Replace(p, n);
                }
                return Write(pages, file, type, comp, color, quality) ? 0 : 64;
            }
            finally
            {
                Dispose(pages);
            }
        }

        static Bitmap Replace(Bitmap old, Bitmap page)
        {
            if (old != page) old.Dispose();
            return page;
        }

        static Bitmap Trim(Bitmap p)
        {
            int[] argb = Argb(p);
            List<int> ink = Enumerable.Range(0, argb.Length).Where(i => (argb[i] & 0xF0F0F0) != 0xF0F0F0).ToList();
            if (ink.Count == 0) return p;
            int left = ink.Min(i => i % p.Width), top = ink[0] / p.Width;
            return p.Clone(new Rectangle(left, top, ink.Max(i => i % p.Width) - left + 1, ink[ink.Count - 1] / p.Width - top + 1), PixelFormat.Format32bppArgb);
        }

        /// <summary>True when the page holds colour (not only greys).</summary>
        public static bool IsColour(Bitmap p)
        {
            return Argb(p).Any(c => Math.Max(Math.Abs((c >> 16 & 0xFF) - (c >> 8 & 0xFF)), Math.Abs((c >> 8 & 0xFF) - (c & 0xFF))) > 24);
        }

        /// <summary>Draws the lines that are not null on the page, from a fifth of its height down, wrapped.</summary>
        public static void DrawLines(Bitmap p, IEnumerable<string> lines)
        {
            using (Graphics g = Graphics.FromImage(p))
            using (var font = new Font(FontFamily.GenericSansSerif, Math.Max(8f, p.Height / 48f), GraphicsUnit.Pixel))
            {
                float y = p.Height / 5f;
                foreach (string line in lines.Where(l => l != null))
                {
                    var box = new RectangleF(p.Width / 10f, y, p.Width * 0.8f, p.Height - y);
                    g.DrawString(line, font, Brushes.Black, box);
                    y += g.MeasureString(line, font, (int)box.Width).Height + font.Height / 2f;
                }
            }
        }

        static int[] Argb(Bitmap p)
        {
            BitmapData d = p.LockBits(new Rectangle(0, 0, p.Width, p.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb);
            var argb = new int[p.Width * p.Height];
            for (int y = 0; y < p.Height; y++)
            {
                Marshal.Copy(d.Scan0 + y * d.Stride, argb, y * p.Width, p.Width);
            }
            p.UnlockBits(d);
            return argb;
        }

        static int Lum(int c)
        {
            return ((c >> 16 & 0xFF) * 299 + (c >> 8 & 0xFF) * 587 + (c & 0xFF) * 114) / 1000;
        }

        static int[] Cube(int n, int top)
        {
            return Enumerable.Range(0, n * n * n).Select(i => unchecked((int)0xFF000000) | (i / (n * n) * top / (n - 1)) << 16 | (i / n % n * top / (n - 1)) << 8 | i % n * top / (n - 1)).ToArray();
        }

        static int[] Ramp(int n)
        {
            return Enumerable.Range(0, n).Select(i => unchecked((int)0xFF000000) | (i * 255 / (n - 1)) * 0x10101).ToArray();
        }

        /// <summary>The page in the colours of SFWDOC_Color_* (0: black and white stays 1 bit, else full colour).</summary>
        static Raster Reduce(Bitmap p, int color)
        {
            var r = new Raster { W = p.Width, H = p.Height, Dx = p.HorizontalResolution, Dy = p.VerticalResolution, Argb = Argb(p) };
            if (color == 0) color = r.Argb.All(c => (c | unchecked((int)0xFF000000)) == -1 || (c & 0xFFFFFF) == 0) ? 1 : 5;
            Func<int, int> index = null;
            switch (color)
            {
                case 1: r.Bits = 1; r.Gray = true; r.Pal = Ramp(2); index = c => Lum(c) >> 7; break;
                case 2: r.Bits = 4; r.Pal = Cube(2, 255); index = c => Eight(c, 128); break;
                case 3: r.Bits = 4; r.Pal = Cube(2, 255).Concat(Cube(2, 128)).ToArray(); index = c => Math.Max(c >> 16 & 0xFF, Math.Max(c >> 8 & 0xFF, c & 0xFF)) > 191 ? Eight(c, 128) : 8 + Eight(c, 64); break;
                case 4: r.Bits = 8; r.Pal = Cube(6, 255); index = c => ((c >> 16 & 0xFF) + 25) / 51 * 36 + ((c >> 8 & 0xFF) + 25) / 51 * 6 + ((c & 0xFF) + 25) / 51; break;
                case 6: r.Bits = 4; r.Gray = true; r.Pal = Ramp(16); index = c => (Lum(c) * 15 + 127) / 255; break;
                case 7: r.Bits = 8; r.Gray = true; r.Pal = Ramp(256); index = Lum; break;
            }
            if (index != null)
            {
                r.Idx = new byte[r.Argb.Length];
                for (int i = 0; i < r.Argb.Length; i++)
                {
                    r.Idx[i] = (byte)index(r.Argb[i]);
                    r.Argb[i] = r.Pal[r.Idx[i]];
                }
            }
            return r;
        }

        /// <summary>The index in Cube(2, …) of the colour, each channel on when it reaches the threshold.</summary>
        static int Eight(int c, int threshold)
        {
            return ((c >> 16 & 0xFF) >= threshold ? 4 : 0) + ((c >> 8 & 0xFF) >= threshold ? 2 : 0) + ((c & 0xFF) >= threshold ? 1 : 0);
        }

        /// <summary>Writes the pages: BMP (1) and JPEG (7) the first, TIFF (2) all, PackBits when comp is 5. False when the file can't be written.</summary>
        public static bool Write(List<Bitmap> pages, string file, int type, int comp, int color, int quality)
        {
            List<Raster> rasters = pages.Take(type == 2 ? pages.Count : 1).Select(p => Reduce(p, color)).ToList();
            byte[] data = type == 1 ? Bmp(rasters[0]) : type == 7 ? Jpeg(rasters[0], quality) : Tiff(rasters, comp == 5);
            try
            {
                File.WriteAllBytes(file, data);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        static byte[] Rows(Raster r, int stride, bool bgr)
        {
            var rows = new byte[stride * r.H];
            for (int y = 0; y < r.H; y++)
            {
                int row = y * stride;
                for (int x = 0; x < r.W; x++)
                {
                    int s = y * r.W + x, c = r.Argb[s];
                    if (r.Bits == 24)
                    {
                        rows[row + x * 3] = (byte)(bgr ? c : c >> 16);
                        rows[row + x * 3 + 1] = (byte)(c >> 8);
                        rows[row + x * 3 + 2] = (byte)(bgr ? c >> 16 : c);
                    }
                    else
                    {
                        int bit = x * r.Bits;
                        rows[row + bit / 8] |= (byte)(r.Idx[s] << (8 - r.Bits - bit % 8));
                    }
                }
            }
            return rows;
        }

        /// <summary>A top-down BMP with the page's depth and palette.</summary>
        static byte[] Bmp(Raster r)
        {
            int colours = r.Pal == null ? 0 : 1 << r.Bits, offset = 54 + colours * 4;
            byte[] rows = Rows(r, (r.W * r.Bits + 31) / 32 * 4, true);
            var m = new MemoryStream();
            var w = new BinaryWriter(m);
            w.Write((short)0x4D42); w.Write(offset + rows.Length); w.Write(0); w.Write(offset);
            w.Write(40); w.Write(r.W); w.Write(-r.H); w.Write((short)1); w.Write((short)r.Bits); w.Write(0); w.Write(rows.Length);
            w.Write((int)(r.Dx / 0.0254)); w.Write((int)(r.Dy / 0.0254)); w.Write(colours); w.Write(0);
            for (int i = 0; i < colours; i++) w.Write(i < r.Pal.Length ? r.Pal[i] & 0xFFFFFF : 0);
            w.Write(rows);
            return m.ToArray();
        }

        static byte[] Jpeg(Raster r, int quality)
        {
            using (var b = new Bitmap(r.W, r.H, PixelFormat.Format32bppArgb))
            {
                BitmapData d = b.LockBits(new Rectangle(0, 0, r.W, r.H), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb);
                for (int y = 0; y < r.H; y++) Marshal.Copy(r.Argb, y * r.W, d.Scan0 + y * d.Stride, r.W);
                b.UnlockBits(d);
                b.SetResolution(r.Dx, r.Dy);
                var parameters = new EncoderParameters(1);
                parameters.Param[0] = new EncoderParameter(System.Drawing.Imaging.Encoder.Quality, (long)(quality > 0 && quality <= 100 ? quality : 75));
                var m = new MemoryStream();
                b.Save(m, ImageCodecInfo.GetImageEncoders().First(c => c.FormatID == ImageFormat.Jpeg.Guid), parameters);
                // libgdiplus writes 72 dpi: the JFIF header takes the page's resolution (units 1 = dpi).
                byte[] data = m.ToArray();
                if (Encoding.ASCII.GetString(data, 6, 5) == "JFIF\0")
                {
                    data[13] = 1;
                    int dx = (int)Math.Round(r.Dx), dy = (int)Math.Round(r.Dy);
                    data[14] = (byte)(dx >> 8); data[15] = (byte)dx; data[16] = (byte)(dy >> 8); data[17] = (byte)dy;
                }
                return data;
            }
        }

        /// <summary>A little-endian TIFF, one strip per page: 1/4/8-bit grey or palette, or 24-bit RGB.</summary>
        static byte[] Tiff(List<Raster> pages, bool packBits)
        {
            var m = new MemoryStream();
            var w = new BinaryWriter(m);
            w.Write(0x002A4949);
            long link = m.Position;
            w.Write(0);
            foreach (Raster r in pages)
            {
                int stride = (r.W * r.Bits + 7) / 8;
                byte[] rows = Rows(r, stride, false);
                if (packBits) rows = PackBits(rows, stride);
                Func<byte[], uint> put = b =>
                {
                    if (m.Position % 2 == 1) w.Write((byte)0);
                    uint at = (uint)m.Position;
                    w.Write(b);
                    return at;
                };
                Func<int[], byte[]> shorts = v => v.SelectMany(s => BitConverter.GetBytes((ushort)s)).ToArray();
                uint strip = put(rows);
                uint dpi = put(new[] { (uint)Math.Round(r.Dx), 1u, (uint)Math.Round(r.Dy), 1u }.SelectMany(BitConverter.GetBytes).ToArray());
                bool rgb = r.Bits == 24, palette = !rgb && !r.Gray;
                var tags = new List<uint[]>
                {
                    new uint[] { 256, 4, 1, (uint)r.W }, new uint[] { 257, 4, 1, (uint)r.H },
                    new uint[] { 258, 3, rgb ? 3u : 1u, rgb ? put(shorts(new[] { 8, 8, 8 })) : (uint)r.Bits },
                    new uint[] { 259, 3, 1, packBits ? 32773u : 1u }, new uint[] { 262, 3, 1, rgb ? 2u : palette ? 3u : 1u },
                    new uint[] { 273, 4, 1, strip }, new uint[] { 277, 3, 1, rgb ? 3u : 1u }, new uint[] { 278, 4, 1, (uint)r.H },
                    new uint[] { 279, 4, 1, (uint)rows.Length }, new uint[] { 282, 5, 1, dpi }, new uint[] { 283, 5, 1, dpi + 8 },
                    new uint[] { 296, 3, 1, 2 },
                };
                if (palette)
                {
                    int[] map = Enumerable.Range(0, 3 << r.Bits).Select(i => i % (1 << r.Bits) < r.Pal.Length ? (r.Pal[i % (1 << r.Bits)] >> 8 * (2 - (i >> r.Bits)) & 0xFF) * 257 : 0).ToArray();
                    tags.Add(new uint[] { 320, 3, (uint)map.Length, put(shorts(map)) });
                }
                uint ifd = put(new byte[0]);
                m.Position = link;
                w.Write(ifd);
                m.Position = m.Length;
                w.Write((short)tags.Count);
                foreach (uint[] t in tags)
                {
                    w.Write((short)t[0]); w.Write((short)t[1]); w.Write(t[2]); w.Write(t[3]);
                }
                link = m.Position;
                w.Write(0);
            }
            return m.ToArray();
        }

        static byte[] PackBits(byte[] rows, int stride)
        {
            var o = new MemoryStream();
            for (int row = 0; row < rows.Length; row += stride)
            {
                for (int i = 0; i < stride;)
                {
                    int run = 1;
                    while (i + run < stride && run < 128 && rows[row + i + run] == rows[row + i]) run++;
                    if (run > 1)
                    {
                        o.WriteByte((byte)(1 - run));
                        o.WriteByte(rows[row + i]);
                        i += run;
                        continue;
                    }
                    int literal = 1;
                    while (i + literal < stride && literal < 128 && !(i + literal + 1 < stride && rows[row + i + literal] == rows[row + i + literal + 1])) literal++;
                    o.WriteByte((byte)(literal - 1));
                    o.Write(rows, row + i, literal);
                    i += literal;
                }
            }
            return o.ToArray();
        }
    }
}
