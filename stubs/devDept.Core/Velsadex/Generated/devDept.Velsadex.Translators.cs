// Stand-in (generated from the callers in 002_devDept/003_devDeptVelsadex, then edited): the
// missing types of namespace devDept.Velsadex.Translators with only the members those callers use. The CAD kernel,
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

namespace devDept.Velsadex.Translators
{
    public partial class BoundedSurface2 : IgesEntity
    {
        public BoundedSurface2() { }
        public int SurfacePointer;
        public int[] BoundaryPointers;
        public static global::devDept.Velsadex.Entities.ICurve BuildCurve(int ptr, global::System.Collections.Generic.List<global::IgesEntity> pDEList, global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.Block> blocks, bool toCADObject) {  return default(global::devDept.Velsadex.Entities.ICurve); }
        public BoundedSurface2(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
    }

    public partial class CurveOnSurface : IgesEntity
    {
        public CurveOnSurface() { }
        public CurveOnSurface(int surfaceIndex, int p1, int pDEnd) {  }
        public int ParameterCurvePointer() {  return default(int); }
        public int ModelCurvePointer() {  return default(int); }
        public static global::devDept.Velsadex.Entities.ICurve BuildCurve(int ptr, global::System.Collections.Generic.List<global::IgesEntity> pDEList, global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.Block> blocks, bool converToDvVector) {  return default(global::devDept.Velsadex.Entities.ICurve); }
        public CurveOnSurface(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
    }

    public partial class EntityFactory : IgesEntity
    {
        public EntityFactory() { }
        public EntityFactory(global::devDept.Geometry.TabulatedSurf p0) {  }
        public static global::devDept.Velsadex.Entities.Entity fci(global::IgesEntity p0, global::System.Collections.Generic.List<global::IgesEntity> a, global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.Block> b, bool c) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public EntityFactory(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
        public dynamic fci(global::System.Collections.Generic.List<global::IgesEntity> entities, global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.Block> blocks, bool flag) {  return default(global::devDept.Velsadex.Entities.Entity); }
    }

    public partial class LayerListWithMapping : LayerList
    {
    }

    public partial class OffsetSurface : IgesEntity
    {
        public OffsetSurface() { }
        public OffsetSurface(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
        public global::devDept.Geometry.AnalyticSurf ckq(global::System.Collections.Generic.List<global::IgesEntity> entities, global::devDept.Velsadex.Entities.ICurve[] curves) {  return default(global::devDept.Geometry.AnalyticSurf); }
    }

    public partial class PlaneSurface : IgesEntity
    {
        public PlaneSurface() { }
        public void SetTrimmingMode(bool p0) { }
        public global::devDept.Velsadex.Entities.Surface BuildTrimmedSurface(global::System.Collections.Generic.List<global::IgesEntity> entities, global::devDept.Velsadex.Entities.ICurve[] p1, object startPoint) {  return default(global::devDept.Velsadex.Entities.Surface); }
        public PlaneSurface(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
    }

    public partial class ReadFileAsync : WorkUnit
    {
        public virtual Geometry.supportedLinearUnitsType SupportedLinearUnitsType { get { return default(Geometry.supportedLinearUnitsType); } }
        public virtual void AddToScene(ViewportLayout viewportLayout, bool removeJittering = false, string blockName = null) { }
        public virtual void AddToScene(ViewportLayout viewportLayout, int layerIndex) { }
        public virtual void AddToScene(ViewportLayout viewportLayout, int layerIndex, Color color) { }
        public virtual void AddToScene(ViewportLayout viewportLayout, string layerName) { }
        public virtual void AddToSceneAsSingleObject(ViewportLayout viewportLayout, string blockName, int layerIndex) { }
        public virtual void AddToSceneAsSingleObject(ViewportLayout viewportLayout, string blockName, int layerIndex, Color color) { }
        public dynamic Stream = global::Nothing.Value;
        public global::System.Text.StringBuilder errorLog { get; set; } = new global::System.Text.StringBuilder();
        public dynamic ReadingText = global::Nothing.Value;
        public ReadFileAsync(global::System.IO.Stream stream) { Stream = stream; }
        public bool UpdateWorkerStatus(int oldPercent, int pointrecordscount, object loadingText, global::System.ComponentModel.BackgroundWorker worker, global::System.ComponentModel.DoWorkEventArgs doWorkEventArgs) { return true; }
        public dynamic LoadingText = global::Nothing.Value;
        public bool Result;
        public Entity[] Entities;
        public bool readFileCloseStream;
        public dynamic LoadingEntitiesText = global::Nothing.Value;
        public void UpdateProgress(int p0, int p1, object loadingEntitiesText, global::System.ComponentModel.BackgroundWorker worker, bool p4) { }
        public ReadFileAsync() {  }
        public string Path;
    }

    public partial class ReadFileAsyncWithBlocksAndLayers : ReadFileAsync
    {
        public ReadFileAsyncWithBlocksAndLayers() { }
        public virtual Geometry.supportedLinearUnitsType SupportedLinearUnitsType { get { return default(Geometry.supportedLinearUnitsType); } }
        public ReadFileAsyncWithBlocksAndLayers(string fileName) : base(fileName) { }
        public ReadFileAsyncWithBlocksAndLayers(global::System.IO.Stream stream) : base(stream) { }
        public global::devDept.Geometry.linearUnitsType Units;
        public bool UpdateWorkerStatus(int currentLine, int lineCount, object readingText, global::System.ComponentModel.BackgroundWorker worker, global::System.ComponentModel.DoWorkEventArgs doWorkEventArgs) { return true; }
        public dynamic ReadingText = global::Nothing.Value;
        public void UpdateProgress(int p0, int p1, object readingText, global::System.ComponentModel.BackgroundWorker worker, bool p4) { }
        public global::System.Collections.Generic.List<global::devDept.Velsadex.Layer> Layers = new global::System.Collections.Generic.List<global::devDept.Velsadex.Layer>();
        public global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.Block> Blocks = new global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.Block>();
        public dynamic LoadingBlocksText = global::Nothing.Value;
        public dynamic LoadingEntitiesText = global::Nothing.Value;
        public global::System.Text.StringBuilder errorLog { get; set; } = new global::System.Text.StringBuilder();
        public bool Result;
        public dynamic LoadingText = global::Nothing.Value;
        protected virtual void FillLayersInternal( Dictionary<int, int> mapping ) { }
        public dynamic OpenMode = global::Nothing.Value;
        public dynamic XrefStatus = global::Nothing.Value;
        public string RemoveInlineFormatting(string p0) {  return default(string); }
        public global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> ReadMLine(object acadEnt, object data) {  return default(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity>); }
        public dynamic parSep = global::Nothing.Value;
        public dynamic translationWarnings = global::Nothing.Value;
        public global::devDept.Velsadex.AttributeReference ConvertAttribRef(object attRef, object data) {  return default(global::devDept.Velsadex.AttributeReference); }
        public dynamic DimensionStyler = global::Nothing.Value;
        public dynamic DimensionCenterMarkType = global::Nothing.Value;
        public dynamic FileName = global::Nothing.Value;
        public void FillLayers(global::devDept.Velsadex.ViewportLayout viewportLayout) { }
        public void FillBlocks(global::devDept.Velsadex.ViewportLayout viewportLayout) { }
        public void GetBrepKnotsAndControlPoints(object degree, double[] knots, global::devDept.Geometry.Point4D[] controlPoints, out global::System.Collections.Generic.List<double> kn, out global::System.Collections.Generic.List<global::devDept.Geometry.Point4D> cps) { kn = default(global::System.Collections.Generic.List<double>); cps = default(global::System.Collections.Generic.List<global::devDept.Geometry.Point4D>); }
        public void GetBrepKnotsAndControlPoints(int degree, double[] knots, global::devDept.Geometry.Point4D[] controlPoints, out global::System.Collections.Generic.List<double> kn, out global::System.Collections.Generic.List<global::devDept.Geometry.Point4D> cps) { kn = default(global::System.Collections.Generic.List<double>); cps = default(global::System.Collections.Generic.List<global::devDept.Geometry.Point4D>); }
        public static string ArrowheadTypeToName(object arrowhead) {  return default(string); }
        public global::devDept.Velsadex.Entities.Entity ReadPolyline(object acadEnt, int p1, object data) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public string GenerateUniqueAttributeTag(global::System.Collections.Generic.List<global::System.Collections.Generic.KeyValuePair<string, global::devDept.Velsadex.AttributeReference>> attributes, string k) {  return default(string); }
        public string GenerateUniqueAttributeTag(global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.AttributeReference> attributes, string k) {  return default(string); }
    }

    public partial class TabulatedCylinderSurface : IgesEntity
    {
        public TabulatedCylinderSurface() { }
        public TabulatedCylinderSurface(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
    }

    public partial class WriteAutodesk : WriteFileAsyncWithAttributes
    {
        public WriteAutodesk() { }
        public static global::devDept.Velsadex.Translators.WriteAutodesk.versionType DefaultVersion;
        public WriteAutodesk(global::devDept.Velsadex.ViewportLayout viewportLayout, global::System.IO.Stream outputStream, global::devDept.Velsadex.Translators.WriteAutodesk.versionType version, bool aciColors, bool asciiStream, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p7) {  }
        public WriteAutodesk(global::devDept.Velsadex.ViewportLayout viewportLayout, global::System.IO.Stream outputStream, global::devDept.Velsadex.Translators.WriteAutodesk.versionType version, double deviation, bool aciColors, bool asciiStream, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p8) {  }
        public WriteAutodesk(global::devDept.Velsadex.ViewportLayout viewportLayout, string outputFileName, global::devDept.Velsadex.Translators.WriteAutodesk.versionType version, string password, double deviation, bool aciColors, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p8) {  }
        public WriteAutodesk(global::devDept.Velsadex.ViewportLayout viewportLayout, string outputFileName, bool aciColors, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p5) {  }
        public WriteAutodesk(global::devDept.Velsadex.ViewportLayout viewportLayout, string outputFileName, global::devDept.Velsadex.Translators.WriteAutodesk.versionType version, bool aciColors, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p6) {  }
        public WriteAutodesk(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> entList, global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer> layerList, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypes, global::System.IO.Stream outputStream, global::devDept.Geometry.linearUnitsType centimeters, bool aciColors, bool asciiStream, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p11) {  }
        public WriteAutodesk(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> entList, global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer> layerList, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypes, string outputFileName, global::devDept.Geometry.linearUnitsType centimeters, global::devDept.Velsadex.Translators.WriteAutodesk.versionType version, bool aciColors, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p11) {  }
        public WriteAutodesk(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> entList, global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer> layerList, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypes, global::System.IO.Stream outputStream, global::devDept.Geometry.linearUnitsType centimeters, global::devDept.Velsadex.Translators.WriteAutodesk.versionType version, bool aciColors, bool asciiStream, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p12) {  }
        public WriteAutodesk(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> entList, global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer> layerList, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypes, global::System.IO.Stream outputStream, global::devDept.Geometry.linearUnitsType centimeters, global::devDept.Velsadex.Translators.WriteAutodesk.versionType version, double deviation, bool aciColors, bool asciiStream, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p13) {  }
        public WriteAutodesk(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> entList, global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer> layerList, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypes, string outputFileName, global::devDept.Geometry.linearUnitsType centimeters, global::devDept.Velsadex.Translators.WriteAutodesk.versionType version, string password, double deviation, bool aciColors, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p13) {  }
        public WriteAutodesk(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> entList, global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer> layerList, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypes, string outputFileName, global::devDept.Geometry.linearUnitsType centimeters, bool aciColors, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p10) {  }
        public void PrepareForWriting(string fileName, object p1, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Entity> entities, global::devDept.Velsadex.Layer[] p3, object p4, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blocks, object textStyles, object lineTypes, out global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer> layerList, out global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, out global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypeDict, out global::System.Collections.Generic.Dictionary<int, int> indexMap, out global::System.Collections.Generic.Dictionary<string, string> nameMap, out global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict) { layerList = default(global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer>); textStyleDict = default(global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle>); lineTypeDict = default(global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern>); indexMap = default(global::System.Collections.Generic.Dictionary<int, int>); nameMap = default(global::System.Collections.Generic.Dictionary<string, string>); blockDict = default(global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block>); }
        public dynamic textStyles = global::Nothing.Value;
        public dynamic lineTypes = global::Nothing.Value;
        public string password;
        public global::devDept.Geometry.linearUnitsType GetLinearUnits(object insunits) {  return default(global::devDept.Geometry.linearUnitsType); }
        public dynamic DimensionStyler = global::Nothing.Value;
        public void WriteDatabase(string fileName, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Entity> entities, global::System.ComponentModel.BackgroundWorker worker, global::System.ComponentModel.DoWorkEventArgs doWorkEventArgs, object dwg, global::devDept.Velsadex.Translators.LayerListWithMapping layersToSave, global::System.Collections.Generic.Dictionary<int, int> indexMap, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict, global::System.Collections.Generic.Dictionary<string, string> nameMap, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypeDict, object attributeReferenceVisibilityMode, bool p12) { }
        public dynamic AttributeReferenceVisibilityMode = global::Nothing.Value;
        public static object ToAttachmentPoint(object alignment) {  return null; }
        public static global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.Block> hr(global::devDept.Velsadex.Block e, string file_name, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blocks, global::devDept.Velsadex.Entities.EntityList entities) {  return null; }
        public static void WriteTriangles(global::devDept.Velsadex.Entities.Mesh e, global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.IndexTriangle[] triangles, object translator) { }
        public static void WriteTriangles(global::devDept.Velsadex.Entities.Region e, global::devDept.Geometry.Point3D[] vertices, object triangles, object translator) { }
        public static void WriteTriangles(global::devDept.Velsadex.Entities.Bar e, object vertices, object triangles, object translator) { }
        public static void WriteTriangles(global::devDept.Velsadex.Entities.Joint e, object vertices, object triangles, object translator) { }
        public static dynamic GetBlockId(object database, string blockName) {  return global::Nothing.Value; }
        public static dynamic ConvertUnits(object units) { return global::Nothing.Value; }
        public static dynamic ConvertAttachment(object attachment) { return global::Nothing.Value; }
        public static dynamic ConvTextAlignType(object justify) { return global::Nothing.Value; }
        public static global::System.Collections.Generic.IList<global::devDept.Velsadex.Layer> hr(string file_name, string blockName, global::System.Collections.Generic.IList<global::devDept.Velsadex.Layer> layers, global::System.Collections.Generic.Dictionary<int, int> layerIndexConv, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blocks, global::devDept.Velsadex.Entities.EntityList entities, out global::System.Collections.Generic.Dictionary<int, int> _layerConverter_old2new, out global::System.Collections.Generic.Dictionary<int, int> _layerConverter_new2old) { _layerConverter_old2new = default(global::System.Collections.Generic.Dictionary<int, int>); _layerConverter_new2old = default(global::System.Collections.Generic.Dictionary<int, int>);  return default(global::System.Collections.Generic.IList<global::devDept.Velsadex.Layer>); }
        public static global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.TextStyle> hr(string file_name, string blockName, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> styles) {  return null; }
        public static global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.LinePattern> hr(string file_name, string blockName, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> linetypes) {  return null; }
        public void hr(global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blocks) { }
        public void hr(global::System.Collections.Generic.Dictionary<string, string> handles, string file_name, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Entity> newEnts, global::System.Collections.Generic.IList<global::devDept.Velsadex.Layer> newLayers, global::System.Collections.Generic.Dictionary<int, int> _layerConverter_new2old, global::System.Collections.Generic.Dictionary<int, int> _layerConverter_old2new, object newBlocks, object newStyles, object newLinetypes, global::devDept.Geometry.linearUnitsType units, global::devDept.Velsadex.Entities.attributeReferenceVisibilityType attrRefVisType, object p11, object p12) { }
        public static dynamic GetNotDefaultEnumValue(object p0) { return AutodeskValueConversions.Convert(p0); }
        public static dynamic ConvertBack(object originalFileVersion) { return AutodeskValueConversions.Convert(originalFileVersion); }
        public WriteAutodesk(object entList, global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer> layerList, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypes, global::System.IO.Stream outputStream, global::devDept.Geometry.linearUnitsType centimeters, bool aciColors, bool asciiStream, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p11) {  }
        public WriteAutodesk(object entList, global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer> layerList, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypes, string outputFileName, global::devDept.Geometry.linearUnitsType centimeters, global::devDept.Velsadex.Translators.WriteAutodesk.versionType version, bool aciColors, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p11) {  }
        public WriteAutodesk(object entList, global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer> layerList, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypes, global::System.IO.Stream outputStream, global::devDept.Geometry.linearUnitsType centimeters, global::devDept.Velsadex.Translators.WriteAutodesk.versionType version, bool aciColors, bool asciiStream, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p12) {  }
        public WriteAutodesk(object entList, global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer> layerList, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypes, global::System.IO.Stream outputStream, global::devDept.Geometry.linearUnitsType centimeters, global::devDept.Velsadex.Translators.WriteAutodesk.versionType version, double deviation, bool aciColors, bool asciiStream, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p13) {  }
        public WriteAutodesk(object entList, global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer> layerList, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypes, string outputFileName, global::devDept.Geometry.linearUnitsType centimeters, global::devDept.Velsadex.Translators.WriteAutodesk.versionType version, string password, double deviation, bool aciColors, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p13) {  }
        public WriteAutodesk(object entList, global::System.Collections.Generic.IEnumerable<global::devDept.Velsadex.Layer> layerList, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blockDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> textStyleDict, global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.LinePattern> lineTypes, string outputFileName, global::devDept.Geometry.linearUnitsType centimeters, bool aciColors, bool selectedOnly, global::devDept.Velsadex.Translators.lineWeightUnitsType millimeters, bool p10) {  }
        public WriteAutodesk(object p0, string fileName, global::devDept.Velsadex.Translators.WriteAutodesk.versionType loadedVersion, string fileCodePage, double velsadexVersion, bool createLayerOnXref, bool p6, global::devDept.Velsadex.Translators.lineWeightUnitsType milliMeter, bool p8) {  }
        public partial class WriteContext
        {
            public dynamic LayerIndexMap() {  return global::Nothing.Value; }
            public dynamic CurrentSpace() {  return global::Nothing.Value; }
            public dynamic Database() {  return null; }
            public global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle> TextStyles() {  return default(global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.TextStyle>); }
            public dynamic TextStyleIds = global::Nothing.Value;
            public dynamic Blocks() {  return global::Nothing.Value; }
            public dynamic BlockRecords() {  return global::Nothing.Value; }
            public dynamic GetTextStyle(string style) {  return global::Nothing.Value; }
            public dynamic TempFolder() {  return global::Nothing.Value; }
            public dynamic pictureCounter = global::Nothing.Value;
            public dynamic ImageDictionaryId() {  return global::Nothing.Value; }
            public object it() {  return null; }
        }
        public enum blockExportType
        {
            Normal,
            Block,
            ExternalReference,
            ExternalReferenceOverwrite,
            Undefine,
        }
        public enum versionType
        {
            NoVersion,
            Release12,
            Release13,
            Release14,
        }
    }

    public partial class WriteFileAsync : WorkUnit
    {
        public virtual supportedLinearUnitsType SupportedLinearUnitsType { get { return default(supportedLinearUnitsType); } }
        public double Deviation;
        public bool selectedOnly;
        public void UpdateProgress(int p0, int p1, object savingText, global::System.ComponentModel.BackgroundWorker worker, bool p4) { }
        public dynamic SavingText = global::Nothing.Value;
        public string FileName;
        public dynamic entities = global::Nothing.Value;
        public dynamic blocks = global::Nothing.Value;
        public LayerListWithMapping layersToSave;
        public global::System.Text.StringBuilder errorLog { get; set; } = new global::System.Text.StringBuilder();
        public dynamic instance_head = global::Nothing.Value;
        public bool UpdateWorkerStatus(int p0, int numEntities, object savingText, global::System.ComponentModel.BackgroundWorker worker, global::System.ComponentModel.DoWorkEventArgs doWorkEventArgs) { return true; }
        public dynamic SavingEntitiesText = global::Nothing.Value;
        public dynamic WritingText = global::Nothing.Value;
        public bool writeFileCloseStream;
        public WriteFileAsync() {  }
        public System.IO.Stream Stream;
    }

    public partial class WriteFileAsyncWithAttributes : WriteFileAsync
    {
        public WriteFileAsyncWithAttributes() { }
        public virtual supportedLinearUnitsType SupportedLinearUnitsType { get { return default(supportedLinearUnitsType); } }
        public bool selectedOnly;
        public string author = string.Empty;
        public string organization = string.Empty;
        public string originatingSystem = string.Empty;
        public global::devDept.Geometry.linearUnitsType units;
        public global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blocks;
        public global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Entity> entities = new global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Entity>();
        public global::devDept.Velsadex.Translators.LayerListWithMapping layersToSave { get; set; } = new global::devDept.Velsadex.Translators.LayerListWithMapping();
        public global::System.Text.StringBuilder errorLog { get; set; } = new global::System.Text.StringBuilder();
        public string FileName;
        public bool UpdateWorkerStatus(int p0, int totalProgress, object savingEntitiesText, global::System.ComponentModel.BackgroundWorker worker, global::System.ComponentModel.DoWorkEventArgs e) { return true; }
        public dynamic SavingEntitiesText = global::Nothing.Value;
    }

    public enum lineWeightUnitsType
    {
        Millimeters,
        MilliMeter,
    }

    internal partial class yd<T> : ArrayHolder<T, yd<T>> where T : IDoubleSource
    {
    }

}
