// Stand-in (generated from the callers in 002_devDept/003_devDeptVelsadex, then edited): the
// missing types of namespace devDept.Velsadex with only the members those callers use. The CAD kernel,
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

namespace devDept.Velsadex
{
    public partial class AttributeReference : Entity
    {
        public AttributeReference() { }
        public int LayerIndex { get; set; }
        public global::devDept.Geometry.Point3D InsertionPoint;
        public dynamic Value = global::Nothing.Value;
        public double Height;
        public dynamic Invisible = global::Nothing.Value;
        public dynamic Backward = global::Nothing.Value;
        public dynamic UpsideDown = global::Nothing.Value;
        public double WidthFactor;
        public string Style;
        public dynamic Alignment = global::Nothing.Value;
        public global::devDept.Geometry.Plane Plane;
        public AttributeReference(global::devDept.Geometry.Plane plane, global::devDept.Geometry.Point3D point, string p2, double height) {  }
        public dynamic Constant = global::Nothing.Value;
        public dynamic Verify = global::Nothing.Value;
        public dynamic Preset = global::Nothing.Value;
    }

    public partial class BackfaceSettings
    {
        public dynamic ColorMethod { get; set; } = global::Nothing.Value;
        public global::System.Drawing.Color Color { get; set; }
    }

    public partial class BarBase : Element
    {
        internal protected virtual void Draw(ViewportLayout.DrawSceneParams myParams) { }
        public virtual Rectangle GetBounds(Viewport viewport) { return default(Rectangle); }
        public virtual void Update(IUserInterfaceElement another) { }
        internal virtual bool HandleMouseMove(ViewportLayout a, MouseEventArgs b) { return default(bool); }
        public virtual bool Contains(Point mousePos) { return default(bool); }
        internal virtual void UpdateTextures(ViewportLayout a, Viewport b) { }
        public CursorManager cursorManager;
        public void htf(global::devDept.Velsadex.ViewportLayout vp) { }
        public bool htf() {  return default(bool); }
        public void Hover(global::devDept.Velsadex.ViewportLayout a, global::devDept.Velsadex.ToolBarButton cancelButton) { }
        public void Repaint(global::devDept.Velsadex.ViewportLayout a) { }
        public void OnMouseDown(global::devDept.Velsadex.ViewportLayout a, global::System.Windows.Forms.MouseEventArgs b) { }
        public void UpdateButtonsHighlighting(global::devDept.Velsadex.ViewportLayout p0, global::devDept.Velsadex.Viewport vp) { }
        public static bool IsRunning() {  return default(bool); }
    }

    public partial class Block
    {
        public EntityList Entities;
        public global::System.Collections.Generic.List<global::System.Collections.Generic.List<int>> Groups = new global::System.Collections.Generic.List<global::System.Collections.Generic.List<int>>();
        public string BlockName;
        public global::devDept.Geometry.linearUnitsType Units;
        public virtual object Clone() { return MemberwiseClone(); }
        public Block(global::devDept.Geometry.Point3D basePoint) { }
        public global::devDept.Geometry.Point3D BasePoint;
        public Block() {  }
        public void htt(string key, int i, global::System.Collections.Generic.List<global::IgesEntity> globalEntities, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blocks, ref int sequence) { }
        public virtual void GetObjectData(SerializationInfo info, StreamingContext context) { }
        public dynamic Description = global::Nothing.Value;
        public string xrefPath;
        public bool IsResolved;
        public string ds;
        public dynamic dr = global::Nothing.Value;
        public void du(string blockName) { }
        public Block(global::devDept.Velsadex.Block another) { }
        public Block(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) { }
        public Block(double x, double y, double z) { }
    }

    public partial class BorderSettings
    {
        public global::System.Drawing.Color Color { get; set; }
        public int CornerRadius;
        public bool Visible { get; set; }
        public BorderSettings(global::System.Drawing.Color color, int cornerRadius, bool visible) { Color = color; CornerRadius = cornerRadius; Visible = visible; }
        public void Update(bool p0) { }
        public BorderSettings() {  }
    }

    public partial class BoundingBox
    {
        public bool OverrideSceneExtents;
        public static void Dispose() { }
        public bool Visible { get; set; }
        public static dynamic hue = global::Nothing.Value;
        public dynamic Min = global::Nothing.Value;
        public dynamic Max = global::Nothing.Value;
        public dynamic LinePattern = global::Nothing.Value;
        public dynamic NotApplicableText = global::Nothing.Value;
        public BoundingBox(ushort p0, bool p1, bool p2, global::devDept.Geometry.Point3D p3, global::devDept.Geometry.Point3D p4, string p5, string p6) {  }
        public static void ComputeScreenProjection(object renderContext, object p1, int[] viewFrame) { }
        public static void DrawLabel(global::devDept.Velsadex.ViewportLayout.DrawSceneParams myParams) { }
        public static void Draw(global::devDept.Velsadex.Viewport viewport, global::devDept.Graphics.RenderContextBase renderContext, float drawScale, global::devDept.Geometry.Point3D origin, global::devDept.Geometry.Point3D p4) { }
        public BoundingBox() {  }
    }

    public partial class BufferWriter
    {
        public static dynamic DefaultModelSize = global::Nothing.Value;
        public static void Write(global::devDept.Velsadex.ExportBuffer buffer, global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.Vector3D[] normals, global::devDept.Geometry.IndexTriangle[] triangles, global::System.Drawing.PointF[] textureCoords) { }
    }

    public partial class ButtonSettings
    {
        public int Size;
        public int CornerRadius;
        public int Gap;
        public global::System.Drawing.Color HighlightColor;
        public ButtonSettings(int size, int cornerRadius, int gap, global::System.Drawing.Color highlightColor) { Size = size; CornerRadius = cornerRadius; Gap = gap; HighlightColor = highlightColor; }
        public ButtonSettings() {  }
    }

    public enum ButtonStyle
    {
        Size,
    }

    public partial class Camera : CameraBase
    {
        public Camera() { }
        public dynamic Target = global::Nothing.Value;
        public dynamic Distance = global::Nothing.Value;
        public dynamic Rotation = global::Nothing.Value;
        public dynamic ProjectionMode = global::Nothing.Value;
        public dynamic FocalLength = global::Nothing.Value;
        public dynamic ZoomFactor = global::Nothing.Value;
        public dynamic Anaglyph3D = global::Nothing.Value;
        public dynamic NearPlaneDistanceFactor = global::Nothing.Value;
        public Camera(global::devDept.Geometry.Point3D p0, double p1, global::devDept.Geometry.Quaternion p2, global::devDept.Graphics.projectionType p3, double p4, double p5, bool p6, double p7) {  }
        public void hvw(object p0, object rotationCenter, global::devDept.Geometry.Vector3D rotationAxis, double angleRadians, bool p4, bool p5, out global::devDept.Geometry.Point3D oldTarget, out global::devDept.Geometry.Quaternion oldRotCenterWorldR1, out double removeMe) { oldTarget = default(global::devDept.Geometry.Point3D); oldRotCenterWorldR1 = default(global::devDept.Geometry.Quaternion); removeMe = default(double); }
        public dynamic CurrentSpeed = global::Nothing.Value;
        public void hvw(global::devDept.Velsadex.ViewportLayout p0, object med, object mee, double p3) { }
        public static dynamic CameraSelectionState = global::Nothing.Value;
        public void SetSelectionState(object p0) { }
        public void SetupPerspectiveDims(object parametersFromCameraLocation) { }
        public dynamic ModelViewMatrix = global::Nothing.Value;
        public void GetFrame(out global::devDept.Geometry.Point3D camFrameTarget, out global::devDept.Geometry.Vector3D rotDirectionX, out global::devDept.Geometry.Vector3D rotDirectionY, out global::devDept.Geometry.Vector3D rotDirectionZ) { camFrameTarget = default(global::devDept.Geometry.Point3D); rotDirectionX = default(global::devDept.Geometry.Vector3D); rotDirectionY = default(global::devDept.Geometry.Vector3D); rotDirectionZ = default(global::devDept.Geometry.Vector3D); }
        public partial class CameraState
        {
        }
        public enum perspectiveFitType
        {
        }
    }

    public enum CameraEyePosType
    {
        Center,
    }

    public delegate void CancelCallback();

    public partial class ClippingPlaneBase
    {
        public ClippingPlaneBase(global::devDept.Geometry.Vector3D normal, double distance, bool active) {  }
        public ClippingPlaneBase(global::devDept.Geometry.Plane plane, bool active) {  }
        public dynamic Normal = global::Nothing.Value;
        public dynamic Distance = global::Nothing.Value;
        public dynamic Active = global::Nothing.Value;
        public ClippingPlaneBase() {  }
    }

    public partial class ColorDefinition : IgesEntity
    {
        public ColorDefinition() { }
        public dynamic chg() {  return global::Nothing.Value; }
        public ColorDefinition(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
        public global::System.Drawing.Color Color { get; set; }
    }

    public partial class CompileCallbacks
    {
        public CompileCallbacks() {  }
        public global::devDept.Velsadex.ViewportLayout Layout;
        public global::devDept.Graphics.RenderContextBase RenderContext;
        public dynamic DrawSelection = global::Nothing.Value;
        public dynamic DrawOverlayA = global::Nothing.Value;
        public dynamic DrawOverlayD = global::Nothing.Value;
        public dynamic DrawOverlayE = global::Nothing.Value;
        public dynamic DrawHover = global::Nothing.Value;
        public dynamic DrawDim = global::Nothing.Value;
        public dynamic DrawOverlayB = global::Nothing.Value;
        public dynamic DrawOverlayC = global::Nothing.Value;
    }

    public partial class ComplexEntity
    {
        public void ResolveValue() { }
    }

    public partial class ConeDefinition : IgesEntity
    {
        public ConeDefinition() { }
        public ConeDefinition(global::devDept.Geometry.ConicalSurf p0) {  }
        public ConeDefinition(int nDirEntry, int nResponsive) {  }
        public global::devDept.Geometry.AnalyticSurf ezq(global::System.Collections.Generic.List<global::IgesEntity> entities, global::devDept.Velsadex.Entities.ICurve[] curves) {  return default(global::devDept.Geometry.AnalyticSurf); }
    }

    public partial class ControlData
    {
        public bool isHardwareAccelerated;
        public bool isFsaaAvailable;
        public bool ForceHardwareAcceleration;
        public string InstanceId;
        public static bool IsVirtualMachine() {  return default(bool); }
        public bool ShadersHqrMainSwitch;
        public bool errorInPaint;
        public dynamic RealAntialiasingSamples = global::Nothing.Value;
        public bool IsAntiAliasingEnabled() {  return default(bool); }
        public bool useFrameBufferObject;
        public bool UseShaders;
        public dynamic AntiAliasing = global::Nothing.Value;
        public bool askForHwAcc;
    }

    public partial class CoordinateSystemBase
    {
        public dynamic LabelColor = global::Nothing.Value;
        public dynamic ArrowColorX = global::Nothing.Value;
        public dynamic ArrowColorY = global::Nothing.Value;
        public dynamic ArrowColorZ = global::Nothing.Value;
        public dynamic LabelOrigin = global::Nothing.Value;
        public dynamic LabelAxisX = global::Nothing.Value;
        public dynamic LabelAxisY = global::Nothing.Value;
        public dynamic LabelAxisZ = global::Nothing.Value;
        public dynamic Visible { get; set; } = global::Nothing.Value;
    }

    public partial class CoordinateSystemIcon : CoordinateSystemBase
    {
        public CoordinateSystemIcon() { }
        public dynamic Position = global::Nothing.Value;
        public dynamic Size = global::Nothing.Value;
        public dynamic Lighting = global::Nothing.Value;
        public CoordinateSystemIcon(global::System.Drawing.Color p0, global::System.Drawing.Color p1, global::System.Drawing.Color p2, global::System.Drawing.Color p3, string p4, string p5, string p6, string p7, bool p8, global::devDept.Velsadex.coordinateSystemPositionType p9, int p10, object p11, bool p12) {  }
        public Font LabelFont;
    }

    public partial class CopiousData : IgesEntity
    {
        public CopiousData() { }
        public CopiousData(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
    }

    public partial class CursorManager
    {
        public void mac(ViewportLayout viewportLayout, bool inBounds) { }
        public void mac(ViewportLayout viewportLayout, bool inBounds, out bool changed) { changed = false; }
    }

    public partial class CurveEx : Curve
    {
        public CurveEx() { }
        public CurveEx(int degree, double[] quadKnots, global::devDept.Geometry.Point4D[] quadControlPoints) {  }
    }

    public enum CurveSamplingMode
    {
        RegenApprox,
        Forward,
    }

    public partial class CylinderDefinition : IgesEntity
    {
        public CylinderDefinition() { }
        public CylinderDefinition(global::devDept.Geometry.CylindricalSurf p0) {  }
        public CylinderDefinition(int nDirEntry, int nResponsive) {  }
        public global::devDept.Geometry.AnalyticSurf ecl(global::System.Collections.Generic.List<global::IgesEntity> entities, global::devDept.Velsadex.Entities.ICurve[] curves) {  return default(global::devDept.Geometry.AnalyticSurf); }
    }

    public partial class DefaultToolBarButton : ToolBarButton
    {
        public DefaultToolBarButton() { }
        protected virtual void DrawImage(System.Drawing.Graphics g, ViewportLayout viewport, int x, int y, int width, int height) { }
        public static global::devDept.Velsadex.ToolBarButton.styleType DefaultStyleMode;
        public static bool DefaultVisible;
        public static bool DefaultEnabled;
        public DefaultToolBarButton(global::System.Drawing.Image p0, string p1, string toolTipText, global::devDept.Velsadex.ToolBarButton.styleType style, bool visible, bool enabled) {  }
        public bool cancelButton;
        public string Name;
        public string ToolTipText;
        public dynamic StyleMode = global::Nothing.Value;
        public dynamic Visible { get; set; } = global::Nothing.Value;
        public dynamic Enabled = global::Nothing.Value;
        public static global::devDept.Velsadex.ToolBarButton.styleType DefaultStyle() {  return default(global::devDept.Velsadex.ToolBarButton.styleType); }
        public static bool DefaultVisibility() {  return default(bool); }
    }

    public partial class DelegateCache
    {
        public static global::System.Func<global::devDept.Geometry.Point3D, bool> PointMatches;
        public static global::System.Func<global::devDept.Velsadex.Entities.Solid3D.Edge, bool> EdgeMatches;
        public static global::System.Func<global::devDept.Geometry.Point3D, bool> PointIsValid;
        public static global::System.Func<global::devDept.Velsadex.Entities.Solid3D.Edge, bool> EdgeIsValid;
        public static dynamic Instance = global::Nothing.Value;
    }

    public partial class DisplayModeSettings
    {
        public DisplayModeSettings() { }
        public dynamic ShowEdges = global::Nothing.Value;
        public dynamic EdgeColorMethod = global::Nothing.Value;
        public dynamic EdgeColor = global::Nothing.Value;
        public dynamic EdgeThickness = global::Nothing.Value;
        public dynamic SilhouetteThickness = global::Nothing.Value;
        public dynamic SilhouettesDrawingMode = global::Nothing.Value;
        public dynamic ShowInternalWires = global::Nothing.Value;
        public DisplayModeSettings(bool p0, global::devDept.Velsadex.edgeColorMethodType p1, global::System.Drawing.Color p2, float p3, float p4, global::devDept.Velsadex.silhouettesDrawingType p5, bool p6) {  }
        public global::devDept.Graphics.shadowType ShadowMode;
    }

    public partial class DisplayModeSettingsFlat : DisplayModeSettings
    {
        public DisplayModeSettingsFlat() { }
        public dynamic ColorMethod { get; set; } = global::Nothing.Value;
        public DisplayModeSettingsFlat(bool p0, global::devDept.Velsadex.edgeColorMethodType p1, global::System.Drawing.Color p2, float p3, float p4, global::devDept.Velsadex.silhouettesDrawingType p5, bool p6, global::devDept.Velsadex.flatColorMethodType p7) {  }
    }

    public partial class DisplayModeSettingsRendered : DisplayModeSettings
    {
        public DisplayModeSettingsRendered() { }
        public dynamic EnvironmentMappingImage = global::Nothing.Value;
        public bool EnvironmentMapping;
        public dynamic PlanarReflections = global::Nothing.Value;
        public dynamic PlanarReflectionsIntensity = global::Nothing.Value;
        public realisticShadowQualityType RealisticShadowQuality;
        public DisplayModeSettingsRendered(bool p0, global::devDept.Velsadex.edgeColorMethodType p1, global::System.Drawing.Color p2, float p3, float p4, global::devDept.Velsadex.silhouettesDrawingType p5, bool p6, global::devDept.Graphics.shadowType p7, global::System.Drawing.Image p8, bool p9, bool p10, float p11, global::devDept.Graphics.realisticShadowQualityType p12) {  }
    }

    public partial class DisplayModeSettingsShaded : DisplayModeSettings
    {
        public DisplayModeSettingsShaded() { }
        public DisplayModeSettingsShaded(bool p0, global::devDept.Velsadex.edgeColorMethodType p1, global::System.Drawing.Color p2, float p3, float p4, global::devDept.Velsadex.silhouettesDrawingType p5, bool p6, global::devDept.Graphics.shadowType p7) {  }
    }

    public delegate void DrawForSelectionEntityDelegate(Entity ent, GfxDrawForSelectionParams gfxParams);

    public partial class DrawOnScreenWireframeParams
    {
        public DrawOnScreenWireframeParams() { }
        public DrawOnScreenWireframeParams(global::devDept.Velsadex.Camera camera, int[] viewFrame, global::devDept.Graphics.TextureMosaic digitsTexture) {  }
        public global::devDept.Graphics.RenderContextBase RenderContext;
    }

    public partial class DrawParams
    {
        public virtual Viewport Viewport { get; set; }
        public bool ForceGray;
        public DrawParams(global::devDept.Velsadex.ViewportLayout viewportLayout, global::devDept.Velsadex.Viewport viewport) {  }
        public dynamic Isocurves = global::Nothing.Value;
        public dynamic Attributes = global::Nothing.Value;
        public global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> Parents = new global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference>();
        public global::devDept.Geometry.Transformation Transformation;
        public bool ParentSelected;
        public float ScreenToWorld;
        public dynamic MaxPatternRepetitions = global::Nothing.Value;
        public global::devDept.Graphics.ShaderParameters ShaderParams;
        public global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> Blocks;
        public global::devDept.Velsadex.Entities.TextStyleDictionary TextStyles;
        public global::devDept.Velsadex.LineTypeDictionary LineTypes;
        public global::devDept.Graphics.RenderContextBase RenderContext;
        public global::devDept.Velsadex.FontDataDictionary FontDefs;
        public global::devDept.Velsadex.selectionStatusType SelectionStatus;
        public global::devDept.Velsadex.actionType ActionMode;
        public void SetPlanarReflections(bool planarReflections) { }
        public float LineWeightFactor;
        public float SelectionLineWeightScaleFactor;
        public void SetViewportLayout(global::devDept.Velsadex.ViewportLayout viewportLayout) { }
        public bool direct3D;
        public bool Selected;
        public global::System.Drawing.Color InsideColor;
        public global::System.Drawing.Color SelectionColor;
        public dynamic Layers = global::Nothing.Value;
        public dynamic ColorMode = global::Nothing.Value;
        public global::System.Drawing.Color InsideSelectionColor;
        public global::System.Drawing.Color WireSelectionColor;
        public global::devDept.Graphics.Material SelectionMaterial;
        public global::devDept.Graphics.Material InsideSelectionMaterial;
        public global::devDept.Graphics.Material InsideMaterial;
        public DrawParams() {  }
    }

    public enum DrawPass
    {
        Default,
    }

    public partial class DrawSilhouettesParams : DrawParams
    {
        public double[] ModelViewProj;
        public int[] ViewFrame;
        public global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> Blocks;
        public dynamic ProjectionMode = global::Nothing.Value;
        public float SilhoThickness;
        public float EdgeThickness;
        public global::devDept.Geometry.Transformation Transformation;
        public bool Selected;
        public float SelectionLineWeightScaleFactor;
        public DrawSilhouettesParams() {  }
    }

    public delegate void DrawTransparentEntityRenderedDelegate(RenderParams renderParams, Entity entity, ViewportLayout.GfxAttributesWire attributes);

    public partial class EdgeList : IgesEntity
    {
        public EdgeList() { }
        public EdgeList(int nDirEntry, int nResponsive) {  }
    }

    public partial class EllipseEntity : StepEntity
    {
    }

    public partial class EnumExtender
    {
        public static string GetDisplayName(object traceLevel) {  return default(string); }
    }

    public partial class ExportBuffer
    {
        public ExportBuffer() { }
        public ExportBuffer(global::System.Text.StringBuilder sb, object tempTrans, object layersToSave, global::System.Collections.Generic.IDictionary<string, global::devDept.Graphics.Material> materials, global::devDept.Graphics.Material defaultMaterial, object deviation, object angle, object blocks) {  }
        public dynamic gfxAttributesRendered = global::Nothing.Value;
    }

    public partial class FlagsHelper
    {
        public static bool IsSet(global::devDept.Velsadex.selectionStatusType status, global::devDept.Velsadex.selectionStatusType flag) {  return default(bool); }
        public static bool IsSet(global::devDept.Velsadex.selectionFilterType selectionMode, object face) {  return default(bool); }
        public static void Set(ref global::devDept.Velsadex.selectionStatusType status, global::devDept.Velsadex.selectionStatusType flag) { }
        public static void Invert(ref global::devDept.Velsadex.selectionStatusType status, global::devDept.Velsadex.selectionStatusType flag) { }
        public static void Unset(ref global::devDept.Velsadex.selectionStatusType status, global::devDept.Velsadex.selectionStatusType flag) { }
    }

    public partial class FontDataDictionary
    {
    }

    public partial class GeneralNote : IgesEntity
    {
        public GeneralNote() { }
        public GeneralNote(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
    }

    public partial class HiddenLinesSettings : DisplayModeSettings
    {
        public dynamic ColorMethod { get; set; } = global::Nothing.Value;
        public dynamic WireColorMethod = global::Nothing.Value;
        public global::System.Drawing.Color PolygonColor;
        public bool Lighting;
        public float WireThickness;
        public bool DashedHiddenLines;
        public dynamic DashedHiddenLinesPattern = global::Nothing.Value;
        public float DashedHiddenLinesThickness;
        public global::System.Drawing.Color DashedHiddenLinesColor;
    }

    public partial class HiddenLinesView : WorkUnit
    {
        public static void DrawSilhouettes(global::devDept.Velsadex.Entities.Mesh p0, global::devDept.Velsadex.DrawSilhouettesParams data) { }
        public static global::StepTranslator.SilhoWireData PreProcessSilhouettes(global::devDept.Velsadex.Entities.Mesh p0, object parents, global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.IndexTriangle[] triangles, global::devDept.Geometry.IndexLine[] edges, bool isClosed) {  return default(global::StepTranslator.SilhoWireData); }
    }

    public partial class HiddenLinesViewOnClipboard : HiddenLinesView
    {
        public HiddenLinesViewOnClipboard() { }
        public HiddenLinesViewOnClipboard(global::devDept.Velsadex.HiddenLinesViewSettings p0) {  }
    }

    public partial class HiddenLinesViewOnPaper : HiddenLinesView
    {
        public HiddenLinesViewOnPaper() { }
        public HiddenLinesViewOnPaper(global::devDept.Velsadex.HiddenLinesViewSettings p0) {  }
        public global::System.Drawing.RectangleF PrintRect;
        public dynamic HdlViewSettings = global::Nothing.Value;
        public void Print(global::System.Drawing.Printing.PrintPageEventArgs e) { }
    }

    public partial class HiddenLinesViewOnPaperPreview : HiddenLinesView
    {
        public HiddenLinesViewOnPaperPreview() { }
        public HiddenLinesViewOnPaperPreview(global::devDept.Velsadex.HiddenLinesViewSettings p0, global::System.Drawing.Size previewClientSize) {  }
    }

    public partial class HiddenLinesViewSettings
    {
        public HiddenLinesViewSettings() { }
        public HiddenLinesViewSettings(object p0, global::devDept.Velsadex.ViewportLayout p1, object blockReferences, bool extents) {  }
        public HiddenLinesViewSettings(object p0, global::devDept.Velsadex.ViewportLayout p1, object blockReferences, bool fit, global::System.Drawing.Pen penVisEdge, global::System.Drawing.Pen penHidEdge, global::System.Drawing.Pen penVisWire, bool p7) {  }
    }

    public partial class HitContext
    {
        public HitContext() { }
        public HitContext(object p0, global::devDept.Velsadex.ViewportLayout p1, global::System.Type entType, global::System.Drawing.Point mousePos, double p4, object p5, object p6, object camera, object p8) {  }
        public global::System.Collections.Generic.List<global::devDept.Velsadex.HitVertex> Vertices = new global::System.Collections.Generic.List<global::devDept.Velsadex.HitVertex>();
        public dynamic Hits = global::Nothing.Value;
    }

    public partial class HitTestContext
    {
        public dynamic Hit = global::Nothing.Value;
    }

    public partial class HitVertex
    {
        public global::devDept.Geometry.Point3D Vertex;
        public int VertexIndex;
        public dynamic Parents = global::Nothing.Value;
        public dynamic EntityIndex = global::Nothing.Value;
        public int FaceIndex;
        public int ShellOrElementIndex;
        public int ParamSurfaceIndex;
    }

    public partial class HqrData
    {
        public HqrData(object renderContext, global::devDept.Velsadex.IEnvironment environment, object environmentMapping) {  }
        public global::devDept.Graphics.Material Material;
        public bool EnvironmentMapping;
        public dynamic EnvironmentMap = global::Nothing.Value;
        public HqrData() {  }
    }

    public partial interface IDataEx
    {
    }

    public partial interface IEnvironment
    {
        void Dispose();
    }

    public partial interface IMeshData
    {
        global::devDept.Velsadex.selectionFilterType SelectionMode { get; set; }
        void ResetSelectionMode();
        bool GetSelection(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents);
    }

    public partial interface ITriangleSupportsNormals
    {
        dynamic N1 { get; set; }
        dynamic N2 { get; set; }
        dynamic N3 { get; set; }
    }

    public partial interface IUserInterfaceElement
    {
    }

    public partial class InputState
    {
    }

    public partial class InteractionState
    {
    }

    public partial class Layer
    {
        public Layer() { }
        public Layer(string p0, object p1, bool p2) {  }
        public bool Visible { get; set; }
        public bool Locked;
        public string Name;
        public virtual object Clone() { return MemberwiseClone(); }
        public global::System.Drawing.Color Color { get; set; }
        public string MaterialName;
        public string LineTypeName { get; set; }
        public float LineWeight { get; set; }
        public virtual void GetObjectData(SerializationInfo info, StreamingContext context) { }
        public void di(string blockName) { }
        public void trimName(string layoutNameTrimmed) { }
        public Layer(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) {  }
    }

    public partial class LayerList : List<Layer>
    {
        public LayerList() { }
        public int IndexOf(object name) { var layer = name as global::devDept.Velsadex.Layer; string s = layer != null ? layer.Name : name as string; return FindIndex(l => string.Equals(l.Name, s, global::System.StringComparison.OrdinalIgnoreCase)); }
        public LayerList(object p0) {  }
        public void Initialize(global::devDept.Velsadex.ViewportLayout p0) { }
        public void Clear(object p0) { }
        public void SetDocument(global::devDept.Velsadex.ViewportLayout p0) { }
        public int GetLayerIndex(dynamic layerIndex) { int i = (int)layerIndex; return i >= 0 && i < Count ? i : -1; }
    }

    public partial class Legend
    {
        public dynamic ColorTable = global::Nothing.Value;
        public string Title;
        public bool IsSlave;
        public double Min;
        public double Max;
        public bool Drawable(bool isActiveViewport, bool hasFocus) {  return default(bool); }
        public bool Visible { get; set; }
        public void Draw(global::devDept.Velsadex.ViewportLayout p0, global::devDept.Velsadex.Viewport viewport) { }
    }

    public partial class LinePattern
    {
        public LinePattern() { }
        public LinePattern(float[] pattern, string description = null) { }
        public virtual object Clone() { return MemberwiseClone(); }
        public virtual void GetObjectData(SerializationInfo info, StreamingContext context) { }
        public static bool CheckPattern(float[] pattern, bool p1, out float patternScale) { patternScale = default(float);  return default(bool); }
        public LinePattern(global::devDept.Velsadex.LinePattern another) { }
        public LinePattern(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) { }
    }

    public partial class LinearPathEx : LinearPath
    {
        public LinearPathEx() { }
        public LinearPathEx(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> controlPoints) {  }
    }

    public partial class LoopVertex
    {
        public LoopVertex() { }
        public LoopVertex(int p0, global::devDept.Geometry.Point3D temp) {  }
    }

    public partial class MagnifyingGlassSettings
    {
        public void Dispose() { }
        public global::System.Drawing.Size Size;
        public void SetHidden(bool p0) { }
        public bool HasChanged(global::devDept.Velsadex.MagnifyingGlassSettings p0) {  return default(bool); }
        public void DrawKeyboardInput(global::devDept.Velsadex.ViewportLayout p0, global::devDept.Velsadex.ViewportLayout.DrawSceneParams myParams) { }
    }

    public partial class MagnifyingGlassToolBarButton
    {
    }

    public partial class MatrixMath
    {
        public static double Determinant3(double[,] p0) {  return default(double); }
        public static double Determinant2(double[,] p0) {  return default(double); }
    }

    public partial class MeshRayTester
    {
        public MeshRayTester() { }
        public MeshRayTester(object vertices, global::devDept.Geometry.IndexTriangle[] triangleIndices, global::devDept.Geometry.IndexLine[] cachedEdges) {  }
        public int MayIntersectRay(global::devDept.Geometry.Segment3D p0, global::devDept.Geometry.Point3D point, global::devDept.Geometry.UtilityEx.ame axis) {  return default(int); }
    }

    public partial class MessageFilter
    {
        public void PreFilter(int msg, global::System.IntPtr lParam, global::devDept.Velsadex.ViewportLayout p2) { }
    }

    public partial class ModelRecord : IgesEntity
    {
        public ModelRecord() { }
        internal static global::devDept.Velsadex.Entities.Solid3D.Face[] bfb(global::System.Collections.Generic.List<global::IgesEntity> list, global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.Block> p1, bool isBlock, global::SolidEntity p3, global::System.Collections.Generic.Dictionary<global::System.Collections.Generic.KeyValuePair<int, int>, int> facesIndexDirecDict, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Solid3D.Edge> bList, int p6, global::System.Collections.Generic.Dictionary<global::System.Collections.Generic.KeyValuePair<int, int>, int> edges2FacesDir, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> vList) {  return default(global::devDept.Velsadex.Entities.Solid3D.Face[]); }
        public ModelRecord(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
    }

    public partial class Mouse3DSettings
    {
    }

    public partial class MouseButton
    {
        public dynamic Button = global::Nothing.Value;
        public dynamic ModifierKey = global::Nothing.Value;
    }

    public partial class MultiTouchSettings
    {
        public MultiTouchSettings() { }
        public bool Rotate;
        public bool Pan;
        public bool Zoom;
        public global::devDept.Velsadex.ViewportLayout Parent;
        public bool DiffersFrom(global::devDept.Velsadex.MultiTouchSettings p0) {  return default(bool); }
        public MultiTouchSettings(bool p0) {  }
        public bool Enabled;
    }

    public enum NavigationKeyDirection
    {
        Left,
        Right,
        Up,
        Down,
    }

    public partial class NavigationSettings
    {
        public int Mode;
    }

    public partial class NurbsBase
    {
        public static dynamic UniformKnotVector(int degreeU, int p1) {  return global::Nothing.Value; }
    }

    public partial class ObjectManipulator
    {
        public bool IsDragging() {  return default(bool); }
        public void UpdateScreenToWorld(global::devDept.Velsadex.Viewport viewport, int[] viewFrame) { }
        public void khp(global::devDept.Velsadex.ViewportLayout.DrawSceneParams gpcParams) { }
        public void __ncaa594bbc5ec7422f3b6b743(global::devDept.Velsadex.ViewportLayout.DrawSceneParams gpcParams, bool p1) { }
        public void Dispose() { }
        // The renderer is not here: the manipulator holds its state and draws nothing.
        public bool Regenerate() {  return default(bool); }
        public bool Visible { get; set; }
        public bool Drawable(bool drawForPicking, bool hasFocus) { return Visible; }
        public void DrawWithPreview() { }
        public Size Size;
        public ViewportLayout viewportLayout;
        public void Compile(ViewportLayout viewportLayout, global::devDept.Graphics.TextureBase defaultTexture) { }
        public bool IsActive { get { return ObjectBeingManipulated != null; } }
        public object ObjectBeingManipulated;
        public void EditClippingPlane(ClippingPlane plane, double size, Color color) { ObjectBeingManipulated = plane; Visible = true; }
        public void Apply() { ObjectBeingManipulated = null; Visible = false; }
        public void Cancel() { ObjectBeingManipulated = null; Visible = false; }
    }

    public partial class OffsetOnCameraAxesParams
    {
        public void PushTransformation(global::devDept.Geometry.Transformation localTransformation) { }
        public void PopTransformation() { }
    }

    public partial class Ole2Frame : global::devDept.Velsadex.Entities.Entity
    {
        public Ole2Frame() { }
        public Ole2Frame(global::devDept.Geometry.Plane plane, double width, double height) { }
    }

    public partial class PanSettings
    {
        public bool Enabled;
        public int KeysStep;
    }

    public partial class PanToolBarButton
    {
    }

    public delegate void PreviewDrawDelegate();

    public partial class ProgressBarConverter
    {
    }

    public partial class RepresentationContext : StepEntity
    {
        public void GetUnits(ref global::System.Collections.Generic.List<global::StepTranslator.UnitEntity> conreps) { }
    }

    public partial class RotateSettings
    {
        public bool Enabled;
        public global::devDept.Velsadex.rotationType RotationMode;
        public global::devDept.Velsadex.rotationCenterType RotationCenter;
        public double KeysStep;
    }

    public partial class ScreenPolygonParams : FrustumParams
    {
        public ScreenPolygonParams() { }
        public ScreenPolygonParams(int[] subIndexes, double[] subLocation, global::System.Collections.Generic.IList<global::devDept.Geometry.Point2D> points, global::System.Collections.Generic.IList<global::devDept.Geometry.Segment2D> capLines, global::devDept.Geometry.Point2D selectionMin, global::devDept.Geometry.Point2D selectionMax, object lgs, object lgl, global::devDept.Velsadex.ViewportLayout p8, global::devDept.Geometry.Transformation p9) {  }
        public global::devDept.Geometry.Transformation Transformation;
    }

    public partial class SegmentOrdering
    {
        public static readonly SegmentOrdering Instance = new SegmentOrdering();
        /// <summary>Orders segment records by their first vertex, then by their other vertex.</summary>
        internal long GetSortKey(global::devDept.Velsadex.Entities.Mesh.EdgeRecord record) { return ((long)record.Order << 32) + record.SharedEdgeIndex(); }
    }

    public partial class SelectedItemBase
    {
        public global::devDept.Velsadex.Entities.IFaceSelectable Item;
        public bool HasParents() {  return default(bool); }
        public global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> Parents = new global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference>();
        public static dynamic mdg(global::System.Collections.Generic.List<int> removed, global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> p1) {  return global::Nothing.Value; }
        public static dynamic mdg(int[] added, global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> p1) {  return global::Nothing.Value; }
        public static global::System.Collections.Generic.IList<global::devDept.Velsadex.ViewportLayout.SelectedItem> mdg(int[] added, global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> blockReferenceStack, global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> p2) {  return default(global::System.Collections.Generic.IList<global::devDept.Velsadex.ViewportLayout.SelectedItem>); }
        public SelectedItemBase(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents) {  }
        public SelectedItemBase(global::devDept.Geometry.ISelectableItem item) {  }
        public SelectedItemBase(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents, global::devDept.Geometry.ISelectableItem item) {  }
        public static int GetEntityIndex(global::devDept.Velsadex.Entities.Entity p0, global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> entList) {  return default(int); }
        public SelectedItemBase() {  }
        public virtual void Init(global::System.Collections.Generic.Stack<BlockReference> parents, global::devDept.Geometry.ISelectableItem item, int partIndex, int shellIndex, int p4, object p5) { }
        public static global::System.Collections.Generic.List<int> GetEntityIndices(global::System.Collections.Generic.List<int> indices, object entities) { return new global::System.Collections.Generic.List<int>(indices); }
    }

    public partial class SelectionHelper
    {
        public bool TryClosePolygon(global::System.Windows.Forms.MouseEventArgs e, global::devDept.Velsadex.ViewportLayout p1, global::devDept.Velsadex.Viewport vp) {  return default(bool); }
        public global::System.Collections.Generic.List<global::devDept.Geometry.Point2D> Polygon = new global::System.Collections.Generic.List<global::devDept.Geometry.Point2D>();
        public bool IsDrawingPolygon() {  return default(bool); }
        public void ProcessPolygonSelection(global::devDept.Velsadex.ViewportLayout p0, global::System.Collections.Generic.List<global::devDept.Geometry.Point2D> selectionPolygon, bool invert, global::devDept.Velsadex.ViewportLayout.SelectionChangedEventArgs eventArgs) { }
        public void bah(object renderContext, object size, bool firstPass) { }
        public void bah(object renderContext) { }
        public void Clear() { }
    }

    public partial class SelectionInfoItem
    {
        public dynamic State = global::Nothing.Value;
        public global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> Parents = new global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference>();
        public dynamic mdp = global::Nothing.Value;
    }

    public enum SelectionPass
    {
        Entity,
        Edge,
        Face,
        Vertex,
        CustomSelection,
        Selection,
        Input,
        ExtendedSelection,
        SelectByPolygon,
        ExtendedSelectionByPolygon,
        MoveObjects,
        VisibleEntities,
        VisibleLabels,
        VisiblePoints,
        VisibleTriangles,
    }

    public delegate void ShadedColorHandler(ShaderParameters shaderParams, DrawParams data, entityNatureType nature, Color color, Material material, bool selected, Color selectionColor, bool saveInside);

    public partial class ShapeFileType
    {
    }

    public partial class SharedFace
    {
    }

    public partial class ShortcutKeysSettings
    {
        public bool kna() {  return default(bool); }
        public global::System.Windows.Forms.Keys UngroupSelection;
        public global::System.Windows.Forms.Keys SelectAll;
        public global::System.Windows.Forms.Keys InvertSelection;
        public global::System.Windows.Forms.Keys ZoomFit;
        public global::System.Windows.Forms.Keys CutSelection;
        public global::System.Windows.Forms.Keys CopySelection;
        public global::System.Windows.Forms.Keys PasteSelection;
        public global::System.Windows.Forms.Keys GroupSelection;
        public global::System.Windows.Forms.Keys DeleteSelection;
        public global::System.Windows.Forms.Keys CancelBackgroundWork;
        public global::System.Windows.Forms.Keys NavigationBackward;
        public global::System.Windows.Forms.Keys NavigationDown;
        public global::System.Windows.Forms.Keys NavigationUp;
        public global::System.Windows.Forms.Keys NavigationForward;
        public global::System.Windows.Forms.Keys NavigationLeft;
        public global::System.Windows.Forms.Keys NavigationRight;
        public global::System.Windows.Forms.Keys RotateUp;
        public global::System.Windows.Forms.Keys RotateDown;
        public global::System.Windows.Forms.Keys RotateRight;
        public global::System.Windows.Forms.Keys RotateLeft;
        public global::System.Windows.Forms.Keys ZoomIn;
        public global::System.Windows.Forms.Keys ZoomOut;
        public global::System.Windows.Forms.Keys PanUp;
        public global::System.Windows.Forms.Keys PanDown;
        public global::System.Windows.Forms.Keys PanRight;
        public global::System.Windows.Forms.Keys PanLeft;
    }

    public partial class TextStyle
    {
        public TextStyle() { }
        public virtual object Clone() { return MemberwiseClone(); }
        public virtual void GetObjectData(SerializationInfo info, StreamingContext context) { }
        public TextStyle(string fontFamilyName, global::System.Drawing.FontStyle style, double widthFactor) {  }
        public string FileName;
        public TextStyle(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) {  }
        public void SetName(string name) { }
        public dynamic WidthFactor = global::Nothing.Value;
        public TextStyle(global::devDept.Velsadex.TextStyle another) { }
    }

    public partial class ToolBar
    {
        public static global::System.Drawing.Drawing2D.GraphicsPath knq(global::System.Drawing.RectangleF p0, float p1, float p2, float p3, float p4) {  return default(global::System.Drawing.Drawing2D.GraphicsPath); }
        public void UpdateButtonsHighlighting(global::devDept.Velsadex.ViewportLayout p0, global::devDept.Velsadex.Viewport vp) { }
        public bool Visible { get; set; }
        public ToolBarButtonList Buttons;
        public bool Drawable(bool isActiveViewport, bool hasFocus) {  return default(bool); }
        public void Draw(global::devDept.Velsadex.ViewportLayout.DrawSceneParams myParams) { }
        public enum positionType
        {
            HorizontalBottomCenter,
            HorizontalBottomLeft,
            HorizontalBottomRight,
            HorizontalTopCenter,
            HorizontalTopLeft,
            HorizontalTopRight,
            VerticalBottomLeft,
            VerticalBottomRight,
            VerticalMiddleLeft,
            VerticalMiddleRight,
            VerticalTopLeft,
            VerticalTopRight,
        }
    }

    public partial class ToolBarButton
    {
        public void Dispose() { }
        public bool kol;
        public dynamic Image = global::Nothing.Value;
        public string Name;
        public string ToolTipText;
        public global::devDept.Velsadex.ToolBarButton.styleType StyleMode;
        public bool Visible { get; set; }
        public bool Enabled;
        public void kpu() { }
        public static dynamic ToolBarButtonState = global::Nothing.Value;
        public void kpe(bool p0) { }
        public global::System.Drawing.Rectangle Bounds;
        public void __nbd256bf4b334133e8e235f45(global::devDept.Velsadex.Viewport viewport, object renderContext, object p2, bool p3, object height) { }
        public static int kox;
        public bool Contains(global::System.Drawing.Point mousePos) {  return default(bool); }
        public void SetPushed() { }
        public void ResetState() { }
        public void CreateTextures(object renderContext, global::devDept.Velsadex.ViewportLayout a, global::System.Drawing.Drawing2D.GraphicsPath path, object p3, object size, object p5, object width, object height, object p8) { }
        public dynamic GetState() {  return global::Nothing.Value; }
        public void SetState(object normal) { }
        public bool IsDefaultButton() {  return default(bool); }
        public void SetToUntoggled() { }
        public void SetToToggled() { }
        protected void DrawImage(System.Drawing.Graphics g, Image image, int x, int y, int width, int height) { if (image != null) g.DrawImage(image, x, y, width, height); }
        public enum styleType
        {
            Circular,
            CircularWin10,
            Docked,
            Linear,
        }
    }

    public partial class ToolBarButtonConverter : System.ComponentModel.ExpandableObjectConverter
    {
        public void GetCommonProperties<T>(global::System.Type[] types, object[] properties, T button, ref int i) { }
    }

    public partial class ToolBarButtonList : List<ToolBarButton>
    {
    }

    public partial class ToolBarIcons
    {
        public static global::devDept.Velsadex.ViewportLayout GetBitmap01() {  return default(global::devDept.Velsadex.ViewportLayout); }
        public static global::devDept.Velsadex.ViewportLayout GetBitmap02() {  return default(global::devDept.Velsadex.ViewportLayout); }
        public static dynamic cga() {  return global::Nothing.Value; }
    }

    public partial class TransformedHitContext
    {
        public TransformedHitContext() { }
        public TransformedHitContext(object currentTransformation, global::devDept.Velsadex.ViewportLayout p1, global::System.Type entType, global::System.Drawing.Point mousePos, double p4, object p5, object p6, object camera, object p8) {  }
        public global::devDept.Velsadex.HitVertex ClosestVertex;
    }

    public partial class TraversalParams
    {
        public TraversalParams() { }
        public TraversalParams(global::devDept.Geometry.Identity p0, global::devDept.Velsadex.ViewportLayout viewportLayout) {  }
        public bool SkipTexts;
        public dynamic Blocks = global::Nothing.Value;
        public void PushTransformation(global::devDept.Geometry.Transformation localTransformation) { }
        public void PopTransformation() { }
        public dynamic ViewportLayout = global::Nothing.Value;
        public Transformation Transformation;
    }

    public partial class VelsadexCollection<T> : IList<T>
    {
        protected readonly List<T> baseList = new List<T>();
        public virtual T this[int index] { get { return baseList[index]; } set { baseList[index] = value; } }
        public int Count { get { return baseList.Count; } }
        public bool IsReadOnly { get { return false; } }
        public virtual void Add(T item) { baseList.Add(item); }
        public virtual void AddRange(IEnumerable<T> collection) { baseList.AddRange(collection); }
        public virtual void Insert(int index, T item) { baseList.Insert(index, item); }
        public virtual void InsertRange(int index, IEnumerable<T> collection) { baseList.InsertRange(index, collection); }
        public virtual bool Remove(T item) { return baseList.Remove(item); }
        public virtual void RemoveAt(int index) { baseList.RemoveAt(index); }
        public virtual void RemoveRange(int index, int count) { baseList.RemoveRange(index, count); }
        public virtual void Clear() { baseList.Clear(); }
        public bool Contains(T item) { return baseList.Contains(item); }
        public int IndexOf(T item) { return baseList.IndexOf(item); }
        public void CopyTo(T[] array, int arrayIndex) { baseList.CopyTo(array, arrayIndex); }
        public IEnumerator<T> GetEnumerator() { return baseList.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return baseList.GetEnumerator(); }
    }

    public partial class VelsadexException : Exception
    {
        public VelsadexException() { }
        public VelsadexException(string profileErrorMessage) {  }
        public VelsadexException(object p0, global::System.Exception innerException) {  }
        public VelsadexException(int p0) {  }
    }

    public partial class VelsadexMemoryLeakException : Exception
    {
        public VelsadexMemoryLeakException() { }
        public VelsadexMemoryLeakException(string p0) {  }
    }

    public partial class ViewChangedEventArgs : EventArgs
    {
        public ViewChangedEventArgs() { }
        public ViewChangedEventArgs(global::devDept.Velsadex.viewType newView) {  }
    }

    public partial class ViewCubeIcon : CoordinateSystemBase
    {
        public bool Visible { get; set; }
        public dynamic PickedEntity = global::Nothing.Value;
    }

    public partial class ViewSettings
    {
        public void Dispose() { }
        public void DrawPlanarShadow(global::devDept.Graphics.RenderContextBase renderContext, global::devDept.Velsadex.orientationType viewOrientation, object planarShadowOpacity, object p3, object p4, object boxMin, object boxMax) { }
    }

    public partial class Viewport
    {
        public ViewportLayout ViewportLayout;
        public int[] GetViewFrame() {  return default(int[]); }
        public Camera Camera;
        public BackgroundSettings Background;
        public void FireLabelSelectionChanged(global::devDept.Velsadex.ViewportLayout.SelectionChangedEventArgs selChangedArgs) { }
        public global::System.Collections.Generic.List<global::devDept.Velsadex.Labels.Label> Labels = new global::System.Collections.Generic.List<global::devDept.Velsadex.Labels.Label>();
        public global::System.Drawing.Point ViewportToScreen(global::System.Drawing.Point point) {  return default(global::System.Drawing.Point); }
        public global::devDept.Geometry.PlaneEquation[] lhx(global::System.Drawing.Rectangle selectionBox, out global::devDept.Geometry.Segment3D[] screenBoundarySegments) { screenBoundarySegments = default(global::devDept.Geometry.Segment3D[]);  return default(global::devDept.Geometry.PlaneEquation[]); }
        public dynamic lgs = global::Nothing.Value;
        public dynamic lgl = global::Nothing.Value;
        public global::System.Drawing.Size Size;
        public global::devDept.Velsadex.displayType DisplayMode;
        public global::System.Collections.Generic.Dictionary<int, global::devDept.Velsadex.ViewportLayout.SelectedItem> lif(int msaaLevel) {  return default(global::System.Collections.Generic.Dictionary<int, global::devDept.Velsadex.ViewportLayout.SelectedItem>); }
        public void lhx(global::devDept.Velsadex.ViewportLayout p0, object renderContext, bool p2) { }
        public void lhx(int[] viewFrame) { }
        public dynamic lhh = global::Nothing.Value;
        public dynamic lio() {  return global::Nothing.Value; }
        public global::System.Drawing.Point Location;
        public global::System.Drawing.Point ScreenToViewport(global::System.Drawing.Point location) {  return default(global::System.Drawing.Point); }
        public float m_fView;
        public global::devDept.Velsadex.ViewportLayout m_viewportLayout;
        public bool Apply(bool value) {  return default(bool); }
        public dynamic GetTypeName() {  return global::Nothing.Value; }
        public void Compile(global::devDept.Graphics.RenderContextBase rc) { }
        public void Compile(global::devDept.Graphics.TextureBase defaultTexture) { }
        public void Regenerate(object p0, object renderContext, bool p2) { }
        public bool RegenerateGrids() {  return default(bool); }
        public void CompileBackground() { }
        public global::System.Collections.Generic.List<global::devDept.Velsadex.ToolBar> ToolBars = new global::System.Collections.Generic.List<global::devDept.Velsadex.ToolBar>();
        public void CreateReflectionBmps() { }
        public void CalculateLineScaleFactors(object visible, bool planarReflections, object p2) { }
        public dynamic showVertices = global::Nothing.Value;
        public global::devDept.Velsadex.displayType displayMode;
        public dynamic vertexSize = global::Nothing.Value;
        public dynamic Layout = global::Nothing.Value;
        public void SetupViewportProjection(bool p0, bool drawForPicking, int p2, float p3) { }
        public dynamic OriginSymbol = global::Nothing.Value;
        public dynamic ViewCubeIcon = global::Nothing.Value;
        public dynamic Navigation2DIcon = global::Nothing.Value;
        public void SetupOrtho(object p0, global::System.Drawing.RectangleF zoomRect) { }
        public void DrawRotatePoint(object renderContext, global::devDept.Graphics.ShaderParameters shaderParams, global::devDept.Graphics.TextureBase nullTexture) { }
        public void DrawSelectionBox(object renderContext, global::devDept.Velsadex.Viewport myViewport, global::devDept.Velsadex.SelectionBoxColorsSettings selectionBoxColors, object height, global::devDept.Velsadex.actionType actionMode, global::System.Drawing.Point mouseDownPosition, global::System.Drawing.Point lastMousePosition) { }
        public void DrawOverlay(float drawScale, global::System.Drawing.RectangleF zoomRect, bool drawForPicking) { }
        public void SetupViewportProjection(float p0, float p1) { }
        public void ComputeLabelsScreenPositions(int[] viewFrame) { }
        public void DrawLabels(object renderContext) { }
        public global::System.Collections.Generic.List<global::devDept.Velsadex.Legend> Legends = new global::System.Collections.Generic.List<global::devDept.Velsadex.Legend>();
        public bool ShowVertexIndices;
        public static double VertexIndexSize;
        public dynamic CoordinateSystemIcon = global::Nothing.Value;
        public void SetupCameraProjection() { }
        public void SetupFrustum(global::devDept.Graphics.RenderContextBase renderContext, bool planarReflections, object boxMin, object boxMax, object count, object p5, global::devDept.Velsadex.CameraEyePosType cameraEyePos) { }
        public dynamic GetUniqueModelMatrixAndTexGeneration(bool planarReflections) {  return global::Nothing.Value; }
        public void SetupViewportForDrawing(int[] viewFrame) { }
        public void SetLinesWidth(object none, bool planarReflections, object p2) { }
        public void ScaleForDPI() { }
        public void SceneUpdated() { }
        public void Initialize(int p0, global::devDept.Graphics.RenderContextBase renderContext, bool p2) { }
        public void SetFrustum() { }
        public global::devDept.Velsadex.RotateSettings Rotate;
        public void BeginRotation(global::System.Drawing.Point pp, dynamic objectManipulator, object rotationMode) { }
        public void SnapToNearest(global::System.Drawing.Point previous, out global::System.Drawing.Point p) { p = default(global::System.Drawing.Point); }
        public void CopyToClipboardRaster(float drawScale, double lineWeightFactor, bool p2, bool p3) { }
        public void ZoomFit(global::devDept.Velsadex.ViewportLayout p0, global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> entList, bool selectedOnly, dynamic fitLabels, global::devDept.Velsadex.Camera.perspectiveFitType perspectiveFitMode, bool p5, bool checkIfEntityUni, int margin, bool animate, bool p9, bool p10) { }
        public void ZoomFitSelectedLeaves(int margin, global::devDept.Velsadex.Camera.perspectiveFitType perspectiveFitMode) { }
        public void ZoomFit(global::System.Collections.Generic.IList<global::devDept.Velsadex.ViewportLayout.SelectedItem> items, int margin) { }
        public void ZoomFit(global::System.Collections.Generic.IList<global::devDept.Velsadex.ViewportLayout.SelectedItem> items, int margin, global::devDept.Velsadex.Camera.perspectiveFitType perspectiveFitMode) { }
        public void ZoomWindow(global::devDept.Velsadex.ViewportLayout p0, global::System.Drawing.Point p1, global::System.Drawing.Point p2, bool animateCamera) { }
        public void SetView(global::devDept.Velsadex.viewType view) { }
        public void SetView(global::devDept.Velsadex.viewType view, bool fit, bool animate, int margin, bool selectedOnly) { }
        public void SetView(global::devDept.Geometry.Quaternion rotation, global::devDept.Geometry.Point3D target, double distance, double zoomFactor, bool animateCamera) { }
        public void SetView(global::devDept.Geometry.Vector3D direction, bool fit, bool animate, int margin, bool selectedOnly) { }
        public dynamic SavedViews = global::Nothing.Value;
        public bool ScreenToPlane(global::devDept.Velsadex.ViewportLayout p0, global::System.Drawing.Point mousePos, global::devDept.Geometry.PlaneEquation pe, out global::devDept.Geometry.Point3D intPoint) { intPoint = default(global::devDept.Geometry.Point3D);  return default(bool); }
        public global::devDept.Geometry.Point3D[] ScreenToPlane(global::devDept.Velsadex.ViewportLayout p0, global::System.Collections.Generic.IList<global::System.Drawing.Point> mousePointList, double[] equation) {  return default(global::devDept.Geometry.Point3D[]); }
        public global::devDept.Geometry.Point3D[] ScreenToPlane(global::devDept.Velsadex.ViewportLayout p0, global::System.Collections.Generic.IList<global::System.Drawing.Point> mousePointList, global::devDept.Geometry.PlaneEquation pe) {  return default(global::devDept.Geometry.Point3D[]); }
        public global::devDept.Geometry.Point3D[] ScreenToWorld(global::System.Collections.Generic.IList<global::System.Drawing.Point> mousePointList) {  return default(global::devDept.Geometry.Point3D[]); }
        public global::devDept.Geometry.Point3D ScreenToWorld(global::System.Drawing.Point mousePos) {  return default(global::devDept.Geometry.Point3D); }
        public global::devDept.Geometry.Point3D WorldToScreen(global::devDept.Velsadex.ViewportLayout p0, double x, double y, double z) {  return default(global::devDept.Geometry.Point3D); }
        public global::devDept.Geometry.Point3D[] WorldToScreen(global::devDept.Velsadex.ViewportLayout p0, global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D> pointList) {  return default(global::devDept.Geometry.Point3D[]); }
        public void RotateCamera(global::System.Drawing.Point mouseLocation) { }
        public void SetView(global::devDept.Geometry.Vector3D direction, global::devDept.Geometry.Vector3D upVector, bool fit, bool animate, int margin, bool selectedOnly) { }
        public NavigationSettings Navigation;
        public void Dispose() { }
        public void OnHandleCreated(global::System.EventArgs e) { }
        public void DisposeShaders() { }
        public global::System.Collections.Generic.Dictionary<global::devDept.Graphics.shaderType, global::devDept.Graphics.IShaderTechnique> GetShaders() {  return default(global::System.Collections.Generic.Dictionary<global::devDept.Graphics.shaderType, global::devDept.Graphics.IShaderTechnique>); }
        public global::System.Drawing.Bitmap CreateReferenceImage(global::devDept.Velsadex.viewType viewType) {  return default(global::System.Drawing.Bitmap); }
        public double CompareWithReferenceImage(global::System.Drawing.Bitmap expectedImage, out global::System.Drawing.Bitmap actualImage, out global::System.Drawing.Bitmap diffImage, global::devDept.Velsadex.viewType viewType, double pixelTransparency, global::System.Drawing.Color errorPixelColor) { actualImage = default(global::System.Drawing.Bitmap); diffImage = default(global::System.Drawing.Bitmap);  return default(double); }
        public double CompareWithReferenceImage(global::System.Drawing.Bitmap expectedImage, global::System.Drawing.Bitmap actualImage, out global::System.Drawing.Bitmap diffImage, double pixelTransparency, global::System.Drawing.Color errorPixelColor) { diffImage = default(global::System.Drawing.Bitmap);  return default(double); }
        public dynamic GetProgressToolBar() {  return global::Nothing.Value; }
        public void RemoveCancelButton() { }
        public global::devDept.Velsadex.ZoomSettings Zoom = new global::devDept.Velsadex.ZoomSettings();
        public global::devDept.Velsadex.PanSettings Pan;
        public void SetInteractionState(bool p0) { }
        public object GetFrustumPlanesForSilhouettes(bool simple) {  return null; }
        public global::devDept.Geometry.PlaneEquation[] lhx(global::devDept.Velsadex.ViewportLayout p0, int p1, int p2) {  return default(global::devDept.Geometry.PlaneEquation[]); }
        public global::devDept.Geometry.PlaneEquation[] lhx(global::devDept.Velsadex.ViewportLayout p0, global::devDept.Velsadex.Entities.EntityList entityCache, bool p2, bool p3, bool overrideSceneExtents) {  return default(global::devDept.Geometry.PlaneEquation[]); }
        public void RotateCamera(double dx, double dy, bool animate) { }
        public void RotateCamera(Vector3D axis, double angle, bool relative, bool animate) { }
        public bool Contains(System.Drawing.Point location) { return false; }
        public void lhx(object p0, object renderContext, bool p2) { }
    }

    public partial class ViewportLayoutBase : UserControl
    {
        public virtual bool PreFilterMessage(int msg, IntPtr lParam) { return default(bool); }
        public virtual bool IsDesignMode() { return default(bool); }
        protected virtual void FreeCursors() { }
        public virtual void InitializeViewports() { }
        protected virtual void OnPaint() { }
        public virtual void BeginInit() { }
        public virtual void EndInit() { }
        public virtual Stream LoadPickCursor() { return default(Stream); }
        public dynamic GetTouchTarget() {  return global::Nothing.Value; }
        public void SetTouchLocation(global::System.Drawing.Point p) { }
        public int ActiveViewport;
        public global::System.Collections.Generic.List<global::devDept.Velsadex.Viewport> Viewports = new global::System.Collections.Generic.List<global::devDept.Velsadex.Viewport>();
        public ObjectManipulator ObjectManipulator;
        public static global::devDept.Velsadex.Mouse3DSettings CreateDefaultMouse3D() {  return default(global::devDept.Velsadex.Mouse3DSettings); }
        public static dynamic DefaultAskForHardwareAcceleration() {  return global::Nothing.Value; }
        public static dynamic CreateDefaultLight1() {  return global::Nothing.Value; }
        public static dynamic CreateDefaultLight2() {  return global::Nothing.Value; }
        public static dynamic CreateDefaultLight3() {  return global::Nothing.Value; }
        public static dynamic CreateDefaultLight4() {  return global::Nothing.Value; }
        public static dynamic CreateDefaultLight5() {  return global::Nothing.Value; }
        public static dynamic CreateDefaultLight6() {  return global::Nothing.Value; }
        public static dynamic CreateDefaultLight7() {  return global::Nothing.Value; }
        public static dynamic CreateDefaultLight8() {  return global::Nothing.Value; }
        public static double GetDefaultNearClipDistance() {  return default(double); }
        public static global::System.Drawing.Color GetDefaultHighlightColor() {  return default(global::System.Drawing.Color); }
        public static global::devDept.Velsadex.DisplayModeSettings CreateDefaultWireframeSettings() {  return default(global::devDept.Velsadex.DisplayModeSettings); }
        public static global::devDept.Velsadex.DisplayModeSettingsShaded CreateDefaultShadedSettings() {  return default(global::devDept.Velsadex.DisplayModeSettingsShaded); }
        public static global::devDept.Velsadex.DisplayModeSettingsFlat CreateDefaultFlatSettings() {  return default(global::devDept.Velsadex.DisplayModeSettingsFlat); }
        public static global::devDept.Velsadex.DisplayModeSettingsRendered CreateDefaultRenderedSettings() {  return default(global::devDept.Velsadex.DisplayModeSettingsRendered); }
        public static int GetDefaultMinPickTolerance() {  return default(int); }
        public static int GetDefaultMaxPickTolerance() {  return default(int); }
        public static global::devDept.Velsadex.HiddenLinesSettings CreateDefaultHiddenLinesSettings() {  return default(global::devDept.Velsadex.HiddenLinesSettings); }
        public void CheckViewports() { }
        public Camera Camera;
        public void PanCamera(global::System.Drawing.Point p0, global::System.Drawing.Point p1, bool p2) { }
        public void ZoomCamera(global::System.Drawing.Point p0, int p1, bool p2) { }
        public void RaiseSelectionChanged(global::devDept.Velsadex.ViewportLayout.SelectionChangedEventArgs dbge) { }
        public void ClipCursor(global::System.Drawing.Rectangle empty) { }
        public void multiTouchDoubleClickHandler(global::devDept.Velsadex.ViewportLayout p0, global::System.Windows.Forms.MouseEventArgs p1) { }
        public void multiTouchClickHandler(global::devDept.Velsadex.ViewportLayout p0, global::System.Windows.Forms.MouseEventArgs e) { }
        public dynamic Background = global::Nothing.Value;
        public bool IsSelectByPickAction() {  return default(bool); }
        public global::devDept.Graphics.RenderContextBase renderContext;
        public int MaxPatternRepetitions;
        public global::devDept.Velsadex.LayerList layers;
        public bool IsSelectByBoxAction() {  return default(bool); }
        public bool IsSelectByPolygonAction() {  return default(bool); }
        public bool GetInvertSelection() {  return default(bool); }
        public global::devDept.Graphics.Material DefaultMaterial;
        public global::devDept.Velsadex.BoundingBox BoundingBox;
        public global::devDept.Velsadex.Viewport lwx() {  return default(global::devDept.Velsadex.Viewport); }
        public global::devDept.Velsadex.LayerList lng;
        public DisplayModeSettingsRendered Rendered;
        public float SelectionLineWeightScaleFactor;
        public dynamic Wireframe = global::Nothing.Value;
        public bool IsAnimationRunning;
        public dynamic lvf() {  return global::Nothing.Value; }
        public ButtonSettings ButtonStyle;
        public void DrawTextWithBounds(int x, int y, string p2, global::System.Drawing.Font font2, global::System.Drawing.Color strokeColor, global::System.Drawing.Color fillColor, global::System.Drawing.ContentAlignment middleCenter, global::System.Drawing.RotateFlipType rotate180FlipX, out global::System.Drawing.Rectangle textBounds) { textBounds = default(global::System.Drawing.Rectangle); }
        public void DrawTextWithBounds(int x, int y, string p2, global::System.Drawing.Font font, object p4, object p5, float p6, global::System.Drawing.ContentAlignment bottomRight, out global::System.Drawing.Rectangle textBounds) { textBounds = default(global::System.Drawing.Rectangle); }
        public dynamic InvGetProjectionMatrix() {  return global::Nothing.Value; }
        public dynamic InvGetModelViewMatrix() {  return global::Nothing.Value; }
        public dynamic GetCurrentViewport() {  return global::Nothing.Value; }
        public global::devDept.Velsadex.displayType DisplayMode;
        public bool lwv() {  return default(bool); }
        public dynamic Labels = global::Nothing.Value;
        public void CheckSmall(object activeViewport) { }
        public void AdjustNearAndFarPlanes() { }
        public void ZoomCamera(int zoomDelta, bool p1) { }
        public dynamic med = global::Nothing.Value;
        public dynamic mee = global::Nothing.Value;
        public void lya() { }
        public bool IsErrorInPaint() {  return default(bool); }
        public static dynamic modifierKeys = global::Nothing.Value;
        public void lyb() { }
        public void UpdateViewportLayout() { }
        public static global::devDept.Geometry.Point3D[] BuildLoopPoints(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.ICurve> entityList, int startIndex, double length, object forward, bool p4) {  return default(global::devDept.Geometry.Point3D[]); }
        public bool Moving;
        public static dynamic SelectionInfoItemBase = global::Nothing.Value;
        public static dynamic SelectedItemBase = global::Nothing.Value;
        public static dynamic SelectionInfoItem = global::Nothing.Value;
        public static bool IsInDesignMode;
        public void StopAnimation() { }
        public global::System.Drawing.Printing.PrintPageEventHandler printDocument_PrintPage;
        public dynamic panCursor = global::Nothing.Value;
        public dynamic rotateCursor = global::Nothing.Value;
        public dynamic rotateXCursor = global::Nothing.Value;
        public dynamic rotateYCursor = global::Nothing.Value;
        public dynamic rotateTurntableCursor = global::Nothing.Value;
        public void StopInvalidatingTimer() { }
        public dynamic sceneEntities = global::Nothing.Value;
        public void DisposeEngineGraphicsForAllAssemblies() { }
        public void ClearCharDefs() { }
        public void SetParentHandle(global::System.IntPtr handle) { }
        public void PrepareToolTip() { }
        public global::devDept.Graphics.rendererType Renderer { get { return renderer; } set { renderer = value; } }
        public global::devDept.Graphics.rendererType renderer;
        public dynamic RendererName = global::Nothing.Value;
        public dynamic RendererVersion = global::Nothing.Value;
        public int GetHeight() {  return default(int); }
        public global::devDept.Velsadex.InteractionState interactionState;
        public global::devDept.Velsadex.InputState inputState;
        public dynamic fpsStopWatch = global::Nothing.Value;
        public global::System.EventHandler OnNavigationTimerTick;
        public void InitializeShadowMaps() { }
        public bool RecalculateBoundingBox() {  return default(bool); }
        public bool ParentExists() {  return default(bool); }
        public global::System.Drawing.Color ParentBackColor() {  return default(global::System.Drawing.Color); }
        public void UpdateViewportsSizeAndLocation() { }
        public global::System.IntPtr GetNativeHandle() {  return default(global::System.IntPtr); }
        public global::System.Drawing.Bitmap charDefTextureBitmap(string vendorStringToPrint, global::System.Drawing.Font font, global::System.Drawing.Color fontCol, global::System.Drawing.Color empty, global::System.IntPtr handle, global::System.Drawing.RotateFlipType rotate180FlipX, bool p6, bool p7, global::System.Drawing.Color p8) {  return default(global::System.Drawing.Bitmap); }
        public void OutlineChar(ref global::System.Drawing.Bitmap p0, global::System.Drawing.Color empty) { }
        public float GetWidth() {  return default(float); }
        public void GDIPlusTextTooltip(global::System.Drawing.Graphics g) { }
        public int GetViewportHeight() {  return default(int); }
        public int GetViewportWidth() {  return default(int); }
        public global::devDept.Graphics.RenderContextBase.drawSceneFuncDelegate OnDrawSceneDirect;
        public dynamic AskForAntiAliasing = global::Nothing.Value;
        public float offsetFactor;
        public bool IsPolygonOffsetSupported() {  return default(bool); }
        public void RedrawAfterResize() { }
        public int viewportsGap;
        public void InvalidateLayout() { }
        public dynamic rubberBand = global::Nothing.Value;
        public dynamic panThroughArrowKeys = global::Nothing.Value;
        public dynamic ViewCubeIcon = global::Nothing.Value;
        public global::System.Collections.Generic.List<global::devDept.Velsadex.ToolBar> ToolBars = new global::System.Collections.Generic.List<global::devDept.Velsadex.ToolBar>();
        public void PaintBackBuffer() { }
        public void SwapBuffers() { }
        public dynamic Mouse3DMove = global::Nothing.Value;
        public dynamic OnMouse3DMove = global::Nothing.Value;
        public dynamic Mouse3DButtonDown = global::Nothing.Value;
        public dynamic OnMouse3DButtonDown = global::Nothing.Value;
        public dynamic Mouse3DButtonUp = global::Nothing.Value;
        public dynamic OnMouse3DButtonUp = global::Nothing.Value;
        public double faceSelectAngle;
        public void ResetRenderAttributes() { }
        public void ZoomFitLoopOnly() { }
        public static dynamic mouseButtonsZPR = global::Nothing.Value;
        public global::System.Windows.Forms.Cursor cursorZoomWindow;
        public global::System.Windows.Forms.Cursor cursorZoom;
        public global::System.Windows.Forms.Cursor cursorPan;
        public global::System.Windows.Forms.Cursor cursorRotate;
        public global::System.Windows.Forms.Cursor cursorPick;
        public dynamic ColorEntityWireAttributes = global::Nothing.Value;
        public global::System.Drawing.Color DefaultColor;
        public dynamic HiddenLinesAttributes = global::Nothing.Value;
        public dynamic HiddenLines = global::Nothing.Value;
        public dynamic ColorSyncWireAttributes = global::Nothing.Value;
        public dynamic MaterialNamedGfxAttributes = global::Nothing.Value;
        public dynamic LineTypeColorAttributes = global::Nothing.Value;
        public global::devDept.Velsadex.BackfaceSettings Backface;
        public void SetPreviousColors(global::devDept.Graphics.ShaderParameters shaderParams, ref bool[] previousColors) { }
        public dynamic Grid = global::Nothing.Value;
        public int GetViewFrustumHeight() {  return default(int); }
        internal bool ShouldDrawSilhouettes(global::devDept.Velsadex.ViewportLayout.HiddenLinesArgs drawEntitiesParams) {  return default(bool); }
        public dynamic HiddenLinesArgs = global::Nothing.Value;
        public bool AccurateTransparency;
        public void DrawShadedWithAccurateTransparency(global::devDept.Velsadex.ViewportLayout.DrawSceneParams myParams, object selectionColor) { }
        public void DrawHiddenLineEdges(global::devDept.Velsadex.ViewportLayout.DrawSceneParams myParams, global::devDept.Velsadex.DisplayModeSettings hlsRef, bool p2) { }
        public void RestorePreviousColors(global::devDept.Graphics.ShaderParameters shaderParams, bool[] previousColors) { }
        public dynamic SelectionColorDynamic = global::Nothing.Value;
        public dynamic SelectionColor = global::Nothing.Value;
        public bool checkSimplify(bool simplify) {  return default(bool); }
        public dynamic MaterialColorAttributes = global::Nothing.Value;
        public dynamic GfxAttributesColor = global::Nothing.Value;
        public bool ShouldAbortDrawing(bool simplify) {  return default(bool); }
        public bool IsExceedingSimplifiedParameters(bool simplify) {  return default(bool); }
        public void DrawDimensions() { }
        public bool MustBeSelected(object parentSelected, global::devDept.Velsadex.DrawParams gfxParams, global::devDept.Velsadex.Entities.Entity ent) {  return default(bool); }
        public bool CanDrawFlat(global::devDept.Velsadex.Entities.Entity ent) {  return default(bool); }
        public global::devDept.Graphics.ShaderParameters GetDefaultShaderParams(global::devDept.Velsadex.ViewportLayout.DrawSceneParams myParams) {  return default(global::devDept.Graphics.ShaderParameters); }
        public void DrawOnScreenSetup(global::devDept.Velsadex.Viewport myViewport) { }
        public void DrawPreview(global::devDept.Velsadex.PreviewDrawDelegate p0, global::devDept.Velsadex.ViewportLayout.DrawSceneParams myParams) { }
        public int GetClientHeight() {  return default(int); }
        public bool ShouldDisableDepthTest() {  return default(bool); }
        public void HUDAlign(object renderContext, float x, float y, int p3, int p4, global::System.Drawing.ContentAlignment topLeft, out float p6, out float p7) { p6 = default(float); p7 = default(float); }
        public void HUDAlign(object renderContext, global::devDept.Graphics.TextureBase p1, int p2, int p3, global::System.Drawing.ContentAlignment bottomLeft, bool p5, bool p6, out global::System.Drawing.Rectangle rect) { rect = default(global::System.Drawing.Rectangle); }
        public bool AntiAliasing;
        public global::System.Drawing.Bitmap MakeImageInternal(string p0, global::System.Drawing.Font font, global::System.Drawing.Color white, global::System.Drawing.Color empty, global::System.IntPtr zero, global::System.Drawing.RotateFlipType rotate180FlipX, bool p6, bool p7, global::System.Drawing.Color p8) {  return default(global::System.Drawing.Bitmap); }
        public global::devDept.Velsadex.BorderSettings ViewportBorder;
        public int GetClientWidth() {  return default(int); }
        public global::devDept.Graphics.ShaderParameters GetReflectionShaderParams(global::devDept.Velsadex.ViewportLayout.DrawSceneParams myParams) {  return default(global::devDept.Graphics.ShaderParameters); }
        public dynamic PlanarShadowOpacity = global::Nothing.Value;
        public dynamic GetPlanarReflectionsPlane() {  return global::Nothing.Value; }
        public void MainAxes(global::devDept.Velsadex.ViewportLayout.DrawSceneParams myParams) { }
        public void DrawModelAsShadow(global::devDept.Velsadex.ViewportLayout.DrawSceneParams myParams) { }
        public void DrawModelAsColored(global::devDept.Velsadex.ViewportLayout.DrawSceneParams myParams, bool zBufferOnly, object p2, bool p3) { }
        public void DrawModelAsAccurateTransparency(global::devDept.Velsadex.ViewportLayout.DrawSceneParams myParams, object selectionColor) { }
        public dynamic GetDeviceContextHandle() {  return global::Nothing.Value; }
        public void LoadCursors() { }
        public int AnimationFrameNumber;
        public int AnimationStep;
        public void FinishInitialization() { InitializeViewports(); }
        public T GetAttributes<T>() where T : new() { return new T(); }
        public static string _DefaultLayerName = "Default";
        public void DrawEntitiesWithCallback<T>(T myParams, drawCallback<T> callback) { callback(myParams); }
        public ProgressBar ProgressBar;
        public new void DoubleBuffered(bool value) { base.DoubleBuffered = value; }
        public void RotateCamera(double dx, double dy, bool animate) { }
        public void RotateCamera(Vector3D axis, double angle, bool relative, bool animate) { }
        public Bitmap RenderToBitmap(Size size, float lineWeightFactor, bool drawBackground, bool hardwareAcceleration) { return new Bitmap(Math.Max(1, size.Width), Math.Max(1, size.Height)); }
        public void DrawScene(Viewport viewport, float scale, float lineWeightFactor, RectangleF rect, bool p4, bool p5, bool p6) { }
        public bool luz() {  return default(bool); }
        public global::System.Drawing.Bitmap RenderToBitmap(global::System.Drawing.Size bitmapSize, double lineWeightFactor, bool drawBackground, bool hdwAcceleration) {  return default(global::System.Drawing.Bitmap); }
        public global::devDept.Velsadex.ClippingPlane ClippingPlane1;
        public dynamic lre = global::Nothing.Value;
        public void ApplySelectedEntities(Viewport viewport, global::System.Collections.Generic.List<Entity> entities) { }
        public dynamic colorType = global::Nothing.Value;
        protected static bool IsToolBarVisible(ToolBar toolBar) { return toolBar != null && toolBar.Visible; }
        /// <summary>Printing draws through the renderer, which is not here: a printed page stays blank.</summary>
        protected void OnPrintPage(object sender, System.Drawing.Printing.PrintPageEventArgs e) { }
    }

    public partial class ViewportList : List<Viewport>
    {
        public ViewportList() { }
        public ViewportList(global::devDept.Velsadex.ViewportLayout p0) {  }
    }

    public partial class WorkUnit
    {
        public void UpdateProgress(int index, int count, dynamic readingText, global::System.ComponentModel.BackgroundWorker worker, bool p4) { }
        public void DoWork() { DoWork(null, new global::System.ComponentModel.DoWorkEventArgs(null)); }
        public void WorkCompleted(global::devDept.Velsadex.ViewportLayout p0) { }
        public void SetBackgroundWorker(global::System.ComponentModel.BackgroundWorker backgroundWorker) { }
        protected internal virtual void DoWork(global::System.ComponentModel.BackgroundWorker worker, global::System.ComponentModel.DoWorkEventArgs e) { }
        public long ExecutionTime;
        public void WorkFailed(global::devDept.Velsadex.ViewportLayout p0) { }
        public void WorkCancelled(global::devDept.Velsadex.ViewportLayout p0) { }
    }

    public partial class Xline : Entity
    {
        public Xline() { }
        public dynamic Vertices = global::Nothing.Value;
        public dynamic Direction = global::Nothing.Value;
        public Xline(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Vector3D p1) {  }
    }

    public enum ZoomKeyAction
    {
        ZoomIn,
        ZoomOut,
    }

    public partial class ZoomSettings
    {
        public bool Enabled;
        public int FitMargin;
        public dynamic FitLabels = global::Nothing.Value;
        public global::devDept.Velsadex.Camera.perspectiveFitType PerspectiveFitMode;
        public int KeysStep;
    }

    public partial class ZoomToolBarButton
    {
    }

    public partial class ZoomWindowToolBarButton
    {
    }

    public partial class aai : StepEntity
    {
        public aai() { }
        public aai(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class abk : IndexedEntityBase
    {
    }

    public partial class acp : StepEntity
    {
        public acp() { }
        public acp(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
    }

    public enum actionType
    {
        None,
        SelectVisibleByPickLabel,
        SelectByPick,
        SelectVisibleByPick,
        SelectVisibleByPickDynamic,
        ZoomWindow,
        SelectByPolygon,
        SelectByPolygonEnclosed,
        SelectVisibleByPolygon,
        SelectVisibleByBox,
        SelectByBox,
        SelectByBoxEnclosed,
        MagnifyingGlass,
        Zoom,
        Pan,
        Rotate,
        SelectByRegion,
    }

    public partial class acx : StepEntity
    {
        public acx() { }
        public acx(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class adm : StepEntity
    {
        public adm() { }
        public adm(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class adt : StepEntity
    {
        public adt() { }
        public adt(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public delegate void alm(DrawParams gfx, Entity entity, ViewportLayout.GfxAttributesWire attributes);

    public partial class au : StepEntity
    {
        public au() { }
        public au(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public enum backfaceColorMethodType
    {
        SingleColor,
        BackMaterial,
        DontDisplay,
        UseCustom,
    }

    public enum blockSourceType
    {
        Anonymous,
        Exploded,
    }

    public partial class bp : StepEntity
    {
        public bp() { }
        public bp(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class ca
    {
    }

    public enum colorThemeType
    {
        Black,
        Dark,
        Light,
        White,
    }

    public enum coordinateSystemPositionType
    {
    }

    public enum cursorType
    {
        Default,
        Wait,
        ZoomWindow,
        Zoom,
        Pan,
        Rotate,
        Pick,
        Cross,
        Arrow,
        Hand,
        Help,
        IBeam,
        No,
        UpArrow,
        AppStarting,
        SizeAll,
        SizeNESW,
        SizeNS,
        SizeNWSE,
        SizeWE,
        PanEast,
        PanNE,
        PanNorth,
        PanNW,
        PanSE,
        PanSouth,
        PanSW,
        PanWest,
    }

    public partial class dd : StepEntity
    {
        public dd() { }
        public dd(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public enum depthStencilStateType
    {
        DepthEnable,
        DepthWriteEnable,
        DepthLessCheck,
        Default,
        LessNoStencil,
        TestAndWriteDepth,
        Stencil1Enabled,
        StencilNoneBoth,
        StencilSubtractSilhouetteIdBoth,
        StencilSubtractSilhouetteIdFront,
        NoDepthTest,
        NoDepthNoStencilRenderingWithoutDepthWrite,
        NoDepthTestWithoutWrite,
        DepthTestLessEqual_NoDepthWrite_StencilInvert,
        StencilNotEqualZero_ClearToZero,
    }

    public enum displayType
    {
        Wireframe,
        Shaded,
        Flat,
        HiddenLines,
        Rendered,
    }

    public delegate void drawCallback<T>(T myParams);

    public delegate void drawForSelectionCallback<T>(ViewportLayout.DrawForSelectionParams<T> drawParams) where T : Entity;

    public enum edgeColorMethodType
    {
        EntityColor,
    }

    public enum flatColorMethodType
    {
    }

    public enum hiddenLinesColorMethodType
    {
        SingleColor,
        EntityColor,
        EntityMaterial,
        Entity,
    }

    public partial class hq : StepEntity
    {
        public hq() { }
        public hq(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class hy : StepEntity
    {
        public hy() { }
        public hy(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class ja : StepEntity
    {
        public ja() { }
        public ja(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class jw : StepEntity
    {
        public jw() { }
        public jw(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
    }

    public partial class ll : StepEntity
    {
        public ll() { }
        public ll(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class lu : StepEntity
    {
        public lu() { }
        public lu(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class nc : StepEntity
    {
        public nc() { }
        public nc(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class nj : StepEntity
    {
        public nj() { }
        public nj(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class nx : StepEntity
    {
        public nx() { }
        public nx(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public enum orientationType
    {
        AutoCAD,
        Top,
        Right,
    }

    public enum rotationCenterType
    {
        ViewportCenter,
    }

    public enum rotationType
    {
        Turntable,
    }

    public enum selectionFilterType
    {
        Entity,
        Face,
        Edge,
        Vertex,
    }

    public enum selectionStatusType
    {
        Temporary,
        None,
        Permanent,
    }

    public enum silhouettesDrawingType
    {
        Never,
        Always,
    }

    public partial class sq : StepEntity
    {
        public sq() { }
        public sq(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
    }

    public partial class ss : IgesEntity
    {
        public ss() { }
        internal virtual void ParseFields(string line, List<IgesEntity> entities) { }
        public virtual void WriteFields(Dictionary<string, int> map) { }
        internal virtual Entity BuildEntity(List<IgesEntity> entities, Dictionary<string, Block> blocks, bool asCircle) { return default(Entity); }
        public virtual void WriteRecord(TextWriter writer, ref int line) { }
        public virtual void NumberSubEntities( ref int index ) { }
        public virtual void BuildParameters( Dictionary<string, int> blockIds ) { }
        internal virtual void __nd14c62869dd840d956c0a53a( string parameters, List<IgesEntity> entities ) { }
        public virtual void WriteDirectoryEntry( TextWriter writer, ref int line ) { }
        public ss(double[,] transform, global::devDept.Velsadex.Entities.colorMethodType colorMethod, int colorNumber, global::System.Drawing.Color color) {  }
        public int eru;
        public dynamic erv = global::Nothing.Value;
        public int esa;
        public ss(int first, int second, int third, int fourth, bool firstFlag, bool secondFlag, int fifth) {  }
        public void AddParameter(double coefficientA, char p1) { }
        public void AddParameter(int p0, char p1) { }
        public int ers;
        public dynamic dyj = global::Nothing.Value;
        public global::devDept.Velsadex.Entities.colorMethodType ColorMethod;
        public dynamic ery = global::Nothing.Value;
        public dynamic erw = global::Nothing.Value;
        public void esg(global::System.IO.TextWriter writer, object erw, int p2, int p3, int p4, int colorIndex, int p6, int line, int p8, int p9) { }
        public void esj(ref int index) { }
    }

    public partial class th : StepEntity
    {
        public th() { }
        public th(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
    }

    public enum viewType
    {
        Trimetric,
    }

    public enum viewportLayoutType
    {
        None,
        SingleViewport,
        TwoViewportsVertical,
        TwoViewportsHorizontal,
        ThreeViewportsWithOneOnLeft,
        ThreeViewportsWithOneOnTop,
        ThreeViewportsWithOneOnRight,
        ThreeViewportsWithOneOnBottom,
        FourViewports,
        Stacked,
    }

    public partial class vu : StepEntity
    {
        public vu() { }
        public vu(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class vw
    {
        public void GetBb(out global::devDept.Geometry.Point3D min, out global::devDept.Geometry.Point3D max) { min = default(global::devDept.Geometry.Point3D); max = default(global::devDept.Geometry.Point3D); }
    }

    public enum waitCursorType
    {
        RegenAndBoundingBox,
    }

    public partial class wb : StepEntity
    {
        public wb() { }
        public wb(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class ye : StepEntity
    {
        public ye() { }
        public ye(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
    }

    public partial class ys : StepEntity
    {
        public ys() { }
        public ys(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
    }

    public partial class zg : StepEntity
    {
        public zg() { }
        public zg(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class zi : StepEntity
    {
        public zi() { }
        public zi(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class zq
    {
    }

    partial class ViewportLayout
    {
        public delegate void BoundingBoxChangedHandler(object sender);
        public delegate void CameraMoveEventHandler(object sender, EventArgs e);
        public delegate void DesignTimeFuncHandler();
        public delegate void ErrorEventHandler(object sender, EventArgs e);
        public enum ManipulationModeType
        {
        }
        public delegate void NavigationTimerHandler(object sender, EventArgs e);
        public delegate void ProgressChangedEventHandler(object sender, EventArgs e);
        public partial class SelectedSubItem : SelectedItem
        {
            public SelectedSubItem() { }
            public virtual void Select(ViewportLayout viewportLayout1, bool select) { }
            public virtual void Init(Stack<BlockReference> parents, ISelectableItem item, int subItemIndex = -1, int shellIndex = -1, int nSubItems=-1, object[][] subItemsArray=null) { }
            public int Index;
            public SelectedSubItem(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents, global::devDept.Geometry.ISelectableItem item, int index) {  }
            public global::devDept.Velsadex.Entities.Solid3D Item;
            public dynamic Parents = global::Nothing.Value;
        }
        public partial class SelectedVertex : SelectedSubItem
        {
            public SelectedVertex() { }
            public SelectedVertex(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents, global::devDept.Velsadex.Entities.Solid3D p1, int i) {  }
        }
        public partial class SelectionChangedEventArgs : EventArgs
        {
            public SelectionChangedEventArgs() { }
            public SelectionChangedEventArgs(object p0, global::devDept.Velsadex.ViewportLayout.SelectedItem[] p1, global::devDept.Velsadex.ViewportLayout viewport) {  }
            public SelectionChangedEventArgs(object p0, int[] p1, global::devDept.Velsadex.ViewportLayout p2) {  }
            public SelectionChangedEventArgs(global::devDept.Velsadex.ViewportLayout p0) {  }
            public global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectedItem> RemovedItems = new global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectedItem>();
            public global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectedItem> AddedItems = new global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectedItem>();
            public void mdo(global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectedItem> ssts, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectedItem> remList) { }
            public SelectionChangedEventArgs(object p0, global::System.Collections.Generic.List<int> indices, object p2) { }
        }
        public delegate void SelectionChangedEventHandler(object sender, SelectionChangedEventArgs e);
        public partial class SelectionInfoItemBase
        {
            public static global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems Find<T0>(object parents, global::devDept.Velsadex.Entities.Solid3D solidItemParent, object p2, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> p3) {  return default(global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems); }
            public static global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems GetSelectionInfoItem<T0>(object parents, global::devDept.Geometry.ISelectableItem mesh, object p2, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> selectionInfo) {  return default(global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems); }
            public static bool IsSubItemSelected<T0>(global::devDept.Velsadex.Entities.Mesh p0, global::devDept.Velsadex.Entities.Mesh.FaceCollection faces, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> p2, int faceIndex, global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents) {  return default(bool); }
            public static bool GetSelection<T0>(global::devDept.Velsadex.Entities.Solid3D p0, global::devDept.Velsadex.Entities.Solid3D.Face[] faces, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> p2, int faceIndex, global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents) {  return default(bool); }
            public static global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItemsArray GetSelectionInfo<T0>(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents, global::devDept.Velsadex.Entities.Solid3D p1, object p2, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItemsArray> p3, int p4, global::devDept.Velsadex.Entities.Solid3D.Face[][] inners) {  return default(global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItemsArray); }
            public static global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems GetSelectionInfo<T0>(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents, global::devDept.Velsadex.Entities.Solid3D p1, object p2, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> p3, int length, object p5) {  return default(global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems); }
            public static dynamic GetItem<T0>(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents, global::devDept.Geometry.ISelectableItem entity, object p2, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> selectionInfo, int facesCount, object p5) {  return global::Nothing.Value; }
            public static global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems FindSelectionInfo<T0>(object parents, global::devDept.Velsadex.Entities.Solid3D solid3D, object p2, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> p3) {  return default(global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems); }
            public static global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItemsArray FindSelectionInfo<T0>(object parents, object item, object p2, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItemsArray> p3) {  return default(global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItemsArray); }
            public static dynamic GetSelection<T0>(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents, global::devDept.Velsadex.Entities.Solid3D p1, object p2, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> p3) {  return global::Nothing.Value; }
            public static dynamic GetSelection<T0>(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents, global::devDept.Velsadex.Entities.Solid3D p1, object p2, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItemsArray> p3) {  return global::Nothing.Value; }
            public static T GetOrCreate<T>(object parents, object item, object p2, object list, int count, object p5) { return default(T); }
            public static T GetOrCreateSelectionInfo<T>(object parents, object item, object p2, object list, int count, object p5) { return default(T); }
        }
        public partial class SelectionInfoSubItems
        {
            public SelectionInfoSubItems() { }
            internal global::devDept.Velsadex.ViewportLayout.SelectionState[] SubItemStates;
            public global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> Parents = new global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference>();
            public void InitSubItems(int total) { }
            internal static bool IsAnySelected(global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> arr) {  return default(bool); }
            internal static bool IsAnySelected(global::devDept.Velsadex.ViewportLayout.SelectionState[] levels) {  return default(bool); }
            internal global::devDept.Velsadex.ViewportLayout.SelectionState[] mdv;
            public static bool HasAnySelected<T0>(global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> selectedFaces) {  return default(bool); }
            public static void SetSelection<T0>(object face, int faceIndex, bool status, global::devDept.Velsadex.Entities.Solid3D p3, global::devDept.Velsadex.Entities.Solid3D.Face[] faces, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> p5, global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents) { }
            public SelectionInfoSubItems(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents, global::devDept.Velsadex.Entities.Solid3D p1) {  }
            public SelectionInfoSubItems(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents, global::devDept.Velsadex.Entities.Mesh p1) {  }
            internal global::devDept.Velsadex.ViewportLayout.SelectionState[] SelectedSubItemLevel;
            public static bool SelectionMatches(object selectedSubItemLevel, global::devDept.Velsadex.selectionStatusType selectionState) {  return default(bool); }
            public static void SetSelection(global::devDept.Velsadex.selectionStatusType selectionState, global::devDept.Velsadex.Entities.Solid3D p1, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> p2) { }
            public dynamic _items = global::Nothing.Value;
            public dynamic subItemsAreVisible = global::Nothing.Value;
            public dynamic SubItems = global::Nothing.Value;
            public static bool MatchesStatus(object subItems, global::devDept.Velsadex.selectionStatusType status) {  return default(bool); }
            public static void SetSubItemSelection<T0>(object face, int faceIndex, bool status, global::devDept.Velsadex.Entities.Mesh p3, global::devDept.Velsadex.Entities.Mesh.FaceCollection faces, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> p5, global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents) { }
            public static bool AnySelected(global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> p0) {  return default(bool); }
            public static void Set(global::devDept.Velsadex.selectionStatusType selectionStatus, global::devDept.Velsadex.Entities.Mesh p1, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> p2) { }
            public static void Set<T0>(object face, int faceIndex, bool selectionState, global::devDept.Velsadex.Entities.Mesh p3, global::devDept.Velsadex.Entities.Mesh.FaceCollection faces, global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> p5, global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents) { }
        }
        public partial class SelectionInfoSubItemsArray
        {
            public SelectionInfoSubItemsArray() { }
            internal global::devDept.Velsadex.ViewportLayout.SelectionState[][] GetSubItemStatesArray() {  return default(global::devDept.Velsadex.ViewportLayout.SelectionState[][]); }
            public global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> Parents = new global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference>();
            public void InitSubItemsArray(global::devDept.Velsadex.Entities.Solid3D.Face[][] inners) { }
            internal global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionState[]> GetSelectedSubItemLevels() {  return default(global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionState[]>); }
            public SelectionInfoSubItemsArray(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents, global::devDept.Velsadex.Entities.Solid3D p1) {  }
            public static bool SelectionMatches(object p0, global::devDept.Velsadex.selectionStatusType selectionState) {  return default(bool); }
            public dynamic GetSubItemsArray() {  return global::Nothing.Value; }
        }
        public delegate void ViewChangedEventHandler(object sender, EventArgs e);
        public delegate void WorkCancelledEventHandler(object sender, EventArgs e);
        public partial class WorkCompletedEventArgs : EventArgs
        {
            public WorkCompletedEventArgs() { }
            public WorkCompletedEventArgs(global::devDept.Velsadex.WorkUnit currentWorkUnit) {  }
        }
        public delegate void WorkCompletedEventHandler(object sender, WorkCompletedEventArgs e);
        public partial class WorkFailedEventArgs : EventArgs
        {
            public WorkFailedEventArgs() { }
            public WorkFailedEventArgs(string message) {  }
        }
        public delegate void WorkFailedEventHandler(object sender, WorkFailedEventArgs e);
        public enum assemblySelectionType
        {
            Leaf,
            ShowLeaves,
            Branch,
        }
    }

}
