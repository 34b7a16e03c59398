/*
 * Creates, rebuilds and releases the rendering resources of the viewport layout control, and runs
 * its paint path. OnHandleCreated builds a render context, trying OpenGL or Direct3D with a
 * fallback, then compiles viewports, textures, text mosaics and overlay graphics through
 * RenderViewports and CompileUserInterfaceElements. OnPaint either draws the scene, shows a stored
 * snapshot, or paints an error panel. The error panel is driven by the errorInPaint flag and the
 * message fields set by SetPaintError and ShowDesignError. ReleaseResources2 undoes the
 * construction while the same context is current, then disposes the context last.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex.Labels;
using devDept.Velsadex.Entities;
using devDept.Diagnostic;
using SWF = System.Windows.Forms;

namespace devDept.Velsadex
{
    public partial class ViewportLayout : ViewportLayoutBase
    {
        /// <summary>
        /// Tears down every GPU-side resource owned by the layout. It does nothing beyond
        /// suspending when no render context was ever created.
        /// </summary>
        internal void ReleaseResources2()
        {
            // Suspends the control first so that no paint or timer tick tries to draw with
            // resources that are being freed.
            SetSuspended(true);

            if (renderContext != null)
            {
                // The navigation timer is stopped before anything is freed, so its tick cannot run
                // against half-disposed objects.
                if (navigationTimer != null)
                    navigationTimer.Stop();

                // The context is made current before any disposal, because the GPU objects below
                // belong to it and must be freed while it is active.
                renderContext.MakeCurrent();

                BoundingBox.Dispose();
                
                if (EntityCache != null)
                    EntityCache.Dispose();

                // Passing false also disposes the items of the block dictionary, in addition to
                // the entities of referenced and shared blocks.
                DisposeEntities(false);

                if (sceneEntities != null)
                    sceneEntities.Dispose();
                
                if (MaterialMap != null)
                    MaterialMap.Dispose();
                
                for (int i = 0; i < Viewports.Count; i++)
                    Viewports[i].Dispose();

                if (progressBar != null)
                    progressBar.Dispose();

                if (defaultTexture != null)
                    defaultTexture.FreeResources();

                manipulator.Dispose();
                selectionGraphics.Dispose();

                // Without a created context (the error panel) no text texture was made.
                if (textures != null)
                    for (int i = 0; i < textures.Length; i++)
                        textures[i].Dispose();
                
                hoverGraphics.Dispose();
                overlayGraphicsA.Dispose();
                overlayGraphicsD.Dispose();
                overlayGraphicsE.Dispose();
                dimGraphics.Dispose();
                overlayGraphicsB.Dispose();
                overlayGraphicsC.Dispose();

                // Disposes the engine graphics of every assembly, not only the main one.
                DisposeEngineGraphicsForAllAssemblies();

                viewSettings.Dispose();
                MagnifyingGlass.Dispose();

                CleanUpShaders();
                
                // Each mosaic, texture and the environment is nulled after disposal, so later null
                // checks in CompileUserInterfaceElements and the mosaic builders treat them as
                // absent.
                if (overlayMosaic != null)
                {
                    overlayMosaic.Dispose();
                    overlayMosaic = null;
                }

                if (environmentMosaic != null)
                {
                    environmentMosaic.Dispose();
                    environmentMosaic = null;
                }

                if (shadowMosaic != null)
                {
                    shadowMosaic.Dispose();
                    shadowMosaic = null;
                }

                if (environment != null)
                {
                    environment.Dispose();
                    environment = null;
                }

                if (nullTexture != null)
                {
                    nullTexture.Dispose();
                    nullTexture = null;
                }


                // The render context is disposed last, since every resource above needed it
                // current. Nulling it makes HasValidContext false and makes later calls to this
                // method skip the teardown.
                renderContext.Dispose();
                renderContext = null;
            }
        }

        /// <summary>
        /// Compiles everything that draws through the given context, in this order: user interface
        /// elements, EntityCache, MaterialMap, then each viewport. The trace messages bracket the
        /// steps so a failure can be located in the log.
        /// </summary>
        internal void RenderViewports(RenderContextBase rc)
        {
            Logger.Instance.Trace(InstanceId, "Compiling scene output");
            
            CompileUserInterfaceElements();

            if(EntityCache != null)
            {
                Logger.Instance.Trace(InstanceId, "Gnomon compiling");
                EntityCache.Compile(rc);
            }

            if (MaterialMap != null)
            {
                Logger.Instance.Trace(InstanceId, "NavigationCube compiling");
                MaterialMap.Compile(rc);
            }

            for(int i=0; i < Viewports.Count; i++)
            {
                Viewport v = Viewports[i];
                Logger.Instance.Trace(InstanceId, "Viewport compiling {0}", v.GetTypeName());
                v.Compile(rc);
            }

            // Environment mapping needs more than one texture unit, so it is switched off on
            // contexts without multitexturing rather than failing at draw time.
            if (!rc.MultitexturingSupported)
                Rendered.EnvironmentMapping = false;
            
            Logger.Instance.Trace(InstanceId, "Scene compile successful");
        }

        /// <summary>
        /// A context counts as valid only when it exists and reports itself valid. A null context
        /// returns false without being called.
        /// </summary>
        internal static bool IsContextValid(RenderContextBase rc)
        {
            return rc != null && rc.IsValid();
        }

        internal bool HasValidContext()
        {
            return IsContextValid(renderContext);
        }

        /// <summary>
        /// Removes all entities from the main assembly viewed by the control.
        /// </summary>
        public void Clear()
        {
            // The scene is reset only when EntityCache exists, so calling Clear before the handle
            // is created just clears the paint-error flag.
            if (EntityCache != null)
            {
                EntityCache.SetCurrent(null, true);
                EntityCache.Clear();

                // Entities are cleared after the cache's current item is reset to null, and before
                // the shared tables, which leaves no current entity pointing at a disposed object.
                ClearEntities();

                sceneEntities.Clear(null);
                MaterialMap.Clear();
                TextStyles.Clear();
                LineTypes.Clear();

                ClearCharDefs();

                this.Entities.Parents.Clear();

                // Each viewport is told the scene changed, so its cached extents and views are
                // recomputed against the now empty scene.
                for (int i = 0; i < viewportCollection.Count; i++)
                    viewportCollection[i].SceneUpdated();
            }

            // Runs whether or not anything was cleared. It lifts a previous paint error,
            // re-enabling normal drawing and dropping GraphicsDataWithError.
            SetErrorInPaint(false);
        }

        /// <summary>
        /// Disposes entities while skipping the block dictionary's own disposal, then empties the
        /// dictionary and the referenced and shared block tables. The emptied objects can be reused
        /// afterwards.
        /// </summary>
        private void ClearEntities()
        {
            DisposeEntities(true);

            if (blockDictionary != null)
                blockDictionary.Clear();

            GetReferencedBlocks().Clear();
            GetSharedBlocks().Clear();
        }

        /// <summary>
        /// With skipBlockDisposal false the dictionary's items are disposed too; with true only
        /// entities inside referenced and shared blocks are disposed. In both cases the block
        /// tables themselves are left for the caller to empty.
        /// </summary>
        private void DisposeEntities(bool skipBlockDisposal)
        {
            if (!skipBlockDisposal && blockDictionary != null)
                blockDictionary.DisposeItems();

            foreach (KeyValuePair<string, Block> block in GetReferencedBlocks())
            {
                foreach (Entity ent in block.Value.Entities)
                    ent.Dispose();
            }

            foreach (KeyValuePair<string, Block> block in GetSharedBlocks())
            {
                foreach (Entity ent in block.Value.Entities)
                    ent.Dispose();
            }
        }

        /// <summary>
        /// Scales the control for displaying at the specified DPI.
        /// </summary>
        public void ScaleForDPI()
        {
            // Scales the control's size and then the DPI-dependent members.
            Size = UtilityEx.ScaleForDPI(Size);
            ApplyDpiScaling();
        }

        /// <summary>
        /// Rescales the font, each viewport, the manipulator, button style, magnifying glass and
        /// pick box through UtilityEx.ScaleForDPI. The size of the control itself is left alone
        /// here.
        /// </summary>
        private void ApplyDpiScaling()
        {
            Font = UtilityEx.ScaleForDPI(Font, false);
                        
            foreach (var item in Viewports)
                ((Viewport)item).ScaleForDPI();

            this.ObjectManipulator.Size = UtilityEx.ScaleForDPI(this.ObjectManipulator.Size);

            ButtonStyle.Size = UtilityEx.ScaleForDPI(ButtonStyle.Size);
            MagnifyingGlass.Size = UtilityEx.ScaleForDPI(MagnifyingGlass.Size);
            PickBoxSize = UtilityEx.ScaleForDPI(PickBoxSize);
        }

        /// <summary>
        /// Override of OnHandleCreated event handler.
        /// </summary>
        /// <param name="e">Standard EventArgs parameter.</param>
        protected override void OnHandleCreated(EventArgs e)
        {
            Logger.Instance.Trace(InstanceId, "*****************************************************");

            if (ControlData.IsVirtualMachine())
                Logger.Instance.Info(InstanceId, "Virtual machine detected");
            else
                Logger.Instance.Info(InstanceId, "Physical machine detected");

            // A zero width or height cannot back a render surface, so creation is aborted with an
            // exception after logging.
            if (Size.Width == 0 || Size.Height == 0)
            {
                string errorStr = "Control size not valid";

                Logger.Instance.Error(InstanceId, errorStr, null);

                throw new VelsadexException(errorStr);
            }
            
            // DPI scaling is skipped at design time so the designer shows unscaled sizes.
            if (!IsDesignMode())
                ApplyDpiScaling();

            SetParentHandle(Handle);

            PrepareToolTip();
            
            SetStyle(SWF.ControlStyles.ResizeRedraw, true);
            
            SetSuspended(false);
            
            // Viewports receive the handle-created notification before the corner images and the
            // render context are built.
            for (int i = 0; i < Viewports.Count; i++)
                Viewports[i].OnHandleCreated(e);
                        
            BuildCornerImages();

            Entities.ParentIsFrozen(this);

            // If a paint error is already set, no render context is attempted and the control
            // falls through to the timers and base handling, leaving the error panel on screen.
            if (!IsErrorInPaint())
            {
                defaultCursor = Cursor;

                bool isRenderContextCreated = false;

                // Up to two passes are made. A Direct3D failure that throws sets the renderer
                // field to OpenGL in the catch, and the second pass then gets another attempt. The
                // loop exits as soon as a context is created.
                for (int k = 0; k < 2; k++)
                {
                    if (isRenderContextCreated)
                        break;

                    switch (Renderer)
                    {
                        case rendererType.OpenGL:

                            // The OpenGL context needs OpenglSetup with the control data after a
                            // successful Create. A failed Create is only logged, so the loop may
                            // try again.
                            renderContext = new OglRenderContext(Size, controlData);
                            isRenderContextCreated = renderContext.Create();
                            if (isRenderContextCreated)
                                ((OglRenderContext)renderContext).OpenglSetup(controlData);
                            else
                                Logger.Instance.Error(InstanceId, "Unable to create the OpenGl context", null);

                            break;

                        case rendererType.Direct3D:

                            try
                            {
                                renderContext = new D3DRenderContextWF(Size, controlData);
                                isRenderContextCreated = renderContext.Create();
                            }
                            catch (Exception)
                            {
                                // Do not use Direct3D if there have been errors (--> fallback)
                                renderer = rendererType.OpenGL;
                            }
                            break;
                    }
                }

                // When both passes fail, the failure is turned into a paint error, so OnPaint will
                // draw the error panel with this message.
                if (!isRenderContextCreated)
                {
                    string str = "Unable to create a valid rendering context";

                    Logger.Instance.Error(InstanceId, str, null);
                    SetPaintError(str);
                }

                Logger.Instance.Info(InstanceId, "Active backbuffer: {0}-{1}", RendererName, RendererVersion);
                
                Logger.Instance.Info(InstanceId, "Initializing previous colors");
                renderContext.InitializePreviousColors();

                renderContext.InitializeCurrentWireColor();

                Logger.Instance.Info(InstanceId, "Initializing GL* states");
                // State initialization must follow a valid context, as the inline comment says,
                // and it comes after the colour setup so the initial states match the tracked
                // colours.
                renderContext.InitializeStates(); // You must call this method after setting up a valid render context.

                Logger.Instance.Info(InstanceId, "Forcing shader realignment");
                // Pushing the light set forces the shaders to re-sync with the current lights.
                renderContext.UpdateActiveLights(lights); 

                if (!IsDesignMode())
                {
                    RefreshRenderSurfaces();
                }

                // Texture, shader and viewport setup run only for a created context, since each of
                // them allocates on the GPU.
                if (isRenderContextCreated)
                {
                    ClearCharDefs();
                    CreateTextTextures();

                    defaultTexture = renderContext.CreateTexture2D();

                    // The bitmap is disposed by the using block once Load has run. The default
                    // texture is what the viewports and manipulator compile against in
                    // CompileUserInterfaceElements.
                    using (System.Drawing.Bitmap temp = StepTranslatorResources.GetBitmap10())
                        defaultTexture.Load(renderContext, temp, textureFilteringFunctionType.Linear, textureFilteringFunctionType.Linear, true, true, true, true, false);

                    if (IsDesignMode())
                        controlData.ShadersHqrMainSwitch = false;

                    // Shaders are built only when none exist yet. A context recreated on an
                    // existing layout keeps its standard shaders.
                    if (this.StandardShaders == null)
                    {
                        SetupShaders(false);
                    }

                    RenderViewports(renderContext);

                    // Each viewport is initialized with the control height and the new context
                    // before its frustum is set, because the frustum depends on that
                    // initialization.
                    for (int i = 0; i < Viewports.Count; i++)
                    {
                        viewportCollection[i].Initialize(GetHeight(), renderContext, true);
                        viewportCollection[i].SetFrustum();
                    }

                    if (ProgressBar == null)
                        progressBar = new ProgressBar();

                    PrepareToolTip();

                    if (IsDesignMode())
                        UpdateShadowMaps();

                    // Holds a selection-changed argument object for this layout, created once the
                    // context is ready.
                    lastSelectionArgs = new ViewportLayout.SelectionChangedEventArgs(this);
                }
            }

            // Interaction and input state are recreated on every handle creation, whether or not a
            // context was made.
            interactionState = new InteractionState();
            inputState = new InputState();

            StartRefreshTimer();

            fpsStopWatch.Start();

            base.OnHandleCreated(e);

            Logger.Instance.Info(InstanceId, "Successful handle creation");
            Logger.Instance.Trace(InstanceId, "*****************************************************");
        }

        /// <summary>
        /// Creates the navigation timer, shadow maps and touch controller once, outside design
        /// mode. A non-null timer marks the work as done, so repeated handle creation does not
        /// duplicate the Tick handler.
        /// </summary>
        private void StartRefreshTimer()
        {
            if (!IsDesignMode() && navigationTimer == null)
            {
                navigationTimer = new System.Windows.Forms.Timer();
                // The timer ticks every 300 ms. It is not started here.
                navigationTimer.Interval = 300;
                navigationTimer.Tick += OnNavigationTimerTick;

                InitializeShadowMaps();

                try
                {
                    // A touch controller that cannot be constructed is not fatal; renderState
                    // stays null and the layout works without it.
                    renderState = new TouchController(this);
                }
                catch
                {
                    renderState = null;
                }
            }
        }
        
        /// <summary>
        /// Resizes shadow maps to the control size and the realistic shadow quality. It returns
        /// early with no context, no viewports, no shadow or multitexture support, or when the
        /// bounding box cannot be recalculated.
        /// </summary>
        private void UpdateShadowMaps()
        {
            if (renderContext == null || viewportCollection.Count == 0 || !renderContext.HasShadow() || !renderContext.HasMultiTexture())
                return;
          
            if (!RecalculateBoundingBox())
                return;

            bool needsRecompilation = false;

            // ResizeShadowMaps reports through the ref flag whether the new maps require different
            // shaders. Only then are the shaders rebuilt with SetupShaders(true).
            renderContext.ResizeShadowMaps(Size, Rendered.RealisticShadowQuality, ref needsRecompilation);

            if (needsRecompilation)
                SetupShaders(true);
        }

        /// <summary>
        /// Builds a text label at a 3D location and regenerates it at once at scale 1 with the
        /// current context, so the returned label is ready to draw.
        /// </summary>
        internal TextOnly CreateTextLabel(Point3D location, string text, Font font, Color color)
        {
            TextOnly label = new TextOnly(location, text, font, color);
            label.Regen(renderContext, 1f);
            return label;
        }

        /// <summary>
        /// Rebuilds the border-colour pixel and the four rounded-corner masks from the border
        /// settings.
        /// </summary>
        private void BuildCornerImages()
        {
            borderSettings.Update(false);

            Color borderColor = RenderContextUtility.ConvertColor(borderSettings.Color);
            int radius = borderSettings.CornerRadius;

            if (borderSettings.Visible)
            {
                if (backBuffer != null)
                    backBuffer.Dispose();

                // A visible border gets a 1x1 bitmap holding only the border colour, replacing any
                // earlier one.
                backBuffer = new System.Drawing.Bitmap(1, 1);
                backBuffer.SetPixel(0, 0, borderColor);
            }

            // Corner masks are made only for a positive radius and an existing parent, since they
            // are painted in the parent's back colour.
            if (radius > 0 && ParentExists())
            {
                System.Drawing.Bitmap corners = new System.Drawing.Bitmap(radius * 2, radius * 2, PixelFormat.Format32bppArgb);

                using (System.Drawing.Graphics g = System.Drawing.Graphics.FromImage(corners))
                {
                    g.Clear(Color.Transparent);

                    // The rectangle and the inscribed ellipse share one path. Under the default
                    // alternate fill mode their overlap is not filled, so only the four areas
                    // outside the ellipse get the parent colour.
                    GraphicsPath path = new GraphicsPath();
                    path.AddRectangle(new Rectangle(0, 0, radius * 2, radius * 2));
                    path.AddEllipse(0, 0, radius * 2 - 1, radius * 2 - 1);
                    g.FillPath(new SolidBrush(ParentBackColor()), path);

                    if (borderSettings.Visible)
                        g.DrawEllipse(new Pen(borderColor), 0, 0, radius * 2 - 1, radius * 2 - 1);
                }

                if (frontBuffer != null)
                    frontBuffer.Dispose();

                // Each corner buffer is an r-by-r quadrant of the 2r-by-2r image, picked by the
                // draw offset. With r = 8, offset (0,0) gives the top-left 8x8 corner here; (-8,0)
                // gives top-right, (-8,-8) bottom-right and (0,-8) bottom-left for the next three
                // buffers.
                frontBuffer = new System.Drawing.Bitmap(radius, radius);
                using (System.Drawing.Graphics g = System.Drawing.Graphics.FromImage(frontBuffer))
                    g.DrawImage(corners, 0, 0);

                if (selectionBuffer != null)
                    selectionBuffer.Dispose();

                selectionBuffer = new System.Drawing.Bitmap(radius, radius);
                using (System.Drawing.Graphics g = System.Drawing.Graphics.FromImage(selectionBuffer))
                    g.DrawImage(corners, -radius, 0);

                if (pickBuffer != null)
                    pickBuffer.Dispose();

                pickBuffer = new System.Drawing.Bitmap(radius, radius);
                using (System.Drawing.Graphics g = System.Drawing.Graphics.FromImage(pickBuffer))
                    g.DrawImage(corners, -radius, -radius);

                if (overlayBuffer != null)
                    overlayBuffer.Dispose();

                overlayBuffer = new System.Drawing.Bitmap(radius, radius);
                using (System.Drawing.Graphics g = System.Drawing.Graphics.FromImage(overlayBuffer))
                    g.DrawImage(corners, 0, -radius);
            }
        }

        /// <summary>
        /// Resets the pending draw count and makes sure there is at least one viewport unless the
        /// layout was already validated, then lays out the viewports.
        /// </summary>
        public override void InitializeViewports()
        {
            pendingDrawCount = 0;

            if (!isLayoutValidated && Viewports.Count == 0)
                Viewports.Add(new Viewport());

            UpdateViewportsSizeAndLocation();
        }

        /// <summary>
        /// Initializes and compiles the user interface elements (grid, wallpaper, trackball...).
        /// </summary>
        public void CompileUserInterfaceElements()
        {
            CompileUserInterfaceElements(null);
        }

        /// <summary>
        /// Recompiles the per-viewport interface elements for one viewport, or for every viewport
        /// when the argument is null. It then rebuilds the shared overlays, environment and text
        /// mosaics. It is a no-op while properties are refreshing or before a context exists.
        /// </summary>
        public void CompileUserInterfaceElements(Viewport viewport)
        {
            if (isPropertyRefreshing)
                return;

            if (renderContext == null)
                return;

            // Compilation allocates in the context, so it must be current first.
            renderContext.MakeCurrent();
            
            if (viewport == null)
            {
                for (int i = 0; i < Viewports.Count; i++)
                    Viewports[i].Compile(defaultTexture);
            }
            else
                viewport.Compile(defaultTexture);

            // The bounding box is regenerated here only when visible and when its regen mode is
            // not a full regen.
            if (BoundingBox.Visible && BoundingBox.hue.RegenMode != regenType.FullRegen)
                BoundingBox.hue.Regen(renderContext, 1.0f);

            // The manipulator is given this layout before compiling, because its Compile uses the
            // layout and the default texture.
            this.ObjectManipulator.viewportLayout = this;
            this.ObjectManipulator.Compile(this, defaultTexture);

            // Compiling user interface objects.
            CompileScene(renderContext);

            if (!IsDesignMode())
                UpdateShadowMaps();

            UpdateAllViewportToolBars(viewport);

            // The previous environment is freed before a new one is compiled from the current
            // environment-mapping image, so repeated calls do not accumulate GPU objects.
            if (environment != null)
                environment.Dispose();

            environment = renderContext.CompileEnvironment(Rendered.EnvironmentMappingImage);

            BuildRendererInfoMosaic(renderContext, IsHardwareAccelerated, Font, GetNativeHandle());

            // Create mosaic containing characters for the CharDef string.
            BuildLogTextureMosaic(renderContext, Font, GetNativeHandle());

            // The null texture is dropped here, not recreated.
            if (nullTexture != null)
            {
                nullTexture.Dispose();
                nullTexture = null;
            }
        }

        /// <summary>
        /// Builds a 3x4 texture mosaic of 12 text tiles. Slot 0 holds the backbuffer description,
        /// slot 1 the word Renderer, and slots 2 to 11 the digits 0 to 9.
        /// </summary>
        internal void BuildRendererInfoMosaic(RenderContextBase rc, bool hardwareAccelerated, Font font, IntPtr handle)
        {
            System.Drawing.Color fontCol = Color.White;

            if (environmentMosaic != null)
                environmentMosaic.Dispose();
            
            int currPos = 0;
            
            string vendorStringToPrint = string.Empty;

            vendorStringToPrint = "Backbuffer: ";

            System.Drawing.Bitmap[] charArrays = new System.Drawing.Bitmap[12];

            // With hardware acceleration the line names Direct3D with its major and minor version,
            // or OpenGL; otherwise it names GDI. For example, Direct3D version 11.0 gives
            // "Backbuffer: Direct3D 11.0" followed by a line break.
            if (hardwareAccelerated)
            {
                if (renderContext.IsDirect3D)
                    vendorStringToPrint += "Direct3D " + renderContext.RendererVersion.Major + "." + renderContext.RendererVersion.Minor;
                else
                    vendorStringToPrint += "OpenGL";

                vendorStringToPrint += "\r\n";
            }
            else
                vendorStringToPrint += "GDI";
            
            charArrays[currPos++] = charDefTextureBitmap(vendorStringToPrint, font, fontCol, System.Drawing.Color.Empty, handle, System.Drawing.RotateFlipType.Rotate180FlipX, true, false, default(System.Drawing.Color));
            charArrays[currPos++] = charDefTextureBitmap("Renderer", font, fontCol, System.Drawing.Color.Empty, handle, System.Drawing.RotateFlipType.Rotate180FlipX, true, false, default(System.Drawing.Color));
            AddDigitTextures(font, fontCol, handle, ref currPos, charArrays);

            environmentMosaic = new TextureMosaic(rc, 3, 4, charArrays);

            // The source bitmaps are disposed once the mosaic has been built from them. Every slot
            // is filled above, so none is null here.
            for (int i = 0; i < charArrays.Length; i++)
                charArrays[i].Dispose();
        }

        /// <summary>
        /// Renders the digits 0 to 9 into ten consecutive slots starting at currentPosition,
        /// outlines each one, and leaves currentPosition ten further on. The array needs ten free
        /// slots from that index.
        /// </summary>
        private void AddDigitTextures(Font font, Color color, IntPtr handle, ref int currentPosition, System.Drawing.Bitmap[] charArrays)
        {
            for (int i = 0; i < 10; i++)
            {
                charArrays[currentPosition] = charDefTextureBitmap(i.ToString(), font, color, System.Drawing.Color.Empty, handle, System.Drawing.RotateFlipType.Rotate180FlipX, true, false, default(System.Drawing.Color));
                OutlineChar(ref charArrays[currentPosition], System.Drawing.Color.Empty);

                currentPosition++;
            }
        }

        /// <summary>
        /// Builds a 3x5 mosaic from 13 tiles: the trace level with the logger id, the viewport
        /// instance id, the word CharDef, and the digits 0 to 9 in slots 3 to 12.
        /// </summary>
        internal void BuildLogTextureMosaic(RenderContextBase rc, Font font, IntPtr handle)
        {
            System.Drawing.Color fontCol = Color.White;

            if (shadowMosaic != null)
                shadowMosaic.Dispose();
            
            System.Drawing.Color bkg = System.Drawing.Color.Empty;

            int currPos = 0;

            System.Drawing.Bitmap[] charArrays = new System.Drawing.Bitmap[13];

            string traceLevelStr = EnumExtender.GetDisplayName(Logger.Instance.TraceLevel);

            // When backbuffer capture is on and the level is Error, the tile shows Trace instead
            // of the level's display name.
            if (Logger.Instance.CaptureBackbufferImages && Logger.Instance.TraceLevel == GraphicsLoggingLevel.Error)
                traceLevelStr = "Trace";

            charArrays[currPos++] = charDefTextureBitmap(string.Format("Trace {0}\r\nPID {1}", traceLevelStr, Logger.Instance.Id), font, fontCol, bkg, handle, System.Drawing.RotateFlipType.Rotate180FlipX, true, false, default(System.Drawing.Color));
            charArrays[currPos++] = charDefTextureBitmap(string.Format("Viewport {0}", InstanceId), font, fontCol, bkg, handle, System.Drawing.RotateFlipType.Rotate180FlipX, true, false, default(System.Drawing.Color));
            charArrays[currPos++] = charDefTextureBitmap("CharDef", font, fontCol, bkg, handle, System.Drawing.RotateFlipType.Rotate180FlipX, true, false, default(System.Drawing.Color));

            AddDigitTextures(font, fontCol, handle, ref currPos, charArrays);
            
            shadowMosaic = new TextureMosaic(rc, 3, 5, charArrays);

            for (int i = 0; i < charArrays.Length; i++)
                charArrays[i].Dispose();
        }

        /// <summary>
        /// Compiles the eight overlay graphics objects, each with its matching draw callback. The
        /// callbacks object carries this layout and the context for the callbacks to use.
        /// </summary>
        private void CompileScene(RenderContextBase rc)
        {
            CompileCallbacks callbacks = new CompileCallbacks();
            callbacks.Layout = this;
            callbacks.RenderContext = rc;

            callbacks.RenderContext.Compile(selectionGraphics, callbacks.DrawSelection, null);
            callbacks.RenderContext.Compile(overlayGraphicsA, callbacks.DrawOverlayA, null);
            callbacks.RenderContext.Compile(overlayGraphicsD, callbacks.DrawOverlayD, null);
            callbacks.RenderContext.Compile(overlayGraphicsE, callbacks.DrawOverlayE, null);
            callbacks.RenderContext.Compile(hoverGraphics, callbacks.DrawHover, null);
            callbacks.RenderContext.Compile(dimGraphics, callbacks.DrawDim, null);
            callbacks.RenderContext.Compile(overlayGraphicsB, callbacks.DrawOverlayB, null);
            callbacks.RenderContext.Compile(overlayGraphicsC, callbacks.DrawOverlayC, null);
        }

        /// <summary>
        /// The layout is idle only when its buffer is not dirty and it does not have focus.
        /// </summary>
        internal bool IsIdle()
        {
            return !isBufferDirty && !hasFocus;
        }

        /// <summary>
        /// Gets or sets the font of the specified control.
        /// </summary>
        [System.ComponentModel.Description("Affects the font of the fps string.")]
        public override Font Font
        {
            get
            {
                return base.Font;
            }

            // A font change also refreshes the design-time snapshot, because the font drives the
            // fps string.
            set
            {
                base.Font = value;
                RefreshDesignSurface(this);
            }
        }

        /// <summary>
        /// Outside design mode this does nothing. In design mode it re-renders the snapshot and
        /// invalidates the control so OnPaint draws the new image.
        /// </summary>
        private static void RefreshDesignSurface(ViewportLayout viewportLayout)
        {
            if (viewportLayout.IsDesignMode())
            {
                viewportLayout.UpdateDesignModeScene();
                viewportLayout.Invalidate();
            }
        }

        /// <summary>
        /// Gets whether we are moving the splitter (SplitterV or SplitterH).
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool SplitterMoving
        {
            get
            {
                return isHandleReady;
            }
            // The flag is stored in isHandleReady. Setting it to true re-renders the design
            // snapshot and repaints at once, so OnPaint can show the snapshot while it stays true.
            set
            {
                isHandleReady = value;
                if (isHandleReady)
                {
                    UpdateDesignModeScene();
                    Refresh();
                }
            }
        }

        /// <summary>
        /// Gets wheter rendering error happened while drawing.
        /// </summary>
        public bool ErrorInPaint
        {
            get
            {
                return controlData.errorInPaint;
            }
        }

        /// <summary>
        /// This event is raised when an error happens during the drawing.
        /// </summary>
        [Category("ViewportLayout"), System.ComponentModel.Description("Occurs when an error happens during the drawing.")]
        public event ErrorEventHandler ErrorOccurred
        {
            add { errorHandler += value; }
            remove { errorHandler -= value; }
        }

        /// <summary>
        /// Event called when a painting event occurs.
        /// </summary>
        /// <param name="e">Standard PaintEventArgs parameter.</param>
        protected override void OnPaint(SWF.PaintEventArgs e)
        {
            // Try to avoid deadlocks on Close with frozen parent
            if (EntityList.parentIsFrozen)
            {
                // While the parent entity list is frozen, painting is skipped. A timer is created
                // once, firing immediately and then every 20 ms, with DisposeAnimationTimer as its
                // callback.
                if (animationTimer2 == null)
                    animationTimer2 = new System.Threading.Timer(DisposeAnimationTimer, null, 0, 20);
                
                return;
            }

            // The error panel takes priority over design mode and normal drawing. Returning here
            // also skips base.OnPaint.
            if (IsErrorInPaint())
            {
                PaintDesignError(e.Graphics);
                return;
            }
            else if (IsDesignMode() || SplitterMoving)
            {                
                // In design mode, or while the splitter is moving, the stored snapshot bitmap is
                // drawn instead of rendering the scene. Nothing is drawn if no snapshot exists.
                if (snapshot != null)
                    e.Graphics.DrawImage(snapshot, 0, 0);                
            }
            else
            {
                OnPaint();
            }

            base.OnPaint(e);
        }

        /// <summary>
        /// Draws the error panel: a light grey background, a red 27-pixel title band, then the
        /// message below it. The message is staticKey when the design-error state is set and
        /// instanceIdentifier otherwise.
        /// </summary>
        protected void PaintDesignError(System.Drawing.Graphics g)
        {
            string str = isResizing ? staticKey : instanceIdentifier;

            g.FillRectangle(new SolidBrush(Color.LightGray), 0, 0, GetWidth(), GetHeight());
            
            using (Font f1 = new Font("Microsoft Sans Serif", 14, FontStyle.Bold))
            using (Font f2 = new Font("Microsoft Sans Serif", 9))
            {
                g.FillRectangle(new SolidBrush(Color.FromArgb(200, 0, 0)), 0, 0, GetWidth(), 27);

                using (SolidBrush whiteBrush = new SolidBrush(Color.White))
                    g.DrawString("RUNTIME ERROR", f1, whiteBrush, new RectangleF(1, 1,  GetWidth(), 27));

                using (SolidBrush blackBrush = new SolidBrush(Color.Black))
                    g.DrawString(str, f2, blackBrush, new RectangleF(2, 27 + 5, GetWidth() - 4, GetHeight() - 30), StringFormat.GenericDefault);
                
                GDIPlusTextTooltip(g);
            }

            g.Flush();
        }


        /// <summary>
        /// Redraws the control.
        /// </summary>
        protected override void OnPaint()
        {
            // Try to avoid deadlocks on Close with frozen parent
            if (EntityList.parentIsFrozen)
            {
                if (animationTimer2 == null)
                    animationTimer2 = new System.Threading.Timer(DisposeAnimationTimer, null, 0, 20);

                return;
            }

            if (fpsStopWatch.ElapsedMilliseconds > 1500)
            {
                frameCounter = 0;
                fpsStopWatch.Restart();
            }

            try
            {
                // Draws with the last selected viewport when the index is non-negative, otherwise
                // with none. GL errors are checked right after, so one raised by the frame is
                // reported in the same paint.
                DrawScene(lastSelectedIndex >= 0 ? Viewports[lastSelectedIndex] : null, 1.0f, 1.0f, new RectangleF(), true, true, false);
                
                CheckGlError();
            }
            catch (Exception ex)
            {
                // Any failure in drawing switches the control to the error panel and passes the
                // message, stack trace and the graphics data that failed to any ErrorOccurred
                // subscribers.
                SetPaintError(ex.ToString());
                errorHandler?.Invoke(this, new ErrorOccurredEventArgs(ex.ToString(), ex.StackTrace, renderContext.GraphicsDataWithError));
            }

            frameCounter++;

            if (fpsStopWatch.ElapsedMilliseconds > 1000)
            {
                fpsStopWatch.Stop();
                // Frames per second are computed once more than a second has passed. For example,
                // 30 frames in 1200 ms gives 30 / 1.2 = 25. An idle gap over 1500 ms is reset
                // earlier so a stale interval does not lower the figure.
                fps = (frameCounter / (fpsStopWatch.ElapsedMilliseconds / 1000f));
                frameCounter = 0;
                fpsStopWatch.Restart();
            }
        }

        // Draws a progress bar
        private static void DrawFpsBar(SWF.PaintEventArgs e, int Top, int Value, int MaxValue, int Left, int length)
        {
            // Draws a translucent white track and a green gradient fill whose width is length *
            // Value / MaxValue in integer math. With length 100, Value 30 and MaxValue 60 the fill
            // is 50 pixels. MaxValue must not be zero.
            e.Graphics.FillRectangle(new SolidBrush(Color.FromArgb(140, Color.White)), Left + 1, Top + 2, length + 2, 11);
            e.Graphics.FillRectangle(new LinearGradientBrush(new System.Drawing.Point(Left + 1, 0), new System.Drawing.Point(Left + length * 2, 0), Color.FromArgb(220, Color.Green), Color.FromArgb(220, Color.LawnGreen)), Left + 2, Top + 3, (length * Value / MaxValue), 9);

            e.Graphics.DrawRectangle(new System.Drawing.Pen(Color.FromArgb(240, Color.Green)), Left + 2, Top + 3, (length * Value / MaxValue) - 1, 8);
        }

        private static void DrawArrowMarker(SWF.PaintEventArgs e, int Top, int Left, string text, Font f1)
        {
            // Builds a small closed arrow outline in local units, then places it with a matrix at
            // the end of the measured text.
            GraphicsPath gp = new GraphicsPath();
            gp.AddLine(0, 0, 5, 0);
            gp.AddLine(5, 2, 2, 2.05f);
            gp.AddLine(2.05f, 2, 2.05f, 10);
            gp.AddLine(2.05f, 10, 0, 10);
            gp.AddLine(0, 10, 0, 0);
            gp.CloseFigure();

            SizeF SZ = e.Graphics.MeasureString(text, f1);
            // The matrix calls prepend by default, so points are scaled by 1.5 first, then rotated
            // 225 degrees, then moved to the text's end, about 4 pixels above its bottom.
            System.Drawing.Drawing2D.Matrix m = new System.Drawing.Drawing2D.Matrix();
            m.Translate(Left + SZ.Width, Top + SZ.Height - 4);
            m.Rotate(225f);
            m.Scale(1.5f, 1.5f);
            gp.Transform(m);

            e.Graphics.FillPath(new LinearGradientBrush(new System.Drawing.Point(0, Top + (int)SZ.Height - 2), new System.Drawing.Point(0, Top - 6), Color.Green, Color.LawnGreen), gp);
            e.Graphics.DrawPath(new Pen(Color.DarkGreen), gp);
        }

        /// <summary>
        /// Only OpenGL is checked; Direct3D contexts return at once.
        /// </summary>
        internal void CheckGlError()
        {
            if (renderContext.IsDirect3D)
                return;

            int error = OpenGL.gl.GetError();

            if (error != OpenGL.gl.NO_ERROR)
            {
                // On a GL error with shader support, high-quality shading is switched off, shadow
                // maps and shaders are rebuilt or cleared, and the control is invalidated to retry
                // without them. Without shader support the error becomes an exception, which
                // OnPaint turns into the error panel.
                if (renderContext.ShadersSupported)
                {
                    controlData.ShadersHqrMainSwitch = false;

                    UpdateShadowMaps();

                    CleanUpShaders();

                    Invalidate();
                }
                else
                {
                    throw new VelsadexException(renderContext.GetErrorString(error));
                }
            }
        }

        /// <summary>
        /// Turns on the design-error state and stores the text that PaintDesignError shows in that
        /// state.
        /// </summary>
        internal void ShowDesignError(string message)
        {
            SetDesignErrorState(true);
            staticKey = message;
        }

        private void SetDesignErrorState(bool haveToDisplay)
        {
            isResizing = haveToDisplay;
            UpdateDoubleBuffering();
        }

        /// <summary>
        /// Double buffering follows the paint-error flag, so the error panel is double buffered.
        /// </summary>
        private void UpdateDoubleBuffering()
        {
            DoubleBuffered(IsErrorInPaint());
        }

        /// <summary>
        /// Marks the control as failed and stores the message shown by PaintDesignError when the
        /// design-error state is off.
        /// </summary>
        internal void SetPaintError(string message)
        {
            SetErrorInPaint(true);
            instanceIdentifier = message;
        }

        /// <summary>
        /// Clearing the flag also drops the context's record of the graphics data that failed.
        /// Setting it turns on double buffering for the error panel.
        /// </summary>
        private void SetErrorInPaint(bool value)
        {
            controlData.errorInPaint = value;

            if (!value && renderContext != null)
                renderContext.GraphicsDataWithError = null;

            this.DoubleBuffered(value);
        }

        /// <summary>
        /// Builds a rounded rectangle whose arcs use a box of diameter * 2, so the argument acts as
        /// the corner radius. For bounds (0,0,100,50) and 5, each corner arc sits in a 10x10 box.
        /// </summary>
        private System.Drawing.Drawing2D.GraphicsPath CreateRoundedRectPath(System.Drawing.Rectangle bounds, int diameter)
        {
            GraphicsPath path = new GraphicsPath();
            path.AddArc(bounds.X, bounds.Y, diameter * 2, diameter * 2, 180, 90);
            path.AddLine(bounds.X + diameter, bounds.Y, (bounds.Right) - diameter * 2, bounds.Y);
            path.AddArc((bounds.X + bounds.Width) - diameter * 2, bounds.Y, diameter * 2, diameter * 2, 270, 90);
            path.AddLine(bounds.Right, bounds.Y + diameter * 2, bounds.Right, bounds.Y + bounds.Height - diameter * 2);
            path.AddArc((bounds.X + bounds.Width) - diameter * 2, (bounds.Y + bounds.Height) - diameter * 2, diameter * 2, diameter * 2, 0, 90);
            path.AddLine(bounds.Right - diameter * 2, bounds.Bottom, bounds.X + diameter * 2, bounds.Bottom);
            path.AddArc(bounds.X, bounds.Bottom - diameter * 2, diameter * 2, diameter * 2, 90, 90);
            path.AddLine(bounds.X, bounds.Bottom - diameter * 2, bounds.X, bounds.Y + diameter * 2);
            path.CloseFigure();
            
            return path;
        }

        /// <summary>
        /// Builds an outline with a fixed 80x20 tab at the top-left. The path draws the top edge to
        /// X+80, drops 20 pixels, and runs across to the right edge at that lower height. For
        /// bounds (0,0,200,100) the outline is (0,0), (80,0), (80,20), (200,20), (200,100),
        /// (0,100).
        /// </summary>
        private System.Drawing.Drawing2D.GraphicsPath CreateNotchedRectPath(System.Drawing.Rectangle bounds, int dia)
        {
            int width = 80;
            int height = 20;

            GraphicsPath path = new GraphicsPath();
            path.AddLine(bounds.X, bounds.Y, bounds.X + width, bounds.Y);
            path.AddLine(bounds.X + width, bounds.Y, bounds.X + width, bounds.Y + height);
            path.AddLine(bounds.Right, bounds.Y + height, bounds.Right, bounds.Y + bounds.Height);
            path.AddLine(bounds.Right, bounds.Bottom, bounds.X, bounds.Bottom);
            path.AddLine(bounds.X, bounds.Bottom, bounds.X, bounds.Y);
            path.CloseFigure();
            
            return path;
        }
                
        /// <summary>
        /// Forces recompilation of OpenGl object in the next cycle.
        /// </summary>
        [Conditional("WINFORMS")]
        public void UpdateDesignModeScene()
        {
            // The flag guards against re-entry while the snapshot is being rendered, and the
            // method also does nothing while properties are refreshing.
            if (skipDesignModeUpdate)
                return;

            if (isPropertyRefreshing)
                return;

            skipDesignModeUpdate = true;

            // The optional get and set handlers are called around RenderToBitmap, which re-renders
            // the design-time snapshot that OnPaint shows.
            designTimeGetHandler?.Invoke();

            RenderToBitmap();

            designTimeSetHandler?.Invoke();

            // The guard is cleared only after the render and both handlers finish, so an exception
            // in between would leave later design updates blocked.
            skipDesignModeUpdate = false;
        }
    }

}
