/*
 * Draws entity lists for the hidden-line, silhouette, edge and isocurve passes, and pushes the
 * color or material for each entity into the render context according to its selection state.
 * Every draw pass walks args.entList in order and skips entities that are hidden or outside the
 * frustum. It resets the shared graphics attributes from a snapshot, then merges in the entity's
 * own attributes. Block references are handed back their pass method as a callback, and any other
 * entity gets its selection state and color before drawing itself. The color setters share one
 * pattern: update the camera selection state, push the chosen color, and record the inside colors
 * and ColorMode when selected. Static helpers resolve an entity's color, line pattern and line
 * weight from entity, parent or layer, and apply materials with their backface color.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex.Entities;

namespace devDept.Velsadex
{
	public partial class ViewportLayout : ViewportLayoutBase
	{
        /// <summary>
        /// Hidden-line pass. An entity is drawn only when PrepareEntityForWireframe reports it is
        /// not a block and args.afterDrawLines then returns true; because of the short-circuit,
        /// afterDrawLines is never called for block references. Dimensions are drawn once the loop
        /// ends, including when the loop breaks early.
        /// </summary>
        private void DrawHiddenLines(HiddenLinesArgs args)
        {
            // Snapshot of the incoming attributes, taken once before the loop. Each entity's
            // attributes are merged into args.GfxParams.Attributes, so without this baseline one
            // entity's layer, color or material would carry over into the next entity.
            GfxAttributesWire pAttr = (GfxAttributesWire)args.GfxParams.Attributes.Clone();

            for (int i = 0, count = args.entList.Count; i < count; i++)
            {
                Entity ent = args.entList[i];

                // The visibility test comes first, so hidden entities are skipped before the
                // simplification limit is consulted.
                if (!ent.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
                    continue;
                // Once the simplification limit reports true, the loop stops and every remaining
                // entity in the list is left undrawn in this pass.
                if (IsExceedingSimplifiedParameters(args.simplify))
                    break;
                bool skipSelection;
                // afterDrawLines receives ent by reference and may replace the entity that is
                // drawn below. It also reports through skipSelection whether the material-colored
                // drawing must be bypassed.
                if (PrepareEntityForWireframe(args, ent, pAttr, DrawHiddenLines) && args.afterDrawLines(args, out skipSelection, ref ent, true))
                {
                    // Material-colored hidden lines are used only when skipSelection is false and
                    // the option asks for EntityMaterial; in every other case the plain
                    // hidden-line drawing runs.
                    if (!skipSelection && HiddenLinesOptions.ColorMethod == hiddenLinesColorMethodType.EntityMaterial)
                        ent.DrawHiddenLinesMaterial(args.GfxParams);
                    else
                        ent.DrawHiddenLines(args.GfxParams);
                }
            }

            DrawDimensions();
        }

        /// <summary>
        /// Silhouette pass. It does the attribute reset and block handling inline rather than
        /// through PrepareEntityForSilhouettes. Its highlight color is WireSelectionColor, and it
        /// has no dimension drawing at the end.
        /// </summary>
        private void DrawSilhouettes(SilhouetteArgs args)
        {
            Entity ent;
            int i;
            bool selected;

            GfxAttributes pAttr = (GfxAttributes)args.GfxParams.Attributes.Clone();

            int count = args.entList.Count;
            for (i = 0; i < count; i++)
            {
                ent = args.entList[i];

                if (!ent.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
                    continue;
                if (IsExceedingSimplifiedParameters(args.simplify))
                    break;
                // Order matters here: the snapshot is restored first, then the entity, its layer
                // entry and the material map are merged on top of it.
                args.GfxParams.Attributes.Assign(pAttr);
                args.GfxParams.Attributes.Assign(ent, lng[ent.LayerIndex], MaterialMap);

                // Block references get no selection or color work at this level; they receive this
                // same method as the callback for their contents.
                if (ent is BlockReference)
                    ((BlockReference)ent).Draw(args, DrawSilhouettes);
                else
                {
                    // Selection is resolved from the parent's selection and the entity. It is
                    // stored before the line weight and color are set, so the later calls see the
                    // current state.
                    selected = MustBeSelected(args.GfxParams.ParentSelected, args.GfxParams, ent);
                    args.GfxParams.Selected = selected;
                    ent.SetLineWeightForSilhouettes(args.GfxParams);
                    SetWireframeColors(args.GfxParams, args.GfxParams.Attributes.GetColor(args.GfxParams.ForceGray, this, ent), args.GfxParams.WireSelectionColor, selected);
                    ent.DrawSilhouettes(args.GfxParams);
                }
            }
        }

        /// <summary>
        /// Prepares multicolor drawing with ambient and diffuse materials. The front color setter
        /// is chosen by backend: Direct3D, or a context without shader support, uses the render
        /// context's fixed material setter; any other case uses the shader-based setter. The back
        /// color setter is always the render context's material setter.
        /// </summary>
        private void SetupMulticolorMaterials(DrawSceneParams args)
        {
            renderContext.BeginDrawMulticolorWithAmbientAndDiffuse(args.ShaderParams);

            if(renderContext.IsDirect3D || !renderContext.ShadersSupported)
                EntityCache.MulticolorData.FrontColorSetter = renderContext.SetMaterialFrontAmbientAndDiffuse;
            else
                EntityCache.MulticolorData.FrontColorSetter = EntityCache.MulticolorData.SetFrontAmbientAndDiffuseShader;

            EntityCache.MulticolorData.BackColorSetter = renderContext.SetMaterialBackAmbientAndDiffuse;

            // ShaderParams can be null, hence the guard. On non-Direct3D contexts the Multicolor
            // flag is cleared only after BeginDrawMulticolorWithAmbientAndDiffuse has already
            // received the params.
            if(args.ShaderParams != null && !renderContext.IsDirect3D)
                args.ShaderParams.Multicolor = false;
        }

        /// <summary>
        /// Edge pass. It is like the silhouette pass but goes through PrepareEntityForEdges,
        /// highlights with SelectionColor rather than WireSelectionColor, and draws dimensions
        /// after the loop.
        /// </summary>
        private void DrawEdges(EdgeArgs args)
        {
            Entity ent;
            int i;
            bool selected;

            GfxAttributes pAttr = (GfxAttributes)args.GfxParams.Attributes.Clone();

            int count = args.entList.Count;
            for (i = 0; i < count; i++)
            {
                ent = args.entList[i];

                if (!ent.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
                    continue;
                if (IsExceedingSimplifiedParameters(args.simplify))
                    break;
                // A true result means ent is not a block reference and must be drawn here; a false
                // result means the block already drew its contents through DrawEdges.
                if (PrepareEntityForEdges(args, ent, pAttr, DrawEdges))
                {
                    selected = MustBeSelected(args.GfxParams.ParentSelected, args.GfxParams, ent);
                    args.GfxParams.Selected = selected;
                    ent.SetLineWeightForEdges(args.GfxParams);
                    SetWireframeColors(args.GfxParams, args.GfxParams.Attributes.GetColor(args.GfxParams.ForceGray, this, ent), args.GfxParams.SelectionColor, selected);
                    ent.DrawEdges(args.GfxParams);
                }
            }

            DrawDimensions();
        }

        /// <summary>
        /// Edge pass variant that also skips entities for which CanDrawFlat is false. Its color
        /// comes from SetWireframeSelectionColor, which always highlights with
        /// data.WireSelectionColor.
        /// </summary>
        private void DrawEdgesWithVisibility(EdgeArgs args)
        {
            Entity ent;
            int i;
            bool selected;

            GfxAttributes pAttr = (GfxAttributes)args.GfxParams.Attributes.Clone();

            int count = args.entList.Count;
            for (i = 0; i < count; i++)
            {
                ent = args.entList[i];

                // Both skip conditions are tested before the simplification check, so entities
                // that cannot be drawn flat never reach the break.
                if (!ent.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode) || !CanDrawFlat(ent))
                    continue;
                if (IsExceedingSimplifiedParameters(args.simplify))
                    break;
                if (PrepareEntityForEdges(args, ent, pAttr, DrawEdgesWithVisibility))
                {
                    selected = MustBeSelected(args.GfxParams.ParentSelected, args.GfxParams, ent);
                    args.GfxParams.Selected = selected;
                    ent.SetLineWeightForEdges(args.GfxParams);
                    // SetWireframeSelectionColor also writes data.Selected, repeating the
                    // assignment two lines above.
                    SetWireframeSelectionColor(args.GfxParams, args.GfxParams.Attributes.GetColor(args.GfxParams.ForceGray, this, ent), selected);
                    ent.DrawEdges(args.GfxParams);
                }
            }

            DrawDimensions();
        }

        /// <summary>
        /// Isocurve pass, generic over the attribute type of the args. There is no simplification
        /// check, so every visible entity that can be drawn flat is processed. GfxParams.Selected
        /// is not set directly here; SetWireframeColors assigns it.
        /// </summary>
        private void DrawIsocurves<T>(IsocurveArgs<T> args) where T : GfxAttributes
        {
            GfxAttributes pAttr = (GfxAttributes)args.GfxParams.Attributes.Clone();

            for (int i = 0, count = args.entList.Count; i < count; i++)
            {
                Entity ent = args.entList[i];

                if (!ent.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
                    continue;
                if (!CanDrawFlat(ent))
                    continue;
                // DrawIsocurves<T> is passed explicitly so the callback matches drawCallback for
                // IsocurveArgs<T>.
                if (PrepareEntityForEdges(args, ent, pAttr, DrawIsocurves<T>))
                {
                    SetWireframeColors(args.GfxParams, args.GfxParams.Attributes.GetColor(args.GfxParams.ForceGray, this, ent), args.GfxParams.WireSelectionColor, MustBeSelected(args.GfxParams.ParentSelected, args.GfxParams, ent));
                    // Shaded-isocurve entities and Text get the ShadedBlack shader with the
                    // default rasterizer state; all others get thick lines in polygon line mode.
                    // This state is set per entity and is not restored after the draw call.
                    if (ent.UsesShadedIsocurves() || ent is Text)
                    {
                        renderContext.SetShader(shaderType.ShadedBlack, null);
                        renderContext.SetState(rasterizerStateType.DefaultRasterizerState);
                    }
                    else
                        renderContext.EnableThickLinesInPolygonLineMode();
                    ent.DrawIsocurves(args.GfxParams);
                }
            }
        }

        /// <summary>
        /// Same flow as DrawIsocurves, for FlatIsocurveArgs, ending in DrawIsocurvesForFlat instead
        /// of DrawIsocurves.
        /// </summary>
        private void DrawIsocurvesFlat(FlatIsocurveArgs args)
        {
            GfxAttributes pAttr = (GfxAttributes)args.GfxParams.Attributes.Clone();
            for (int i = 0, count = args.entList.Count; i < count; i++)
            {
                Entity ent = args.entList[i];

                if (!ent.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
                    continue;
                if (!CanDrawFlat(ent))
                    continue;
                if (PrepareEntityForEdges(args, ent, pAttr, DrawIsocurvesFlat))
                {
                    SetWireframeColors(args.GfxParams, args.GfxParams.Attributes.GetColor(args.GfxParams.ForceGray, this, ent), args.GfxParams.WireSelectionColor, MustBeSelected(args.GfxParams.ParentSelected, args.GfxParams, ent));
                    if (ent.UsesShadedIsocurves() || ent is Text)
                    {
                        renderContext.SetShader(shaderType.ShadedBlack, null);
                        renderContext.SetState(rasterizerStateType.DefaultRasterizerState);
                    }
                    else
                        renderContext.EnableThickLinesInPolygonLineMode();
                    ent.DrawIsocurvesForFlat(args.GfxParams);
                }
            }
        }

        /// <summary>
        /// Restores the baseline attributes and merges the entity's own. Returns false after
        /// delegating a block reference to its Draw with the given callback, and true when the
        /// caller must draw the entity itself.
        /// </summary>
        private bool PrepareEntityForEdges<T>(T args, Entity ent, GfxAttributes attributes, drawCallback<T> callback) where T : DrawEntitiesParams
        {
            args.GfxParams.Attributes.Assign(attributes);
            args.GfxParams.Attributes.Assign(ent, lng[ent.LayerIndex], MaterialMap);

            if (ent is BlockReference)
            {
                ((BlockReference)ent).Draw(args, callback);
                return false;
            }

            return true;
        }

        /// <summary>
        /// An empty or null name yields null. Any other name is looked up with the dictionary
        /// indexer, which throws KeyNotFoundException when the name is not a key.
        /// </summary>
        internal static LinePattern GetLinePatternByName(Dictionary<string, LinePattern> lineTypes, string name)
        {
            if (!string.IsNullOrEmpty(name))
                return lineTypes[name];
            return null;
        }

        /// <summary>
        /// Same steps and return rule as PrepareEntityForEdges.
        /// </summary>
        private bool PrepareEntityForSilhouettes<T>(T args, Entity ent, GfxAttributes attributes, drawCallback<T> callback) where T : DrawEntitiesParams
        {
            args.GfxParams.Attributes.Assign(attributes);
            args.GfxParams.Attributes.Assign(ent, lng[ent.LayerIndex], MaterialMap);
            if (ent is BlockReference)
            {
                ((BlockReference)ent).Draw(args, callback);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Wireframe variant of the preparation step. Normal normalization is switched on only
        /// around the block's Draw call and switched off right after it, so it applies just to the
        /// block's contents.
        /// </summary>
        private bool PrepareEntityForWireframe<T>(T args, Entity ent, GfxAttributesWire attributes, drawCallback<T> callback) where T : DrawEntitiesParams
        {
            args.GfxParams.Attributes.Assign(attributes);
            args.GfxParams.Attributes.Assign(ent, lng[ent.LayerIndex], MaterialMap);

            if (ent is BlockReference)
            {
                renderContext.NormalizeNormals(true);
                ((BlockReference)ent).Draw(args, callback);
                renderContext.NormalizeNormals(false);
                return false;
            }

            return true;
        }

        /// <summary>
        /// Maps the boolean onto the camera's two selection states, Selected and NotSelected.
        /// </summary>
        private void SetCameraSelection(Camera camera, bool selected)
        {
            camera.SetSelectionState(selected ? Camera.CameraSelectionState.Selected : Camera.CameraSelectionState.NotSelected);
        }

        /// <summary>
        /// Sets the front ambient material to selectionColor or color. When the entity is not
        /// selected, the inside colors and ColorMode on data are left untouched and keep whatever
        /// an earlier entity stored.
        /// </summary>
        private void SetFrontAmbientColors(DrawParams data, Color color, Color selectionColor, bool selected)
        {
            SetCameraSelection(data.Viewport.Camera, selected);
            data.RenderContext.SetMaterialFrontAmbient(selected ? selectionColor : color);
            if (selected)
            {
                data.InsideColor = color;
                data.InsideSelectionColor = selectionColor;
                data.ColorMode = colorType.ColorWireFrameSelected_ColorFrontMaterialAmbientNotSelected;
            }
        }

        /// <summary>
        /// Selection keeps the entity's alpha with the selection RGB. For example, color
        /// (128,255,0,0) with a yellow selectionColor gives (128,255,255,0), so a translucent
        /// entity stays translucent when highlighted.
        /// </summary>
        private void SetFrontAmbientAndDiffuseColors(DrawParams data, Color color, Color selectionColor, bool selected)
        {
            SetCameraSelection(data.Viewport.Camera, selected);
            Color tmp = selected ? Color.FromArgb(color.A, selectionColor) : color;
            data.RenderContext.SetMaterialFrontAmbientAndDiffuse(tmp);
            if (selected)
            {
                data.InsideSelectionColor = tmp;
                data.InsideColor = color;
                data.ColorMode = colorType.ColorWireFrameSelected_ColorFrontMaterialAmbientDiffuse_ColorBackMaterialDiffuseNotSelected;
            }
        }

        /// <summary>
        /// Unlike the alpha-preserving setters, selectionColor is used with its own alpha.
        /// data.Selected is written here, which is the only place the isocurve passes set it.
        /// </summary>
        private void SetWireframeColors(DrawParams data, Color color, Color selectionColor, bool selected)
        {
            SetCameraSelection(data.Viewport.Camera, selected);
            data.RenderContext.SetColorWireframe(selected ? selectionColor : color);
            data.Selected = selected;
            if (selected)
            {
                data.InsideColor = color;
                data.InsideSelectionColor = selectionColor;
                data.ColorMode = colorType.Wireframe;
            }
        }

        /// <summary>
        /// Same as SetWireframeColors except the selection color takes the entity color's alpha,
        /// and data.Selected is not written.
        /// </summary>
        private void SetWireframeColorsFromAlpha(DrawParams data, Color color, Color selectionColor, bool selected)
        {
            SetCameraSelection(data.Viewport.Camera, selected);
            Color tmp = selected ? Color.FromArgb(color.A, selectionColor) : color;
            data.RenderContext.SetColorWireframe(tmp);
            if (selected)
            {
                data.InsideColor = color;
                data.InsideSelectionColor = tmp;
                data.ColorMode = colorType.Wireframe;
            }
        }

        /// <summary>
        /// The context color goes through SetColorShaded with the viewport's Backface settings.
        /// Inside colors are recorded only when both selected and saveInside are true.
        /// </summary>
        private void SetShadedColors(ShaderParameters shaderParams, DrawParams data, entityNatureType nature, Color color, Material material, bool selected, Color selectionColor, bool saveInside)
        {
            SetCameraSelection(data.Viewport.Camera, selected);
            SetColorShaded(renderContext, nature, selected ? selectionColor : color, selected, Backface);
            if (selected && saveInside)
            {
                data.InsideSelectionColor = Color.FromArgb(color.A, selectionColor);
                data.InsideColor = color;
                data.ColorMode = colorType.Shaded;
            }
        }

        /// <summary>
        /// Inside colors are recorded whenever the entity is selected; there is no saveInside gate.
        /// The recording happens before the context color is set.
        /// </summary>
        private void SetShadedColorsNoMaterial(DrawParams data, entityNatureType nature, Color color, bool selected, Color selectionColor)
        {
            SetCameraSelection(data.Viewport.Camera, selected);
            Color tmp = selected ? Color.FromArgb(color.A, selectionColor) : color;
            if (selected)
            {
                data.InsideSelectionColor = tmp;
                data.InsideColor = color;
                data.ColorMode = colorType.Shaded;
            }
            SetColorShaded(renderContext, nature, tmp, selected, Backface);
        }

        /// <summary>
        /// Acts only on Polygon and RichPolygon natures. For those, lighting is turned on; when
        /// material is null, lighting is the only change.
        /// </summary>
        private void SetPolygonMaterialColors(ShaderParameters shaderParams, DrawParams data, entityNatureType nature, Color color, Material material, bool selected, Color selectionColor, bool saveInside)
        {
            SetCameraSelection(data.Viewport.Camera, selected);
            if ((nature == entityNatureType.Polygon || nature == entityNatureType.RichPolygon))
            {
                renderContext.SetLighting(true);
                if (material != null)
                {
                    if (selected)
                    {
                        // The shared SelectionMaterial gets a temporary diffuse (selection RGB
                        // with the material's alpha) for this one call and is restored right
                        // after. This keeps the change from leaking into later entities that use
                        // the same SelectionMaterial.
                        Color previous = data.SelectionMaterial.Diffuse;
                        data.SelectionMaterial.Diffuse = Color.FromArgb(material.Diffuse.A, selectionColor);

                        SetMaterialWithBackface(renderContext, data.SelectionMaterial, selected, data);

                        data.SelectionMaterial.Diffuse = previous;
                        if (saveInside)
                        {
                            data.InsideSelectionMaterial = data.SelectionMaterial;
                            data.InsideMaterial = material;
                            data.ColorMode = colorType.Rendered;
                        }
                    }
                    else
                    {
                        // A textured, unselected material switches to the ColorTextureWithShadow
                        // shader before the material is applied.
                        if (material.TextureImage != null)
                            renderContext.SetShader(shaderType.ColorTextureWithShadow, shaderParams);

                        SetMaterialWithBackface(renderContext, material, false, data);
                    }
                }
            }
        }

        /// <summary>
        /// Rendered-mode colors come from data.hqrData.Material; the color argument does not affect
        /// the result.
        /// </summary>
        private void SetRenderedColors(RenderParams data, entityNatureType nature, Color color, bool selected, bool saveInside)
        {
            SetCameraSelection(data.Viewport.Camera, selected);
            if (selected)
            {
                Color previous = data.SelectionMaterial.Diffuse;
                // The selection material keeps its own RGB but takes the alpha of the rendered
                // material's diffuse.
                data.SelectionMaterial.Diffuse = Color.FromArgb(data.hqrData.Material.Diffuse.A, data.SelectionMaterial.Diffuse);

                SetColorRendered(data.RenderContext, nature, data.SelectionMaterial, selected, data);

                if (saveInside)
                {
                    // The clone is taken before the diffuse is restored, so the recorded inside
                    // selection material keeps the alpha-adjusted diffuse.
                    data.InsideSelectionMaterial = (Material)data.SelectionMaterial.Clone();
                    data.InsideMaterial = data.hqrData.Material;
                    data.ColorMode = colorType.Rendered;
                }

                data.SelectionMaterial.Diffuse = previous;
            }
            else
                SetColorRendered(data.RenderContext, nature, data.hqrData.Material, selected, data);
        }

        /// <summary>
        /// No alpha is carried over: the shared SelectionMaterial or the rendered material is
        /// applied as it is. When saveInside is set, the inside materials are recorded whether or
        /// not the entity is selected.
        /// </summary>
        private void SetRenderedMaterials(RenderParams data, entityNatureType nature, Color color, bool selected, bool saveInside)
        {
            SetCameraSelection(data.Viewport.Camera, selected);
            Material mat = selected ? data.SelectionMaterial : data.hqrData.Material;
            if (saveInside)
            {
                data.InsideSelectionMaterial = mat;
                data.InsideMaterial = data.hqrData.Material;
                data.ColorMode = colorType.Rendered;
            }

            SetColorRendered(data.RenderContext, nature, mat, selected, data);
        }

        /// <summary>
        /// Highlights with data.WireSelectionColor and writes through the renderContext field
        /// rather than data.RenderContext.
        /// </summary>
        private void SetWireframeSelectionColor(DrawParams data, Color color, bool selected)
        {
            SetCameraSelection(data.Viewport.Camera, selected);
            renderContext.SetColorWireframe(selected ? data.WireSelectionColor : color);
            data.Selected = selected;
            if (selected)
            {
                data.InsideSelectionColor = data.WireSelectionColor;
                data.InsideColor = color;
                data.ColorMode = colorType.Wireframe;
            }
        }

        /// <summary>
        /// material is dereferenced unconditionally, so it must not be null. The color argument is
        /// not used; the diffuse of material decides the result.
        /// </summary>
        private void SetTexturedWireframeColors(ShaderParameters shaderParams, DrawParams data, entityNatureType nature, Color color, Material material, bool selected, Color selectionColor, bool saveInside)
        {
            SetCameraSelection(data.Viewport.Camera, selected);
            // Texture shaders apply only to unselected textured materials. An alpha map picks the
            // Phong variant that also handles the alpha map.
            if (!selected && material.TextureImage != null)
            {
                if (material.AlphaMapImage != null)
                    renderContext.SetShader(shaderType.PhongTextureWithAlphaMapWithShadow, shaderParams);
                else
                    renderContext.SetShader(shaderType.PhongTextureWithShadow, shaderParams);
                material.SetTexture(renderContext);
            }

            Color finalColor;
            if (!selected)
                finalColor = material.Diffuse;
            else
            {
                Color materialDiffuse = material.Diffuse;
                finalColor = Color.FromArgb(materialDiffuse.A, selectionColor);
            }

            if (selected && saveInside)
            {
                data.InsideColor = material.Diffuse;
                data.InsideSelectionColor = finalColor;
                data.ColorMode = colorType.Wireframe;
            }
            data.RenderContext.SetColorWireframe(finalColor);
        }

        /// <summary>
        /// Selected entities are colored through the wireframe color, and unselected ones through
        /// the front ambient material set to the material diffuse.
        /// </summary>
        private void SetTexturedFrontAmbient(ShaderParameters shaderParams, DrawParams data, entityNatureType nature, Color color, Material material, bool selected, Color selectionColor, bool saveInside)
        {
            SetCameraSelection(data.Viewport.Camera, selected);
            // Same shader selection as the other textured setters, except this one uses the
            // color-texture shaders rather than Phong.
            if (!selected && material.TextureImage != null)
            {
                if (material.AlphaMapImage != null)
                    renderContext.SetShader(shaderType.ColorTextureWithAlphaMapWithShadow, shaderParams);
                else
                    renderContext.SetShader(shaderType.ColorTextureWithShadow, shaderParams);
                material.SetTexture(renderContext);
            }

            if (selected)
            {
                Color materialDiffuse = material.Diffuse;
                Color tmp = Color.FromArgb(materialDiffuse.A, selectionColor);
                if (saveInside)
                {
                    data.InsideColor = material.Diffuse;
                    data.InsideSelectionColor = tmp;
                    data.ColorMode = colorType.ColorWireFrameSelected_ColorFrontMaterialAmbientNotSelected;
                }
                data.RenderContext.SetColorWireframe(tmp);
            }
            else
                data.RenderContext.SetMaterialFrontAmbient(material.Diffuse);
        }

        /// <summary>
        /// Selected entities get a wireframe color. Unselected entities get the same diffuse on the
        /// front ambient and diffuse and on the back diffuse.
        /// </summary>
        private void SetTexturedDiffuseColors(ShaderParameters shaderParams, DrawParams data, entityNatureType nature, Color color, Material material, bool selected, Color selectionColor, bool saveInside)
        {
            SetCameraSelection(data.Viewport.Camera, selected);
            if (!selected && material.TextureImage != null)
            {
                if (material.AlphaMapImage != null)
                    renderContext.SetShader(shaderType.ColorTextureWithAlphaMapWithShadow, shaderParams);
                else
                    renderContext.SetShader(shaderType.ColorTextureWithShadow, shaderParams);
                material.SetTexture(renderContext);
            }

            Color finalColor;
            if (!selected)
                finalColor = material.Diffuse;
            else
            {
                Color materialDiffuse = material.Diffuse;
                finalColor = Color.FromArgb(materialDiffuse.A, selectionColor);
            }

            if (selected)
            {
                data.RenderContext.SetColorWireframe(finalColor);
                if (saveInside)
                {
                    data.InsideSelectionColor = finalColor;
                    data.InsideColor = material.Diffuse;
                    data.ColorMode = colorType.ColorWireFrameSelected_ColorFrontMaterialAmbientDiffuse_ColorBackMaterialDiffuseNotSelected;
                }
            }
            else
            {
                data.RenderContext.SetMaterialFrontAmbientAndDiffuse(finalColor);
                data.RenderContext.SetMaterialBackDiffuse(finalColor);
            }
        }

        /// <summary>
        /// Only the front ambient material is set, for both states; the selection color keeps the
        /// entity color's alpha.
        /// </summary>
        private void SetFrontAmbientColorOnly(ShaderParameters shaderParams, DrawParams data, entityNatureType nature, Color color, Material material, bool selected, Color selectionColor, bool saveInside)
        {
            SetCameraSelection(data.Viewport.Camera, selected);

            Color tmp = selected ? Color.FromArgb(color.A, selectionColor) : color;
            renderContext.SetMaterialFrontAmbient(tmp);
            if (selected && saveInside)
            {
                data.InsideColor = color;
                data.InsideSelectionColor = tmp;
                data.ColorMode = colorType.ColorWireFrameSelected_ColorFrontMaterialAmbientNotSelected;
            }
        }

        /// <summary>
        /// Same split as SetTexturedDiffuseColors, but the source is the color argument rather than
        /// a material, and no textures are involved.
        /// </summary>
        private void SetShadedDiffuseColors(ShaderParameters shaderParams, DrawParams data, entityNatureType nature, Color color, Material material, bool selected, Color selectionColor, bool saveInside)
        {
            SetCameraSelection(data.Viewport.Camera, selected);

            Color tmp = selected ? Color.FromArgb(color.A, selectionColor) : color;
            if (selected)
            {
                renderContext.SetColorWireframe(tmp);
                if (saveInside)
                {
                    data.InsideColor = color;
                    data.InsideSelectionColor = tmp;
                    data.ColorMode = colorType.ColorWireFrameSelected_ColorFrontMaterialAmbientDiffuse_ColorBackMaterialDiffuseNotSelected;
                }
            }
            else
            {
                renderContext.SetMaterialFrontAmbientAndDiffuse(tmp);
                renderContext.SetMaterialBackDiffuse(tmp);
            }
        }

        /// <summary>
        /// Only the wireframe color is set; the inside record needs both selected and saveInside to
        /// be true.
        /// </summary>
        private void SetWireframeOnlyColors(ShaderParameters shaderParams, DrawParams data, entityNatureType nature, Color color, Material material, bool selected, Color selectionColor, bool saveInside)
        {
            SetCameraSelection(data.Viewport.Camera, selected);

            Color tmp = selected ? Color.FromArgb(color.A, selectionColor) : color;
            renderContext.SetColorWireframe(tmp);
            if (selected && saveInside)
            {
                data.InsideColor = color;
                data.InsideSelectionColor = tmp;
                data.ColorMode = colorType.Wireframe;
            }
        }

        /// <summary>
        /// <para>Set the context color to be applied to following shaded entities, according to the selection status.</para>
        /// </summary>
        /// <param name="context">The graphics device</param>
        /// <param name="nature">Nature of the entity.</param>
        /// <param name="color">Color.</param>
        /// <param name="selected">TRUE or FALSE whether the entity is selected.</param>
        /// <param name="backface">The back face settings.</param>
        public static void SetColorShaded(RenderContextBase context, entityNatureType nature, Color color, bool selected, BackfaceSettings backface)
        {
            // The environment and texture are closed first, so a previous entity's texture or
            // environment map does not apply to this shaded entity. For a nature not listed below,
            // these two calls are the only effect.
            context.CloseEnvironment();
            context.CloseTexture();

            switch (nature)
            {
                case entityNatureType.Wire:
                case entityNatureType.Point:
                case entityNatureType.None:
                    context.SetLighting(false);
                    context.SetColorWireframe(color);
                    break;
                case entityNatureType.Polygon:
                case entityNatureType.RichPolygon:
                    context.SetLighting(true);
                    // The back face receives the color returned by GetBackfaceColor, which can
                    // differ from the front color.
                    context.SetColorDiffuse(color, GetBackfaceColor(color, backface, selected));
                    break;
            }
        }

        /// <summary>
        /// The backface color is replaced only for unselected entities whose backface method is
        /// SingleColor. A translucent color keeps its alpha on the backface RGB; for example, alpha
        /// 100 gives FromArgb(100, backface.Color). An opaque color takes backface.Color as is, and
        /// selected entities keep their color.
        /// </summary>
        internal static Color GetBackfaceColor(Color color, BackfaceSettings backface, bool selected) { if (!selected && backface.ColorMethod == backfaceColorMethodType.SingleColor) { color = (color.A < 255 ? Color.FromArgb(color.A, backface.Color) : backface.Color); } return color; }

        /// <summary>
        /// <para>Retrieve an entity color.</para>
        /// </summary>
        /// <param name="ent">The entity.</param>
        /// <param name="parent">Owner of the entity.</param>
        /// <param name="layers">The layers container.</param>
        /// <returns>The color as a <see cref="System.Drawing.Color"/> object.</returns>
        internal static Color GetEntityColor(Entity ent, Entity parent, LayerList layers)
        {
            // Starts from the layer color. byEntity replaces it with the entity color, and
            // byParent replaces it with the parent's resolved color when a parent exists. Any
            // other method, or byParent without a parent, keeps the layer color.
            Color result = layers[ent.LayerIndex].Color;

            switch (ent.ColorMethod)
            {
                case colorMethodType.byEntity:
                    result = ent.Color;
                    break;
                case colorMethodType.byParent:
                    if (parent != null)
                        result = GetEntityColor(parent, null, layers);
                    break;
            }

            return result;
        }

        /// <summary>
        /// <para>Retrieve an entity color.</para>
        /// </summary>
        /// <param name="ent">The entity.</param>
        /// <param name="parent">Owner of the entity.</param>
        /// <param name="layers">The layers container.</param>
        /// <returns>The color as a <see cref="System.Drawing.Color"/> object.</returns>
        internal static Color GetEntityColorMapped(Entity ent, Entity parent, Translators.LayerListWithMapping layers)
        {
            // Same rules as GetEntityColor, except the entity's layer index is first translated
            // through the mapping before indexing.
            Color res = layers[layers.GetLayerIndex(ent.LayerIndex)].Color;

            switch (ent.ColorMethod)
            {
                case colorMethodType.byEntity:
                    res = ent.Color;
                    break;
                case colorMethodType.byParent:
                    if (parent != null)
                        res = GetEntityColorMapped(parent, null, layers);
                    break;
            }

            return res;
        }

        /// <summary>
        /// Materials take priority over plain colors: a non-empty material name yields that
        /// material's diffuse. A name missing from materials makes the indexer throw. The layers
        /// are read only on the parent-less and default paths.
        /// </summary>
        internal static Color GetEntityColorWithMaterials(Entity ent, Entity parent, LayerList layers, IDictionary<string, Material> materials)
        {
            switch (ent.ColorMethod)
            {
                case colorMethodType.byEntity:
                    if (string.IsNullOrEmpty(ent.MaterialName))
                        return ent.Color;
                    else
                        return materials[ent.MaterialName].Diffuse;
                case colorMethodType.byParent:
                    if (parent != null)
                        return GetEntityColorWithMaterials(parent, null, layers, materials);
                    else
                        return GetLayerColor(layers[ent.LayerIndex], materials);
                default:
                    return GetLayerColor(layers[ent.LayerIndex], materials);
            }
        }

        /// <summary>
        /// Mapped counterpart of GetEntityColorWithMaterials, with layer indexes translated through
        /// GetLayerIndex.
        /// </summary>
        internal static Color GetEntityColorMappedWithMaterials(Entity ent, Entity parent, Translators.LayerListWithMapping layers, IDictionary<string, Material> dict)
        {
            switch (ent.ColorMethod)
            {
                case colorMethodType.byEntity:
                    if (string.IsNullOrEmpty(ent.MaterialName))
                        return ent.Color;
                    else
                        return dict[ent.MaterialName].Diffuse;
                case colorMethodType.byParent:
                    if (parent != null)
                        return GetEntityColorMappedWithMaterials(parent, null, layers, dict);
                    else
                        return GetLayerColor(layers[layers.GetLayerIndex(ent.LayerIndex)], dict);
                default:
                    return GetLayerColor(layers[layers.GetLayerIndex(ent.LayerIndex)], dict);
            }
        }

        /// <summary>
        /// The dictionary holds at most the entity's own material, keyed by its name. A lookup for
        /// any other material name, such as a layer's or a parent's, therefore throws unless that
        /// name matches the entity's.
        /// </summary>
        internal static Color GetEntityColorWithMaterial(Entity ent, Entity parent, Translators.LayerListWithMapping layers, Material mat)
        {
            Dictionary<string, Material> dict = new Dictionary<string, Material>();
            if (!string.IsNullOrEmpty(ent.MaterialName))
                dict.Add(ent.MaterialName, mat);
            return GetEntityColorMappedWithMaterials(ent, parent, layers, dict);
        }

        /// <summary>
        /// A layer without a material name yields its plain color; otherwise it yields the named
        /// material's diffuse, read from the dictionary.
        /// </summary>
        private static Color GetLayerColor(Layer layer, IDictionary<string, Material> materials)
        {
            if (String.IsNullOrEmpty(layer.MaterialName))
                return layer.Color;
            else
                return materials[layer.MaterialName].Diffuse;
        }

        /// <summary>
        /// Starts from the layer's line type name. byEntity overrides it only with a non-empty
        /// entity name, while byParent always takes parentTypeName, even an empty one, which then
        /// yields null. A non-empty name missing from lineTypes throws.
        /// </summary>
        public static LinePattern GetEntityPattern(Entity ent, Dictionary<string, LinePattern> lineTypes, string parentTypeName, LayerList layers)
        {
            string pattern = layers[ent.LayerIndex].LineTypeName;

            switch (ent.LineTypeMethod)
            {
                case colorMethodType.byEntity:
                    if (!String.IsNullOrEmpty(ent.LineTypeName))
                        pattern = ent.LineTypeName;
                    break;
                case colorMethodType.byParent:
                    pattern = parentTypeName;
                    break;
            }

            if (String.IsNullOrEmpty(pattern))
                return null;
            else
                return lineTypes[pattern];
        }

        /// <summary>
        /// Same resolution as GetEntityColor applied to line weight: layer weight by default, the
        /// entity weight for byEntity, and the parent's weight for byParent, one level up.
        /// </summary>
        protected static float GetEntityLineWeight(Entity ent, Entity parent, LayerList layers)
        {
            float res = layers[ent.LayerIndex].LineWeight;

            switch (ent.LineWeightMethod)
            {
                case colorMethodType.byEntity:
                    res = ent.LineWeight;
                    break;
                case colorMethodType.byParent:
                    if (parent != null)
                        res = GetEntityLineWeight(parent, null, layers);
                    break;
            }

            return res;
        }

        /// <summary>
        /// <para>Set the context color to be applied to following rendered entities, according to the selection status.</para>
        /// </summary>
        /// <param name="context">The graphics device</param>
        /// <param name="nature">Nature of the entity.</param>
        /// <param name="material">Material.</param>
        /// <param name="selected">TRUE or FALSE whether the entity is selected.</param>
        /// <param name="data">The render parameters.</param>
        public static void SetColorRendered(RenderContextBase context, entityNatureType nature, Material material, bool selected, RenderParams data)
        {
            // Only Polygon and RichPolygon natures are affected; any other nature leaves the
            // context unchanged, and unlike SetColorShaded no texture or environment is closed.
            switch (nature)
            {
                case entityNatureType.Polygon:
                case entityNatureType.RichPolygon:
                    context.SetLighting(true);
                    ApplyRenderedMaterial(context, material, selected, data);
                    break;
            }
        }

        internal static void ApplyRenderedMaterial(RenderContextBase context, Material material, bool selected, RenderParams data)
        {
            // The returned flag tells whether the material's texture is visible and is passed on
            // to the shader parameters.
            bool textureVisible = SetMaterialWithBackface(context, material, selected, (DrawParams)data);

            // Shader parameters are updated only when present. The alpha-map flag follows whether
            // the material has an AlphaMap, and environment mapping is applied after the material.
            if (data.ShaderParams != null)
            {
                data.ShaderParams.Lighting = true;
                data.ShaderParams.Texture2D = textureVisible;
                data.ShaderParams.AlphaMap = material.AlphaMap != null;
                data.ShaderParams.TextureOverExposure = material.TextureImageOverExposure;
            }

            ApplyEnvironmentMapping(material, data);
        }

        internal static void ApplyEnvironmentMapping(Material material, RenderParams data)
        {
            // The environment map is bound only when rendered-mode environment mapping is enabled.
            if (data.hqrData.EnvironmentMapping)
                data.RenderContext.SetEnvironment(data.hqrData.EnvironmentMap, material, data.ShaderParams);
        }

        internal static bool SetMaterialWithBackface(RenderContextBase context, Material material, bool selected, DrawParams data)
        {
            // The backface color comes from the material diffuse and the layout's Backface
            // settings, following the same rule as GetBackfaceColor.
            return context.SetMaterial(material, GetBackfaceColor(material.Diffuse, data.Viewport.Layout.Backface, selected), selected);
        }
    }
}
