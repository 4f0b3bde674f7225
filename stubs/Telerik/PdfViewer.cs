// Stands in for Telerik UI for WinForms (RadPdfViewer, RadPdfViewerElement, RadPdfViewerNavigator,
// RadPrintDocument). A PDF renderer cannot be had, so this is a plain stand-in written from the callers in this
// tree: the viewer loads the document (bytes and page count), shows its file name and keeps the page the
// navigator and the callers move to.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Telerik.Windows.Documents.Fixed.Model;
using Telerik.Windows.Documents.Fixed.Search;

namespace Telerik.WinControls.UI
{
    public class RadPrintDocument : PrintDocument
    {
        public object AssociatedObject { get; set; }
        public string HeaderText { get; set; }
        public string FooterText { get; set; }
    }

    public class RadPdfViewerElement : LightVisualElement
    {
        private readonly RadPdfViewer _owner;
        internal RadPdfViewerElement(RadPdfViewer owner) { _owner = owner; Children.Add(VScrollBar); Children.Add(HScrollBar); }
        public LightVisualElement VScrollBar { get; } = new LightVisualElement();
        public LightVisualElement HScrollBar { get; } = new LightVisualElement();
        public Color SelectionColor { get; set; }
        public RadFixedDocument Document { get { return _owner.Document; } }
        public RadFixedPage CurrentPage { get { return _owner.CurrentPage; } }
        public double ScaleFactor { get; set; } = 1.0;
        public void GoToPage(int pageNo) { _owner.GoToPage(pageNo); }
        /// <summary>Text search needs the rendered text, which this stand-in does not have: nothing is found.</summary>
        public SearchResult Find(string text) { return SearchResult.NotFound; }
        public SearchResult FindPrevious(string text) { return SearchResult.NotFound; }
        public void Select(SearchResult result) { }
        public void PageUp() { GoToPage(CurrentPage.PageNo - 1); }
        public void PageDown() { GoToPage(CurrentPage.PageNo + 1); }
    }

    /// <summary>Loads a PDF and shows its file name and the current page number.</summary>
    public class RadPdfViewer : RadControl
    {
        private readonly RadPdfViewerElement _element;
        private RadFixedPage _current = new RadFixedPage { PageNo = 1 };

        public RadPdfViewer()
        {
            _element = new RadPdfViewerElement(this);
            RootElement.Children.Add(_element);
            BackColor = Color.Gray;
            RadContextMenu = new RadContextMenu();
            foreach (string text in new[] { "Select", "Pan", "Copy", "Select all", "Deselect all", "Find", "Zoom in", "Zoom out", "Fit width", "Fit page", "Print", "Rotate" })
                RadContextMenu.Items.Add(new RadMenuItem(text));
            ((RadMenuItem)RadContextMenu.Items[10]).Click += (s, e) => Print(true, new RadPrintDocument());
            SetStyle(ControlStyles.Selectable, true);
        }

        public event EventHandler DocumentLoaded;

        public RadPdfViewerElement PdfViewerElement { get { return _element; } }
        public RadFixedDocument Document { get; private set; }
        internal RadFixedPage CurrentPage { get { return _current; } }
        public RadContextMenu RadContextMenu { get; private set; }
        public bool FitFullPage { get; set; }
        public bool FitToWidth { get; set; }
        public bool EnableThumbnails { get; set; }
        public float ThumbnailsScaleFactor { get; set; } = 0.15f;
        public Color SelectionColor { get { return _element.SelectionColor; } set { _element.SelectionColor = value; } }
        public bool PrintScalePageToPaperSize { get; set; }
        public float ScaleFactor { get; set; } = 1f;
        public ReadingMode ReadingMode { get; set; }
        public ViewerMode ViewerMode { get; set; }

        public void LoadDocument(string path)
        {
            LoadBytes(File.ReadAllBytes(path), path);
        }

        public void LoadDocument(Stream stream)
        {
            using (var ms = new MemoryStream())
            {
                stream.CopyTo(ms);
                LoadBytes(ms.ToArray(), (stream as FileStream)?.Name);
            }
        }

        private void LoadBytes(byte[] data, string name)
        {
            var doc = new RadFixedDocument { FileName = name, Data = data };
            string raw = System.Text.Encoding.GetEncoding(28591).GetString(data);
            int pages = Regex.Matches(raw, @"/Type\s*/Page(?!s)").Count;
            for (int i = 1; i <= Math.Max(1, pages); i++) doc.Pages.Add(new RadFixedPage { PageNo = i });
            Document = doc;
            _current = doc.Pages[0];
            Invalidate();
            DocumentLoaded?.Invoke(this, EventArgs.Empty);
        }

        public void UnloadDocument() { Document = null; Invalidate(); }

        internal void GoToPage(int pageNo)
        {
            if (Document == null || Document.Pages.Count == 0) return;
            int idx = Math.Max(1, Math.Min(Document.Pages.Count, pageNo));
            _current = Document.Pages[idx - 1];
            Invalidate();
        }

        /// <summary>Prints one page naming the document; the PDF itself cannot be rendered here.</summary>
        public void Print(bool showPrinterSettings, RadPrintDocument document)
        {
            document = document ?? new RadPrintDocument();
            document.PrintPage += (s, e) => e.Graphics.DrawString(Document?.FileName ?? "", SystemFonts.DefaultFont, Brushes.Black, e.MarginBounds.Location);
            if (showPrinterSettings)
                using (var dlg = new PrintDialog { Document = document })
                    if (dlg.ShowDialog(this) != DialogResult.OK) return;
            document.Print();
        }

        public void Print() { Print(true, new RadPrintDocument()); }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (e.Button == MouseButtons.Right) RadContextMenu.Show(this, e.Location);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            string text = Document == null ? "" : Path.GetFileName(Document.FileName ?? "PDF") + Environment.NewLine + _current.PageNo + " / " + Document.Pages.Count;
            TextRenderer.DrawText(e.Graphics, text, Font, ClientRectangle, Color.White, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.WordBreak);
        }
    }

    public enum ReadingMode { AllAtOnce, OnDemand }
    public enum ViewerMode { None, Pan, TextSelection }

    /// <summary>The viewer's tool bar: open, print, rotate, previous and next page, search box.</summary>
    public class RadPdfViewerNavigator : RadCommandBar
    {
        private readonly CommandBarStripElement _strip = new CommandBarStripElement();

        public RadPdfViewerNavigator()
        {
            var row = new CommandBarRowElement();
            row.Strips.Add(_strip);
            Rows.Add(row);
            OpenButton = Button("Open", () => { using (var d = new OpenFileDialog { Filter = "PDF|*.pdf" }) if (d.ShowDialog(this) == DialogResult.OK) AssociatedViewer?.LoadDocument(d.FileName); });
            PrintButton = Button("Print", () => AssociatedViewer?.Print());
            SaveButton = Button("Save As", () => { using (var d = new SaveFileDialog { Filter = "PDF|*.pdf" }) if (AssociatedViewer?.Document?.Data != null && d.ShowDialog(this) == DialogResult.OK) File.WriteAllBytes(d.FileName, AssociatedViewer.Document.Data); });
            RotateCounterclockwiseButton = Button("Rotate Counterclockwise", () => { });
            RotateClockwiseButton = Button("Rotate Clockwise", () => { });
            PreviousButton = Button("Previous page", () => AssociatedViewer?.PdfViewerElement.PageUp());
            NextButton = Button("Next page", () => AssociatedViewer?.PdfViewerElement.PageDown());
            SearchTextBox = new CommandBarTextBox();
            _strip.Items.AddRange(OpenButton, PrintButton, new CommandBarSeparator(), SaveButton, new CommandBarSeparator(), RotateCounterclockwiseButton, RotateClockwiseButton, new CommandBarSeparator(), PreviousButton, NextButton, new CommandBarSeparator(), SearchTextBox);
        }

        private static CommandBarButton Button(string text, Action action)
        {
            var b = new CommandBarButton { Text = text, ToolTipText = text, DisplayStyle = DisplayStyle.Text };
            b.Click += (s, e) => action();
            return b;
        }

        public RadPdfViewer AssociatedViewer { get; set; }
        public CommandBarButton OpenButton { get; private set; }
        public CommandBarButton PrintButton { get; private set; }
        public CommandBarButton SaveButton { get; private set; }
        public CommandBarButton RotateCounterclockwiseButton { get; private set; }
        public CommandBarButton RotateClockwiseButton { get; private set; }
        public CommandBarButton PreviousButton { get; private set; }
        public CommandBarButton NextButton { get; private set; }
        public CommandBarTextBox SearchTextBox { get; private set; }
    }
}
