// Stand-in (not the vendor's code): the DevExpress.Utils, LookAndFeel, Skins, UserSkins and Data types that
// 005_FanSelector names, written from its calls. Appearance settings are kept; only some are drawn.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum DefaultBoolean { True, False, Default }
    public enum HorzAlignment { Default, Near, Center, Far }
    public enum VertAlignment { Default, Top, Center, Bottom }
    public enum WordWrap { Default, Wrap, NoWrap }
    public enum FormatType { None, Numeric, DateTime, Custom }

    /// <summary>The grid the tree list and grid control show their rows in. Mono's DataGridView sets each scroll bar's
    /// visibility while it paints, from the other bar's: where the rows and columns fit only while the other bar is
    /// hidden, one shown bar and one hidden swap at every paint and the grid repaints without end. There both are shown.</summary>
    internal sealed class Grid : DataGridView
    {
        protected override void OnPaint(PaintEventArgs e)
        {
            bool h = HorizontalScrollBar.Visible, v = VerticalScrollBar.Visible;
            base.OnPaint(e);
            if (h != v && HorizontalScrollBar.Visible == v && VerticalScrollBar.Visible == h) HorizontalScrollBar.Visible = VerticalScrollBar.Visible = true;
        }
    }

    public struct PointFloat
    {
        public PointFloat(float x, float y) { X = x; Y = y; }
        public float X { get; set; }
        public float Y { get; set; }
    }

    public class KeyShortcut
    {
        public KeyShortcut(Keys key) { Key = key; }
        public Keys Key { get; }
    }

    public class FormatInfo
    {
        public FormatType FormatType { get; set; }
        public string FormatString { get; set; } = "";

        internal string Format(object value)
        {
            if (value == null || value == DBNull.Value) return "";
            if (string.IsNullOrEmpty(FormatString)) return Convert.ToString(value);
            if (FormatString.Contains("{")) return string.Format(FormatString, value);
            return value is IFormattable f ? f.ToString(FormatString, null) : Convert.ToString(value);
        }
    }

    public class AppearanceOptions
    {
        public bool UseBackColor { get; set; }
        public bool UseForeColor { get; set; }
        public bool UseFont { get; set; }
        public bool UseTextOptions { get; set; }
        public bool UseBorderColor { get; set; }
    }

    public class TextOptions
    {
        public HorzAlignment HAlignment { get; set; }
        public VertAlignment VAlignment { get; set; }
        public WordWrap WordWrap { get; set; }
    }

    /// <summary>Colours and font of a control part; the control reads them when it draws.</summary>
    public class AppearanceObject
    {
        Color back = Color.Empty, fore = Color.Empty;
        Font font;
        public event EventHandler Changed;
        void Raise() { Changed?.Invoke(this, EventArgs.Empty); }
        public Color BackColor { get => back; set { back = value; Options.UseBackColor = true; Raise(); } }
        public Color BackColor2 { get; set; } = Color.Empty;
        public Color ForeColor { get => fore; set { fore = value; Options.UseForeColor = true; Raise(); } }
        public Color BorderColor { get; set; } = Color.Empty;
        public Font Font { get => font ?? Control.DefaultFont; set { font = value; Options.UseFont = true; Raise(); } }
        public AppearanceOptions Options { get; } = new AppearanceOptions();
        public TextOptions TextOptions { get; } = new TextOptions();
        internal bool HasFont => font != null;
    }

    public class SerializableAppearanceObject : AppearanceObject { }

    public class ImageCollectionStreamer { }

    public class ImageCollection : Component
    {
        public ImageCollection() { }
        public ImageCollection(IContainer container) { container?.Add(this); }
        public Size ImageSize { get; set; } = new Size(16, 16);
        public List<Image> Images { get; } = new List<Image>();
        public void AddImage(Image image) { Images.Add(image); }
    }
}

namespace DevExpress.LookAndFeel
{
    public class UserLookAndFeel
    {
        public string SkinName { get; set; } = "";
        public bool UseDefaultLookAndFeel { get; set; } = true;
    }

    public class DefaultLookAndFeel : Component
    {
        public DefaultLookAndFeel() { }
        public DefaultLookAndFeel(IContainer container) { container?.Add(this); }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
    }
}

namespace DevExpress.Skins
{
    /// <summary>Skins only style the vendor's controls; the stand-in draws plain WinForms, so registering one changes nothing.</summary>
    public class SkinManager
    {
        public static SkinManager Default { get; } = new SkinManager();
        public void RegisterAssembly(System.Reflection.Assembly assembly) { }
    }
}

namespace DevExpress.UserSkins
{
    public class BonusSkins { }
}

namespace DevExpress.Data
{
    public enum ColumnSortOrder { None, Ascending, Descending }
    public enum UnboundColumnType { Bound, Integer, Decimal, DateTime, String, Boolean, Object }
}
