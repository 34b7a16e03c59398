/*
 * Renders the hidden-lines display mode and the overlay content drawn over a viewport's scene, and
 * sets per-entity frustum visibility flags. DrawHiddenLinesScene picks an attribute object and
 * three color-handler delegates from the hidden-lines color method, wire color method, lighting
 * flag and backface color method. It packs them into one HiddenLinesArgs, then draws filled
 * hidden-line geometry, optionally material entities with silhouettes, accurately sorted
 * transparency, and dashed hidden edges separated by stencil states. The visibility methods share
 * CheckSceneInFrustum, which can null the frustum so entities are tested only for layer
 * visibility. Many routines here change the shared renderContext state (lighting, shader,
 * depth-stencil, rasterizer), and each sets what it needs rather than relying on what came before.
 */
using System.Collections.Generic;
using System.Drawing;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Graphics.Shaders;
using System.Diagnostics;

namespace devDept.Velsadex
{
    public partial class ViewportLayout : ViewportLayoutBase
    {
        /// <summary>
        /// Draws entities
        /// </summary>
        void DrawHiddenLinesScene(DrawSceneParams myParams, DisplayModeSettings hlsRef, IList<Entity> entsHatches, bool dontDrawHiddenEdges)
        {           
            // Every branch of the color-method choice below assigns hiddenLinesParams, so it is
            // definitely assigned before HiddenLinesArgs is built.
            HiddenLinesArgs drawEntitiesParams;
            HiddenLinesAttributes hiddenLinesParams;

            // Becomes the TransparentBuffer handler; each lighting and backface branch below sets
            // it to one of the other two handlers.
            ShadedColorHandler entitiesParamsBlack = null;

            ShadedColorHandler entitiesParams = null;
            ShadedColorHandler entitiesParamsSimple = null;

            // Six combinations of polygon color method and wire color method pick the attribute
            // type; for example EntityMaterial polygons with a fixed wire color use
            // MaterialNamedGfxAttributes, initialised with the default color and
            // HiddenLines.WireColor.
            if (HiddenLinesOptions.ColorMethod == hiddenLinesColorMethodType.EntityColor)
            {
                if (HiddenLinesOptions.WireColorMethod == edgeColorMethodType.EntityColor)
                {
                    hiddenLinesParams = GetAttributes<ColorEntityWireAttributes>();
                    hiddenLinesParams.Init(DefaultColor, Layers);
                }
                else
                {
                    hiddenLinesParams = GetAttributes<HiddenLinesAttributes>();
                    hiddenLinesParams.InitColors(DefaultColor, HiddenLines.WireColor, Layers);
                }
            }
            else if (HiddenLinesOptions.ColorMethod == hiddenLinesColorMethodType.EntityMaterial)
            {
                if (HiddenLinesOptions.WireColorMethod == edgeColorMethodType.EntityColor)
                {
                    hiddenLinesParams = GetAttributes<ColorSyncWireAttributes>();
                }
                else
                {
                    hiddenLinesParams = GetAttributes<MaterialNamedGfxAttributes>();
                    hiddenLinesParams.InitColors(DefaultColor, HiddenLines.WireColor, Layers);
                }
            }
            else
            {
                if (HiddenLinesOptions.WireColorMethod == edgeColorMethodType.EntityColor)
                {
                    hiddenLinesParams = GetAttributes<LineTypeColorAttributes>();
                    // For line-type coloring, the polygon color comes from PolygonColor and the
                    // entity default color is passed second.
                    hiddenLinesParams.InitColors(HiddenLinesOptions.PolygonColor, DefaultColor, Layers);
                }
                else
                {
                    // The only combination that constructs its attributes directly instead of
                    // fetching them through GetAttributes.
                    hiddenLinesParams = new LineTypeWireAttributes(HiddenLinesOptions.PolygonColor, HiddenLines.WireColor, Layers);
                }
            }

            // Flat shader with DrawFlatFastEntity is the default; only the unlit BackMaterial
            // branch below replaces both.
            activeShaderType = shaderType.Flat;
            HiddenLinesArgs.EntityRenderHandler renderHandler = new HiddenLinesArgs.EntityRenderHandler(DrawFlatFastEntity);
            if (HiddenLinesOptions.Lighting)
            {
                // With lighting, SingleColor and EntityMaterial both route opaque polygons through
                // SetPolygonMaterialColors, while EntityColor uses SetShadedColors for opaque and
                // selection buffers alike.
                switch (HiddenLines.ColorMethod)
                {
                    case hiddenLinesColorMethodType.SingleColor:
                    case hiddenLinesColorMethodType.EntityMaterial:
                        entitiesParams = new ShadedColorHandler(SetPolygonMaterialColors);
                        entitiesParamsSimple = new ShadedColorHandler(SetShadedColors);
                        break;
                    case hiddenLinesColorMethodType.EntityColor:
                        entitiesParams = new ShadedColorHandler(SetShadedColors);
                        entitiesParamsSimple = new ShadedColorHandler(SetShadedColors);
                        break;
                }

                // Under lighting, the transparent buffer reuses the selection handler.
                entitiesParamsBlack = entitiesParamsSimple;
            }
            else
            {
                // Unlit BackMaterial switches to the ColorD shader and DrawFastEntity, and uses
                // the front-ambient handler for both opaque and transparent buffers.
                if (Backface.ColorMethod == backfaceColorMethodType.BackMaterial)
                {
                    if (HiddenLines.ColorMethod == hiddenLinesColorMethodType.EntityMaterial)
                    {
                        entitiesParams = new ShadedColorHandler(SetTexturedFrontAmbient);
                    }
                    else
                    {
                        entitiesParams = new ShadedColorHandler(SetFrontAmbientColorOnly);
                    }
                    entitiesParamsBlack = entitiesParams;
                    activeShaderType = shaderType.ColorD;
                    entitiesParamsSimple = new ShadedColorHandler(SetWireframeOnlyColors);
                    renderHandler = new HiddenLinesArgs.EntityRenderHandler(DrawFastEntity);
                }
                else
                {
                    // Unlit, without BackMaterial: opaque polygons get wireframe colors (textured
                    // when EntityMaterial) while selection and transparent buffers use
                    // SetShadedColors.
                    if (HiddenLines.ColorMethod == hiddenLinesColorMethodType.EntityMaterial)
                    {
                        entitiesParams = new ShadedColorHandler(SetTexturedWireframeColors);
                    }
                    else
                    {
                        entitiesParams = new ShadedColorHandler(SetWireframeOnlyColors);
                    }

                    entitiesParamsSimple = new ShadedColorHandler(SetShadedColors);
                    entitiesParamsBlack = entitiesParamsSimple;
                }
            }

            // Previous-color initialisation is told whether every polygon shares a single color.
            renderContext.InitializePreviousColorsHiddenLines(HiddenLinesOptions.ColorMethod == hiddenLinesColorMethodType.SingleColor);
            // Depth test and write with stencil enabled but no stencil operation; the dashed-edge
            // pass later swaps in subtract operations and then returns to this state.
            renderContext.SetState(depthStencilStateType.TestAndWriteDepth | depthStencilStateType.Stencil1Enabled | depthStencilStateType.StencilNoneBoth);
            renderContext.SetLighting(HiddenLinesOptions.Lighting);
            // Same condition that later re-enables lighting for accurate transparency, so the
            // default shader and the ShaderParams lighting flag agree with it. ShaderParams may be
            // null and is checked first.
            if (HiddenLinesOptions.Lighting || Backface.ColorMethod == backfaceColorMethodType.BackMaterial)
            {
                defaultShaderType = shaderType.ColorD;
                if (myParams.ShaderParams != null) { myParams.ShaderParams.Lighting = true; }
            }
            else
            {
                defaultShaderType = shaderType.Flat;
                if (myParams.ShaderParams != null)
                    myParams.ShaderParams.Lighting = false;
            }
            // forceOffset is true, so PolygonOffset is always included whatever ShowEdges says,
            // keeping filled faces behind the wires drawn afterwards.
            SetEdgeRasterizerState(hlsRef, true);
            // Point and line size share one width; for example WireThickness 2 with
            // LineWeightFactor 1.5 gives 3.
            float lw = HiddenLinesOptions.WireThickness  * myParams.LineWeightFactor;
            myParams.RenderContext.SetPointSize(lw, false, false);
            myParams.RenderContext.SetLineSize(lw, false, false);

            // Built with a unit line weight, an identity transform and the hatch list as the
            // entities to draw; the buffers and handlers are set as fields afterwards.
            drawEntitiesParams = new HiddenLinesArgs(this, myParams.Viewport, 1f, SelectionLineWeightScaleFactor, entsHatches, hiddenLinesParams, false, myParams.Simplify, myParams.ShaderParams, false, new Identity(), myParams.SelectionStatus, myParams.PlanarReflections);
            // Opaque polygons, transparent polygons and selection drawing each get their own color
            // handler.
            drawEntitiesParams.OpaqueBuffer = entitiesParams;
            drawEntitiesParams.TransparentBuffer = entitiesParamsBlack;
            drawEntitiesParams.SelectionBuffer = entitiesParamsSimple;
            drawEntitiesParams.ShaderParams2 = myParams.ShaderParams;
            drawEntitiesParams.RenderHandler = renderHandler;
            drawEntitiesParams.UsesEntityMaterial = HiddenLines.ColorMethod == hiddenLinesColorMethodType.EntityMaterial;
            ((RenderParams)drawEntitiesParams.GfxParams).materials = Materials;

            // Stays null unless the unlit BackMaterial case saves colors, and the null check near
            // the end decides whether a restore is needed.
            bool[] previousColors = null;
            if (Backface.ColorMethod == backfaceColorMethodType.BackMaterial && !HiddenLinesOptions.Lighting) 
            {
                // Because ColorMethod == backfaceColorMethodType.BackMaterial, previous colors were calculated with lighting
                // Here lighting is set to false, so new colors are calculated
                // At the end, we need to restore previous colors
                SetPreviousColors(myParams.ShaderParams, ref previousColors); 
            }

            // First pass: the filled hidden-line geometry, using the handlers chosen above.
            DrawHiddenLines(drawEntitiesParams);

            // Line scale factors are computed only when hidden edges are going to be drawn.
            if (!dontDrawHiddenEdges)
            {
                myParams.Viewport.CalculateLineScaleFactors(Grid.GridVisibility.Visible, myParams.PlanarReflections, GetViewFrustumHeight());
            }

            // A depth-only drawing skips silhouettes, transparency and dashed edges, but still
            // reaches the color restore and final rasterizer reset below.
            if (!renderContext.IsDrawingForDepth)
            {
                if (ShouldDrawSilhouettes(drawEntitiesParams))
                {
                    // The fast transparent handler is used only with hardware acceleration and
                    // visible back faces; otherwise DrawHiddenLinesEntity.
                    if (controlData.isHardwareAccelerated && Backface.ColorMethod != backfaceColorMethodType.DontDisplay)
                        drawEntitiesParams.TransparentRenderHandler = new DrawTransparentEntityRenderedDelegate(DrawHiddenLinesFastEntity);
                    else
                        drawEntitiesParams.TransparentRenderHandler = new DrawTransparentEntityRenderedDelegate(DrawHiddenLinesEntity);

                    // Same unlit BackMaterial condition as before: lighting is switched on for
                    // this pass and the handlers become diffuse ones. The replaced locals are also
                    // what the dashed pass later assigns back.
                    if (Backface.ColorMethod == backfaceColorMethodType.BackMaterial && !HiddenLinesOptions.Lighting)
                    {
                        // Here we set lighting to true
                        renderContext.SetLighting(true);
                        if (HiddenLines.ColorMethod == hiddenLinesColorMethodType.EntityMaterial)
                        {
                            entitiesParams = new ShadedColorHandler(SetTexturedDiffuseColors);
                        }
                        else
                        {
                            entitiesParams = new ShadedColorHandler(SetShadedDiffuseColors);
                        }

                        activeShaderType = shaderType.ColorD;
                        entitiesParamsSimple = new ShadedColorHandler(SetShadedDiffuseColors);
                    }

                    // Reassigned because the locals may have just been replaced.
                    drawEntitiesParams.OpaqueBuffer = entitiesParams;
                    drawEntitiesParams.SelectionBuffer = entitiesParamsSimple;
                    DrawEntitiesWithCallback<HiddenLinesArgs>(drawEntitiesParams, new drawCallback<HiddenLinesArgs>(DrawMaterialEntities));
                }


                // Accurate transparency is skipped for SingleColor, where every polygon shares one
                // color; lighting is turned on first when lighting or BackMaterial is in effect.
                if (this.AccurateTransparency && HiddenLinesOptions.ColorMethod != hiddenLinesColorMethodType.SingleColor)
                {
                    if (HiddenLinesOptions.Lighting || Backface.ColorMethod == backfaceColorMethodType.BackMaterial)
                        renderContext.SetLighting(true);
                    DrawShadedWithAccurateTransparency(myParams, drawEntitiesParams.GfxParams.SelectionColor);
                }

                if (HiddenLinesOptions.DashedHiddenLines)
                {
                    // Without accurate transparency, material entities are redrawn with
                    // drawZBufferOnly set and alpha blending off, then blending is turned back on
                    // before the edges are drawn.
                    if (!this.AccurateTransparency)
                    {
                        renderContext.SetState(blendStateType.AlphaBlendingOff);
                        drawEntitiesParams.TransparentRenderHandler = new DrawTransparentEntityRenderedDelegate(DrawHiddenLinesEntity);
                        drawEntitiesParams.GfxParams.LineWeightFactor = myParams.LineWeightFactor;
                        drawEntitiesParams.GfxParams.SelectionLineWeightScaleFactor = SelectionLineWeightScaleFactor;
                        drawEntitiesParams.drawZBufferOnly = true;
                        drawEntitiesParams.OpaqueBuffer = entitiesParams;
                        drawEntitiesParams.SelectionBuffer = entitiesParamsSimple;
                        DrawMaterialEntities(drawEntitiesParams);
                        renderContext.SetState(blendStateType.AlphaBlending);
                    }

                    renderContext.SetLighting(false);
                    // Dashed pass: both stencil faces subtract the silhouette id while stippled
                    // edges are drawn.
                    renderContext.SetState(depthStencilStateType.TestAndWriteDepth | depthStencilStateType.Stencil1Enabled | depthStencilStateType.StencilSubtractSilhouetteIdBoth);
                    // The second argument here is myParams.Simplify. With SilhouettesDrawingMode
                    // Always the result is true, with Never false, and otherwise true only when
                    // Simplify is false.
                    bool hlvBlack = ShowSilhouettes(hlsRef, myParams.Simplify);

                    // Stipple factor 3 stretches each bit of DashedHiddenLinesPattern over three
                    // pixels.
                    renderContext.SetLineStipple(3, HiddenLinesOptions.DashedHiddenLinesPattern, myParams.Viewport.Camera);
                    renderContext.EnableLineStipple(true);

                    // Dashed edges are drawn first (dashed = true), then solid edges are drawn
                    // over them with front-only stencil subtraction.
                    DrawHiddenLineEdges(myParams, hlsRef, true);

                    if (hlvBlack)
                        DrawSilhouettes2(myParams, hlsRef, true);

                    // Stippling must be off before the solid pass, or visible edges would also be
                    // dashed.
                    renderContext.EnableLineStipple(false);

                    renderContext.SetState(depthStencilStateType.TestAndWriteDepth | depthStencilStateType.Stencil1Enabled | depthStencilStateType.StencilSubtractSilhouetteIdFront);
                    DrawHiddenLineEdges(myParams, hlsRef, false);
                    
                    if (hlvBlack)
                    {
                        // Polygon fill is set before the solid silhouettes.
                        renderContext.SetState(rasterizerStateType.PolygonFill);
                        DrawSilhouettes2(myParams, hlsRef, false);
                    }
                    renderContext.EnableLineStipple(false);
                    // Returns to the depth-stencil state set at the start of this method.
                    renderContext.SetState(depthStencilStateType.TestAndWriteDepth | depthStencilStateType.Stencil1Enabled | depthStencilStateType.StencilNoneBoth);
                }
            }

            // Undoes the color change made for the unlit BackMaterial case.
            if (previousColors != null)
            {
                RestorePreviousColors(myParams.ShaderParams, previousColors);
            }

            // Drops the cull and offset flags set by SetEdgeRasterizerState and leaves plain
            // polygon fill.
            renderContext.SetState(rasterizerStateType.PolygonFill);
        }

        /// <summary>
        /// Never always hides silhouettes and Always always shows them; any other mode shows them
        /// only when the second argument is false.
        /// </summary>
        private bool ShowSilhouettes(DisplayModeSettings hlsRef, bool lighting)
        {
            return hlsRef.SilhouettesDrawingMode != silhouettesDrawingType.Never &&
                   (!lighting || hlsRef.SilhouettesDrawingMode == silhouettesDrawingType.Always);
        }

        /// <summary>
        /// EntityCount is used here as the index into Viewports; the frustum planes come from that
        /// viewport.
        /// </summary>
        internal void ApplyFrustumCulling<T>(SelectionBounds<T> myParams, bool simple) where T: Entity
        {
            FrustumParams frustum = new FrustumParams(Viewports[myParams.EntityCount].GetFrustumPlanesForSilhouettes(simple), this);
            UpdateEntityFrustumVisibility<T>(myParams, frustum);
        }

        /// <summary>
        /// Returns with isInFrustum untouched when CheckSceneInFrustum fails. When the scene is
        /// valid or the frustum was nulled because the whole box is inside, each entity is tested
        /// only for layer visibility; otherwise the per-entity frustum test is added.
        /// </summary>
        internal void UpdateEntityFrustumVisibility<T>(SelectionBounds<T> myParams, FrustumParams frustum) where T : Entity
        {
            if (!CheckSceneInFrustum<T>(myParams, frustum))
                return;

            int nEnts = myParams.Entities3.Count;
            int k;

            if (myParams.IsValid || frustum.Frustum == null)
            {
                for (k = 0; k < nEnts; k++)
                {
                    Entity ent = (Entity)myParams.Entities3[k];
                    // EntityCount is passed as the viewport index for hiddenInViewport.
                    ent.isInFrustum = IsEntityVisibleOnLayer(myParams.EntityCount, ent, layers);
                }
            }
            else
            {
                for (k = 0; k < nEnts; k++)
                {
                    Entity ent = (Entity)myParams.Entities3[k];
                    // The layer check runs first, and && skips the frustum test for hidden
                    // entities.
                    ent.isInFrustum = IsEntityVisibleOnLayer(myParams.EntityCount, ent, layers) && ent.IsInFrustum(frustum);
                }
            }
        }

        /// <summary>
        /// Same as ApplyFrustumCulling, but visibility comes from Entity.IsVisible with the
        /// attribute reference visibility mode instead of the per-viewport layer test.
        /// </summary>
        internal void SetVisibilityForViewport<T>(SelectionBounds<T> myParams, bool simple) where T : Entity
        {
            FrustumParams frustum = new FrustumParams(Viewports[myParams.EntityCount].GetFrustumPlanesForSilhouettes(simple), this);
            SetEntityVisibility<T>(myParams, frustum);
        }

        /// <summary>
        /// Same control flow as UpdateEntityFrustumVisibility, with the same early return and the
        /// same two loops.
        /// </summary>
        internal void SetEntityVisibility<T>(SelectionBounds<T> myParams, FrustumParams frustum) where T : Entity
        {
            if (!CheckSceneInFrustum<T>(myParams, frustum))
                return;

            int nEnts = myParams.Entities3.Count;

            if (myParams.IsValid || frustum.Frustum == null)
            {
                for (int k = 0; k < nEnts; k++)
                {
                    Entity ent = (Entity)myParams.Entities3[k];
                    ent.isInFrustum = ent.IsVisible(Layers, AttributeReferenceVisibilityMode);
                }
            }
            else
            {
                for (int k = 0; k < nEnts; k++)
                {
                    Entity ent = (Entity)myParams.Entities3[k];
                    ent.isInFrustum = ent.IsVisible(Layers, AttributeReferenceVisibilityMode) && ent.IsInFrustum(frustum);
                }
            }
        }

        /// <summary>
        /// Returns false only when the scene is not valid and there is no frustum. When not valid,
        /// it tests the eight bounding-box corners and nulls the frustum if all are inside, which
        /// lets callers skip per-entity frustum tests.
        /// </summary>
        private bool CheckSceneInFrustum<T>(SelectionBounds<T> myParams, FrustumParams frustum) where T : Entity
        {
            if (!myParams.IsValid)
            {
                if (frustum.Frustum == null)
                    return false;

                Point3D[] bbCorners;

                // A cached extent override replaces the scene's own min and max points.
                if (boundingBoxCache.OverrideSceneExtents)
                    bbCorners = Utility.GetBoundingBoxCorners(boundingBoxCache.Min, boundingBoxCache.Max);
                else
                    bbCorners = Utility.GetBoundingBoxCorners(myParams.MinPoint, myParams.MaxPoint);

                // Breaks at the first corner outside (tolerance 0). The frustum is nulled only
                // when the eighth corner also passes, so a box with seven corners inside keeps it.
                for (int i = 0; i < 8; i++)
                {
                    if (!Utility.IsInFrustum(frustum.Frustum, bbCorners[i], 0d))
                        break;
                    else if (i == 7)
                        frustum.Frustum = null;
                }
            }
            return true;
        }

        [DebuggerStepThrough]
        internal int GetViewportIndex(Viewport m)
        {
            // Linear search comparing each entry with ==; returns -1 when the viewport is not in
            // the collection.
            for (int j = 0; j < viewportCollection.Count; j++)
            {
                if (viewportCollection[j] == m)
                    return j;
            }

            return -1;
        }

        /// <summary>
        /// Only in Vertex filter mode. Because &amp;&amp; binds tighter than ||, the condition is a
        /// selection action, or a locked capture whose previous action was a viewport selection. A
        /// z-buffer-only draw never counts.
        /// </summary>
        private bool IsVertexSelectionPending(DrawSceneParams myParams)
        {
            if (SelectionFilterMode == selectionFilterType.Vertex)
            {
                if (IsSelectionAction() || IsCaptureLocked() && IsViewportSelectionAction(previousAction))
                    return !myParams.ZBufferOnly;
            }

            return false;
        }

        /// <summary>
        /// Draws overlays in two stages: unlit flat drawing for vertices, normals and direction
        /// markers, then lit ColorD drawing for FemMesh overlay geometry.
        /// </summary>
        private void DrawSceneContent(DrawSceneParams myParams)
        {
            Viewport viewport = myParams.Viewport;
            bool simplify = myParams.Simplify;

            renderContext.SetLighting(false);
            renderContext.SetShader(shaderType.Flat, null, false);
            renderContext.SetState(depthStencilStateType.TestAndWriteDepth | depthStencilStateType.Stencil1Enabled | depthStencilStateType.StencilNoneBoth);
            renderContext.SetColorWireframe(Color.Black, false);

            bool vertexSelection = IsVertexSelectionPending(myParams);
            // Non-short-circuit |, so both flags are already evaluated; vertexSelection also
            // limits drawing to selected vertices.
            if (viewport.showVertices | vertexSelection)
            {
                DrawVerticesForSelection(viewport, Entities, vertexSelection, selectionStatusType.Permanent);
            }

            // Sketch mode draws normals in a color that contrasts with the background, at line
            // size 1.
            if (isSketchMode)
            {
                Color contrastColor = Background.GetContrastColor();
                renderContext.SetLineSize(1f, false, false);
                renderContext.SetColorWireframe(contrastColor, false);
                DrawEntitiesParams normalsParams = new DrawEntitiesParams(this, viewport, 1f, 1f, Entities, new DrawParams(), new GfxAttributes(contrastColor), false, false, null, false, new Identity(), myParams.SelectionStatus, false);
                DrawNormals(normalsParams);
            }

            if (isNavigationActive)
            {
                GfxAttributes attributes;
                // A single wire color is used only for hidden lines with SingleColor; otherwise
                // per-entity colors come from the default color and layers.
                if (viewport.displayMode == displayType.HiddenLines && HiddenLines.ColorMethod == hiddenLinesColorMethodType.SingleColor)
                    attributes = new GfxAttributes(HiddenLines.WireColor);
                else
                    attributes = new GfxAttributesColor(DefaultColor, Layers);

                DirectionEntitiesParams directionParams = new DirectionEntitiesParams(this, viewport, 1f, SelectionLineWeightScaleFactor, Entities, attributes, false, simplify, myParams.ShaderParams, false, new Identity(), myParams.SelectionStatus, false);
                DrawDirectionParams directionGfx = (DrawDirectionParams)directionParams.GfxParams;
                // The direction drawing needs the viewport and the view frustum height.
                directionGfx.Viewport = viewport;
                directionGfx.Height = GetViewFrustumHeight();
                directionGfx.Blocks = directionParams.GfxParams.Blocks;
                directionGfx.Layers = directionParams.GfxParams.Layers;
                directionGfx.FontDefs = directionParams.GfxParams.FontDefs;
                directionGfx.TextStyles = directionParams.GfxParams.TextStyles;

                renderContext.SetShader(shaderType.Flat, null, false);
                // isFullscreen is set only for the duration of this draw and is reset immediately
                // afterwards.
                isFullscreen = true;
                DrawEntityList(directionParams);
                isFullscreen = false;
            }

            renderContext.SetLighting(true);
            renderContext.SetShader(shaderType.ColorD, myParams.ShaderParams, false);
            // The per-frame constant buffer is updated only when a shader technique is active.
            if (renderContext.CurrentShaderTechnique != null)
                renderContext.UpdateConstantBufferPerFrame(myParams.ShaderParams);

            renderContext.SetState(rasterizerStateType.PolygonFill | rasterizerStateType.CullBack | rasterizerStateType.PolygonOffset);
            // A dark baseline material is set before any overlay picks its own.
            renderContext.SetMaterial(Color.Black, Color.Black, Color.FromArgb(25, 25, 25), Color.Black, 0f, false);
            renderContext.NormalizeNormals(true);

            // Each overlay loop below draws only FemMesh entities that are unselected, on a
            // visible layer and visible themselves; here the call is DrawRestraints.
            if (isShowingAxes)
            {
                renderContext.SetMaterial(secondaryColor, secondaryColor, Color.Black, Color.White, 1f, false);
                for (int i = 0; i < EntityCache.baseList.Count; i++)
                {
                    Entity ent = EntityCache.baseList[i];
                    if (ent is FemMesh && !ent.Selected && layers[ent.LayerIndex].Visible && ent.Visible)
                        ((FemMesh)ent).DrawRestraints(renderContext, overlayGraphicsA, overlayGraphicsD, overlayGraphicsE);
                }
            }

            // Three passes, each with its own material: loads, pressure loads, and punctual
            // forces, the last only for beam or 2D beam studies.
            if (isShowingGrid)
            {
                renderContext.SetMaterial(hoverColor, hoverColor, Color.Black, Color.White, 1f, false);
                for (int i = 0; i < EntityCache.baseList.Count; i++)
                {
                    Entity ent = EntityCache.baseList[i];
                    if (ent is FemMesh && !ent.Selected && layers[ent.LayerIndex].Visible && ent.Visible)
                        ((FemMesh)ent).DrawLoads(renderContext, hoverGraphics, dimGraphics);
                }

                renderContext.SetMaterial(accentColor, accentColor, Color.Black, Color.White, 1f, false);
                for (int i = 0; i < EntityCache.baseList.Count; i++)
                {
                    Entity ent = EntityCache.baseList[i];
                    if (ent is FemMesh && !ent.Selected && layers[ent.LayerIndex].Visible && ent.Visible)
                        ((FemMesh)ent).DrawLoadsPress(renderContext, hoverGraphics);
                }

                renderContext.SetMaterial(dimColor, dimColor, Color.Black, Color.White, 1f, false);
                for (int i = 0; i < EntityCache.baseList.Count; i++)
                {
                    Entity ent = EntityCache.baseList[i];
                    if (ent is FemMesh && !ent.Selected && layers[ent.LayerIndex].Visible && ent.Visible)
                    {
                        FemMesh mesh = (FemMesh)ent;
                        if (mesh.IsBeamStudy || mesh.IsBeam2DStudy)
                            mesh.DrawPunctualForce(renderContext, hoverGraphics);
                    }
                }
            }

            // Joints are drawn in a fixed DeepSkyBlue material.
            if (isShowingLegend)
            {
                renderContext.SetMaterial(Color.DeepSkyBlue, Color.DeepSkyBlue, Color.Black, Color.White, 1f, false);
                for (int i = 0; i < EntityCache.baseList.Count; i++)
                {
                    Entity ent = EntityCache.baseList[i];
                    if (ent is FemMesh && !ent.Selected && layers[ent.LayerIndex].Visible && ent.Visible)
                        ((FemMesh)ent).DrawJoints(renderContext, overlayGraphicsB, overlayGraphicsC);
                }
            }

            // Turns off the normal normalization switched on before the overlays.
            renderContext.NormalizeNormals(false);
        }

        /// <summary>
        /// The selection status is passed on only when selectedOnly is true, otherwise None;
        /// Temporary status uses the dynamic selection color. The shader is reset to Flat
        /// afterwards.
        /// </summary>
        private void DrawVerticesForSelection(Viewport viewport, IList<Entity> entities, bool selectedOnly, selectionStatusType selectionStatus)
        {
            SetVertexRenderState(viewport);
            GfxAttributes attributes = new GfxAttributes(Background.GetContrastColor());
            DrawEntitiesParams vertexParams = new DrawEntitiesParams(this, viewport, 1f, 1f, entities, new DrawParams(), attributes, false, false, null, false, new Identity(), selectedOnly ? selectionStatus : selectionStatusType.None, false);
            vertexParams.GfxParams.ColorMode = colorType.Wireframe;
            vertexParams.GfxParams.InsideSelectionColor = vertexParams.GfxParams.SelectionColor = selectionStatus == selectionStatusType.Temporary ? SelectionColorDynamic : SelectionColor;
            DrawVertices(vertexParams);
            renderContext.SetShader(shaderType.Flat, null, false);
        }

        private void SetVertexRenderState(Viewport viewport)
        {
            renderContext.SetShader(shaderType.Points, null, false);
            // Point size scales with display scaling; for example vertexSize 4 at a scaling height
            // of 1.5 gives 6.
            renderContext.SetPointSize(viewport.vertexSize * Utility.GetScalingLevel().Height, false, false);
            renderContext.SetState(rasterizerStateType.PolygonFill | rasterizerStateType.PointSmooth);
        }

        /// <summary>
        /// Identical to SetVertexRenderState except for the PointsSelection shader.
        /// </summary>
        private void SetVertexSelectionRenderState(Viewport viewport)
        {
            renderContext.SetShader(shaderType.PointsSelection, null, false);
            renderContext.SetPointSize(viewport.vertexSize * Utility.GetScalingLevel().Height, false, false);
            renderContext.SetState(rasterizerStateType.PolygonFill | rasterizerStateType.PointSmooth);
        }

        /// <summary>
        /// Attributes are cloned once before the loop, and the method passes itself as the callback
        /// to PrepareEntityForEdges. A checkSimplify hit stops the remaining entities.
        /// </summary>
        private void DrawEntityList(DirectionEntitiesParams myParams)
        {
            DrawParams gfxParams = myParams.GfxParams;
            GfxAttributes attributes = (GfxAttributes)gfxParams.Attributes.Clone();
            renderContext.SetLighting(false);

            for (int k = 0; k < myParams.entList.Count; k++)
            {
                Entity ent = myParams.entList[k];
                if (ent.IsVisibleAndInFrustum(gfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
                {
                    if (checkSimplify(myParams.simplify))
                        break;

                    if (PrepareEntityForEdges<DirectionEntitiesParams>(myParams, ent, attributes, new drawCallback<DirectionEntitiesParams>(DrawEntityList)))
                    {
                        // The wireframe selection color depends on IsEntityDrawn, and the render
                        // context is attached before the cast to DrawDirectionParams.
                        SetWireframeSelectionColor(gfxParams, gfxParams.Attributes.GetColor(), IsEntityDrawn<DrawParams>(gfxParams.ParentSelected, gfxParams, ent));
                        gfxParams.RenderContext = renderContext;
                        ent.DrawDirection((DrawDirectionParams)gfxParams);
                    }
                }
            }
        }

        /// <summary>
        /// ForceGray always yields false; otherwise a selected parent or the entity's own selection
        /// in the parent stack makes it true.
        /// </summary>
        internal bool IsEntityDrawn<T>(bool parentSelected, T gfxParams, Entity ent) where T : DrawParams
        {
            return !gfxParams.ForceGray && (parentSelected || ent.CheckSelectedInStack(gfxParams.Parents, gfxParams.SelectionStatus));
        }

        /// <summary>
        /// Without shader support, ColorD is set and the method returns before enabling a shader or
        /// updating the per-frame buffer.
        /// </summary>
        private void PrepareSceneRendering(DrawSceneParams myParams, DisplayModeSettings settings, bool forceOffset)
        {
            renderContext.InitializePreviousColors();
            SetEdgeRasterizerState(settings, forceOffset);

            if (!renderContext.ShadersSupported)
            {
                renderContext.SetShader(shaderType.ColorD, null, false);
                return;
            }

            renderContext.GetShaderAndEnable(myParams.ShaderParams);
            renderContext.UpdateConstantBufferPerFrame(myParams.ShaderParams);
        }

        /// <summary>
        /// Back-face culling is added only when back faces are not displayed, and PolygonOffset is
        /// added when edges or internal wires are shown or forceOffset is set. The result is stored
        /// in rasterizerState as well as applied.
        /// </summary>
        private void SetEdgeRasterizerState(DisplayModeSettings settings, bool forceOffset)
        {
            if (backfaceSettings.ColorMethod == backfaceColorMethodType.DontDisplay)
            {
                if ((settings.ShowEdges || settings != null && settings.ShowInternalWires) | forceOffset)
                    rasterizerState = rasterizerStateType.PolygonFill | rasterizerStateType.CullBack | rasterizerStateType.PolygonOffset;
                else
                    rasterizerState = rasterizerStateType.PolygonFill | rasterizerStateType.CullBack;
            }
            else if ((settings.ShowEdges || settings != null && settings.ShowInternalWires) | forceOffset)
            {
                rasterizerState = rasterizerStateType.PolygonFill | rasterizerStateType.PolygonOffset;
            }
            else
            {
                rasterizerState = rasterizerStateType.PolygonFill;
            }

            renderContext.SetState(rasterizerState);
        }

        /// <summary>
        /// Nothing is drawn unless ShowEdges is set. Dashed drawing takes the dashed thickness and
        /// color from HiddenLinesOptions; otherwise it uses the settings' edge thickness.
        /// </summary>
        private void DrawEdges2(DrawSceneParams myParams, DisplayModeSettings settings, bool dashed)
        {
            Color dashedColor = Color.Empty;
            float thickness;

            if (dashed)
            {
                thickness = HiddenLinesOptions.DashedHiddenLinesThickness;
                dashedColor = HiddenLinesOptions.DashedHiddenLinesColor;
            }
            else
            {
                thickness = settings.EdgeThickness;
            }

            // The line size is the thickness times LineWeightFactor; EdgeArgs receives the two
            // values separately.
            renderContext.SetLineSize(thickness * myParams.LineWeightFactor, false, false);
            renderContext.EnableThickLinesInPolygonLineMode();

            if (settings.ShowEdges)
            {
                // Entity-colored edges return without drawing in Flat mode, use material colors in
                // Rendered mode and layer-aware colors otherwise. Only the fixed-color path below
                // uses DrawEdgesWithVisibility.
                if (settings.EdgeColorMethod == edgeColorMethodType.EntityColor)
                {
                    if (myParams.Viewport.displayMode == displayType.Flat)
                        return;

                    if (myParams.Viewport.displayMode == displayType.Rendered)
                    {
                        DrawEdges(new EdgeArgs(this, myParams.Viewport, thickness, myParams.LineWeightFactor, SelectionLineWeightScaleFactor, myParams.Entities, GetAttributes<MaterialColorAttributes>(), false, myParams.Simplify, myParams.ShaderParams, false, new Identity(), myParams.SelectionStatus, myParams.PlanarReflections));
                        return;
                    }

                    DrawEdges(new EdgeArgs(this, myParams.Viewport, thickness, myParams.LineWeightFactor, SelectionLineWeightScaleFactor, myParams.Entities, GetAttributes<GfxAttributesColor>(), false, myParams.Simplify, myParams.ShaderParams, false, new Identity(), myParams.SelectionStatus, myParams.PlanarReflections));
                    return;
                }

                GfxAttributes attributes = new GfxAttributes(dashed ? dashedColor : settings.EdgeColor);
                DrawEdgesWithVisibility(new EdgeArgs(this, myParams.Viewport, thickness, myParams.LineWeightFactor, SelectionLineWeightScaleFactor, myParams.Entities, attributes, false, myParams.Simplify, myParams.ShaderParams, false, new Identity(), myParams.SelectionStatus, myParams.PlanarReflections));
            }
        }

        /// <summary>
        /// Returns without drawing while an animation runs. The color is the dashed color when
        /// dashed, the hidden-lines silhouette color for HiddenLinesSettings, and otherwise the
        /// edge color, unless entity colors apply outside Flat mode.
        /// </summary>
        private void DrawSilhouettes2(DrawSceneParams myParams, DisplayModeSettings settings, bool dashed)
        {
            if (IsAnimationRunning)
                return;

            float silhouetteThickness, edgeThickness;
            GfxAttributes attributes;
            bool isHiddenLines = settings is HiddenLinesSettings;
            Color dashedColor = Color.Empty;

            if (dashed)
            {
                silhouetteThickness = HiddenLinesOptions.DashedHiddenLinesThickness;
                dashedColor = HiddenLinesOptions.DashedHiddenLinesColor;
                // Dashed silhouettes and edges share one thickness.
                edgeThickness = silhouetteThickness;
            }
            else
            {
                silhouetteThickness = settings.SilhouetteThickness;
                edgeThickness = settings.EdgeThickness;
                // The solid pass sets front silhouette-id subtraction itself; the dashed pass
                // relies on the state its caller set.
                myParams.RenderContext.SetState(depthStencilStateType.TestAndWriteDepth | depthStencilStateType.Stencil1Enabled | depthStencilStateType.StencilNoneBoth | depthStencilStateType.StencilSubtractSilhouetteIdFront);
            }

            edgeThickness *= myParams.LineWeightFactor;
            renderContext.SetLineSize(silhouetteThickness * myParams.LineWeightFactor, false, false);
            renderContext.EnableThickLinesInPolygonLineMode();

            if (myParams.Viewport.displayMode != displayType.Flat && settings.EdgeColorMethod == edgeColorMethodType.EntityColor)
            {
                if (myParams.Viewport.displayMode == displayType.Rendered)
                    attributes = GetAttributes<MaterialColorAttributes>();
                else
                    attributes = GetAttributes<GfxAttributesColor>();
            }
            else
            {
                attributes = new GfxAttributes(dashed ? dashedColor : isHiddenLines ? HiddenLines.SilhouetteColor : settings.EdgeColor);
            }

            SilhouetteArgs silhouetteArgs = new SilhouetteArgs(this, myParams.Viewport, SelectionLineWeightScaleFactor, myParams.Entities, attributes, false, myParams.Simplify, myParams.ShaderParams, Entities.CurrentTransformation, myParams.Viewport.Camera.GetModelViewProjectionMatrix(false), myParams.Viewport.GetViewFrame(), myParams.SelectionStatus, myParams.PlanarReflections, silhouetteThickness, edgeThickness);

            // Inside a block reference, the attributes take that block's layer and material map.
            if (Entities.CurrentBlockReference != null)
                silhouetteArgs.GfxParams.Attributes.ApplyLayer(Entities.CurrentBlockReference, layers[Entities.CurrentBlockReference.LayerIndex], MaterialMap);

            DrawSilhouettes(silhouetteArgs);
            // Always leaves the plain stencil state.
            myParams.RenderContext.SetState(depthStencilStateType.TestAndWriteDepth | depthStencilStateType.Stencil1Enabled | depthStencilStateType.StencilNoneBoth);
        }

        /// <summary>
        /// Any display type not listed falls back to the shaded settings.
        /// </summary>
        internal DisplayModeSettings GetDisplayModeSettings(displayType displayMode)
        {
            switch (displayMode)
            {
                case displayType.Wireframe:
                    return wireframeDisplay;
                case displayType.Flat:
                    return flatDisplay;
                case displayType.Shaded:
                    return shadedDisplay;
                case displayType.Rendered:
                    return renderedDisplay;
                case displayType.HiddenLines:
                    return HiddenLinesOptions;
                default:
                    return shadedDisplay;
            }
        }

        /// <summary>
        /// With any selection status other than None, DrawSelectedVertices2 is used instead; the
        /// loop is otherwise identical except for the final per-entity call.
        /// </summary>
        protected virtual void DrawVertices(DrawEntitiesParams myParams)
        {
            if (myParams.GfxParams.SelectionStatus != selectionStatusType.None)
            {
                DrawSelectedVertices2(myParams);
                return;
            }

            GfxAttributes attributes = (GfxAttributes)myParams.GfxParams.Attributes.Clone();

            for (int k = 0; k < myParams.entList.Count; k++)
            {
                Entity ent = myParams.entList[k];
                if (ent.IsVisibleAndInFrustum(myParams.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
                {
                    if (checkSimplify(myParams.simplify))
                        break;

                    if (PrepareEntityForEdges<DrawEntitiesParams>(myParams, ent, attributes, new drawCallback<DrawEntitiesParams>(DrawVertices)))
                    {
                        SetWireframeColors(myParams.GfxParams, myParams.GfxParams.Attributes.GetColor(myParams.GfxParams.ForceGray, this, ent), myParams.GfxParams.SelectionColor, IsEntityDrawn<DrawParams>(myParams.GfxParams.ParentSelected, myParams.GfxParams, ent));
                        ent.DrawVertices(myParams.GfxParams);
                    }
                }
            }
        }

        private void DrawSelectedVertices2(DrawEntitiesParams myParams)
        {
            GfxAttributes attributes = (GfxAttributes)myParams.GfxParams.Attributes.Clone();

            for (int k = 0; k < myParams.entList.Count; k++)
            {
                Entity ent = myParams.entList[k];
                if (ent.IsVisibleAndInFrustum(myParams.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
                {
                    if (checkSimplify(myParams.simplify))
                        break;

                    if (PrepareEntityForEdges<DrawEntitiesParams>(myParams, ent, attributes, new drawCallback<DrawEntitiesParams>(DrawSelectedVertices2)))
                    {
                        SetWireframeColors(myParams.GfxParams, myParams.GfxParams.Attributes.GetColor(myParams.GfxParams.ForceGray, this, ent), myParams.GfxParams.SelectionColor, IsEntityDrawn<DrawParams>(myParams.GfxParams.ParentSelected, myParams.GfxParams, ent));
                        ent.DrawSelectedVertices(myParams.GfxParams);
                    }
                }
            }
        }

        /// <summary>
        /// A block reference first draws its contents through this method as the callback, and
        /// DrawNormals is then still called on the block itself.
        /// </summary>
        private void DrawNormals(DrawEntitiesParams myParams)
        {
            for (int k = 0; k < myParams.entList.Count; k++)
            {
                Entity ent = myParams.entList[k];
                if (ent.IsVisibleAndInFrustum(myParams.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
                {
                    if (ent is BlockReference)
                        ((BlockReference)ent).Draw<DrawEntitiesParams>(myParams, new drawCallback<DrawEntitiesParams>(DrawNormals));

                    ent.DrawNormals(myParams.GfxParams);
                }
            }
        }

        internal static bool IsEntityVisibleOnLayer(int viewportIndex, Entity ent, LayerList layerList)
        {
            // The entity must be on a visible layer, visible itself, and not hidden in the given
            // viewport index.
            return layerList[ent.LayerIndex].Visible && ent.Visible && !ent.hiddenInViewport[viewportIndex];
        }

        /// <summary>
        /// An entity with no nature set counts as polygonal, as do Polygon and RichPolygon.
        /// </summary>
        private bool IsPolygonal(Entities.Entity ent)
        {
            return (ent.entityNature == entityNatureType.None || ent.entityNature == entityNatureType.Polygon || ent.entityNature == entityNatureType.RichPolygon);
        }

        /// <summary>
        /// These static wrappers share one signature, each forwarding to a single selection-draw
        /// method of Entity.
        /// </summary>
        internal static void DrawEntityForSelection(Entities.Entity ent, GfxDrawForSelectionParams gfxParams) 
        {
            ent.DrawForSelection(gfxParams);
        }

        internal static void DrawEntityFaceSelection(Entities.Entity ent, GfxDrawForSelectionParams gfxParams)
        {
            ent.DrawForSelectionFaces(gfxParams);
        }

        internal static void DrawEntityEdgeSelection(Entities.Entity ent, GfxDrawForSelectionParams gfxParams)
        {
            ent.DrawForSelectionEdges(gfxParams);
        }

        internal static void DrawEntityVertexSelection(Entities.Entity ent, GfxDrawForSelectionParams gfxParams)
        {
            ent.DrawForSelectionVertices(gfxParams);
        }

        internal static void DrawEntityWireframeSelection(Entities.Entity ent, GfxDrawForSelectionParams gfxParams)
        {
            ent.DrawForSelectionWireframe(gfxParams);
        }

        /// <summary>
        /// SetupEntityLineWeight may replace ent and sets fill by reference. A non-opaque color
        /// without accurate transparency sets transparencyFound and skips the entity.
        /// EndBufferedLines runs once after the loop, even after a checkSimplify break.
        /// </summary>
        private void DrawWireEntities(WireEntitiesParams myParams)
        {
            GfxAttributesWire attributes = (GfxAttributesWire)myParams.GfxParams.Attributes.Clone();
            int nEnts = myParams.entList.Count;
            bool fill = false;

            for (int k = 0; k < nEnts; k++)
            {
                Entity ent = myParams.entList[k];
                if (ent.IsVisibleAndInFrustum(myParams.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
                {
                    if (checkSimplify(myParams.simplify))
                        break;

                    if (SetupEntityLineWeight<WireEntitiesParams>(myParams, attributes, ref ent, ref fill, new drawCallback<WireEntitiesParams>(DrawWireEntities)))
                    {
                        Color color = myParams.GfxParams.Attributes.GetColor(myParams.GfxParams.ForceGray, this, ent);

                        if (color.A != 255 && !AccurateTransparency)
                        {
                            myParams.transparencyFound= true;
                            continue;
                        }

                        DrawWireframeEntity(myParams, fill, ent, color);
                    }
                }
            }

            EndBufferedLines();
        }
    }
}
