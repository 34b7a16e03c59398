/*
 * Defines a toolbar button that is marked as the cancel button. It takes its name and tooltip from
 * one resource string and has no image of its own; instead it paints one of two built-in bitmaps,
 * chosen from the viewport background. The parameterless constructor fills every setting from the
 * defaults. The generic converter named in the attribute relies on this when it recreates the
 * button through new() and then overwrites four properties. IsModified compares the current state
 * against those same defaults.
 */
namespace devDept.Velsadex
{
    using System.Text;
    using System.Drawing;
    using System.Drawing.Design;
    using System.Windows.Forms;
    using System.ComponentModel;
    using devDept.Geometry;
    using devDept.Graphics;
    using devDept.Velsadex.Entities;
    using System.ComponentModel.Design.Serialization;

    /// <summary>
    /// Represents the default cancel button of the toolbar.
    /// </summary>
    [TypeConverter(typeof(devDept.Velsadex.Converters.DefaultToolBarButtonConverter<CancelToolBarButton>))]
    public sealed class CancelToolBarButton : DefaultToolBarButton
    {
        /// <summary>
        /// Class constructor.
        /// </summary>
        public CancelToolBarButton() : this(GetDefaultToolTipText(), DefaultStyleMode, DefaultVisible, DefaultEnabled) 
        {
        }

        /// <summary>
        /// Class constructor.
        /// </summary>
        public CancelToolBarButton(string toolTipText, styleType style, bool visible, bool enabled) : base(GetDefaultImage(), GetDefaultName(), toolTipText, style, visible, enabled)
        {
            // Both constructors reach this line, because the parameterless one chains into this
            // one, so every instance is flagged as the cancel button.
            cancelButton = true;
        }

        private static System.Drawing.Image GetDefaultImage()
        {
            // With no default image, IsModified treats any assigned image as a change, and the
            // bitmaps come from the DrawImage override instead.
            return null;
        }

        private static string GetDefaultName()
        {
            return ResourceStrings.GetString(1484122555);
        }

        private static string GetDefaultToolTipText()
        {
            return ResourceStrings.GetString(1484122555);
        }

        protected override void DrawImage(System.Drawing.Graphics g, ViewportLayout viewport, int x, int y, int width, int height)
        {
            bool isDarkBackground = viewport.Background.IsDark;

            // The fixed Black and White themes pick a bitmap directly. Any other theme falls back
            // to the background's IsDark test, so a dark custom background gets the same bitmap as
            // Black.
            switch (viewport.Background.ColorTheme)
            {
                case colorThemeType.Black:
                    DrawImage(g, ToolBarIcons.GetBitmap01(), x, y, width, height);
                    break;
                case colorThemeType.White:
                    DrawImage(g, ToolBarIcons.GetBitmap02(), x, y, width, height);
                    break;
                default:
                    if (isDarkBackground)
                        DrawImage(g, ToolBarIcons.GetBitmap01(), x, y, width, height);
                    else
                        DrawImage(g, ToolBarIcons.GetBitmap02(), x, y, width, height);
                    break;
            }
        }

        internal bool IsModified() 
        {
            // Strings compare by value here, so a tooltip reset to the same resource text counts
            // as unmodified. The image is compared against null by reference.
            return Image != GetDefaultImage() || Name != GetDefaultName() || ToolTipText != GetDefaultToolTipText() || StyleMode != DefaultStyleMode ||
                Visible != DefaultVisible || Enabled != DefaultEnabled;
        }
    }
}
