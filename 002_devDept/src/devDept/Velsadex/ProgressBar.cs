/*
 * Draws a progress indicator as an overlay on one viewport and runs its cancel button. The
 * indicator can be a short bar, a ring of ticks near a corner, a full-width strip, or a large ring
 * in the middle of the viewport. Draw chooses the layout from StyleMode, fills ticks or quads in
 * proportion to Value (0 to 100), writes the caption, and places the cancel button. Each pass also
 * refills boundsPts, and GetBounds reads those points, redrawing first when they are empty or
 * dirty. The mouse handlers work in order: HandleMouseDown pushes the button, and HandleMouseUp
 * calls the cancel callback and switches the caption to CancellingText.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex.Converters;

namespace devDept.Velsadex
{
    /// <summary>
    /// Progress bar displayed while a long operation is being performed.
    /// </summary>
    [Serializable]
    [TypeConverter(typeof(ProgressBarConverter))]
    public class ProgressBar : BarBase, IDisposable, ICloneable
    {
        /// <summary>
        /// Backing field for Lighting. It starts true, and Initialize overwrites it on every
        /// construction or Update.
        /// </summary>
        bool _lighting = true;

        #region Dispose

        /// <summary>
        /// Disposes the progress bar
        /// </summary>
        public void Dispose()
        {
            // Only the cancel button is released here; no other field holds a disposable.
            if (CancelButton != null)
                CancelButton.Dispose();
        }

        #endregion

        #region Public Constructors

        /// <summary>
        /// Creates a new instance of the progress bar class.
        /// </summary>
        public ProgressBar() : this(defaultValueStyleMode(), defaultValueValue(), defaultValueText(), 
            defaultValueTextColor(), defaultValueTextBackgroundColor(), DefaultColor(),
            defaultValueDrawScale(), defaultValueVisible())
		{
			
		}

		/// <summary>
		/// Creates a new instance of the progress bar class.
		/// </summary>
		public ProgressBar(styleType style, int value, string text,
			Color textColor, Color textBackgroundColor, Color color, 
			double drawScale, bool visible, ToolBarButton button) 
		{
			// Every bar built through this path passes lighting = true. The ten-argument
			// constructor then overwrites it after this chain returns.
			this.Initialize(style, value, text, textColor, textBackgroundColor, color,
				drawScale,  visible, button, true);
		}

		/// <summary>
		/// Creates a new instance of the progress bar class.
		/// </summary>
		public ProgressBar(styleType style, int value, string text,
		                     Color textColor, Color textBackgroundColor, Color color, 
		                     double drawScale, bool visible) : this(style, value, text, textColor, textBackgroundColor, color,
		                         drawScale, visible, CreateCancelButton())
		{
		}

		/// <summary>
		/// Creates a new instance of the progress bar class.
		/// </summary>
		public ProgressBar(styleType style, int value, string text,
			                 Color textColor, Color textBackgroundColor, Color color, 
			                 double drawScale, bool visible, ToolBarButton cancelButton, bool lighting) : this(style, value, text, textColor, textBackgroundColor, color,
			                     drawScale, visible, cancelButton)
		{
			// Runs after the chained constructor has already set _lighting to true through
			// Initialize, so this value is the one that lasts.
			_lighting = lighting;
		}

		/// <summary>
		/// Clone Constructor.
		/// </summary>
		/// <param name="another"></param>
		public ProgressBar(ProgressBar another) 
		{
			// The clone gets its own cancel button, so disposing one bar leaves the other's intact.
			this.Initialize(another._styleMode, another._value, another.Text,
				another._textColor, another._textBackgroundColor, another._color,
				another.DrawScale, another.Visible, OwnCancelButton(another.CancelButton), another.Lighting);
		}

		/// <summary>
		/// A copy of a cancel button, with its tooltip, style, visibility and enabled state, for a
		/// bar built from another; any other button is handed on as it is.
		/// </summary>
		private static ToolBarButton OwnCancelButton(ToolBarButton button)
		{
			// Only a CancelToolBarButton is rebuilt from its four settings. Any other button type
			// is returned as the same reference, so both bars then hold one object.
			return button is CancelToolBarButton
				? new CancelToolBarButton(button.ToolTipText, button.StyleMode, button.Visible, button.Enabled)
				: button;
		}

		#endregion

		/// <summary>
		/// When false, the UI element is drawn with a flat color.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Description("When false, the UI element is drawn with a flat color.")]
        public bool Lighting
        {
	        // Text is drawn with TextColor and TextBackgroundColor when this is true. When it is
	        // false, Draw takes contrast colors from the viewport background.
	        get => _lighting;
	        set => _lighting = value;
        }

		bool IsLightingNonDefault()
		{
			// The default is true, so only a false value counts as changed.
			return !Lighting;
		}

		internal void EnableLighting()
		{
			Lighting = true;
		}

		protected internal static int HighestNumberOfTicks
        {
            // Always the fixed tick count of the Circular style (32). The CircularWin10 style
            // computes its own count from the radius.
            get { return nTicksCircular; }
        }

        #region Fields and Properties, with associated private default checking and restoring methods

        #region CancelButton

        /// <summary>
        /// The Cancel Button.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Description("The Cancel Button.")]
        public ToolBarButton CancelButton
        {
            get { return _cancelButton; }
            set
            {
                // The setter disposes the button it replaces, so a button handed to another bar or
                // assigned twice ends up disposed.
                if (_cancelButton != null)
                {
                    _cancelButton.Dispose();
                }
                _cancelButton = value;
                // The incoming button is flagged through kol before it is stored as the cancel
                // button.
                _cancelButton.kol = true;
            }
        }

		bool IsCancelButtonNonDefault()
		{
			// Counts as changed when the button is missing, is not a CancelToolBarButton, or
			// reports IsModified.
			return CancelButton == null || !(CancelButton is CancelToolBarButton) || ((CancelToolBarButton)CancelButton).IsModified();
		}

		void RestoreCancelButton()
		{
			// Assigning through the property disposes the current button before the fresh default
			// replaces it.
			CancelButton = CreateCancelButton();
		}

		/// <summary>
		/// Shared by the constructors and Update. It sets every stored setting, in parameter order,
		/// from style through visibility to lighting, and then installs the button.
		/// </summary>
		void Initialize(styleType a, int b, string c, Color d, Color e, Color g, double i, bool k, ToolBarButton l, bool m)
		{
			// Going through the property rather than the field sets dirtyBounds when the style
			// differs from the current one.
			this.StyleMode = a;
            // The property setter limits the value, so an out-of-range argument is stored limited,
            // not as given.
            Value = b;
			Text = c;
			_textColor = d;
			_textBackgroundColor = e;
			_color = g;
			DrawScale = i;
			Visible = k;
			_lighting = m;
			// A plain button without an image whose name equals a particular resource string is
			// swapped for a new CancelToolBarButton. The swap copies its tooltip, style,
			// visibility and enabled state, and kpu is then called on the replacement.
			if (!(l is DefaultToolBarButton) && l.Image == null)
			{
				string n = l.Name;
				if (n == ResourceStrings.fiz(1484122555))
				{
					l = new CancelToolBarButton(l.ToolTipText, l.StyleMode, l.Visible, l.Enabled);
					l.kpu();
				}
			}

			// The CancelButton setter disposes whatever button this bar held before, so Update
			// releases the old button here.
			CancelButton = l;
			// CancellingText is reset to its default on every Initialize. Neither cloning nor
			// Update carries over a custom cancelling caption.
			CancellingText = defaultValueCancellingText();
		}

		internal static ToolBarButton CreateCancelButton()
		{
			// Each call returns a new instance, so bars built through the default constructors
			// never share a button.
			return new CancelToolBarButton();
		}

		#endregion

		#region StyleMode

		/// <summary>
		/// Progress bar style mode.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Description("Progress bar style mode.")]
		public styleType StyleMode
		{
			get { return _styleMode; }
			set
			{
				// dirtyBounds is set only on a real change, so reassigning the same style does not
				// force GetBounds to redraw.
				if (value != _styleMode)
					dirtyBounds = true;

				_styleMode = value;
			}
		}

        bool IsStyleModeNonDefault()
        {
            return !(StyleMode == defaultValueStyleMode());
        }

        void RestoreStyleMode()
        {
            StyleMode = defaultValueStyleMode();
        }

		#endregion

		#region Value

		/// <summary>
		/// Progress bar value.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Description("Progress bar value.")]
        public virtual int Value
		{
			get { return _value; }
			set
			{
                // The raw value is stored first and then passed by reference to LimitRange with
                // bounds 0 and 100. That is the percent range the drawing code divides by 100.
                _value = value;
                devDept.Geometry.Utility.LimitRange(0, ref _value, 100);
			}
		}

		bool IsValueNonDefault()
		{
			return !(Value == defaultValueValue());
		}

		internal bool HasNonDefaultState()
		{
			// Covers every stored setting except CancellingText, which Initialize always resets. A
			// bar counts as changed if any one of these checks is true.
			return IsStyleModeNonDefault() || IsValueNonDefault() || IsTextNonDefault() || IsTextColorNonDefault() || IsTextBackgroundColorNonDefault() || IsColorNonDefault() || IsDrawScaleNonDefault() || IsVisibleNonDefault() || IsCancelButtonNonDefault() || IsLightingNonDefault(); 
		}

		void RestoreValue()
		{
			Value = defaultValueValue();
		}
		#endregion

		#region Text

		/// <summary>
		/// Progress bar text.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Description("Progress bar text.")]
		public string Text { get; set; }

        bool IsTextNonDefault()
        {
            return !(Text == defaultValueText());
        }

        void RestoreText()
        {
            Text = defaultValueText();
        }

		#endregion

        #region CancellingText
        
        /// <summary>
        /// Progress bar cancelling text.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Description("Progress bar cancelling text.")]
        [Browsable(false)]
        public string CancellingText { get; set; }

        bool IsCancellingTextNonDefault()
        {
            return !(CancellingText == defaultValueCancellingText());
        }

        void RestoreCancellingText()
        {
            CancellingText = defaultValueCancellingText();
        }

        #endregion

        internal void ResetInteraction(ViewportLayout viewportLayout)
        {
            // Clears the interaction state in order: the cursor through mac, then the active and
            // cancelling flags, then the button back to Normal. After this, Contains returns false
            // until SetActive(true) is called again.
            cursorManager.mac(viewportLayout, false);
            SetActive(false);
            SetCancelling(false);
            CancelButton.kpe(ToolBarButton.ToolBarButtonState.Normal);
        }

        /// <summary>
        /// Progress bar visibility status.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Description("Progress bar visibility status.")]
		public bool Visible
		{
            get { return _visible; }
            set
            {
                _visible = value;
            }
		}

        bool IsVisibleNonDefault()
        {
            return !(Visible == defaultValueVisible());
        }

        void RestoreVisible()
        {
            Visible = defaultValueVisible();
        }

        internal bool IsActive()
        {
            // Contains reads this flag, so the cancel button takes no mouse input while the bar is
            // inactive.
            return active;
        }

        internal void SetActive(bool active)
        {
            this.active = active;
        }

        #region Color

        /// <summary>
        /// Progress bar color.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Description("Progress bar color.")]
		public Color Color
		{
			// Both directions pass through ConvertColor, so the stored _color is the converted
			// form. This is also the form that Clone and Update copy directly.
			get { return RenderContextUtility.ConvertColor(_color); }
			set { _color = RenderContextUtility.ConvertColor(value); }
		}

        bool IsColorNonDefault()
        {
            // Compares the converted color with the default through AreEqual.
            return !RenderContextUtility.AreEqual(Color, DefaultColor());
        }

        void RestoreColor()
        {
            Color = RenderContextUtility.ConvertColor(DefaultColor());
        }
		
		#endregion

        #region TextColor

        /// <summary>
        /// Progress bar text color
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Description("Progress bar text color")]
        public Color TextColor
		{
			get { return RenderContextUtility.ConvertColor(_textColor); }
			set { _textColor = RenderContextUtility.ConvertColor(value); }
		}

        bool IsTextColorNonDefault()
        {
            // Compares the stored field's ARGB value with the default's, so two colors with the
            // same ARGB count as equal.
            return !(_textColor.ToArgb() == defaultValueTextColor().ToArgb());
        }

        void RestoreTextColor()
        {
            TextColor = RenderContextUtility.ConvertColor(defaultValueTextColor());
        }

		#endregion

        #region TextBackgroundColor

        /// <summary>
        /// Progress bar text background color
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Description("Progress bar text background color")]
		public Color TextBackgroundColor
		{
			get { return RenderContextUtility.ConvertColor(_textBackgroundColor); }
			set { _textBackgroundColor = RenderContextUtility.ConvertColor(value); }
		}

        bool IsTextBackgroundColorNonDefault()
        {
            // Same ARGB comparison as for the text color, applied to the default, which is
            // Transparent.
            return !(_textBackgroundColor.ToArgb() == defaultValueTextBackgroundColor().ToArgb());
        }

        void RestoreTextBackgroundColor()
        {
            TextBackgroundColor = RenderContextUtility.ConvertColor(defaultValueTextBackgroundColor());
        }

		#endregion

        #region DrawScale

        /// <summary>
        /// Scale of the progress bar.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Description("Scale of the progress bar.")]
        public double DrawScale { get; set; }

        bool IsDrawScaleNonDefault()
        {
            // Exact floating-point comparison with 1.0. Any rounded scale, however close, counts
            // as changed.
            return !(DrawScale == defaultValueDrawScale());
        }

        void RestoreDrawScale()
        {
            DrawScale = defaultValueDrawScale();
        }

        #endregion

        #endregion

        internal void SetCancelAction(CancelCallback action, Font font)
		{
			// Only the callback is stored, and the font argument is not kept. A non-null callback
			// makes Draw rebuild button textures and place the cancel button.
			cancelAction = action;
        }

		internal void MarkBoundsDirty()
		{
			// Forces the next GetBounds call to run Draw again before it reads boundsPts.
			dirtyBounds = true;
		}

        #region Drawing

        /// <summary>
        /// Draws the progress bar.
        /// </summary>
        internal protected override void Draw(ViewportLayout.DrawSceneParams myParams)
        {
            var vp = myParams.vp;
            var viewport = myParams.Viewport;
            // Integer arithmetic: Gap times cga().Width is divided by ButtonStyle.Size with
            // truncation, and then 1 is added. The result is the pixel spacing used to clear the
            // toolbar and place the button.
            int pixelGap = vp.ButtonStyle.Gap * ToolBarIcons.cga().Width / vp.ButtonStyle.Size + 1;

			// The bar belongs to one viewport, chosen by ViewportIndex, and every other viewport
			// is skipped before any state changes.
			if (vp.Viewports[ViewportIndex] != viewport)
                return;

            // While a cancel callback is set, textures are rebuilt only when the button is visible.
            if (cancelAction != null)
                if (CancelButton.Visible) UpdateTextures(vp, viewport);
			
			// Example: Gap 4 at DrawScale 1 gives 2 * 5 * 1 = 10 pixels of margin. The circular
			// layout subtracts this from the 60-pixel radius.
			double marginDist = 2 * (vp.ButtonStyle.Gap + 1) * DrawScale;

			double lineWidth = 4 * DrawScale;
			double circularRadius = 60 * DrawScale;
			// Both circular margins start equal to the radius, so the ring's center sits one
			// radius in from the right edge and from the bottom edge. The toolbar switch below may
			// push it further.
			double horRightMargin = circularRadius;
			double vertDWinStdMargin = horRightMargin;
			int tickY;

			float textHeight = (float)(vp.Font.Size * DrawScale);

			int totalBarHeight = 0;

            var xPosCancelButton = pixelGap + vp.ButtonStyle.Size;

            Point textPos;
            Rectangle textBounds;

			using (Font font = new Font(vp.Font.FontFamily, textHeight))
			{
				// boundsPts is replaced here, so it holds only what this pass adds: the shape from
				// the Draw* helper, the text bounds and, in most styles, the button.
				boundsPts = new List<Point2D>();
				// The blend state and shader are pushed before the text states are set and popped
				// after the switch, so the caller's state comes back once the text is drawn.
				myParams.RenderContext.PushBlendState();
				myParams.RenderContext.PushShader();
				myParams.RenderContext.SetState(TextBlendState);
				myParams.RenderContext.SetShader(TextShader, null, false);

				switch (StyleMode)
				{
					case styleType.Linear:
						// Example: marginDist 10 at scale 1 gives tickY 10. With a 9-point font
						// and lineWidth 4, totalBarHeight is (int)(10 + 9 + 10 + 4) = 33, and
						// DrawLinear uses that as its base Y.
						tickY = (int)(marginDist * DrawScale);
						totalBarHeight = (int)(tickY + textHeight + marginDist + lineWidth);
						textPos = new Point((int)(viewport.Size.Width - marginDist - 2), tickY);
						DrawLinear(myParams.RenderContext, viewport.Size.Width, (int)marginDist, totalBarHeight, viewport);
						// The caption shows CancellingText once the cancel callback has fired, and
						// Text otherwise.
						if (!_lighting)
							vp.DrawTextWithBounds(textPos.X, textPos.Y, IsCancelling() ? CancellingText : Text, font, viewport.Background.GetContrastColor(), viewport.Background.GetContrastColorInverted(), 1.0f, ContentAlignment.BottomRight, out textBounds);
						else
							vp.DrawTextWithBounds(textPos.X, textPos.Y, IsCancelling() ? CancellingText : Text, font,
								RenderContextUtility.ConvertColor(TextColor), RenderContextUtility.ConvertColor(TextBackgroundColor), ContentAlignment.BottomRight, RotateFlipType.Rotate180FlipX, out textBounds);
						break;
					case styleType.Circular:
						// Example at scale 1 with marginDist 10: outer radius 60 - 10 = 50, inner
						// radius 46, so the ring is lineWidth thick.
						double outerRadius = circularRadius - marginDist;
						double innerRadius = outerRadius - lineWidth;
						int textX = (int)(viewport.Size.Width - marginDist - 2);

						// The toolbar position moves the ring away from a toolbar in the
						// bottom-right corner. A vertical toolbar there shifts it and its text
						// left by one button plus gap. A horizontal toolbar there shifts it up by
						// the same amount.
						switch (viewport.lio().Position)
						{
							case ToolBar.positionType.VerticalBottomRight:
								textX -= xPosCancelButton;
								horRightMargin += pixelGap + vp.ButtonStyle.Size;
								break;
							case ToolBar.positionType.HorizontalBottomRight:
								vertDWinStdMargin += pixelGap + vp.ButtonStyle.Size;
								break;
						}
					
						tickY = (int)(vertDWinStdMargin + circularRadius);
						textPos = new Point(textX, tickY);
						// The center is (Width - horRightMargin, vertDWinStdMargin). Y grows
						// upward in this drawing, so the ring sits near the bottom-right corner.
						DrawCircular(myParams.RenderContext, new Point2D(viewport.Size.Width - horRightMargin, vertDWinStdMargin), innerRadius, outerRadius, viewport);
						if (!_lighting)
							vp.DrawTextWithBounds(textPos.X, textPos.Y, IsCancelling() ? CancellingText : Text, font, viewport.Background.GetContrastColor(), viewport.Background.GetContrastColorInverted(), 1.0f, ContentAlignment.BottomRight, out textBounds);
						else
							vp.DrawTextWithBounds(textPos.X, textPos.Y, IsCancelling() ? CancellingText : Text, font,
								RenderContextUtility.ConvertColor(TextColor), RenderContextUtility.ConvertColor(TextBackgroundColor), ContentAlignment.BottomRight, RotateFlipType.Rotate180FlipX, out textBounds);
						break;
					case styleType.Docked:
						// Docked text sits half a scaled button height from the edge, centered
						// horizontally over the full-width strip.
						tickY = (int)(vp.ButtonStyle.Size * DrawScale / 2);
						textPos = new Point(viewport.Size.Width / 2, tickY);
						DrawDocked(myParams.RenderContext, viewport.Size.Width, 0, viewport);
	                    if (!_lighting)
	                        vp.DrawTextWithBounds(textPos.X, textPos.Y, IsCancelling() ? CancellingText : Text, font, viewport.Background.GetContrastColor(), viewport.Background.GetContrastColorInverted(), 1.0f, ContentAlignment.BottomCenter, out textBounds);
	                    else
	                        vp.DrawTextWithBounds(textPos.X, textPos.Y, IsCancelling() ? CancellingText : Text, font,
								RenderContextUtility.ConvertColor(TextColor), RenderContextUtility.ConvertColor(TextBackgroundColor), ContentAlignment.BottomCenter,
	                            RotateFlipType.Rotate180FlipX, out textBounds);

						break;
					default:
						tickY = viewport.Size.Height / 8;
						textPos = new Point(viewport.Size.Width / 2, tickY);
						// The ring's radius is a quarter of the smaller viewport side, so it
						// scales with the viewport.
						double maxRadius = Math.Min(viewport.Size.Width, viewport.Size.Height) / 4d;
						double innerRadiusDefToolbar = maxRadius * 0.97;
						// Keeps the ring at least 3 pixels thick. Example: smaller side 200 gives
						// maxRadius 50 and 0.97 * 50 = 48.5, a gap of 1.5, so the inner radius
						// becomes 47. Smaller side 400 gives 100 and 97, which is left alone.
						if (maxRadius - innerRadiusDefToolbar < 3)
							innerRadiusDefToolbar = maxRadius - 3;

						double xCenter = viewport.Size.Width / 2d;
						double yCenter = viewport.Size.Height / 2d;
					
						DrawCircularWin10(myParams.RenderContext, new Point2D(xCenter, yCenter), innerRadiusDefToolbar, maxRadius, viewport);
						// Without lighting, the text has a semi-transparent contrast stroke and an
						// empty fill instead of the configured colors.
						Color strokeColor = Lighting ? RenderContextUtility.ConvertColor(TextColor) : viewport.Background.GetContrastColorSemiTransparent();
						Color fillColor = Lighting ? RenderContextUtility.ConvertColor(TextBackgroundColor) : Color.Empty;

	                    // The percent figure uses a font 3/5 of the radius, measured in pixels,
	                    // and is centered in the ring.
	                    using (var font0 = new Font(vp.Font.FontFamily, (float)(3d * maxRadius / 5d),
							FontStyle.Regular, GraphicsUnit.Pixel))
						{
							// The number shown is the stored _value with a resource string
							// appended.
							vp.DrawTextWithBounds((int)xCenter, (int)yCenter, _value + ResourceStrings.fiz(1484014432), font0, strokeColor,
								fillColor, ContentAlignment.MiddleCenter, RotateFlipType.Rotate180FlipX, out textBounds);
						}
					
						// The caption font is an eighth of the radius but never smaller than the
						// scaled viewport font size.
						float textHeight2 = (float)(maxRadius / 8);
						if (textHeight2 < textHeight)
							textHeight2 = textHeight;

						using (var font2 = new Font(vp.Font.FontFamily, textHeight2, FontStyle.Regular, GraphicsUnit.Pixel))
						{
							vp.DrawTextWithBounds(textPos.X, textPos.Y, IsCancelling() ? CancellingText : Text, font2, strokeColor,
								fillColor, ContentAlignment.MiddleCenter, RotateFlipType.Rotate180FlipX, out textBounds);
						}
					
						break;
				}

				myParams.RenderContext.PopShader();
				myParams.RenderContext.PopBlendState();
				// Only the last textBounds reaches the bounds list. In the default style that is
				// the caption, not the percent figure.
				boundsPts.AddRange(GetCornerPoints(textBounds));
			}

			htf(vp);

			// The button is laid out when a cancel callback is set, and also in design mode.
			if (cancelAction != null || vp.IsDesignMode())
			{
				if (CancelButton.Visible)
				{
                    double posX = 0;
					double posY = 0;

					// calculate distance of the control from origin of the container
					switch (StyleMode)
					{
						case styleType.Linear:
                            // Example with the linear figures above and a 32-pixel button:
                            // (int)(33 + 10 + 4 + 32) = 79, so posY is Height - 79.
                            int barHeight = (int)(totalBarHeight + marginDist + lineWidth + vp.ButtonStyle.Size);
							posX = (int)(viewport.Size.Width - CancelButton.Bounds.Width - marginDist);
							posY = viewport.Size.Height - barHeight;
							break;
						case styleType.Circular:
							posX = (int)(viewport.Size.Width - horRightMargin - vp.ButtonStyle.Size / 2d);
							posY = (int)(viewport.Size.Height - vertDWinStdMargin + CancelButton.Bounds.Height / 2d - vp.ButtonStyle.Size);
							break;
						case styleType.Docked:
							// Example: Size 32 at scale 1 gives Width - 48 - 16 = Width - 64. Size
							// / 2 is integer division here.
							posX = (int)(viewport.Size.Width - 3*vp.ButtonStyle.Size / 2d * DrawScale - vp.ButtonStyle.Size / 2);
							posY = (int)(viewport.Size.Height - 3*vp.ButtonStyle.Size / 2d * DrawScale - vp.ButtonStyle.Size / 2);
							break;
						default:
							GetCancelButtonPosition(viewport, pixelGap, vp, ref posX, ref posY);
							break;
					}

					// posX and posY are viewport coordinates and are converted to screen
					// coordinates. The button's Bounds are therefore in screen space, which is
					// where Contains tests the mouse.
					Point p11 = myParams.Viewport.ViewportToScreen(new Point((int)posX, (int)posY));
					this.CancelButton.Bounds = new Rectangle(p11.X, p11.Y, vp.ButtonStyle.Size, vp.ButtonStyle.Size);

					vp.renderContext.SetState(ButtonRasterizerState);
					vp.renderContext.SetShader(ButtonShader, null, false);

					// In the CircularWin10 style the button is neither drawn nor added to
					// boundsPts here, yet its Bounds were just set, so Contains still tests
					// against them.
					if (StyleMode != styleType.CircularWin10)
					{
						CancelButton.__nbd256bf4b334133e8e235f45(viewport, vp.renderContext, htf(), false, viewport.Size.Height);
						var bounds = CancelButton.Bounds;
						// posY is flipped by Height - posY - button height, so the button's
						// corners match the Y-up frame used by the other entries in boundsPts.
						boundsPts.AddRange(GetCornerPoints(new Rectangle((int) posX, viewport.Size.Height - (int) posY - bounds.Height, bounds.Width, bounds.Height)));
					}
				}
			}

			// Cleared last, so GetBounds trusts boundsPts until a style change or MarkBoundsDirty
			// sets the flag again.
			dirtyBounds = false;
		}

		/// <summary>
		/// Places the cancel button in a viewport corner not taken by the toolbar: x is the X and y
		/// the Y of the button, gap is the pixel gap. Positions not listed leave x and y unchanged.
		/// </summary>
		private static void GetCancelButtonPosition(Viewport viewport, int gap, ViewportLayout viewportLayout, ref double x, ref double y)
		{
			// One button width plus gap from an edge. The button therefore sits just inside the
			// viewport, sized by ButtonStyle.Size.
			int inset = gap + viewportLayout.ButtonStyle.Size;
			
            switch(viewport.lio().Position)
            {
                case ToolBar.positionType.VerticalTopRight:
                case ToolBar.positionType.VerticalMiddleRight:
                case ToolBar.positionType.HorizontalBottomCenter:
                case ToolBar.positionType.HorizontalBottomLeft:
                    // For these toolbar positions the button gets the inset x and the inset y.
                    x = viewport.Size.Width - inset;
                    y = viewport.Size.Height - inset;
                    break;
                case ToolBar.positionType.HorizontalBottomRight:
                case ToolBar.positionType.VerticalMiddleLeft:
                case ToolBar.positionType.VerticalTopLeft:
                    // x = 1 keeps the button one pixel in from the left edge.
                    x = 1;
                    y = viewport.Size.Height - inset;
                    break;
                case ToolBar.positionType.HorizontalTopRight:
                case ToolBar.positionType.VerticalBottomLeft:
                    // Both coordinates sit at the origin side, with x one pixel in.
                    x = 1;
                    y = 0;
                    break;
                case ToolBar.positionType.HorizontalTopLeft:
                case ToolBar.positionType.HorizontalTopCenter:
                case ToolBar.positionType.VerticalBottomRight:
                    x = viewport.Size.Width - inset;
                    y = 0;
                    break;
            }
		}

		/// <summary>
		/// Draws a radial progress bar.
		/// </summary>
		/// <param name="renderContext">The <see cref="RenderContextBase"/> object used to draw the progress bar.</param>
		/// <param name="center">The center of the progress bar.</param>
		/// <param name="innerRadius">The inner radius of the progress bar.</param>
		/// <param name="outerRadius">The outer radius of the progress bar.</param>
		/// <param name="viewport">The <see cref="Viewport"/> being used.</param>
		protected virtual void DrawCircular(RenderContextBase renderContext, Point2D center, double innerRadius, double outerRadius, Viewport viewport)
		{
			// The first edge of each tick points straight up (π/2). The second edge is one tick
			// step of 2π/32 further round, so one quad covers 1/32 of the ring.
			double angle = Math.PI / 2 - 2 * Math.PI / nTicksCircular;
			double cosX = Math.Cos(angle);  
			double sinX = Math.Sin(angle);

			//progress bar ticks points
            double[] prTickPoints = new double[8] { 0, outerRadius, 0, innerRadius, cosX * outerRadius,
				sinX * outerRadius, cosX * innerRadius, sinX * innerRadius};

			renderContext.PushModelView();

            renderContext.TranslateMatrixModelView(center.X, center.Y, 0);

			// One tick step in degrees: 360 / 32 = 11.25. The negative sign turns the frame the
			// same way the second tick edge was placed, so the ticks join edge to edge.
			double deltaAngle = -11.25;

            renderContext.SetColorWireframe(Color.FromArgb((int)ToolBarButton.kox, RenderContextUtility.ConvertColor(Color)), false);

			// Rounds up, so any nonzero value lights at least one tick. Example: 1% gives
			// ceil(0.32) = 1, 50% gives 16, and 100% gives all 32.
			var progressShownTicks = (int)Math.Ceiling(nTicksCircular * _value / 100.0);

			// The rotation builds up in the model-view matrix, so each tick is drawn from the same
			// points and only the frame turns.
			for (var i = 0; i < progressShownTicks; i++)
			{
				DrawProgressCircularTick(renderContext, prTickPoints);
				renderContext.RotateMatrixModelView(deltaAngle, 0, 0, 1);
			}

			// The remaining ticks keep turning from where the filled ones stopped, so filled and
			// empty ticks together make a full circle.
			renderContext.SetColorWireframe(viewport.Background.GetContrastColorSemiTransparent(), false);
			for (var i = progressShownTicks; i < nTicksCircular; i++)
			{
				DrawProgressCircularTick(renderContext, prTickPoints);                
				renderContext.RotateMatrixModelView(deltaAngle, 0, 0, 1);
			}

			// Popping restores the matrix pushed before the translation and all 32 rotations.
			renderContext.PopModelView();
			
            boundsPts.AddRange(GetCornerPoints(new Rectangle((int)(center.X - outerRadius), (int)(center.Y - outerRadius), (int)(2 * outerRadius), (int)(2 * outerRadius))));
        }

		/// <summary>
		/// Draws a radial progress bar.
		/// </summary>
		/// <param name="renderContext">The <see cref="RenderContextBase"/> object used to draw the progress bar.</param>
		/// <param name="center">The center of the progress bar.</param>
		/// <param name="innerRadius">The inner radius of the progress bar.</param>
		/// <param name="outerRadius">The outer radius of the progress bar.</param>
		/// <param name="viewport">The <see cref="Viewport"/> being used.</param>
		protected virtual void DrawCircularWin10(RenderContextBase renderContext, Point2D center, double innerRadius, double outerRadius, Viewport viewport)
		{
			// The tick count comes from the outer radius through NumberOfSegments, so a larger
			// ring can have a different number of ticks than the fixed 32 of the Circular style.
			int iTicks = devDept.Geometry.Utility.NumberOfSegments(outerRadius, Math.PI * 2, outerRadius / 1000, Math.PI / 4);
			
			double angle = Math.PI / 2 - Math.PI * 2 / iTicks;
			
			double cosX = Math.Cos(angle);
			double sinX = Math.Sin(angle);

			//progress bar ticks points
            double[] prTickPoints = new double[8] { 0, outerRadius, 0, innerRadius, cosX * outerRadius,
				sinX * outerRadius, cosX * innerRadius, sinX * innerRadius};

			renderContext.PushModelView();

            renderContext.TranslateMatrixModelView(center.X, center.Y, 0);

			// The step is in degrees, matching the radian angle 2π / iTicks used for the tick's
			// second edge.
			double deltaAngle = -360.0 / iTicks;

            renderContext.SetColorWireframe(Color.FromArgb((int)ToolBarButton.kox, RenderContextUtility.ConvertColor(Color)), false);

			// Same ceiling rule as the Circular style, applied to iTicks.
			var progressShownTicks = (int)Math.Ceiling((double)iTicks * _value / 100.0);

			for (var i = 0; i < progressShownTicks; i++)
			{
				DrawProgressCircularTick(renderContext, prTickPoints);
				renderContext.RotateMatrixModelView(deltaAngle, 0, 0, 1);
			}

			renderContext.SetColorWireframe(viewport.Background.GetContrastColorSemiTransparent(), false);
			for (var i = progressShownTicks; i < iTicks; i++)
			{
				DrawProgressCircularTick(renderContext, prTickPoints);                
				renderContext.RotateMatrixModelView(deltaAngle, 0, 0, 1);
			}

			renderContext.PopModelView();
			
            boundsPts.AddRange(GetCornerPoints(new Rectangle((int)(center.X - outerRadius), (int)(center.Y - outerRadius), (int)(2 * outerRadius), (int)(2 * outerRadius))));
        }

		/// <summary>
		/// Draws a tick of the radial progress bar.
		/// </summary>
		/// <param name="context">The <see cref="RenderContextBase"/> used to draw the tick.</param>
		/// <param name="tickPoints">
		/// Sequence of points of the tick being drawn:
		/// <list type="bullet">
		/// <item><description>points[0], points[1] -> x and y coordinate of the first point of the outer radius</description></item>
		/// <item><description>points[2], points[3] -> x and y coordinate of the first point of the inner radius</description></item>
		/// <item><description>points[4], points[5] -> x and y coordinate of the second point of the outer radius</description></item>
		/// <item><description>points[6], points[7] -> x and y coordinate of the second point of the inner radius</description></item>
		/// </list>
		/// </param>
		protected void DrawProgressCircularTick(RenderContextBase context, double[] tickPoints)
		{
			// The points go in the order outer, inner, outer, inner, so the strip forms one quad
			// between the two radial edges. Every vertex takes the Z axis as its normal.
			context.DrawQuadStrip(new Point3D[] {
				new Point3D(tickPoints[0], tickPoints[1]),           
				new Point3D(tickPoints[2], tickPoints[3]),
				new Point3D(tickPoints[4], tickPoints[5]),
				new Point3D(tickPoints[6], tickPoints[7])
			},
            new Vector3D[] { Vector3D.AxisZ, Vector3D.AxisZ, Vector3D.AxisZ, Vector3D.AxisZ }
			);
		}

		/// <summary>
		/// Draws a progress bar with a linear fill from left to right.
		/// </summary>
		/// <param name="renderContext">The <see cref="RenderContextBase"/> object used to draw the progress bar.</param>
		/// <param name="width">The width of the progress bar.</param>
		/// <param name="margin">The margin of the progress bar.</param>
		/// <param name="ybase">The base Y coordinate of the progress bar.</param>
		/// <param name="viewport">The <see cref="Viewport"/> being used.</param>
		protected virtual void DrawLinear(RenderContextBase renderContext, int width, int margin, int ybase, Viewport viewport)
		{
			// The bar takes a third of the width and ends margin pixels from the right edge.
			// Example: width 900 and margin 10 give a 300-pixel bar starting at x = 590.
			int progressBarWidth = width / 3;
			int xBase = width - progressBarWidth - margin;
			int yBase = ybase;
			int progressBarHeight = (int)(4 * DrawScale);

			renderContext.SetColorWireframe(Color.FromArgb((int)ToolBarButton.kox, RenderContextUtility.ConvertColor(Color)), false);

			// The filled part is value * width / 100 in floating point. Example: 40% of 300 is
			// 120, drawn from 590, and the empty part covers the remaining 180 from 710.
			drawProgressTick(renderContext, xBase, yBase, (_value * progressBarWidth / 100.0), progressBarHeight);
			renderContext.SetColorWireframe(viewport.Background.GetContrastColorSemiTransparent(), false);

			drawProgressTick(renderContext, xBase + (_value * progressBarWidth / 100.0), yBase, progressBarWidth - (_value * progressBarWidth / 100.0), progressBarHeight);

            boundsPts.AddRange(GetCornerPoints(new Rectangle(xBase, yBase, progressBarWidth, progressBarHeight)));
        }

		/// <summary>
		/// Draws a progress bar with a linear fill from left to right docked to the bottom of the viewport.
		/// </summary>
		/// <param name="renderContext">The <see cref="RenderContextBase"/> object used to draw the progress bar.</param>
		/// <param name="width">The width of the progress bar.</param>
		/// <param name="offsetFromBottom">The margin of the progress bar.</param>
		/// <param name="viewport">The <see cref="Viewport"/> being used.</param>
		protected virtual void DrawDocked(RenderContextBase renderContext, int width, int offsetFromBottom, Viewport viewport)
		{
			int progressBarWidth = width;
			// Five scaled pixels tall, spanning the whole viewport width from x = 0.
			int progressBarHeight = (int)(5 * DrawScale);

			renderContext.SetColorWireframe(Color.FromArgb((int)ToolBarButton.kox, RenderContextUtility.ConvertColor(Color)), false);

			drawProgressTick(renderContext, 0, offsetFromBottom, (_value * progressBarWidth / 100.0), progressBarHeight);
			renderContext.SetColorWireframe(viewport.Background.GetContrastColorSemiTransparent(), false);

			drawProgressTick(renderContext, 0 + (_value * progressBarWidth / 100.0), offsetFromBottom, progressBarWidth - (_value * progressBarWidth / 100.0), progressBarHeight);

            // The bounds rectangle starts at Y 0 regardless of offsetFromBottom. Draw always
            // passes 0 for that offset.
            boundsPts.AddRange(GetCornerPoints(new Rectangle(0, 0, progressBarWidth, progressBarHeight)));
        }

        protected void drawProgressTick(RenderContextBase context, double x, double y, double width, double height)
        {
            context.DrawQuad(new RectangleF((float)x, (float)y, (float)width, (float)height), 1.0f);
        }

        #endregion Drawing

        #region Private constants

        /// <summary>
        /// Tick count of the Circular style. HighestNumberOfTicks exposes it.
        /// </summary>
        protected const int nTicksCircular = 32;
        protected const int nTicksLinear = 20;

        /// <summary>
        /// Draw sets the text blend state and shader before drawing captions, and sets the button
        /// rasterizer state and shader before drawing the button.
        /// </summary>
        const blendStateType TextBlendState = (blendStateType)1343;
        const shaderType TextShader = (shaderType)3;
        const rasterizerStateType ButtonRasterizerState = (rasterizerStateType)32;
        const shaderType ButtonShader = (shaderType)8;

        #endregion Private constants

        #region Private fields

        /// <summary>
        /// Holds a percent from 0 to 100 once it has passed through the Value setter. The drawing
        /// methods read this field directly.
        /// </summary>
        private int _value;
        /// <summary>
        /// Set when StyleMode changes or MarkBoundsDirty is called, and cleared at the end of Draw.
        /// </summary>
        bool dirtyBounds;

        private styleType _styleMode;

        bool active;
        /// <summary>
        /// Called by HandleMouseUp when a press on the cancel button is released inside it.
        /// </summary>
        CancelCallback cancelAction;
        /// <summary>
        /// When true, every style draws CancellingText instead of Text.
        /// </summary>
        bool showCancel;

        int viewportIndex;

        ToolBarButton _cancelButton;
        Color _color;
        Color _textColor, _textBackgroundColor;

        /// <summary>
        /// Progress bar style.
        /// </summary>
        public enum styleType
        {            
            Linear,
            Circular,
            Docked,            
            CircularWin10
        }

        #endregion Private fields

        #region default
        
		static styleType defaultValueStyleMode() { return styleType.CircularWin10; }
		static int defaultValueValue() { return 0; }
		static string defaultValueText() { return ResourceStrings.fiz(1484014403); }
		static Color defaultValueTextColor() { return Color.Black; }
		static Color defaultValueTextBackgroundColor() { return Color.Transparent; }
		internal static Color DefaultColor() { return Color.Green; }
		static double defaultValueDrawScale() { return 1.0; }
		static bool defaultValueVisible() { return true; }
		static string defaultValueCancellingText() { return ResourceStrings.fiz(1484014452); }
		/// <summary>
		/// Filled by Draw with pairs of opposite corners, one pair per shape, caption and button.
		/// GetBounds reduces it to a single rectangle.
		/// </summary>
		List<Point2D> boundsPts = new List<Point2D>();

		#endregion

		/// <summary>
		/// Given its default here as well, so the value is set before any constructor body runs.
		/// </summary>
		bool _visible = defaultValueVisible();

		/// <summary>
		/// Returns the Rectangle structure that bounds this UI element.
		/// </summary>
		/// <param name="viewport">The viewport of this UI element.</param>
		/// <returns>A rectangle containing the bounds of this UI element.</returns>
		public override Rectangle GetBounds(Viewport viewport)
        {
            // A viewport other than the assigned one gets an empty rectangle, matching Draw, which
            // skips such viewports.
            if (viewport != viewport.ViewportLayout.Viewports[ViewportIndex])
                return Rectangle.Empty;

            // A full Draw pass regenerates the points when none exist yet or the layout has
            // changed.
            if (boundsPts.Count == 0 || dirtyBounds)
                RecomputeBounds(viewport);

            Point2D min = Point2D.MaxValue;
            Point2D max = Point2D.MinValue;

            devDept.Geometry.Utility.UpdateMinMax<Point2D>(new Identity(), boundsPts, boundsPts.Count, min, max);

            // The points are in a Y-up viewport frame. Y is flipped through Size.Height - max.Y
            // and offset by the viewport's location to give a rectangle in layout space.
            return new Rectangle(viewport.Location.X + (int)min.X, (int)(viewport.Location.Y + viewport.Size.Height - max.Y),
                (int)(max.X - min.X), (int)(max.Y - min.Y));            
        }

		private void RecomputeBounds(Viewport viewport)
        {
            // Only the viewport and render context are set on these params before Draw runs.
            var myParams = new ViewportLayout.DrawSceneParams()
            {
                Viewport = viewport,
                RenderContext = viewport.ViewportLayout.renderContext
            };

            Draw(myParams);
        }

		public override void Update(IUserInterfaceElement another)
		{
			// The argument is cast directly to ProgressBar, so passing any other element type
			// throws InvalidCastException.
			var another2 = (ProgressBar) another;
			// As in the clone constructor, this bar gets its own copy of a cancel button.
            this.Initialize(another2.StyleMode, another2._value, another2.Text, another2._textColor,
			another2._textBackgroundColor, another2._color, another2.DrawScale, another2.Visible, 
			OwnCancelButton(another2.CancelButton), another2.Lighting);
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public int ViewportIndex
		{
            get => viewportIndex;
		}

		internal void SetViewportIndex(int index)
		{
			// Nothing happens when the index is unchanged.
			if (index != viewportIndex)
			{
				viewportIndex = index;
			}
		}

        internal void DoNothing()
        {
            
        }

		public virtual object Clone()
		{
			// Goes through the clone constructor. All visual settings are copied, but
			// CancellingText reverts to its default.
			return new ProgressBar(this);
		}

        internal override bool HandleMouseMove(ViewportLayout viewportLayout, MouseEventArgs e)
        {
            // Nothing is handled while the button is unavailable, and the method then returns
            // false.
            if (IsCancelButtonUnavailable())
                return false;

            bool notHandled = false;

            bool inbounds = Contains(e.Location);
			// The cursor manager is notified once before the hover state changes and once again
			// after.
			cursorManager.mac(viewportLayout, inbounds, out _);

			if (inbounds)
            {
                Hover(viewportLayout, CancelButton);
                // Despite its name, notHandled records that a hover change happened and a repaint
                // is needed.
                notHandled = true;
            }
            else if (CancelButton.GetState() == ToolBarButton.ToolBarButtonState.Hovered)
            {
                // The pointer has left a hovered button, so its hover state is cleared.
                CancelButton.kpe(false);
                notHandled = true;
            }

            cursorManager.mac(viewportLayout, inbounds);

            // Uses the non-short-circuit &, but both operands are plain booleans, so the result
            // matches &&.
            if (! viewportLayout.isBoundingBoxVisible & notHandled)
                Repaint(viewportLayout);

            return inbounds;
        }

        public override bool Contains(Point mousePos)
        {
            // All four conditions must hold, so an inactive or hidden bar never captures the
            // mouse.
            return Visible && IsActive() && !IsCancelButtonUnavailable() && CancelButton.Contains(mousePos);
        }

        internal bool HandleMouseDown(ViewportLayout viewportLayout, MouseEventArgs e)
        {
            if (e.Button != MouseButtons.Left)
                return false;

            // Mouse-down is ignored entirely when viewportLayout.lwv() is true, before the base handler runs.
            if (viewportLayout.lwv())
                return false;

			// The base handler runs before the availability check, so it sees every left-button
			// press that gets past lwv.
			OnMouseDown( viewportLayout, e );

            if (IsCancelButtonUnavailable())
                return false;

            if (Contains(e.Location))
            {
                // Only marks the button pushed. The cancel action waits for HandleMouseUp, so a
                // press alone changes nothing.
                CancelButton.SetPushed();
                Repaint(viewportLayout);
                return true;
            }
            else
                return false;
        }
        
        bool IsCancelButtonUnavailable()
        {
            // The button counts as unavailable when htf() is true or the button is hidden.
            return htf() || !CancelButton.Visible || CancelButton == null;
        }

        internal bool IsCancelling()
        {
            return showCancel;
        }

        internal void SetCancelling(bool cancelling)
        {
            showCancel = cancelling;
        }
        
        internal bool HandleMouseUp(ViewportLayout viewportLayout, MouseEventArgs e)
        {
            if (e.Button != MouseButtons.Left)
                return false;

            if (IsCancelButtonUnavailable())
                return false;

			// Cancelling takes both a press inside the button and a release inside it. A release
			// elsewhere resets the button without calling the callback.
			if ( CancelButton.GetState() == ToolBarButton.ToolBarButtonState.Pushed && Contains(e.Location))
            {
                cancelAction();
                // Set after the callback returns, so the repaint below already shows
                // CancellingText.
                SetCancelling(true);
                Repaint(viewportLayout);
                return true;
            }
            else
            {
                CancelButton.ResetState();
                return false;
            }
        }

        internal override void UpdateTextures(ViewportLayout viewportLayout, Viewport viewport)
        {
            // Without a render context there is nothing to build, and the button keeps its current
            // textures.
            if (viewportLayout.renderContext == null)
                return;

            var val = viewportLayout.ButtonStyle;
			
            CancelButton.kpu();
            var width = val.Size;
            var height = val.Size;
            
            // Texture width and height are adjusted by MakePowerOfTwoBigger. The button itself is
            // still created at ButtonStyle.Size.
            TextureBase.MakePowerOfTwoBigger(viewportLayout.renderContext, ref width);
            TextureBase.MakePowerOfTwoBigger(viewportLayout.renderContext, ref height);
            
            System.Drawing.Drawing2D.GraphicsPath path;
            // Only the Circular style gets an elliptical button outline. Every other style,
            // CircularWin10 included, gets a rectangle with all four corners rounded by
            // CornerRadius.
            if (_styleMode == styleType.Circular)
            {
                path = new System.Drawing.Drawing2D.GraphicsPath();
                path.AddEllipse(0, 0, width, height);
            }
            else
                path = ToolBar.knq(new RectangleF(0, 0, width, height), (float)val.CornerRadius,
                    (float)val.CornerRadius, (float)val.CornerRadius, (float)val.CornerRadius);

            CancelButton.CreateTextures(viewportLayout.renderContext, viewportLayout, path, null, val.Size, val.Size,
                width, height, RenderContextUtility.ConvertColor(val.HighlightColor));
        }

		#region Collision detection for context menu

		private Point2D[] GetCornerPoints(Rectangle rectangle)
		{
			// Returns two opposite corners, (Left, Bottom) and (Right, Top). Their minimum and
			// maximum span the whole rectangle, which is all GetBounds needs.
			return new[]{new Point2D(rectangle.Left, rectangle.Bottom), new Point2D(rectangle.Right, rectangle.Top)};
		}
		#endregion
	}
}
