/*
 * Renders one viewport's 3D scene and its screen-space user interface layer. Draw3D sets up the
 * world, lights, shaders, camera and frustum, draws the model as shadow or colour, adds an
 * optional accurate-transparency pass, then draws scene content and the bounding box. DrawScene
 * draws the origin symbol, object manipulator, view cube and 2D navigation icon, then switches to
 * an orthographic projection for the rotate point, selection box, badges, decorations and overlay.
 * Both work on the shared renderContext, so push/pop pairs of shader, blend, depth-stencil,
 * rasterizer and model-view state bracket sub-steps and must stay balanced. Text and digit
 * overlays are rasterised to bitmaps, trimmed by scanning raw 32bpp ARGB pixels, and uploaded as
 * textures or a TextureMosaic.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using devDept.Diagnostic;
using devDept.Graphics;
using Entity = devDept.Velsadex.Entities.Entity;
using Point3D = devDept.Geometry.Point3D;

namespace devDept.Velsadex
{

	#region ViewportLayout Class
	public partial class ViewportLayout : ViewportLayoutBase
	{
		

		/// <summary>
		/// Draws the user interface elements and the overlay content of the <see cref="DrawSceneParams.Viewport"/>.
		/// </summary>
		internal void DrawScene(DrawSceneParams myParams)
		{
			// A null viewport makes the whole call a no-op, before any render state is touched.
			Viewport myViewport = myParams.Viewport;

			if (myViewport == null) { return; }

            // Shader parameters are filled in only when the caller left them null and the context
            // supports shaders, so later steps that read myParams.ShaderParams receive defaults.
            if (myParams.ShaderParams == null && renderContext.ShadersSupported){ myParams.ShaderParams = GetDefaultShaderParams(myParams);}

            // DrawForPicking holds whether this is the active viewport. It is passed both to
            // projection setup and to every Drawable check, so elements meant only for the active
            // viewport are filtered by it.
            bool DrawForPicking = myParams.IsActiveViewport();

            myViewport.SetupViewportProjection(true, DrawForPicking, 0, 0.001f);

            myParams.RenderContext.SetLineSize(1f, false, false);

            myParams.RenderContext.SetState(rasterizerStateType.TwoSidedRendering);

            // An empty ZoomRect means a full-viewport draw. When a zoom region is set, the
            // manipulator and view cube are drawn only if DrawAllUIElements requests them.
            bool drawAllItems = myParams.ZoomRect.IsEmpty;

            // World setup is skipped entirely unless the origin symbol is visible, the manipulator
            // is visible, or the last selection added at least one item.
            if ((myViewport.OriginSymbol != null && myViewport.OriginSymbol.Visible)
                || ((ObjectManipulator.Visible || lastSelectionArgs.AddedItems.Count > 0)))
            {
                // The world is set up with a Center eye position and ignoreLockTarget true, unlike
                // Draw3D, which uses the params' eye position and keeps the lock target.
                SetupWorld(myViewport, false, myParams.ZoomRect, CameraEyePosType.Center, true);

                DrawOnScreenSetup(myViewport);

                if (myViewport.OriginSymbol != null && myViewport.OriginSymbol.Visible) //Draw WorldOrigin
                {
                    // CameraEyePos is overwritten in myParams itself, so the Center value stays in
                    // effect for anything that reads the params afterwards.
                    myParams.CameraEyePos = CameraEyePosType.Center;

                    myViewport.OriginSymbol.DrawInternal(myParams);
                }

                if (ObjectManipulator.Visible && (drawAllItems || myParams.DrawAllUIElements) && ObjectManipulator.Drawable(DrawForPicking, this.hasFocus))
                {
                    // Shader parameters are reset to defaults before the manipulator preview,
                    // because earlier steps may have replaced them.
                    myParams.ShaderParams = GetDefaultShaderParams(myParams);

                    DrawPreview(new PreviewDrawDelegate(ObjectManipulator.DrawWithPreview), myParams);
                }
            }

            if (myViewport.ViewCubeIcon != null && myViewport.ViewCubeIcon.Visible && myViewport.ViewCubeIcon.Drawable(DrawForPicking, this.hasFocus) && (drawAllItems || myParams.DrawAllUIElements))
            {
                myViewport.ViewCubeIcon.DrawInternal(myParams);

                // The view cube changes projection state, so the viewport projection is set up
                // again with the same arguments as at the start, before the next icon draws.
                myViewport.SetupViewportProjection(true, DrawForPicking, 0, 0.001f);
            }

            if (myViewport.Navigation2DIcon != null && myViewport.Navigation2DIcon.Visible)
            {
                myViewport.Navigation2DIcon.DrawInternal(myParams);
            }

            // Everything after this point is drawn in screen space. The projection uses the client
            // height and the zoom region.
            myViewport.SetupOrtho(GetClientHeight(), myParams.ZoomRect); //Draw the overlay content using an orthographic projection

            // The rotate point is drawn only in the active viewport, while in Rotate mode with the
            // mouse moving. Its texture is created on first use and reused afterwards.
            if (ReferenceEquals(myViewport, Viewports[ActiveViewport]) && actionMode == actionType.Rotate && Moving)
            {
                if (nullTexture == null)
                    CreatePreviewTexture();

                myViewport.DrawRotatePoint(renderContext, myParams.ShaderParams, nullTexture);
            }

            // The selection box is drawn unlit with a uniform solid colour shader and the default
            // depth state.
            renderContext.SetLighting(false);
            renderContext.SetShader(shaderType.SolidColorUniform, null, false);
            renderContext.SetState(depthStencilStateType.Default);

            // The box is drawn only in the active viewport and only while a box selection is in
            // progress, from the mouse-down position to the last mouse position.
            if (boxSelectionActive && DrawForPicking)
            {
                myViewport.DrawSelectionBox(renderContext, myViewport, SelectionBoxColors, myViewport.Size.Height, actionMode, mouseDownPosition, lastMousePosition);
            }

            renderContext.SetState(depthStencilStateType.Default);
            // The textured shader set here is the one the badges and decorations below expect.
            renderContext.SetShader(shaderType.ModelViewProjectionTexture, null, false);

            // Badges appear only on the main pass of the active viewport. The diagnostic badge
            // takes priority over the frame-rate badge when diagnostic info is displayed and
            // either tracing or back-buffer capture is on.
            if (myParams.IsMainPass)
            {
                if(DrawForPicking)
                {
                    if (Logger.Instance.DisplayDiagnosticInfo && (Logger.Instance.TraceLevel != Diagnostic.TraceLevel.None || Logger.Instance.CaptureBackbufferImages))
                        DrawActiveViewportBadge(myParams);
                    else if (isHiddenLinesEnabled)
                        DrawFrameRateBadge(myParams);
                }
            }

			DrawViewportDecorations(myParams, DrawForPicking);

            myViewport.DrawOverlay(myParams.DrawScale, myParams.ZoomRect, DrawForPicking);

			MagnifyingGlass.DrawKeyboardInput(this, myParams);

            // Depth testing is left off at exit only when ShouldDisableDepthTest says so;
            // otherwise the Default depth state set above remains.
            if (ShouldDisableDepthTest())
                renderContext.SetState(depthStencilStateType.NoDepthTest);
		}

        private void CreatePreviewTexture()
        {
            // The texture is cached in nullTexture by the caller's null check, so it is created
            // once. It uses nearest filtering for both minification and magnification.
            nullTexture = renderContext.CreateTexture2D(StepTranslatorResources.GetBitmap03(), textureFilteringFunctionType.Nearest, textureFilteringFunctionType.Nearest, true, false, true, true);
        }

        /// <summary>
        /// Draws the fps value as a row of environmentMosaic tiles near the top-left corner.
        /// HUDAlign turns the anchor point into a drawing position using the size of tile 0 and
        /// TopLeft alignment.
        /// </summary>
        private void DrawFrameRateBadge(ViewportLayout.DrawSceneParams myParams)
        {
            const float offset = 10;

            var vSize = myParams.Viewport.Size;

            // The anchor is 10 units in from the left and at Height - 10 vertically. For example,
            // a 600-high viewport gives (10, 590).
            var point = new PointF(offset, vSize.Height - offset);

            HUDAlign(renderContext, point.X, point.Y, (int)environmentMosaic.imagesSize[0].Width, (int)environmentMosaic.imagesSize[0].Height, ContentAlignment.TopLeft,
                                              out float x, out float y);
            point = new PointF(x, y);

            // XOR texture blending is switched on only for this draw and switched off again at the
            // end.
            renderContext.EnableXORForTexture(true, myParams.ShaderParams);

            // The tile list is built as tile 0 first, then the digit tiles shifted by 2, then tile
            // 1 last. For example, if GetTextureByChar returns index 5, tile 7 is drawn.
            var triangleNumberList = new List<int>(12);
            triangleNumberList.Add(0);
            var firstElementPosition = 2;
            var fpsDrawList = Entity.GetTextureByChar((int)fps);
            for (int i = 0; i < fpsDrawList.Length; i++)
            {
                fpsDrawList[i] += firstElementPosition;
            }
            triangleNumberList.AddRange(fpsDrawList);
            // firstElementPosition - 1 equals 1, so tile 1 closes the sequence.
            triangleNumberList.Add(firstElementPosition - 1);

            // The point is passed by ref, so Draw may move it while it lays out the tiles.
            environmentMosaic.Draw(renderContext, triangleNumberList.ToArray(), ref point, false);

            renderContext.EnableXORForTexture(false, myParams.ShaderParams);
        }

        /// <summary>
        /// Draws the active viewport's index as shadowMosaic tiles at the same corner anchor. Tiles
        /// 0, 1 and 2 are drawn first, and every index from GetTextureByChar is shifted by 3.
        /// </summary>
        private void DrawActiveViewportBadge(ViewportLayout.DrawSceneParams myParams)
        {
            const float offset = 10;

            var vSize = myParams.Viewport.Size;

            var point = new PointF(offset, vSize.Height - offset);

            HUDAlign(renderContext, point.X, point.Y, (int)shadowMosaic.imagesSize[0].Width, (int)shadowMosaic.imagesSize[0].Height, ContentAlignment.TopLeft,
                                              out float x, out float y);
            point = new PointF(x, y);

            renderContext.EnableXORForTexture(true, myParams.ShaderParams);
            // The per-frame constant buffer is updated here before drawing. The frame-rate badge
            // does not do this.
            renderContext.UpdateConstantBufferPerFrame(myParams.ShaderParams);
            // The initial capacity of 2 is only a hint; the list grows to hold the three fixed
            // tiles and the digits.
            var triangleNumberList = new List<int>(2);
            triangleNumberList.Add(0);
            triangleNumberList.Add(1);
            triangleNumberList.Add(2);
            var firstElementPosition = 3;
            var fpsDrawList = Entity.GetTextureByChar(ActiveViewport);
            for (int i = 0; i < fpsDrawList.Length; i++)
            {
                fpsDrawList[i] += firstElementPosition;
            }
            triangleNumberList.AddRange(fpsDrawList);

            shadowMosaic.Draw(renderContext, triangleNumberList.ToArray(), ref point, false);

            renderContext.EnableXORForTexture(false, myParams.ShaderParams);
        }

        internal bool IsExcludedElement(IUserInterfaceElement elem, object myParams)
        {
            // Returns true for a null element, for any Viewport, and when elem is the very object
            // passed as myParams.
            return (elem == null ||
                    elem is Viewport ||
                    ReferenceEquals(myParams, elem));
        }

		/// <summary>
		/// Called after the entire scene is drawn. Overriding this method allows you to add additional content to scene on top of other entities.
		/// </summary>
		/// <param name="data">Overlay drawing data.</param>
		protected virtual void DrawOverlay(DrawSceneParams data)
		{
		}

        private void DrawStencilQuad(Rectangle viewport)
        {
            // The quad is drawn with the default depth state after the stencil is prepared. The
            // state then switches to no depth, no stencil, and no depth write, and stencil
            // comparison is turned on for the draws that follow.
            renderContext.PrepareStencilForDrawing();

            renderContext.SetState(depthStencilStateType.Default);
            renderContext.DrawQuad(viewport);
            renderContext.SetState(depthStencilStateType.NoDepthNoStencilRenderingWithoutDepthWrite);

            renderContext.EnableStencilCompare();
        }

		private void DrawOverlayGuides(DrawParams extData, int width, int height)
		{
			// Guides are drawn when not in design mode and global drawing is disabled, or when in
			// design mode and not unlocked at design time.
			if ((!designMode && !isGlobalDrawingEnabled) || (designMode && !IsUnlockedAtDesignTime))
			{
                // Blend and depth-stencil state are pushed first and popped in reverse order, so
                // the caller's state comes back unchanged.
                renderContext.PushBlendState();
                renderContext.PushDepthStencilState();
                renderContext.SetState(blendStateType.Default);
                renderContext.SetState(depthStencilStateType.Default);

                DrawAxisGuides(extData, width, height);
                DrawGridLines(width, height);

                renderContext.PopDepthStencilState();
                renderContext.PopBlendState();
            }
		}

		private void DrawViewportExtras(DrawSceneParams myParams, bool isActiveViewport)
		{
			Viewport viewport = myParams.Viewport;

			// Order matters here: projection first, then the bounding box screen projection and
			// label positions from the same ViewFrame, then labels, legends and vertex indices.
			viewport.SetupViewportProjection(0f, 0.001f);

			BoundingBox.ComputeScreenProjection(renderContext, viewport.Camera.GetModelViewProjectionMatrix(false), myParams.ViewFrame);

			viewport.ComputeLabelsScreenPositions(myParams.ViewFrame);

			if (BoundingBox.Visible)
				BoundingBox.DrawLabel(myParams);

			// Multisampling is turned off only while labels draw and turned back on afterward.
			// Both checks use the same condition, so the state is restored exactly when it was
			// changed.
			if (controlData.isFsaaAvailable && AntiAliasing)
				renderContext.EnableMultisample(false);

			renderContext.SetLineSize(1f, false, false);

			viewport.DrawLabels(renderContext);

			if (controlData.isFsaaAvailable && AntiAliasing)
				renderContext.EnableMultisample(true);

			foreach (Legend legend in viewport.Legends)
			{
				// A legend draws only when both its Drawable check for this viewport and focus and
				// its Visible flag are true.
				if (legend.Drawable(isActiveViewport, hasFocus) && legend.Visible)
					legend.Draw(this, viewport);
			}

			if (viewport.ShowVertexIndices)
			{
				// The layout's own entity list is put into the params, so DrawVertexIndices
				// iterates every entity here, not only the visible ones.
				myParams.Entities = this.Entities;
				DrawVertexIndices(myParams);
			}
		}

		/// <summary>
		/// Draws the vertex indices of the entities on screen.
		/// </summary>
		/// <param name="mySceneParams">Scene drawing data.</param>
		protected virtual void DrawVertexIndices(DrawSceneParams mySceneParams)
		{
			// The digit mosaic is built on first use and reused afterwards.
			if (overlayMosaic == null)
				CreateDigitMosaic();

			renderContext.SetShader(shaderType.ModelViewProjectionTexture, null, false);
			renderContext.EnableXORForTexture(true, mySceneParams.ShaderParams);
			renderContext.PushDepthStencilState();
			// Indices are drawn with no depth test and no depth write. The previous depth-stencil
			// state is pushed here and popped after the buffered draw is flushed.
			renderContext.SetState(depthStencilStateType.NoDepthTestWithoutWrite);

			int[] viewFrame = mySceneParams.ViewFrame;

			// In wireframe mode no depth values are read and the clipping bounds are all zero.
			// Every other mode reads the depth buffer so that DrawOnScreen can compare against it.
			if (mySceneParams.Viewport.displayMode == displayType.Wireframe)
			{
				DrawOnScreenParams wireParams = new DrawOnScreenParams(renderContext, mySceneParams.Viewport.Camera, null, 0, viewFrame, overlayMosaic, 0, 0, 0, 0);

				for (int i = 0; i < mySceneParams.Entities.Count; i++)
				{
					Entity entity = mySceneParams.Entities[i];

					if (entity.ShowIndices)
						entity.DrawOnScreenWireframe(wireParams);
				}
			}
			else
			{
				int depthWidth;
				short[] depthValues = renderContext.ReadDepthValues(viewFrame, out depthWidth);

				// The margin is half the vertex index size, rounded up, so labels stay inside the
				// frame. For example, a size of 9 gives 5, and the bounds run from 5 to
				// viewFrame[2] - 5 and from 5 to viewFrame[3] - 5.
				int margin = (int)Math.Ceiling(Viewport.VertexIndexSize / 2d);

				DrawOnScreenParams screenParams = new DrawOnScreenParams(renderContext, mySceneParams.Viewport.Camera, depthValues, depthWidth, viewFrame, overlayMosaic,
					margin, viewFrame[2] - margin, margin, viewFrame[3] - margin);

				for (int i = 0; i < mySceneParams.Entities.Count; i++)
				{
					Entity entity = mySceneParams.Entities[i];

					if (entity.ShowIndices)
						entity.DrawOnScreen(screenParams);
				}
			}

			// Buffered index draws are flushed before the depth state is popped and XOR is
			// disabled, so they still render under the no-depth-test state.
			renderContext.DrawCurrentBuffer();
			renderContext.PopDepthStencilState();
			renderContext.EnableXORForTexture(false, mySceneParams.ShaderParams);
		}

		private void CreateDigitMosaic()
		{
			// Digits 0–9 are rendered as white text on an empty background, flipped with
			// Rotate180FlipX, and trimmed of fully transparent side columns. Tile i of the mosaic
			// is digit i.
			System.Drawing.Bitmap[] digits = new System.Drawing.Bitmap[10];

			using (System.Drawing.Font font = new System.Drawing.Font(ResourceStrings.GetString(1484096125), 8.25f))
			{
				for (int i = 0; i < 10; i++)
				{
					digits[i] = MakeImageInternal(i.ToString(), font, System.Drawing.Color.White, System.Drawing.Color.Empty, IntPtr.Zero, System.Drawing.RotateFlipType.Rotate180FlipX, true, false, default(System.Drawing.Color));
					TrimBitmapSides(ref digits[i], System.Drawing.Color.FromArgb(0, System.Drawing.Color.Black));
				}
			}

			// The mosaic is built from the ten bitmaps with the arguments 2 and 5. The bitmaps are
			// disposed once the mosaic exists.
			overlayMosaic = new TextureMosaic(renderContext, 2, 5, digits);

			for (int i = 0; i < 10; i++)
				digits[i].Dispose();
		}

		private void DrawViewportDecorations(DrawSceneParams myParams, bool isActiveViewport)
		{
			// Blend state is Default on entry and NoBlend on exit, whichever branches run.
			renderContext.SetState(blendStateType.Default);

			Viewport viewport = myParams.Viewport;

			// Extras, origin symbol labels and coordinate system icon labels are drawn only for a
			// full-viewport draw, not when a zoom region is set.
			if (myParams.ZoomRect.IsEmpty)
			{
				DrawViewportExtras(myParams, isActiveViewport);

				renderContext.SetShader(shaderType.ModelViewProjectionTexture, null, false);

				if (viewport.OriginSymbol != null && viewport.OriginSymbol.Visible)
				{
					viewport.OriginSymbol.ComputeLabelPositions(myParams);
					viewport.OriginSymbol.DrawLabels(myParams.RenderContext);
				}

				if (viewport.CoordinateSystemIcon != null && viewport.CoordinateSystemIcon.Visible)
				{
					viewport.CoordinateSystemIcon.ComputeLabelPositions(myParams);
					viewport.CoordinateSystemIcon.DrawLabels(myParams);
				}
			}

			// The progress bar and toolbars are drawn on main or overlay passes, or when
			// DrawAllUIElements is set.
			if (myParams.IsMainPass || myParams.IsOverlayPass || myParams.DrawAllUIElements)
			{
				if (progressBar.IsActive())
					progressBar.Draw(myParams);

				foreach (ToolBar toolBar in viewport.ToolBars)
				{
					if (toolBar.Visible && toolBar.Drawable(isActiveViewport, hasFocus))
						toolBar.Draw(myParams);
				}
			}

			renderContext.SetState(blendStateType.NoBlend);
		}

		private void DrawBorderAndCorners(System.Drawing.Graphics graphics)
		{
			int radius = borderSettings.CornerRadius;

			// Nothing is drawn when the control is docked to Fill, not even the border.
			if (Dock == System.Windows.Forms.DockStyle.Fill)
				return;

			if (borderSettings.Visible)
			{
				using (System.Drawing.Pen pen = new System.Drawing.Pen(devDept.Graphics.RenderContextUtility.ConvertColor(ViewportBorder.Color)))
				{
					// The rectangle spans width - 1 by height - 1, so its right and bottom edges
					// fall on the last visible pixels.
					graphics.DrawRectangle(pen, 0, 0, GetClientWidth() - 1, GetClientHeight() - 1);
				}
			}

			// With a positive corner radius, four corner images are placed: frontBuffer at the
			// top-left, selectionBuffer at the top-right, pickBuffer at the bottom-right and
			// overlayBuffer at the bottom-left. Each is offset by radius from the far edges.
			if (radius > 0)
			{
				if (frontBuffer != null)
					graphics.DrawImage(frontBuffer, 0, 0);

				if (selectionBuffer != null)
					graphics.DrawImage(selectionBuffer, GetClientWidth() - radius, 0);

				if (pickBuffer != null)
					graphics.DrawImage(pickBuffer, GetClientWidth() - radius, GetClientHeight() - radius);

				if (overlayBuffer != null)
					graphics.DrawImage(overlayBuffer, 0, GetClientHeight() - radius);
			}
		}

		private void DrawAxisGuides(DrawParams extData, int width, int height)
		{
            // Rasterizer state is pushed before switching to no culling with antialiased lines.
            renderContext.PushRasterizerState();

            renderContext.SetState(rasterizerStateType.NoCullingAndAntialiasedLines);

            renderContext.EnableXORForTexture(true, extData.ShaderParams);

            System.Drawing.SizeF scalingLevel = devDept.Geometry.Utility.GetScalingLevel();
            // The x value centres a span of 204 scaled units, and y sits half of 16 scaled units
            // above the middle, plus 8. For example, at 800×600 and scale 1, x = 400 - 102 = 298
            // and y = 300 - 8 + 8 = 300.
            float x = width / 2 - 204f * scalingLevel.Width / 2f;
            float y = height / 2 - 16f * scalingLevel.Height / 2f + 8f * scalingLevel.Height;

            ShaderParameters myParams = extData.ShaderParams;

            if(myParams != null)
            {
                renderContext.SetShader(shaderType.ModelViewProjectionTexture, null, false);
                renderContext.UpdateConstantBufferPerFrame(myParams);
            }

            Rectangle rect;

            HUDAlign(renderContext, textures[0], (int)x, (int)y, ContentAlignment.BottomLeft, false, false, out rect);

			// Either textures[2] or textures[1] is drawn, depending on license.IsTrial(). Each is
			// centred on a span of 265 or 140 scaled units, 20 scaled units lower. For example, at
			// 600 high and scale 1, y = 300 - 8 - 20 = 272.
			if (license.IsTrial())
            {
                x = width / 2 - 265f * scalingLevel.Width / 2f;
                y = height / 2 - 16f * scalingLevel.Height / 2f - 20f * scalingLevel.Height;
                HUDAlign(renderContext, textures[2], (int)x, (int)y, ContentAlignment.BottomLeft, false, false, out rect);
            }
			else
            {
                x = width / 2 - 140f * scalingLevel.Width / 2f;
                y = height / 2 - 16f * scalingLevel.Height / 2f - 20f * scalingLevel.Height;
                HUDAlign(renderContext, textures[1], (int)x, (int)y, ContentAlignment.BottomLeft, false, false, out rect);
            }

            renderContext.EnableXORForTexture(false, extData.ShaderParams);

            renderContext.EnableXOR(true);
            renderContext.SetShader(shaderType.SolidColorUniform, null, false);
            renderContext.SetLineSize(1f, true, false);

			// Four line segments are drawn with a gap around the centre. The horizontal gap is 280
			// scaled units; the vertical gap is 60 units scaled by the width factor. The int
			// halves use integer division. For example, at 800 wide and scale 1, the horizontals
			// run from 66 to 260 and from 540 to 734.
			renderContext.DrawLines(new float[] {
                width / 12,  height / 2,              0,
                width / 2 - 280f * scalingLevel.Width / 2f, height / 2, 0,
                width / 2 + 280f * scalingLevel.Width / 2f, height / 2, 0,
                width - width/12, height / 2,         0,

                width / 2,  height / 12,              0,
                width / 2,  height / 2 - 30*scalingLevel.Width,    0,
                width / 2,  height / 2 + 30*scalingLevel.Width,    0,
                width / 2,  height - height / 12,     0});

            renderContext.EnableXOR(false);
		}

		private void DrawGridLines(int width, int height)
		{
            renderContext.EnableXOR(true);
            renderContext.SetLineSize(1f, true, false);

			// Vertical lines are drawn at width/10 and width - width/10, and horizontal lines at
			// height/10 and height - height/10, each inset by 1/12 at its ends. For example, at
			// 800×600 the verticals are at x = 80 and 720 and run from y = 50 to 550.
			renderContext.DrawLines(new float[] {
                width/10, height/12,           0,
                width/10, height - height/12,  0,
                width - width/10, height/12,   0,
                width - width/10, height - height/12, 0,
                width/12, height/10,           0,
                width - width/12, height/10,   0,
                width/12, height - height/10,  0,
                width - width/12, height - height/10, 0
            });

			renderContext.EnableXOR(false);
		}

		/// <summary>
		/// Draws the entities of the <see cref="DrawSceneParams.Viewport"/>.
		/// </summary>
        protected void Draw3D(DrawSceneParams myParams)
        {
            Viewport viewport;
            System.Collections.Generic.IList<Entity> entityList;
            DisplayModeSettings dmSettings;
            Point3D cMin, cMax;

            // Every shader's UpdatedInFrame flag is cleared, so per-frame update tracking starts
            // fresh for this draw.
            if (myParams.RenderContext.Shaders != null)
            {
                foreach (var item in myParams.RenderContext.Shaders)
                    item.Value.UpdatedInFrame = false;
            }

            viewport = myParams.Viewport;

            SetupWorld(viewport, myParams.PlanarReflections, myParams.ZoomRect, myParams.CameraEyePos, false);

            if (renderContext.ShadersSupported)
            {
                // The reflection pass uses the reflection shader parameters, with the environment
                // map only when Rendered.EnvironmentMapping is set, and uploads its per-frame
                // constants immediately.
                if (myParams.PlanarReflections)
                {
                    myParams.ShaderParams = GetReflectionShaderParams(myParams);

                    myParams.ShaderParams.PrepareForRender(renderContext, Rendered.EnvironmentMapping ? environment : null);

                    renderContext.GetShaderAndEnable(myParams.ShaderParams);

                    renderContext.UpdateConstantBufferPerFrame(myParams.ShaderParams);
                }
                else
                {
                    myParams.ShaderParams = GetDefaultShaderParams(myParams);

                    // On the normal path, render preparation with the environment map happens only
                    // in Rendered display mode.
                    if (myParams.Viewport.displayMode == displayType.Rendered)
                        myParams.ShaderParams.PrepareForRender(myParams.RenderContext, Rendered.EnvironmentMapping ? environment : null);

                    myParams.RenderContext.GetShaderAndEnable(myParams.ShaderParams);
                }

                renderContext.UpdateShaders(myParams.ShaderParams);
            }

            viewport.SetupCameraProjection();

            Camera camera = viewport.Camera;

            if (controlData.isFsaaAvailable)
                renderContext.EnableMultisample(controlData.AntiAliasing);

            camera.SetupPerspectiveDims(Camera.CameraSelectionState.ParametersFromCameraLocation);

            // The frustum is built from the entity cache bounds and count plus the client height,
            // so it depends on the cache being current.
            viewport.SetupFrustum(myParams.RenderContext, myParams.PlanarReflections, EntityCache.BoxMin, EntityCache.BoxMax, EntityCache.Count, GetClientHeight(), myParams.CameraEyePos);

            renderContext.ProcessClippingPlanes(clippingPlanes, false);

            entityList = Entities.GetVisibleRegenList();

            viewport.Camera.SetupModelView(true, myParams.PlanarReflections, myParams.CameraEyePos, false);

            // The planar shadow is drawn only when none of the following fail: it is not a
            // reflection pass, not a z-only pass, the shadow mode is Planar, entities are visible,
            // some viewport is not wireframe, and the shadow angle is steep.
            if (!myParams.PlanarReflections && !myParams.ZBufferOnly && GetDisplayModeSettings(myParams.Viewport.DisplayMode).ShadowMode == shadowType.Planar && entityList.Count > 0 && AnyViewportRendered() && IsShadowAngleSteep())
                viewSettings.DrawPlanarShadow(myParams.RenderContext, viewOrientation, PlanarShadowOpacity, GetPlanarReflectionsPlane(), null, Entities.BoxMin, Entities.BoxMax);

            viewport.Camera.DisableClipPlanesIfFront();

            // Frustum visibility is computed for this viewport's index over the visible regen
            // list, using the model matrix for reflection or normal drawing.
            UpdateEntityFrustumVisibility<Entity>(CreateSelectionRenderData<Entity>(GetViewportIndex(viewport), entityList), new FrustumParams(viewport.GetUniqueModelMatrixAndTexGeneration(myParams.PlanarReflections), this));

            // This push pairs with the final PopModelView below. The bounding box draw nests its
            // own push/pop inside it.
            renderContext.PushModelView();
            if (!myParams.PlanarReflections)
                myParams.Viewport.SetupViewportForDrawing(myParams.ViewFrame);

            renderContext.ClearDepthStencil(myParams.ClearDepthBuffer, false, 0);

            MainAxes(myParams);

            // A shadow pass draws only shadows. Otherwise, lights are processed and the model is
            // drawn coloured, depth-only when ZBufferOnly is set.
            if (myParams.DoShadows) // shadow pass
            {
                DrawModelAsShadow(myParams);
            }
            else
            {
                renderContext.ProcessLightAttributes(false, myParams.PlanarReflections);
                DrawModelAsColored(myParams, myParams.ZBufferOnly, DrawPass.Default, false);
            }

            renderContext.CloseTexture(true);

            // The accurate transparency pass runs only in Rendered, Shaded or Flat mode and not
            // while drawing for depth. Rasterizer and shader state are restored after it, and Flat
            // mode also turns lighting off.
            if (AccurateTransparency)
            {
                if ((viewport.displayMode == displayType.Rendered) ||
                    (viewport.displayMode == displayType.Shaded) ||
                    (viewport.displayMode == displayType.Flat))
                {
                    if (!renderContext.IsDrawingForDepth)
                    {
                        dmSettings = GetDisplayModeSettings(myParams.Viewport.displayMode);

                        renderContext.PushRasterizerState();

                        SetEdgeRasterizerState(dmSettings, false);

                        if (myParams.Viewport.displayMode == displayType.Flat)
                        {
                            renderContext.SetLighting(false);
                        }

                        renderContext.PushShader();
                        DrawModelAsAccurateTransparency(myParams, SelectionColor);
                        renderContext.PopShader();
                        renderContext.PopRasterizerState();
                    }
                }
            }

            // Scene content and the disabling of clip planes are both skipped in the reflection
            // pass.
            if (!myParams.PlanarReflections)
                DrawSceneContent(myParams);

            // set line thickness
            viewport.SetLinesWidth(Grid.GridVisibility.None, myParams.PlanarReflections, GetClientHeight());

            if (!myParams.PlanarReflections)
                renderContext.DisableClipPlanes();

            if (!myParams.PlanarReflections && BoundingBox.Visible)
            {
                renderContext.PushModelView();

                cMin = EntityCache.BoxMin;
                cMax = EntityCache.BoxMax;

                renderContext.SetMatrices(myParams.Viewport.Camera.ProjectionMatrix, myParams.Viewport.Camera.ModelViewMatrix);
                // The box is drawn from the origin after translating to the cache minimum, with
                // size max - min. For example, min (1,2,3) and max (4,6,8) give a translation of
                // (1,2,3) and a size of (3,4,5).
                renderContext.TranslateMatrixModelView(cMin.X, cMin.Y, cMin.Z);

                BoundingBox.Draw(myParams.Viewport, myParams.RenderContext, myParams.DrawScale, Point3D.Origin, new devDept.Geometry.Point3D(cMax.X - cMin.X, cMax.Y - cMin.Y, cMax.Z - cMin.Z));
                renderContext.PopModelView();
            }

            renderContext.PopModelView();

            // On exit, multisampling is switched off when antialiasing is enabled, and lighting is
            // always switched off.
            if (controlData.IsAntiAliasingEnabled())
                renderContext.EnableMultisample(false);

            renderContext.SetLighting(false);
        }

        private bool HasShadowYielders()
        {
            // Returns true at the first light that is both active and yields shadows; with no
            // lights it returns false.
            for (int i = 0; i < lights.Length; i++)
            {
                if (lights[i].Active && lights[i].YieldShadow)
                {
                    return true;
                }
            }

            return false;
        }

		/// <summary>
		/// Returns a copy of the entity list sorted for transparent drawing, based on the camera location of the given viewport.
		/// </summary>
		protected System.Collections.Generic.IList<Entity> SortEntitiesForTransparency(Viewport viewport, System.Collections.Generic.IList<Entity> ents)
		{
            // The shaded mode sorts with ColorSortComparer and the other modes with
            // EntityComparer, both keyed on the camera location. Sorting a new list leaves the
            // caller's list in its original order.
            EntityComparerBase comparer;
            if (viewport.DisplayMode == displayType.Shaded)
                comparer = new ColorSortComparer(viewport.Camera.Location, Layers, Materials);
            else
                comparer = new EntityComparer(viewport.Camera.Location, Layers, Materials);

            var list = new List<Entity>(ents);
            list.Sort(comparer);
            return list;
		}

        private void SetupWorld(Viewport viewport, bool planarReflections, RectangleF regionRect, CameraEyePosType cameraEyePos, bool ignoreLockTarget)
        {
            // Matrices are cleared first. Stationary lights are placed before the camera
            // model-view-projection is built (skipped for reflections), and the remaining lights
            // after it, so each light uses the matching transform.
            renderContext.SetMatrices(null, null);

            if (!planarReflections)
                SetLightPositions(true, false);

            viewport.Camera.SetupModelViewProjection(regionRect, true, false, planarReflections, cameraEyePos, false);

            SetLightPositions(false, planarReflections);

            viewport.Camera.SetupModelView(true, planarReflections, cameraEyePos, ignoreLockTarget);

            // The scene ambient colour comes from defaultBackground.
            renderContext.SetSceneAmbient(devDept.Geometry.Utility.ColorToFloatArray(defaultBackground));

            renderContext.ProcessMaterial();


            // Normal normalization is turned on only while a block reference is current.
            if (Entities.CurrentBlockReference != null) renderContext.NormalizeNormals(true);
            else renderContext.NormalizeNormals(false);
            
        }

		internal bool AnyViewportRendered()
		{
			// Returns true as soon as any viewport is not in wireframe mode; with no viewports it
			// returns false.
			for (int i = 0; i < Viewports.Count; i++)
				if (Viewports[i].displayMode != displayType.Wireframe)
					return true;

			return false;
		}
		
		internal bool IsShadowAngleSteep()
		{
			double heighDifference = 0;

			// Only the Top orientation (Y extent) and Right orientation (Z extent) set a height.
			// Every other orientation leaves 0, so the test becomes 0 > boundsMinX.
			switch (viewOrientation)
			{
				case orientationType.Top: heighDifference = EntityCache.BoxMax.Y - EntityCache.BoxMin.Y; break;
				case orientationType.Right: heighDifference = EntityCache.BoxMax.Z - EntityCache.BoxMin.Z; break;
			}

			// The height is taken relative to the largest box dimension. For example, a Y extent
			// of 5 with BoxSize.Max of 10 gives 0.5, which is compared with boundsMinX.
			bool ret = ((heighDifference / EntityCache.BoxSize.Max) > boundsMinX);
			
			return ret;

		}

        /// <summary>Setup multilights</summary>
        private bool TryGetLightDirection(LightSettings ls, bool stationaryPass, bool planarReflections, out float[] curLightPos, out float[] curLightDir)
        {
            // Stationary lights qualify in the stationary pass without reflections, or in the
            // non-stationary pass with reflections. Non-stationary lights qualify only in the
            // non-stationary pass.
            if ((ls.Stationary && ((stationaryPass && !planarReflections) || (!stationaryPass && planarReflections))) ||
                (!ls.Stationary && (!stationaryPass)))
            {
                // Only for reflections is the active camera's model-view used for the light
                // direction; otherwise null is passed.
                var modelViewMatrix = planarReflections ? activeCamera.ModelViewMatrix : null;
                ls.GetLightDirection(modelViewMatrix, out curLightPos, out curLightDir);
                return true;
            }
            else
            {
                // On false, both out arrays are null, and the caller skips the light.
                curLightPos = null;
                curLightDir = null;
                return false;
            }
        }


        /// <summary>Setup multilights</summary>
        internal void SetLightPositions(bool stationaryPass, bool planarReflections)
        {
            float[] curLightPos;
            float[] curLightDir;

            var curLights = renderContext.ActiveLights;

            for (int i = 0; i < curLights.Length; i++)
            {
                LightSettings ls = curLights[i];

                // The loop index i is the light slot passed to SetLightPosition. Inactive or
                // non-qualifying lights keep their previous position.
                if (ls.Active && TryGetLightDirection(ls, stationaryPass, planarReflections, out curLightPos, out curLightDir))
                {
                    renderContext.SetLightPosition(i, ls.Type, curLightPos, curLightDir);
                }
            }
        }

		///<summary>Draws Shadow of model onto the Ground.</summary>
		///<param name="drawScale"><see cref="DrawParams.DrawScale"/> the amount to scale the model for drawing....</param>
		protected virtual void DrawShadow(float drawScale)
		{
		}



		protected internal void DrawText(int x, int y, string text, System.Drawing.Font textFont, System.Drawing.Color textColor, System.Drawing.ContentAlignment textAlign)
		{
			// This overload defaults the fill colour to Empty and the flip to Rotate180FlipX.
			DrawText(x, y, text, textFont, textColor, System.Drawing.Color.Empty, textAlign, System.Drawing.RotateFlipType.Rotate180FlipX);
		}


		protected internal void DrawText(int x, int y, string text, System.Drawing.Font textFont, System.Drawing.Color textColor, System.Drawing.Color fillColor, System.Drawing.ContentAlignment textAlign)
		{
			DrawText(x, y, text, textFont, textColor, fillColor, textAlign, System.Drawing.RotateFlipType.Rotate180FlipX);
		}


		protected internal void DrawText(int x, int y, string text, System.Drawing.Font textFont, System.Drawing.Color textColor, System.Drawing.Color fillColor, System.Drawing.ContentAlignment textAlign, System.Drawing.RotateFlipType rotateFlip)
		{
			Rectangle drawnRectangle;
			// The drawn rectangle is discarded; use DrawTextBitmap when the caller needs it.
			this.DrawTextBitmap(x, y, text, textFont, textColor, fillColor, textAlign, rotateFlip, out drawnRectangle);
		}


		internal void DrawTextBitmap(int x, int y, string text, System.Drawing.Font textFont, System.Drawing.Color textColor, System.Drawing.Color fillColor, System.Drawing.ContentAlignment textAlign, System.Drawing.RotateFlipType rotateFlip, out Rectangle drawnRectangle)
		{
			// The text bitmap is created, drawn and disposed within this call, so nothing outlives
			// it.
			System.Drawing.Bitmap btext = GetTextImage(text, textFont, textColor, fillColor, textAlign, rotateFlip, true);

			DrawTextureAt(btext, x, y, textAlign, out drawnRectangle);

			btext.Dispose();
		}


		private void DrawTextureAt(System.Drawing.Bitmap image, int x, int y, System.Drawing.ContentAlignment textAlign, out Rectangle drawnRectangle)
		{
			// A texture is created for each call and disposed at the end. Shader and blend state
			// are pushed around HUDAlign and popped in reverse order.
			TextureBase texImage = renderContext.CreateTexture2D(image, textureFilteringFunctionType.Nearest, textureFilteringFunctionType.Nearest, false, true, true, true);
			renderContext.PushShader();
			renderContext.PushBlendState();

            HUDAlign(renderContext, texImage, x, y, textAlign, false, true, out drawnRectangle);

			renderContext.PopBlendState();
			renderContext.PopShader();
			texImage.Dispose();
		}

    
		protected System.Drawing.Bitmap GetTextImage(string text, System.Drawing.Font font, System.Drawing.Color color, System.Drawing.Color fillColor, System.Drawing.ContentAlignment textAlign, System.Drawing.RotateFlipType rotateFlip, bool antialias = true)
		{
            // Colours are compared by ARGB value, so equal values throw even when they came from
            // different Color instances.
            if (color.ToArgb() == fillColor.ToArgb())
                throw (new VelsadexException("Text color cannot be the same as fill color."));

            Bitmap bitmap = MakeImageInternal(text, font, color, fillColor, GetDeviceContextHandle(), rotateFlip, antialias, false, default(System.Drawing.Color));

			// The right edge is trimmed when the fill is at least partly opaque, or when the
			// alignment is not a left alignment.
			if (fillColor.A > 0 || (textAlign != System.Drawing.ContentAlignment.BottomLeft && textAlign != System.Drawing.ContentAlignment.MiddleLeft && textAlign != System.Drawing.ContentAlignment.TopLeft))
			{
				this.TrimBitmapRight(ref bitmap, fillColor);
			}

			return bitmap;
		}


		private static void TrimBitmapSides(ref System.Drawing.Bitmap image, System.Drawing.Color fillColor)
		{
			// get image data
			int rowBytes, len;
            byte[] data = GetBitmapPixels(image, out rowBytes, out len);

			// Bounds are tracked in byte offsets within a row. leftmost starts at the row byte
			// width and rightmost at 0, so any content pixel narrows them.
			int posOffset = 0;
			int rightmost = 0;
			int leftmost = rowBytes;

			// With a transparent fill, a pixel counts as content when its alpha byte is nonzero.
			// With a solid fill, it counts when any of its B, G, R or A bytes differs from the
			// fill colour.
			if (fillColor.A == 0)
			{
				// transparent fill color
				for (int y = 0; y < image.Height; y++)
				{
					int alphaPos = posOffset + 3;
					for (int x = 0; x < rowBytes; x += 4)
					{
						if (data[alphaPos] != 0)
						{
							if (x > rightmost)
								rightmost = x;
							if (x < leftmost)
								leftmost = x;
						}
						alphaPos += 4;
					}
					posOffset += len;
				}
			}
			else
			{
				// solid fill color
				for (int y = 0; y < image.Height; y++)
				{
					int pos = posOffset;
					for (int x = 0; x < rowBytes; x += 4)
					{
						int alpha = data[pos + 3];
						int r = data[pos + 2];
						int g = data[pos + 1];
						int b = data[pos];

						if ((r != fillColor.R) || (g != fillColor.G) || (b != fillColor.B) || (alpha != fillColor.A))
						{
							if (x > rightmost)
								rightmost = x;
							if (x < leftmost)
								leftmost = x;
						}
						pos += 4;
					}
					posOffset += len;
				}
			}

			// Byte offsets are converted to pixel columns and widened by one pixel on each side.
			// For example, content at bytes 8 to 40 gives pixels 2 to 10, then 1 to 11, and a new
			// width of 10.
			leftmost = leftmost / 4;
			rightmost = rightmost / 4;
			leftmost--;
			rightmost++;

			// The image is cropped when either bound lies inside the image. It is redrawn shifted
			// left by leftmost, and the old bitmap is disposed and replaced through the ref
			// argument.
			if ((rightmost > 0 && rightmost < image.Width) || (leftmost > 0 && leftmost < image.Width))
			{ //Generate new image with clearing
				System.Drawing.Bitmap resizedImage = new System.Drawing.Bitmap(rightmost - leftmost, image.Height, image.PixelFormat);
				System.Drawing.Graphics graph = System.Drawing.Graphics.FromImage(resizedImage);
				graph.DrawImage(image, -leftmost, 0);
				graph.Dispose();
				image.Dispose();
				image = resizedImage;
			}
		}

		private void TrimBitmapRight(ref System.Drawing.Bitmap image, System.Drawing.Color fillColor)
		{
			// get image data
			int rightmost, len;
            // Here rightmost receives the scanned byte width per row and is then converted to
            // pixels. The variable leftmost tracks the furthest content column found.
            byte[] data = GetBitmapPixels(image, out rightmost, out len);

			int posOffset = 0;
			int leftmost = 0;
			rightmost = rightmost / 4;

			if (fillColor.A == 0)
			{
				// transparent fill color
				for (int y = 0; y < image.Height; y++)
				{
					int alphaPos = posOffset + 3;
					for (int x = 0; x < rightmost * 4; x += 4)
					{
						if (data[alphaPos] != 0)
						{
							if (x > leftmost)
								leftmost = x;
						}
						alphaPos += 4;
					}
					posOffset += len;
				}
			}
			else
			{
				// solid fill color
				for (int y = 0; y < image.Height; y++)
				{
					int pos = posOffset;
					for (int x = 0; x < rightmost * 4; x += 4)
					{
						int alpha = data[pos + 3];
						int r = data[pos + 2];
						int g = data[pos + 1];
						int b = data[pos];

						if ((r != fillColor.R) || (g != fillColor.G) || (b != fillColor.B) || (alpha != fillColor.A))
						{
							if (x > leftmost)
								leftmost = x;
						}
						pos += 4;
					}
					posOffset += len;
				}
			}

			leftmost = leftmost / 4;

			// Padding of one sixth of the height is added to the last content column. For example,
			// content ending at byte 80 is pixel 20, and a height of 18 adds 3, giving a width of
			// 23.
			leftmost += image.Height / 6;

			// The image keeps its left edge and is cut to the new width only when that width is
			// positive and smaller than the current width.
			if (leftmost > 0 && leftmost < image.Width)
			{ //Generate new image with clearing
				System.Drawing.Bitmap resizedImage = new System.Drawing.Bitmap(leftmost, image.Height, image.PixelFormat);
				System.Drawing.Graphics graph = System.Drawing.Graphics.FromImage(resizedImage);
				graph.DrawImage(image, 0, 0);
				graph.Dispose();
				image.Dispose();
				image = resizedImage;
			}
		}

        private static byte[] GetBitmapPixels(System.Drawing.Bitmap image, out int rightmost, out int len)
        {
            var fullImageRect = new Rectangle(0, 0, image.Width, image.Height);

            // The image is locked read-only as 32bpp ARGB, so each pixel is four bytes in B, G, R,
            // A order, as the scanners above expect.
            var imageData = image.LockBits(fullImageRect, System.Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format32bppArgb);
            int size = imageData.Stride * imageData.Height;
            byte[] data = new byte[size];
            System.IntPtr scan0 = imageData.Scan0;
            // rightmost is the number of bytes per row holding pixel data, capped at the stride.
            // len is the stride, the step from one row to the next.
            rightmost = Math.Min(imageData.Stride, image.Width * 4);

            System.Runtime.InteropServices.Marshal.Copy(scan0, data, 0, size);

            len = imageData.Stride;

            // The bits are unlocked after copying Stride × Height bytes, so the returned array is
            // independent of the bitmap.
            image.UnlockBits(imageData);

            return data;
        }
    } 
	#endregion

}
