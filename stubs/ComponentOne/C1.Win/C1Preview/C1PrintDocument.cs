// Stands in for ComponentOne C1.C1Preview.C1PrintDocument (not served): a document that keeps its render
// objects (body, page header, footer, watermark), lays them out onto pages on Generate, and prints those pages
// through System.Drawing.Printing (each page as a picture of it). Own code written from the callers.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;

namespace C1.C1Preview
{
    /// <summary>Paper size (A4 unless set), margins and orientation.</summary>
    public class C1PageSettings
    {
        public Unit Width { get; set; } = new Unit(210, UnitTypeEnum.Mm);
        public Unit Height { get; set; } = new Unit(297, UnitTypeEnum.Mm);
        public Unit TopMargin { get; set; } = new Unit(20, UnitTypeEnum.Mm);
        public Unit BottomMargin { get; set; } = new Unit(20, UnitTypeEnum.Mm);
        public Unit LeftMargin { get; set; } = new Unit(20, UnitTypeEnum.Mm);
        public Unit RightMargin { get; set; } = new Unit(20, UnitTypeEnum.Mm);
        public bool Landscape { get; set; }

        internal UnitTypeEnum DocumentUnit = UnitTypeEnum.Mm;

        internal SizeF SizeMm
        {
            get
            {
                float w = (float)Width.ToMm(DocumentUnit, 210), h = (float)Height.ToMm(DocumentUnit, 297);
                return Landscape ? new SizeF(Math.Max(w, h), Math.Min(w, h)) : new SizeF(Math.Min(w, h), Math.Max(w, h));
            }
        }

        public C1PageSettings Clone() => (C1PageSettings)MemberwiseClone();
    }

    public class PageLayout
    {
        public C1PageSettings PageSettings { get; set; } = new C1PageSettings();
        public RenderObject PageHeader { get; set; }
        public RenderObject PageFooter { get; set; }
        public RenderObject Watermark { get; set; }
        public RenderObject Overlay { get; set; }

        /// <summary>A copy with its own page settings; header, footer and watermark are shared.</summary>
        public PageLayout Clone()
        {
            var copy = (PageLayout)MemberwiseClone();
            copy.PageSettings = PageSettings.Clone();
            return copy;
        }
    }

    public class PageLayouts
    {
        public PageLayout Default { get; set; } = new PageLayout();
        public bool PrintFooterOnFirstPage { get; set; } = true;
        public bool PrintHeaderOnFirstPage { get; set; } = true;
    }

    public class DocumentInfo
    {
        public string Title { get; set; } = "";
        public string Author { get; set; } = "";
        public string Subject { get; set; } = "";
        public string Creator { get; set; } = "";
        public Dictionary<string, string> UserData { get; } = new Dictionary<string, string>();
    }

    /// <summary>A range of pages, numbered from 1.</summary>
    public class OutputRange
    {
        public OutputRange(int fromPage, int toPage)
        {
            FromPage = fromPage;
            ToPage = toPage;
        }

        public int FromPage { get; }
        public int ToPage { get; }

        internal bool Contains(int page) => page >= FromPage && page <= ToPage;
    }

    public class C1PrintDocument : Component
    {
        private readonly List<C1Page> _pages = new List<C1Page>();
        private UnitTypeEnum _defaultUnit = UnitTypeEnum.Mm;

        public C1PrintDocument()
        {
            Style = new Style();
            Body = new RenderArea();
            Body.Style.Parent = () => Style;
        }

        public Style Style { get; }
        public RenderArea Body { get; }
        public PageLayouts PageLayouts { get; } = new PageLayouts();
        public DocumentInfo DocumentInfo { get; } = new DocumentInfo();

        public PageLayout PageLayout
        {
            get => PageLayouts.Default;
            set => PageLayouts.Default = value;
        }

        /// <summary>The unit of plain numbers given as sizes.</summary>
        public UnitTypeEnum DefaultUnit
        {
            get => _defaultUnit;
            set => _defaultUnit = value == UnitTypeEnum.Document || value == UnitTypeEnum.Auto || value == UnitTypeEnum.Relative ? UnitTypeEnum.Mm : value;
        }

        public IList<C1Page> Pages => _pages.AsReadOnly();

        public int PageCount => _pages.Count;

        public bool IsGenerating { get; private set; }

        public event EventHandler DocumentGenerated;

        /// <summary>Drops the laid-out pages and the body's content.</summary>
        public void Clear()
        {
            _pages.Clear();
            Body.Children.Clear();
        }

        /// <summary>Lays the body out onto pages, with header, footer and watermark on each page.</summary>
        public void Generate()
        {
            IsGenerating = true;
            try
            {
                new Paginator(this).Run(_pages);
            }
            finally
            {
                IsGenerating = false;
            }
            DocumentGenerated?.Invoke(this, EventArgs.Empty);
        }

        internal void EnsureGenerated()
        {
            if (_pages.Count == 0) Generate();
        }

        public void Print(PrinterSettings printerSettings) => Print(printerSettings, null);

        /// <summary>Prints the pages (those in the range, if one is given) on the printer the settings name.</summary>
        public void Print(PrinterSettings printerSettings, OutputRange outputRange)
        {
            EnsureGenerated();
            var toPrint = new List<C1Page>();
            foreach (var p in _pages)
                if (outputRange == null || outputRange.Contains(p.Number)) toPrint.Add(p);
            if (toPrint.Count == 0) return;

            using (var pd = new System.Drawing.Printing.PrintDocument())
            {
                if (printerSettings != null) pd.PrinterSettings = printerSettings;
                pd.DocumentName = DocumentInfo.Title;
                int index = 0;
                pd.QueryPageSettings += (s, e) => e.PageSettings.Landscape = toPrint[index].Layout.PageSettings.Landscape;
                pd.PrintPage += (s, e) =>
                {
                    // Each page goes to the printer as one picture of it: Mono's printer Graphics puts text at
                    // other places than lines and pictures, so the page is drawn onto a bitmap first.
                    const float dpi = 150;
                    var page = toPrint[index];
                    var size = page.SizeMm;
                    using (var bmp = new Bitmap((int)Math.Ceiling(size.Width / 25.4 * dpi), (int)Math.Ceiling(size.Height / 25.4 * dpi)))
                    {
                        bmp.SetResolution(dpi, dpi);
                        using (var bg = Graphics.FromImage(bmp))
                        {
                            bg.Clear(Color.White);
                            page.Draw(new GraphicsCanvas(bg, dpi / 25.4));
                        }
                        // a landscape page on a sheet the printer keeps upright is turned onto it, as a driver does
                        bool turn = size.Width > size.Height && e.PageBounds.Width < e.PageBounds.Height;
                        if (turn) bmp.RotateFlip(RotateFlipType.Rotate270FlipNone);
                        var g = e.Graphics;
                        g.PageUnit = GraphicsUnit.Millimeter;
                        g.DrawImage(bmp, (float)(-e.PageSettings.HardMarginX * 0.254), (float)(-e.PageSettings.HardMarginY * 0.254),
                            turn ? size.Height : size.Width, turn ? size.Width : size.Height);
                    }
                    index++;
                    e.HasMorePages = index < toPrint.Count;
                };
                pd.Print();
            }
        }

        /// <summary>Puts the body's blocks onto pages.</summary>
        private sealed class Paginator
        {
            private readonly C1PrintDocument _doc;
            private readonly HashSet<object> _applied = new HashSet<object>();
            private readonly Dictionary<int, SplitBehaviorEnum> _groups = new Dictionary<int, SplitBehaviorEnum>();
            private List<C1Page> _pages;
            private C1Page _page;
            private PageLayout _layout;
            private LayoutContext _ctx;
            private double _y, _bottom, _left, _width;
            private bool _hasContent;

            internal Paginator(C1PrintDocument doc) { _doc = doc; }

            internal void Run(List<C1Page> pages)
            {
                _pages = pages;
                pages.Clear();
                NewPage(_doc.PageLayout);
                foreach (var child in _doc.Body.Children)
                {
                    if (child == null) continue;
                    LayoutChangeBase lead = null;
                    RenderObject pageBreak = null;
                    child.FindLeading(ref lead, ref pageBreak);
                    if (lead is LayoutChangeNewPage lc)
                    {
                        _applied.Add(lead);
                        NewPage(lc.PageLayout ?? _layout);
                    }
                    if (pageBreak != null)
                    {
                        _applied.Add(pageBreak);
                        if (_hasContent) NewPage(_layout);
                    }
                    Place(child.Layout(_ctx, _left, _width));
                }
                if (!_hasContent && pages.Count > 1) pages.RemoveAt(pages.Count - 1);
                foreach (var p in pages) p.Count = pages.Count;
            }

            private void Place(List<Block> blocks)
            {
                for (int i = 0; i < blocks.Count; i++)
                {
                    var block = blocks[i];
                    if (block.LayoutBefore is LayoutChangeNewPage lc && _applied.Add(block.LayoutBefore))
                        NewPage(lc.PageLayout ?? _layout);
                    if (block.BreakBefore != null && _applied.Add(block.BreakBefore) && _hasContent)
                        NewPage(_layout);

                    if (block.Group != 0 && (i == 0 || blocks[i - 1].Group != block.Group) && _hasContent)
                    {
                        double groupHeight = 0;
                        for (int j = i; j < blocks.Count && blocks[j].Group == block.Group; j++) groupHeight += blocks[j].Height;
                        _ctx.GroupBehavior.TryGetValue(block.Group, out var behavior);
                        double bodyHeight = _bottom - BodyTop();
                        if (groupHeight > _bottom - _y && (behavior == SplitBehaviorEnum.Never || groupHeight <= bodyHeight))
                            NewPage(_layout);
                    }

                    if (block.Height > _bottom - _y + 0.01 && _hasContent) NewPage(_layout);
                    foreach (var p in block.Prims) _page.Prims.Add(p.Moved(_y));
                    _y += block.Height;
                    _hasContent = true;

                    if (block.LayoutAfter is LayoutChangeNewPage after) NewPage(after.PageLayout ?? _layout);
                    else if (block.BreakAfter) NewPage(_layout);
                }
            }

            private double _bodyTop;
            private double BodyTop() => _bodyTop;

            /// <summary>Starts a page with the layout; an empty current page is started over instead.</summary>
            private void NewPage(PageLayout layout)
            {
                if (_page != null && !_hasContent) _pages.RemoveAt(_pages.Count - 1);
                _layout = layout;
                var ps = layout.PageSettings;
                ps.DocumentUnit = _doc.DefaultUnit;
                var size = ps.SizeMm;
                double top = ps.TopMargin.ToMm(_doc.DefaultUnit), bottom = size.Height - ps.BottomMargin.ToMm(_doc.DefaultUnit);
                _left = ps.LeftMargin.ToMm(_doc.DefaultUnit);
                _width = size.Width - _left - ps.RightMargin.ToMm(_doc.DefaultUnit);
                _page = new C1Page(layout, _pages.Count + 1);
                _pages.Add(_page);
                _ctx = new LayoutContext(_doc, Math.Max(10, bottom - top), _groups);
                bool first = _page.Number == 1;
                // what a layout change's layout leaves unset (null) comes from the document's default layout
                var deflt = _doc.PageLayouts.Default;
                var watermark = layout.Watermark ?? deflt.Watermark;
                var header = layout.PageHeader ?? deflt.PageHeader;
                var footerObj = layout.PageFooter ?? deflt.PageFooter;

                if (watermark != null) AddFixed(watermark, 0, size.Width);

                if (header != null && (!first || _doc.PageLayouts.PrintHeaderOnFirstPage))
                {
                    foreach (var b in header.Layout(_ctx, _left, _width))
                    {
                        foreach (var p in b.Prims) _page.Prims.Add(p.Moved(top));
                        top += b.Height;
                    }
                }
                if (footerObj != null && (!first || _doc.PageLayouts.PrintFooterOnFirstPage))
                {
                    var footer = footerObj.Layout(_ctx, _left, _width);
                    double h = 0;
                    foreach (var b in footer) h += b.Height;
                    double fy = bottom - h;
                    foreach (var b in footer)
                    {
                        foreach (var p in b.Prims) _page.Prims.Add(p.Moved(fy));
                        fy += b.Height;
                    }
                    bottom -= h;
                }
                _bodyTop = top;
                _y = top;
                _bottom = bottom;
                _hasContent = false;
                _ctx = new LayoutContext(_doc, Math.Max(10, bottom - top), _groups);
            }

            /// <summary>An object placed at its own X and Y on the page (the watermark).</summary>
            private void AddFixed(RenderObject obj, double x, double width)
            {
                double ox = obj.X.IsEmpty ? x : obj.X.ToMm(_doc.DefaultUnit);
                double oy = obj.Y.IsEmpty ? 0 : obj.Y.ToMm(_doc.DefaultUnit);
                foreach (var b in obj.Layout(_ctx, ox, width - ox))
                {
                    foreach (var p in b.Prims) _page.Prims.Add(p.Moved(oy));
                    oy += b.Height;
                }
            }
        }
    }

    /// <summary>Draws pages onto a Graphics in device pixels, at the given pixels per millimetre.</summary>
    internal sealed class GraphicsCanvas : IPageCanvas
    {
        private readonly Graphics _g;
        private readonly double _k, _dx, _dy;

        internal GraphicsCanvas(Graphics g, double pixelsPerMm, double offsetXmm = 0, double offsetYmm = 0)
        {
            _g = g;
            _k = pixelsPerMm;
            _dx = offsetXmm;
            _dy = offsetYmm;
            _g.PageUnit = GraphicsUnit.Pixel;
            _g.SmoothingMode = SmoothingMode.AntiAlias;
            _g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias;
            _g.InterpolationMode = InterpolationMode.HighQualityBicubic;
        }

        private float X(double mm) => (float)((mm + _dx) * _k);
        private float Y(double mm) => (float)((mm + _dy) * _k);
        private float L(double mm) => (float)(mm * _k);

        public void FillRect(double x, double y, double w, double h, Color color)
        {
            using (var b = new SolidBrush(color)) _g.FillRectangle(b, X(x), Y(y), L(w), L(h));
        }

        public void DrawLine(double x1, double y1, double x2, double y2, double width, Color color, DashStyle dash)
        {
            using (var p = new Pen(color, Math.Max(1f, L(width))) { DashStyle = dash }) _g.DrawLine(p, X(x1), Y(y1), X(x2), Y(y2));
        }

        public void DrawText(string text, Font font, Color color, double x, double y)
        {
            using (var b = new SolidBrush(color))
            using (var f = new Font(font.FontFamily, (float)(font.SizeInPoints * 25.4 / 72 * _k), font.Style, GraphicsUnit.Pixel))
                _g.DrawString(text, f, b, X(x), Y(y), TextMeasure.Format);
        }

        public void DrawImage(Image image, double x, double y, double w, double h) =>
            _g.DrawImage(image, X(x), Y(y), L(w), L(h));
    }
}
