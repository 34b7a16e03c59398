using System.ComponentModel;
using System.Drawing;
using devDept.Velsadex.Converters;
using devDept.Graphics;

namespace devDept.Velsadex
{
	/// <summary>
	/// Represents a toolbar button for toggling viewport rotation.
	/// </summary>
	[TypeConverter(typeof(DefaultToolBarButtonConverter<RotateToolBarButton>))]
	public sealed class RotateToolBarButton : DefaultToolBarButton
	{
		// The default enabled state, read through a method like the other defaults above.
		private static new bool DefaultEnabled() { return DefaultToolBarButton.DefaultEnabled; }

		/// <summary>
		/// Initializes a new instance of the RotateToolBarButton class.
		/// </summary>
		public RotateToolBarButton() : this(DefaultToolTipText(), DefaultStyle(), DefaultVisibility(), DefaultEnabled())
		{
		}

		/// <summary>
		/// Initializes a new instance of the RotateToolBarButton class with the specified values.
		/// </summary>
		/// <param name="toolTipText">Tooltip text for the button.</param>
		/// <param name="style">Visual type for the button</param>
		/// <param name="visible">Determines whether the button is visible.</param>
		/// <param name="enabled">Determines whether the button is enabled.</param>
		public RotateToolBarButton(string toolTipText, styleType style, bool visible, bool enabled) : base(null, DefaultType(), toolTipText, style, visible, enabled)
		{
		}

		private static string DefaultType()
		{
			// This string identifies the button type to the base class. DefaultToolTipText returns
			// the same value.
			return "devDept.Velsadex.RotateToolBarButton";
		}

		private static string DefaultToolTipText()
		{
			return "devDept.Velsadex.RotateToolBarButton";
		}

		/// <summary>
		/// Draws image for non-DefaultToolBarButton-derived toolbar button.
		/// </summary>
		/// <param name="g">Graphics object for drawing.</param>
		/// <param name="viewport">Viewport being rendered.</param>
		/// <param name="x">X-coordinate of button origins.</param>
		/// <param name="y">Y-coordinate of button origins.</param>
		/// <param name="width">Button width.</param>
		/// <param name="height">Button height.</param>
		protected override void DrawImage(System.Drawing.Graphics g, ViewportLayout viewport, int x, int y, int width,int height)
		{
			// IsDark is read up front but is only consulted in the default branch, for themes
			// other than Light and Dark.
			var dark = viewport.Background.IsDark;

			switch (viewport.Background.ColorTheme)
			{
				// The explicit Light and Dark themes choose the bitmap directly, ignoring the
				// background brightness.
				case colorThemeType.Light:
					DrawImage(g, StepTranslatorResources.GetBitmap15(), x, y, width, height);
					break;
				case colorThemeType.Dark:
					DrawImage(g, StepTranslatorResources.GetBitmap16(), x, y, width, height);
					break;
				default:
					// When dark is false, this branch picks the same bitmap as the Light theme.
					// When it is true, it picks the same bitmap as the Dark theme.
					if (!dark) 
						DrawImage(g, StepTranslatorResources.GetBitmap15(), x, y, width, height);
					else
						DrawImage(g, StepTranslatorResources.GetBitmap16(), x, y, width, height);
					break;
			}
		}
	}
}
