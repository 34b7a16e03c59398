using devDept.Velsadex;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;

/// <summary>
/// Shader parameters taken from the current state of a viewport.
/// </summary>
sealed class ViewportShaderParameters : ShaderParameters
{
    /// <summary>
    /// Uses a factor of 1 and empty bounds.
    /// </summary>
    public ViewportShaderParameters(Viewport viewport)
        : this(viewport, 1.0f, System.Drawing.RectangleF.Empty)
    {
    }

    /// <summary>
    /// Shadows fall back to the default type when the context check is true. A null current
    /// transformation is replaced by the identity.
    /// </summary>
    public ViewportShaderParameters(Viewport viewport, float factor, System.Drawing.RectangleF bounds) 
        : base(
            viewport.lgg.renderContext,
            viewport.GetViewFrame(),
            (CameraBase)viewport.Camera,
            viewport.lgg.luz() ? default(shadowType) : viewport.lgg.Rendered.ShadowMode,
            viewport.lgg.Rendered.RealisticShadowQuality,
            viewport.Background,
            viewport.lgg.Backface,
            viewport.lgg.Rendered.EnvironmentMapping,
            factor,
            bounds,
            viewport.lgg.Entities.CurrentTransformation ?? new Identity()
        )
    {}

}
