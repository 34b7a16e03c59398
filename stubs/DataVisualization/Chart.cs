// Stand-in for System.Windows.Forms.DataVisualization.Charting.Chart (Mono's throws NotImplementedException):
// a WinForms control that draws its chart areas, series, legends and titles with GDI+, written from
// 008_PrilaRen's calls. SaveImage writes PNG where EMF is asked for (Mono cannot write EMF).
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Linq;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public class Chart : Control, System.ComponentModel.ISupportInitialize
    {
        /// <summary>
        /// Series without a colour take these in turn by their index in Series, so the 13th reuses
        /// the first. The real Chart's default palette is BrightPastel, so these colours differ
        /// from it.
        /// </summary>
        private static readonly Color[] Palette =
        {
            Color.RoyalBlue, Color.DarkOrange, Color.Firebrick, Color.SeaGreen, Color.DimGray, Color.Navy,
            Color.Goldenrod, Color.DeepSkyBlue, Color.Sienna, Color.MediumPurple, Color.OliveDrab, Color.Crimson
        };
        private readonly ToolTip tip = new ToolTip();
        private string shownTip = "";
        private bool laidOut;

        public Chart()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.ResizeRedraw, true);
            BackColor = Color.White;
            ChartAreas = new ChartAreaCollection(this);
            Series = new SeriesCollection(this);
            Legends = new LegendCollection(this);
            Titles = new TitleCollection(this);
        }

        public ChartAreaCollection ChartAreas { get; }
        public SeriesCollection Series { get; }
        public LegendCollection Legends { get; }
        public TitleCollection Titles { get; }
        public AntiAliasingStyles AntiAliasing { get; set; } = AntiAliasingStyles.All;
        public TextAntiAliasingQuality TextAntiAliasingQuality { get; set; } = TextAntiAliasingQuality.High;
        public Color BorderlineColor { get; set; } = Color.Empty;

        public void BeginInit() { }
        public void EndInit() { }

        internal void RequestRedraw()
        {
            laidOut = false;
            if (!IsHandleCreated) return;
            if (InvokeRequired) BeginInvoke(new MethodInvoker(Invalidate)); else Invalidate();
        }

        /// <summary>Lays the chart out at its present size so that pixel/value conversions hold.</summary>
        internal void EnsureLayout()
        {
            if (laidOut) return;
            using (var bmp = new Bitmap(Math.Max(Width, 1), Math.Max(Height, 1)))
            using (var g = Graphics.FromImage(bmp)) Draw(g, new Rectangle(0, 0, bmp.Width, bmp.Height));
        }

        public void SaveImage(string imageFileName, ImageFormat format)
        {
            using (var bmp = new Bitmap(Math.Max(Width, 1), Math.Max(Height, 1)))
            {
                using (var g = Graphics.FromImage(bmp)) Draw(g, new Rectangle(0, 0, bmp.Width, bmp.Height));
                bool vector = format.Guid == ImageFormat.Emf.Guid || format.Guid == ImageFormat.Wmf.Guid;
                // Through a managed stream, so that Mono's MONO_IOMAP also maps Windows-style paths.
                using (var fs = new IO.FileStream(imageFileName, IO.FileMode.Create, IO.FileAccess.Write))
                    bmp.Save(fs, vector ? ImageFormat.Png : format);
            }
        }

        public void SaveImage(string imageFileName, ChartImageFormat format)
        {
            ImageFormat f;
            switch (format)
            {
                case ChartImageFormat.Jpeg: f = ImageFormat.Jpeg; break;
                case ChartImageFormat.Bmp: f = ImageFormat.Bmp; break;
                case ChartImageFormat.Tiff: f = ImageFormat.Tiff; break;
                case ChartImageFormat.Gif: f = ImageFormat.Gif; break;
                default: f = ImageFormat.Png; break;
            }
            SaveImage(imageFileName, f);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Draw(e.Graphics, ClientRectangle);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            string text = ToolTipAt(e.Location);
            if (text == shownTip) return;
            shownTip = text;
            if (text.Length == 0) tip.Hide(this); else tip.Show(text, this, e.X + 12, e.Y + 12);
        }

        private string ToolTipAt(Point pt)
        {
            EnsureLayout();
            foreach (Series s in Series)
            {
                if (!s.Enabled) continue;
                ChartArea area = AreaOf(s);
                if (area == null) continue;
                Axis ax = s.XAxisType == AxisType.Secondary ? area.AxisX2 : area.AxisX;
                Axis ay = s.YAxisType == AxisType.Secondary ? area.AxisY2 : area.AxisY;
                foreach (DataPoint p in s.Points)
                {
                    string t = p.ToolTip.Length > 0 ? p.ToolTip : s.ToolTip;
                    if (t.Length == 0) continue;
                    double px = ax.ToPixel(p.XValue), py = ay.ToPixel(p.YValues[0]);
                    if (Math.Abs(px - pt.X) <= 5 && Math.Abs(py - pt.Y) <= 5) return Keywords(t, p).Replace("\\n", "\n");
                }
            }
            return "";
        }

        /// <summary>
        /// Only #VALX and #VALY are replaced, with the G format. The real Chart also expands
        /// keywords such as #SERIESNAME and format suffixes such as #VALY{N2}, which are not
        /// handled here.
        /// </summary>
        private static string Keywords(string text, DataPoint p) =>
            text.Replace("#VALX", p.XValue.ToString("G")).Replace("#VALY", p.YValues[0].ToString("G"));

        private ChartArea AreaOf(Series s)
        {
            if (ChartAreas.Count == 0) return null;
            return ChartAreas.FindByName(s.ChartArea) ?? ChartAreas[0];
        }

        private Color ColorOf(Series s)
        {
            if (!s.Color.IsEmpty) return s.Color;
            return Palette[Math.Max(Series.IndexOf(s), 0) % Palette.Length];
        }

        private static DashStyle Dash(ChartDashStyle d)
        {
            switch (d)
            {
                case ChartDashStyle.Dash: return DashStyle.Dash;
                case ChartDashStyle.DashDot: return DashStyle.DashDot;
                case ChartDashStyle.DashDotDot: return DashStyle.DashDotDot;
                case ChartDashStyle.Dot: return DashStyle.Dot;
                default: return DashStyle.Solid;
            }
        }

        private void Draw(Graphics g, Rectangle bounds)
        {
            g.SmoothingMode = (AntiAliasing & AntiAliasingStyles.Graphics) != 0 ? SmoothingMode.AntiAlias : SmoothingMode.None;
            // TextAntiAliasingQuality is never read in this stub: text gets AntiAlias whenever
            // AntiAliasing includes Text, whereas the real Chart also applies the quality setting.
            g.TextRenderingHint = (AntiAliasing & AntiAliasingStyles.Text) != 0 ? Drawing.Text.TextRenderingHint.AntiAlias : Drawing.Text.TextRenderingHint.SystemDefault;
            using (var b = new SolidBrush(BackColor)) g.FillRectangle(b, bounds);
            RectangleF rest = new RectangleF(bounds.X + 4, bounds.Y + 4, bounds.Width - 8, bounds.Height - 8);

            foreach (Title t in Titles)
            {
                if (!t.Visible || t.Text.Length == 0) continue;
                SizeF sz = g.MeasureString(t.Text, t.Font, (int)Math.Max(rest.Width, 1));
                RectangleF r;
                switch (t.Docking)
                {
                    case Docking.Bottom: r = new RectangleF(rest.Left, rest.Bottom - sz.Height, rest.Width, sz.Height); rest.Height -= sz.Height; break;
                    case Docking.Left: r = new RectangleF(rest.Left, rest.Top, sz.Width, rest.Height); rest.X += sz.Width; rest.Width -= sz.Width; break;
                    case Docking.Right: r = new RectangleF(rest.Right - sz.Width, rest.Top, sz.Width, rest.Height); rest.Width -= sz.Width; break;
                    default: r = new RectangleF(rest.Left, rest.Top, rest.Width, sz.Height); rest.Y += sz.Height; rest.Height -= sz.Height; break;
                }
                using (var br = new SolidBrush(t.ForeColor))
                using (var sf = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                    g.DrawString(t.Text, t.Font, br, r, sf);
            }

            // A legend docked inside a chart area is drawn over its plot, after it; the others take their side of the chart.
            var inside = new List<(Legend, ChartArea)>();
            foreach (Legend lg in Legends)
            {
                if (!lg.Enabled || !Series.Any(s => InLegend(s, lg))) continue;
                ChartArea dockArea = ChartAreas.FindByName(lg.DockedToChartArea);
                if (dockArea != null && lg.IsDockedInsideChartArea) inside.Add((lg, dockArea));
                else rest = DrawLegend(g, lg, rest);
            }

            var areas = ChartAreas.Where(a => a.Visible).ToList();
            for (int i = 0; i < areas.Count; i++)
            {
                float h = rest.Height / areas.Count;
                DrawArea(g, areas[i], new RectangleF(rest.Left, rest.Top + i * h, rest.Width, h));
            }
            foreach (var (lg, area) in inside)
                if (area.Visible) DrawLegend(g, lg, RectangleF.Inflate(area.AxisX.PlotRect, -4, -4));
            laidOut = true;
        }

        private bool InLegend(Series s, Legend lg) =>
            s.Enabled && s.IsVisibleInLegend && (s.Legend == lg.Name || (s.Legend.Length == 0 && lg == Legends[0]));

        private RectangleF DrawLegend(Graphics g, Legend lg, RectangleF rest)
        {
            var items = Series.Where(s => InLegend(s, lg)).ToList();
            const float sample = 24, gap = 4;
            var texts = items.Select(s => s.LegendText.Length > 0 ? s.LegendText : s.Name).ToList();
            var sizes = texts.Select(t => g.MeasureString(t, lg.Font)).ToList();
            float rowH = Math.Max(sizes.Max(s => s.Height), 10);
            bool row = lg.LegendStyle == LegendStyle.Row || (lg.LegendStyle == LegendStyle.Table && (lg.Docking == Docking.Top || lg.Docking == Docking.Bottom));
            float w, h;
            if (row) { w = sizes.Sum(s => sample + gap + s.Width + 2 * gap); h = rowH + 2 * gap; }
            else { w = sample + 3 * gap + sizes.Max(s => s.Width); h = items.Count * rowH + 2 * gap; }
            w = Math.Min(w, rest.Width / 2); h = Math.Min(h, rest.Height);
            RectangleF r;
            switch (lg.Docking)
            {
                case Docking.Left: r = new RectangleF(rest.Left, rest.Top, w, h); rest.X += w; rest.Width -= w; break;
                case Docking.Top: r = new RectangleF(rest.Left + (rest.Width - w) / 2, rest.Top, w, h); rest.Y += h; rest.Height -= h; break;
                case Docking.Bottom: r = new RectangleF(rest.Left + (rest.Width - w) / 2, rest.Bottom - h, w, h); rest.Height -= h; break;
                default: r = new RectangleF(rest.Right - w, rest.Top, w, h); rest.Width -= w; break;
            }
            using (var back = new SolidBrush(lg.BackColor)) g.FillRectangle(back, r);
            float x = r.Left + gap, y = r.Top + gap;
            using (var fore = new SolidBrush(lg.ForeColor))
                for (int i = 0; i < items.Count; i++)
                {
                    Series s = items[i];
                    float cy = y + rowH / 2;
                    Color c = ColorOf(s);
                    if (s.ChartType == SeriesChartType.Column)
                        using (var b = new SolidBrush(c)) g.FillRectangle(b, x, cy - 4, sample, 8);
                    else
                        using (var p = new Pen(c, s.BorderWidth) { DashStyle = Dash(s.BorderDashStyle) }) g.DrawLine(p, x, cy, x + sample, cy);
                    DrawMarker(g, s.MarkerStyle, Math.Min(s.MarkerSize, 8), s.MarkerColor.IsEmpty ? c : s.MarkerColor, x + sample / 2, cy);
                    g.DrawString(texts[i], lg.Font, fore, x + sample + gap, y);
                    if (row) x += sample + gap + sizes[i].Width + 2 * gap; else y += rowH;
                }
            return rest;
        }

        private void DrawArea(Graphics g, ChartArea area, RectangleF box)
        {
            var series = Series.Where(s => s.Enabled && AreaOf(s) == area).ToList();
            Axis[] axes = area.Axes;
            foreach (Axis a in axes)
            {
                SetRange(a, series);
                a.Categories.Clear();
                if (a.IsX)
                    foreach (Series s in series.Where(s => (s.XAxisType == AxisType.Secondary) == a.IsSecondary))
                        foreach (DataPoint p in s.Points)
                            if (p.AxisLabel.Length > 0) a.Categories[p.XValue] = p.AxisLabel;
            }
            bool x2 = Shown(area.AxisX2, series), y2 = Shown(area.AxisY2, series);
            bool x1 = area.AxisX.Enabled != AxisEnabled.False, y1 = area.AxisY.Enabled != AxisEnabled.False;

            float left = box.Left + 4, right = box.Right - 8, top = box.Top + 8, bottom = box.Bottom - 4;
            if (y1) left += LabelWidth(g, area.AxisY) + TitleHeight(g, area.AxisY) + 6;
            if (y2) right -= LabelWidth(g, area.AxisY2) + TitleHeight(g, area.AxisY2) + 6;
            if (x1) bottom -= area.AxisX.LabelStyle.Font.Height + TitleHeight(g, area.AxisX) + 6;
            if (x2) top += area.AxisX2.LabelStyle.Font.Height + TitleHeight(g, area.AxisX2) + 6;
            var plot = new RectangleF(left, top, Math.Max(right - left, 1), Math.Max(bottom - top, 1));
            foreach (Axis a in axes) a.PlotRect = plot;
            if (area.BackColor.A > 0) using (var b = new SolidBrush(area.BackColor)) g.FillRectangle(b, plot);

            foreach (Axis a in axes) if (a == area.AxisX || a == area.AxisY || (a == area.AxisX2 ? x2 : y2)) DrawGrids(g, a);
            if (x1) DrawAxis(g, area.AxisX, box);
            if (y1) DrawAxis(g, area.AxisY, box);
            if (x2) DrawAxis(g, area.AxisX2, box);
            if (y2) DrawAxis(g, area.AxisY2, box);

            GraphicsState st = g.Save();
            g.SetClip(RectangleF.Inflate(plot, 1, 1));
            foreach (Series s in series) DrawSeries(g, area, s);
            g.Restore(st);
            foreach (Series s in series) DrawLabels(g, area, s, plot);
        }

        private static bool Shown(Axis a, List<Series> series) =>
            a.Enabled == AxisEnabled.True || (a.Enabled == AxisEnabled.Auto &&
                series.Any(s => (a.IsX ? s.XAxisType : s.YAxisType) == AxisType.Secondary));

        private static IEnumerable<double> Values(Axis a, List<Series> series)
        {
            foreach (Series s in series)
            {
                if ((a.IsX ? s.XAxisType : s.YAxisType) != (a.IsSecondary ? AxisType.Secondary : AxisType.Primary)) continue;
                foreach (DataPoint p in s.Points)
                {
                    double v = a.IsX ? p.XValue : p.YValues[0];
                    if (!double.IsNaN(v) && !double.IsInfinity(v)) yield return v;
                }
            }
        }

        /// <summary>The shown range: the set Minimum/Maximum, else rounded out from the data (a secondary axis with no data of its own follows its primary).</summary>
        private static void SetRange(Axis a, List<Series> series)
        {
            var area = (ChartArea)a.Parent;
            var vals = Values(a, series).ToList();
            Axis primary = a.IsX ? area.AxisX : area.AxisY;
            double lo, hi;
            if (vals.Count == 0 && a.IsSecondary) { lo = primary.ViewMin; hi = primary.ViewMax; }
            else if (vals.Count == 0) { lo = 0; hi = 100; }
            else { lo = vals.Min(); hi = vals.Max(); }
            if (!a.IsX && a.IsStartedFromZero && double.IsNaN(a.Minimum)) { lo = Math.Min(lo, 0); hi = Math.Max(hi, 0); }
            if (hi <= lo) hi = lo + 1;
            double step = a.Interval > 0 ? a.Interval : NiceStep((hi - lo) / 5);
            if (double.IsNaN(a.Minimum) && (vals.Count > 0 || !a.IsSecondary)) lo = Math.Floor(lo / step) * step;
            if (double.IsNaN(a.Maximum) && (vals.Count > 0 || !a.IsSecondary)) hi = Math.Ceiling(hi / step) * step;
            if (a.IsX && a.IsMarginVisible && double.IsNaN(a.Maximum) && double.IsNaN(a.Minimum) && vals.Count > 0 && vals.Max() >= hi) hi += step;
            if (!double.IsNaN(a.Minimum)) lo = a.Minimum;
            if (!double.IsNaN(a.Maximum)) hi = a.Maximum;
            if (hi <= lo) hi = lo + step;
            a.ViewMin = lo; a.ViewMax = hi;
        }

        private static double NiceStep(double raw)
        {
            if (raw <= 0 || double.IsNaN(raw)) return 1;
            double mag = Math.Pow(10, Math.Floor(Math.Log10(raw))), f = raw / mag;
            return (f <= 1 ? 1 : f <= 2 ? 2 : f <= 5 ? 5 : 10) * mag;
        }

        private static double Step(Axis a)
        {
            double range = a.ViewMax - a.ViewMin;
            double step = a.Interval > 0 ? a.Interval : NiceStep(range / 5);
            return range / step > 200 ? NiceStep(range / 5) : step;
        }

        private static IEnumerable<double> Ticks(Axis a, double step)
        {
            double first = Math.Ceiling(a.ViewMin / step - 1e-9) * step;
            if (a.Interval > 0 && !double.IsNaN(a.Minimum)) first = a.ViewMin;
            for (double v = first; v <= a.ViewMax + step * 1e-9; v += step) yield return Math.Round(v, 10);
        }

        private static string Format(Axis a, double v) => a.LabelStyle.Format.Length > 0 ? v.ToString(a.LabelStyle.Format) : v.ToString("G6");

        private static float LabelWidth(Graphics g, Axis a)
        {
            float w = 0;
            foreach (double v in Ticks(a, Step(a))) w = Math.Max(w, g.MeasureString(Format(a, v), a.LabelStyle.Font).Width);
            return w;
        }

        private static float TitleHeight(Graphics g, Axis a) => a.Title.Length == 0 ? 0 : g.MeasureString(a.Title, a.TitleFont).Height;

        private static void DrawGrids(Graphics g, Axis a)
        {
            RectangleF r = a.PlotRect;
            foreach (Grid grid in new[] { a.MinorGrid, a.MajorGrid })
            {
                if (!grid.Enabled) continue;
                double step = grid.Interval > 0 ? grid.Interval : grid == a.MinorGrid ? Step(a) / 5 : Step(a);
                if ((a.ViewMax - a.ViewMin) / step > 500) continue;
                using (var p = new Pen(grid.LineColor, grid.LineWidth) { DashStyle = Dash(grid.LineDashStyle) })
                    foreach (double v in Ticks(a, step))
                    {
                        float px = (float)a.ToPixel(v);
                        if (a.IsX) g.DrawLine(p, px, r.Top, px, r.Bottom); else g.DrawLine(p, r.Left, px, r.Right, px);
                    }
            }
        }

        private static void DrawAxis(Graphics g, Axis a, RectangleF box)
        {
            RectangleF r = a.PlotRect;
            using (var p = new Pen(a.LineColor, Math.Max(a.LineWidth, 1)) { DashStyle = Dash(a.LineDashStyle) })
            {
                if (a.IsX) { float y = a.IsSecondary ? r.Top : r.Bottom; g.DrawLine(p, r.Left, y, r.Right, y); }
                else { float x = a.IsSecondary ? r.Right : r.Left; g.DrawLine(p, x, r.Top, x, r.Bottom); }
            }
            using (var tickPen = new Pen(a.LineColor))
            using (var br = new SolidBrush(a.LabelStyle.ForeColor))
            {
                if (a.MinorTickMark.Enabled)
                    foreach (double v in Ticks(a, a.MinorTickMark.Interval > 0 ? a.MinorTickMark.Interval : Step(a) / 5))
                        Tick(g, tickPen, a, (float)a.ToPixel(v), 2);
                foreach (double v in a.Categories.Count > 0 ? a.Categories.Keys.Where(k => k >= a.ViewMin && k <= a.ViewMax) : Ticks(a, Step(a)))
                {
                    float px = (float)a.ToPixel(v);
                    if (a.MajorTickMark.Enabled) Tick(g, tickPen, a, px, 4);
                    if (!a.LabelStyle.Enabled) continue;
                    string s = a.Categories.Count > 0 ? a.Categories[v] : Format(a, v);
                    SizeF sz = g.MeasureString(s, a.LabelStyle.Font);
                    PointF at = a.IsX
                        ? new PointF(px - sz.Width / 2, a.IsSecondary ? r.Top - 5 - sz.Height : r.Bottom + 5)
                        : new PointF(a.IsSecondary ? r.Right + 5 : r.Left - 5 - sz.Width, px - sz.Height / 2);
                    g.DrawString(s, a.LabelStyle.Font, br, at);
                }
            }
            if (a.Title.Length == 0) return;
            using (var br = new SolidBrush(a.TitleForeColor))
            using (var sf = new StringFormat { Alignment = a.TitleAlignment, LineAlignment = StringAlignment.Center })
            {
                float th = g.MeasureString(a.Title, a.TitleFont).Height;
                if (a.IsX)
                {
                    float y = a.IsSecondary ? box.Top : r.Bottom + 5 + a.LabelStyle.Font.Height;
                    g.DrawString(a.Title, a.TitleFont, br, new RectangleF(r.Left, y, r.Width, th), sf);
                }
                else
                {
                    // Vertical titles read bottom to top on the left and top to bottom on the right;
                    // Near is the bottom (low) end of the axis on both sides.
                    GraphicsState st = g.Save();
                    float x = a.IsSecondary ? box.Right - th / 2 - 4 : box.Left + th / 2;
                    g.TranslateTransform(x, r.Top + r.Height / 2);
                    g.RotateTransform(a.IsSecondary ? 90 : -90);
                    var sfr = new StringFormat(sf) { Alignment = a.IsSecondary ? (StringAlignment)(2 - (int)sf.Alignment) : sf.Alignment };
                    g.DrawString(a.Title, a.TitleFont, br, new RectangleF(-r.Height / 2, -th / 2, r.Height, th), sfr);
                    g.Restore(st);
                }
            }
        }

        private static void Tick(Graphics g, Pen p, Axis a, float px, float len)
        {
            RectangleF r = a.PlotRect;
            if (a.IsX) { float y = a.IsSecondary ? r.Top : r.Bottom; g.DrawLine(p, px, y - len / 2, px, y + len / 2); }
            else { float x = a.IsSecondary ? r.Right : r.Left; g.DrawLine(p, x - len / 2, px, x + len / 2, px); }
        }

        private PointF[] Pixels(ChartArea area, Series s)
        {
            Axis ax = s.XAxisType == AxisType.Secondary ? area.AxisX2 : area.AxisX;
            Axis ay = s.YAxisType == AxisType.Secondary ? area.AxisY2 : area.AxisY;
            return s.Points.Select(p => new PointF((float)Clamp(ax.ToPixel(p.XValue)), (float)Clamp(ay.ToPixel(p.YValues[0])))).ToArray();
        }

        private static double Clamp(double v) => double.IsNaN(v) ? 0 : Math.Max(-1e5, Math.Min(1e5, v));

        private void DrawSeries(Graphics g, ChartArea area, Series s)
        {
            if (s.Points.Count == 0) return;
            PointF[] pts = Pixels(area, s);
            Color c = ColorOf(s);
            // Only Column, Point and Spline get their own drawing. Every other chart type, Area,
            // Bar and Pie included, is drawn as straight lines joining the points, unlike the real
            // Chart.
            if (s.ChartType == SeriesChartType.Column)
            {
                float width = 20;
                for (int i = 1; i < pts.Length; i++) width = Math.Min(width, Math.Abs(pts[i].X - pts[i - 1].X) * 0.8f);
                if (pts.Length > 1) width = Math.Max(width, 1);
                float baseY = (float)area.AxisY.ToPixel(Math.Max(area.AxisY.ViewMin, Math.Min(0, area.AxisY.ViewMax)));
                for (int i = 0; i < pts.Length; i++)
                {
                    Color pc = s.Points[i].Color.IsEmpty ? c : s.Points[i].Color;
                    using (var b = new SolidBrush(pc))
                        g.FillRectangle(b, pts[i].X - width / 2, Math.Min(pts[i].Y, baseY), width, Math.Abs(baseY - pts[i].Y));
                }
            }
            else if (s.ChartType != SeriesChartType.Point && pts.Length > 1 && s.BorderWidth > 0)
            {
                using (var p = new Pen(c, s.BorderWidth) { DashStyle = Dash(s.BorderDashStyle) })
                {
                    if (s.ChartType == SeriesChartType.Spline) g.DrawCurve(p, pts, 0.5f); else g.DrawLines(p, pts);
                }
            }
            for (int i = 0; i < pts.Length; i++)
            {
                DataPoint dp = s.Points[i];
                MarkerStyle m = dp.MarkerStyle ?? s.MarkerStyle;
                if (s.ChartType == SeriesChartType.Point && m == MarkerStyle.None) m = MarkerStyle.Circle;
                DrawMarker(g, m, dp.MarkerSize ?? s.MarkerSize, !dp.Color.IsEmpty ? dp.Color : s.MarkerColor.IsEmpty ? c : s.MarkerColor, pts[i].X, pts[i].Y);
            }
        }

        private void DrawLabels(Graphics g, ChartArea area, Series s, RectangleF plot)
        {
            PointF[] pts = Pixels(area, s);
            using (var br = new SolidBrush(s.LabelForeColor))
                for (int i = 0; i < pts.Length; i++)
                {
                    DataPoint dp = s.Points[i];
                    string text = dp.Label.Length > 0 ? dp.Label : s.Label.Length > 0 ? s.Label : (dp.IsValueShownAsLabel ?? s.IsValueShownAsLabel) ? "#VALY" : "";
                    if (text.Length == 0 || !plot.Contains(pts[i])) continue;
                    text = Keywords(text, dp).Replace("\\n", "\n");
                    SizeF sz = g.MeasureString(text, s.Font);
                    float x = Math.Max(plot.Left, Math.Min(pts[i].X - sz.Width / 2, plot.Right - sz.Width));
                    float y = Math.Max(plot.Top, pts[i].Y - sz.Height - Math.Max(s.MarkerSize, 2) / 2f - 2);
                    g.DrawString(text, s.Font, br, x, y);
                }
        }

        private static void DrawMarker(Graphics g, MarkerStyle m, int size, Color c, float x, float y)
        {
            if (m == MarkerStyle.None || size <= 0) return;
            float h = size / 2f;
            using (var b = new SolidBrush(c))
            using (var p = new Pen(c, Math.Max(1, size / 4f)))
                switch (m)
                {
                    case MarkerStyle.Square: g.FillRectangle(b, x - h, y - h, size, size); break;
                    case MarkerStyle.Circle: g.FillEllipse(b, x - h, y - h, size, size); break;
                    case MarkerStyle.Diamond: g.FillPolygon(b, new[] { new PointF(x, y - h), new PointF(x + h, y), new PointF(x, y + h), new PointF(x - h, y) }); break;
                    case MarkerStyle.Triangle: g.FillPolygon(b, new[] { new PointF(x, y - h), new PointF(x + h, y + h), new PointF(x - h, y + h) }); break;
                    case MarkerStyle.Cross: g.DrawLine(p, x - h, y, x + h, y); g.DrawLine(p, x, y - h, x, y + h); break;
                    default:
                        int n = m == MarkerStyle.Star4 ? 4 : m == MarkerStyle.Star6 ? 6 : m == MarkerStyle.Star10 ? 10 : 5;
                        var star = new PointF[2 * n];
                        for (int i = 0; i < star.Length; i++)
                        {
                            double ang = Math.PI * i / n - Math.PI / 2, rad = i % 2 == 0 ? h : h * 0.45;
                            star[i] = new PointF(x + (float)(rad * Math.Cos(ang)), y + (float)(rad * Math.Sin(ang)));
                        }
                        g.FillPolygon(b, star);
                        break;
                }
        }
    }
}
