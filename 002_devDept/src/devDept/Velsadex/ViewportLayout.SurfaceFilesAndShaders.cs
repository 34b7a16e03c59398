#define WINFORMS
#if (WINFORMS)
  
using System;
using System.Collections.Generic;
using System.Drawing.Design;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Imaging;
using System.Linq;
using OpenGL;
using devDept.Velsadex.Entities;
using Point = System.Drawing.Point;
using devDept.Velsadex.Collections;
using devDept.Velsadex.DocumentationHelpers;
using devDept.Geometry;
using devDept.Graphics;

namespace devDept.Velsadex
{
	/// <summary>
	/// ViewportLayout control.
	/// </summary>
	public partial class ViewportLayout : ViewportLayoutBase
	{

		internal bool RenderToBitmap()
		{
			if (isLayoutValidated || renderContext==null)
				return false;

      Entities.Regenerate(Viewports.Count);

			renderContext.MakeCurrent();

			bool accumulateGrids=false;
            for (int i = 0; i < Viewports.Count; i++)
			{
				Viewport viewport = Viewports[i];
                viewport.Regenerate(GetViewportHeight(), renderContext, true);
 				accumulateGrids |= viewport.RegenerateGrids();
			}

            accumulateGrids |= ObjectManipulator.Regenerate();
            if (accumulateGrids)
                CompileUserInterfaceElements();

			if(Viewports.Count>0)
				EntityCache.UpdateBoundingBox();

			int w = GetViewportWidth();
			int h = GetViewportHeight();
			if (GetViewportWidth() == 0 || GetViewportHeight() == 0)
				return false;

			if (snapshot != null)
				snapshot.Dispose();

            snapshot = new Bitmap(w, h, System.Drawing.Imaging.PixelFormat.Format24bppRgb);
			Rectangle r = new Rectangle(0, 0, w, h);

			hasFocus = true;
			BitmapData bits = snapshot.LockBits(r, ImageLockMode.WriteOnly, snapshot.PixelFormat);
			DrawSceneToBitmap(new DrawSceneParams() { DrawScale = 1, LineWeightFactor = 1, DrawOverlay = true, AccountForIsActiveProperty = true, AccountForRegenMode = false, Entities = EntityCache, RenderContext = renderContext, Bpp = 3 },
                0, 0, w, h, bits, null, true, OnDrawSceneDirect);
			snapshot.UnlockBits(bits);

			snapshot.RotateFlip(RotateFlipType.Rotate180FlipX);
			
			return true;
		}

		/// <summary>
		/// Draws the scene on the given texture or, when no texture is given, on the given bitmap data.
		/// </summary>
		internal void DrawSceneToBitmap(DrawSceneParams drawSceneParams, int x, int y, int w, int h, BitmapData bits, TextureBase tex, bool saveRenderCamera, RenderContextBase.drawSceneFuncDelegate drawFunc)
		{
			Viewport vp = drawSceneParams.Viewport;

			// Determines where to store rendered image.
			int stride = 0;
			TextureBase colorTargetTex = null;
			if (tex == null)
				stride = bits.Stride / drawSceneParams.Bpp;
			else
				colorTargetTex = tex;

            Point saveLocation = new Point();
            if (vp != null)
            {
                // save original viewport location, and translate it to bring it in to view.

                saveLocation = vp.Location;
                vp.Location = new Point(0, GetViewportHeight() - vp.Size.Height);

                // set params for design mode
                drawSceneParams.SetDesignDrawSceneParams();
            }
			renderContext.DrawOnTextureOrBitmap(colorTargetTex, null, bits, stride,
				IsAntiAliasingAvailable, AskForAntiAliasing, controlData.RealAntialiasingSamples,
				w, h, drawFunc, drawSceneParams, saveRenderCamera, drawSceneParams.Bpp, false);

            if (vp != null)
            {
                // Reset the original viewports location
                vp.Location = saveLocation;
            }
		}

		internal void DrawImageFitted(int width, int height, System.Drawing.Graphics graph, Image img)
		{
			float scale;

			float imgWidth = img.Width;
			float imgHeight = img.Height;

			// center
			int cx = width / 2;
			int cy = height / 2;

			// scale factor
			float scaleX = width / imgWidth;
			float scaleY = height / imgHeight;
			scale = Math.Max(scaleX, scaleY);

			graph.DrawImage(img, cx - (imgWidth / 2) * scale, cy - (imgHeight / 2) * scale, imgWidth * scale, imgHeight * scale);
		}

		private void RefreshRenderSurfaces()
		{
			if (renderContext == null)
				return;

			UpdateShadowMaps();
			ResizeCaptureSurfaces();
		}

		private void ApplyPolygonOffset(bool first, bool second)
		{
			float factor, units;

			if (second)
			{
				if (first)
				{
					factor = specularStrength;
					units = shininessFactor;
				}
				else
				{
					factor = offsetFactor;
					units = diffuseStrength;
				}
			}
			else if (first)
			{
				factor = lightDirectionX;
				units = lightDirectionY;
			}
			else
			{
				factor = offsetX;
				units = offsetY;
			}

			if (IsPolygonOffsetSupported())
				gl.PolygonOffset(factor, units);
		}

		private void CreateTextTextures()
		{
			renderContext.MakeCurrent();

			textures = new TextureBase[3];

			Font f = new Font(Utility.LED7, 20);
			Font f1 = new Font(Utility.LED7, 10);

			using (Image img = GetTextImage(settingsKeyOne, f, Color.White, Color.Transparent, ContentAlignment.BottomLeft, RotateFlipType.Rotate180FlipX, true))
				textures[0] = renderContext.CreateTexture2D(img, textureFilteringFunctionType.Linear, textureFilteringFunctionType.LinearMipMapLinear, true, true, true, true);
			using (Image img = GetTextImage(settingsKeyTwo, f1, Color.White, Color.Transparent, ContentAlignment.BottomLeft, RotateFlipType.Rotate180FlipX, true))
				textures[1] = renderContext.CreateTexture2D(img, textureFilteringFunctionType.Linear, textureFilteringFunctionType.LinearMipMapLinear, true, true, true, true);
			using (Image img = GetTextImage(settingsKeyThree, f1, Color.White, Color.Transparent, ContentAlignment.BottomLeft, RotateFlipType.Rotate180FlipX, true))
				textures[2] = renderContext.CreateTexture2D(img, textureFilteringFunctionType.Linear, textureFilteringFunctionType.LinearMipMapLinear, true, true, true, true);

			f.Dispose();
			f1.Dispose();
		}
		
		/// <summary>
		/// Override of OnResize.
		/// </summary>
		/// <param name="e">A EventArgs that contains the event data.</param>
		protected override void OnResize(EventArgs e)
		{
			if (GetSuspended())
				return;

			// Get Device Context corresponding to this physical device
			if (renderContext != null)
			{
                renderContext.MakeCurrent();

				renderContext.Resize(this.Size);
			}

			// Resize Viewports
			ResizeViewports();

			// Updates sizes and locations and screen markers based on viewport layout type
			if (Viewports != null && Viewports.Count != 0)
			{
				UpdateViewportsSizeAndLocation();
			}

			if (GetViewportWidth() > 2 && GetViewportHeight() > 2 && viewportCollection != null)
			{
				for (int i = 0; i < Viewports.Count; i++)
				{
					Viewport viewport = Viewports[i];
					viewport.Regenerate(GetViewportHeight(), renderContext, false);
					if (renderContext != null)
						viewport.CompileBackground();
				}

				RefreshRenderSurfaces();
				layoutSize = Size;
			}

			if ((IsDesignMode() || isHandleReady) && renderContext != null)
			{
				UpdateDesignModeScene();
			}
			else if (renderContext != null)
			{
				RedrawAfterResize();
				isViewportLocked = true;
			}

			base.OnResize(e);
		}

        private void ResizeCaptureSurfaces()
		{
			if (renderContext == null)
				return;
			
			if (GetViewportWidth() <= 0 || GetViewportHeight() <= 0)
				return;

			renderContext.ResizeSurfacesForCapture(Size,controlData.IsAntiAliasingEnabled());
		}

        /// <summary>
        /// Gets or sets the size in pixels of the gap between viewports.
        /// </summary>
        [Category("ViewportLayout - Viewports"), Description("Gap between Viewports in pixels.")]
        public int ViewportsGap
        {
            get { return viewportsGap; }
            set 
            { 
                viewportsGap=value;
               
                if (Viewports.Count > 1)
                {
                    UpdateViewportsSizeAndLocation();
                    UpdateViewportLayout();
                }
            }
        }
        /// <summary>
        /// Gets whether to serialize <see cref="ViewportsGap">ViewportsGap</see>.
        /// </summary>
        /// <returns>True to serialize ViewportsGap, False otherwise.</returns>
        bool ShouldSerializeViewportsGap()
        {
            return !(ViewportsGap == 4);
        }
        /// <summary>
        /// Resets <see cref="ViewportsGap">ViewportsGap</see> to default state ( 4 ).
        /// </summary>
        void ResetViewportsGap()
        {
            ViewportsGap = 4;
        }

		/// <summary>
		/// This method resize the viewports camera based on the new size of the window.
		/// If we don't resize the camera the shapes would show up in different spots.
		/// </summary>
		protected void ResizeViewports()
		{
			if (Math.Min(GetViewportWidth(), GetViewportHeight()) <= 2 || viewportCollection == null)
				return;

			float factor = (float)GetViewportHeight() / (float)layoutSize.Height;

			foreach (Viewport vp in Viewports)
			{
				if (Math.Min(vp.Size.Width, vp.Size.Height) > 2)
					vp.Camera.ZoomFactor *= factor;
			}
		}

        private void UpdateAllViewportToolBars(Viewport vp)
        {
            if (viewportCollection.Count == 0)
                return;

            if (vp == null)
            {
                foreach (Viewport viewport in Viewports)
                    UpdateViewportToolBars(viewport);
            }
            else
                UpdateViewportToolBars(vp);
        }

        private void UpdateViewportToolBars(Viewport vp)
		{
			foreach (ToolBar tb in vp.ToolBars)
				tb.UpdateButtonsHighlighting(this, vp);

			if (Viewports[progressBar.ViewportIndex] == vp)
				progressBar.UpdateButtonsHighlighting(this, vp);
		}

		/// <summary>
		/// Override of <see cref="OnGotFocus">OnGotFocus</see> .
		/// </summary>
		/// <param name="e">A EventArgs that contains the event data.</param>
		protected override void OnGotFocus(EventArgs e)
		{
			hasFocus = true; // this flag should be set whenever the control gets focus

			InvalidateLayout();

			base.OnGotFocus(e);
		}

		/// <summary>
		/// This method gets call whenever the control losses focus.
		/// </summary>
		/// <param name="e">A EventArgs that contains the event data.</param>
		protected override void OnLostFocus(EventArgs e)
		{
			hasFocus = false; // this flag should be reset whenever the control loses focus

			Invalidate();

            if (! isMouseCaptured)
            {
                // some annotations could be active even if it doesn't have the focus.
                // some cleanup is needed.
                rubberBand.ResetActiveState();
                panThroughArrowKeys.ResetActiveState();
            }

            isMouseCaptured = false;

			base.OnLostFocus(e);
		}

		/// <summary>
		/// Override of OnMouseEnter
		/// </summary>
		/// <param name="e">A EventArgs that contains the event data.</param>
		protected override void OnMouseEnter(EventArgs e)
		{
			base.OnMouseEnter(e);
		}

		/// <summary>
		/// Override of OnMouseLeave
		/// </summary>
		/// <param name="e">A EventArgs that contains the event data.</param>
		protected override void OnMouseLeave(EventArgs e)
		{
			base.OnMouseLeave(e);

			bool refresh = false;

			if (Viewports.Count > 0)
			{
				// clears the active axis
				ViewCubeIcon vc = ViewCubeIcon;
				if (vc != null)
				{
					if (vc.Visible)
					{
						if (vc.PickedEntity != null)
						{
							vc.PickedEntity = null;
							refresh = true;
						}
					}
				}

				// clears the active toolbar button
				foreach (ToolBar tb in ToolBars)
				{
					if (tb.Visible)
					{
						foreach (ToolBarButton tbb in tb.Buttons)
						{
							if (tbb.GetState() == ToolBarButton.ToolBarButtonState.Hot)
							{
								tbb.SetState(ToolBarButton.ToolBarButtonState.Normal);
								refresh = true;
							}
						}
					}
				}

                // clears the active progress bar button
                if (ProgressBar != null && ProgressBar.IsRunning())
                {
                    if (ProgressBar.CancelButton.Visible && progressBar.CancelButton.GetState() == ToolBarButton.ToolBarButtonState.Hot)
                    {
                        progressBar.CancelButton.SetState(ToolBarButton.ToolBarButtonState.Normal);
                        refresh = true;
                    }
                }
            }

			if (ActionMode == actionType.MagnifyingGlass)
			{
				MagnifyingGlass.SetHidden(true);
				refresh = true;
			}

			if (refresh && !isBoundingBoxVisible)
			{
				PaintBackBuffer();
				SwapBuffers();
			}
		}

        internal static void OrderCorners(ref Point start, ref Point end)
		{
			int cornerX = Math.Min(start.X, end.X);
			int cornerY = Math.Min(start.Y, end.Y);

			int invCornerX = Math.Max(start.X, end.X);
			int invCornerY = Math.Max(start.Y, end.Y);

			start.X = cornerX;
			start.Y = cornerY;
			end.X = invCornerX;
			end.Y = invCornerY;
		}

        /// <summary>
        /// Notifies the progress event of the specified <see>ProgressChangedEventArgs</see>.
        /// </summary>
        /// <param name="e">A ProgressChangedEventArgs that contains the event data.</param>
        protected void FireProgressChanged(ProgressChangedEventArgs e)
        {
            if (progressChangedHandler != null)
                progressChangedHandler(this, e);
        }

		/// <summary>
		/// Saves the drawing to disk.
		/// </summary>
		/// <param name="fileName">A string containing the name of the saved file.</param>
		[Obsolete("This method is deprecated.")]
		public virtual void SaveFile(string fileName)
		{
			ActionMode = actionType.None;
			System.IO.Stream stream = null;		

			CursorContainer curCont = ApplyCursorType(cursorType.Wait);
			try
			{
				System.IO.FileInfo fi = new System.IO.FileInfo(fileName);
				stream = fi.OpenWrite();

                System.Runtime.Serialization.Formatters.Binary.BinaryFormatter bin = new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter();
                bin.Serialize(stream, blockDictionary);
				bin.Serialize(stream, MaterialMap);
                bin.Serialize(stream, EntityCache);
				bin.Serialize(stream, layers);
				bin.Serialize(stream, groups);
                bin.Serialize(stream, textStyleDictionary);
                bin.Serialize(stream, lineTypeDictionary);
                stream.Close();
			}
			catch (Exception ex)
			{
                throw new VelsadexException(Utility.SR("ViewportLayoutForm.taSaveFile") + ex);
			}
			finally
			{
				if (stream != null)
					stream.Close();
			}
			
			RestoreCursor(curCont);
		}

		/// <summary>
		/// Opens a drawing from disk.
		/// </summary>
		/// <param name="fileName">A string containing the name of the file to open.</param>
		[Obsolete("This method is deprecated.")]
		public virtual void OpenFile(string fileName)
		{
            ActionMode = actionType.None;
			blockDictionary.Clear();
			MaterialMap.Clear();
			EntityCache.Clear();
			System.IO.Stream stream = null;

			CursorContainer curCont = ApplyCursorType(cursorType.Wait);

			try
			{
				System.IO.FileInfo fi = new System.IO.FileInfo(fileName);
				stream = fi.OpenRead();

                System.Runtime.Serialization.Formatters.Binary.BinaryFormatter bin = new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter();

				blockDictionary = (BlockDictionary)bin.Deserialize(stream);
				MaterialMap = (MaterialDictionary)bin.Deserialize(stream);
				EntityCache = (EntityList)bin.Deserialize(stream);
				layers = (LayerList)bin.Deserialize(stream); 
				groups = (List<List<int>>)bin.Deserialize(stream);
                textStyleDictionary = (TextStyleDictionary)bin.Deserialize(stream);
                lineTypeDictionary = (LineTypeDictionary)bin.Deserialize(stream);

				stream.Close();
				EntityCache.SetDocument(this);

				blockDictionary.SetDocument(this);
				layers.SetDocument(this);
                textStyleDictionary.viewportLayout = this;
				
				// materials need to recreate their textures on a newly created context
				MaterialMap.ReloadTextures(renderContext);

				EntityCache.Regen();

				EntityCache.autoRegenGroups = true;

				Entities.Regenerate(Viewports.Count);
			}
			catch (Exception ex)
			{
				throw new VelsadexException(Utility.SR("ViewportLayoutForm.taOpenFile") + ex);
			}
			finally
			{
				if (stream != null)
					stream.Close();
			}

			RestoreCursor(curCont);
		}

		
        /// <summary>
		/// Saves the viewport layout to disk (including entities).
		/// </summary>		
		public virtual void SaveScene(string fileName)
		{
			System.IO.Stream stream = null;
			try
			{
				System.IO.FileInfo fi = new System.IO.FileInfo(fileName);
				stream = fi.OpenWrite();

                this.WriteSceneData(stream);
                return;
			}
			catch (Exception ex)
			{
				throw new VelsadexException(Utility.SR("ViewportLayoutForm.taSaveFile") + ex);
			}
			finally
			{
				if (stream != null)
					stream.Close();
			}
		}

        /// <summary>
        /// Saves the viewport layout to disk (including entities).
        /// </summary>
        /// <param name="stream">Stream</param>   
        public virtual void SaveScene(System.IO.Stream stream)
        {
            try
            {
                this.WriteSceneData(stream);
            }
            catch (Exception ex)
            {
                throw new VelsadexException(Utility.SR("ViewportLayoutForm.taSaveFile") + ex);
            }
        }


        void WriteSceneData(System.IO.Stream stream)
        {
            this.Entities.SetCurrent(null, true);

            ActionMode = actionType.None;
            CursorContainer curCont = ApplyCursorType(cursorType.Wait);
            try
            {
                System.Runtime.Serialization.Formatters.Binary.BinaryFormatter bin = new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter();
                
                bin.Serialize(stream, blockDictionary);
                bin.Serialize(stream, MaterialMap);
                bin.Serialize(stream, EntityCache);
                bin.Serialize(stream, layers);
                bin.Serialize(stream, groups);
                bin.Serialize(stream, textStyleDictionary);
                bin.Serialize(stream, lineTypeDictionary);
            }
            finally
            {
                RestoreCursor(curCont);
            }
        }

		/// <summary>
		/// Opens a drawing from disk (including entities).
		/// </summary>
		public virtual void LoadScene(string fileName)
		{
            System.IO.Stream stream = null;
			try
			{
				System.IO.FileInfo fi = new System.IO.FileInfo(fileName);
				stream = fi.OpenRead();

                this.ReadSceneData(stream);
                return;
            }
			catch (Exception ex)
			{
				throw new VelsadexException(Utility.SR("ViewportLayoutForm.taOpenFile") + ex);
			}
			finally
			{				
				if (stream != null)
					stream.Close();
			}
		}

        /// <summary>
        /// Opens a drawing from disk (including entities).
        /// </summary>
        public virtual void LoadScene(System.IO.Stream stream)
        {
            try
            {
                this.ReadSceneData(stream);
            }
            catch (Exception ex)
            {
                throw new VelsadexException(Utility.SR("ViewportLayoutForm.taOpenFile") + ex);
            }
        }

        void ReadSceneData(System.IO.Stream stream)
        {
            ActionMode = actionType.None;
            blockDictionary.Clear();
            MaterialMap.Clear();
            EntityCache.Clear();

            CursorContainer curCont = ApplyCursorType(cursorType.Wait);
            try
            {
                System.Runtime.Serialization.Formatters.Binary.BinaryFormatter bin = new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter();

                blockDictionary = (BlockDictionary)bin.Deserialize(stream);
                MaterialMap = (MaterialDictionary)bin.Deserialize(stream);
                EntityCache = (EntityList)bin.Deserialize(stream);
                layers = (LayerList)bin.Deserialize(stream);
                groups = (List<List<int>>)bin.Deserialize(stream);
                textStyleDictionary = (TextStyleDictionary)bin.Deserialize(stream);
                lineTypeDictionary = (LineTypeDictionary)bin.Deserialize(stream);


                EntityCache.SetDocument(this);

                blockDictionary.SetDocument(this);
                layers.SetDocument(this);
                textStyleDictionary.viewportLayout = this;

                // materials need to recreate their textures on a newly created context
                MaterialMap.ReloadTextures(renderContext);

                EntityCache.Regen();

                EntityCache.autoRegenGroups = true;

                Entities.Regenerate(Viewports.Count);
             }
            finally
            {
                RestoreCursor(curCont);
            }
        }

		/// <summary>
		/// This method evaluates bounding box of entities in a list.
		/// </summary>
		/// <param name="entList">A <see cref="ICollection{T}">ICollection(Entity)</see> of entities to iterate.</param>
		/// <param name="globalMin">The minimum bounding box corner.</param>
		/// <param name="globalMax">The maximum bounding box corner.</param>
		public static void EvaluateBoundingBox(ICollection<Entity> entList, out Point3D globalMin, out Point3D globalMax)
		{
			globalMin = Point3D.MaxValue;
			globalMax = Point3D.MinValue;

			foreach (Entity ent in entList)
			{

				if(ent.BoxMin.X<globalMin.X) globalMin.X=ent.BoxMin.X;
				if(ent.BoxMax.X>globalMax.X) globalMax.X=ent.BoxMax.X;

				if(ent.BoxMin.Y<globalMin.Y) globalMin.Y=ent.BoxMin.Y;
				if(ent.BoxMax.Y>globalMax.Y) globalMax.Y=ent.BoxMax.Y;

				if(ent.BoxMin.Z<globalMin.Z) globalMin.Z=ent.BoxMin.Z;
				if(ent.BoxMax.Z>globalMax.Z) globalMax.Z=ent.BoxMax.Z;
			}
		}

		/// <summary>
		/// Raises the Control.Initialized event for design mode.
		/// </summary>
		public override void BeginInit()
		{			
			isLayoutValidated = true;
		}

		/// <summary>
		/// Raises the Control.Initialized event for design mode.
		/// </summary>
		public override void EndInit()
		{
			isLayoutValidated = false;

			UpdateDesignModeScene();
		}

		private void ExtractTextCurves(Text text, double tolerance, out ICurve[] outerProfiles, out ICurve[][] innerProfilesList)
		{
			renderContext.MakeCurrent();

			// Note that text could have changed since Text is a reference type and thus we have to clone it
			Text txt = (Text)text.Clone();
			RegenParams regenParams = new RegenParams(tolerance, this);
			if (txt.RegenMode != regenType.NoRegen)
				txt.Regen(regenParams);
			txt.ConvertTextToCurves(tolerance, null, true, false, this, out outerProfiles, out innerProfilesList);
			txt.Dispose();
		}

        /// <summary>
        /// Gets the text extruded as an array of solids.
        /// </summary>
        /// <param name="text">Text entity to extrude.</param>
        /// <param name="tolerance">Chordal deviation</param>
        /// <param name="amount">How far to extrude.</param>
        /// <param name="endCaps">Indicates if it is desired for the resultant solid to have endcaps in the first and last sections</param>
        /// <returns>An array of Solid.</returns>        
        public Solid[] ExtrudeText(Text text, double tolerance, double amount, bool endCaps)
        {
            return this.ExtrudeText(text, tolerance, amount * text.Plane.AxisZ, endCaps);
        }

        /// <summary>
        /// Gets the text extruded as an array of solids.
        /// </summary>
        /// <param name="text">Text entity to extrude.</param>
        /// <param name="tolerance">Chordal deviation</param>
        /// <param name="amount">Vector transforming the original profile to its final position.</param>
        /// <param name="endCaps">Indicates if it is desired for the resultant solid to have endcaps in the first and last sections</param>
        /// <returns>An array of Solid.</returns>  
        public Solid[] ExtrudeText(Text text, double tolerance, Vector3D amount, bool endCaps)
        {
            ICurve[] outerProfiles;
            ICurve[][] innerProfilesList;
            ExtractTextCurves(text, tolerance, out outerProfiles, out innerProfilesList);

            List<Solid> solidsList = new List<Solid>();

            for (int i = 0; i < outerProfiles.Length; i++)
            {
                if (endCaps)
                {
                    List<ICurve> profile = new List<ICurve> { outerProfiles[i] };
                    profile.AddRange(innerProfilesList[i]);

                    devDept.Velsadex.Entities.Region region = new devDept.Velsadex.Entities.Region(profile, text.Plane, false);
                    solidsList.Add(region.ExtrudeAsSolid(amount, tolerance));
                }
                else
                    solidsList.Add(Solid.Extrusion(outerProfiles[i], innerProfilesList[i], tolerance, amount, endCaps));
            }

            return solidsList.ToArray();
        }

        /// <summary>
        /// Gets the text extruded as an array of meshes.
        /// </summary>
        /// <param name="text">Text entity to extrude.</param>
        /// <param name="tolerance">Chordal deviation</param>
        /// <param name="amount">How far to extrude.</param>
        /// <param name="endCaps">Indicates if it is desired for the resultant solid to have endcaps in the first and last sections</param>
        /// <param name="meshNature">Shading type to use for drawing the mesh.</param>
        /// <returns>An array of Mesh.</returns>   
        public Mesh[] ExtrudeText(Text text, double tolerance, double amount, bool endCaps, Mesh.natureType meshNature)
        {
            return this.ExtrudeText(text, tolerance, amount * text.Plane.AxisZ, endCaps, meshNature);
        }
        
        /// <summary>
        /// Gets the text extruded as an array of meshes.
        /// </summary>
        /// <param name="text">Text entity to extrude.</param>
        /// <param name="tolerance">Chordal deviation</param>
        /// <param name="amount">Vector transforming the original profile to its final position.</param>
        /// <param name="endCaps">Indicates if it is desired for the resultant solid to have endcaps in the first and last sections</param>
        /// <param name="meshNature">Shading type to use for drawing the mesh.</param>
        /// <returns>An array of Mesh.</returns>        
        public Mesh[] ExtrudeText(Text text, double tolerance, Vector3D amount, bool endCaps, Mesh.natureType meshNature)
        {
            ICurve[] outerProfiles;
            ICurve[][] innerProfilesList;
            ExtractTextCurves(text, tolerance, out outerProfiles, out innerProfilesList);

            List<Mesh> meshesList = new List<Mesh>();

            for (int i = 0; i < outerProfiles.Length; i++)
            {
                if (endCaps)
                {
                    List<ICurve> profile = new List<ICurve> { outerProfiles[i] };
                    profile.AddRange(innerProfilesList[i]);

                    devDept.Velsadex.Entities.Region region = new devDept.Velsadex.Entities.Region(profile, text.Plane, false);
                    meshesList.Add(region.ExtrudeAsMesh(amount, tolerance, meshNature));
                }
                else
                    meshesList.Add(Mesh.CreateFromCurves(outerProfiles[i], innerProfilesList[i], tolerance, amount, endCaps, meshNature));
            }

            return meshesList.ToArray();
        }
        #region / Mouse 3D Methods /

        internal void SubscribeMouse3DEvents()
        {
            this.Mouse3DMove -= OnMouse3DMove;
            this.Mouse3DButtonDown -= OnMouse3DButtonDown;
            this.Mouse3DButtonUp -= OnMouse3DButtonUp;

            if (Enabled)
            {
                this.Mouse3DMove += OnMouse3DMove;
                this.Mouse3DButtonDown += OnMouse3DButtonDown;
                this.Mouse3DButtonUp += OnMouse3DButtonUp;
            }
        }
   		#endregion 

        static SelectionBoxColorsSettings CreateDefaultSelectionBoxColors()
			{
				return new SelectionBoxColorsSettings();
			}
        /// <summary>
        /// Gets or sets the colors used to draw the selection box used in rubberband mode.
        /// </summary>
        [Category("ViewportLayout - Selection"), Description("The colors used to draw the selection box and polygon.")]
        public SelectionBoxColorsSettings SelectionBoxColors
		{
			get { return selectionBoxColors; }
			set { selectionBoxColors = value; }
		}
        /// <summary>
        /// Gets whether to serialize <see cref="SelectionBoxColors">SelectionBoxColors</see> .
        /// </summary>
        /// <returns>True to serialize SelectionBoxColors, False otherwise.</returns>
        bool ShouldSerializeSelectionBoxColors()
			{
			return this.SelectionBoxColors.HasChanged(CreateDefaultSelectionBoxColors());
        }
		/// <summary>
        /// Resets <see cref="SelectionBoxColors">SelectionBoxColors</see> to default state.
        /// </summary>
		void ResetSelectionBoxColors()
			{
				SelectionBoxColors = CreateDefaultSelectionBoxColors();
			}
        /// <summary>
		/// Gets or sets the angle in degrees used to select a planar face.
        /// </summary>
		public double FaceSelectionAngle
		{
			get { return faceSelectAngle; }
			set
			{
				if (value != faceSelectAngle)
				{
					faceSelectAngle = value;
					// invalidate all faces
					ClearFaceData(Entities.Regenerated());
					foreach (KeyValuePair<string, Block> kvp in GetAllBlocks())
						ClearFaceData(kvp.Value.Entities);
				}
			}
		}

		static void ClearFaceData(IList<Entity> entList)
		{
			for (int i = 0; i < entList.Count; i++)
			{
				Entity ent = entList[i];
				// allow clearing of a bitArray of selected faces
				if (ent is Solid)
				{
					if (((Solid)ent).Faces != null)
						((Solid)ent).Faces.Clear();
				}
				else if (ent is Mesh)
				{
					if (((Mesh)ent).Faces != null)
						((Mesh)ent).Faces.Clear();
				}
			}
		}

		/// <summary>
        /// Gets whether to serialize <see cref="FaceSelectionAngle">FaceSelectionAngle</see> .
        /// </summary>
        /// <returns>True to serialize FaceSelectionAngle, False otherwise.</returns>
        bool ShouldSerializeFaceSelectionAngle()
        {
			return !(FaceSelectionAngle == 0.5);
        }
		/// <summary>
        /// Resets <see cref="FaceSelectionAngle">FaceSelectionAngle</see> to default state.
        /// </summary>
		void ResetFaceSelectionAngle()
        {
			FaceSelectionAngle = 0.5;
        }

        static MagnifyingGlassSettings CreateDefaultMagnifyingGlass()
        {
            return new MagnifyingGlassSettings();
        }

        /// <summary>
        /// Gets or sets the magnifying glass settings.
        /// </summary>
        [Category("ViewportLayout"), Description("The colors used to draw the selection box and polygon.")]
        public MagnifyingGlassSettings MagnifyingGlass
        {
            get { return magnifyingGlass; }
            set { magnifyingGlass = value; }
        }
        /// <summary>
        /// Gets whether to serialize <see cref="MagnifyingGlass">MagnifyingGlass</see> .
        /// </summary>
        /// <returns>True to serialize MagnifyingGlass, False otherwise.</returns>
        bool ShouldSerializeMagnifyingGlass()
        {
            return this.MagnifyingGlass.HasChanged(CreateDefaultMagnifyingGlass());
        }
        /// <summary>
        /// Resets <see cref="MagnifyingGlass">MagnifyingGlass</see> to default state.
        /// </summary>
        void ResetMagnifyingGlass()
        {
            MagnifyingGlass = CreateDefaultMagnifyingGlass();
        }

        /// <summary>
		/// Determines if the OpenGL context is backed by a Frame Buffer or a Pixel Buffer type.
		/// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool UseFrameBufferObject
		{
			get
			{
				return controlData.useFrameBufferObject;
			}
			set
			{
                controlData.useFrameBufferObject = value;

                if (renderContext == null)
                    return;
				renderContext.MakeCurrent();
				renderContext.ClearShadowMaps();
				ResizeCaptureSurfaces();
				UpdateShadowMaps();

			}
		}

        /// <summary>
		/// Gets or sets whether to use shaders.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool UseShaders
		{
			get 
			{ 
            if (renderContext != null && renderContext.IsDirect3D)
                return true;
            else
			    return controlData.UseShaders; 
            }
			set 
			{
                if (renderContext != null && renderContext.IsDirect3D)
                    return; 

                bool oldValue = controlData.UseShaders;
                controlData.UseShaders = value;

                if (renderContext != null)
                {
                    if (oldValue != value)
                        renderContext.ClearShadowMaps();

                    if (value)
                    {
                        if (!oldValue && renderContext.ShadersSupported)
                            SetupShaders(true);
                    }
                    else
                        CleanUpShaders();

                    ResetRenderAttributes();
                }
            }
		}

        internal void SetupShaders(bool installOrCleanShaders)
        {
            if (renderContext.ShadersSupported)
            {
                try
                {
                    if (Rendered.PlanarReflections)
                        InitViewportShaders();

                    renderContext.InitStandardShaders(Rendered.RealisticShadowQuality, ref StandardShaders, renderContext.ActiveLights);
                    renderContext.InitBlurShader();
                }
                catch (GraphicsException)
                {
                    controlData.ShadersHqrMainSwitch = false;
                    CleanUpShaders();
                }

                // set basic shaders
                if (renderContext.CurrentShaderTechnique == null)
                    renderContext.SetShader(shaderType.Basic, null, false);
            }

            if (installOrCleanShaders)
                ResetRenderAttributes();
        }

        internal void InitViewportShaders()
        {
            if (renderContext == null)
                return;

            renderContext.MakeCurrent();

            for (int vportIndex = 0; vportIndex < Viewports.Count; vportIndex++)
                Viewports[vportIndex].CreateReflectionBmps();
        }

        internal void InitViewportShader(Viewport vp)
        {
            if (renderContext == null)
                return;

            if (!renderContext.ShadersSupported)
                return;

            renderContext.MakeCurrent();

            vp.CreateReflectionBmps();
        }

        private void CleanUpShaders()
        {
            if (viewportCollection == null)
                return;

            for (int vportIndex = 0; vportIndex < Viewports.Count; vportIndex++)
                Viewports[vportIndex].DisposeShaders();

            if (renderContext.IsDirect3D && Viewports.Count > 0)
            {
                Dictionary<shaderType, IShaderTechnique> viewportShaders = Viewports[0].GetShaders();
                renderContext.CleanUpShaders(ref viewportShaders);
            }

            renderContext.CleanUpShaders(ref StandardShaders);
            renderContext.SetShader(shaderType.NoShader, null, false);
            renderContext.SetShaders(null, false, null);
        }

        #region / Snapshot methods /

        /// <summary>
        /// Creates a reference image to be used as a source to create a reference image file for comparison testing.
        /// </summary>
        public Bitmap CreateReferenceImage(viewType viewType = viewType.Trimetric)
        {
            return Viewports[ActiveViewport].CreateReferenceImage(viewType);
        }

        /// <summary>
        /// Takes a screenshot of active Viewport and performs a comparison testing based on a reference image.
        /// </summary>
        /// <param name="expectedImage">The reference image that contains the expected picture.</param>
        /// <param name="actualImage">The image created for comparison testing.</param>
        /// <param name="diffImage">The image of the pixels that doesn't match between the 2 images, transparent otherwise.</param>
        /// <param name="viewType">The view type of the Viewport.</param>
        /// <param name="pixelTransparency">The percent of pixels transparency in the comparing image that doesn't match.
        /// <para>Valid values are in the 0.0 - 1.0 range.</para></param>
        /// <returns>The percent of pixels that doesn't match between the 2 images.</returns>
        public double CompareWithReferenceImage(Bitmap expectedImage, out Bitmap actualImage, out Bitmap diffImage, viewType viewType = viewType.Trimetric, double pixelTransparency = 0.3)
        {
            return CompareWithReferenceImage(expectedImage, out actualImage, out diffImage, viewType, pixelTransparency, Color.Fuchsia);
        }

        /// <summary>
        /// Takes a screenshot of active Viewport and performs a comparison testing based on a reference image.
        /// </summary>
        /// <param name="expectedImage">The reference image that contains the expected picture.</param>
        /// <param name="actualImage">The image read.</param>
        /// <param name="diffImage">The image of the pixels that doesn't match between the 2 images, transparent otherwise.</param>
        /// <param name="pixelTransparency">The percent of pixels transparency in the comparing image that doesn't match.
        /// <para>Valid values are in the 0.0 - 1.0 range.</para></param>
        /// <returns>The percent of pixels that doesn't match between the 2 images.</returns>
        public double CompareWithReferenceImage(Bitmap expectedImage, Bitmap actualImage, out Bitmap diffImage, double pixelTransparency = 0.3)
        {
            return CompareWithReferenceImage(expectedImage, actualImage, out diffImage, pixelTransparency, Color.Fuchsia);
        }

        /// <summary>
        /// Takes a screenshot of active Viewport and performs a comparison testing based on a reference image.
        /// </summary>
        /// <param name="expectedImage">The reference image that contains the expected picture.</param>
        /// <param name="actualImage">The image created for comparison testing.</param>
        /// <param name="diffImage">The image of the pixels that doesn't match between the 2 images, transparent otherwise.</param>
        /// <param name="viewType">The view type of the Viewport.</param>
        /// <param name="pixelTransparency">The percent of pixels transparency in the comparing image that doesn't match.
        /// <para>Valid values are in the 0.0 - 1.0 range.</para></param>
        /// <param name="errorPixelColor">The color to use to emphasize error pixels in the comparing image.</param>
        /// <returns>The percent of pixels that doesn't match between the 2 images.</returns>
        public double CompareWithReferenceImage(Bitmap expectedImage, out Bitmap actualImage, out Bitmap diffImage, viewType viewType, double pixelTransparency, Color errorPixelColor)
        {
            return Viewports[ActiveViewport].CompareWithReferenceImage(expectedImage, out actualImage, out diffImage, viewType, pixelTransparency, errorPixelColor);
        }

        /// <summary>
        /// Performs a comparison testing between 2 images.
        /// </summary>
        /// <param name="expectedImage">The reference image that contains the expected picture.</param>
        /// <param name="actualImage">The image to read.</param>
        /// <param name="diffImage">The image of the pixels that doesn't match between the 2 images, transparent otherwise.</param>
        /// <param name="pixelTransparency">The percent of pixels transparency in the comparing image that doesn't match.
        /// <para>Valid values are in the 0.0 - 1.0 range.</para></param>
        /// <param name="errorPixelColor">The color to use to emphasize error pixels in the comparing image.</param>
        /// <returns>The percent of pixels that doesn't match between the 2 images.</returns>
        public double CompareWithReferenceImage(Bitmap expectedImage, Bitmap actualImage, out Bitmap diffImage, double pixelTransparency, Color errorPixelColor)
        {
			return Viewports[ActiveViewport].CompareWithReferenceImage(expectedImage, actualImage, out diffImage, pixelTransparency, errorPixelColor);
        }

		#endregion
		/// <summary>
        /// Gets or sets the AttributeReferences visibility mode.
		/// </summary>
		[Category("ViewportLayout"), Description("Gets or sets the AttributeReferences visibility mode.")]
		public attributeReferenceVisibilityType AttributeReferenceVisibilityMode
		{
			get
			{
				return attributeReferenceVisibility;
			}
			set
			{
				attributeReferenceVisibility = value;
			}
        }

        /// <summary>
        /// Gets whether to serialize <see cref="AttributeReferenceVisibilityMode">AttributeReferenceVisibilityMode</see> .
        /// </summary>
        /// <returns>True to serialize AttributeReferenceVisibilityMode, False otherwise.</returns>
        bool ShouldSerializeAttributeReferenceVisibilityMode()
        {
            return !(AttributeReferenceVisibilityMode == attributeReferenceVisibilityType.Normal);
        }
        /// <summary>
        /// Resets <see cref="AttributeReferenceVisibilityMode">AttributeReferenceVisibilityMode</see> to default state ( Normal ).
        /// </summary>
        void ResetAttributeReferenceVisibilityMode()
        {
            AttributeReferenceVisibilityMode = attributeReferenceVisibilityType.Normal;
        }

    }
}

#endif
