// Stand-in for the PDF library behind 008_PrilaRen's Class_SPecPDF: PDFLIB.PDFLibrary and the PDFLIB
// enums, with the members Class_SPecPDF*.vb calls, written from those callers over PDFsharp.
// Coordinates are points; SetOrigin(1) puts (0,0) at the page's top left with y growing downwards.
// Text goes out in a Latin font (Liberation Sans Narrow for "Arial Narrow", Liberation Sans otherwise),
// characters it lacks in a CJK font (Droid Sans Fallback) or a symbol font (DejaVu Sans), all found under
// the usual font folders.
using System;
using System.Collections.Generic;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Drawing.Layout;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace PrilaRen.PDFLIB
{
    public enum CharSet { Latin1 = 1, Chinese = 6 }
    /// <summary>FitTextBox options: 0 draws the lines that fit; ShrinkToFit makes the text smaller until all of it fits.</summary>
    public enum TextBox { ShrinkToFit = 1 }
    public enum TextAlign { Left = 0, Center = 1, Right = 2 }
    /// <summary>FitImage alignment, across and down: left/top, centre, right/bottom.</summary>
    public enum ImageAlign { Mode_Align_Left = 0, Mode_Align_Center = 1, Mode_Align_Right = 2 }
    /// <summary>FitImage scaling: 0 fits the image to the box; ShrinkOnly never enlarges it past its own size.</summary>
    public enum ImageScale { Mode_Scale_Fit = 0, Mode_Scale_ShrinkOnly = 1 }
    public enum Origin { BottomLeft = 0, TopLeft = 1 }

    public class PDFLibrary
    {
        private PdfDocument doc;
        private int page = -1;              // the selected page, 0-based
        private XGraphics gfx;              // open on the selected page
        private Origin origin = Origin.BottomLeft;
        private double textSize = 12;
        private XColor textColor = XColors.Black, fillColor = XColors.Black;
        private TextAlign align = TextAlign.Left;
        private string family = FontFiles.Latin;
        private string subset = "";        // the characters the selected font was added for
        private readonly List<XImage> images = new List<XImage>();
        private XImage image;               // the selected image

        static PDFLibrary()
        {
            if (GlobalFontSettings.FontResolver == null) GlobalFontSettings.FontResolver = new FontFiles();
        }

        /// <summary>A new library holds a document of one empty A4 page, as after NewDocument.</summary>
        public PDFLibrary() { NewDocument(); }

        /// <summary>Starts a new document of one empty A4 page.</summary>
        public int NewDocument()
        {
            CloseGraphics();
            doc = new PdfDocument();
            images.Clear();
            image = null;
            origin = Origin.BottomLeft;
            AddPage(PageSize.A4, PageOrientation.Portrait);
            return 1;
        }

        /// <summary>Adds a page of the selected page's size after the last one and selects it.</summary>
        public int NewPage()
        {
            PdfPage cur = doc.Pages[page];
            var p = doc.AddPage();
            p.Width = cur.Width; p.Height = cur.Height;
            return Select(doc.PageCount - 1);
        }

        private void AddPage(PageSize size, PageOrientation orientation)
        {
            var p = doc.AddPage();
            p.Size = size;
            p.Orientation = orientation;
            Select(doc.PageCount - 1);
        }

        public int SelectPage(int PageNumber) => PageNumber >= 1 && PageNumber <= doc.PageCount ? Select(PageNumber - 1) : 0;

        private int Select(int index)
        {
            CloseGraphics();
            page = index;
            return page + 1;
        }

        private XGraphics G => gfx ?? (gfx = XGraphics.FromPdfPage(doc.Pages[page], XGraphicsPdfPageOptions.Append));

        private void CloseGraphics()
        {
            gfx?.Dispose();
            gfx = null;
        }

        public int PageCount() => doc.PageCount;
        public double PageWidth() => doc.Pages[page].Width.Point;
        public double PageHeight() => doc.Pages[page].Height.Point;

        /// <summary>Sets the selected page to a named paper size, e.g. "A4" or "A4 Landscape".</summary>
        public int SetPageSize(string PaperName)
        {
            string[] words = PaperName.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
            if (!Enum.TryParse(words[0], true, out PageSize size)) return 0;
            CloseGraphics();
            PdfPage p = doc.Pages[page];
            p.Size = size;
            p.Orientation = words.Length > 1 && words[1].Equals("Landscape", StringComparison.OrdinalIgnoreCase) ? PageOrientation.Landscape : PageOrientation.Portrait;
            if (p.Orientation == PageOrientation.Landscape && p.Width.Point < p.Height.Point) { var w = p.Width; p.Width = p.Height; p.Height = w; }
            return 1;
        }

        public int SetOrigin(int Origin)
        {
            origin = (Origin)Origin;
            return 1;
        }

        /// <summary>Document information by number: 0 version, 1 author, 2 title, 3 subject, 4 keywords, 5 creator, 6 producer.</summary>
        public int SetInformation(int Key, string NewValue)
        {
            PdfDocumentInformation info = doc.Info;
            switch (Key)
            {
                case 1: info.Author = NewValue; break;
                case 2: info.Title = NewValue; break;
                case 3: info.Subject = NewValue; break;
                case 4: info.Keywords = NewValue; break;
                case 5: info.Creator = NewValue; break;
                case 6: doc.Info.Elements.SetString("/Producer", NewValue); break;
                case 0: break;      // the PDF version is PDFsharp's own
                default: return 0;
            }
            return 1;
        }

        /// <summary>Selects the font for the text that follows (its Chinese characters always take the CJK font);
        /// the font is embedded as a subset of the characters used.</summary>
        public int AddSubsettedFont(string FontName, int CharsetIndex, string SubsetChars)
        {
            family = FontName.IndexOf("Narrow", StringComparison.OrdinalIgnoreCase) >= 0 ? FontFiles.Latin : FontFiles.LatinWide;
            subset = SubsetChars ?? "";
            return 1;
        }

        public int SetTextSize(double TextSize) { textSize = TextSize; return 1; }
        public int SetTextColor(double Red, double Green, double Blue) { textColor = Color(Red, Green, Blue); return 1; }
        public int SetFillColor(double Red, double Green, double Blue) { fillColor = Color(Red, Green, Blue); return 1; }
        public int SetTextAlign(int TextAlign) { align = (TextAlign)TextAlign; return 1; }

        private static XColor Color(double r, double g, double b) =>
            XColor.FromArgb((int)Math.Round(Clamp01(r) * 255), (int)Math.Round(Clamp01(g) * 255), (int)Math.Round(Clamp01(b) * 255));

        private static double Clamp01(double v) => Math.Max(0, Math.Min(1, v));

        private XFont Font(string fam, double size) => new XFont(fam, size, XFontStyleEx.Regular, new XPdfFontOptions(PdfFontEncoding.Unicode));

        /// <summary>The text cut into runs, each with its font: the selected one, else the first of the CJK and
        /// symbol fonts that has the character (Chinese text, ℃, ①...).</summary>
        private List<(string Text, XFont Font)> Runs(string text, double size)
        {
            var runs = new List<(string, XFont)>();
            var fonts = new Dictionary<string, XFont>();
            string FaceOf(char c) => FontFiles.Covers(family, c) ? family
                : FontFiles.Fallbacks.FirstOrDefault(f => FontFiles.Covers(f, c)) ?? family;
            int start = 0;
            for (int i = 1; i <= text.Length; i++)
            {
                string face = FaceOf(text[start]);
                if (i < text.Length && (char.IsLowSurrogate(text[i]) || FaceOf(text[i]) == face)) continue;
                if (!fonts.ContainsKey(face)) fonts[face] = Font(face, size);
                runs.Add((text.Substring(start, i - start), fonts[face]));
                start = i;
            }
            return runs;
        }

        private static readonly XGraphics Measure = XGraphics.CreateMeasureContext(new XSize(2000, 2000), XGraphicsUnit.Point, XPageDirection.Downwards);

        private double Width(string text, double size) => Runs(text, size).Sum(r => Measure.MeasureString(r.Text, r.Font).Width);

        private double LineHeight(string text, double size) =>
            Runs(text, size).Select(r => r.Font.GetHeight()).DefaultIfEmpty(Font(family, size).GetHeight()).Max();

        public double GetTextWidth(string Text) => Width(Text ?? "", textSize);

        /// <summary>The height of one line of text in the selected font and size, in the fonts its subset's
        /// characters are set in (as FitTextBox sets them).</summary>
        public double GetTextHeight() => LineHeight(subset, textSize);

        /// <summary>A y of the caller's origin as PDFsharp draws it (from the top, downwards).</summary>
        private double Top(double y) => origin == Origin.TopLeft ? y : PageHeight() - y;

        /// <summary>A rectangle; option 0 outlines it, 1 fills it, 2 fills and outlines it.</summary>
        public int DrawBox(double Left, double Top, double Width, double Height, int DrawOptions)
        {
            double t = this.Top(Top);
            var rect = new XRect(Left, t, Width, Height);
            var pen = new XPen(XColors.Black, 0.5);
            if (DrawOptions == 0) G.DrawRectangle(pen, rect);
            else if (DrawOptions == 1) G.DrawRectangle(new XSolidBrush(fillColor), rect);
            else G.DrawRectangle(pen, new XSolidBrush(fillColor), rect);
            return 1;
        }

        public int DrawLine(double StartX, double StartY, double EndX, double EndY)
        {
            G.DrawLine(new XPen(XColors.Black, 0.5), StartX, Top(StartY), EndX, Top(EndY));
            return 1;
        }

        /// <summary>Wraps text into a box in the selected font, size, colour and alignment, centred down the box.</summary>
        public int FitTextBox(double Left, double Top, double Width, double Height, string Text, int Options)
        {
            Text = (Text ?? "").Replace("\r\n", "\n").Replace('\r', '\n');
            double size = textSize;
            List<string> lines = Wrap(Text, size, Width);
            if ((Options & (int)TextBox.ShrinkToFit) != 0)
                while (size > 1 && (lines.Count * LineHeight(Text, size) > Height || lines.Any(l => this.Width(l, size) > Width)))
                {
                    size *= 0.9;
                    lines = Wrap(Text, size, Width);
                }
            double lineH = LineHeight(Text, size);
            int shown = Math.Max(1, Math.Min(lines.Count, (int)Math.Floor(Height / lineH + 1e-6)));
            double y = this.Top(Top) + Math.Max(0, (Height - shown * lineH) / 2);
            var brush = new XSolidBrush(textColor);
            for (int i = 0; i < shown; i++, y += lineH)
            {
                double free = Width - this.Width(lines[i], size);
                double x = Left + (align == TextAlign.Right ? free : align == TextAlign.Center ? free / 2 : 0);
                foreach (var run in Runs(lines[i], size))
                {
                    G.DrawString(run.Text, run.Font, brush, x, y + (lineH - run.Font.GetHeight()) / 2, XStringFormats.TopLeft);
                    x += Measure.MeasureString(run.Text, run.Font).Width;
                }
            }
            return lines.Count > shown ? 2 : 1;
        }

        /// <summary>Breaks each paragraph at spaces where it can, otherwise between characters (Chinese has no spaces).</summary>
        private List<string> Wrap(string text, double size, double width)
        {
            var lines = new List<string>();
            foreach (string para in text.Split('\n'))
            {
                string rest = para;
                while (Width(rest, size) > width && rest.Length > 1)
                {
                    int fit = 1;
                    while (fit < rest.Length && Width(rest.Substring(0, fit + 1), size) <= width) fit++;
                    int space = rest.LastIndexOf(' ', fit < rest.Length ? fit : rest.Length - 1, fit);
                    int cut = space > 0 ? space : fit;
                    lines.Add(rest.Substring(0, cut).TrimEnd());
                    rest = rest.Substring(cut).TrimStart(' ');
                }
                lines.Add(rest);
            }
            return lines;
        }

        /// <summary>Loads an image file (PNG, JPEG, BMP, GIF...) and selects it; returns its id, or 0 when it cannot be read.</summary>
        public int AddImageFromFile(string FileName, int Options)
        {
            image = null;
            try
            {
                var ms = new MemoryStream();
                // Read through a managed stream, so that Mono's MONO_IOMAP also maps Windows-style paths.
                using (var bmp = System.Drawing.Image.FromStream(new MemoryStream(File.ReadAllBytes(FileName))))
                    bmp.Save(ms, bmp.RawFormat.Guid == ImageFormat.Jpeg.Guid ? ImageFormat.Jpeg : ImageFormat.Png);
                ms.Position = 0;
                image = XImage.FromStream(ms);
                images.Add(image);
                return images.Count;
            }
            catch (Exception e) when (e is IOException || e is OutOfMemoryException || e is ArgumentException)
            {
                return 0;
            }
        }

        public int SelectImage(int ImageID)
        {
            if (ImageID < 1 || ImageID > images.Count) return 0;
            image = images[ImageID - 1];
            return 1;
        }

        /// <summary>The selected image's size in pixels.</summary>
        public double ImageWidth() => image?.PixelWidth ?? 0;
        public double ImageHeight() => image?.PixelHeight ?? 0;

        /// <summary>Draws the selected image inside a box, keeping its proportions.</summary>
        public int FitImage(double Left, double Top, double Width, double Height, int HAlign, int VAlign, int ScaleMode)
        {
            if (image == null) return 0;
            double scale = Math.Min(Width / image.PointWidth, Height / image.PointHeight);
            if (ScaleMode == (int)ImageScale.Mode_Scale_ShrinkOnly) scale = Math.Min(scale, 1);
            double w = image.PointWidth * scale, h = image.PointHeight * scale;
            double x = Left + (Width - w) * HAlign / 2.0;
            double y = this.Top(Top) + (Height - h) * VAlign / 2.0;
            G.DrawImage(image, x, y, w, h);
            return 1;
        }

        /// <summary>Writes the document; 1 when written, 0 when the file cannot be written (e.g. open elsewhere).</summary>
        public int SaveToFile(string FileName)
        {
            CloseGraphics();
            try
            {
                doc.Save(FileName);
                return 1;
            }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException)
            {
                return 0;
            }
        }
    }

    /// <summary>Finds the Latin and Chinese font files on this machine for PDFsharp.</summary>
    internal sealed class FontFiles : IFontResolver
    {
        internal const string Latin = "PDFLIB Latin Narrow", LatinWide = "PDFLIB Latin", Chinese = "PDFLIB Chinese", Symbols = "PDFLIB Symbols";
        internal static readonly string[] Fallbacks = { Chinese, Symbols };
        private static readonly string[] Folders =
        {
            "/usr/share/fonts", "/usr/local/share/fonts",
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".fonts"),
            Environment.GetFolderPath(Environment.SpecialFolder.Fonts)
        };
        private static readonly Dictionary<string, string[]> Candidates = new Dictionary<string, string[]>
        {
            [Latin] = new[] { "LiberationSansNarrow-Regular.ttf", "ARIALN.TTF", "arialn.ttf", "LiberationSans-Regular.ttf", "DejaVuSansCondensed.ttf", "DejaVuSans.ttf" },
            [LatinWide] = new[] { "LiberationSans-Regular.ttf", "arial.ttf", "DejaVuSans.ttf" },
            [Chinese] = new[] { "DroidSansFallbackFull.ttf", "DroidSansFallback.ttf", "simsun.ttf" },
            [Symbols] = new[] { "DejaVuSans.ttf", "seguisym.ttf" },
        };
        private static readonly Dictionary<string, byte[]> Loaded = new Dictionary<string, byte[]>();

        private static readonly Dictionary<string, Func<int, bool>> Maps = new Dictionary<string, Func<int, bool>>();

        /// <summary>Whether a font has a glyph for a character, from its cmap table (formats 4 and 12).</summary>
        internal static bool Covers(string faceName, char c)
        {
            Func<int, bool> map;
            lock (Maps)
                if (!Maps.TryGetValue(faceName, out map))
                {
                    try { map = CharMap(GetFontData(faceName)); }
                    catch (FileNotFoundException) { map = _ => false; }
                    Maps[faceName] = map;
                }
            return char.IsSurrogate(c) || c < ' ' || map(c);
        }

        private static Func<int, bool> CharMap(byte[] f)
        {
            int U16(int o) => f[o] << 8 | f[o + 1];
            long U32(int o) => (long)U16(o) << 16 | (long)U16(o + 2);
            int cmap = 0;
            for (int i = 0, n = U16(4); i < n; i++)
                if (U32(12 + 16 * i) == 0x636D6170) cmap = (int)U32(12 + 16 * i + 8);
            int best = 0, bestFormat = 0;
            for (int i = 0, n = U16(cmap + 2); i < n; i++)
            {
                int platform = U16(cmap + 4 + 8 * i), encoding = U16(cmap + 6 + 8 * i), sub = cmap + (int)U32(cmap + 8 + 8 * i);
                int format = U16(sub);
                if ((platform == 3 || platform == 0) && (format == 12 || (format == 4 && bestFormat != 12)) && (encoding == 1 || encoding == 10 || platform == 0))
                { best = sub; bestFormat = format; }
            }
            if (bestFormat == 12)
            {
                var groups = new List<(long Start, long End)>();
                for (long g = 0, n = U32(best + 12); g < n; g++)
                    groups.Add((U32(best + 16 + (int)g * 12), U32(best + 20 + (int)g * 12)));
                return c => groups.Any(gr => c >= gr.Start && c <= gr.End);
            }
            int segX2 = U16(best + 6), ends = best + 14, starts = ends + segX2 + 2, deltas = starts + segX2, offsets = deltas + segX2;
            return c =>
            {
                for (int s = 0; s < segX2; s += 2)
                {
                    if (c > U16(ends + s)) continue;
                    if (c < U16(starts + s)) return false;
                    int ro = U16(offsets + s);
                    if (ro == 0) return ((c + U16(deltas + s)) & 0xFFFF) != 0;
                    int glyph = U16(offsets + s + ro + 2 * (c - U16(starts + s)));
                    return glyph != 0;
                }
                return false;
            };
        }

        public FontResolverInfo ResolveTypeface(string familyName, bool isBold, bool isItalic) =>
            new FontResolverInfo(Candidates.ContainsKey(familyName) ? familyName : LatinWide);

        public byte[] GetFont(string faceName) => GetFontData(faceName);

        private static byte[] GetFontData(string faceName)
        {
            lock (Loaded)
            {
                if (Loaded.TryGetValue(faceName, out byte[] data)) return data;
                foreach (string name in Candidates[faceName])
                    foreach (string folder in Folders.Where(f => !string.IsNullOrEmpty(f) && Directory.Exists(f)))
                    {
                        string file = Directory.EnumerateFiles(folder, "*", SearchOption.AllDirectories)
                            .FirstOrDefault(f => Path.GetFileName(f).Equals(name, StringComparison.OrdinalIgnoreCase));
                        if (file == null) continue;
                        data = File.ReadAllBytes(file);
                        Loaded[faceName] = data;
                        return data;
                    }
                throw new FileNotFoundException("No font file for " + faceName + " was found; install one of: " + string.Join(", ", Candidates[faceName]));
            }
        }
    }
}
