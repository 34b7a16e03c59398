// Stand-in (not the vendor's code): the DevExpress.XtraReports.UI report model that 005_FanSelector's reports are
// built from, written from their designer and code calls. CreateDocument lays the bands out on pages of the
// report's size and margins; the pages go to the report's PrintingSystem for preview, print and export.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraPrinting;

namespace DevExpress.XtraReports.UI
{
    /// <summary>
    /// Provides a report model for layout. Controls keep positions and sizes in their own units per
    /// inch and take unset style values from their parent. CreateDocument converts everything to
    /// points and raises the report's BeforePrint. It then places the margin, header, detail and
    /// footer bands on pages, starting a new page when a band or control passes the bottom margin,
    /// and hands the finished pages to the PrintingSystem.
    /// </summary>
    public enum ReportUnit { HundredthsOfAnInch, TenthsOfAMillimeter, Pixels }
    [Flags] public enum VerticalAnchorStyles { None = 0, Top = 1, Bottom = 2, Both = 3 }

    public class StylePriority
    {
        public bool UseFont { get; set; } = true;
        public bool UseForeColor { get; set; } = true;
        public bool UseBackColor { get; set; } = true;
        public bool UseBorders { get; set; } = true;
        public bool UseBorderColor { get; set; } = true;
        public bool UseBorderWidth { get; set; } = true;
        public bool UsePadding { get; set; } = true;
        public bool UseTextAlignment { get; set; } = true;
    }

    /// <summary>Base of report elements. Positions and sizes are kept in the element's own Dpi (units per inch);
    /// changing Dpi converts them, so an element keeps its printed size. Style values not set come from the parent.</summary>
    public class XRControl : Component
    {
        float dpi = 100f, x, y, w = 100f, h = 25f;
        Font font; Color? fore, back, borderColor; BorderSide? borders; float? borderWidth; PaddingInfo? padding; TextAlignment? align;
        public event PrintEventHandler BeforePrint;

        public XRControl() { Controls = new XRControlCollection(this); }
        public string Name { get; set; } = "";
        public virtual string Text { get; set; } = "";
        public XRControl Parent { get; internal set; }
        public XRControlCollection Controls { get; }
        public bool Visible { get; set; } = true;
        /// <summary>
        /// CanGrow is only stored here: labels and cells are always drawn at their set height,
        /// whereas in DevExpress a control that can grow is made taller to fit its text.
        /// </summary>
        public bool CanGrow { get; set; } = true;
        public bool Multiline { get; set; }
        public bool WordWrap { get; set; } = true;
        public bool KeepTogether { get; set; }
        public VerticalAnchorStyles AnchorVertical { get; set; }
        public StylePriority StylePriority { get; } = new StylePriority();

        public float Dpi
        {
            get => dpi;
            set
            {
                if (value <= 0 || value == dpi) return;
                float k = value / dpi;
                x *= k; y *= k; w *= k; h *= k;
                ScaleOwn(k);
                dpi = value;
                foreach (var c in Children()) c.Dpi = value;
            }
        }
        protected virtual void ScaleOwn(float k) { }
        internal virtual IEnumerable<XRControl> Children() => Controls;

        public PointFloat LocationFloat { get => new PointFloat(x, y); set { x = value.X; y = value.Y; } }
        public virtual SizeF SizeF { get => new SizeF(WidthF, HeightF); set { WidthF = value.Width; HeightF = value.Height; } }
        public float LeftF { get => x; set => x = value; }
        public float TopF { get => y; set => y = value; }
        public virtual float WidthF { get => w; set => w = value; }
        public virtual float HeightF { get => h; set => h = value; }
        public int Left { get => (int)Math.Round(x); set => x = value; }
        public int Top { get => (int)Math.Round(y); set => y = value; }
        public int Width { get => (int)Math.Round(WidthF); set => WidthF = value; }
        public int Height { get => (int)Math.Round(HeightF); set => HeightF = value; }
        public Size Size { get => new Size(Width, Height); set { WidthF = value.Width; HeightF = value.Height; } }

        internal virtual XRControl StyleParent => Parent;
        public Font Font { get => font ?? StyleParent?.Font ?? new Font("Arial", 9.75f); set => font = value; }
        public Color ForeColor { get => fore ?? StyleParent?.ForeColor ?? Color.Black; set => fore = value; }
        public Color BackColor { get => back ?? StyleParent?.BackColor ?? Color.Transparent; set => back = value; }
        public BorderSide Borders { get => borders ?? StyleParent?.Borders ?? BorderSide.None; set => borders = value; }
        public Color BorderColor { get => borderColor ?? StyleParent?.BorderColor ?? Color.Black; set => borderColor = value; }
        public float BorderWidth { get => borderWidth ?? StyleParent?.BorderWidth ?? 1f; set => borderWidth = value; }
        public PaddingInfo Padding { get => padding ?? StyleParent?.Padding ?? new PaddingInfo(0, 0, 0, 0, 100f); set => padding = value; }
        public TextAlignment TextAlignment { get => align ?? StyleParent?.TextAlignment ?? TextAlignment.TopLeft; set => align = value; }

        internal void RaiseBeforePrint(PrintEventArgs e) { OnBeforePrint(e); }
        protected virtual void OnBeforePrint(PrintEventArgs e) { BeforePrint?.Invoke(this, e); }

        internal float Pt(float v) => v * 72f / dpi;
        /// <summary>Adds this element's bricks to a page, its top-left corner at (left, top) in points.</summary>
        internal virtual void Render(Page page, float left, float top) { foreach (var c in Controls.Where(c => c.Visible)) c.Render(page, left + Pt(LeftF), top + Pt(TopF)); }
        internal virtual float RenderHeightPt => Pt(HeightF);
        /// <summary>The height when the report began its document, before BeforePrint.</summary>
        internal float? StartHeightF;

        internal TextBrick MakeText(RectangleF rect, string text) => new TextBrick
        {
            Rect = rect, Text = text ?? "", Font = Font, ForeColor = ForeColor, BackColor = BackColor, Borders = Borders,
            BorderColor = BorderColor, BorderWidthPt = BorderWidth * 0.75f, Alignment = TextAlignment, Padding = Padding, WordWrap = WordWrap || Multiline
        };
    }

    public class XRControlCollection : List<XRControl>
    {
        readonly XRControl owner;
        internal XRControlCollection(XRControl owner) { this.owner = owner; }
        public new void Add(XRControl control)
        {
            control.Dpi = owner.Dpi;
            control.Parent = owner;
            base.Add(control);
        }
        public new void AddRange(IEnumerable<XRControl> controls) { foreach (var c in controls) if (!Contains(c)) Add(c); }
        public void SetChildIndex(XRControl control, int index) { if (Remove(control)) Insert(Math.Max(0, Math.Min(index, Count)), control); }
        public XRControl this[string name] => this.FirstOrDefault(c => c.Name == name);
    }

    public class XRLabel : XRControl
    {
        internal override void Render(Page page, float left, float top)
        {
            page.Bricks.Add(MakeText(new RectangleF(left + Pt(LeftF), top + Pt(TopF), Pt(WidthF), Pt(HeightF)), Text));
        }
    }

    /// <summary>A line across the middle of its box, LineWidth pixels thick.</summary>
    public class XRLine : XRControl
    {
        public int LineWidth { get; set; } = 1;
        internal override void Render(Page page, float left, float top)
        {
            var r = new RectangleF(left + Pt(LeftF), top + Pt(TopF), Pt(WidthF), Pt(HeightF));
            page.Bricks.Add(new LineBrick { Rect = r, Color = ForeColor, WidthPt = LineWidth * 0.75f, From = new PointF(r.Left, r.Y + r.Height / 2), To = new PointF(r.Right, r.Y + r.Height / 2) });
        }
    }

    /// <summary>An image from Image, or from the file ImageUrl names.</summary>
    public class XRPictureBox : XRControl
    {
        public Image Image { get; set; }
        public string ImageUrl { get; set; } = "";
        public ImageSizeMode Sizing { get; set; }
        internal override void Render(Page page, float left, float top)
        {
            // Only a path to an existing local file is loaded in this stub, and any other ImageUrl
            // leaves the box without an image; DevExpress also accepts web addresses in ImageUrl.
            var image = Image ?? (ImageUrl != "" && System.IO.File.Exists(ImageUrl) ? Image.FromFile(ImageUrl) : null);
            var r = new RectangleF(left + Pt(LeftF), top + Pt(TopF), Pt(WidthF), Pt(HeightF));
            if (BackColor.A > 0) page.Bricks.Add(new TextBrick { Rect = r, Text = "", Font = Font, BackColor = BackColor, ForeColor = ForeColor, Padding = new PaddingInfo(0, 0, 0, 0, 100f) });
            if (image != null) page.Bricks.Add(new ImageBrick { Rect = r, Image = image, Sizing = Sizing });
        }
    }

    /// <summary>A cell: its width is WidthF when set, else a share of the row by Weight; in a table WidthF reads the width it is drawn at.</summary>
    public class XRTableCell : XRLabel
    {
        internal bool ExplicitWidth;
        public double Weight { get; set; } = 1d;
        public override float WidthF { get => Row?.Table?.CellWidths(Row)[Row.Cells.IndexOf(this)] ?? base.WidthF; set { base.WidthF = value; ExplicitWidth = true; } }
        internal float OwnWidth => base.WidthF;
        internal XRTableRow Row => Parent as XRTableRow;
    }

    public class XRTableCellCollection : List<XRTableCell>
    {
        readonly XRTableRow owner;
        internal XRTableCellCollection(XRTableRow owner) { this.owner = owner; }
        public new void Add(XRTableCell cell) { cell.Dpi = owner.Dpi; cell.Parent = owner; base.Add(cell); }
        public new void AddRange(IEnumerable<XRTableCell> cells) { foreach (var c in cells) Add(c); }
    }

    /// <summary>A row: its height is HeightF when set after the designer's rows, else a share of the table by Weight.</summary>
    public class XRTableRow : XRControl
    {
        internal bool ExplicitHeight;
        public XRTableRow() { Cells = new XRTableCellCollection(this); }
        public XRTableCellCollection Cells { get; }
        public double Weight { get; set; } = 1d;
        public override float HeightF { get => Table?.RowHeight(this) ?? base.HeightF; set { base.HeightF = value; ExplicitHeight = true; } }
        internal float OwnHeight => base.HeightF;
        internal XRTable Table => Parent as XRTable;
        internal override IEnumerable<XRControl> Children() => Cells;
    }

    public class XRTableRowCollection : List<XRTableRow>
    {
        readonly XRTable owner;
        internal XRTableRowCollection(XRTable owner) { this.owner = owner; }
        public new void Add(XRTableRow row)
        {
            row.Dpi = owner.Dpi;
            row.ExplicitHeight = row.ExplicitHeight || owner.Initialized;
            row.Parent = owner;
            base.Add(row);
        }
        public new void AddRange(IEnumerable<XRTableRow> rows) { foreach (var r in rows) Add(r); }
    }

    /// <summary>A table of rows and cells. Rows added by the designer share the table's height by weight;
    /// rows added later keep their own height and make the table taller.</summary>
    public class XRTable : XRControl, ISupportInitialize
    {
        internal bool Initialized = true;
        float tableHeight = 25f;
        public XRTable() { Rows = new XRTableRowCollection(this); }
        public XRTableRowCollection Rows { get; }
        internal override IEnumerable<XRControl> Children() => Rows;
        public void BeginInit() { Initialized = false; }
        public void EndInit() { Initialized = true; }
        protected override void ScaleOwn(float k) { tableHeight *= k; }

        public override float HeightF
        {
            get => Rows.Where(r => r.ExplicitHeight).Sum(r => r.OwnHeight) + (Rows.Any(r => !r.ExplicitHeight) ? WeightedHeight : 0f);
            set => tableHeight = value;
        }
        float WeightedHeight => Math.Max(0f, tableHeight - Rows.Where(r => r.ExplicitHeight).Sum(r => r.OwnHeight));
        internal float RowHeight(XRTableRow row)
        {
            if (row.ExplicitHeight) return row.OwnHeight;
            double total = Rows.Where(r => !r.ExplicitHeight).Sum(r => r.Weight);
            return total <= 0 ? 0f : (float)(WeightedHeight * row.Weight / total);
        }
        internal float[] CellWidths(XRTableRow row)
        {
            float fixedWidth = row.Cells.Where(c => c.ExplicitWidth).Sum(c => c.OwnWidth);
            double weights = row.Cells.Where(c => !c.ExplicitWidth).Sum(c => c.Weight);
            float rest = Math.Max(0f, WidthF - fixedWidth);
            return row.Cells.Select(c => c.ExplicitWidth ? c.OwnWidth : weights <= 0 ? 0f : (float)(rest * c.Weight / weights)).ToArray();
        }

        internal override void Render(Page page, float left, float top)
        {
            float y = top + Pt(TopF);
            foreach (var row in Rows)
            {
                float rh = Pt(RowHeight(row)), x = left + Pt(LeftF);
                var widths = CellWidths(row);
                for (int i = 0; i < row.Cells.Count; i++)
                {
                    var cell = row.Cells[i];
                    float cw = Pt(widths[i]);
                    if (cell.Visible) page.Bricks.Add(cell.MakeText(new RectangleF(x, y, cw, rh), cell.Text));
                    x += cw;
                }
                y += rh;
            }
        }
    }

    /// <summary>A horizontal strip of the report; it is as tall as HeightF or as its lowest control. A control that
    /// grew while the document was made (rows added in BeforePrint) pushes the controls below it down as much.</summary>
    public class Band : XRControl
    {
        public XtraReport Report { get; internal set; }
        internal override XRControl StyleParent => Report;
        public bool PrintAtBottom { get; set; }
        internal override float RenderHeightPt => Math.Max(Pt(HeightF), Controls.Where(c => c.Visible).Select(c => Pt(c.TopF) + PushPt(c) + c.RenderHeightPt).DefaultIfEmpty(0f).Max());
        internal override void Render(Page page, float left, float top) { foreach (var c in Controls.Where(c => c.Visible)) c.Render(page, left + Pt(LeftF), top + Pt(TopF) + PushPt(c)); }
        internal float PushPt(XRControl c) => Controls.Where(o => o.Visible && o.StartHeightF < o.HeightF && o.TopF < c.TopF && o.TopF + o.StartHeightF <= c.TopF)
            .Select(o => PushPt(o) + Pt(o.HeightF - o.StartHeightF.Value)).DefaultIfEmpty(0f).Max();
    }
    public class TopMarginBand : Band { public TopMarginBand() { HeightF = 0; } }
    public class BottomMarginBand : Band { public BottomMarginBand() { HeightF = 0; } }
    public class DetailBand : Band { public DetailBand() { Name = "Detail"; HeightF = 0; } }
    public class ReportHeaderBand : Band { public ReportHeaderBand() { HeightF = 0; } }
    public class ReportFooterBand : Band { public ReportFooterBand() { HeightF = 0; } }

    public class BandCollection : List<Band>
    {
        readonly XtraReport owner;
        internal BandCollection(XtraReport owner) { this.owner = owner; }
        public new void Add(Band band) { if (Contains(band)) return; band.Report = owner; band.Dpi = owner.Dpi; base.Add(band); }
        public new void AddRange(IEnumerable<Band> bands) { foreach (var b in bands) Add(b); }
        public Band this[string name] => this.FirstOrDefault(b => b.Name == name);
    }

    /// <summary>A report: bands laid out by CreateDocument on pages of PageWidth x PageHeight less Margins.</summary>
    public class XtraReport : XRControl, ISupportInitialize
    {
        PrintingSystem ps;
        ReportUnit unit;
        int pageWidth = 850, pageHeight = 1100;
        public XtraReport() { Bands = new BandCollection(this); }
        public BandCollection Bands { get; }
        internal override IEnumerable<XRControl> Children() => Bands;
        internal override XRControl StyleParent => null;
        public Margins Margins { get; set; } = new Margins(100, 100, 100, 100);
        public int PageWidth { get => pageWidth; set => pageWidth = value; }
        public int PageHeight { get => pageHeight; set => pageHeight = value; }
        /// <summary>
        /// PaperKind and Landscape are only stored in this stub, and CreateDocument reads just
        /// PageWidth and PageHeight, so neither changes the page; in DevExpress both change the
        /// page size or orientation.
        /// </summary>
        public PaperKind PaperKind { get; set; } = PaperKind.Letter;
        public bool Landscape { get; set; }
        public float SnapGridSize { get; set; }
        public string Version { get; set; }
        public ReportUnit ReportUnit { get => unit; set { unit = value; Dpi = value == ReportUnit.TenthsOfAMillimeter ? 254f : value == ReportUnit.Pixels ? 96f : 100f; } }
        protected override void ScaleOwn(float k)
        {
            pageWidth = (int)Math.Round(pageWidth * k); pageHeight = (int)Math.Round(pageHeight * k);
            Margins = new Margins((int)Math.Round(Margins.Left * k), (int)Math.Round(Margins.Right * k), (int)Math.Round(Margins.Top * k), (int)Math.Round(Margins.Bottom * k));
        }
        public PrintingSystem PrintingSystem => ps ?? (ps = new PrintingSystem());
        public PageList Pages => PrintingSystem.Pages;
        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>Raises BeforePrint and lays the bands out: report header, detail, then the report footer
        /// (at the foot of the last page when PrintAtBottom); margin bands on every page.</summary>
        public void CreateDocument()
        {
            foreach (var c in Bands.SelectMany(b => b.Controls)) c.StartHeightF = c.HeightF;
            // Only the report's own BeforePrint is raised here, so handlers on bands and controls
            // never run in this stub, whereas DevExpress raises BeforePrint for each band and
            // control as it prints.
            RaiseBeforePrint(new PrintEventArgs());
            var pages = new List<Page>();
            float pw = Pt(pageWidth), ph = Pt(pageHeight), left = Pt(Margins.Left), top = Pt(Margins.Top), bottom = ph - Pt(Margins.Bottom);
            Page page = null; float y = 0;
            void NewPage()
            {
                page = new Page(new SizeF(pw, ph));
                pages.Add(page);
                foreach (var b in Bands.OfType<TopMarginBand>()) b.Render(page, left, 0);
                foreach (var b in Bands.OfType<BottomMarginBand>()) b.Render(page, left, bottom);
                y = top;
            }
            NewPage();
            var flow = Bands.OfType<ReportHeaderBand>().Cast<Band>().Concat(Bands.OfType<DetailBand>()).Where(b => b.Visible);
            foreach (var band in flow) PlaceBand(band, ref page, ref y, left, top, bottom, NewPage);
            foreach (var band in Bands.OfType<ReportFooterBand>().Where(b => b.Visible))
            {
                float h = band.RenderHeightPt;
                if (y + h > bottom && y > top) NewPage();
                band.Render(page, left, band.PrintAtBottom ? Math.Max(y, bottom - h) : y);
                y += h;
            }
            PrintingSystem.Pages.Reset(pages);
        }

        static void PlaceBand(Band band, ref Page page, ref float y, float left, float top, float bottom, Action newPage)
        {
            float h = band.RenderHeightPt;
            if (y + h > bottom && y > top && h <= bottom - top) { newPage(); }
            if (y + h <= bottom || h <= 0) { band.Render(page, left, y); y += h; return; }
            // Taller than the page: controls move to the next page from the first one that does not fit.
            float offset = 0, bandTop = y;
            foreach (var c in band.Controls.Where(c => c.Visible).OrderBy(c => c.TopF))
            {
                float at = band.Pt(c.TopF) + band.PushPt(c), ct = at - offset, ch = c.RenderHeightPt;
                if (bandTop + ct + ch > bottom && bandTop + ct > top)
                {
                    newPage();
                    offset = at;
                    bandTop = top;
                    ct = 0;
                }
                c.Render(page, left, bandTop - offset + band.PushPt(c));
            }
            y = bandTop + h - offset;
        }

        public void ShowPreviewDialog() { using (var f = PreviewForm.For(this)) f.ShowDialog(); }
    }
}
