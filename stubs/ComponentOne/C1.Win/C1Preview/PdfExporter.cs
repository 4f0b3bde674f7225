// Stands in for ComponentOne C1.C1Preview.Export (not served): Exporter and PdfExporter write the pages of a
// C1PrintDocument to a PDF file. The PDF writer is minimal and own code: the standard Type 1 fonts with
// WinAnsi text, filled rectangles, lines and Flate-compressed RGB images (text that WinAnsi cannot hold is
// put in as an image of the text).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Globalization;
using System.IO;
using System.IO.Compression;
using System.Text;

namespace C1.C1Preview.Export
{
    public abstract class Exporter
    {
        /// <summary>The document to export (a C1PrintDocument).</summary>
        public object Document { get; set; }

        /// <summary>Kept for the callers; the stand-in has no options dialog.</summary>
        public bool ShowOptions { get; set; } = true;

        public OutputRange Range { get; set; }

        public void Export(string fileName)
        {
            if (!(Document is C1PrintDocument doc)) throw new InvalidOperationException("No document to export.");
            doc.EnsureGenerated();
            using (var stream = File.Create(fileName)) Write(doc, stream);
        }

        public void Export(Stream stream)
        {
            if (!(Document is C1PrintDocument doc)) throw new InvalidOperationException("No document to export.");
            doc.EnsureGenerated();
            Write(doc, stream);
        }

        internal abstract void Write(C1PrintDocument document, Stream stream);
    }

    public class PdfExporter : Exporter
    {
        internal override void Write(C1PrintDocument document, Stream stream)
        {
            var writer = new PdfWriter();
            foreach (var page in document.Pages)
                if (Range == null || Range.Contains(page.Number))
                {
                    var canvas = writer.AddPage(page.SizeMm);
                    page.Draw(canvas);
                    canvas.Finish();
                }
            writer.Save(stream, document.DocumentInfo.Title);
        }
    }

    /// <summary>A minimal PDF 1.4 writer.</summary>
    internal sealed class PdfWriter
    {
        private const double K = 72 / 25.4;
        private static readonly Encoding WinAnsi = Encoding.GetEncoding(1252, EncoderFallback.ExceptionFallback, DecoderFallback.ReplacementFallback);

        private readonly List<byte[]> _objects = new List<byte[]>();
        private readonly List<int> _pageIds = new List<int>();
        private readonly Dictionary<string, int> _fonts = new Dictionary<string, int>();
        private readonly Dictionary<Image, int> _images = new Dictionary<Image, int>();

        private int Reserve()
        {
            _objects.Add(null);
            return _objects.Count;
        }

        private void Set(int id, string text) => _objects[id - 1] = Latin(text);

        private void Set(int id, string dict, byte[] data)
        {
            var ms = new MemoryStream();
            var head = Latin(dict.Replace("#LEN#", data.Length.ToString(CultureInfo.InvariantCulture)) + "\nstream\n");
            ms.Write(head, 0, head.Length);
            ms.Write(data, 0, data.Length);
            var tail = Latin("\nendstream");
            ms.Write(tail, 0, tail.Length);
            _objects[id - 1] = ms.ToArray();
        }

        private static byte[] Latin(string s) => Encoding.GetEncoding(28591).GetBytes(s);

        internal PageCanvas AddPage(SizeF sizeMm)
        {
            int id = Reserve();
            _pageIds.Add(id);
            return new PageCanvas(this, id, sizeMm.Width * K, sizeMm.Height * K);
        }

        internal string FontName(Font font)
        {
            string family = font.FontFamily.Name.ToLowerInvariant();
            bool bold = font.Bold, italic = font.Italic;
            string name;
            if (family.Contains("times") || family.Contains("serif") && !family.Contains("sans"))
                name = bold && italic ? "Times-BoldItalic" : bold ? "Times-Bold" : italic ? "Times-Italic" : "Times-Roman";
            else if (family.Contains("courier") || family.Contains("mono"))
                name = bold && italic ? "Courier-BoldOblique" : bold ? "Courier-Bold" : italic ? "Courier-Oblique" : "Courier";
            else
                name = bold && italic ? "Helvetica-BoldOblique" : bold ? "Helvetica-Bold" : italic ? "Helvetica-Oblique" : "Helvetica";
            if (!_fonts.ContainsKey(name))
            {
                int id = Reserve();
                Set(id, "<< /Type /Font /Subtype /Type1 /BaseFont /" + name + " /Encoding /WinAnsiEncoding >>");
                _fonts[name] = id;
            }
            return "F" + _fonts[name];
        }

        internal string ImageName(Image image)
        {
            if (!_images.TryGetValue(image, out int id))
            {
                id = AddImage(image);
                _images[image] = id;
            }
            return "Im" + id;
        }

        private int AddImage(Image image)
        {
            int w = image.Width, h = image.Height;
            var rgb = new byte[w * h * 3];
            var alpha = new byte[w * h];
            bool hasAlpha = false;
            using (var bmp = new Bitmap(w, h, PixelFormat.Format32bppArgb))
            {
                using (var g = Graphics.FromImage(bmp)) g.DrawImage(image, 0, 0, w, h);
                var data = bmp.LockBits(new Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb);
                var row = new byte[w * 4];
                for (int y = 0; y < h; y++)
                {
                    System.Runtime.InteropServices.Marshal.Copy(data.Scan0 + y * data.Stride, row, 0, row.Length);
                    for (int x = 0; x < w; x++)
                    {
                        int i = y * w + x;
                        rgb[i * 3] = row[x * 4 + 2];
                        rgb[i * 3 + 1] = row[x * 4 + 1];
                        rgb[i * 3 + 2] = row[x * 4];
                        alpha[i] = row[x * 4 + 3];
                        if (alpha[i] != 255) hasAlpha = true;
                    }
                }
                bmp.UnlockBits(data);
            }
            string smask = "";
            if (hasAlpha)
            {
                int maskId = Reserve();
                Set(maskId, "<< /Type /XObject /Subtype /Image /Width " + w + " /Height " + h + " /ColorSpace /DeviceGray /BitsPerComponent 8 /Filter /FlateDecode /Length #LEN# >>", Zlib(alpha));
                smask = " /SMask " + maskId + " 0 R";
            }
            int id = Reserve();
            Set(id, "<< /Type /XObject /Subtype /Image /Width " + w + " /Height " + h + " /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /FlateDecode" + smask + " /Length #LEN# >>", Zlib(rgb));
            return id;
        }

        internal static byte[] Zlib(byte[] data)
        {
            var ms = new MemoryStream();
            ms.WriteByte(0x78);
            ms.WriteByte(0x9C);
            using (var z = new DeflateStream(ms, CompressionLevel.Optimal, true)) z.Write(data, 0, data.Length);
            uint a = 1, b = 0;
            foreach (var d in data)
            {
                a = (a + d) % 65521;
                b = (b + a) % 65521;
            }
            uint adler = (b << 16) | a;
            ms.WriteByte((byte)(adler >> 24));
            ms.WriteByte((byte)(adler >> 16));
            ms.WriteByte((byte)(adler >> 8));
            ms.WriteByte((byte)adler);
            return ms.ToArray();
        }

        internal static bool CanEncode(string text)
        {
            try
            {
                WinAnsi.GetBytes(text);
                return true;
            }
            catch (EncoderFallbackException)
            {
                return false;
            }
        }

        internal static string PdfString(string text)
        {
            var sb = new StringBuilder("(");
            foreach (var b in WinAnsi.GetBytes(text))
            {
                if (b == '(' || b == ')' || b == '\\') sb.Append('\\').Append((char)b);
                else if (b < 32 || b > 126) sb.Append('\\').Append(Convert.ToString(b, 8).PadLeft(3, '0'));
                else sb.Append((char)b);
            }
            return sb.Append(')').ToString();
        }

        internal void FinishPage(int id, double width, double height, string content, HashSet<string> fonts, HashSet<string> images)
        {
            int contentId = Reserve();
            Set(contentId, "<< /Filter /FlateDecode /Length #LEN# >>", Zlib(Latin(content)));
            var res = new StringBuilder("<< /ProcSet [/PDF /Text /ImageC /ImageB]");
            if (fonts.Count > 0)
            {
                res.Append(" /Font <<");
                foreach (var f in fonts) res.Append(" /").Append(f).Append(' ').Append(f.Substring(1)).Append(" 0 R");
                res.Append(" >>");
            }
            if (images.Count > 0)
            {
                res.Append(" /XObject <<");
                foreach (var i in images) res.Append(" /").Append(i).Append(' ').Append(i.Substring(2)).Append(" 0 R");
                res.Append(" >>");
            }
            res.Append(" >>");
            Set(id, "<< /Type /Page /Parent #PAGES# 0 R /MediaBox [0 0 " + N(width) + " " + N(height) + "] /Resources " + res + " /Contents " + contentId + " 0 R >>");
        }

        internal static string N(double v) => Math.Round(v, 3).ToString("0.###", CultureInfo.InvariantCulture);

        internal void Save(Stream stream, string title)
        {
            int pagesId = Reserve();
            var kids = new StringBuilder();
            foreach (var id in _pageIds) kids.Append(id).Append(" 0 R ");
            Set(pagesId, "<< /Type /Pages /Kids [" + kids + "] /Count " + _pageIds.Count + " >>");
            foreach (var id in _pageIds)
                _objects[id - 1] = Latin(Encoding.GetEncoding(28591).GetString(_objects[id - 1]).Replace("#PAGES#", pagesId.ToString(CultureInfo.InvariantCulture)));
            int infoId = Reserve();
            Set(infoId, "<< /Title " + (CanEncode(title ?? "") ? PdfString(title ?? "") : "()") + " /Producer (NORROVIO C1 stand-in) >>");
            int catalogId = Reserve();
            Set(catalogId, "<< /Type /Catalog /Pages " + pagesId + " 0 R >>");

            var offsets = new List<long>();
            void W(byte[] b) => stream.Write(b, 0, b.Length);
            long pos = 0;
            void WP(byte[] b) { W(b); pos += b.Length; }
            WP(Latin("%PDF-1.4\n%\u00e2\u00e3\u00cf\u00d3\n"));
            for (int i = 0; i < _objects.Count; i++)
            {
                offsets.Add(pos);
                WP(Latin((i + 1) + " 0 obj\n"));
                WP(_objects[i]);
                WP(Latin("\nendobj\n"));
            }
            long xref = pos;
            var sb = new StringBuilder();
            sb.Append("xref\n0 ").Append(_objects.Count + 1).Append("\n0000000000 65535 f \n");
            foreach (var o in offsets) sb.Append(o.ToString("0000000000", CultureInfo.InvariantCulture)).Append(" 00000 n \n");
            sb.Append("trailer\n<< /Size ").Append(_objects.Count + 1).Append(" /Root ").Append(catalogId).Append(" 0 R /Info ").Append(infoId).Append(" 0 R >>\nstartxref\n").Append(xref).Append("\n%%EOF\n");
            W(Latin(sb.ToString()));
        }

        /// <summary>Collects one page's content stream.</summary>
        internal sealed class PageCanvas : IPageCanvas
        {
            private readonly PdfWriter _writer;
            private readonly int _id;
            private readonly double _width, _height;
            private readonly StringBuilder _content = new StringBuilder();
            private readonly HashSet<string> _fonts = new HashSet<string>();
            private readonly HashSet<string> _images = new HashSet<string>();

            internal PageCanvas(PdfWriter writer, int id, double width, double height)
            {
                _writer = writer;
                _id = id;
                _width = width;
                _height = height;
            }

            private static string Rgb(Color c) => N(c.R / 255.0) + " " + N(c.G / 255.0) + " " + N(c.B / 255.0);

            public void FillRect(double x, double y, double w, double h, Color color)
            {
                if (color.A == 0) return;
                _content.Append(Rgb(color)).Append(" rg ").Append(N(x * K)).Append(' ').Append(N(_height - (y + h) * K)).Append(' ')
                    .Append(N(w * K)).Append(' ').Append(N(h * K)).Append(" re f\n");
            }

            public void DrawLine(double x1, double y1, double x2, double y2, double width, Color color, DashStyle dash)
            {
                string pattern = dash == DashStyle.Dash ? "[3 2] 0 d " : dash == DashStyle.Dot ? "[1 1] 0 d " : "[] 0 d ";
                _content.Append(N(width * K)).Append(" w ").Append(pattern).Append(Rgb(color)).Append(" RG ")
                    .Append(N(x1 * K)).Append(' ').Append(N(_height - y1 * K)).Append(" m ")
                    .Append(N(x2 * K)).Append(' ').Append(N(_height - y2 * K)).Append(" l S\n");
            }

            public void DrawText(string text, Font font, Color color, double x, double y)
            {
                if (string.IsNullOrEmpty(text)) return;
                if (!CanEncode(text))
                {
                    DrawTextAsImage(text, font, color, x, y);
                    return;
                }
                string f = _writer.FontName(font);
                _fonts.Add(f);
                double baseline = y + C1.C1Preview.TextMeasure.Ascent(font);
                _content.Append("BT /").Append(f).Append(' ').Append(N(font.SizeInPoints)).Append(" Tf ").Append(Rgb(color)).Append(" rg ")
                    .Append(N(x * K)).Append(' ').Append(N(_height - baseline * K)).Append(" Td ").Append(PdfString(text)).Append(" Tj ET\n");
            }

            private void DrawTextAsImage(string text, Font font, Color color, double x, double y)
            {
                const float dpi = 300;
                double wMm = C1.C1Preview.TextMeasure.Width(text, font) + 0.5, hMm = C1.C1Preview.TextMeasure.LineHeight(font);
                int wPx = Math.Max(1, (int)Math.Ceiling(wMm / 25.4 * dpi)), hPx = Math.Max(1, (int)Math.Ceiling(hMm / 25.4 * dpi));
                var bmp = new Bitmap(wPx, hPx, PixelFormat.Format32bppArgb);
                bmp.SetResolution(dpi, dpi);
                using (var g = Graphics.FromImage(bmp))
                using (var b = new SolidBrush(color))
                using (var pixelFont = new Font(font.FontFamily, font.SizeInPoints * dpi / 72, font.Style, GraphicsUnit.Pixel))
                {
                    g.Clear(Color.Transparent);
                    g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit;
                    g.DrawString(text, pixelFont, b, 0, 0, C1.C1Preview.TextMeasure.Format);
                }
                DrawImage(bmp, x, y, wMm, hMm);
            }

            public void DrawImage(Image image, double x, double y, double w, double h)
            {
                string name = _writer.ImageName(image);
                _images.Add(name);
                _content.Append("q ").Append(N(w * K)).Append(" 0 0 ").Append(N(h * K)).Append(' ')
                    .Append(N(x * K)).Append(' ').Append(N(_height - (y + h) * K)).Append(" cm /").Append(name).Append(" Do Q\n");
            }

            internal void Finish() => _writer.FinishPage(_id, _width, _height, _content.ToString(), _fonts, _images);
        }
    }
}
