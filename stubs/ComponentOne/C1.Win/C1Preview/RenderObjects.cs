// Stands in for ComponentOne C1.C1Preview (not served): the render objects a print document is built from
// (text, paragraphs, rich text, images, areas). Each one lays itself out into blocks (Layout.cs) that the
// document puts onto pages. Own code written from the callers.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Text;

namespace C1.C1Preview
{
    public abstract class LayoutChangeBase
    {
    }

    /// <summary>Starts a new page, from which on the given page layout applies.</summary>
    public class LayoutChangeNewPage : LayoutChangeBase
    {
        public PageLayout PageLayout { get; set; }

        public LayoutChangeNewPage() { }
        public LayoutChangeNewPage(PageLayout pageLayout) { PageLayout = pageLayout; }
    }

    public class RenderObjectCollection : IEnumerable<RenderObject>
    {
        private readonly List<RenderObject> _items = new List<RenderObject>();
        private readonly RenderObject _owner;

        internal RenderObjectCollection(RenderObject owner) { _owner = owner; }

        public int Count => _items.Count;
        public RenderObject this[int index] => _items[index];

        public int Add(RenderObject item)
        {
            if (item != null) item.SetParent(_owner, null);
            _items.Add(item);
            return _items.Count - 1;
        }

        public void Insert(int index, RenderObject item)
        {
            if (item != null) item.SetParent(_owner, null);
            _items.Insert(index, item);
        }

        public bool Remove(RenderObject item) => _items.Remove(item);
        public void Clear() => _items.Clear();

        public IEnumerator<RenderObject> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    public abstract class RenderObject
    {
        private RenderObjectCollection _children;

        protected RenderObject()
        {
            Style = new Style();
            Style.Parent = () => ParentCell?.Style ?? Parent?.Style;
        }

        public Style Style { get; }
        public RenderObject Parent { get; private set; }
        internal TableCell ParentCell { get; private set; }

        public RenderObjectCollection Children => _children ?? (_children = new RenderObjectCollection(this));
        internal bool HasChildren => _children != null && _children.Count > 0;

        public string Name { get; set; }
        public Unit X { get; set; }
        public Unit Y { get; set; }
        public Unit Width { get; set; }
        public Unit Height { get; set; }

        public BreakEnum BreakBefore { get; set; }
        public BreakEnum BreakAfter { get; set; }
        public LayoutChangeBase LayoutChangeBefore { get; set; }
        public LayoutChangeBase LayoutChangeAfter { get; set; }
        public SplitBehaviorEnum SplitVertBehavior { get; set; } = SplitBehaviorEnum.SplitIfNeeded;
        public SplitBehaviorEnum SplitHorzBehavior { get; set; } = SplitBehaviorEnum.Never;

        internal void SetParent(RenderObject parent, TableCell cell)
        {
            Parent = parent;
            ParentCell = cell;
        }

        /// <summary>True where the object applies its own Width inside the room it is given (images).</summary>
        internal virtual bool SizesItself => false;

        /// <summary>Lays out the object's own content (inside padding) at x with the given width.</summary>
        internal abstract List<Block> LayoutContent(LayoutContext ctx, double x, double width);

        /// <summary>The width the content would take on one line, used by auto-sized table columns.</summary>
        internal virtual double PreferredWidth(LayoutContext ctx) => 20;

        /// <summary>Lays out the object with its spacing, padding, background and break settings.</summary>
        internal List<Block> Layout(LayoutContext ctx, double x, double width)
        {
            double spTop = ctx.Mm(Style.Spacing.Top), spBottom = ctx.Mm(Style.Spacing.Bottom);
            double spLeft = ctx.Mm(Style.Spacing.Left), spRight = ctx.Mm(Style.Spacing.Right);
            double padTop = ctx.Mm(Style.Padding.Top), padBottom = ctx.Mm(Style.Padding.Bottom);
            double padLeft = ctx.Mm(Style.Padding.Left), padRight = ctx.Mm(Style.Padding.Right);

            double boxWidth = width - spLeft - spRight;
            if (!Width.IsEmpty && !Width.IsAuto && Width.UnitType != UnitTypeEnum.Relative && !SizesItself)
                boxWidth = Math.Min(ctx.Mm(Width), boxWidth);
            double boxX = x + spLeft;

            var blocks = LayoutContent(ctx, boxX + padLeft, Math.Max(1, boxWidth - padLeft - padRight));
            if (blocks.Count == 0) blocks.Add(new Block());

            blocks[0].Grow(padTop, true);
            blocks[blocks.Count - 1].Grow(padBottom, false);

            if (!Height.IsEmpty && !Height.IsAuto && blocks.Count == 1)
            {
                double h = ctx.Mm(Height) + padTop + padBottom;
                if (h > blocks[0].Height) blocks[0].Height = h;
            }

            if (Style.BackColorValue.HasValue)
                foreach (var b in blocks) b.Prims.Insert(0, new RectPrim(boxX, 0, boxWidth, b.Height, Style.BackColorValue.Value));

            var borders = Style.Borders;
            if (borders.Any)
            {
                for (int i = 0; i < blocks.Count; i++)
                {
                    var b = blocks[i];
                    if (borders.Left != null) b.Prims.Add(ctx.Line(borders.Left, boxX, 0, boxX, b.Height));
                    if (borders.Right != null) b.Prims.Add(ctx.Line(borders.Right, boxX + boxWidth, 0, boxX + boxWidth, b.Height));
                    if (i == 0 && borders.Top != null) b.Prims.Add(ctx.Line(borders.Top, boxX, 0, boxX + boxWidth, 0));
                    if (i == blocks.Count - 1 && borders.Bottom != null) b.Prims.Add(ctx.Line(borders.Bottom, boxX, b.Height, boxX + boxWidth, b.Height));
                }
            }

            blocks[0].Grow(spTop, true);
            blocks[blocks.Count - 1].Grow(spBottom, false);

            if (SplitVertBehavior != SplitBehaviorEnum.SplitIfNeeded && blocks.Count > 1)
            {
                int group = ctx.NewGroup(SplitVertBehavior);
                foreach (var b in blocks) b.Group = group;
            }

            var first = blocks[0];
            var last = blocks[blocks.Count - 1];
            if (BreakBefore == BreakEnum.Page) first.BreakBefore = this;
            if (LayoutChangeBefore != null) first.LayoutBefore = LayoutChangeBefore;
            if (BreakAfter == BreakEnum.Page) last.BreakAfter = true;
            if (LayoutChangeAfter != null) last.LayoutAfter = LayoutChangeAfter;
            return blocks;
        }

        /// <summary>The first page break or layout change that this object or its first descendant asks for.</summary>
        internal virtual void FindLeading(ref LayoutChangeBase layout, ref RenderObject pageBreak)
        {
            if (LayoutChangeBefore != null && layout == null) layout = LayoutChangeBefore;
            if (BreakBefore == BreakEnum.Page && pageBreak == null) pageBreak = this;
            if (HasChildren && Children[0] != null) Children[0].FindLeading(ref layout, ref pageBreak);
        }

        /// <summary>Lays the children out one below the other.</summary>
        internal List<Block> LayoutChildren(LayoutContext ctx, double x, double width)
        {
            var blocks = new List<Block>();
            if (_children == null) return blocks;
            foreach (var child in _children)
                if (child != null) blocks.AddRange(child.Layout(ctx, x, width));
            return blocks;
        }
    }

    /// <summary>A container whose children are stacked from top to bottom.</summary>
    public class RenderArea : RenderObject
    {
        public RenderArea() { }

        internal override List<Block> LayoutContent(LayoutContext ctx, double x, double width) => LayoutChildren(ctx, x, width);

        internal override double PreferredWidth(LayoutContext ctx)
        {
            double w = 0;
            foreach (var c in Children) if (c != null) w = Math.Max(w, c.PreferredWidth(ctx));
            return w;
        }
    }

    /// <summary>A piece of a paragraph: text with an optional sub- or superscript position.</summary>
    public class ParagraphText
    {
        public ParagraphText() : this("") { }
        public ParagraphText(string text) : this(text, TextPositionEnum.Normal) { }
        public ParagraphText(string text, TextPositionEnum position)
        {
            Text = text;
            Position = position;
            Style = new Style();
        }

        public string Text { get; set; }
        public TextPositionEnum Position { get; set; }
        public Style Style { get; }
    }

    public class ParagraphContent : IEnumerable<ParagraphText>
    {
        private readonly List<ParagraphText> _items = new List<ParagraphText>();
        private readonly RenderParagraph _owner;

        internal ParagraphContent(RenderParagraph owner) { _owner = owner; }

        public int Count => _items.Count;
        public ParagraphText this[int index] => _items[index];

        public ParagraphText AddText(string text) => AddText(text, TextPositionEnum.Normal);

        public ParagraphText AddText(string text, TextPositionEnum position)
        {
            var item = new ParagraphText(text, position);
            Add(item);
            return item;
        }

        public ParagraphText AddText(string text, Style style)
        {
            var item = AddText(text);
            if (style?.HasOwnFont == true) item.Style.Font = style.Font;
            if (style?.TextColorValue != null) item.Style.TextColor = style.TextColor;
            return item;
        }

        public ParagraphText AddText(string text, Font font)
        {
            var item = AddText(text);
            item.Style.Font = font;
            return item;
        }

        public int Add(ParagraphText item)
        {
            item.Style.Parent = () => _owner.Style;
            _items.Add(item);
            return _items.Count - 1;
        }

        public void Clear() => _items.Clear();

        public IEnumerator<ParagraphText> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    /// <summary>A paragraph of text runs, each in normal, sub- or superscript position.</summary>
    public class RenderParagraph : RenderObject
    {
        public RenderParagraph()
        {
            Content = new ParagraphContent(this);
        }

        public RenderParagraph(AlignHorzEnum textAlignHorz) : this()
        {
            Style.TextAlignHorz = textAlignHorz;
        }

        public RenderParagraph(Style style) : this()
        {
            if (style?.HasOwnFont == true) Style.Font = style.Font;
        }

        public ParagraphContent Content { get; }

        /// <summary>The plain text of all runs.</summary>
        public string Text
        {
            get
            {
                var sb = new StringBuilder();
                foreach (var p in Content) sb.Append(p.Text);
                return sb.ToString();
            }
        }

        internal List<TextRun> Runs()
        {
            var runs = new List<TextRun>();
            foreach (var p in Content)
                runs.Add(new TextRun(p.Text ?? "", p.Style.ResolveFont(), p.Style.TextColor, p.Position));
            return runs;
        }

        internal override List<Block> LayoutContent(LayoutContext ctx, double x, double width) =>
            ctx.LayoutRuns(Runs(), x, width, Style.TextAlignHorz);

        internal override double PreferredWidth(LayoutContext ctx) => ctx.RunsWidth(Runs());
    }

    /// <summary>A text in one font.</summary>
    public class RenderText : RenderObject
    {
        public RenderText() : this("") { }
        public RenderText(string text) { Text = text; }
        public RenderText(string text, Style style) : this(text)
        {
            if (style?.HasOwnFont == true) Style.Font = style.Font;
            if (style?.TextColorValue != null) Style.TextColor = style.TextColor;
        }
        public RenderText(string text, AlignHorzEnum textAlignHorz) : this(text)
        {
            Style.TextAlignHorz = textAlignHorz;
        }

        public string Text { get; set; }

        internal virtual string PlainText => Text ?? "";

        internal List<TextRun> Runs() =>
            new List<TextRun> { new TextRun(PlainText, Style.ResolveFont(), Style.TextColor, TextPositionEnum.Normal) };

        internal override List<Block> LayoutContent(LayoutContext ctx, double x, double width) =>
            ctx.LayoutRuns(Runs(), x, width, Style.TextAlignHorz);

        internal override double PreferredWidth(LayoutContext ctx) => ctx.RunsWidth(Runs());
    }

    /// <summary>RTF (or plain) text; shown as its plain text.</summary>
    public class RenderRichText : RenderText
    {
        public RenderRichText() { }
        public RenderRichText(string rtf) { Rtf = rtf; }

        public string Rtf
        {
            get => Text;
            set => Text = value;
        }

        internal override string PlainText => RtfText.ToPlainText(Text);
    }

    /// <summary>An image, at its natural size or fitted into the Width and Height it is given.</summary>
    public class RenderImage : RenderObject
    {
        public RenderImage() { }
        public RenderImage(Image image) { Image = image; }
        public RenderImage(Image image, ImageAlign imageAlign) : this(image)
        {
            if (imageAlign != null) Style.ImageAlign = imageAlign;
        }

        public Image Image { get; set; }

        internal override bool SizesItself => true;

        internal override List<Block> LayoutContent(LayoutContext ctx, double x, double width)
        {
            var block = new Block();
            if (Image == null) return new List<Block> { block };
            var align = Style.ImageAlign ?? new ImageAlign();

            double natW = Image.Width * 25.4 / (Image.HorizontalResolution > 0 ? Image.HorizontalResolution : 96);
            double natH = Image.Height * 25.4 / (Image.VerticalResolution > 0 ? Image.VerticalResolution : 96);
            bool hasW = !Width.IsEmpty && !Width.IsAuto;
            bool hasH = !Height.IsEmpty && !Height.IsAuto;
            double boxW = hasW ? Math.Min(ctx.Mm(Width), width) : width;
            double boxH = hasH ? ctx.Mm(Height) : 0;

            double w = natW, h = natH;
            if (hasW && hasH)
            {
                if (align.StretchHorz || align.StretchVert || w > boxW || h > boxH)
                {
                    if (align.KeepAspectRatio)
                    {
                        double s = Math.Min(boxW / natW, boxH / natH);
                        w = natW * s; h = natH * s;
                    }
                    else { w = boxW; h = boxH; }
                }
            }
            else if (hasW)
            {
                w = boxW;
                h = align.KeepAspectRatio ? natH * boxW / natW : natH;
                boxH = h;
            }
            else if (hasH)
            {
                h = boxH;
                w = align.KeepAspectRatio ? natW * boxH / natH : natW;
                if (w > width) { h = h * width / w; w = width; }
                boxH = h;
            }
            else
            {
                if (w > width) { h = h * width / w; w = width; }
                boxH = h;
            }
            if (h > ctx.MaxBlockHeight) { w = w * ctx.MaxBlockHeight / h; h = ctx.MaxBlockHeight; boxH = Math.Min(boxH, h); }
            if (boxH < h) boxH = h;

            // the horizontal alignment places the image in the room its container gives
            double ix = x;
            double freeW = width - w;
            if (align.AlignHorz == ImageAlignHorzEnum.Center) ix += freeW / 2;
            else if (align.AlignHorz == ImageAlignHorzEnum.Right) ix += freeW;
            double iy = 0;
            if (align.AlignVert == ImageAlignVertEnum.Center) iy = (boxH - h) / 2;
            else if (align.AlignVert == ImageAlignVertEnum.Bottom) iy = boxH - h;

            block.Height = boxH;
            block.Prims.Add(new ImagePrim(ix, iy, w, h, Image));
            return new List<Block> { block };
        }

        internal override double PreferredWidth(LayoutContext ctx)
        {
            if (!Width.IsEmpty && !Width.IsAuto) return ctx.Mm(Width);
            return Image == null ? 0 : Image.Width * 25.4 / (Image.HorizontalResolution > 0 ? Image.HorizontalResolution : 96);
        }
    }

    /// <summary>Plain text out of RTF: groups of destinations are skipped, \par and \line end lines.</summary>
    internal static class RtfText
    {
        internal static string ToPlainText(string rtf)
        {
            if (string.IsNullOrEmpty(rtf) || !rtf.TrimStart().StartsWith("{\\rtf", StringComparison.Ordinal)) return rtf ?? "";
            var sb = new StringBuilder();
            var skip = new Stack<bool>();
            bool skipping = false;
            var enc = Encoding.GetEncoding(1252);
            int i = 0;
            while (i < rtf.Length)
            {
                char c = rtf[i];
                if (c == '{') { skip.Push(skipping); i++; if (i < rtf.Length && rtf[i] == '\\' && i + 1 < rtf.Length && rtf[i + 1] == '*') skipping = true; continue; }
                if (c == '}') { skipping = skip.Count > 0 && skip.Pop(); i++; continue; }
                if (c == '\r' || c == '\n') { i++; continue; }
                if (c != '\\') { if (!skipping) sb.Append(c); i++; continue; }
                i++;
                if (i >= rtf.Length) break;
                c = rtf[i];
                if (c == '\'' && i + 2 < rtf.Length)
                {
                    if (!skipping) sb.Append(enc.GetString(new[] { Convert.ToByte(rtf.Substring(i + 1, 2), 16) }));
                    i += 3; continue;
                }
                if (!char.IsLetter(c)) { if (!skipping && (c == '\\' || c == '{' || c == '}')) sb.Append(c); i++; continue; }
                int start = i;
                while (i < rtf.Length && char.IsLetter(rtf[i])) i++;
                string word = rtf.Substring(start, i - start);
                int numStart = i;
                if (i < rtf.Length && (rtf[i] == '-' || char.IsDigit(rtf[i]))) { i++; while (i < rtf.Length && char.IsDigit(rtf[i])) i++; }
                string num = rtf.Substring(numStart, i - numStart);
                if (i < rtf.Length && rtf[i] == ' ') i++;
                switch (word)
                {
                    case "fonttbl": case "colortbl": case "stylesheet": case "info": case "pict": case "header": case "footer":
                        skipping = true; break;
                    case "par": case "line": if (!skipping) sb.Append('\n'); break;
                    case "tab": if (!skipping) sb.Append('\t'); break;
                    case "u":
                        if (!skipping && int.TryParse(num, out int code)) sb.Append((char)(code < 0 ? code + 65536 : code));
                        if (i < rtf.Length && rtf[i] == '?') i++;
                        break;
                }
            }
            return sb.ToString().TrimEnd('\n');
        }
    }
}
