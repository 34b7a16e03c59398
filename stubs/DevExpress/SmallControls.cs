// Stand-in (not the vendors' code): the gradient panel CustomPanel.CustomPanel and the spinner
// MRG.Controls.UI.LoadingCircle with the members 005_FanSelector sets, written from its calls.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace CustomPanel
{
    public enum LinearGradientMode { Horizontal, Vertical, ForwardDiagonal, BackwardDiagonal }

    /// <summary>A panel filled with a gradient from BackColor to BackColor2, with an optional border.</summary>
    public class CustomPanel : Panel
    {
        Color backColor2 = Color.White, borderColor = Color.Black;
        LinearGradientMode mode;
        int borderWidth;
        public CustomPanel() { SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint, true); }
        public Color BackColor2 { get => backColor2; set { backColor2 = value; Invalidate(); } }
        public LinearGradientMode GradientMode { get => mode; set { mode = value; Invalidate(); } }
        public Color BorderColor { get => borderColor; set { borderColor = value; Invalidate(); } }
        public int BorderWidth { get => borderWidth; set { borderWidth = value; Invalidate(); } }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            var rect = ClientRectangle;
            if (rect.Width <= 0 || rect.Height <= 0) return;
            using (var brush = new LinearGradientBrush(rect, BackColor, backColor2, (System.Drawing.Drawing2D.LinearGradientMode)(int)mode))
                e.Graphics.FillRectangle(brush, rect);
            if (BackgroundImage != null)
            {
                var r = BackgroundImageLayout == ImageLayout.Zoom ? Zoom(BackgroundImage.Size, rect) : new Rectangle(Point.Empty, BackgroundImage.Size);
                e.Graphics.DrawImage(BackgroundImage, r);
            }
            if (borderWidth > 0)
                using (var pen = new Pen(borderColor, borderWidth) { Alignment = PenAlignment.Inset })
                    e.Graphics.DrawRectangle(pen, 0, 0, rect.Width - 1, rect.Height - 1);
        }

        static Rectangle Zoom(Size image, Rectangle box)
        {
            float k = Math.Min((float)box.Width / image.Width, (float)box.Height / image.Height);
            int w = (int)(image.Width * k), h = (int)(image.Height * k);
            return new Rectangle(box.X + (box.Width - w) / 2, box.Y + (box.Height - h) / 2, w, h);
        }
    }
}

namespace MRG.Controls.UI
{
    /// <summary>A busy spinner: NumberSpoke spokes between the inner and outer radius, one lit spoke turning
    /// every RotationSpeed milliseconds while Active.</summary>
    public class LoadingCircle : Control
    {
        public enum StylePresets { MacOSX, Firefox, IE7, Custom }

        readonly Timer timer = new Timer();
        int spokes = 12, inner = 8, outer = 10, thickness = 4, position;
        Color color = Color.DarkGray;

        public LoadingCircle()
        {
            SetStyle(ControlStyles.UserPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.SupportsTransparentBackColor, true);
            timer.Interval = 80;
            timer.Tick += (s, e) => { position = (position + 1) % Math.Max(1, spokes); Invalidate(); };
        }
        public bool Active { get => timer.Enabled; set => timer.Enabled = value; }
        public Color Color { get => color; set { color = value; Invalidate(); } }
        public int InnerCircleRadius { get => inner; set { inner = value; Invalidate(); } }
        public int OuterCircleRadius { get => outer; set { outer = value; Invalidate(); } }
        public int NumberSpoke { get => spokes; set { spokes = Math.Max(1, value); Invalidate(); } }
        public int SpokeThickness { get => thickness; set { thickness = value; Invalidate(); } }
        public int RotationSpeed { get => timer.Interval; set => timer.Interval = Math.Max(1, value); }
        /// <summary>
        /// In this stub the preset is only stored. In the MRG LoadingCircle, setting MacOSX,
        /// Firefox or IE7 also sets the spoke count, spoke thickness and both radii, so here those
        /// keep whatever the other properties give them.
        /// </summary>
        public StylePresets StylePreset { get; set; }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias;
            var c = new PointF(Width / 2f, Height / 2f);
            for (int i = 0; i < spokes; i++)
            {
                int age = (position - i + spokes) % spokes;
                int alpha = 255 - age * 200 / spokes;
                double a = 2 * Math.PI * i / spokes;
                using (var pen = new Pen(Color.FromArgb(alpha, color), thickness) { StartCap = LineCap.Round, EndCap = LineCap.Round })
                    e.Graphics.DrawLine(pen, c.X + (float)(Math.Cos(a) * inner), c.Y + (float)(Math.Sin(a) * inner), c.X + (float)(Math.Cos(a) * outer), c.Y + (float)(Math.Sin(a) * outer));
            }
        }
        protected override void Dispose(bool disposing) { if (disposing) timer.Dispose(); base.Dispose(disposing); }
    }
}
