// Stand-in (generated from the callers in 002_devDept/003_devDeptVelsadex, then edited): the
// missing types of namespace StepTranslator with only the members those callers use. The CAD kernel,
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

namespace StepTranslator
{
    public partial class ArcEntity : StepEntity
    {
        public ArcEntity() { }
        public string ebl() {  return default(string); }
        public ArcEntity(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        public int ConvertWriteString() {  return default(int); }
        public int WriteEntity() {  return default(int); }
    }

    public partial class AssemblyShapeEntity : StepEntity
    {
        internal global::devDept.Velsadex.Translators.StepLinkedEntity Link;
        public global::StepTranslator.RepresentationRelation Relation;
    }

    public partial class AxisEntity : StepEntity
    {
        public AxisEntity() { }
        public AxisEntity(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        public AxisEntity(global::StepTranslator.StepAxis2Placement3D p0, double radius) {  }
        public dynamic Placement = global::Nothing.Value;
        public double Radius;
        public int Write() {  return default(int); }
        public int WriteEntity() {  return default(int); }
    }

    public partial class CompositeCurve2 : StepEntity
    {
        public CompositeCurve2() { }
        public CompositeCurve2(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        public int ConvertWriteString() {  return default(int); }
        public int WriteEntity() {  return default(int); }
    }

    public partial class Cone2 : StepEntity
    {
        public Cone2() { }
        public Cone2(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        public Cone2(global::StepTranslator.StepAxis2Placement3D p0, double radius, double semiAngle) {  }
        public dynamic Placement = global::Nothing.Value;
        public double Radius;
        public double SemiAngle;
        public int Write() {  return default(int); }
        public int WriteEntity() {  return default(int); }
    }

    public partial class ConeEntity : StepEntity
    {
        public ConeEntity() { }
        public string dzl() {  return default(string); }
        public ConeEntity(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        public int ConvertWriteString() {  return default(int); }
        public int WriteEntity() {  return default(int); }
    }

    public enum CurveGeomType
    {
        Trimmed_Curve,
        BoundedCurve,
        Spline,
        InterSectionCurve,
        Surface_Curve,
        Seam_Curve,
        Unknown,
        Circle,
        Ellipse,
        Line,
        Polyline,
        QuasiUniformCurve,
        Parabola,
        Hyperbola,
    }

    public partial class EdgeVertex : StepEntity
    {
        public EdgeVertex() { }
        public EdgeVertex(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
    }

    public partial class FaceBound : StepEntity
    {
        public FaceBound() { }
        public dynamic ColorValues = global::Nothing.Value;
        public void SetColor(double[] colorValues, string colorName) { }
        public dynamic BoundLoop = global::Nothing.Value;
        public global::StepTranslator.StepEntity Surface;
        public dynamic Bounds = global::Nothing.Value;
        public global::StepTranslator.StepEntity faceGeometry;
        public void GetColorFromFace(ref double[] colorValues, ref string colorName) { }
        public FaceBound(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        public int Id;
        public bool IsSameSense() {  return default(bool); }
        public dynamic bounds = global::Nothing.Value;
        public dynamic fqx = global::Nothing.Value;
    }

    public partial class LinkTarget : StepEntity
    {
        public LinkTarget() { }
        public LinkTarget(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        public global::StepRepresentation Representation;
        public dynamic Placement = global::Nothing.Value;
        public global::StepRepresentation gie;
    }

    public partial class OwnerRecord : StepEntity
    {
        public OwnerRecord() { }
        public OwnerRecord(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class PointEntity : StepEntity
    {
        public PointEntity() { }
        public global::StepTranslator.ProductDefinitionEntity Definition;
        public int Id;
        public PointEntity(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
    }

    public partial class PreProcessSilhouettesParams
    {
        public dynamic Parents = global::Nothing.Value;
    }

    public partial class ProductDefinitionEntity : StepEntity
    {
        public global::StepTranslator.ProductEntity Product;
        public dynamic Id = global::Nothing.Value;
    }

    public partial class ProductEntity : StepEntity
    {
        public int Id;
        public string Label;
    }

    public partial class ProductInfoItem
    {
        public ProductInfoItem() { }
        public ProductInfoItem(global::StepRecord record) {  }
        public dynamic Key = global::Nothing.Value;
        public string Value;
    }

    public partial class RepresentationRelation : StepEntity
    {
        public dynamic RelatedIds = global::Nothing.Value;
        public int Id;
        public dynamic Transformation = global::Nothing.Value;
        public dynamic RelatedEntities = global::Nothing.Value;
    }

    public partial class ShapeLinkEntity : StepEntity
    {
        internal global::devDept.Velsadex.Translators.StepLinkedEntity Link;
        public global::StepRepresentation Representation;
        internal global::PendingReferenceEntity PendingShape;
        public global::StepShellModel ShellModel;
        public global::StepTranslator.StepBrepSet BrepSet;
        public dynamic Usage = global::Nothing.Value;
    }

    public partial class SilhoWireData
    {
    }

    public partial class StepBlockRef
    {
        public object GetName() {  return null; }
        public string DesBlockName;
        public dynamic DesBlockID = global::Nothing.Value;
        public int ProductID;
        public string PartName;
        public void SetData(double[] tr, double[] i0r, double[] j0r, double[] tt, double[] i0t, double[] j0t) { }
        public global::devDept.Geometry.angularUnitsType angleUnit;
        public global::devDept.Geometry.linearUnitsType lengthUnit;
        public int NextIndex() {  return default(int); }
        public void GetData(ref string blockRefName, ref double[] ylocation, ref double[] yaxisOriy, ref double[] yAxisOriz, ref double[] coords, ref double[] xAxisOry, ref double[] xAxisOriz) { }
        public string blockName;
    }

    public partial class StepBrepSet : StepEntity
    {
        public StepBrepSet() { }
        public StepBrepSet(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        public int Id;
        public string Label;
        public global::StepTranslator.StepEntity ContextEntity;
        public global::System.Collections.Generic.List<global::StepTranslator.FaceBrep> bdr = new global::System.Collections.Generic.List<global::StepTranslator.FaceBrep>();
    }

    public partial class StepCurve
    {
        public void SetCurve(global::StepTranslator.StepEntity p0) { }
        public global::StepTranslator.Trimmed_Curve TrimmedCurve;
        public dynamic CurveType = global::Nothing.Value;
        public global::StepTranslator.StepEntity curve;
        public StepCurve(global::StepTranslator.StepEdge edge) {  }
        public StepCurve(global::StepTranslator.StepEntity sweptCurve) {  }
        public StepCurve(global::StepTranslator.Trimmed_Curve tCurve) {  }
        public int ID;
        public dynamic pointIDs = global::Nothing.Value;
        public dynamic StartPoint { get; set; } = global::Nothing.Value;
        public dynamic EndPoint { get; set; } = global::Nothing.Value;
        public bool m_bisVertexLoop;
        public dynamic startPointId = global::Nothing.Value;
        public dynamic endPointId = global::Nothing.Value;
        public int ConvertWriteString(int startPointID, int endPointID) {  return default(int); }
        public bool edgeSense;
        public int WriteEdge(object edgeSense) {  return default(int); }
        public int WriteEdge() {  return default(int); }
        public global::StepTranslator.CartesianPoint CurveTypeData;
        public bool isTrimmedCurveCarteisian() {  return default(bool); }
        public void GetTrimmedCurveData(ref global::StepTranslator.StepCurve crv, ref double[] parm1, ref double[] parm2, ref bool isSenseAgreement) { }
        public void GetTrimmedCurveData(ref global::StepTranslator.StepCurve crv, ref double dPnt1, ref double dPnt2, ref bool isSenseAgreement) { }
        public void GetIntersectionCurveData(global::StepTranslator.StepCurve inter) { }
        public void GetSurfaceCurveData(ref global::StepTranslator.StepCurve surfaceCurve, ref global::System.Collections.Generic.List<global::StepTranslator.StepEntity> associatedGeometry) { }
        public void GetSeamCurveData(ref global::StepTranslator.StepCurve curve, ref global::System.Collections.Generic.List<global::StepTranslator.StepEntity> seamAssocGeom) { }
        public void GetCircleData(ref double[] center, ref double radius, ref double[] zAxis, ref double[] xVector, ref double[] planeNormal) { }
        public void GetEllipseData(ref double[] center, ref double radius, ref double radiusY, ref double[] zAxis, ref double[] xVector, ref double[] planeNormal) { }
        public void GetLineData(ref double[] plc, ref double[] ep) { }
        public void GetLineData(ref double[] plc, ref double lvectormag, ref double[] lvector) { }
        public void GetPolyLineData(ref global::System.Collections.Generic.List<global::StepTranslator.CartesianPoint> cp) { }
        public void GetSplineData(ref int degree, ref global::System.Collections.Generic.List<double> kntVector, ref global::System.Collections.Generic.List<global::StepTranslator.StepPoint> ctrPnts) { }
        public void GetQuasiUniformData(ref int degree, ref global::System.Collections.Generic.List<global::StepTranslator.StepPoint> ctrPnts) { }
        public void GetParabolaData(ref double[] center, ref double[] zAxis, ref double[] xVector, ref double focalDistance) { }
        public void GetHyperbolaData(ref double[] center, ref double[] zAxis, ref double[] xVector, ref double semiMajorAxis, ref double semiMinorAxis) { }
        public StepCurve() {  }
    }

    public partial class StepCurveLoopGroup : StepEntity
    {
        public StepCurveLoopGroup() { }
        public StepCurveLoopGroup(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        public global::System.Collections.Generic.List<global::StepCurveItem> curveItems = new global::System.Collections.Generic.List<global::StepCurveItem>();
    }

    public partial class StepFileReader
    {
        public bool IsReversedOrder;
        public bool Read(global::devDept.Velsadex.WorkUnit work, global::System.ComponentModel.BackgroundWorker worker, global::System.ComponentModel.DoWorkEventArgs e, ref global::System.Collections.Hashtable entities, ref string statusMessage, ref global::System.Collections.Hashtable referenceTable, ref global::System.Collections.Hashtable labelTable) {  return default(bool); }
        public global::System.Collections.Generic.List<global::StepTranslator.ProductInfoItem> GetProductItems() {  return default(global::System.Collections.Generic.List<global::StepTranslator.ProductInfoItem>); }
        public global::System.Collections.Generic.List<global::StepTranslator.StepEntity> GetEntityGroups() {  return default(global::System.Collections.Generic.List<global::StepTranslator.StepEntity>); }
        public global::System.Collections.Generic.List<string> GetHeaderLines() {  return default(global::System.Collections.Generic.List<string>); }
        public global::StepTranslator.StepEntity RootEntity;
    }

    public partial class StepLinkTarget : StepEntity
    {
        public StepLinkTarget() { }
        public void ResolveValue() { }
        public StepLinkTarget(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class StepOuterBoundFace : StepEntity
    {
        public StepOuterBoundFace() { }
        public StepOuterBoundFace(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        public global::StepTranslator.StepEntity faceGeometry;
        public void GetColorFromFace(ref double[] colorValues, ref string colorName) { }
        public int Id;
        public bool GetSense() {  return default(bool); }
        public dynamic curveLoops = global::Nothing.Value;
    }

    public partial class StepReferenceEntity : StepEntity
    {
        public StepReferenceEntity() { }
        public global::StepTranslator.StepEntity target;
        public void GetColorFromFace(ref double[] colorValues, ref string colorName) { }
        public StepReferenceEntity(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        public int Id;
        public bool IsSolved() {  return default(bool); }
        public dynamic references = global::Nothing.Value;
    }

    public partial class StepSolidWithVoids : StepEntity
    {
        public StepSolidWithVoids() { }
        public StepSolidWithVoids(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        internal global::StepEntityList OuterShell;
        internal global::System.Collections.Generic.List<global::StepVoidShell> Voids = new global::System.Collections.Generic.List<global::StepVoidShell>();
        public bool HasColor;
        public dynamic ColorValues = global::Nothing.Value;
        public string ColorName;
        public dynamic contextRef = global::Nothing.Value;
        public string Label;
        public int Id;
    }

    public partial class StepSurfaceModel : StepEntity
    {
        public StepSurfaceModel() { }
        internal global::StepEntityList Shell;
        public StepSurfaceModel(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        internal global::StepEntityList fdf;
        public string Label;
        public int Id;
        public bool HasColor;
        public dynamic ColorValues = global::Nothing.Value;
        public string ColorName;
        public dynamic contextRef = global::Nothing.Value;
    }

    public enum SurfaceGeomType
    {
        Plane,
        Cylinder,
        Nurbs,
        Cone,
        Sphere,
        Torus,
        Bounded,
        SurfaceOfLinearExtrusion,
        SurfaceOfRevolution,
        Unknown,
        QuasiUniformSurface,
        Degenerate_Toridal_Surface,
        Offset_Surface,
    }

    public partial class UnitEntity : StepEntity
    {
        public bool IsLinear() {  return default(bool); }
        public global::devDept.Geometry.linearUnitsType GetLinearUnitType() {  return default(global::devDept.Geometry.linearUnitsType); }
        public bool IsAngular() {  return default(bool); }
        public global::devDept.Geometry.angularUnitsType ToAngularUnits(ref double scale) {  return default(global::devDept.Geometry.angularUnitsType); }
        public global::devDept.Geometry.linearUnitsType ToLinearUnits(ref double scale) {  return default(global::devDept.Geometry.linearUnitsType); }
    }

}
