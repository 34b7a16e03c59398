// Stand-in for System.Windows.Forms.DataVisualization.Charting (Mono's throws NotImplementedException):
// the chart elements 008_PrilaRen sets, written from its calls. Chart.cs draws them with GDI+.
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Drawing;

namespace System.Windows.Forms.DataVisualization.Charting
{
    /// <summary>
    /// Holds the chart settings as plain objects that a Chart draws later. Setters that call
    /// Changed follow Parent links upward to the Chart and ask it to redraw. The named collections
    /// give an unnamed item the collection's prefix plus the first free number from Count + 1,
    /// reject a name already present, and set the item's Parent to the owning chart. Each Axis maps
    /// values to pixels and back using the plot rectangle and view range stored by the last layout,
    /// calling EnsureLayout first.
    /// </summary>
    public enum SeriesChartType { Point = 0, Line = 3, Spline = 4, Column = 10 }
    public enum ChartValueType { Auto, Double, Single, Int32, Int64, UInt32, UInt64, String, Int, UInt }
    public enum ChartDashStyle { NotSet, Dash, DashDot, DashDotDot, Dot, Solid }
    public enum MarkerStyle { None, Square, Circle, Diamond, Triangle, Cross, Star4, Star5, Star6, Star10 }
    public enum LegendStyle { Column, Row, Table }
    public enum Docking { Top, Right, Bottom, Left }
    public enum AxisEnabled { Auto, True, False }
    public enum AxisType { Primary, Secondary }
    [Flags] public enum AntiAliasingStyles { None = 0, Text = 1, Graphics = 2, All = 3 }
    public enum TextAntiAliasingQuality { Normal, High, SystemDefault }
    public enum ChartImageFormat { Jpeg, Png, Bmp, Tiff, Gif, Emf, EmfDual, EmfPlus }

    /// <summary>An element of a chart; a change asks the chart that holds it to draw again.</summary>
    public abstract class ChartElement
    {
        internal object Parent;
        internal Chart Chart
        {
            get
            {
                object p = Parent;
                while (p is ChartElement e) p = e.Parent;
                return p as Chart;
            }
        }
        protected void Changed() => Chart?.RequestRedraw();
    }

    public abstract class ChartNamedElement : ChartElement
    {
        public string Name { get; set; } = "";
        public override string ToString() => Name;
    }

    public class ChartNamedElementCollection<T> : Collection<T> where T : ChartNamedElement, new()
    {
        internal readonly object Owner;
        private readonly string prefix;
        internal ChartNamedElementCollection(object owner, string prefix) { Owner = owner; this.prefix = prefix; }

        public T this[string name] => FindByName(name) ?? throw new ArgumentException("An element named '" + name + "' is not in the collection.");
        public T FindByName(string name)
        {
            foreach (T item in this) if (item.Name == name) return item;
            return null;
        }
        public int IndexOf(string name)
        {
            for (int i = 0; i < Count; i++) if (this[i].Name == name) return i;
            return -1;
        }
        public T Add(string name)
        {
            T item = new T { Name = name };
            Add(item);
            return item;
        }
        protected override void InsertItem(int index, T item)
        {
            if (string.IsNullOrEmpty(item.Name))
            {
                int n = Count + 1;
                while (FindByName(prefix + n) != null) n++;
                item.Name = prefix + n;
            }
            if (FindByName(item.Name) != null) throw new ArgumentException("An element named '" + item.Name + "' is already in the collection.");
            item.Parent = Owner;
            base.InsertItem(index, item);
            Redraw();
        }
        protected override void SetItem(int index, T item) { item.Parent = Owner; base.SetItem(index, item); Redraw(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Redraw(); }
        protected override void ClearItems() { base.ClearItems(); Redraw(); }
        private void Redraw() => (Owner as Chart)?.RequestRedraw();
    }

    public class ChartAreaCollection : ChartNamedElementCollection<ChartArea> { internal ChartAreaCollection(Chart c) : base(c, "ChartArea") { } }
    public class SeriesCollection : ChartNamedElementCollection<Series> { internal SeriesCollection(Chart c) : base(c, "Series") { } }
    public class LegendCollection : ChartNamedElementCollection<Legend> { internal LegendCollection(Chart c) : base(c, "Legend") { } }
    public class TitleCollection : ChartNamedElementCollection<Title> { internal TitleCollection(Chart c) : base(c, "Title") { } }

    public class Grid : ChartElement
    {
        private bool enabled = true;
        /// <summary>
        /// Only Enabled asks for a redraw here, so a change to LineColor, LineDashStyle, LineWidth
        /// or Interval shows at the next draw, whereas the public chart invalidates on each of
        /// these setters.
        /// </summary>
        public bool Enabled { get => enabled; set { enabled = value; Changed(); } }
        public Color LineColor { get; set; } = Color.Black;
        public ChartDashStyle LineDashStyle { get; set; } = ChartDashStyle.Solid;
        public int LineWidth { get; set; } = 1;
        public double Interval { get; set; } = double.NaN;
    }

    public class TickMark : Grid
    {
        public float Size { get; set; } = 1f;
    }

    public class LabelStyle : ChartElement
    {
        public bool Enabled { get; set; } = true;
        public string Format { get; set; } = "";
        public Font Font { get; set; } = new Font(FontFamily.GenericSansSerif, 8f);
        public Color ForeColor { get; set; } = Color.Black;
    }

    public class Axis : ChartNamedElement
    {
        internal bool IsX, IsSecondary;
        // Set by the last drawing: the plot rectangle in pixels and the range it shows.
        internal RectangleF PlotRect;
        internal double ViewMin = 0, ViewMax = 1;
        internal Dictionary<double, string> Categories = new Dictionary<double, string>();

        public Axis() { }
        internal Axis(ChartArea area, bool isX, bool secondary)
        {
            Parent = area; IsX = isX; IsSecondary = secondary;
            MajorGrid = new Grid { Parent = this };
            MinorGrid = new Grid { Parent = this, Enabled = false };
            MajorTickMark = new TickMark { Parent = this };
            MinorTickMark = new TickMark { Parent = this, Enabled = false };
            LabelStyle = new LabelStyle { Parent = this };
        }

        private double minimum = double.NaN, maximum = double.NaN, interval;
        private string title = "";
        private AxisEnabled enabled = AxisEnabled.Auto;
        public double Minimum { get => minimum; set { minimum = value; Changed(); } }
        public double Maximum { get => maximum; set { maximum = value; Changed(); } }
        public double Interval { get => interval; set { interval = value; Changed(); } }
        public string Title { get => title; set { title = value ?? ""; Changed(); } }
        public AxisEnabled Enabled { get => enabled; set { enabled = value; Changed(); } }
        public Font TitleFont { get; set; } = new Font(FontFamily.GenericSansSerif, 8f);
        public Color TitleForeColor { get; set; } = Color.Black;
        public StringAlignment TitleAlignment { get; set; } = StringAlignment.Center;
        public Grid MajorGrid { get; set; }
        public Grid MinorGrid { get; set; }
        public TickMark MajorTickMark { get; set; }
        public TickMark MinorTickMark { get; set; }
        public LabelStyle LabelStyle { get; set; }
        public Color LineColor { get; set; } = Color.Black;
        public int LineWidth { get; set; } = 1;
        public ChartDashStyle LineDashStyle { get; set; } = ChartDashStyle.Solid;
        public bool IsMarginVisible { get; set; } = true;
        public bool IsStartedFromZero { get; set; } = true;

        /// <summary>The axis value at a pixel of the chart, after the chart has been drawn.</summary>
        public double PixelPositionToValue(double position)
        {
            Chart?.EnsureLayout();
            if (IsX) return ViewMin + (position - PlotRect.Left) / PlotRect.Width * (ViewMax - ViewMin);
            return ViewMax - (position - PlotRect.Top) / PlotRect.Height * (ViewMax - ViewMin);
        }

        public double ValueToPixelPosition(double value)
        {
            Chart?.EnsureLayout();
            return ToPixel(value);
        }

        internal double ToPixel(double value)
        {
            double f = (value - ViewMin) / (ViewMax - ViewMin);
            return IsX ? PlotRect.Left + f * PlotRect.Width : PlotRect.Bottom - f * PlotRect.Height;
        }
    }

    public class ChartArea : ChartNamedElement
    {
        public ChartArea()
        {
            AxisX = new Axis(this, true, false) { Name = "X axis" };
            AxisY = new Axis(this, false, false) { Name = "Y (Value) axis" };
            AxisX2 = new Axis(this, true, true) { Name = "Secondary X axis" };
            AxisY2 = new Axis(this, false, true) { Name = "Secondary Y (Value) axis" };
        }
        public ChartArea(string name) : this() { Name = name; }
        public Axis AxisX { get; set; }
        public Axis AxisY { get; set; }
        public Axis AxisX2 { get; set; }
        public Axis AxisY2 { get; set; }
        public Axis[] Axes => new[] { AxisX, AxisY, AxisX2, AxisY2 };
        public Color BackColor { get; set; } = Color.Transparent;
        public bool Visible { get; set; } = true;
    }

    public class DataPoint : ChartElement
    {
        public DataPoint() { }
        public DataPoint(double xValue, double yValue) { XValue = xValue; YValues = new[] { yValue }; }
        public double XValue { get; set; }
        public double[] YValues { get; set; } = { 0 };
        public string Label { get; set; } = "";
        public string AxisLabel { get; set; } = "";
        public string ToolTip { get; set; } = "";
        public Color Color { get; set; } = Color.Empty;
        /// <summary>
        /// These are nullable in this stub, where null stands for the series' setting, unlike the
        /// public DataPoint, whose MarkerStyle, MarkerSize and IsValueShownAsLabel are plain
        /// non-nullable properties.
        /// </summary>
        public MarkerStyle? MarkerStyle { get; set; }
        public int? MarkerSize { get; set; }
        public bool? IsValueShownAsLabel { get; set; }
    }

    public class DataPointCollection : Collection<DataPoint>
    {
        private readonly Series series;
        internal DataPointCollection(Series s) { series = s; }

        /// <summary>Adds a point; a text X (a category such as "63" or "LwA") places it at the next index and labels the axis there.</summary>
        public int AddXY(object xValue, params object[] yValue)
        {
            var p = xValue is string label ? new DataPoint(Count + 1, 0) { AxisLabel = label } : new DataPoint(Convert.ToDouble(xValue), 0);
            p.YValues = Array.ConvertAll(yValue, v => Convert.ToDouble(v));
            Add(p);
            return Count - 1;
        }
        public int AddY(object yValue)
        {
            Add(new DataPoint(Count + 1, Convert.ToDouble(yValue)));
            return Count - 1;
        }
        protected override void InsertItem(int index, DataPoint item) { item.Parent = series; base.InsertItem(index, item); series.Redraw(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); series.Redraw(); }
        protected override void ClearItems() { base.ClearItems(); series.Redraw(); }
    }

    public class Series : ChartNamedElement
    {
        public Series() { Points = new DataPointCollection(this); }
        public Series(string name) : this() { Name = name; }
        internal void Redraw() => Changed();

        public DataPointCollection Points { get; }
        public SeriesChartType ChartType { get; set; } = SeriesChartType.Column;
        public string ChartArea { get; set; } = "";
        public string Legend { get; set; } = "";
        public string LegendText { get; set; } = "";
        public bool IsVisibleInLegend { get; set; } = true;
        public bool Enabled { get; set; } = true;
        public Color Color { get; set; } = Color.Empty;
        public int BorderWidth { get; set; } = 1;
        public ChartDashStyle BorderDashStyle { get; set; } = ChartDashStyle.Solid;
        public MarkerStyle MarkerStyle { get; set; } = MarkerStyle.None;
        public int MarkerSize { get; set; } = 5;
        public Color MarkerColor { get; set; } = Color.Empty;
        public bool IsValueShownAsLabel { get; set; }
        public string Label { get; set; } = "";
        public Color LabelForeColor { get; set; } = Color.Black;
        public int LabelBorderWidth { get; set; } = 1;
        public string ToolTip { get; set; } = "";
        public Font Font { get; set; } = new Font(FontFamily.GenericSansSerif, 8f);
        public ChartValueType XValueType { get; set; }
        public ChartValueType YValueType { get; set; }
        public AxisType XAxisType { get; set; }
        public AxisType YAxisType { get; set; }
        // Data-binding names the designer sets; nothing here binds data.
        public string XValueMember { get; set; } = "";
        public string YValueMembers { get; set; } = "";
    }

    public class Legend : ChartNamedElement
    {
        public Legend() { }
        public Legend(string name) { Name = name; }
        public bool Enabled { get; set; } = true;
        public Docking Docking { get; set; } = Docking.Right;
        public LegendStyle LegendStyle { get; set; } = LegendStyle.Table;
        public string DockedToChartArea { get; set; } = "NotSet";
        public bool IsDockedInsideChartArea { get; set; } = true;
        public StringAlignment Alignment { get; set; } = StringAlignment.Near;
        public Color ForeColor { get; set; } = Color.Black;
        public Color BackColor { get; set; } = Color.Transparent;
        public Font Font { get; set; } = new Font(FontFamily.GenericSansSerif, 8f);
    }

    public class Title : ChartNamedElement
    {
        public Title() { }
        public Title(string text) { Text = text; }
        public string Text { get; set; } = "";
        public Font Font { get; set; } = new Font(FontFamily.GenericSansSerif, 8f);
        public Color ForeColor { get; set; } = Color.Black;
        public Docking Docking { get; set; } = Docking.Top;
        public ContentAlignment Alignment { get; set; } = ContentAlignment.MiddleCenter;
        public bool Visible { get; set; } = true;
    }
}
