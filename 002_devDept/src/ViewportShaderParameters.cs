/*
 * Collects a viewport's render context, view frame, camera, shadow, background, backface and
 * environment settings into the ShaderParameters base. The first constructor covers the whole view
 * with factor 1 and empty bounds; the second takes a given factor and bounds.
 */
using devDept.Velsadex;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;

sealed class ViewportShaderParameters : ShaderParameters
{
    public ViewportShaderParameters(Viewport viewport)
        : this(viewport, 1.0f, System.Drawing.RectangleF.Empty)
    {
    }

    /// <summary>
    /// Shadow mode falls back to the default shadowType value when luz() is true. The
    /// transformation falls back to a new Identity when CurrentTransformation is null.
    /// </summary>
    public ViewportShaderParameters(Viewport viewport, float factor, System.Drawing.RectangleF bounds) 
        : base(
            viewport.ViewportLayout.renderContext,
            viewport.GetViewFrame(),
            (CameraBase)viewport.Camera,
            viewport.ViewportLayout.luz() ? default(shadowType) : viewport.ViewportLayout.Rendered.ShadowMode,
            viewport.ViewportLayout.Rendered.RealisticShadowQuality,
            viewport.Background,
            viewport.ViewportLayout.Backface,
            viewport.ViewportLayout.Rendered.EnvironmentMapping,
            factor,
            bounds,
            viewport.ViewportLayout.Entities.CurrentTransformation ?? new Identity()
        )
    {}

}
