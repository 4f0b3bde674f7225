// Stands in for the XYChartNet chart control XYChartNet.XYChartNETCtl (not served) that NORROVIO (002) uses for
// its load, gauge and motor charts. A plain Windows Forms control: it keeps the settings and data it is given
// (profiles, axes and scales, stacks, crosshairs, toolbar, borders, gradient) and paints only its background
// and each visible profile's samples as a line. Own code written from the callers.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.Windows.Forms;

namespace XYChartNet
{
    public delegate void ChartEventHandler();
    public delegate void PlotMouseEventHandler(MouseButtons button, int index, int xPos, int yPos);

    public class XYChartNETCtl : UserControl
    {
        // The callers name the same settings in several spellings; each spelling is a member here.
        public enum LineOptions
        {
            None = 0, NoLineShow = 0, TOGGLEOFF = 0, LO_None = 0, lnNone = 0, MarkerNone = 0,
            ShowOnly = 1, TOGGLEON = 1, LineSolid = 1, LO_Solid = 1, Single = 1, Visible = 1
        }
        public enum WidthOptions { ThinLine = 1, WidthThin = 1, LINE_1 = 1, WO_1pt = 1, WO_Rectangle = 1, MediumLine = 2, ThickLine = 3 }
        public enum ScaleModes { auto = 0, ScaleNatural = 0, SM_Normal = 0, manual = 1 }
        public enum ScaleTypes { LINEAR, LOGARITHMIC }
        public enum GradientOptions { GO_AllPlot, GRADIENT_FULL_VERTICAL, SECONDARY }
        public enum OrientationOptions { VERTICAL, LEFT_TO_RIGHT, OO_Ascending }
        public enum PositionOptions { TOP, BOTTOM }
        public enum StyleOptions { DEFAULT, DASHED }
        public enum MarkerStyleOptions { None, CircleTiny }

        public class LineSettings
        {
            public LineOptions LineOption { get; set; } = LineOptions.ShowOnly;
            public WidthOptions LineWidth { get; set; } = WidthOptions.ThinLine;
            public Color LineColor { get; set; } = Color.Black;
        }

        /// <summary>The scale of an axis (the callers name it C_YScale; the X axes use it too).</summary>
        public class C_YScale
        {
            public bool Visible { get; set; } = true;
            public string Label { get; set; } = "";
            public Color LabelColor { get; set; } = Color.Black;
            public Color TicksColor { get; set; } = Color.Black;
            public Font Font { get; set; }
            public ScaleModes ScaleMode { get; set; } = ScaleModes.auto;
            public double ScaleFactor { get; set; } = 1;
            public double ScaleManualMin { get; set; }
            public double ScaleManualMax { get; set; } = 1;
            public ScaleTypes ScaleType { get; set; } = ScaleTypes.LINEAR;
            public string NumericFormat { get; set; } = "(Auto)";
            public double ScaleInterval { get; set; }
        }

        public class Axis
        {
            public LineSettings Grid { get; } = new LineSettings();
            public C_YScale Scale { get; } = new C_YScale();
        }

        public class Stack
        {
            public double HeightPercentage { get; set; } = 100;
            public int NumYScales { get; set; } = 1;
        }

        public class ProfileSettings
        {
            public int XScale { get; set; }
            public int YScale { get; set; }
            public string Label { get; set; } = "";
            public Color LineColor { get; set; } = Color.Blue;
            public WidthOptions LineWidth { get; set; } = WidthOptions.ThinLine;
            public LineOptions MarkerOption { get; set; } = LineOptions.NoLineShow;
            public MarkerStyleOptions MarkerStyle { get; set; }
            public Color MarkerFillColor { get; set; } = Color.Empty;
            public int MarkerSize { get; set; } = 1;
            public StyleOptions LineStyle { get; set; } = StyleOptions.DEFAULT;
            public bool Visible { get; set; } = true;
            public int NumSamples { get; set; }
        }

        public class TitleSettings
        {
            public string Label { get; set; } = "";
            public Font Font { get; set; }
            public Color Color { get; set; } = Color.Black;
            public bool Visible { get; set; } = true;
        }

        public class PlotSettings
        {
            public LineSettings Border { get; } = new LineSettings();
            public Color BackColor { get; set; } = Color.Empty;
        }

        public class LegendSettings
        {
            public bool Visible { get; set; } = true;
            public Font Font { get; set; }
        }

        public class CrosshairSettings
        {
            public bool HorizontalVisible { get; set; } = true;
            public bool VerticalVisible { get; set; } = true;
            public bool YCoordInLegend { get; set; }
            public Color Color { get; set; } = Color.Red;
            public int Width { get; set; } = 1;
            public Color CoordsBackcolor { get; set; } = Color.Red;
        }

        public class DeltaCrosshairSettings
        {
            public Color Delta1HorizColor { get; set; }
            public int Delta1HorizWidth { get; set; } = 1;
            public Color Delta1VertColor { get; set; }
            public int Delta1VertWidth { get; set; } = 1;
            public Color Delta2HorizColor { get; set; }
            public int Delta2HorizWidth { get; set; } = 1;
            public Color Delta2VertColor { get; set; }
            public int Delta2VertWidth { get; set; } = 1;
            public Color DeltaHorizTextBorderColor { get; set; }
            public Color DeltaHorizTextBackcolor { get; set; }
            public Color DeltaVertTextBorderColor { get; set; }
            public Color DeltaVertTextBackcolor { get; set; }
        }

        public class ToolbarSettings
        {
            public bool Visible { get; set; } = true;
            public Color BackColor { get; set; } = SystemColors.Control;
            public PositionOptions Dock { get; set; } = PositionOptions.TOP;
        }

        public class GradientSettings
        {
            public Color StartColor { get; set; } = Color.Empty;
            public Color EndColor { get; set; } = Color.Empty;
            public GradientOptions GradientOption { get; set; } = GradientOptions.GO_AllPlot;
            public OrientationOptions Orientation { get; set; } = OrientationOptions.VERTICAL;
        }

        public class LogEventSettings
        {
            public string CTRLInstName { get; set; }
            public string FormName { get; set; }
            public bool DisplayErrorMsg { get; set; }
        }

        private readonly List<ProfileSettings> _profiles = new List<ProfileSettings>();
        private readonly List<Axis> _xAxes = new List<Axis>();
        private readonly List<Axis> _yAxes = new List<Axis>();
        private readonly List<Stack> _stacks = new List<Stack>();
        private double[,] _data;
        private bool _crosshairsMode, _deltaCrosshairsMode, _zoomMode, _panMode;
        private double _crossX, _crossY;
        private bool _crossSet;

        public XYChartNETCtl()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
            NumProfiles = 1;
            NumXScales = 1;
            NumYScales = 1;
            NumYStacks = 1;
        }

        public TitleSettings Title { get; } = new TitleSettings();
        public PlotSettings Plot { get; } = new PlotSettings();
        public LineSettings Border { get; } = new LineSettings();
        public LegendSettings Legend { get; } = new LegendSettings();
        public CrosshairSettings Crosshairs { get; } = new CrosshairSettings();
        public DeltaCrosshairSettings DeltaCrosshairs { get; } = new DeltaCrosshairSettings();
        public ToolbarSettings Toolbar { get; } = new ToolbarSettings();
        public ToolbarSettings CustomToolbar { get; } = new ToolbarSettings();
        public GradientSettings Gradient { get; } = new GradientSettings();
        public LogEventSettings LogEvent { get; } = new LogEventSettings();
        public string LicenseKey { get; set; }
        public bool YStacking { get; set; }

        public event ChartEventHandler ZoomInComplete;
        public event ChartEventHandler ZoomOutAllComplete;
        public event ChartEventHandler CrossHairsMove;
        public event PlotMouseEventHandler PlotClick;
        public event PlotMouseEventHandler PlotMouseUp;

        private static void Resize<T>(List<T> list, int count) where T : new()
        {
            while (list.Count < count) list.Add(new T());
            if (list.Count > count && count >= 0) list.RemoveRange(count, list.Count - count);
        }

        public int NumProfiles { get => _profiles.Count; set { Resize(_profiles, value); Invalidate(); } }
        public int NumXScales { get => _xAxes.Count; set { Resize(_xAxes, value); Invalidate(); } }
        public int NumYScales { get => _yAxes.Count; set { Resize(_yAxes, value); Invalidate(); } }
        public int NumYStacks { get => _stacks.Count; set { Resize(_stacks, value); Invalidate(); } }

        public ProfileSettings Profile(int index) => _profiles[index];
        public Axis XAxis(int index) => _xAxes[index];
        /// <summary>A Y scale; one past those set up is a hidden scale (the gauge chart counts the visible scales 1 to NumYScales).</summary>
        public Axis YAxis(int index) => index < _yAxes.Count ? _yAxes[index] : new Axis { Scale = { Visible = false } };
        public Stack YStack(int index) => _stacks[index];

        /// <summary>The samples: row n holds each profile's n-th point, profile i in columns 2i (x) and 2i+1 (y).</summary>
        public double[,] ChartData
        {
            get => _data;
            set { _data = value; Invalidate(); }
        }

        public void ClearChartData()
        {
            _data = null;
            foreach (var p in _profiles) p.NumSamples = 0;
            Invalidate();
        }

        public void SetCrosshairsMode(bool on) { _crosshairsMode = on; if (on) { _zoomMode = false; _panMode = false; } Invalidate(); }
        public void SetDeltaCrosshairsMode(bool on) { _deltaCrosshairsMode = on; Invalidate(); }
        public void SetZoomMode(bool on) { _zoomMode = on; if (on) _panMode = false; }
        public void SetPanMode(bool on) { _panMode = on; if (on) _zoomMode = false; }

        public void SetZoomOutAll()
        {
            Invalidate();
            ZoomOutAllComplete?.Invoke();
        }

        /// <summary>Puts the crosshairs at x, y (in the data's values) on the given profile.</summary>
        public void SetCrosshairsPosition(double x, double y, int profile, int visible)
        {
            _crossX = x;
            _crossY = y;
            _crossSet = true;
            Invalidate();
            CrossHairsMove?.Invoke();
        }

        /// <summary>The crosshairs' x value as text ("" while the crosshairs are off or not placed).</summary>
        public string XCoordinate(int profile, bool formatted = false) =>
            _crosshairsMode && _crossSet ? _crossX.ToString(CultureInfo.CurrentCulture) : "";

        public string YCoordinate(int profile, bool formatted = false) =>
            _crosshairsMode && _crossSet ? _crossY.ToString(CultureInfo.CurrentCulture) : "";

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            PlotMouseUp?.Invoke(e.Button, 0, e.X, e.Y);
        }

        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            PlotClick?.Invoke(e.Button, 0, e.X, e.Y);
        }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            var rect = ClientRectangle;
            if (rect.Width <= 0 || rect.Height <= 0) return;
            if (!Gradient.StartColor.IsEmpty && !Gradient.EndColor.IsEmpty)
                using (var b = new LinearGradientBrush(rect, Gradient.StartColor, Gradient.EndColor,
                    Gradient.Orientation == OrientationOptions.VERTICAL ? LinearGradientMode.Vertical : LinearGradientMode.Horizontal)) e.Graphics.FillRectangle(b, rect);
            else
                using (var b = new SolidBrush(BackColor)) e.Graphics.FillRectangle(b, rect);
            if (BackgroundImage != null) e.Graphics.DrawImage(BackgroundImage, rect);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (_data == null) return;
            var plot = Rectangle.Inflate(ClientRectangle, -10, -10);
            if (plot.Width <= 0 || plot.Height <= 0) return;
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias;
            for (int i = 0; i < _profiles.Count; i++)
            {
                var p = _profiles[i];
                int n = Math.Min(p.NumSamples, _data.GetLength(0));
                if (!p.Visible || n < 2 || 2 * i + 1 >= _data.GetLength(1)) continue;
                var xScale = p.XScale < _xAxes.Count ? _xAxes[p.XScale].Scale : new C_YScale();
                var yScale = p.YScale < _yAxes.Count ? _yAxes[p.YScale].Scale : new C_YScale();
                Range(i, n, 0, xScale, out double xMin, out double xMax);
                Range(i, n, 1, yScale, out double yMin, out double yMax);
                var band = StackBand(p.YScale, plot);
                var points = new PointF[n];
                for (int k = 0; k < n; k++)
                {
                    double x = Value(_data[k, 2 * i], xScale), y = Value(_data[k, 2 * i + 1], yScale);
                    points[k] = new PointF((float)(plot.Left + (x - xMin) / (xMax - xMin) * plot.Width),
                                           (float)(band.Bottom - (y - yMin) / (yMax - yMin) * band.Height));
                }
                using (var pen = new Pen(p.LineColor, (int)p.LineWidth))
                {
                    if (p.LineStyle == StyleOptions.DASHED) pen.DashStyle = DashStyle.Dash;
                    e.Graphics.DrawLines(pen, points);
                }
            }
        }

        /// <summary>The value range of one column of a profile: its data (auto) or the manual limits.</summary>
        private void Range(int profile, int n, int column, C_YScale scale, out double min, out double max)
        {
            if (scale.ScaleMode == ScaleModes.manual)
            {
                min = Value(scale.ScaleManualMin / scale.ScaleFactor, scale);
                max = Value(scale.ScaleManualMax / scale.ScaleFactor, scale);
            }
            else
            {
                min = double.MaxValue;
                max = double.MinValue;
                for (int k = 0; k < n; k++)
                {
                    double v = Value(_data[k, 2 * profile + column], scale);
                    if (v < min) min = v;
                    if (v > max) max = v;
                }
            }
            if (!(max > min))
            {
                min -= 1;
                max += 1;
            }
        }

        /// <summary>A sample as drawn: scaled, and as its logarithm on a logarithmic scale.</summary>
        private static double Value(double v, C_YScale scale)
        {
            v *= scale.ScaleFactor;
            return scale.ScaleType == ScaleTypes.LOGARITHMIC ? Math.Log10(Math.Max(v, 1e-12)) : v;
        }

        /// <summary>The part of the plot that a Y scale's stack takes (the whole plot without stacking).</summary>
        private RectangleF StackBand(int yScale, Rectangle plot)
        {
            if (!YStacking || _stacks.Count == 0) return plot;
            int first = 0;
            double top = plot.Top;
            double total = 0;
            foreach (var s in _stacks) total += Math.Max(0, s.HeightPercentage);
            if (total <= 0) return plot;
            foreach (var s in _stacks)
            {
                double h = plot.Height * Math.Max(0, s.HeightPercentage) / total;
                if (yScale < first + s.NumYScales) return new RectangleF(plot.Left, (float)top, plot.Width, (float)h);
                first += s.NumYScales;
                top += h;
            }
            return plot;
        }
    }
}
