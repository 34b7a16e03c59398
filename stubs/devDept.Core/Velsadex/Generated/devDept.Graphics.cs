// Stand-in (generated from the callers in 002_devDept/003_devDeptVelsadex, then edited): the
// missing types of namespace devDept.Graphics with only the members those callers use. The CAD kernel,
// renderer and FEM solver parts are plain stand-ins that let the code run; they compute nothing.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Velsadex.Fem;
using StepTranslator;
using Point = System.Drawing.Point;
using Entity = devDept.Velsadex.Entities.Entity;
using Attribute = System.Attribute;
using Region = devDept.Velsadex.Entities.Region;
using Surface = devDept.Velsadex.Entities.Surface;
using System.Xml;
using System.ComponentModel;
using DeployLX.Licensing.v5;
using Label = System.Windows.Forms.Label;
using System.IO;
using System.Runtime.Serialization;
using System.Xml.Linq;

namespace devDept.Graphics
{
    public partial class BackgroundSettings
    {
        public backgroundStyleType StyleMode;
        public dynamic GetContrastColor() {  return global::Nothing.Value; }
        public dynamic GetContrastColorInverted() {  return global::Nothing.Value; }
        public global::System.Drawing.Color GetContrastColorSemiTransparent() {  return default(global::System.Drawing.Color); }
    }

    public partial class CameraBase
    {
        public global::devDept.Geometry.Vector3D ViewNormal;
        public dynamic GetSelectionData() {  return global::Nothing.Value; }
        public void SetupModelViewProjection(global::System.Drawing.RectangleF empty, bool p1, bool p2, bool p3, global::devDept.Velsadex.CameraEyePosType center, bool p5) { }
        public dynamic GetSelectionCache() {  return global::Nothing.Value; }
        public double[] GetModelViewProjectionMatrix(bool p0) {  return default(double[]); }
        public void InvalidateZRange(bool p0) { }
        public dynamic ProjectionMode = global::Nothing.Value;
        public dynamic HiddenLines = global::Nothing.Value;
        public dynamic Backface = global::Nothing.Value;
        public float ZoomFactor;
        public dynamic GetDeviceProfile() {  return global::Nothing.Value; }
        public void SetupModelView(bool p0, bool planarReflections, global::devDept.Velsadex.CameraEyePosType cameraEyePos, bool p3) { }
        public void DisableClipPlanesIfFront() { }
        public dynamic ProjectionMatrix = global::Nothing.Value;
        public dynamic ModelViewMatrix = global::Nothing.Value;
        public global::devDept.Geometry.Point3D Location;
        public float AspectRatio;
    }

    public delegate void CompileCallback(RenderContextBase context, object myParams);

    public partial class D3DRenderContextWF : RenderContextBase
    {
        public D3DRenderContextWF() { }
        public D3DRenderContextWF(global::System.Drawing.Size size, global::devDept.Velsadex.ControlData controlData) {  }
    }

    public partial class D3DShaders
    {
        public partial class MainClass
        {
        }
    }

    public partial class EntityGraphicsData
    {
        public void SetParent(global::devDept.Velsadex.Entities.Mesh.FaceElement p0) { }
        public void SetParent(global::devDept.Velsadex.ViewportLayout p0) { }
        public void SetParent(global::devDept.Velsadex.Entities.Mesh p0) { }
        public void Dispose() { }
        public dynamic Parent = global::Nothing.Value;
        public bool IsValid() {  return default(bool); }
    }

    public partial class FrustumParams
    {
        public FrustumParams() { }
        public FrustumParams(global::devDept.Geometry.PlaneEquation[] rayPlanes, global::devDept.Geometry.Segment3D[] screenBoundarySegments, object lgs, object lgl, object p4, object maxPatternRepetitions, global::devDept.Velsadex.ViewportLayout p6, global::devDept.Geometry.Transformation p7) {  }
        public global::devDept.Geometry.Transformation Transformation;
        public dynamic Frustum = global::Nothing.Value;
        public FrustumParams(object p0, global::devDept.Velsadex.ViewportLayout p1) {  }
        public dynamic DisplayMode = global::Nothing.Value;
        public dynamic ViewportLayout = global::Nothing.Value;
    }

    public partial class GfxDrawForSelectionParams : DrawParams
    {
        public int FalseColorIndex;
        public global::System.Collections.Generic.Dictionary<int, global::devDept.Velsadex.ViewportLayout.SelectedItem> IdItemsMap = new global::System.Collections.Generic.Dictionary<int, global::devDept.Velsadex.ViewportLayout.SelectedItem>();
        public global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> Parents = new global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference>();
        public bool InternalSelection;
        public bool LeafSelection;
        public dynamic Viewport = global::Nothing.Value;
        public bool Isocurves;
        public dynamic RenderContext = global::Nothing.Value;
    }

    public partial class GfxEnvironmentParams : DrawParams
    {
        public GfxEnvironmentParams() { }
        public GfxEnvironmentParams(global::devDept.Graphics.RenderContextBase renderContext, int maxPatternRepetitions) {  }
        public global::devDept.Graphics.RenderContextBase RenderContext;
    }

    public partial class GraphicsException : Exception
    {
    }

    public enum GraphicsLoggingLevel
    {
        Error,
    }

    public partial interface IShaderTechnique
    {
    }

    public partial class LightSettings
    {
        public bool Active;
        public bool YieldShadow;
        public bool Stationary;
        public void GetLightDirection(object modelViewMatrix, out float[] curLightPos, out float[] curLightDir) { curLightPos = default(float[]); curLightDir = default(float[]); }
        public dynamic Type = global::Nothing.Value;
    }

    public partial class Material
    {
        public Material(global::System.Drawing.Color defaultMaterialColor, global::System.Drawing.Color p1, global::System.Drawing.Color black, float p3, float p4, global::System.Drawing.Image p5, global::System.Drawing.Image p6) {  }
        public Material(global::System.Drawing.Image texture) {  }
        public Material(global::System.Drawing.Color ambient, global::System.Drawing.Color specular, float shininess, global::System.Drawing.Image texture) {  }
        public Material(global::System.Drawing.Color diffuse, double young, double poisson, double yield, double density, double coeffOfThermalExp)
        {
            Diffuse = diffuse; Young = young; Poisson = poisson; YieldStrength = yield; Density = density; CoeffOfThermalExp = coeffOfThermalExp;
        }
        public void LoadTexture(global::devDept.Graphics.RenderContextBase renderContext) { }
        public void FreeResources() { }
        public void Dispose() { }
        public global::System.Drawing.Color Diffuse;
        public double Young;
        public double Poisson;
        public double YieldStrength;
        public double Density;
        public double CoeffOfThermalExp;
        public float Shininess;
        public dynamic Specular = global::Nothing.Value;
        public dynamic Ambient = global::Nothing.Value;
        public global::System.Drawing.Image TextureImage;
        public global::System.Drawing.Image AlphaMapImage;
        public global::System.Drawing.Image EnvironmentMappingImage;
        public float Environment;
        public global::devDept.Graphics.Material Clone() {  return default(global::devDept.Graphics.Material); }
        public void WriteObj(string key, global::System.IO.TextWriter mtlWriter, string mtlTexturesFolder) { }
        public bool IsTransparent() {  return default(bool); }
        public global::System.Drawing.Color WireColor;
        public global::devDept.Velsadex.IEnvironment environmentMappingTexture;
        public void SetTexture(object renderContext) { }
        public dynamic AlphaMap = global::Nothing.Value;
        public dynamic TextureImageOverExposure = global::Nothing.Value;
        public Material() {  }
        public void Compile(RenderContextBase renderContext) { }
        public Material(global::System.Drawing.Color color) {  }
    }

    public partial class OglRenderContext : RenderContextBase
    {
        public OglRenderContext() { }
        public OglRenderContext(global::System.Drawing.Size size, global::devDept.Velsadex.ControlData controlData) {  }
        public void OpenglSetup(global::devDept.Velsadex.ControlData controlData) { }
    }

    public partial class RenderContextBase
    {
        public void MakeCurrent() { }
        public bool CheckOutOfMemory() {  return default(bool); }
        public void SetColorWireframe(global::System.Drawing.Color p0, bool p1) { }
        public void PushBlendState() { }
        public void PushShader() { }
        public void SetState(global::devDept.Graphics.blendStateType textBlendState) { }
        public void SetShader(global::devDept.Graphics.shaderType textShader, object p1, bool p2) { }
        public void PopShader() { }
        public void PopBlendState() { }
        public void PushModelView() { }
        public void TranslateMatrixModelView(double x, double y, int p2) { }
        public void RotateMatrixModelView(double deltaAngle, int p1, int p2, int p3) { }
        public void PopModelView() { }
        public void DrawQuadStrip(global::devDept.Geometry.Point3D[] p0, global::devDept.Geometry.Vector3D[] p1) { }
        public void DrawQuad(global::System.Drawing.RectangleF p0, float p1) { }
        public void DrawTriangles(global::devDept.Geometry.Point3D[] verts, global::devDept.Geometry.Vector3D[] norms, global::devDept.Geometry.IndexTriangle[] tris) { }
        public void DrawTriangles(global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.Vector3D[] normals, global::devDept.Geometry.IndexTriangle[] indices, bool p3) { }
        public void GLBeginDrawTriangles() { }
        public void GLEnd() { }
        public dynamic ColorMaterialMode = global::Nothing.Value;
        public bool MultitexturingSupported;
        public bool IsValid() {  return default(bool); }
        public void DrawLinesWithDisplacement(global::devDept.Geometry.Point3D[] pts, double wireframeOffset, bool p2) { }
        public void SetTexture1DWrapMode(bool p0) { }
        public void MultMatrixModelView(global::devDept.Geometry.Translation p0) { }
        public void MultMatrixModelView(double[] matrixModelView) { }
        public void MultMatrixModelView(global::devDept.Geometry.Rotation p0) { }
        public void MultMatrixModelView(global::devDept.Geometry.Scaling p0) { }
        public void MultMatrixModelView(global::devDept.Geometry.Transformation transformation) { }
        public void Draw(global::devDept.Graphics.EntityGraphicsData cd, object triangleStrip) { }
        public void DrawRichSmoothTriangles(global::devDept.Geometry.IndexTriangle[] triangleIndices, object vertices, float shininess, float reflectivity, float refraction, float reflectionIndex) { }
        public void ScaleMatrixModelView(double symbolScale, double p1, double p2) { }
        public void DrawPlainTriangles(global::devDept.Geometry.IndexTriangle[] triangleIndices, object vertices, global::devDept.Geometry.Vector3D[] cachedNormals) { }
        public void DrawSmoothTriangles(global::devDept.Geometry.IndexTriangle[] triangleIndices, object vertices, global::devDept.Geometry.Vector3D[] cachedNormals) { }
        public void DrawColorPlainTriangles(global::devDept.Geometry.IndexTriangle[] triangleIndices, object vertices, global::devDept.Geometry.Vector3D[] cachedNormals) { }
        public void DrawColorSmoothTriangles(global::devDept.Geometry.IndexTriangle[] triangleIndices, object vertices, global::devDept.Geometry.Vector3D[] cachedNormals) { }
        public void DrawMulticolorPlainTriangles(global::devDept.Geometry.IndexTriangle[] triangleIndices, object vertices, global::devDept.Geometry.Vector3D[] cachedNormals, int p3) { }
        public void DrawMulticolorSmoothTriangles(global::devDept.Geometry.IndexTriangle[] triangleIndices, object vertices, global::devDept.Geometry.Vector3D[] cachedNormals, int p3) { }
        public void DrawRichPlainTriangles(global::devDept.Geometry.IndexTriangle[] triangleIndices, object vertices, global::devDept.Geometry.Vector3D[] cachedNormals, global::System.Drawing.PointF[] textureCoords) { }
        public void DrawRichSmoothTriangles(global::devDept.Geometry.IndexTriangle[] triangleIndices, object vertices, global::devDept.Geometry.Vector3D[] cachedNormals, global::System.Drawing.PointF[] textureCoords) { }
        public void DrawIndexLinesWithDisplacement(object edges2, object vertices, object displacement, bool p3) { }
        public void DrawIndexLines(object edges2, object vertices) { }
        public void DrawPlainTrianglesNoColors(global::devDept.Geometry.IndexTriangle[] triangleIndices, object vertices, global::devDept.Geometry.Vector3D[] cachedNormals) { }
        public void SetPointSize(float lw, bool p1, bool p2) { }
        public void SetLineSize(float lw, bool p1, bool p2) { }
        public void CloseEnvironment() { }
        public void CloseTexture() { }
        public void SetLighting(bool p0) { }
        public void SetColorWireframe(global::System.Drawing.Color color) { }
        public void SetColorDiffuse(global::System.Drawing.Color color, global::System.Drawing.Color p1) { }
        public bool SetMaterial(global::devDept.Graphics.Material material, global::System.Drawing.Color p1, bool selected) {  return default(bool); }
        public dynamic Shaders = global::Nothing.Value;
        public void GetShaderAndEnable(global::devDept.Graphics.ShaderParameters shaderParams) { }
        public void InitializeCurrentWireColor() { }
        public bool IsDirect3D;
        public global::devDept.Graphics.TextureBase CreateTexture1D(dynamic colors, global::devDept.Graphics.textureFilteringFunctionType filteringMin, global::devDept.Graphics.textureFilteringFunctionType filteringMag, bool generateMipmap, bool bgra) {  return default(global::devDept.Graphics.TextureBase); }
        public void BeginDrawForSelection() { }
        public void ClearColor(global::System.Drawing.Color white) { }
        public void ClearDepthStencil(bool p0, bool p1, byte p2) { }
        public void ClearDepthStencil(bool clearDepthBuffer, bool p1, int p2) { }
        public void ProcessClippingPlanes(global::devDept.Velsadex.ClippingPlane[] clippingPlanes, bool p1) { }
        public void ProcessClippingPlanes(dynamic lre, bool p1) { }
        public void DisableClipPlanes() { }
        public void LockShaders(bool p0) { }
        public void UpdateConstantBufferPerFrame(global::devDept.Graphics.ShaderParameters shaderParams) { }
        public void EndDrawForSelection() { }
        public void GetRGBForSelection(int currentEntityId, out byte r, out byte g, out byte b) { r = default(byte); g = default(byte); b = default(byte); }
        public dynamic CurrentMaterial = global::Nothing.Value;
        public dynamic CurrentBackMaterial = global::Nothing.Value;
        public void SetTexture(global::devDept.Graphics.TextureBase elementTexture) { }
        public void SetMaterialFrontAndBackDiffuse(global::System.Drawing.Color p0, bool p1) { }
        public void SetMaterialFrontAmbient(global::System.Drawing.Color p0, bool p1) { }
        public void SetMaterialBackAmbient(global::System.Drawing.Color p0, bool p1) { }
        public void ResetColorDiffuse() { }
        public bool ShadersSupported;
        public global::System.Drawing.Color CurrentWireColor;
        public void SetMaterialFrontDiffuse(global::System.Drawing.Color previousColor, bool p1) { }
        public void SetMaterialBackDiffuse(global::System.Drawing.Color previousBackColor, bool p1) { }
        public int[] GetEntityIndicesFromBmp(global::System.Drawing.Rectangle selectionBox, bool returnIfOneEntityFound, byte[] rgbValues, int bpp, int stride) {  return default(int[]); }
        public global::System.Drawing.Color GetPixel(int x, int y) {  return default(global::System.Drawing.Color); }
        public void EndDrawBufferedLines() { }
        public void DrawSurfaceNormals(global::devDept.Geometry.Point3D[] vertices, double length) { }
        public bool HasDeviceContext() {  return default(bool); }
        public void SetBlockRefTransform(dynamic blockRefTansformMatrix) { }
        public void PushDepthStencilState() { }
        public global::devDept.Velsadex.depthStencilStateType CurrentDepthStencilState;
        public bool LightingEnabled() {  return default(bool); }
        public void PopDepthStencilState() { }
        public void DrawNormals(global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.IndexTriangle[] triangleIndices, global::devDept.Geometry.Vector3D[] cachedNormals, double length) { }
        public void DrawNormalsPerVertex(global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.IndexTriangle[] triangleIndices, global::devDept.Geometry.Vector3D[] cachedNormals, double length) { }
        public void Dispose() { }
        public bool Create() {  return default(bool); }
        public void InitializePreviousColors() { }
        public void InitializeStates() { }
        public void UpdateActiveLights(global::devDept.Graphics.LightSettings[] lights) { }
        public global::devDept.Graphics.TextureBase CreateTexture2D() {  return default(global::devDept.Graphics.TextureBase); }
        public bool HasShadow() {  return default(bool); }
        public bool HasMultiTexture() {  return default(bool); }
        public void ResizeShadowMaps(global::System.Drawing.Size size, dynamic realisticShadowQuality, ref bool needsRecompilation) { }
        public global::devDept.Velsadex.IEnvironment CompileEnvironment(dynamic environmentMappingImage) {  return default(global::devDept.Velsadex.IEnvironment); }
        public dynamic RendererVersion = global::Nothing.Value;
        public global::devDept.Graphics.EntityGraphicsData GraphicsDataWithError;
        public string GetErrorString(int error) {  return default(string); }
        public void DrawOnTextureOrBitmap(global::devDept.Graphics.TextureBase colorTargetTex, object p1, global::System.Drawing.Imaging.BitmapData bits, int stride, bool isAntiAliasingAvailable, dynamic askForAntiAliasing, dynamic realAntialiasingSamples, int w, int h, global::devDept.Graphics.RenderContextBase.drawSceneFuncDelegate drawFunc, global::devDept.Velsadex.ViewportLayout.DrawSceneParams drawSceneParams, bool saveRenderCamera, int bpp, bool p13) { }
        public global::devDept.Graphics.TextureBase CreateTexture2D(global::System.Drawing.Image img, global::devDept.Graphics.textureFilteringFunctionType linear, global::devDept.Graphics.textureFilteringFunctionType linearMipMapLinear, bool p3, bool p4, bool p5, bool p6) {  return default(global::devDept.Graphics.TextureBase); }
        public global::devDept.Graphics.TextureBase CreateTexture2D(global::System.Drawing.Bitmap p0, global::devDept.Graphics.textureFilteringFunctionType nearest, global::devDept.Graphics.textureFilteringFunctionType p2, bool p3, bool p4, bool p5, bool p6) {  return default(global::devDept.Graphics.TextureBase); }
        public void Resize(global::System.Drawing.Size size) { }
        public void ResizeSurfacesForCapture(global::System.Drawing.Size size, bool p1) { }
        public void ClearShadowMaps() { }
        public dynamic ActiveLights = global::Nothing.Value;
        public void InitStandardShaders(dynamic realisticShadowQuality, ref global::System.Collections.Generic.Dictionary<global::devDept.Graphics.shaderType, global::devDept.Graphics.IShaderTechnique> standardShaders, object activeLights) { }
        public void InitBlurShader() { }
        public dynamic CurrentShaderTechnique = global::Nothing.Value;
        public void CleanUpShaders(ref global::System.Collections.Generic.Dictionary<global::devDept.Graphics.shaderType, global::devDept.Graphics.IShaderTechnique> viewportShaders) { }
        public void SetShaders(object p0, bool p1, object p2) { }
        public void InitializePreviousColorsHiddenLines(dynamic p0) { }
        public bool IsDrawingForDepth;
        public void SetLineStipple(int p0, dynamic dashedHiddenLinesPattern, global::devDept.Graphics.CameraBase camera) { }
        public void EnableLineStipple(bool p0) { }
        public void NormalizeNormals(bool p0) { }
        public void EnableThickLinesInPolygonLineMode() { }
        public void EnableThickLines() { }
        public void EnableThickPoints() { }
        public void EnableThickPointsInPolygonLineMode() { }
        public void BeginDrawMulticolorWithAmbientAndDiffuse(global::devDept.Graphics.ShaderParameters shaderParams) { }
        public dynamic SetMaterialBackAmbientAndDiffuse = global::Nothing.Value;
        public void SetMaterialFrontAmbient(global::System.Drawing.Color p0) { }
        public void SetMaterialFrontAmbientAndDiffuse(global::System.Drawing.Color tmp) { }
        public void SetMaterialBackDiffuse(global::System.Drawing.Color finalColor) { }
        public void SetEnvironment(dynamic environmentMap, global::devDept.Graphics.Material material, global::devDept.Graphics.ShaderParameters shaderParams) { }
        public void EnableXORForTexture(bool p0, global::devDept.Graphics.ShaderParameters shaderParams) { }
        public void PrepareStencilForDrawing() { }
        public void EnableStencilCompare() { }
        public void EnableMultisample(bool p0) { }
        public void EnableMultisample(dynamic antiAliasing) { }
        public short[] ReadDepthValues(int[] viewFrame, out int depthWidth) { depthWidth = default(int);  return default(short[]); }
        public void DrawCurrentBuffer() { }
        public void PushRasterizerState() { }
        public void EnableXOR(bool p0) { }
        public void DrawLines(float[] p0) { }
        public void UpdateShaders(global::devDept.Graphics.ShaderParameters shaderParams) { }
        public void ProcessLightAttributes(bool p0, bool planarReflections) { }
        public void PopRasterizerState() { }
        public void SetMatrices(dynamic projectionMatrix, dynamic modelViewMatrix) { }
        public void SetSceneAmbient(dynamic p0) { }
        public void ProcessMaterial() { }
        public void SetLightPosition(int i, dynamic type, float[] curLightPos, float[] curLightDir) { }
        public void SetState(global::devDept.Graphics.rasterizerStateType buttonRasterizerState) { }
        public void SetState(global::devDept.Velsadex.depthStencilStateType p0) { }
        public bool SetMaterial(global::System.Drawing.Color diffuse, global::System.Drawing.Color p1, global::System.Drawing.Color p2, global::System.Drawing.Color p3, dynamic shininess, bool p5) {  return default(bool); }
        public bool SetMaterial(global::System.Drawing.Color black, global::System.Drawing.Color p1, global::System.Drawing.Color p2, global::System.Drawing.Color p3, float p4, bool p5) {  return default(bool); }
        public void CloseTexture(bool p0) { }
        public void TranslateMatrixModelView(double x, double y, double z) { }
        public void DrawTriangles(global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.Vector3D[] normals, global::devDept.Geometry.IndexTriangle[] indices, object p3) { }
        public void SetShader(global::devDept.Graphics.shaderType colorTextureWithShadow, global::devDept.Graphics.ShaderParameters shaderParams) { }
        public void DrawQuad(global::System.Drawing.Rectangle viewport) { }
        public void Compile(EntityGraphicsData graphicsData, CompileCallback callback, object param) { }
        public void DrawPointsRGB(global::devDept.Geometry.Point3D[] coloredVertices) { }
        public void DrawTriangles(global::devDept.Geometry.Point3D[] p0, global::devDept.Geometry.Vector3D axisZ) { }
        public void Compile(global::devDept.Graphics.EntityGraphicsData legendGraphics, object drawEntity, global::devDept.Velsadex.Legend legend) { }
        public void Compile(global::devDept.Graphics.EntityGraphicsData solidGraphics, object drawElementsWithColor, double d) { }
        public void Compile(dynamic drawData, object drawRichSmooth, float[] p2) { }
        public void Compile(object drawMeshSelectionData, object drawFace, global::System.Collections.Generic.List<int> triangles) { }
        public void SetColorMask(global::devDept.Graphics.colorMaskFlags p0) { }
        public void SetShader(global::devDept.Graphics.shaderType p0) { }
        public delegate void drawSceneFuncDelegate();
    }

    public partial class RenderContextUtility
    {
        public static global::System.Drawing.Color ConvertColor(global::System.Drawing.Color _color) { return _color; }
        public static bool AreEqual(global::System.Drawing.Color color, global::System.Drawing.Color p1) {  return default(bool); }
        public static global::System.Drawing.Color ConvertColor(object color) {  return default(global::System.Drawing.Color); }
    }

    public partial class ShaderParameters
    {
        public ShaderParameters() { }
        public ShaderParameters(object renderContext, object p1, global::devDept.Graphics.CameraBase p2, object p3, object realisticShadowQuality, object background, object backface, object environmentMapping, float factor, global::System.Drawing.RectangleF bounds, object p10) {  }
        public ShaderParameters(object renderContext) {  }
        public bool Texture2D;
        public bool withNormals;
        public bool Multicolor;
        public bool Selected;
        public bool Lighting;
        public void PrepareForRender(global::devDept.Graphics.RenderContextBase renderContext, global::devDept.Velsadex.IEnvironment p1) { }
        public dynamic renderContext = global::Nothing.Value;
        public bool Texture1D;
        public bool MulticolorNoLightsWithNormals;
        public dynamic BlockRefTansformMatrix = global::Nothing.Value;
        public global::devDept.Graphics.shaderPrimitiveType PrimitiveType;
        public void PrepareForWireframe() { }
        public dynamic AlphaMap = global::Nothing.Value;
        public dynamic TextureOverExposure = global::Nothing.Value;
        public int[] ViewFrame;
        public Camera Camera;
        public shadowType ShadowMode;
        public realisticShadowQualityType ShadowQuality;
    }

    public partial class TextureBase
    {
        public static void MakePowerOfTwoBigger(object renderContext, ref int width) { int p = 1; while (p < width) p <<= 1; width = p; }
        public void Dispose() { }
        public void FreeResources() { }
        public void Load(object renderContext, global::System.Drawing.Bitmap temp, object linear, object p3, bool p4, bool p5, bool p6, bool p7, bool p8) { }
    }

    public partial class TextureMosaic
    {
        public TextureMosaic() { }
        public void Dispose() { }
        public TextureMosaic(global::devDept.Graphics.RenderContextBase rc, int p1, int p2, global::System.Drawing.Bitmap[] charArrays) {  }
        public dynamic imagesSize = global::Nothing.Value;
        public void Draw(object renderContext, int[] p1, ref global::System.Drawing.PointF point, bool p3) { }
    }

    public enum backgroundStyleType
    {
        Solid,
        LinearGradient,
        CubicGradient,
        Image,
    }

    public enum blendStateType
    {
        Default,
        AlphaBlendingOff,
        AlphaBlending,
        NoBlend,
    }

    public enum colorMaskFlags
    {
        Red,
        Green,
        Blue,
        Alpha,
    }

    public enum lightType
    {
        Directional,
        Point,
        Spot,
    }

    public enum primitiveType
    {
        Triangles,
        TriangleStrip,
    }

    public enum projectionType
    {
        Perspective,
        Orthographic,
    }

    public enum rasterizerStateType
    {
        PolygonFill,
        CullBack,
        PolygonOffset,
        PointSmooth,
        SolidNoCulling,
        DefaultRasterizerState,
        TwoSidedRendering,
        NoCullingAndAntialiasedLines,
        ShadowPassFront,
    }

    public enum realisticShadowQualityType
    {
    }

    public enum rendererType
    {
        OpenGL,
        Direct3D,
    }

    public enum shaderPrimitiveType
    {
        Dots,
        Triangles,
        Lines,
        Points,
    }

    public enum shaderType
    {
        Color,
        Simple,
        Shaded,
        PrimitiveRestart,
        Flat,
        Basic,
        NoShader,
        ColorD,
        Points,
        PointsSelection,
        ColoredMeshTextureAlphaMap,
        MeshTextureAlphaMap,
        ColoredMeshTexture,
        MeshTexture,
        ColoredMeshFlat,
        MeshFlat,
        ShadedBlack,
        ColorTextureWithShadow,
        PhongTextureWithAlphaMapWithShadow,
        PhongTextureWithShadow,
        ColorTextureWithAlphaMapWithShadow,
        SolidColorUniform,
        ModelViewProjectionTexture,
        Default,
    }

    public enum shadowType
    {
        Planar,
    }

    public enum textureFilteringFunctionType
    {
        Linear,
        Nearest,
        LinearMipMapLinear,
    }

}
