/*
 * Works out where a text and an image go inside a bounding rectangle and paints them, optionally
 * faded and with a drop shadow. Callers fill in the text and image settings, relation, bounds and
 * shadow, then call Draw. Draw stores the Graphics, checks the input, derives format flags from
 * the text alignment when none are set, and asks EnsureContentDimensions for the two rectangles.
 * These are placed either one by one in the full bounds, or measured, joined into one block
 * aligned by the text flags, and split per relation. Those same text flags align both items.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DeployLX.Licensing.v5;

/// <summary>
/// Lays out and paints text together with an image.
/// </summary>
internal sealed partial class TextImageLayout {
	/// <summary>
	/// Image settings.
	/// </summary>
	public sealed partial class ImageSettings {
		private Image image;
		private ContentAlignment alignment;
		/// <summary>
		/// Gap in pixels between image and text, used both when sizing the combined block and when
		/// offsetting the second item.
		/// </summary>
		private int textSpacing;
		/// <summary>
		/// Added to the image's final rectangle by SnapRectangles, which runs only in the
		/// joined-block layout path.
		/// </summary>
		private Point offset;

		public ImageSettings() {
		}
	}

	/// <summary>
	/// Public fields are used because Rectangle is a struct: calling Offset on a field changes it
	/// in place, which would not happen through a property.
	/// </summary>
	private sealed class TextImageBounds {
		public Rectangle textBounds;
		public Rectangle imageBounds;

		public TextImageBounds() {
		}
	}

	/// <summary>
	/// Text settings.
	/// </summary>
	public sealed partial class TextSettings {
		private string text;
		private Color color;
		private Font font;
		/// <summary>
		/// Added to the text's final rectangle, like the image offset, only in the joined-block
		/// path.
		/// </summary>
		private Point offset;
		private ContentAlignment alignment;
		/// <summary>
		/// Default means unset; Draw replaces it with flags derived from the alignment.
		/// </summary>
		private TextFormatFlags formatFlags;

		public TextSettings() {
		}
	}

	private TextSettings text;
	private ImageSettings image;
	private TextImageRelation textImageRelation;
	/// <summary>
	/// Set by each Draw call and kept after it returns.
	/// </summary>
	private Graphics graphics;
	private DropShadow dropShadow;
	private Rectangle allContents;
	/// <summary>
	/// Backs Get/SetShrinkImage; when true, Draw fades the image and draws the text at alpha 128.
	/// </summary>
	private bool isDisabled;

	/// <summary>
	/// Initializes a new instance of the TextImageLayout class.
	/// </summary>
	public TextImageLayout() {
		// Both settings objects are created here and have no public setter, so the settings
		// getters never return null.
		SetTextSettings(new TextSettings());
		SetImageSettings(new ImageSettings());
	}

	public TextSettings GetTextSettings() {
		return text;
	}

	private void SetTextSettings(TextSettings value) {
		text = value;
	}

	public ImageSettings GetImageSettings() {
		return image;
	}

	private void SetImageSettings(ImageSettings value) {
		image = value;
	}

	/// <summary>
	/// Gets how text and image are placed relative to each other.
	/// </summary>
	public TextImageRelation GetRelation() {
		return textImageRelation;
	}

	/// <summary>
	/// Sets how text and image are placed relative to each other.
	/// </summary>
	public void SetRelation(TextImageRelation value) {
		textImageRelation = value;
	}

	/// <summary>
	/// Gets the Graphics object used to draw text and image.
	/// </summary>
	public Graphics GetGraphics() {
		return graphics;
	}

	private void SetGraphics(Graphics value) {
		graphics = value;
	}

	/// <summary>
	/// Gets the drop shadow used for text and image.
	/// </summary>
	public DropShadow GetDropShadow() {
		return dropShadow;
	}

	public void SetDropShadow(DropShadow value) {
		dropShadow = value;
	}

	/// <summary>
	/// Gets the total space available to text and image.
	/// </summary>
	public Rectangle GetBounds() {
		return allContents;
	}

	public void SetBounds(Rectangle value) {
		allContents = value;
	}

	/// <summary>
	/// Gets a value indicating whether the text and image are drawn faded.
	/// </summary>
	public bool GetShrinkImage() {
		return isDisabled;
	}

	public void SetShrinkImage(bool value) {
		isDisabled = value;
	}

	/// <summary>
	/// Calculates the text and image drawing bounds and paints
	/// the text and image into the provided Graphics object.
	/// </summary>
	/// <param name="graphics">The Graphics object to paint into.</param>
	public void Draw(Graphics graphics) {
		if (graphics == null) throw new ArgumentNullException("graphics");
		SetGraphics(graphics);

		// Returns without drawing when there is neither text nor image; the Graphics has already
		// been stored.
		if (GetTextSettings().GetText() == null || GetTextSettings().GetText().Length == 0) {
			if (GetImageSettings().GetImage() == null) {
				return;
			}
		}

		// Reached also when only an image is given, so a font is required only when text is given.
		if (!string.IsNullOrEmpty(GetTextSettings().GetText()) && GetTextSettings().GetFont() == null) throw new ArgumentNullException("font", "Font cannot be null if Text is provided");
		// Only an all-zero rectangle is rejected; a rectangle with a position but zero size
		// passes.
		if (GetBounds() == Rectangle.Empty) throw new ArgumentNullException("contentBounds", "Control dimensions cannot be zero");

		if (GetTextSettings().GetFormatFlags() == TextFormatFlags.Default) {
			// The derived flags are written back into the settings, so later Draw calls keep them
			// even if the alignment changes afterwards.
			GetTextSettings().SetFormatFlags(GraphicsHelper.ToTextFormatFlags(GetTextSettings().GetAlignment(), false));
		}

		TextImageBounds calcRects = EnsureContentDimensions();
		Image disabledImage = GetImageSettings().GetImage();
		// The finally block disposes the image only when it differs from the settings' own image,
		// so only a faded copy made here is released.
		try {
			if (GetShrinkImage() && disabledImage != null) {
				disabledImage = GraphicsHelper.CreateFadedImage(disabledImage, 80);
			}
			GraphicsHelper.DrawImage(graphics, disabledImage, GetDropShadow(), calcRects.imageBounds);
			Color textColor = GetTextSettings().GetColor();
			if (GetShrinkImage()) {
				// Keeps the text's RGB but sets alpha to 128.
				textColor = Color.FromArgb(128, textColor);
			}
			GraphicsHelper.DrawText(graphics, GetTextSettings().GetText(), GetTextSettings().GetFont(), textColor, calcRects.textBounds, GetDropShadow(), GetTextSettings().GetFormatFlags());
		} finally {
			if (disabledImage != GetImageSettings().GetImage()) {
				disabledImage.Dispose();
			}
		}
	}

	private TextImageBounds EnsureContentDimensions() {
		TextImageBounds calcRects = new TextImageBounds() {
			imageBounds = GetBounds(),
			textBounds = GetBounds()
		};

		// Places the items independently when either is missing, the image has zero size, or the
		// relation is Overlay; each is then aligned within the full bounds, so in Overlay they
		// overlap.
		if (GetImageSettings().GetImage() == null || GetImageSettings().GetImage().Size == Size.Empty || GetTextSettings().GetText() == null || GetTextSettings().GetText().Length == 0 || GetRelation() == TextImageRelation.Overlay) {
			if (GetImageSettings().GetImage() != null) {
				calcRects.imageBounds = CalculateRect(GetImageSettings().GetImage().Size, GetBounds(), GetTextSettings().GetFormatFlags());
			}
			if (GetTextSettings().GetText() != null) {
				calcRects.textBounds = CalculateRect(System.Windows.Forms.TextRenderer.MeasureText(GetTextSettings().GetText(), GetTextSettings().GetFont(), GetBounds().Size, GetTextSettings().GetFormatFlags()), GetBounds(), GetTextSettings().GetFormatFlags());
			}
			return calcRects;
		} else {
			// Measures the text against the bounds minus the image's extent plus spacing along the
			// relation's axis, so wrapping leaves room for the image.
			Rectangle textRect = PlaceTextAndImage();
			Size textSize = System.Windows.Forms.TextRenderer.MeasureText(GetTextSettings().GetText(), GetTextSettings().GetFont(), textRect.Size, GetTextSettings().GetFormatFlags());
			// Positions start at zero because only the sizes matter until
			// CalculateTextAndImageRects places them.
			calcRects.textBounds = new Rectangle(0, 0, textSize.Width, textSize.Height);
			calcRects.imageBounds = new Rectangle(0, 0, GetImageSettings().GetImage().Width, GetImageSettings().GetImage().Height);
			CalculateTextAndImageRects(calcRects);
			SnapRectangles(calcRects);
			return calcRects;
		}
	}

	private void SnapRectangles(TextImageBounds calcRects) {
		calcRects.imageBounds.Offset(GetImageSettings().GetOffset());
		calcRects.textBounds.Offset(GetTextSettings().GetOffset());
	}

	private void CalculateTextAndImageRects(TextImageBounds calcRects) {
		if (calcRects.imageBounds == Rectangle.Empty) {
			return;
		}

		// Example for ImageBeforeText with a 16x16 image, spacing 4 and 60x13 text: the block is
		// 80 by 16 and is aligned in the bounds. The image gets a 16-wide slot at the block's
		// left, and the text a 60-wide slot starting 20 pixels further right, each aligned within
		// its slot.
		Rectangle textAndImageRect = GetTextAndImageRect(calcRects);
		switch (GetRelation()) {
			case TextImageRelation.ImageBeforeText:
				calcRects.imageBounds = CalculateRect(calcRects.imageBounds.Size, new Rectangle(textAndImageRect.X, textAndImageRect.Y, calcRects.imageBounds.Width, textAndImageRect.Height), GetTextSettings().GetFormatFlags());
				calcRects.textBounds = CalculateRect(calcRects.textBounds.Size, new Rectangle(textAndImageRect.X + calcRects.imageBounds.Width + GetImageSettings().GetTextSpacing(), textAndImageRect.Y, calcRects.textBounds.Width, textAndImageRect.Height), GetTextSettings().GetFormatFlags());
				break;
			case TextImageRelation.TextBeforeImage:
				calcRects.imageBounds = CalculateRect(calcRects.imageBounds.Size, new Rectangle(textAndImageRect.X + calcRects.textBounds.Width + GetImageSettings().GetTextSpacing(), textAndImageRect.Y, calcRects.imageBounds.Width, textAndImageRect.Height), GetTextSettings().GetFormatFlags());
				calcRects.textBounds = CalculateRect(calcRects.textBounds.Size, new Rectangle(textAndImageRect.X, textAndImageRect.Y, calcRects.textBounds.Width, textAndImageRect.Height), GetTextSettings().GetFormatFlags());
				break;
			case TextImageRelation.ImageAboveText:
				// Stacked layouts give each item a slot as wide as the whole block, so each can be
				// centered horizontally on its own.
				calcRects.imageBounds = CalculateRect(calcRects.imageBounds.Size, new Rectangle(textAndImageRect.X, textAndImageRect.Y, textAndImageRect.Width, calcRects.imageBounds.Height), GetTextSettings().GetFormatFlags());
				calcRects.textBounds = CalculateRect(calcRects.textBounds.Size, new Rectangle(textAndImageRect.X, textAndImageRect.Y + calcRects.imageBounds.Height + GetImageSettings().GetTextSpacing(), textAndImageRect.Width, calcRects.textBounds.Height), GetTextSettings().GetFormatFlags());
				break;
			case TextImageRelation.TextAboveImage:
				calcRects.imageBounds = CalculateRect(calcRects.imageBounds.Size, new Rectangle(textAndImageRect.X, textAndImageRect.Y + calcRects.textBounds.Height + GetImageSettings().GetTextSpacing(), textAndImageRect.Width, calcRects.imageBounds.Height), GetTextSettings().GetFormatFlags());
				calcRects.textBounds = CalculateRect(calcRects.textBounds.Size, new Rectangle(textAndImageRect.X, textAndImageRect.Y, textAndImageRect.Width, calcRects.textBounds.Height), GetTextSettings().GetFormatFlags());
				break;
		}
	}

	private Rectangle GetTextAndImageRect(TextImageBounds calcRects) {
		Size textAndImageRect = Size.Empty;
		switch (GetRelation()) {
			case TextImageRelation.ImageBeforeText:
			case TextImageRelation.TextBeforeImage:
				// Side by side: the widths plus spacing, and the taller of the two heights.
				textAndImageRect = new Size(calcRects.imageBounds.Width + GetImageSettings().GetTextSpacing() + calcRects.textBounds.Width, Math.Max(calcRects.imageBounds.Height, calcRects.textBounds.Height));
				break;
			case TextImageRelation.ImageAboveText:
			case TextImageRelation.TextAboveImage:
				textAndImageRect = new Size(Math.Max(calcRects.imageBounds.Width, calcRects.textBounds.Width), calcRects.imageBounds.Height + calcRects.textBounds.Height + GetImageSettings().GetTextSpacing());
				break;
			case TextImageRelation.Overlay:
				// Overlay uses the larger value in each dimension.
				textAndImageRect = new Size(Math.Max(calcRects.imageBounds.Width, calcRects.textBounds.Width), Math.Max(calcRects.imageBounds.Height, calcRects.textBounds.Height));
				break;
		}
		// The block is aligned in the full bounds with the same flags that later align each item
		// inside its slot.
		return CalculateRect(textAndImageRect, GetBounds(), GetTextSettings().GetFormatFlags());
	}

	private Rectangle PlaceTextAndImage() {
		Rectangle textBounds = GetBounds();
		if (GetImageSettings().GetImage() != null) {
			TextImageRelation relation = GetRelation();
			switch (relation) {
				case TextImageRelation.ImageAboveText:
				case TextImageRelation.TextAboveImage:
					// textBounds is a copy of the bounds struct, so shrinking it leaves the stored
					// bounds unchanged; with bounds 100 high, a 16-high image and spacing 4, the
					// text gets 80.
					textBounds.Height -= GetImageSettings().GetImage().Height + GetImageSettings().GetTextSpacing();
					break;
				case TextImageRelation.ImageBeforeText:
				case TextImageRelation.TextBeforeImage:
					textBounds.Width -= GetImageSettings().GetImage().Width + GetImageSettings().GetTextSpacing();
					break;
			}
		}
		return textBounds;
	}

	/// <summary>
	/// Puts the content at the top-left of the space, then shifts it for each flag that is set. For
	/// a 100-wide space and 30-wide content, HorizontalCenter adds 35 and Right adds 70. Content
	/// larger than the space shifts left or up: with 140 wide, centering adds (100-140)/2 = -20.
	/// </summary>
	private static Rectangle CalculateRect(Size contentSize, Rectangle allPresetSpace, TextFormatFlags format) {
		Rectangle result = new Rectangle(allPresetSpace.X, allPresetSpace.Y, contentSize.Width, contentSize.Height);

		if ((format & TextFormatFlags.HorizontalCenter) == TextFormatFlags.HorizontalCenter) {
			result.X += (allPresetSpace.Width - result.Width) / 2;
		}
		if ((format & TextFormatFlags.Right) == TextFormatFlags.Right) {
			result.X += allPresetSpace.Width - result.Width;
		}
		if ((format & TextFormatFlags.VerticalCenter) == TextFormatFlags.VerticalCenter) {
			result.Y += (allPresetSpace.Height - result.Height) / 2;
		}
		if ((format & TextFormatFlags.Bottom) == TextFormatFlags.Bottom) {
			result.Y += allPresetSpace.Height - result.Height;
		}

		return result;
	}
}
