// Stands in for ComponentOne C1.C1Preview (not served): the layout engine. Render objects become blocks
// (unsplittable strips of a page with the drawing primitives in them); the document puts the blocks onto
// pages, and a page is drawn onto any IPageCanvas (printer or screen Graphics, PDF). Sizes are millimetres.
// Own code written from the callers.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Text.RegularExpressions;

namespace C1.C1Preview
{
    internal interface IPageCanvas
    {
        void FillRect(double x, double y, double w, double h, Color color);
        void DrawLine(double x1, double y1, double x2, double y2, double width, Color color, DashStyle dash);
        void DrawText(string text, Font font, Color color, double x, double y);
        void DrawImage(Image image, double x, double y, double w, double h);
    }

    internal abstract class Prim
    {
        internal abstract Prim Moved(double dy);
        internal abstract void Draw(IPageCanvas canvas, C1Page page);
    }

    internal sealed class RectPrim : Prim
    {
        internal readonly double X, Y, W, H;
        internal readonly Color Color;
        internal RectPrim(double x, double y, double w, double h, Color color) { X = x; Y = y; W = w; H = h; Color = color; }
        internal override Prim Moved(double dy) => new RectPrim(X, Y + dy, W, H, Color);
        internal override void Draw(IPageCanvas canvas, C1Page page) => canvas.FillRect(X, Y, W, H, Color);
    }

    internal sealed class LinePrim : Prim
    {
        internal readonly double X1, Y1, X2, Y2, Width;
        internal readonly Color Color;
        internal readonly DashStyle Dash;
        internal LinePrim(double x1, double y1, double x2, double y2, double width, Color color, DashStyle dash) { X1 = x1; Y1 = y1; X2 = x2; Y2 = y2; Width = width; Color = color; Dash = dash; }
        internal override Prim Moved(double dy) => new LinePrim(X1, Y1 + dy, X2, Y2 + dy, Width, Color, Dash);
        internal override void Draw(IPageCanvas canvas, C1Page page) => canvas.DrawLine(X1, Y1, X2, Y2, Width, Color, Dash);
    }

    internal sealed class TextPrim : Prim
    {
        internal readonly string Text;
        internal readonly Font Font;
        internal readonly Color Color;
        internal readonly double X, Y, BoxX, BoxWidth;
        internal readonly AlignHorzEnum Align;
        internal TextPrim(string text, Font font, Color color, double x, double y, double boxX, double boxWidth, AlignHorzEnum align) { Text = text; Font = font; Color = color; X = x; Y = y; BoxX = boxX; BoxWidth = boxWidth; Align = align; }
        internal override Prim Moved(double dy) => new TextPrim(Text, Font, Color, X, Y + dy, BoxX, BoxWidth, Align);

        private static readonly Regex PageTag = new Regex(@"\[(PageNo|PageCount)\s*(?:([-+])\s*(\d+))?\s*\]");

        internal override void Draw(IPageCanvas canvas, C1Page page)
        {
            string text = Text;
            double x = X;
            if (text.IndexOf('[') >= 0)
            {
                // page tags are filled in when the page is drawn; the line is re-aligned for the new length
                text = PageTag.Replace(text, m =>
                {
                    int n = m.Groups[1].Value == "PageNo" ? page.Number : page.Count;
                    if (m.Groups[2].Success) n += (m.Groups[2].Value == "-" ? -1 : 1) * int.Parse(m.Groups[3].Value);
                    return n.ToString();
                });
                if (text != Text && Align != AlignHorzEnum.Left)
                {
                    double w = TextMeasure.Width(text, Font);
                    x = Align == AlignHorzEnum.Center ? BoxX + (BoxWidth - w) / 2 : BoxX + BoxWidth - w;
                }
            }
            canvas.DrawText(text, Font, Color, x, Y);
        }
    }

    internal sealed class ImagePrim : Prim
    {
        internal readonly double X, Y, W, H;
        internal readonly Image Image;
        internal ImagePrim(double x, double y, double w, double h, Image image) { X = x; Y = y; W = w; H = h; Image = image; }
        internal override Prim Moved(double dy) => new ImagePrim(X, Y + dy, W, H, Image);
        internal override void Draw(IPageCanvas canvas, C1Page page) => canvas.DrawImage(Image, X, Y, W, H);
    }

    /// <summary>An unsplittable horizontal strip: its height, primitives (y from its top) and page-flow marks.</summary>
    internal sealed class Block
    {
        internal double Height;
        internal readonly List<Prim> Prims = new List<Prim>();
        internal int Group;
        internal int FirstRow;
        internal RenderObject BreakBefore;
        internal bool BreakAfter;
        internal LayoutChangeBase LayoutBefore;
        internal LayoutChangeBase LayoutAfter;

        /// <summary>Adds room above (top) or below, moving the primitives down when the room is above.</summary>
        internal void Grow(double amount, bool top)
        {
            if (amount <= 0) return;
            if (top)
                for (int i = 0; i < Prims.Count; i++) Prims[i] = Prims[i].Moved(amount);
            Height += amount;
        }

        /// <summary>Puts another block's primitives in at y, taking over its page-flow marks.</summary>
        internal void Append(Block other, double y)
        {
            foreach (var p in other.Prims) Prims.Add(p.Moved(y));
            if (BreakBefore == null) BreakBefore = other.BreakBefore;
            if (LayoutBefore == null) LayoutBefore = other.LayoutBefore;
            BreakAfter |= other.BreakAfter;
            if (other.LayoutAfter != null) LayoutAfter = other.LayoutAfter;
        }
    }

    internal sealed class TextRun
    {
        internal readonly string Text;
        internal readonly Font Font;
        internal readonly Color Color;
        internal readonly TextPositionEnum Position;
        internal TextRun(string text, Font font, Color color, TextPositionEnum position) { Text = text; Font = font; Color = color; Position = position; }
    }

    /// <summary>Text measuring in millimetres on a screen-independent Graphics.</summary>
    internal static class TextMeasure
    {
        private static readonly object Lock = new object();
        private static Graphics _graphics;
        private static StringFormat _format;

        internal static StringFormat Format
        {
            get
            {
                if (_format == null)
                {
                    var f = (StringFormat)StringFormat.GenericTypographic.Clone();
                    f.FormatFlags |= StringFormatFlags.MeasureTrailingSpaces | StringFormatFlags.NoWrap;
                    _format = f;
                }
                return _format;
            }
        }

        internal static double Width(string text, Font font)
        {
            if (string.IsNullOrEmpty(text)) return 0;
            lock (Lock)
            {
                if (_graphics == null)
                {
                    _graphics = Graphics.FromImage(new Bitmap(1, 1));
                    _graphics.PageUnit = GraphicsUnit.Point;
                }
                return _graphics.MeasureString(text, font, PointF.Empty, Format).Width * 25.4 / 72;
            }
        }

        internal static double LineHeight(Font font)
        {
            var ff = font.FontFamily;
            return font.SizeInPoints * ff.GetLineSpacing(font.Style) / ff.GetEmHeight(font.Style) * 25.4 / 72;
        }

        internal static double Ascent(Font font)
        {
            var ff = font.FontFamily;
            return font.SizeInPoints * ff.GetCellAscent(font.Style) / ff.GetEmHeight(font.Style) * 25.4 / 72;
        }
    }

    internal sealed class LayoutContext
    {
        internal LayoutContext(C1PrintDocument document, double maxBlockHeight, Dictionary<int, SplitBehaviorEnum> groups)
        {
            Document = document;
            MaxBlockHeight = maxBlockHeight;
            GroupBehavior = groups;
        }

        internal C1PrintDocument Document { get; }
        internal double MaxBlockHeight { get; }

        /// <summary>Keep-together groups of the whole document and how each may split.</summary>
        internal readonly Dictionary<int, SplitBehaviorEnum> GroupBehavior;

        internal double Mm(Unit unit) => unit.ToMm(Document.DefaultUnit);

        internal int NewGroup(SplitBehaviorEnum behavior)
        {
            int id = GroupBehavior.Count + 1;
            GroupBehavior[id] = behavior;
            return id;
        }

        internal Prim Line(LineDef def, double x1, double y1, double x2, double y2) =>
            new LinePrim(x1, y1, x2, y2, Math.Max(0.05, Mm(def.Width)), def.Color, def.DashStyle);

        internal double EmptyRowHeight(Style style) => TextMeasure.LineHeight(style.ResolveFont());

        internal double RunsWidth(List<TextRun> runs)
        {
            double max = 0, w = 0;
            foreach (var run in runs)
            {
                var lines = Normalize(run.Text).Split('\n');
                for (int i = 0; i < lines.Length; i++)
                {
                    if (i > 0) { max = Math.Max(max, w); w = 0; }
                    w += TextMeasure.Width(TagFree(lines[i]), RunFont(run));
                }
            }
            return Math.Max(max, w);
        }

        private static readonly Regex PageTag = new Regex(@"\[Page(?:No|Count)[^\]]*\]");

        internal static string TagFree(string text) => text.IndexOf('[') < 0 ? text : PageTag.Replace(text, "99");

        private static string Normalize(string text) => (text ?? "").Replace("\r\n", "\n").Replace('\r', '\n').Replace('\t', ' ');

        private static Font RunFont(TextRun run) =>
            run.Position == TextPositionEnum.Normal ? run.Font : new Font(run.Font.FontFamily, run.Font.SizeInPoints * 0.65f, run.Font.Style, GraphicsUnit.Point);

        private sealed class Piece
        {
            internal string Text;
            internal TextRun Run;
            internal Font Font;
            internal double Width;
        }

        /// <summary>Breaks the runs into lines at spaces and line breaks; each line becomes one block.</summary>
        internal List<Block> LayoutRuns(List<TextRun> runs, double x, double width, AlignHorzEnum align)
        {
            var lines = new List<List<Piece>> { new List<Piece>() };
            double lineWidth = 0;
            foreach (var run in runs)
            {
                var font = RunFont(run);
                var paragraphs = Normalize(run.Text).Split('\n');
                for (int p = 0; p < paragraphs.Length; p++)
                {
                    if (p > 0) { lines.Add(new List<Piece>()); lineWidth = 0; }
                    // a page tag such as [PageNo - 1] is one word, measured as a two-digit number
                    foreach (Match m in Regex.Matches(paragraphs[p], @"\[Page(?:No|Count)[^\]]*\]\S*\s*|\S+\s*|\s+"))
                    {
                        string word = m.Value;
                        double w = TextMeasure.Width(TagFree(word), font);
                        double wTrim = TextMeasure.Width(TagFree(word).TrimEnd(), font);
                        var line = lines[lines.Count - 1];
                        if (line.Count > 0 && lineWidth + wTrim > width + 0.01)
                        {
                            line = new List<Piece>();
                            lines.Add(line);
                            lineWidth = 0;
                        }
                        var last = line.Count > 0 ? line[line.Count - 1] : null;
                        if (last != null && last.Run == run)
                        {
                            last.Text += word;
                            last.Width = TextMeasure.Width(TagFree(last.Text), font);
                        }
                        else line.Add(new Piece { Text = word, Run = run, Font = font, Width = w });
                        lineWidth += w;
                    }
                }
            }

            var blocks = new List<Block>();
            double defaultHeight = runs.Count > 0 ? TextMeasure.LineHeight(runs[0].Font) : TextMeasure.LineHeight(new Font(Style.DefaultFontName, Style.DefaultFontSize));
            double defaultAscent = runs.Count > 0 ? TextMeasure.Ascent(runs[0].Font) : defaultHeight * 0.8;
            foreach (var line in lines)
            {
                var block = new Block();
                double ascent = defaultAscent, height = defaultHeight, descent = defaultHeight - defaultAscent;
                foreach (var piece in line)
                {
                    if (piece.Run.Position != TextPositionEnum.Normal) continue;
                    double a = TextMeasure.Ascent(piece.Font), h = TextMeasure.LineHeight(piece.Font);
                    ascent = Math.Max(ascent, a);
                    descent = Math.Max(descent, h - a);
                }
                height = Math.Max(height, ascent + descent);

                double total = 0;
                if (line.Count > 0)
                {
                    var lastPiece = line[line.Count - 1];
                    lastPiece.Text = lastPiece.Text.TrimEnd();
                    lastPiece.Width = TextMeasure.Width(TagFree(lastPiece.Text), lastPiece.Font);
                }
                foreach (var piece in line) total += piece.Width;
                double px = x;
                if (align == AlignHorzEnum.Center) px += (width - total) / 2;
                else if (align == AlignHorzEnum.Right) px += width - total;

                foreach (var piece in line)
                {
                    double baseShift = 0;
                    double normalSize = piece.Run.Font.SizeInPoints * 25.4 / 72;
                    if (piece.Run.Position == TextPositionEnum.Subscript) baseShift = normalSize * 0.15;
                    else if (piece.Run.Position == TextPositionEnum.Superscript) baseShift = -normalSize * 0.35;
                    double top = ascent - TextMeasure.Ascent(piece.Font) + baseShift;
                    // a single-piece line keeps its box, so page tags can be re-aligned when drawn
                    if (piece.Text.Length > 0)
                        block.Prims.Add(new TextPrim(piece.Text, piece.Font, piece.Run.Color, px, top, x, width, line.Count == 1 ? align : AlignHorzEnum.Left));
                    px += piece.Width;
                }
                block.Height = height;
                blocks.Add(block);
            }
            return blocks;
        }
    }

    /// <summary>One laid-out page: its size, orientation and the primitives on it.</summary>
    public class C1Page
    {
        internal C1Page(PageLayout layout, int number)
        {
            Layout = layout;
            Number = number;
        }

        internal PageLayout Layout { get; }
        internal readonly List<Prim> Prims = new List<Prim>();

        public int Number { get; }
        public int Count { get; internal set; }

        /// <summary>Page size in millimetres (width, height), orientation applied.</summary>
        public SizeF SizeMm => Layout.PageSettings.SizeMm;

        internal void Draw(IPageCanvas canvas)
        {
            foreach (var p in Prims) p.Draw(canvas, this);
        }
    }
}
