/*
 * Gathers what a shadow-casting render pass needs from a viewport layout and one viewport: the
 * base rendered-draw parameters, then the layers, all blocks, default material, bounding box and a
 * GfxShadowParams bundle holding entity extents, lights, render context, camera and view frame.
 * GetFirstShadowLight then picks the light used for the shadow.
 */
namespace devDept.Velsadex
{
    using System;
    using System.Collections.Generic;
    using devDept.Geometry;
    using devDept.Graphics;
    using devDept.Graphics.ShadowMapData;
    using devDept.Velsadex.Entities;

    public class DrawEntitiesShadowParams: ViewportLayout.DrawEntitiesRenderedParams
    {
        public GfxShadowParams gfxShadowParams;
        public LayerList layers;
        public IDictionary<string, Block> Blocks;
        public double maxDrawTime;
        public Material defaultMaterial;
        public BoundingBox boundingBox;
        public bool animating;

        /// <summary>
        /// A layout with no current transformation falls back to a new Identity.
        /// </summary>
        public DrawEntitiesShadowParams(ViewportLayout viewportLayout, Viewport viewport, IList<Entity> entList, Point3D entMin, Point3D entMax, bool simplify, ShaderParameters shaderParams, LightSettings[] lights, bool shaders, double maxDrawTime, bool animating, selectionStatusType selectionStatus) : base(viewportLayout, viewport, 0f, 1f, entList, new ViewportLayout.GfxAttributesRendered(viewportLayout.Layers), false, simplify, shaderParams, false, viewportLayout.Entities.CurrentTransformation ?? new Identity(), selectionStatus, false)
        {
            // Set after the base constructor has run, so it overrides whatever value the base
            // chose.
            GfxParams.ForceGray = false;
            layers = viewportLayout.Layers;
            Blocks = viewportLayout.GetAllBlocks();
            gfxShadowParams = new GfxShadowParams {
                entMin = entMin, entMax = entMax, activeLights = lights, shaders = shaders, renderContext = viewportLayout.renderContext, camera = viewport.Camera, viewFrame = viewport.GetViewFrame()
            };
            this.maxDrawTime = maxDrawTime;
            this.animating = animating;
            defaultMaterial = viewportLayout.DefaultMaterial;
            boundingBox = viewportLayout.BoundingBox;
        }

        public int GetFirstShadowLight()
        {
            // Returns the index of the first light that yields shadows and is not directional, or
            // -1 when none qualifies or the array is empty; for example lights [directional
            // yielding shadow, other type yielding shadow] return 1.
            for (int i = 0; i < gfxShadowParams.activeLights.Length; i++)
            {
                if (gfxShadowParams.activeLights[i].YieldShadow && gfxShadowParams.activeLights[i].Type != lightType.Directional)
                {
                    return i;
                }
            }
            return -1;
        }
    }
}
