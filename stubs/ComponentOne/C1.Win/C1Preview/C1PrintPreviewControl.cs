// Stands in for ComponentOne C1.Win.C1Preview.C1PrintPreviewControl (not served): a preview that shows the
// pages of a C1PrintDocument, with the tool strips (page view, navigation, zoom, text) that Nova.UI's
// frmPreView finds by name and translates by item name. Own code written from the callers.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using C1.C1Preview;

namespace C1.Win.C1Preview
{
    [Flags]
    public enum C1PreviewActionFlags
    {
        None = 0,
        All = -1
    }

    public class FileToolBar
    {
        internal FileToolBar()
        {
            foreach (var b in new[] { Open, Save, PageSetup, Parameters, Print, PrintLayout, Reflow, Stop }) Strip.Items.Add(b);
        }

        internal readonly ToolStrip Strip = new ToolStrip { Name = "fileStrip", Visible = false };
        public ToolStripButton Open { get; } = new ToolStripButton("Open") { Name = "btnFileOpen" };
        public ToolStripButton Save { get; } = new ToolStripButton("Save") { Name = "btnFileSave" };
        public ToolStripButton PageSetup { get; } = new ToolStripButton("Page Setup") { Name = "btnPageSetup" };
        public ToolStripButton Parameters { get; } = new ToolStripButton("Parameters") { Name = "btnParameters" };
        public ToolStripButton Print { get; } = new ToolStripButton("Print") { Name = "btnPrint" };
        public ToolStripButton PrintLayout { get; } = new ToolStripButton("Print Layout") { Name = "btnPrintLayout" };
        public ToolStripButton Reflow { get; } = new ToolStripButton("Reflow") { Name = "btnReflow" };
        public ToolStripButton Stop { get; } = new ToolStripButton("Stop") { Name = "btnStop" };
    }

    public class NavigationToolBar
    {
        internal readonly ToolStrip Strip = new ToolStrip { Name = "navigationStrip", Dock = DockStyle.None };
        public ToolStripButton NavigationPane { get; } = new ToolStripButton("Navigation Pane") { Name = "btnNavigationPane", CheckOnClick = true };
        public ToolStripButton GoFirst { get; } = new ToolStripButton("|<") { Name = "btnGoFirst", ToolTipText = "First Page" };
        public ToolStripButton GoPrev { get; } = new ToolStripButton("<") { Name = "btnGoPrev", ToolTipText = "Previous Page" };
        public ToolStripLabel PageLabel { get; } = new ToolStripLabel("Page") { Name = "lblPage" };
        // Windows Forms keeps a tool strip text box as wide as it is made; Mono sizes it to its text unless held at a minimum.
        public ToolStripTextBox PageNo { get; } = new ToolStripTextBox { Name = "txtPageNo", Size = new Size(40, 25), TextBox = { MinimumSize = new Size(40, 0) } };
        public ToolStripLabel OfPages { get; } = new ToolStripLabel("of 0") { Name = "lblOfPages" };
        public ToolStripButton GoNext { get; } = new ToolStripButton(">") { Name = "btnGoNext", ToolTipText = "Next Page" };
        public ToolStripButton GoLast { get; } = new ToolStripButton(">|") { Name = "btnGoLast", ToolTipText = "Last Page" };
        public ToolStripButton HistoryPrev { get; } = new ToolStripButton("Back") { Name = "btnHistoryPrev", Visible = false };
        public ToolStripButton HistoryNext { get; } = new ToolStripButton("Forward") { Name = "btnHistoryNext", Visible = false };
        public string ToolTipPageNo { get; set; }

        internal NavigationToolBar()
        {
            Strip.Items.AddRange(new ToolStripItem[] { NavigationPane, GoFirst, GoPrev, PageLabel, PageNo, OfPages, GoNext, GoLast, HistoryPrev, HistoryNext });
        }
    }

    public class PageToolBar
    {
        internal readonly ToolStrip Strip = new ToolStrip { Name = "pageStrip", Dock = DockStyle.None };
        public ToolStripButton PageSingle { get; } = new ToolStripButton("Single") { Name = "btnPageSingle" };
        public ToolStripButton PageContinuous { get; } = new ToolStripButton("Continuous") { Name = "btnPageContinuous" };
        public ToolStripButton PageFacing { get; } = new ToolStripButton("Facing") { Name = "btnPageFacing" };
        public ToolStripButton PageFacingContinuous { get; } = new ToolStripButton("Facing Continuous") { Name = "btnPageFacingContinuous" };

        internal PageToolBar()
        {
            Strip.Items.AddRange(new ToolStripItem[] { PageSingle, PageContinuous, PageFacing, PageFacingContinuous });
        }
    }

    public class ZoomToolBar
    {
        internal readonly ToolStrip Strip = new ToolStrip { Name = "zoomStrip", Dock = DockStyle.None };
        public ToolStripDropDownButton ZoomTool { get; } = new ToolStripDropDownButton("Zoom") { Name = "btnZoomTool" };
        public ToolStripMenuItem ZoomInTool { get; } = new ToolStripMenuItem("Zoom In Tool") { Name = "itemZoomInTool" };
        public ToolStripMenuItem ZoomOutTool { get; } = new ToolStripMenuItem("Zoom Out Tool") { Name = "itemZoomOutTool" };
        public ToolStripButton ZoomOut { get; } = new ToolStripButton("-") { Name = "btnZoomOut", ToolTipText = "Zoom Out" };
        public ToolStripButton ZoomIn { get; } = new ToolStripButton("+") { Name = "btnZoomIn", ToolTipText = "Zoom In" };
        public ToolStripDropDownButton ZoomMode { get; } = new ToolStripDropDownButton("100%") { Name = "ddZoom" };
        public ToolStripMenuItem ActualSize { get; } = new ToolStripMenuItem("Actual Size") { Name = "ActualSize" };
        public ToolStripMenuItem PageWidth { get; } = new ToolStripMenuItem("Page Width") { Name = "PageWidth" };
        public ToolStripMenuItem TextWidth { get; } = new ToolStripMenuItem("Text Width") { Name = "TextWidth" };
        public ToolStripMenuItem WholePage { get; } = new ToolStripMenuItem("Whole Page") { Name = "WholePage" };

        internal ZoomToolBar()
        {
            ZoomTool.DropDownItems.AddRange(new ToolStripItem[] { ZoomInTool, ZoomOutTool });
            ZoomMode.DropDownItems.AddRange(new ToolStripItem[] { ActualSize, PageWidth, TextWidth, WholePage });
            Strip.Items.AddRange(new ToolStripItem[] { ZoomTool, ZoomOut, ZoomMode, ZoomIn });
        }
    }

    public class TextToolBar
    {
        internal readonly ToolStrip Strip = new ToolStrip { Name = "textStrip", Dock = DockStyle.None };
        public ToolStripButton HandTool { get; } = new ToolStripButton("Hand") { Name = "btnHandTool", Checked = true };
        public ToolStripButton SelectTextTool { get; } = new ToolStripButton("Select Text") { Name = "btnSelectTextTool" };
        public ToolStripButton Find { get; } = new ToolStripButton("Find") { Name = "btnFind" };

        internal TextToolBar()
        {
            Strip.Items.AddRange(new ToolStripItem[] { HandTool, SelectTextTool, Find });
        }
    }

    public class SearchToolBar
    {
        internal readonly ToolStrip Strip = new ToolStrip { Name = "searchStrip", Dock = DockStyle.Bottom, Visible = false };
        public ToolStripButton CloseSearch { get; } = new ToolStripButton("x") { Name = "btnCloseSearch" };
        public ToolStripLabel SearchLabel { get; } = new ToolStripLabel("Find:") { Name = "lblSearch" };
        public ToolStripTextBox SearchText { get; } = new ToolStripTextBox { Name = "txtSearchText" };
        public ToolStripButton SearchPrevious { get; } = new ToolStripButton("<") { Name = "btnSearchPrevious" };
        public ToolStripButton SearchNext { get; } = new ToolStripButton(">") { Name = "btnSearchNext" };
        public ToolStripButton MatchCase { get; } = new ToolStripButton("Match Case") { Name = "btnMatchCase", CheckOnClick = true };
        public ToolStripButton MatchWholeWord { get; } = new ToolStripButton("Whole Word") { Name = "btnMatchWholeWord", CheckOnClick = true };

        internal SearchToolBar()
        {
            Strip.Items.AddRange(new ToolStripItem[] { CloseSearch, SearchLabel, SearchText, SearchPrevious, SearchNext, MatchCase, MatchWholeWord });
        }
    }

    public class PreviewToolBars
    {
        internal PreviewToolBars() { }

        public FileToolBar File { get; } = new FileToolBar();
        public NavigationToolBar Navigation { get; } = new NavigationToolBar();
        public PageToolBar Page { get; } = new PageToolBar();
        public ZoomToolBar Zoom { get; } = new ZoomToolBar();
        public TextToolBar Text { get; } = new TextToolBar();
        public SearchToolBar Search { get; } = new SearchToolBar();
    }

    public enum ZoomModeEnum { Custom, ActualSize, PageWidth, WholePage }

    /// <summary>The scrolling pane that draws the document's pages.</summary>
    public class C1PreviewPane : ScrollableControl, ISupportInitialize
    {
        private const int Gap = 10;
        private readonly Dictionary<C1Page, Bitmap> _cache = new Dictionary<C1Page, Bitmap>();
        private C1PrintDocument _document;
        private double _zoom = 1;
        private ZoomModeEnum _zoomMode = ZoomModeEnum.WholePage;
        private int _startPage;

        public C1PreviewPane()
        {
            AutoScroll = true;
            BackColor = SystemColors.AppWorkspace;
            DoubleBuffered = true;
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.OptimizedDoubleBuffer, true);
        }

        public bool IntegrateExternalTools { get; set; }
        public bool Continuous { get; set; } = true;
        public int PagesPerRow { get; set; } = 1;

        public event EventHandler StartPageChanged;
        public event EventHandler ZoomChanged;

        public void BeginInit() { }
        public void EndInit() { }

        internal C1PrintDocument Document
        {
            get => _document;
            set
            {
                _document = value;
                ClearCache();
                _document?.EnsureGenerated();
                _startPage = 0;
                AutoScrollPosition = Point.Empty;
                UpdateLayoutSize();
                FitZoom();
                StartPageChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        internal IList<C1Page> Pages => _document?.Pages ?? (IList<C1Page>)new C1Page[0];

        public double ZoomFactor
        {
            get => _zoom;
            set
            {
                _zoomMode = ZoomModeEnum.Custom;
                SetZoom(Math.Max(0.1, Math.Min(8, value)));
            }
        }

        public ZoomModeEnum ZoomMode
        {
            get => _zoomMode;
            set
            {
                _zoomMode = value;
                FitZoom();
            }
        }

        /// <summary>The page shown first (0-based).</summary>
        public int StartPageIdx
        {
            get => _startPage;
            set
            {
                if (Pages.Count == 0) return;
                _startPage = Math.Max(0, Math.Min(Pages.Count - 1, value));
                if (Continuous) AutoScrollPosition = new Point(0, (int)PageTop(_startPage) - Gap);
                Invalidate();
                StartPageChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        private double PixelsPerMm => _zoom * 96 / 25.4;

        private void SetZoom(double zoom)
        {
            if (Math.Abs(zoom - _zoom) < 1e-6) return;
            _zoom = zoom;
            ClearCache();
            UpdateLayoutSize();
            ZoomChanged?.Invoke(this, EventArgs.Empty);
        }

        private void FitZoom()
        {
            if (Pages.Count == 0 || _zoomMode == ZoomModeEnum.Custom) return;
            var size = Pages[Math.Min(_startPage, Pages.Count - 1)].SizeMm;
            double availW = Math.Max(50, ClientSize.Width - 2 * Gap - SystemInformation.VerticalScrollBarWidth) / (double)PagesPerRow;
            double availH = Math.Max(50, ClientSize.Height - 2 * Gap);
            double zw = availW / (size.Width * 96 / 25.4), zh = availH / (size.Height * 96 / 25.4);
            SetZoom(_zoomMode == ZoomModeEnum.ActualSize ? 1 : _zoomMode == ZoomModeEnum.PageWidth ? zw : Math.Min(zw, zh));
            Invalidate();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            FitZoom();
        }

        private double PageTop(int index)
        {
            double y = Gap;
            for (int i = 0; i < index; i += PagesPerRow)
            {
                double rowH = 0;
                for (int j = i; j < Math.Min(Pages.Count, i + PagesPerRow); j++) rowH = Math.Max(rowH, Pages[j].SizeMm.Height * PixelsPerMm);
                if (i + PagesPerRow <= index) y += rowH + Gap;
            }
            return y;
        }

        private void UpdateLayoutSize()
        {
            double w = 0, h = Gap;
            for (int i = 0; i < Pages.Count; i += PagesPerRow)
            {
                double rowW = Gap, rowH = 0;
                for (int j = i; j < Math.Min(Pages.Count, i + PagesPerRow); j++)
                {
                    rowW += Pages[j].SizeMm.Width * PixelsPerMm + Gap;
                    rowH = Math.Max(rowH, Pages[j].SizeMm.Height * PixelsPerMm);
                }
                w = Math.Max(w, rowW);
                h += rowH + Gap;
                if (!Continuous) break;
            }
            AutoScrollMinSize = new Size((int)w, (int)h);
            Invalidate();
        }

        private void ClearCache()
        {
            foreach (var b in _cache.Values) b.Dispose();
            _cache.Clear();
        }

        /// <summary>A page drawn at the given zoom (1 = 96 pixels per inch).</summary>
        internal static Bitmap RenderPage(C1Page page, double zoom)
        {
            var size = page.SizeMm;
            var bmp = new Bitmap(Math.Max(1, (int)(size.Width * zoom * 96 / 25.4)), Math.Max(1, (int)(size.Height * zoom * 96 / 25.4)));
            bmp.SetResolution(96, 96);
            using (var g = Graphics.FromImage(bmp))
            {
                g.Clear(Color.White);
                page.Draw(new GraphicsCanvas(g, zoom * 96 / 25.4));
            }
            return bmp;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var pages = Pages;
            if (pages.Count == 0) return;
            int first = Continuous ? 0 : _startPage;
            int last = Continuous ? pages.Count - 1 : Math.Min(pages.Count - 1, _startPage + PagesPerRow - 1);
            double y = Gap + AutoScrollPosition.Y;
            for (int i = first; i <= last; i += PagesPerRow)
            {
                double x = Gap + AutoScrollPosition.X, rowH = 0;
                for (int j = i; j <= Math.Min(last, i + PagesPerRow - 1); j++)
                {
                    var page = pages[j];
                    var size = page.SizeMm;
                    int w = (int)(size.Width * PixelsPerMm), h = (int)(size.Height * PixelsPerMm);
                    var rect = new Rectangle((int)x, (int)y, w, h);
                    if (rect.IntersectsWith(e.ClipRectangle))
                    {
                        if (!_cache.TryGetValue(page, out var bmp)) _cache[page] = bmp = RenderPage(page, _zoom);
                        e.Graphics.FillRectangle(Brushes.DimGray, rect.X + 3, rect.Y + 3, w, h);
                        e.Graphics.DrawImage(bmp, rect);
                        e.Graphics.DrawRectangle(Pens.Black, rect);
                    }
                    x += w + Gap;
                    rowH = Math.Max(rowH, h);
                }
                y += rowH + Gap;
            }
        }

        protected override void OnScroll(ScrollEventArgs se)
        {
            base.OnScroll(se);
            UpdateStartPageFromScroll();
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            UpdateStartPageFromScroll();
        }

        private void UpdateStartPageFromScroll()
        {
            if (!Continuous || Pages.Count == 0) return;
            int page = 0;
            for (int i = 0; i < Pages.Count; i++)
                if (PageTop(i) - Gap <= -AutoScrollPosition.Y + ClientSize.Height / 3) page = i;
            if (page != _startPage)
            {
                _startPage = page;
                StartPageChanged?.Invoke(this, EventArgs.Empty);
            }
            Invalidate();
        }
    }

    /// <summary>
    /// The tool strip panel as Windows Forms lays it out: each strip stays in the row its Location names, the strips of
    /// a row side by side in their own width (the last ones narrowed to the panel, their items in the overflow), rows one
    /// under the other, the panel as high as its rows. (Mono's panel keeps the rows of its first layout and puts a strip
    /// added later into its last row.)
    /// </summary>
    internal sealed class RowsToolStripPanel : ToolStripPanel
    {
        protected override void OnLayout(LayoutEventArgs e)
        {
            SuspendLayout();
            int top = 0;
            foreach (var row in Controls.Cast<Control>().GroupBy(c => c.Top).OrderBy(r => r.Key).ToList())
            {
                int left = RowMargin.Left, height = 0;
                foreach (var strip in row.OrderBy(c => c.Left).ToList())
                {
                    var size = strip.GetPreferredSize(Size.Empty);
                    strip.Bounds = new Rectangle(left, top, Math.Min(size.Width, Width - left), size.Height);
                    left = strip.Right;
                    height = Math.Max(height, strip.Height);
                }
                top += height;
            }
            Height = top;
            ResumeLayout(false);
        }
    }

    public class C1PrintPreviewControl : UserControl, ISupportInitialize
    {
        private object _document;
        private readonly ListBox _navigation = new ListBox { Name = "outlinePage", Dock = DockStyle.Left, Width = 120, Visible = false, IntegralHeight = false };
        private readonly StatusStrip _status = new StatusStrip { Name = "statusBar", Visible = false };
        private readonly ToolStripStatusLabel _statusLabel = new ToolStripStatusLabel { Name = "lblStatus" };

        public C1PrintPreviewControl()
        {
            TopToolStripPanel = new RowsToolStripPanel { Name = "TopToolStripPanel", Dock = DockStyle.Top, AutoSize = false };
            PreviewPane = new C1PreviewPane { Name = "previewPane", Dock = DockStyle.Fill };
            ToolBars = new PreviewToolBars();
            _status.Items.Add(_statusLabel);

            Controls.Add(PreviewPane);
            Controls.Add(_navigation);
            Controls.Add(ToolBars.Search.Strip);
            Controls.Add(_status);
            Controls.Add(TopToolStripPanel);

            int x = 3;
            foreach (var strip in new[] { ToolBars.Page.Strip, ToolBars.Navigation.Strip, ToolBars.Zoom.Strip, ToolBars.Text.Strip })
            {
                TopToolStripPanel.Controls.Add(strip);
                strip.Location = new Point(x, 0);
                x += strip.PreferredSize.Width;
            }

            var nav = ToolBars.Navigation;
            nav.GoFirst.Click += (s, e) => PreviewPane.StartPageIdx = 0;
            nav.GoPrev.Click += (s, e) => PreviewPane.StartPageIdx -= PreviewPane.PagesPerRow;
            nav.GoNext.Click += (s, e) => PreviewPane.StartPageIdx += PreviewPane.PagesPerRow;
            nav.GoLast.Click += (s, e) => PreviewPane.StartPageIdx = PreviewPane.Pages.Count - 1;
            nav.PageNo.KeyDown += (s, e) =>
            {
                if (e.KeyCode == Keys.Enter && int.TryParse(nav.PageNo.Text, out int n)) PreviewPane.StartPageIdx = n - 1;
            };
            nav.NavigationPane.Click += (s, e) => NavigationPanelVisible = nav.NavigationPane.Checked;
            _navigation.SelectedIndexChanged += (s, e) => { if (_navigation.SelectedIndex >= 0) PreviewPane.StartPageIdx = _navigation.SelectedIndex; };

            var zoom = ToolBars.Zoom;
            zoom.ZoomIn.Click += (s, e) => PreviewPane.ZoomFactor *= 1.25;
            zoom.ZoomOut.Click += (s, e) => PreviewPane.ZoomFactor /= 1.25;
            zoom.ZoomInTool.Click += (s, e) => PreviewPane.ZoomFactor *= 1.25;
            zoom.ZoomOutTool.Click += (s, e) => PreviewPane.ZoomFactor /= 1.25;
            zoom.ActualSize.Click += (s, e) => PreviewPane.ZoomMode = ZoomModeEnum.ActualSize;
            zoom.PageWidth.Click += (s, e) => PreviewPane.ZoomMode = ZoomModeEnum.PageWidth;
            zoom.TextWidth.Click += (s, e) => PreviewPane.ZoomMode = ZoomModeEnum.PageWidth;
            zoom.WholePage.Click += (s, e) => PreviewPane.ZoomMode = ZoomModeEnum.WholePage;

            var page = ToolBars.Page;
            page.PageSingle.Click += (s, e) => SetView(false, 1);
            page.PageContinuous.Click += (s, e) => SetView(true, 1);
            page.PageFacing.Click += (s, e) => SetView(false, 2);
            page.PageFacingContinuous.Click += (s, e) => SetView(true, 2);

            ToolBars.Text.Find.Click += (s, e) => TextSearchPanelVisible = !TextSearchPanelVisible;
            var search = ToolBars.Search;
            search.CloseSearch.Click += (s, e) => TextSearchPanelVisible = false;
            search.SearchNext.Click += (s, e) => Find(1);
            search.SearchPrevious.Click += (s, e) => Find(-1);

            PreviewPane.StartPageChanged += (s, e) => UpdatePageInfo();
            PreviewPane.ZoomChanged += (s, e) => zoom.ZoomMode.Text = Math.Round(PreviewPane.ZoomFactor * 100) + "%";
        }

        public ToolStripPanel TopToolStripPanel { get; }
        public C1PreviewPane PreviewPane { get; }
        public PreviewToolBars ToolBars { get; }
        public C1PreviewActionFlags AvailablePreviewActions { get; set; } = C1PreviewActionFlags.All;

        /// <summary>The document shown: a C1PrintDocument.</summary>
        public object Document
        {
            get => _document;
            set
            {
                _document = value;
                PreviewPane.Document = value as C1PrintDocument;
                _navigation.Items.Clear();
                for (int i = 1; i <= PreviewPane.Pages.Count; i++) _navigation.Items.Add("Page " + i);
                UpdatePageInfo();
            }
        }

        public bool NavigationPanelVisible
        {
            get => _navigation.Visible;
            set { _navigation.Visible = value; ToolBars.Navigation.NavigationPane.Checked = value; }
        }

        public bool StatusBarVisible
        {
            get => _status.Visible;
            set => _status.Visible = value;
        }

        public bool TextSearchPanelVisible
        {
            get => ToolBars.Search.Strip.Visible;
            set => ToolBars.Search.Strip.Visible = value;
        }

        public void BeginInit() { }
        public void EndInit() { }

        private void SetView(bool continuous, int perRow)
        {
            PreviewPane.Continuous = continuous;
            PreviewPane.PagesPerRow = perRow;
            PreviewPane.ZoomMode = PreviewPane.ZoomMode;
            PreviewPane.StartPageIdx = PreviewPane.StartPageIdx;
        }

        private void UpdatePageInfo()
        {
            int count = PreviewPane.Pages.Count;
            var nav = ToolBars.Navigation;
            nav.PageNo.Text = count == 0 ? "" : (PreviewPane.StartPageIdx + 1).ToString();
            // only the number after "of" changes, so a translated "of" stays as it is
            string text = nav.OfPages.Text ?? "of 0";
            int space = text.LastIndexOf(' ');
            nav.OfPages.Text = (space >= 0 ? text.Substring(0, space) : "of") + " " + count;
            _statusLabel.Text = count == 0 ? "" : "Page " + (PreviewPane.StartPageIdx + 1) + " of " + count;
        }

        /// <summary>Goes to the next (or previous) page holding the search text.</summary>
        private void Find(int direction)
        {
            string what = ToolBars.Search.SearchText.Text;
            var pages = PreviewPane.Pages;
            if (string.IsNullOrEmpty(what) || pages.Count == 0) return;
            var comparison = ToolBars.Search.MatchCase.Checked ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            for (int step = 1; step <= pages.Count; step++)
            {
                int i = ((PreviewPane.StartPageIdx + direction * step) % pages.Count + pages.Count) % pages.Count;
                if (pages[i].Prims.OfType<TextPrim>().Any(t => t.Text.IndexOf(what, comparison) >= 0))
                {
                    PreviewPane.StartPageIdx = i;
                    return;
                }
            }
        }
    }
}
