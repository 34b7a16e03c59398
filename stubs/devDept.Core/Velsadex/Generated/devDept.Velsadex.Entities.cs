// Stand-in (generated from the callers in 002_devDept/003_devDeptVelsadex, then edited): the
// missing types of namespace devDept.Velsadex.Entities with only the members those callers use. The CAD kernel,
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

namespace devDept.Velsadex.Entities
{
    public partial class AngularDim : Dimension
    {
        public AngularDim() { }
        public string TextOverride;
        public dynamic ExtLineOffset = global::Nothing.Value;
        public dynamic ExtLineExt = global::Nothing.Value;
        public dynamic LeftArrowhead = global::Nothing.Value;
        public dynamic RightArrowhead = global::Nothing.Value;
        public dynamic Vertices = global::Nothing.Value;
        public void Regen(global::devDept.Velsadex.RegenParams p0) { }
        public dynamic Plane = global::Nothing.Value;
        public global::devDept.Geometry.Point3D ExtLine1;
        public global::devDept.Geometry.Point3D ExtLine2;
        public dynamic Radius = global::Nothing.Value;
        public dynamic StartAngle = global::Nothing.Value;
        public dynamic EndAngle = global::Nothing.Value;
        public AngularDim(global::devDept.Geometry.Plane p0, global::devDept.Geometry.Point3D center, global::devDept.Geometry.Point3D z1, global::devDept.Geometry.Point3D z2, global::devDept.Geometry.Point3D text, object dimtxt) {  }
        public AngularDim(global::devDept.Geometry.Plane pl, global::devDept.Velsadex.Entities.Line line1, global::devDept.Velsadex.Entities.Line line2, global::devDept.Geometry.Point3D arc, global::devDept.Geometry.Point3D text, object dimtxt) {  }
    }

    public partial class Arc : Circle
    {
        public Arc() { }
        public Arc(global::devDept.Geometry.Plane p0, global::devDept.Geometry.Point3D origin, double radius, double p3, double p4) {  }
        public Arc(object plane, global::devDept.Geometry.Point2D origin, object radiusX, object low, object high) {  }
        public global::devDept.Geometry.Point3D[] GetPointsByLength(double chordalError) {  return default(global::devDept.Geometry.Point3D[]); }
        public double AngleInRadians;
        public dynamic Domain { get; set; } = global::Nothing.Value;
        public global::devDept.Geometry.Vector3D TangentAt(object t0) {  return default(global::devDept.Geometry.Vector3D); }
        public dynamic StartPoint { get; set; } = global::Nothing.Value;
        public global::devDept.Geometry.Point3D Center;
        public dynamic StartTangent { get; set; } = global::Nothing.Value;
        public dynamic EndPoint { get; set; } = global::Nothing.Value;
        public dynamic EndTangent { get; set; } = global::Nothing.Value;
        public dynamic Plane = global::Nothing.Value;
        public dynamic Radius = global::Nothing.Value;
        public Arc(global::devDept.Geometry.Plane p0, global::devDept.Geometry.Point3D startProjection, double p2, global::devDept.Geometry.Point3D p3, global::devDept.Geometry.Point3D p4, bool p5) {  }
        public double AngleInDegrees;
        public global::devDept.Geometry.Point3D MidPoint;
    }

    public partial class Attribute : Entity
    {
        public Attribute() { }
        public dynamic Tag = global::Nothing.Value;
        public string Value;
        public dynamic Prompt = global::Nothing.Value;
        public double Height;
        public dynamic Invisible = global::Nothing.Value;
        public dynamic Constant = global::Nothing.Value;
        public dynamic Verify = global::Nothing.Value;
        public dynamic Preset = global::Nothing.Value;
        public dynamic Backward = global::Nothing.Value;
        public dynamic UpsideDown = global::Nothing.Value;
        public double WidthFactor;
        public string Style;
        public dynamic Alignment = global::Nothing.Value;
        public Attribute(global::devDept.Geometry.Plane plane, global::devDept.Geometry.Point3D p1, object tag, string p3, double height) {  }
    }

    public partial class AttributeReferenceDictionary : global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.AttributeReference>
    {
    }

    public partial class Bar : Entity
    {
        public dynamic Vertices = global::Nothing.Value;
        public dynamic Triangles = global::Nothing.Value;
    }

    public partial class BlockDictionary : Dictionary<string, Block>
    {
        public BlockDictionary() { }
        /// <summary>
        /// This ContainsKey hides Dictionary's own and always returns false, even for keys stored
        /// in the dictionary, unlike the library, which reports whether the block name is present.
        /// </summary>
        public bool ContainsKey(string key) {  return default(bool); }
        /// <summary>
        /// This Add hides Dictionary's own and stores nothing, so a block added through a
        /// BlockDictionary reference cannot be found afterwards; the library adds the block under
        /// its name.
        /// </summary>
        public void Add(string key, global::devDept.Velsadex.Block value) { }
        /// <summary>
        /// Keys is a separate list that starts empty and that no method here fills, so it never
        /// lists the stored block names, unlike Dictionary's Keys, which does.
        /// </summary>
        public global::System.Collections.Generic.List<string> Keys = new global::System.Collections.Generic.List<string>();
        public void DisposeItems() { }
        public void SetDocument(global::devDept.Velsadex.ViewportLayout p0) { }
        public BlockDictionary(global::devDept.Velsadex.ViewportLayout p0) {  }
    }

    public partial class BlockReference : Entity
    {
        public BlockReference() { }
        public BlockReference(double insertX, double insertY, double insertZ, string p3, double scale, double p5, double p6, double p7) {  }
        public void TransformBy(object p0) { }
        public string BlockName;
        public global::devDept.Geometry.Transformation GetFullTransformation<T0>(global::devDept.Velsadex.Entities.BlockDictionary blocks) {  return default(global::devDept.Geometry.Transformation); }
        public global::devDept.Geometry.Transformation GetFullTransformation(global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blocks) {  return default(global::devDept.Geometry.Transformation); }
        public BlockReference(double x, double y, double z, string name, double rotationAngleInRadians) { }
        public global::devDept.Velsadex.Entities.AttributeReferenceDictionary Attributes;
        public dynamic Explode(global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blocks, bool p1) {  return global::Nothing.Value; }
        public Transformation Transformation;
        public dynamic ToStepBlockRef(global::System.Collections.Generic.IDictionary<string, global::devDept.Velsadex.Block> blocks, object p1, bool p2) {  return global::Nothing.Value; }
        public dynamic LayerIndex { get; set; } = global::Nothing.Value;
        public void GetAffectedBlockNames(global::devDept.Velsadex.Entities.BlockDictionary blocks, global::System.Collections.Generic.List<string> blockNames, bool p2) { }
        public dynamic RegenMode = global::Nothing.Value;
        public BlockReference(global::devDept.Geometry.Transformation t, string newBlockRefName, global::devDept.Geometry.linearUnitsType blockUnits, global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.Block> blocks) {  }
        public dynamic EntityData = global::Nothing.Value;
        public void MoveTo(global::devDept.Velsadex.DrawParams drawParams) { }
        public BlockReference(global::devDept.Geometry.Point3D insPoint, string blockName, double rotationAngleInRadians) {  }
        public BlockReference(global::devDept.Geometry.Transformation t, string blockName) {  }
        public BlockReference(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) {  }
        public BlockReference(global::devDept.Geometry.Translation p0, string blockName) {  }
        public BlockReference(global::devDept.Geometry.Identity p0, string bName) {  }
        public BlockReference(global::devDept.Velsadex.Entities.BlockReference another) {  }
        public double ScaleFactorX;
        public double ScaleFactorY;
        public double ScaleFactorZ;
        public global::devDept.Geometry.Transformation GetFullTransformation<T>(global::System.Collections.Generic.Dictionary<string, T> blocks) {  return default(global::devDept.Geometry.Transformation); }
        public BlockReference(global::devDept.Geometry.Point3D insPoint, string blockName, double sx, double sy, double sz, double rotationAngleInRadians) { }
    }

    public partial class BoundaryCurve : IgesEntity
    {
        public BoundaryCurve() { }
        public int SurfacePointer;
        public BoundaryCurve(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
    }

    public partial class Circle : Entity, ICurve
    {
        public global::devDept.Geometry.Point3D[] GetPointsByLength(double chordalError) {  return default(global::devDept.Geometry.Point3D[]); }
        public global::devDept.Velsadex.Entities.Curve GetNurbsForm() {  return default(global::devDept.Velsadex.Entities.Curve); }
        public global::devDept.Geometry.Point3D Center;
        public Circle(object plane, global::devDept.Geometry.Point2D origin, object radiusX) {  }
        public void Rotate(double startAngle, object axisZ, object origin) { }
        public dynamic EntityData = global::Nothing.Value;
        public void Translate(double p0, double p1, double height) { }
        public void Translate(int p0, int p1, double height) { }
        public void Translate(double distance, int p1, double height) { }
        public Circle() {  }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double p0, double p1, global::devDept.Geometry.Vector3D p2, global::devDept.Geometry.Point3D p3) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        global::devDept.Geometry.Interval global::devDept.Velsadex.Entities.ICurve.Domain { get { return default(global::devDept.Geometry.Interval); } set { } }
        public global::devDept.Geometry.Point3D PointAt(double t) {  return default(global::devDept.Geometry.Point3D); }
        public global::devDept.Geometry.Vector3D TangentAt(double p0) {  return default(global::devDept.Geometry.Vector3D); }
        public global::devDept.Velsadex.Entities.ICurve[] GetIndividualCurves() {  return default(global::devDept.Velsadex.Entities.ICurve[]); }
        global::devDept.Geometry.Vector3D global::devDept.Velsadex.Entities.ICurve.StartTangent { get { return default(global::devDept.Geometry.Vector3D); } set { } }
        public int EdgeIndex { get; set; }
        double global::devDept.Velsadex.Entities.ICurve.Length() {  return default(double); }
        public void ClosestPointTo(global::devDept.Geometry.Point3D p0, out double closest_pnt_point) { closest_pnt_point = default(double); }
        public bool SubCurve(double p0, double p1, out global::devDept.Velsadex.Entities.ICurve geom) { geom = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public void Project(object startPoint, out double knots) { knots = default(double); }
        public void SplitBy(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> sames3DT, out global::devDept.Velsadex.Entities.ICurve[] curves3) { curves3 = default(global::devDept.Velsadex.Entities.ICurve[]); }
        public bool FromBooleanIntersection { get; set; }
        public bool IsPlanar(double linTol, out global::devDept.Geometry.Plane pln) { pln = default(global::devDept.Geometry.Plane); return default(bool); }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D p0) {  return global::Nothing.Value; }
        public global::devDept.Geometry.Vector3D EndTangent { get; set; }
        public bool IsInPlane(global::devDept.Geometry.Plane plane, double p1) {  return default(bool); }
        public bool IsPoint { get; set; }
        public global::devDept.Velsadex.Entities.Surface[] SweepAsSurface(global::devDept.Velsadex.Entities.ICurve railCurve, double tolerance, global::devDept.Geometry.sweepMethodType sweepMethod) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public bool SubCurve(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Point3D p1, out global::devDept.Velsadex.Entities.ICurve tempCurve) { tempCurve = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double startAngle, double num1, global::devDept.Geometry.Point3D startPoint, global::devDept.Geometry.Point3D endPoint) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D v, double chordTol, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(object p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D v, int taperAngle, double chordTol) {  return global::Nothing.Value; }
    }

    public partial class CircleEntity : IgesEntity
    {
        public CircleEntity() { }
        public CircleEntity(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
    }

    public partial class CompositeCurve : Entity, ICurve
    {
        public global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> CurveList = new global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve>();
        public void SortAndOrient() { }
        public CompositeCurve(global::devDept.Velsadex.Entities.ICurve[] array, bool p1) {  }
        public CompositeCurve(global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> rs, bool p1) {  }
        public CompositeCurve(global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> c3d_curves_ori) {  }
        public void Rotate(double angle, global::devDept.Geometry.Vector3D axisZ) { }
        public void Translate(double x, double y, int p2) { }
        public void TransformBy(global::devDept.Geometry.Align3D align3D) { }
        public void Regen(double tolerance) { }
        public bool IsOrientedClockwise(global::devDept.Geometry.Plane plane) {  return default(bool); }
        public CompositeCurve() {  }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double p0, double p1, global::devDept.Geometry.Vector3D p2, global::devDept.Geometry.Point3D p3) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        global::devDept.Geometry.Interval global::devDept.Velsadex.Entities.ICurve.Domain { get { return default(global::devDept.Geometry.Interval); } set { } }
        public global::devDept.Geometry.Point3D PointAt(double t) {  return default(global::devDept.Geometry.Point3D); }
        public global::devDept.Geometry.Vector3D TangentAt(double p0) {  return default(global::devDept.Geometry.Vector3D); }
        public global::devDept.Velsadex.Entities.ICurve[] GetIndividualCurves() {  return default(global::devDept.Velsadex.Entities.ICurve[]); }
        global::devDept.Geometry.Vector3D global::devDept.Velsadex.Entities.ICurve.StartTangent { get { return default(global::devDept.Geometry.Vector3D); } set { } }
        public int EdgeIndex { get; set; }
        double global::devDept.Velsadex.Entities.ICurve.Length() {  return default(double); }
        public void ClosestPointTo(global::devDept.Geometry.Point3D p0, out double closest_pnt_point) { closest_pnt_point = default(double); }
        public bool SubCurve(double p0, double p1, out global::devDept.Velsadex.Entities.ICurve geom) { geom = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public void Project(object startPoint, out double knots) { knots = default(double); }
        public void SplitBy(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> sames3DT, out global::devDept.Velsadex.Entities.ICurve[] curves3) { curves3 = default(global::devDept.Velsadex.Entities.ICurve[]); }
        public bool FromBooleanIntersection { get; set; }
        public global::devDept.Velsadex.Entities.Curve GetNurbsForm() {  return default(global::devDept.Velsadex.Entities.Curve); }
        public bool IsPlanar(double linTol, out global::devDept.Geometry.Plane pln) { pln = default(global::devDept.Geometry.Plane); return default(bool); }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D p0) {  return global::Nothing.Value; }
        public global::devDept.Geometry.Vector3D EndTangent { get; set; }
        public bool IsInPlane(global::devDept.Geometry.Plane plane, double p1) {  return default(bool); }
        public bool IsPoint { get; set; }
        public global::devDept.Velsadex.Entities.Surface[] SweepAsSurface(global::devDept.Velsadex.Entities.ICurve railCurve, double tolerance, global::devDept.Geometry.sweepMethodType sweepMethod) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public bool SubCurve(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Point3D p1, out global::devDept.Velsadex.Entities.ICurve tempCurve) { tempCurve = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double startAngle, double num1, global::devDept.Geometry.Point3D startPoint, global::devDept.Geometry.Point3D endPoint) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D v, double chordTol, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(object p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public CompositeCurve(global::devDept.Velsadex.Entities.ICurve[] p0) {  }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D v, int taperAngle, double chordTol) {  return global::Nothing.Value; }
    }

    public partial class ConicalSurface : Surface
    {
    }

    public partial class Curve : Entity, ICurve
    {
        public Curve() { }
        public Curve(int curveDegree, double[] p1, global::devDept.Geometry.Point4D[] p2, bool p3) {  }
        public bool SubCurve(double startParam, double endParam, out global::devDept.Velsadex.Entities.ICurve subc) { subc = default(global::devDept.Velsadex.Entities.ICurve);  return default(bool); }
        public void TransformBy(global::devDept.Geometry.Transformation transform) { }
        public dynamic ControlPoints = global::Nothing.Value;
        public global::devDept.Geometry.Point3D StartPoint { get; set; }
        public global::devDept.Geometry.Point3D EndPoint { get; set; }
        public global::devDept.Geometry.Vector3D StartTangent { get; set; }
        public global::devDept.Geometry.Vector3D EndTangent { get; set; }
        public global::devDept.Velsadex.Entities.TrimCurve ToTrimCurve(object p0) {  return default(global::devDept.Velsadex.Entities.TrimCurve); }
        public global::devDept.Velsadex.Entities.TrimCurve GetTrimCurve() {  return default(global::devDept.Velsadex.Entities.TrimCurve); }
        public global::devDept.Velsadex.Entities.ICurve[] SplitAtDiscontinuities(bool p0) {  return default(global::devDept.Velsadex.Entities.ICurve[]); }
        public global::devDept.Velsadex.Entities.ICurve ReversedIfNecessary(global::devDept.Velsadex.Entities.ICurve p0) {  return default(global::devDept.Velsadex.Entities.ICurve); }
        public bool FromBooleanIntersection { get; set; }
        public dynamic realStart = global::Nothing.Value;
        public dynamic realEnd = global::Nothing.Value;
        public dynamic needsUpdate = global::Nothing.Value;
        public dynamic EntityData = global::Nothing.Value;
        public bool iib;
        public bool iic;
        public dynamic iid = global::Nothing.Value;
        public static global::devDept.Velsadex.Entities.ICurve Merge(global::devDept.Velsadex.Entities.ICurve p0, global::devDept.Velsadex.Entities.ICurve p1) {  return default(global::devDept.Velsadex.Entities.ICurve); }
        public dynamic ControlBoundingBox() {  return global::Nothing.Value; }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double p0, double p1, global::devDept.Geometry.Vector3D p2, global::devDept.Geometry.Point3D p3) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        global::devDept.Geometry.Interval global::devDept.Velsadex.Entities.ICurve.Domain { get { return default(global::devDept.Geometry.Interval); } set { } }
        public global::devDept.Geometry.Point3D PointAt(double t) {  return default(global::devDept.Geometry.Point3D); }
        public global::devDept.Geometry.Vector3D TangentAt(double p0) {  return default(global::devDept.Geometry.Vector3D); }
        public global::devDept.Velsadex.Entities.ICurve[] GetIndividualCurves() {  return default(global::devDept.Velsadex.Entities.ICurve[]); }
        public int EdgeIndex { get; set; }
        double global::devDept.Velsadex.Entities.ICurve.Length() {  return default(double); }
        public void ClosestPointTo(global::devDept.Geometry.Point3D p0, out double closest_pnt_point) { closest_pnt_point = default(double); }
        public void Project(object startPoint, out double knots) { knots = default(double); }
        public void SplitBy(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> sames3DT, out global::devDept.Velsadex.Entities.ICurve[] curves3) { curves3 = default(global::devDept.Velsadex.Entities.ICurve[]); }
        public global::devDept.Velsadex.Entities.Curve GetNurbsForm() {  return default(global::devDept.Velsadex.Entities.Curve); }
        public bool IsPlanar(double linTol, out global::devDept.Geometry.Plane pln) { pln = default(global::devDept.Geometry.Plane); return default(bool); }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D p0) {  return global::Nothing.Value; }
        public bool IsInPlane(global::devDept.Geometry.Plane plane, double p1) {  return default(bool); }
        public bool IsPoint { get; set; }
        public global::devDept.Velsadex.Entities.Surface[] SweepAsSurface(global::devDept.Velsadex.Entities.ICurve railCurve, double tolerance, global::devDept.Geometry.sweepMethodType sweepMethod) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public Vector3D iie(global::devDept.Geometry.Segment3D p0, out double distance) { distance = default(double); return default(Vector3D); }
        public bool SubCurve(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Point3D p1, out global::devDept.Velsadex.Entities.ICurve tempCurve) { tempCurve = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double startAngle, double num1, global::devDept.Geometry.Point3D startPoint, global::devDept.Geometry.Point3D endPoint) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public dynamic KnotVector = global::Nothing.Value;
        public dynamic Degree = global::Nothing.Value;
        public bool IsRational;
        public static double[] UniformKnotVector(int degree, int numberOfControlPoints) {  return default(double[]); }
        public global::devDept.Velsadex.Entities.ICurve Promote() {  return default(global::devDept.Velsadex.Entities.ICurve); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D v, double chordTol, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(object p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D v, int taperAngle, double chordTol) {  return global::Nothing.Value; }
    }

    public partial class CurveEntity : IgesEntity
    {
        public CurveEntity() { }
        public global::devDept.Velsadex.Entities.ICurve Build(global::System.Collections.Generic.List<global::IgesEntity> a, global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.Block> b, bool c) {  return default(global::devDept.Velsadex.Entities.ICurve); }
        public CurveEntity(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
        public dynamic GetStartPoint() {  return global::Nothing.Value; }
        public dynamic GetEndPoint() {  return global::Nothing.Value; }
    }

    public partial class CurveSampler
    {
        public global::devDept.Geometry.Point3D[] ComputeInitialPoints(global::devDept.Velsadex.Entities.Curve zeroCurve, global::devDept.Velsadex.Entities.Surface surface, global::devDept.Geometry.Plane plane, double diag, global::devDept.Velsadex.Entities.TrimCurve trimCurveA, global::devDept.Velsadex.Entities.Surface sA, double p6) {  return default(global::devDept.Geometry.Point3D[]); }
    }

    public partial class CylindricalSurface : Surface
    {
        public global::devDept.Geometry.Vector3D Axis;
        public global::devDept.Geometry.Point3D Center;
        public double Radius;
    }

    public partial class DiametricDim : RadialDim
    {
        public DiametricDim() { }
        public dynamic CenterMarkSize = global::Nothing.Value;
        public string TextOverride;
        public object LeftArrowhead;
        public object RightArrowhead;
        public DiametricDim(global::devDept.Velsadex.Entities.Circle p0, global::devDept.Geometry.Point3D textPosPoint, object dimtxt) {  }
        public dynamic LinearScale = global::Nothing.Value;
        public bool ShowCenterMark;
    }

    public partial class Dimension : Entity
    {
        public string TextPrefix;
        public double WidthFactor;
        public string TextOverride;
        public string TextSuffix;
        public dynamic LinearScale = global::Nothing.Value;
    }

    public partial class DirectionEntity3 : StepEntity
    {
        public DirectionEntity3() { }
        public DirectionEntity3(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class Ellipse : Entity, ICurve
    {
        public Ellipse() { }
        public dynamic Plane = global::Nothing.Value;
        public dynamic RadiusX = global::Nothing.Value;
        public dynamic RadiusY = global::Nothing.Value;
        public dynamic EntityData = global::Nothing.Value;
        public dynamic Center = global::Nothing.Value;
        public void ClosestPointTo(global::devDept.Geometry.Point3D start, out double par0) { par0 = default(double); }
        public global::devDept.Velsadex.Entities.Ellipse Clone() {  return default(global::devDept.Velsadex.Entities.Ellipse); }
        public void Rotate(double pI, object axisZ, object origin) { }
        public bool SubCurve(double par0, double par1, out global::devDept.Velsadex.Entities.ICurve curve) { curve = default(global::devDept.Velsadex.Entities.ICurve); return false; }
        public Ellipse(global::devDept.Geometry.Plane p0, global::devDept.Geometry.Point3D centerPt1, double radius, double radiusY) {  }
        public bool IsCircle;
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double p0, double p1, global::devDept.Geometry.Vector3D p2, global::devDept.Geometry.Point3D p3) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        global::devDept.Geometry.Interval global::devDept.Velsadex.Entities.ICurve.Domain { get { return default(global::devDept.Geometry.Interval); } set { } }
        public global::devDept.Geometry.Point3D PointAt(double t) {  return default(global::devDept.Geometry.Point3D); }
        public global::devDept.Geometry.Vector3D TangentAt(double p0) {  return default(global::devDept.Geometry.Vector3D); }
        public global::devDept.Velsadex.Entities.ICurve[] GetIndividualCurves() {  return default(global::devDept.Velsadex.Entities.ICurve[]); }
        global::devDept.Geometry.Vector3D global::devDept.Velsadex.Entities.ICurve.StartTangent { get { return default(global::devDept.Geometry.Vector3D); } set { } }
        public int EdgeIndex { get; set; }
        double global::devDept.Velsadex.Entities.ICurve.Length() {  return default(double); }
        public void Project(object startPoint, out double knots) { knots = default(double); }
        public void SplitBy(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> sames3DT, out global::devDept.Velsadex.Entities.ICurve[] curves3) { curves3 = default(global::devDept.Velsadex.Entities.ICurve[]); }
        public bool FromBooleanIntersection { get; set; }
        public global::devDept.Velsadex.Entities.Curve GetNurbsForm() {  return default(global::devDept.Velsadex.Entities.Curve); }
        public bool IsPlanar(double linTol, out global::devDept.Geometry.Plane pln) { pln = default(global::devDept.Geometry.Plane); return default(bool); }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D p0) {  return global::Nothing.Value; }
        public global::devDept.Geometry.Vector3D EndTangent { get; set; }
        public bool IsInPlane(global::devDept.Geometry.Plane plane, double p1) {  return default(bool); }
        public bool IsPoint { get; set; }
        public global::devDept.Velsadex.Entities.Surface[] SweepAsSurface(global::devDept.Velsadex.Entities.ICurve railCurve, double tolerance, global::devDept.Geometry.sweepMethodType sweepMethod) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        bool global::devDept.Velsadex.Entities.ICurve.SubCurve(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Point3D p1, out global::devDept.Velsadex.Entities.ICurve tempCurve) { tempCurve = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double startAngle, double num1, global::devDept.Geometry.Point3D startPoint, global::devDept.Geometry.Point3D endPoint) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public global::devDept.Velsadex.Entities.Curve Offset(double offset, global::devDept.Geometry.Vector3D axisZ) {  return default(global::devDept.Velsadex.Entities.Curve); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D v, double chordTol, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(object p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public Ellipse(global::devDept.Geometry.Plane plane, global::devDept.Geometry.Point2D origin, double majorRadius, double minorRadius) {  }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D v, int taperAngle, double chordTol) {  return global::Nothing.Value; }
    }

    public partial class EllipticalArc : Ellipse
    {
        public EllipticalArc() { }
        public EllipticalArc(global::devDept.Geometry.Point3D p0, double radiusX, double radiusY, double startAngle, double endAngle, bool p5) {  }
        public EllipticalArc(object plane, object center, object radiusX, object radiusY, double startAngle, double sweepAngle) {  }
        public bool IsCircle;
        public dynamic Plane = global::Nothing.Value;
        public dynamic RadiusX = global::Nothing.Value;
        public dynamic Domain { get; set; } = global::Nothing.Value;
        public EllipticalArc(object plane, object origin, object radiusX, object radiusY, double dPnt1, double dPnt2, bool p6) {  }
        public EllipticalArc(object plane, object center, object radiusX, object radiusY, global::devDept.Geometry.Point3D p4, global::devDept.Geometry.Point3D p5, bool p6) {  }
        public dynamic Center = global::Nothing.Value;
        public dynamic RadiusY = global::Nothing.Value;
        public static void GetIntervalOfAngles(dynamic radiusX, dynamic radiusY, dynamic p2, dynamic p3, out double sv0, out double ev0) { sv0 = default(double); ev0 = default(double); }
    }

    public partial class Entity : ISelectableItem, IEntity
    {
        public virtual void Compile(CompileParams data) { }
        protected virtual void DrawEntity(RenderContextBase context, object myParams) { }
        protected internal virtual void DrawFlat(DrawParams data) { }
        protected internal virtual void Draw(DrawParams data) { }
        protected internal virtual void SetShader(DrawParams data) { }
        protected internal virtual void DrawWireframe(DrawParams data) { }
        protected internal virtual bool InsideOrCrossingFrustum(FrustumParams data) { return default(bool); }
        protected internal virtual bool ThroughTriangle(FrustumParams data) { return default(bool); }
        internal virtual void ExportEntityRecords(System.Collections.Generic.IList<IgesEntity> entities, System.Collections.Generic.IDictionary<string, Block> blocks, ref int index) { }
        internal virtual void ExportMeshText(System.IO.TextWriter writer, int colorIndex, double kmb_scale_x, double kmb_scale_y, System.Collections.Generic.IDictionary<string, Block> blocks) { }
        internal virtual double[,] EvaluateMeshGrid(double x_shift, double y_shift, System.Collections.Generic.IDictionary<string, Block> blocks) { return default(double[,]); }
        internal virtual void ExportMeshTranslation(ref int newHandle, System.IO.TextWriter writer, ref int nextLayout, ref int viewportCount, ref int layerCount, System.IO.TextWriter layerWriter, Translators.LayerListWithMapping layerList, string layerName, System.Collections.Generic.IDictionary<string, devDept.Graphics.Material> materials, double xshift, double yshift, System.Collections.Generic.IDictionary<string, Block> blocks) { }
        public virtual void GetObjectData(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) { }
        public virtual devDept.Geometry.Point3D[] EstimateBoundingBox(System.Collections.Generic.Dictionary<string, Block> blocks) { return default(devDept.Geometry.Point3D[]); }
        public virtual string Dump() { return default(string); }
        internal virtual void ExportRegenerated(ExportBuffer buffer) { }
        public virtual void Regen(RegenParams data) { }
        protected virtual void InitGraphicsData() { }
        protected internal virtual void Render(RenderParams data) { }
        protected internal virtual void DrawHiddenLinesMaterial(RenderParams data) { }
        protected internal virtual void DrawHiddenLines(DrawParams data) { }
        protected internal virtual void DrawSelected(DrawParams data) { }
        protected internal virtual void DrawIsocurves(DrawParams data) { }
        protected internal virtual void DrawForShadow(RenderParams data) { }
        protected internal virtual void DrawNormals(DrawParams data) { }
        protected internal virtual void DrawForSelectionFaces(GfxDrawForSelectionParams data) { }
        protected internal virtual void DrawForSelection(GfxDrawForSelectionParams data) { }
        protected internal virtual void DrawForSelectionWireframe(GfxDrawForSelectionParams data) { }
        protected internal virtual void SetLineWeightForSilhouettes(DrawSilhouettesParams data) { }
        protected internal virtual void SetLineWeightForEdges(DrawEdgesParams data) { }
        protected internal virtual void DrawEdges(DrawParams data) { }
        protected internal virtual void DrawSilhouettes(DrawSilhouettesParams data) { }
        /// <summary>
        /// Clone returns null in this stub for every entity type that does not override it; the
        /// library returns a copy of the entity.
        /// </summary>
        public virtual object Clone() { return null; }
        internal virtual bool MatchesSelectionStatus(Stack<BlockReference> parents, selectionStatusType status) { return default(bool); }
        internal virtual List<ViewportLayout.SelectionInfoSubItems> GetSelectionSubItems() { return default(List<ViewportLayout.SelectionInfoSubItems>); }
        public virtual void Dispose() { }
        protected internal virtual bool InsideOrCrossingScreenPolygon(ScreenPolygonParams data) { return default(bool); }
        protected internal virtual bool ThroughTriangleScreenPolygon(ScreenPolygonParams data) { return default(bool); }
        protected virtual bool EvaluateIntersectEdges(FrustumParams data) { return default(bool); }
        protected virtual bool EvaluateIntersectTriangles(FrustumParams data) { return default(bool); }
        internal virtual bool EvaluateEdgesInFrustum(FrustumParams data) { return default(bool); }
        internal virtual bool EvaluateEdgesInScreenPolygon(ScreenPolygonParams data) { return default(bool); }
        public virtual void TransformBy(Transformation transform) { }
        internal virtual void WriteSubEntities(IList<IgesEntity> serFaces, IDictionary<string, Block> blocks, ref int validFaces) { }
        internal virtual IgesEntity[] ExplodeToTriangles() { return default(IgesEntity[]); }
        internal virtual double[,] GetTriangleCoordinates(double minCoordBeforeTranslation, double additionalOffset, IDictionary<string, Block> blocks) { return default(double[,]); }
        public virtual bool IsValid() { return default(bool); }
        internal virtual void ExportToBuffer(ExportBuffer buffer) { }
        internal virtual void WriteObjFaces(ref int usemtlCount, TextWriter outFile, ref int vertCount, ref int texCount, ref int normCount, TextWriter mtlFile, LayerListWithMapping faceLayer, string matName, IDictionary<string, Material> materials, double minCoordBeforeTranslation, double additionalOffset, IDictionary<string, Block> blocks) { }
        internal virtual void WriteTriangleRecords(TextWriter outFile, int startingLayer, double minCoordBeforeTranslation, double additionalOffset, IDictionary<string, Block> blocks) { }
        internal virtual SilhoWireData GetSilhouetteWireData(PreProcessSilhouettesParams param) { return default(SilhoWireData); }
        internal virtual StepEntity[] ToStepEntities(Color color, Dictionary<int, List<StepEntity>> stepEntities, LayerListWithMapping layers, linearUnitsType unitsFlag) { return default(StepEntity[]); }
        protected internal virtual bool SelectedInternal() { return default(bool); }
        internal virtual void ApplySelectionStatus(selectionStatusType selectionStatus) { }
        internal virtual List<ViewportLayout.SelectedSubItem> GetSelectedSubItems(Stack<BlockReference> parents, selectionStatusType selectionStatus) { return default(List<ViewportLayout.SelectedSubItem>); }
        public virtual XElement GetXElement(bool includeAttributes = true) { return default(XElement); }
        internal virtual List<ViewportLayout.SelectionInfoSubItems> SelectedSubItemsArray0() { return default(List<ViewportLayout.SelectionInfoSubItems>); }
        internal virtual bool IsSelected(Stack<BlockReference> parents, selectionStatusType selectionState) { return default(bool); }
        internal virtual void SetSelectionStatus(selectionStatusType selectionState) { }
        protected internal virtual void ComputeOffsetOnCameraAxes(OffsetOnCameraAxesParams data) { }
        protected internal virtual void DrawForSelectionEdges(GfxDrawForSelectionParams data) { }
        protected internal virtual void DrawForSelectionVertices(GfxDrawForSelectionParams data) { }
        internal virtual SelectionInfoItem GetSelectionInfoItem() { return default(SelectionInfoItem); }
        internal virtual List<SelectionInfoItem> GetSelectionInfoItems() { return default(List<SelectionInfoItem>); }
        internal virtual bool CheckSelectedInStack(Stack<BlockReference> parents, selectionStatusType status) { return default(bool); }
        protected internal virtual void DrawFlatSelected(DrawParams data) { }
        protected internal virtual void DrawSelectedVertices(DrawParams data) { }
        protected internal virtual bool IsVisibleAndInFrustum(Stack<BlockReference> parents, LayerList layers, attributeReferenceVisibilityType visibility) { return default(bool); }
        protected internal virtual bool IsVisible(LayerList layers, attributeReferenceVisibilityType visibility) { return default(bool); }
        public global::System.Collections.Generic.List<global::IgesEntity> __na8980738c67fc0ecfd0969ad() {  return default(global::System.Collections.Generic.List<global::IgesEntity>); }
        public dynamic WriteToIgesEntities() {  return global::Nothing.Value; }
        public global::IgesEntity[] ToIgesEntities() {  return default(global::IgesEntity[]); }
        public string LineTypeName { get; set; }
        public void ResetSelectionMode() { }
        public string MaterialName;
        public int GroupIndex;
        public bool Selected;
        public int LayerIndex { get; set; }
        public bool Visible { get; set; } = true;
        public bool Selectable;
        public bool IsInFrustum(global::devDept.Graphics.FrustumParams frParams) {  return default(bool); }
        public bool IsCrossing(global::devDept.Graphics.FrustumParams frParams) {  return default(bool); }
        public bool IsCrossingScreenPolygon(global::devDept.Velsadex.ScreenPolygonParams spParams) {  return default(bool); }
        public bool AllVerticesInFrustum(global::devDept.Graphics.FrustumParams fp) {  return default(bool); }
        public bool AllVerticesInScreenPolygon(global::devDept.Velsadex.ScreenPolygonParams spParams) {  return default(bool); }
        public bool UsesSimpleShader() {  return default(bool); }
        public dynamic GetShaderPrimitiveType() {  return global::Nothing.Value; }
        public void SetLineWeight(global::devDept.Velsadex.DrawSilhouettesParams data, float thickness) { }
        public void SetLineWeight(global::devDept.Velsadex.DrawEdgesParams data, float thickness) { }
        public bool CheckClosestVertex(global::devDept.Velsadex.HitContext vd, int p1) {  return default(bool); }
        public bool CheckClosestVertex(global::devDept.Velsadex.TransformedHitContext vd, int p1) {  return default(bool); }
        public object EntityData;
        public void Scale(double scale, double p1, double p2) { }
        public global::System.Drawing.Color Color { get; set; }
        public colorMethodType ColorMethod { get; set; }
        public global::devDept.Geometry.Point3D cachedBoxMin;
        public global::devDept.Geometry.Point3D cachedBoxMax;
        public void PrepareForIntersection() { }
        public void CleanupIntersectionCurves(ref global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> customcurvesOnSolid, ref global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> customcurvesOnSolidTrims, ref global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> customcurvesOnGTrims, double tolerance) { }
        public dynamic sharedEdges = global::Nothing.Value;
        public dynamic segments = global::Nothing.Value;
        public global::StepTranslator.solidData ConvertToStepSolid(object color) {  return default(global::StepTranslator.solidData); }
        public void UpdateMinMaxPlot(global::devDept.Velsadex.Legend legend, object p1, ref double beamScale, ref double maxPlotValue) { }
        public global::devDept.Velsadex.Entities.FemMesh.clippingMethodType ClippingMethod;
        public void ComputeSectionPlot(global::devDept.Velsadex.Legend p0) { }
        public Node[] Nodes;
        public global::devDept.Geometry.Point3D boxMin;
        public global::devDept.Geometry.Point3D boxMax;
        public void UpdateConvexHull() { }
        public static bool CleanIntersectionCurves(ref global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> curves, ref global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> listA, ref global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> listB, double tolerance) {  return default(bool); }
        public global::devDept.Geometry.Size3D BoxSize;
        public global::devDept.Velsadex.Entities.colorMethodType LineTypeMethod { get; set; }
        public global::devDept.Velsadex.Entities.entityNatureType entityNature;
        public float LineWeight { get; set; }
        public global::devDept.Velsadex.Entities.colorMethodType LineWeightMethod { get; set; }
        public float LineTypeScale { get; set; }
        public void Translate(global::devDept.Geometry.Vector3D shift) { }
        public void reverse(global::devDept.Velsadex.Entities.Solid3D.Face[] faceArray) { }
        public dynamic convexHull = global::Nothing.Value;
        public void CopyAttributes(global::devDept.Velsadex.Entities.Entity parent) { }
        public void CopyAttributes(global::devDept.Velsadex.Entities.Mesh p0) { }
        public void CopyAttributes(global::devDept.Velsadex.Entities.Solid3D aSolid) { }
        public static void SetEntityColorForFace(global::devDept.Velsadex.DrawParams data, global::System.Drawing.Color value) { }
        public void Rotate(double startAngle, global::devDept.Geometry.Vector3D axisVector, global::devDept.Geometry.Point3D axisPoint) { }
        public void CollectHits(global::devDept.Velsadex.HitContext context, int mode) { }
        public bool HitTest(global::devDept.Velsadex.HitTestContext context, int mode) {  return default(bool); }
        public global::devDept.Velsadex.Entities.Solid3D.silhouettesDrawingType SilhouettesDrawingMode;
        public EntityGraphicsData inc;
        public dynamic NumberOfDimensions = global::Nothing.Value;
        public dynamic GetXAttributes(bool includeAttributes) {  return global::Nothing.Value; }
        public void drawNodes(object renderContext) { }
        public void MergeNearbyNodes() { }
        public global::devDept.Geometry.Point3D[] verticesArray;
        public void ApplyForce(int[] nodeIndices, global::devDept.Geometry.Vector3D amount) { }
        public double symbolSize;
        public dynamic uniqueEdges = global::Nothing.Value;
        public dynamic cachedData = global::Nothing.Value;
        public double maxLoad;
        public EntityGraphicsData drawData;
        public dynamic amplificationFactor = global::Nothing.Value;
        public static global::devDept.Velsadex.Entities.Solid3D iys(global::devDept.Velsadex.Entities.Surface[] surfaces, global::devDept.Geometry.Plane plane, global::devDept.Geometry.Plane plane2, global::devDept.Velsadex.Entities.Solid3D.OrientedEdge[][] capEdges, bool endCaps, bool closed, bool flipped, bool startsWithPoint, bool endsWithPoint) {  return default(global::devDept.Velsadex.Entities.Solid3D); }
        public global::devDept.Velsadex.Entities.FemMesh.plotType inl;
        public dynamic imr = global::Nothing.Value;
        public dynamic ims = global::Nothing.Value;
        public int Iterations;
        public static void SetEntityColorForSelection(global::devDept.Velsadex.DrawParams data) { }
        public static void SetSelectionColorForSelection(global::devDept.Velsadex.DrawParams data) { }
        public dynamic ins = global::Nothing.Value;
        public double GetNormalLength() {  return default(double); }
        public Entity(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) {  }
        public dynamic triNormAdjacence = global::Nothing.Value;
        public void SetVertexEdgeFaceSelectionStatus(object permanent) { }
        public void setEdgeSelectStateInDisabledEntity(object permanent) { }
        public void setVertexSelectStateInDisabledEntity(object permanent) { }
        public global::devDept.Geometry.Point3D _lowestPoint;
        public global::devDept.Geometry.Point3D _highestPoint;
        public void AddLineOfIntersectionSafe(global::devDept.Velsadex.Entities.Solid3D.Edge newEdge, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Solid3D.Edge> loi, object linearTolerance) { }
        public bool isInFrustum;
        public void BuildSectionMeshes(global::devDept.Velsadex.Legend p0) { }
        public global::devDept.Geometry.Point3D GetCentroid(global::devDept.Geometry.Point3D[] tri3d) {  return default(global::devDept.Geometry.Point3D); }
        public void AppendTriangle(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> newVertices, global::System.Collections.Generic.List<global::devDept.Geometry.IndexTriangle> newTriangles, ref int addedVertices, int[] pendingConnectivity, global::devDept.Geometry.IndexTriangle tri, global::devDept.Geometry.Point3D[] tri3d) { }
        public dynamic edges = global::Nothing.Value;
        public void DrawRestraints(object renderContext, global::devDept.Graphics.EntityGraphicsData overlayGraphicsA, global::devDept.Graphics.EntityGraphicsData overlayGraphicsD, global::devDept.Graphics.EntityGraphicsData overlayGraphicsE) { }
        public void DrawLoads(object renderContext, global::devDept.Graphics.EntityGraphicsData hoverGraphics, global::devDept.Graphics.EntityGraphicsData dimGraphics) { }
        public void DrawLoadsPress(object renderContext, global::devDept.Graphics.EntityGraphicsData hoverGraphics) { }
        public void DrawPunctualForce(object renderContext, global::devDept.Graphics.EntityGraphicsData hoverGraphics) { }
        public void DrawJoints(object renderContext, global::devDept.Graphics.EntityGraphicsData overlayGraphicsB, global::devDept.Graphics.EntityGraphicsData overlayGraphicsC) { }
        public void DrawDirection(global::devDept.Velsadex.DrawDirectionParams p0) { }
        public void DrawVertices(global::devDept.Velsadex.DrawParams gfxParams) { }
        public dynamic hiddenInViewport = global::Nothing.Value;
        public bool IsSupportedByOrderIndependentTransparency() {  return default(bool); }
        public global::devDept.Graphics.shaderPrimitiveType GetDrawingMode() {  return default(global::devDept.Graphics.shaderPrimitiveType); }
        public static int IndexOfNoReverse(global::devDept.Velsadex.Entities.Solid3D.Edge ne, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Solid3D.Edge> newEdges, double min) {  return default(int); }
        public static void FinalizeTopology(global::devDept.Geometry.Point3D[] vertices, global::devDept.Velsadex.Entities.Solid3D.Edge[] edges, global::devDept.Velsadex.Entities.Solid3D.Face[] faces, global::devDept.Velsadex.Entities.Solid3D.Face[][] inners, bool p4) { }
        public global::devDept.Velsadex.Entities.Solid3D.Edge[] SplitEdge(global::devDept.Velsadex.Entities.Solid3D.Edge remainingEdge, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> newVertices, global::System.Collections.Generic.List<int> p2) {  return default(global::devDept.Velsadex.Entities.Solid3D.Edge[]); }
        public void AddUnsplitFace(int aFaceIndex, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Solid3D.Face> newFaces, global::System.Collections.Generic.Dictionary<int, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve>> aAllCurvesByFace, bool p3, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> newVertices, global::System.Collections.Generic.Dictionary<int, int> aTmpConvertVertices, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Solid3D.Edge> newEdges, global::System.Collections.Generic.Dictionary<int, int> aEdgeSplittedVertices, bool p8) { }
        public dynamic GetDrawingModeWireframe() {  return global::Nothing.Value; }
        public void DrawWireframeSelected(global::devDept.Velsadex.DrawParams gfxParams) { }
        public dynamic cachedBoxWithTransf = global::Nothing.Value;
        public void DrawFast(global::devDept.Velsadex.DrawParams gfx) { }
        public void DrawFast(global::devDept.Velsadex.RenderParams renderParams) { }
        public void DrawFlatFast(global::devDept.Velsadex.DrawParams gfx) { }
        public bool iys(global::devDept.Velsadex.Entities.Solid3D.OrientedEdge uneEdge, int index, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Solid3D.Edge> edgesNew, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Solid3D.Edge> edgesSplit, global::System.Collections.Generic.List<int> curves, global::System.Collections.Generic.Dictionary<int, int> dTrimmedSplit, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> vNew, global::System.Collections.Generic.Dictionary<int, int> newToSplit, global::devDept.Velsadex.Entities.Surface p8, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Solid3D.OrientedEdge> oLoop, int j, int s) {  return default(bool); }
        public void RenderFast(global::devDept.Velsadex.RenderParams renderParams) { }
        public void DrawHiddenLinesMaterialFast(global::devDept.Velsadex.RenderParams p0) { }
        public void DrawHiddenLinesFast(global::devDept.Velsadex.RenderParams renderParams) { }
        public dynamic GetPrimitiveType() {  return global::Nothing.Value; }
        public int[,] graphData;
        public global::devDept.Velsadex.Entities.ICurve[] iys(global::devDept.Velsadex.Entities.Solid3D.Face p0, global::devDept.Velsadex.Entities.Solid3D.Edge[] edgeArray) {  return default(global::devDept.Velsadex.Entities.ICurve[]); }
        public void WriteUsemtl(int usemtlCount, global::System.IO.TextWriter outFile, global::System.IO.TextWriter mtlFile, global::devDept.Velsadex.Translators.LayerListWithMapping faceLayer) { }
        public void WriteUsemtl(object materialName, global::System.IO.TextWriter outFile) { }
        public bool UsesShadedIsocurves() {  return default(bool); }
        public void DrawIsocurvesForFlat(global::devDept.Velsadex.DrawParams gfxParams) { }
        public dynamic edgeGraphData = global::Nothing.Value;
        public void AddVerticesToXElement(global::System.Xml.Linq.XElement eVertices) { }
        public global::devDept.Geometry.Point3D Min;
        public global::devDept.Geometry.Point3D Max;
        public void UpdateBoundingBoxSphere() { }
        public static dynamic GetTextureByChar(int p0) {  return global::Nothing.Value; }
        public bool ShowIndices;
        public void DrawOnScreenWireframe(global::devDept.Velsadex.DrawOnScreenParams wireParams) { }
        public void DrawOnScreen(global::devDept.Velsadex.DrawOnScreenParams screenParams) { }
        public global::devDept.Geometry.Point3D StartPoint { get; set; }
        public global::devDept.Geometry.Point3D EndPoint { get; set; }
        public bool IsClosed { get; set; }
        public void Project(global::devDept.Geometry.Point3D pt, out double firstParam) { firstParam = default(double); }
        public void Reverse() { }
        public int Length() {  return default(int); }
        public dynamic StartTangent { get; set; } = global::Nothing.Value;
        public dynamic Domain { get; set; } = global::Nothing.Value;
        public void ClearEdgesSelectionForAllInstances() { }
        public void ClearVerticesSelectionForAllInstances() { }
        public Entity() {  }
        public global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> GetFaceSelectionItems() {  return default(global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems>); }
        public void Regen(double num6) { }
        public void DrawForSelection<T>(global::devDept.Velsadex.ViewportLayout.DrawForSelectionParams<T> a, global::devDept.Velsadex.drawForSelectionCallback<T> d) where T : Entity { }
        public void SetLineWeight(global::devDept.Graphics.RenderContextBase renderContext, float lineWeight) { }
        public void Translate(double p0, double p1, double p2) { }
        public void DrawHiddenLinesMaterial(global::devDept.Velsadex.DrawParams gfxParams) { }
        internal void Draw<T>(T args, global::devDept.Velsadex.drawCallback<T> callback) { }
        internal void Draw(global::devDept.Velsadex.ViewportLayout.SilhouetteArgs args, object drawSilhouettes) { }
        public void SetLineWeightForSilhouettes(global::devDept.Velsadex.DrawParams gfxParams) { }
        public void DrawSilhouettes(global::devDept.Velsadex.DrawParams gfxParams) { }
        public void SetLineWeightForEdges(global::devDept.Velsadex.DrawParams gfxParams) { }
        public Entity(Entity another) { }
        public Entity(entityNatureType nature) { entityNature = nature; }
        public EntityList EntityList;
        public virtual bool IsAnyInstanceSelected() { return false; }
        public virtual bool GetSelection(global::System.Collections.Generic.Stack<BlockReference> parents) { return false; }
        public virtual global::System.Collections.Generic.IList<HitTriangle> FindClosestTriangle(Transformation t, Segment3D segment) { return new global::System.Collections.Generic.List<HitTriangle>(); }
        public SelectionInfoItem ilu(global::System.Collections.Generic.Stack<BlockReference> parents) { return default(SelectionInfoItem); }
        public bool ilu(object filter) { return true; }
        public void FindClosestTriangle(Transformation transformation, Segment3D segment, Point3D[] vertices, global::System.Collections.Generic.IList<IndexTriangle> triangles, int p4, int p5, int p6, global::System.Collections.Generic.List<HitTriangle> closest) { }
        public void FindClosestTriangle(global::devDept.Geometry.Transformation transf, global::devDept.Geometry.Segment3D seg, global::devDept.Geometry.Point3D[] v_, global::devDept.Geometry.IndexTriangle[] triangleIndices, int p4, int p5, int p6, global::System.Collections.Generic.SortedList<double, global::devDept.Velsadex.Entities.HitTriangle> closest) { }
        protected bool ThroughTriangle(FrustumParams data, global::System.Collections.Generic.IList<Point3D> vertices, global::System.Collections.Generic.IList<IndexTriangle> triangles) { return false; }
        public bool ThroughTriangle(global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.IndexTriangle[] triangleIndices, global::devDept.Velsadex.ScreenPolygonParams data) {  return default(bool); }
        public dynamic colorMaterialType = global::Nothing.Value;
        public int[,] edgesWithoutDuplicates;
        public Entity(global::devDept.Velsadex.Entities.FemMesh another) {  }
        public Entity(global::devDept.Velsadex.Entities.Solid3D another) {  }
        public Entity(global::devDept.Velsadex.Entities.Mesh another) {  }
        public dynamic ConvertToSurfaces(int p0) {  return global::Nothing.Value; }
        public global::System.Collections.Generic.List<global::System.Collections.Generic.KeyValuePair<short, object>> XData { get; set; }
    }

    public partial class EntityList : List<Entity>
    {
        public dynamic blockReferences = global::Nothing.Value;
        public global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> GetItems() {  return default(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity>); }
        public global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> GetEntityList() {  return default(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity>); }
        public global::devDept.Geometry.Transformation CurrentTransformation;
        public double jgi;
        public global::devDept.Velsadex.ViewportLayout viewportLayout;
        public global::devDept.Geometry.Point3D jgk;
        public global::devDept.Geometry.Point3D jgl;
        public global::System.Collections.Generic.IList<T> GetEntities<T>() {  return default(global::System.Collections.Generic.IList<T>); }
        public global::devDept.Geometry.Transformation GetStackTransformation(object parents) {  return default(global::devDept.Geometry.Transformation); }
        public static bool ParallelActive;
        /// <summary>
        /// This AddRange hides List's own only for a List of Entity argument and adds nothing, so
        /// the list is left unchanged, while other sequence types still reach List.AddRange and are
        /// added.
        /// </summary>
        public void AddRange(global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Entity> clonedEntities) { }
        public void UpdateBoundingBox() { }
        public void SelectAll() { }
        public void InvertSelection() { }
        public void CutSelection() { }
        public void CopySelection() { }
        public void Paste() { }
        public void DeleteSelected() { }
        public static bool ParallelMode;
        public dynamic Clear = global::Nothing.Value;
        public global::devDept.Velsadex.ViewportLayout AssociatedUnit;
        public void Initialize(global::devDept.Velsadex.Entities.EntityList entityCache) { }
        /// <summary>
        /// This RemoveAt hides List's own and removes nothing when called through an EntityList
        /// reference, unlike List.RemoveAt, which removes the item and throws for an index out of
        /// range.
        /// </summary>
        public void RemoveAt(int n) { }
        public void Regen() { }
        public void RegenList(global::devDept.Velsadex.Entities.BlockReference ret) { }
        public static bool InParallelLoop;
        public void Dispose() { }
        public void Compile(global::devDept.Graphics.RenderContextBase rc) { }
        public void SetCurrent(object p0, bool p1) { }
        public dynamic Parents = global::Nothing.Value;
        public void ParentIsFrozen(global::devDept.Velsadex.ViewportLayout p0) { }
        public void Add(global::devDept.Velsadex.Entities.Region region, int layer, global::System.Drawing.Color p2) { }
        public void Add(global::devDept.Velsadex.Entities.Text text, int layer, global::System.Drawing.Color p2) { }
        public void Add(global::devDept.Velsadex.Entities.TrimCurve trimCurve, int layer, global::System.Drawing.Color magenta) { }
        public void Add(global::devDept.Velsadex.Entities.Text text2, int layer) { }
        public static bool parentIsFrozen;
        public void Regenerate(object count) { }
        public void SetDocument(global::devDept.Velsadex.ViewportLayout p0) { }
        public bool autoRegenGroups;
        public dynamic Regenerated() {  return global::Nothing.Value; }
        public dynamic baseList = global::Nothing.Value;
        public dynamic CurrentBlockReference = global::Nothing.Value;
        public MulticolorDrawData MulticolorData;
        public global::devDept.Geometry.Point3D BoxMin;
        public global::devDept.Geometry.Point3D BoxMax;
        public global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity> GetVisibleRegenList() {  return default(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.Entity>); }
        public dynamic BoxSize = global::Nothing.Value;
        public global::System.Collections.Generic.IList<Entity> GetEntities() { return this; }
        public static void ReplaceBlockNames(global::System.Collections.Generic.Dictionary<string, string> layersLabelNameTable, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Entity> entities, ref global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.Block> blocks) { }
        public static void ReplaceBlockNames(global::System.Collections.Generic.Dictionary<string, string> blockNameMap, global::devDept.Velsadex.Entities.Entity[] entities, ref global::System.Collections.Generic.Dictionary<string, global::devDept.Velsadex.Block> renamedBlocks) { }
        public static void AdjustBlockReferenceBockNames(global::System.Collections.Generic.Dictionary<string, string> blockNameMap, global::devDept.Velsadex.Entities.Entity[] value) { }
    }

    public partial class FastPointCloud : Entity
    {
        public FastPointCloud() { }
        public FastPointCloud(float[] p0) {  }
        public FastPointCloud(float[] p0, byte[] p1) {  }
    }

    public partial interface ICurve
    {
        global::devDept.Geometry.Point3D StartPoint { get; set; }
        global::devDept.Geometry.Point3D EndPoint { get; set; }
        global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double p0, double p1, global::devDept.Geometry.Vector3D p2, global::devDept.Geometry.Point3D p3);
        bool IsClosed { get; set; }
        global::devDept.Geometry.Interval Domain { get; set; }
        global::devDept.Geometry.Point3D PointAt(double t);
        global::devDept.Geometry.Vector3D TangentAt(double p0);
        global::devDept.Velsadex.Entities.ICurve[] GetIndividualCurves();
        void Reverse();
        global::devDept.Geometry.Vector3D StartTangent { get; set; }
        int EdgeIndex { get; set; }
        double Length();
        void ClosestPointTo(global::devDept.Geometry.Point3D p0, out double closest_pnt_point);
        bool SubCurve(double p0, double p1, out global::devDept.Velsadex.Entities.ICurve geom);
        bool SubCurve(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Point3D p1, out global::devDept.Velsadex.Entities.ICurve tempCurve);
        void Project(object startPoint, out double knots);
        void SplitBy(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> sames3DT, out global::devDept.Velsadex.Entities.ICurve[] curves3);
        bool FromBooleanIntersection { get; set; }
        global::devDept.Velsadex.Entities.Curve GetNurbsForm();
        bool IsPlanar(double linTol, out global::devDept.Geometry.Plane pln);
        dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D p0);
        global::devDept.Geometry.Vector3D EndTangent { get; set; }
        bool IsInPlane(global::devDept.Geometry.Plane plane, double p1);
        bool IsPoint { get; set; }
        global::devDept.Velsadex.Entities.Surface[] SweepAsSurface(global::devDept.Velsadex.Entities.ICurve railCurve, double tolerance, global::devDept.Geometry.sweepMethodType sweepMethod);
        global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double startAngle, double num1, global::devDept.Geometry.Point3D startPoint, global::devDept.Geometry.Point3D endPoint);
        global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D v, double chordTol, global::devDept.Velsadex.Entities.Mesh.natureType smooth);
        global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(object p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth);
        global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth);
        dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D v, int taperAngle, double chordTol);
    }

    public partial interface IEntity
    {
        bool Visible { get; set; }
        int LayerIndex { get; set; }
        float LineWeight { get; set; }
        global::devDept.Velsadex.Entities.colorMethodType LineWeightMethod { get; set; }
        colorMethodType ColorMethod { get; set; }
        global::System.Drawing.Color Color { get; set; }
        global::devDept.Velsadex.Entities.colorMethodType LineTypeMethod { get; set; }
        string LineTypeName { get; set; }
        float LineTypeScale { get; set; }
        global::System.Collections.Generic.List<global::System.Collections.Generic.KeyValuePair<short, object>> XData { get; set; }
    }

    public partial interface IFace
    {
        global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.HitTriangle> FindClosestTriangle(global::devDept.Geometry.Transformation t, global::devDept.Geometry.Segment3D pc);
    }

    public partial interface IFaceSelectable : ISelectableItem
    {
        bool IsAnyFaceSelected();
        selectionFilterType SelectionMode { get; set; }
        void ClearFacesSelectionForAllInstances();
        bool GetSelection(global::System.Collections.Generic.Stack<global::devDept.Velsadex.Entities.BlockReference> parents);
    }

    public partial interface ISelectableEntity : ISelectableItem
    {
    }

    public partial class Joint : Entity
    {
        public dynamic Vertices = global::Nothing.Value;
        public dynamic Triangles = global::Nothing.Value;
    }

    public partial class KnotVectorExtender
    {
        public static bool IsValid(double[] knotsU, int degreeU) {  return default(bool); }
        public static void Scale(double[] xKnot, double p1) { }
        public static void Offset(double[] xKnot2, object p1) { }
    }

    public partial class Leader : Entity
    {
        public Leader() { }
        public dynamic Vertices = global::Nothing.Value;
        public void Regen(int p0) { }
        public dynamic Plane = global::Nothing.Value;
        public object Arrowhead;
        public dynamic Scale = global::Nothing.Value;
        public dynamic ArrowheadSize = global::Nothing.Value;
        public Leader(global::devDept.Geometry.Plane cmPlane, global::devDept.Geometry.Point3D[] p1, object hasHookLine, object type, object dimasz, object dimscale) {  }
        public bool ShowArrowHead;
    }

    public partial class Line : Entity, ICurve
    {
        public Line() { }
        public Line(int p0, int p1, int p2, double width, int p4, int p5) {  }
        public Line(double width, int p1, int p2, double p3, double depth, int p5) {  }
        public Line(double width, double depth, int p2, int p3, double p4, int p5) {  }
        public Line(int p0, double depth, int p2, int p3, int p4, int p5) {  }
        public Line(int p0, int p1, int p2, int p3, int p4, double height) {  }
        public Line(int p0, double depth, int p2, int p3, double p4, double height) {  }
        public Line(double width, double depth, int p2, double p3, double p4, double height) {  }
        public Line(double width, int p1, int p2, double p3, int p4, double height) {  }
        public Line(int p0, int p1, double height, double width, int p4, double p5) {  }
        public Line(double width, int p1, double height, double p3, double depth, double p5) {  }
        public Line(double width, double depth, double height, int p3, double p4, double p5) {  }
        public Line(int p0, double depth, double height, int p3, int p4, double p5) {  }
        public dynamic __na8980738c67fc0ecfd0969ad() {  return global::Nothing.Value; }
        public dynamic Vertices = global::Nothing.Value;
        public global::devDept.Geometry.Point3D StartPoint { get; set; }
        public dynamic Direction = global::Nothing.Value;
        public global::devDept.Geometry.Point3D EndPoint { get; set; }
        public double Length() {  return default(double); }
        public global::devDept.Geometry.Point3D[] GetPointsByLength(double chordalError) {  return default(global::devDept.Geometry.Point3D[]); }
        public global::devDept.Velsadex.Entities.Curve GetNurbsForm() {  return default(global::devDept.Velsadex.Entities.Curve); }
        public global::devDept.Geometry.Vector3D StartTangent { get; set; }
        public global::devDept.Geometry.Vector3D Tangent;
        public global::devDept.Geometry.Vector3D TangentAt(double p0) {  return default(global::devDept.Geometry.Vector3D); }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double p0, double p1, global::devDept.Geometry.Vector3D p2, global::devDept.Geometry.Point3D p3) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        global::devDept.Geometry.Interval global::devDept.Velsadex.Entities.ICurve.Domain { get { return default(global::devDept.Geometry.Interval); } set { } }
        public global::devDept.Geometry.Point3D PointAt(double t) {  return default(global::devDept.Geometry.Point3D); }
        public global::devDept.Velsadex.Entities.ICurve[] GetIndividualCurves() {  return default(global::devDept.Velsadex.Entities.ICurve[]); }
        public int EdgeIndex { get; set; }
        public void ClosestPointTo(global::devDept.Geometry.Point3D p0, out double closest_pnt_point) { closest_pnt_point = default(double); }
        public bool SubCurve(double p0, double p1, out global::devDept.Velsadex.Entities.ICurve geom) { geom = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public void Project(object startPoint, out double knots) { knots = default(double); }
        public void SplitBy(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> sames3DT, out global::devDept.Velsadex.Entities.ICurve[] curves3) { curves3 = default(global::devDept.Velsadex.Entities.ICurve[]); }
        public bool FromBooleanIntersection { get; set; }
        public bool IsPlanar(double linTol, out global::devDept.Geometry.Plane pln) { pln = default(global::devDept.Geometry.Plane); return default(bool); }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D p0) {  return global::Nothing.Value; }
        public global::devDept.Geometry.Vector3D EndTangent { get; set; }
        public bool IsInPlane(global::devDept.Geometry.Plane plane, double p1) {  return default(bool); }
        public bool IsPoint { get; set; }
        public global::devDept.Velsadex.Entities.Surface[] SweepAsSurface(global::devDept.Velsadex.Entities.ICurve railCurve, double tolerance, global::devDept.Geometry.sweepMethodType sweepMethod) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public bool SubCurve(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Point3D p1, out global::devDept.Velsadex.Entities.ICurve tempCurve) { tempCurve = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double startAngle, double num1, global::devDept.Geometry.Point3D startPoint, global::devDept.Geometry.Point3D endPoint) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(object p0, int p1, object plain) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D p0, int p1, object plain) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D v, double chordTol, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(object p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D v, int taperAngle, double chordTol) {  return global::Nothing.Value; }
    }

    public partial class LinearDim : Dimension
    {
        public LinearDim() { }
        public dynamic TextOverride = global::Nothing.Value;
        public dynamic ExtLineOffset = global::Nothing.Value;
        public dynamic ExtLineExt = global::Nothing.Value;
        public bool ShowExtLine1;
        public bool ShowExtLine2;
        public object LeftArrowhead;
        public object RightArrowhead;
        public dynamic UpperValue = global::Nothing.Value;
        public dynamic LowerValue = global::Nothing.Value;
        public dynamic Vertices = global::Nothing.Value;
        public void Regen(global::devDept.Velsadex.RegenParams p0) { }
        public dynamic Plane = global::Nothing.Value;
        public global::devDept.Geometry.Point3D ExtLine2;
        public global::devDept.Geometry.Point3D DimLinePosition;
        public LinearDim(global::devDept.Geometry.Plane plane, global::devDept.Geometry.Point3D x1Pt, global::devDept.Geometry.Point3D x2Pt, global::devDept.Geometry.Point3D arcOfsetPnt, object dimtxt) {  }
        public dynamic LinearScale = global::Nothing.Value;
        public dynamic ToleranceMode = global::Nothing.Value;
    }

    public partial class LinearPath : Entity, ICurve
    {
        public LinearPath() { }
        public LinearPath(global::devDept.Geometry.Point3D[] points) {  }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double p0, double p1, global::devDept.Geometry.Vector3D p2, global::devDept.Geometry.Point3D p3) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        global::devDept.Geometry.Interval global::devDept.Velsadex.Entities.ICurve.Domain { get { return default(global::devDept.Geometry.Interval); } set { } }
        public global::devDept.Geometry.Point3D PointAt(double t) {  return default(global::devDept.Geometry.Point3D); }
        public global::devDept.Geometry.Vector3D TangentAt(double p0) {  return default(global::devDept.Geometry.Vector3D); }
        public global::devDept.Velsadex.Entities.ICurve[] GetIndividualCurves() {  return default(global::devDept.Velsadex.Entities.ICurve[]); }
        global::devDept.Geometry.Vector3D global::devDept.Velsadex.Entities.ICurve.StartTangent { get { return default(global::devDept.Geometry.Vector3D); } set { } }
        public int EdgeIndex { get; set; }
        double global::devDept.Velsadex.Entities.ICurve.Length() {  return default(double); }
        public void ClosestPointTo(global::devDept.Geometry.Point3D p0, out double closest_pnt_point) { closest_pnt_point = default(double); }
        public bool SubCurve(double p0, double p1, out global::devDept.Velsadex.Entities.ICurve geom) { geom = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public void Project(object startPoint, out double knots) { knots = default(double); }
        public void SplitBy(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> sames3DT, out global::devDept.Velsadex.Entities.ICurve[] curves3) { curves3 = default(global::devDept.Velsadex.Entities.ICurve[]); }
        public bool FromBooleanIntersection { get; set; }
        public global::devDept.Velsadex.Entities.Curve GetNurbsForm() {  return default(global::devDept.Velsadex.Entities.Curve); }
        public bool IsPlanar(double linTol, out global::devDept.Geometry.Plane pln) { pln = default(global::devDept.Geometry.Plane); return default(bool); }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D p0) {  return global::Nothing.Value; }
        public global::devDept.Geometry.Vector3D EndTangent { get; set; }
        public bool IsInPlane(global::devDept.Geometry.Plane plane, double p1) {  return default(bool); }
        public bool IsPoint { get; set; }
        public global::devDept.Velsadex.Entities.Surface[] SweepAsSurface(global::devDept.Velsadex.Entities.ICurve railCurve, double tolerance, global::devDept.Geometry.sweepMethodType sweepMethod) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public bool SubCurve(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Point3D p1, out global::devDept.Velsadex.Entities.ICurve tempCurve) { tempCurve = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double startAngle, double num1, global::devDept.Geometry.Point3D startPoint, global::devDept.Geometry.Point3D endPoint) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public double GlobalWidth;
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D v, double chordTol, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(object p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public LinearPath(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> controlPoints) {  }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D v, int taperAngle, double chordTol) {  return global::Nothing.Value; }
    }

    public partial class MulticolorDrawData
    {
        public Action<Color> FrontColorSetter;
        public void SetFrontAmbientAndDiffuseShader(Color color) { }
        public dynamic BackColorSetter = global::Nothing.Value;
    }

    public partial class MultilineText : Entity
    {
        public MultilineText() { }
        public MultilineText(global::devDept.Geometry.Plane p, global::devDept.Geometry.Point3D loc, string p2, object width, double textHeight, double lineSpacing, object alignment, string styleName) {  }
        public string Contents;
        public double[] WidthFactors;
        public string TextString;
        public string Style;
        public double LineSpaceDistance;
        public double Height;
        public dynamic Width = global::Nothing.Value;
        public dynamic Alignment = global::Nothing.Value;
    }

    public partial class OrdinateDim : Dimension
    {
        public OrdinateDim() { }
        public dynamic IsVertical = global::Nothing.Value;
        public string TextOverride;
        public dynamic ExtLineOffset = global::Nothing.Value;
        public dynamic Plane = global::Nothing.Value;
        public dynamic Vertices = global::Nothing.Value;
        public void Regen(int p0) { }
        public global::devDept.Geometry.Point3D Origin;
        public global::devDept.Geometry.Point3D LeaderEndPoint;
        public global::devDept.Geometry.Point3D DefiningPoint;
        public global::devDept.Geometry.Point3D DimLinePosition;
        public OrdinateDim(global::devDept.Geometry.Plane refPlane, global::devDept.Geometry.Point3D defPoint, global::devDept.Geometry.Point3D textPos, object usingXAxis, object dimtxt) {  }
        public dynamic LinearScale = global::Nothing.Value;
    }

    public partial class ParametricSplineCurve : IgesEntity
    {
        public ParametricSplineCurve() { }
        public ParametricSplineCurve(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
    }

    public partial class Picture : Entity
    {
        public Picture() { }
        public Picture(global::devDept.Geometry.Plane plane, global::devDept.Geometry.Point3D origin, object length, object p3, global::System.Drawing.Image image) {  }
        public bool Lighted;
        public global::System.Drawing.Bitmap Image;
        public dynamic Plane = global::Nothing.Value;
        public dynamic Width = global::Nothing.Value;
        public dynamic Height = global::Nothing.Value;
    }

    public partial class PlanarSurface : Surface
    {
        public dynamic Plane = global::Nothing.Value;
    }

    public partial class Point : Entity, ICurve
    {
        public Point() { }
        public Point(global::devDept.Geometry.Point4D p0) {  }
        public Point(global::devDept.Geometry.Point3D p0) {  }
        public Point(double p0, double p1, double p2, float p3) {  }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double p0, double p1, global::devDept.Geometry.Vector3D p2, global::devDept.Geometry.Point3D p3) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        global::devDept.Geometry.Interval global::devDept.Velsadex.Entities.ICurve.Domain { get { return default(global::devDept.Geometry.Interval); } set { } }
        public global::devDept.Geometry.Point3D PointAt(double t) {  return default(global::devDept.Geometry.Point3D); }
        public global::devDept.Geometry.Vector3D TangentAt(double p0) {  return default(global::devDept.Geometry.Vector3D); }
        public global::devDept.Velsadex.Entities.ICurve[] GetIndividualCurves() {  return default(global::devDept.Velsadex.Entities.ICurve[]); }
        global::devDept.Geometry.Vector3D global::devDept.Velsadex.Entities.ICurve.StartTangent { get { return default(global::devDept.Geometry.Vector3D); } set { } }
        public int EdgeIndex { get; set; }
        double global::devDept.Velsadex.Entities.ICurve.Length() {  return default(double); }
        public void ClosestPointTo(global::devDept.Geometry.Point3D p0, out double closest_pnt_point) { closest_pnt_point = default(double); }
        public bool SubCurve(double p0, double p1, out global::devDept.Velsadex.Entities.ICurve geom) { geom = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public void Project(object startPoint, out double knots) { knots = default(double); }
        public void SplitBy(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> sames3DT, out global::devDept.Velsadex.Entities.ICurve[] curves3) { curves3 = default(global::devDept.Velsadex.Entities.ICurve[]); }
        public bool FromBooleanIntersection { get; set; }
        public global::devDept.Velsadex.Entities.Curve GetNurbsForm() {  return default(global::devDept.Velsadex.Entities.Curve); }
        public bool IsPlanar(double linTol, out global::devDept.Geometry.Plane pln) { pln = default(global::devDept.Geometry.Plane); return default(bool); }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D p0) {  return global::Nothing.Value; }
        public global::devDept.Geometry.Vector3D EndTangent { get; set; }
        public bool IsInPlane(global::devDept.Geometry.Plane plane, double p1) {  return default(bool); }
        public bool IsPoint { get; set; }
        public global::devDept.Velsadex.Entities.Surface[] SweepAsSurface(global::devDept.Velsadex.Entities.ICurve railCurve, double tolerance, global::devDept.Geometry.sweepMethodType sweepMethod) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double startAngle, double num1, global::devDept.Geometry.Point3D startPoint, global::devDept.Geometry.Point3D endPoint) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public bool SubCurve(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Point3D p1, out global::devDept.Velsadex.Entities.ICurve tempCurve) { tempCurve = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D v, double chordTol, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(object p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public Point(double p0, double p1, double p2) {  }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D v, int taperAngle, double chordTol) {  return global::Nothing.Value; }
    }

    public partial class Point2 : IgesEntity
    {
        public Point2() { }
        public Point2(global::devDept.Geometry.Point3D origin, object byEntity, int p2, global::System.Drawing.Color black) {  }
        public global::devDept.Geometry.Point3D bga() {  return default(global::devDept.Geometry.Point3D); }
        public Point2(global::devDept.Geometry.Point3D origin) {  }
        public dynamic GetPoint() {  return global::Nothing.Value; }
        public Point2(int nDirEntry, int nStrings, int nParent, int nColor, bool independent, bool blank, int nResponsive) {  }
    }

    public partial class PointCloud : Entity
    {
        public global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> Vertices = new global::System.Collections.Generic.List<global::devDept.Geometry.Point3D>();
        public global::devDept.Velsadex.Entities.PointCloud.natureType Nature;
        public enum natureType
        {
            None,
            Colored,
        }
    }

    public partial class PointCloudReader
    {
        public void Open(global::System.IO.Stream stream, ref bool firstExecution) { }
        public void GetPointCount(out long totalpointrecordscount) { totalpointrecordscount = default(long); }
        public int ReadNextPoint() {  return default(int); }
        public void GetPoint(double[] pointDestination) { }
        public dynamic CurrentPoint = global::Nothing.Value;
        public dynamic GetCurrentPoint() {  return global::Nothing.Value; }
        public string GetError() {  return default(string); }
        public string GetWarning() {  return default(string); }
    }

    public partial class PointTangent
    {
    }

    public partial class RadialDim : Dimension
    {
        public RadialDim() { }
        public dynamic CenterMarkSize = global::Nothing.Value;
        public string TextOverride;
        public object Arrowhead;
        public dynamic Vertices = global::Nothing.Value;
        public void Regen(global::devDept.Velsadex.RegenParams p0) { }
        public dynamic Plane = global::Nothing.Value;
        public global::devDept.Geometry.Point3D DimLinePosition;
        public double Distance;
        public RadialDim(global::devDept.Velsadex.Entities.Circle p0, global::devDept.Geometry.Point3D textPosPoint, object dimtxt) {  }
        public dynamic LinearScale = global::Nothing.Value;
        public bool ShowCenterMark;
        public bool TrimLeader;
    }

    public partial class Region : Entity
    {
        public Region() { }
        public Region(global::devDept.Velsadex.Entities.ICurve[] p1, global::devDept.Geometry.Plane p, bool p2) {  }
        public Region(global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> list, global::devDept.Geometry.Plane xY, bool p2) {  }
        public Region(global::devDept.Velsadex.Entities.HexagonalCompositeCurve p0, global::devDept.Geometry.Plane xY, bool p2) {  }
        public global::devDept.Velsadex.Entities.Surface ConvertToSurface() {  return default(global::devDept.Velsadex.Entities.Surface); }
        public global::System.Collections.Generic.List<ICurve> ContourList = new global::System.Collections.Generic.List<ICurve>();
        public void Regen(double p0) { }
        public dynamic BoxMin = global::Nothing.Value;
        public void Translate(global::devDept.Geometry.Vector3D p0) { }
        public void Translate(double p0, double p1, double p2) { }
        public dynamic BoxSize = global::Nothing.Value;
        public dynamic BoxMax = global::Nothing.Value;
        public Region(global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> p0) {  }
        public Region(global::devDept.Velsadex.Entities.Circle cOutExt) {  }
        public void RemoveShelledContours(out global::devDept.Velsadex.Entities.ICurve outerContour, out global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.ICurve> innerContours) { outerContour = default(global::devDept.Velsadex.Entities.ICurve); innerContours = default(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.ICurve>); }
        public Plane Plane;
        public global::devDept.Velsadex.Entities.Solid ExtrudeAsSolid(global::devDept.Geometry.Vector3D amount, double tolerance) {  return default(global::devDept.Velsadex.Entities.Solid); }
        public global::devDept.Velsadex.Entities.Mesh ExtrudeAsMesh(global::devDept.Geometry.Vector3D amount, double tolerance, global::devDept.Velsadex.Entities.Mesh.natureType meshNature) {  return default(global::devDept.Velsadex.Entities.Mesh); }
        public global::devDept.Velsadex.Entities.Solid3D ExtrudeAsSolid3D(global::devDept.Geometry.Interval amount, double angleInRadians, double tolerance) {  return default(global::devDept.Velsadex.Entities.Solid3D); }
        public global::devDept.Velsadex.Entities.Solid3D ExtrudeAsSolid3D(double amount, int p1, double tolerance) {  return default(global::devDept.Velsadex.Entities.Solid3D); }
        public global::devDept.Velsadex.Entities.Solid3D ExtrudeAsSolid3D(global::devDept.Geometry.Interval amount, int p1, double tolerance) {  return default(global::devDept.Velsadex.Entities.Solid3D); }
        public global::devDept.Velsadex.Entities.Solid3D RevolveAsSolid3D(int p0, double angle, global::devDept.Geometry.Vector3D axis, global::devDept.Geometry.Point3D center, double p4) {  return default(global::devDept.Velsadex.Entities.Solid3D); }
        public global::devDept.Velsadex.Entities.Solid3D RevolveAsSolid3D(double startAngle, double deltaAngle, global::devDept.Geometry.Vector3D axis, global::devDept.Geometry.Point3D center, double p4) {  return default(global::devDept.Velsadex.Entities.Solid3D); }
        public bool IsPointOnContour(global::devDept.Geometry.Point3D p0, dynamic p1) {  return default(bool); }
        public global::devDept.Velsadex.Entities.Solid3D ExtrudeAsSolid3D(global::devDept.Geometry.Vector3D p0, double angleInRadians, double tolerance) {  return default(global::devDept.Velsadex.Entities.Solid3D); }
        public Region(global::devDept.Velsadex.Entities.ICurve outer, global::devDept.Geometry.Plane pln) {  }
        public Region(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.ICurve> contours, global::devDept.Geometry.Plane pln) {  }
        public Region(global::System.Runtime.Serialization.SerializationInfo info, global::System.Runtime.Serialization.StreamingContext context) {  }
        public global::devDept.Geometry.IndexTriangle[] Triangles;
        public global::devDept.Geometry.IndexLine[] Edges;
        public Region(global::devDept.Velsadex.Entities.ICurve p0) {  }
        public Region(global::devDept.Velsadex.Entities.Region another) { }
        public Region(global::devDept.Velsadex.Entities.ICurve outer, global::devDept.Geometry.Plane pln, bool sortAndOrient) { }
        public Region(params global::devDept.Velsadex.Entities.ICurve[] contours) { }
        public Region(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.ICurve> contours) { }
        public Region(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.ICurve> contours, global::devDept.Geometry.Plane pln, bool sortAndOrient) { }
    }

    public partial class RevolvedSurface : Surface
    {
        public global::devDept.Geometry.Point2D Center;
        public global::devDept.Geometry.Point2D Axis;
        public dynamic SeamPlane = global::Nothing.Value;
        public global::devDept.Velsadex.Entities.Entity Generatrix;
    }

    public partial class Solid : Entity
    {
        public static global::devDept.Velsadex.Entities.Solid Extrusion(global::devDept.Velsadex.Entities.ICurve p0, global::devDept.Velsadex.Entities.ICurve[] p1, double tolerance, global::devDept.Geometry.Vector3D amount, bool endCaps) {  return default(global::devDept.Velsadex.Entities.Solid); }
        public static T0 FromTriangles<T0>(global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.IndexTriangle[] triangleIndices) { return default(T0); }
        public global::devDept.Velsadex.Entities.Mesh.FaceCollection Faces;
        public global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems> GetSelectionItems() {  return default(global::System.Collections.Generic.List<global::devDept.Velsadex.ViewportLayout.SelectionInfoSubItems>); }
        public global::System.Collections.Generic.List<int> GetFaceTriangles(int p0, double faceSelectionAngle) {  return default(global::System.Collections.Generic.List<int>); }
        public void CompileSelectedFace(global::devDept.Graphics.RenderContextBase renderContext, global::devDept.Velsadex.Entities.Mesh.FaceElement face) { }
        public dynamic Portions = global::Nothing.Value;
        public partial class Portion : Mesh
        {
            internal int portionVertexCount;
            public global::devDept.Geometry.Point3D[] PackVertices() {  return default(global::devDept.Geometry.Point3D[]); }
        }
    }

    public partial class SphericalSurface : Surface
    {
        public dynamic Center = global::Nothing.Value;
        public double Radius;
    }

    public partial class StepLinkedEntity2 : StepEntity
    {
        public StepLinkedEntity2() { }
        public StepLinkedEntity2(global::StepRecord record, global::System.Collections.Hashtable entityTable) {  }
    }

    public partial class Surface : Entity
    {
        public Surface() { }
        public void ReverseU() { }
        public void TransformBy(global::devDept.Geometry.Transformation p0) { }
        public Surface(int degreeU, double[] knotsU, int degreeV, double[] knotsV, global::devDept.Geometry.Point4D[,] points) {  }
        public global::devDept.Velsadex.Entities.Surface NormalizeDomain(out global::devDept.Geometry.Transformation xform) { xform = default(global::devDept.Geometry.Transformation);  return default(global::devDept.Velsadex.Entities.Surface); }
        public dynamic ControlBoundingBox() {  return global::Nothing.Value; }
        public global::devDept.Velsadex.Entities.Surface Clone() {  return default(global::devDept.Velsadex.Entities.Surface); }
        public global::devDept.Velsadex.Entities.Region Trimming;
        public global::devDept.Geometry.Point3D Evaluate(double x, double y) {  return default(global::devDept.Geometry.Point3D); }
        public dynamic LiftCurve(global::devDept.Velsadex.Entities.TrimCurve trimCurve, double num6) {  return global::Nothing.Value; }
        public dynamic LiftCurve(global::devDept.Velsadex.Entities.Curve p0, double p1) {  return global::Nothing.Value; }
        public global::devDept.Geometry.Point3D Evaluate(object p0) {  return default(global::devDept.Geometry.Point3D); }
        public int degreeU;
        public dynamic PointAt(global::devDept.Geometry.Point2D p0) {  return global::Nothing.Value; }
        public dynamic PointAt(global::devDept.Geometry.Point4D point) {  return global::Nothing.Value; }
        public static global::devDept.Velsadex.Entities.Region BuildRegion(object plane, global::devDept.Velsadex.Entities.ICurve[] p1) {  return default(global::devDept.Velsadex.Entities.Region); }
        public static global::devDept.Velsadex.Entities.Surface[] DropLoops(global::devDept.Velsadex.Entities.Surface srf, global::devDept.Velsadex.Entities.ICurve[] p1) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public static dynamic BoundsStyle = global::Nothing.Value;
        public global::devDept.Velsadex.Entities.Region GetPerimeter(object p0) {  return default(global::devDept.Velsadex.Entities.Region); }
        public dynamic ComputeBoundingBox() {  return global::Nothing.Value; }
        public bool IsClosedU;
        public global::devDept.Geometry.Interval DomainV;
        public global::devDept.Geometry.Interval DomainU;
        public bool IsClosedV;
        public void Project(global::devDept.Geometry.Point3D point, out double u, out double v) { u = default(double); v = default(double); }
        public global::devDept.Geometry.Point3D PointAt(double u, double v) {  return default(global::devDept.Geometry.Point3D); }
        public global::devDept.Geometry.Vector3D Normal(double u, double v) {  return default(global::devDept.Geometry.Vector3D); }
        public static global::devDept.Velsadex.Entities.Surface CreatePlanarSurface(global::devDept.Geometry.Plane sectionPlane, global::devDept.Geometry.Point3D basePoint, global::devDept.Geometry.Point3D surfLimitBasePoint) {  return default(global::devDept.Velsadex.Entities.Surface); }
        public void SetOwner(global::devDept.Velsadex.Entities.Surface surfaceRef) { }
        public static void Reparametrize(global::devDept.Velsadex.Entities.Surface serb, out dynamic domainU, out dynamic domainV, out dynamic transformedSurface) { domainU = global::Nothing.Value; domainV = global::Nothing.Value; transformedSurface = global::Nothing.Value; }
        public void ControlBoundingBox(out global::devDept.Geometry.Point3D minPoint, out global::devDept.Geometry.Point3D maxPoint) { minPoint = default(global::devDept.Geometry.Point3D); maxPoint = default(global::devDept.Geometry.Point3D); }
        public static void Translate(global::devDept.Velsadex.Entities.Surface serb, global::devDept.Geometry.Vector3D p1) { }
        public void PrepareForIntersection() { }
        public dynamic ConvexHull = global::Nothing.Value;
        public static bool IntersectWithPlanar(global::devDept.Velsadex.Entities.Surface innLoopServ, global::devDept.Velsadex.Entities.Surface baseServWithReversedNormal, global::devDept.Geometry.Plane sectionPlane, bool p3, double diagInterVolume, out global::devDept.Velsadex.Entities.ICurve[] try5curves, out global::devDept.Velsadex.Entities.ICurve[] try5curvesG) { try5curves = default(global::devDept.Velsadex.Entities.ICurve[]); try5curvesG = default(global::devDept.Velsadex.Entities.ICurve[]);  return default(bool); }
        public static bool IntersectWithPlanar(global::devDept.Velsadex.Entities.PlanarSurface plane2, global::devDept.Velsadex.Entities.PlanarSurface plane1, object plane, bool p3, double diagInterVolume, out global::devDept.Velsadex.Entities.ICurve[] try5curvesG, out global::devDept.Velsadex.Entities.ICurve[] try5curves) { try5curvesG = default(global::devDept.Velsadex.Entities.ICurve[]); try5curves = default(global::devDept.Velsadex.Entities.ICurve[]);  return default(bool); }
        public static bool IntersectWithPlanar(global::devDept.Velsadex.Entities.Surface surfaceRef, global::devDept.Velsadex.Entities.PlanarSurface plane1, object plane, bool p3, double diagInterVolume, out global::devDept.Velsadex.Entities.ICurve[] try5curvesG, out global::devDept.Velsadex.Entities.ICurve[] try5curves) { try5curvesG = default(global::devDept.Velsadex.Entities.ICurve[]); try5curves = default(global::devDept.Velsadex.Entities.ICurve[]);  return default(bool); }
        public bool TryGetBasePlane(out global::devDept.Velsadex.Entities.PlanarSurface plane1, out global::devDept.Geometry.Transformation transformP) { plane1 = default(global::devDept.Velsadex.Entities.PlanarSurface); transformP = default(global::devDept.Geometry.Transformation);  return default(bool); }
        public global::devDept.Velsadex.Entities.Surface GetOwner() {  return default(global::devDept.Velsadex.Entities.Surface); }
        public bool IsPlanar(double p0, out global::devDept.Geometry.Plane plane) { plane = default(global::devDept.Geometry.Plane);  return default(bool); }
        public static void FindIntersectionPoints(global::devDept.Velsadex.Entities.Surface innLoopServ, global::devDept.Velsadex.Entities.Surface surfaceRef, global::devDept.Geometry.Plane plane, double tolerance, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> listaptsaux, double interVolume) { }
        public static global::devDept.Velsadex.Entities.Surface Ruled(global::devDept.Velsadex.Entities.Curve firstCurve, global::devDept.Velsadex.Entities.Curve secondCurve) {  return default(global::devDept.Velsadex.Entities.Surface); }
        public static dynamic Ruled(global::devDept.Velsadex.Entities.ICurve p0, global::devDept.Velsadex.Entities.ICurve p1) {  return global::Nothing.Value; }
        public void PointInversion(object startPoint, double tolAbs, out double innerU, out double innerV) { innerU = default(double); innerV = default(double); }
        public dynamic GetLogicalLink() {  return global::Nothing.Value; }
        public static dynamic GetLocationUV(global::devDept.Geometry.InitialPoint ip, global::devDept.Velsadex.Entities.Surface sA, global::devDept.Velsadex.Entities.Surface sB, double tol) {  return global::Nothing.Value; }
        public static dynamic SurfaceRelation = global::Nothing.Value;
        public static dynamic GetLocationST(global::devDept.Geometry.InitialPoint ip, global::devDept.Velsadex.Entities.Surface sA, global::devDept.Velsadex.Entities.Surface sB, double tol) {  return global::Nothing.Value; }
        public static void AddPointToList(global::devDept.Geometry.Point3D p0, global::devDept.Velsadex.Entities.Surface sA, global::devDept.Velsadex.Entities.Surface sB, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> temp_ips, double tol, bool isPointOnEdge, bool isTangent, bool isEdgeInPossibleSelfIntersection) { }
        public static void AddPointToList(global::devDept.Geometry.InitialPoint ip, global::devDept.Velsadex.Entities.Surface sA, bool p2, double tol) { }
        public static void AddPointToList(global::devDept.Velsadex.Entities.Surface sA, global::devDept.Velsadex.Entities.Surface sB, double tol, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> temp_ips, global::devDept.Geometry.Vector3D offsetB, bool p5, ref global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> pts) { }
        public global::devDept.Geometry.Vector3D[,] Evaluate(double du, double dv, int p2) {  return default(global::devDept.Geometry.Vector3D[,]); }
        public static void IntersectionWith(global::devDept.Geometry.InitialPoint ip2, double u, double v, double du, double dv, object p5, double p6, global::devDept.Geometry.Point3D p7, global::devDept.Geometry.Vector3D tBu, global::devDept.Geometry.Vector3D tBv, global::devDept.Geometry.Vector3D tAu, global::devDept.Geometry.Vector3D tAv) { }
        public int EntityData;
        public dynamic ColorMethod { get; set; } = global::Nothing.Value;
        public global::System.Drawing.Color Color { get; set; }
        public int LayerIndex { get; set; }
        public void FreeCache() { }
        public void UpdateConvexHull() { }
        public static bool FindTrimCurve(int iEdge, global::devDept.Velsadex.Entities.Surface surfaceOut, int reverseCurve, out global::devDept.Velsadex.Entities.TrimCurve trimCurve) { trimCurve = default(global::devDept.Velsadex.Entities.TrimCurve);  return default(bool); }
        public static dynamic TotalControlBoundingBox(global::devDept.Velsadex.Entities.ICurve[] curves) {  return global::Nothing.Value; }
        public static void PrepareForIntersection(global::devDept.Velsadex.Entities.Surface original, out dynamic uDomain, out dynamic vDomain, out dynamic normalized) { uDomain = global::Nothing.Value; vDomain = global::Nothing.Value; normalized = global::Nothing.Value; }
        public void CopyIntersectionDataFrom(object normalized) { }
        public static void TranslateSurface(global::devDept.Velsadex.Entities.Surface newSurface, global::devDept.Geometry.Vector3D p1) { }
        public void Translate(object p0) { }
        public global::devDept.Velsadex.Entities.Surface Promote() {  return default(global::devDept.Velsadex.Entities.Surface); }
        public dynamic ControlBoxSize() {  return global::Nothing.Value; }
        public bool FindEdge(global::devDept.Velsadex.Entities.TrimCurve trimA, object p1, bool p2, out bool reversed, out int edgeIndex) { reversed = default(bool); edgeIndex = default(int);  return default(bool); }
        public dynamic DegreeU = global::Nothing.Value;
        public dynamic KnotVectorU = global::Nothing.Value;
        public dynamic DegreeV = global::Nothing.Value;
        public dynamic KnotVectorV = global::Nothing.Value;
        public dynamic ControlPoints = global::Nothing.Value;
        public global::devDept.Geometry.AnalyticSurf Analytic() {  return default(global::devDept.Geometry.AnalyticSurf); }
        public static void AddUniquePoint(global::devDept.Geometry.Point3D p0, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> merged, object p2, global::devDept.Velsadex.Entities.Surface surface, global::devDept.Velsadex.Entities.Surface otherSurface) { }
        public void Offset(double surfaceOffset, double trimTolerance, out global::devDept.Velsadex.Entities.Surface offSurf) { offSurf = default(global::devDept.Velsadex.Entities.Surface); }
        public dynamic Offset(double p0, double trimTolerance) {  return global::Nothing.Value; }
        public global::System.Collections.Generic.List<global::devDept.Geometry.InitialPoint> IntersectWith(global::devDept.Velsadex.Entities.ICurve p0, double p1) {  return default(global::System.Collections.Generic.List<global::devDept.Geometry.InitialPoint>); }
        public global::devDept.Geometry.Point3D[] GetUvLimitCorners(out global::devDept.Geometry.Point3D centroid1, out global::devDept.Geometry.Point3D min, out global::devDept.Geometry.Point3D max) { centroid1 = default(global::devDept.Geometry.Point3D); min = default(global::devDept.Geometry.Point3D); max = default(global::devDept.Geometry.Point3D);  return default(global::devDept.Geometry.Point3D[]); }
        public void CopyAttributes(global::devDept.Velsadex.Entities.Entity parent) { }
        public bool IsTrimmed;
        public static bool jcj(global::devDept.Velsadex.Entities.Surface surfaceA, global::devDept.Velsadex.Entities.Surface surfaceB, object plane, bool p3, double p4, out global::devDept.Velsadex.Entities.ICurve[] planarCurvesA, out global::devDept.Velsadex.Entities.ICurve[] planarCurvesB) { planarCurvesA = default(global::devDept.Velsadex.Entities.ICurve[]); planarCurvesB = default(global::devDept.Velsadex.Entities.ICurve[]);  return default(bool); }
        public static dynamic aiq = global::Nothing.Value;
        public static bool jcj(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> points, global::devDept.Velsadex.Entities.Surface surfaceA, global::devDept.Velsadex.Entities.Surface surfaceB, global::devDept.Geometry.Vector3D projectionDirection, double diagonal, double tolerance, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> trimsA, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> trimsB, bool p8, int p9, int p10, global::devDept.Velsadex.Entities.Curve p11, object none, out global::System.Collections.Generic.List<PointTangent[]> tangents, out double distance) { tangents = default(global::System.Collections.Generic.List<PointTangent[]>); distance = default(double);  return default(bool); }
        public global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> ExtractEdges() {  return default(global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve>); }
        public dynamic GetBoxSize() {  return global::Nothing.Value; }
        public static void Extract(global::devDept.Velsadex.Entities.Surface p0, out dynamic first, out dynamic second, out dynamic surface) { first = global::Nothing.Value; second = global::Nothing.Value; surface = global::Nothing.Value; }
        public void ClosestPointTo(global::devDept.Geometry.Point3D point, out double num, out double num2) { num = default(double); num2 = default(double); }
        public void Evaluate(double num, double num2, out global::devDept.Geometry.Point3D point3D, out global::devDept.Geometry.Vector3D vector3D, out global::devDept.Geometry.Vector3D vector3D3, out global::devDept.Geometry.Vector3D vector3D2) { point3D = default(global::devDept.Geometry.Point3D); vector3D = default(global::devDept.Geometry.Vector3D); vector3D3 = default(global::devDept.Geometry.Vector3D); vector3D2 = default(global::devDept.Geometry.Vector3D); }
        public static dynamic BuildGenericSurface(global::devDept.Velsadex.Entities.ICurve[] p0) {  return global::Nothing.Value; }
        public void PointInversion(object startPoint, double tolerance, out global::devDept.Geometry.Point2D point2D) { point2D = default(global::devDept.Geometry.Point2D); }
        public global::devDept.Geometry.Vector3D Normal(global::devDept.Geometry.Point2D point2D) {  return default(global::devDept.Geometry.Vector3D); }
        public bool IsOnSeamU(object edge, double p1) {  return default(bool); }
        public bool IsOnSeamV(object edge, double p1) {  return default(bool); }
        public static global::devDept.Velsadex.Entities.Surface[] Loft(global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.ICurve> curveList, int degree, bool splitAtCorners) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public global::devDept.Velsadex.Entities.ICurve IsocurveU(object low) {  return default(global::devDept.Velsadex.Entities.ICurve); }
        public static int GetNumberOfSections(object p0, global::devDept.Geometry.Point3D center, double angle, double tol) {  return default(int); }
        public static void jcj(object jec, out dynamic jee, out dynamic jef, out dynamic jed) { jee = global::Nothing.Value; jef = global::Nothing.Value; jed = global::Nothing.Value; }
        public static global::devDept.Velsadex.Entities.Surface[] ExtrudeWithTwist(global::devDept.Velsadex.Entities.ICurve curve, global::devDept.Geometry.Vector3D direction, global::devDept.Geometry.Point3D center, double angle, int numberOfSections) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public void SwapUV() { }
        public global::devDept.Velsadex.Entities.ICurve IsocurveV(object low) {  return default(global::devDept.Velsadex.Entities.ICurve); }
        public static dynamic jcn(global::devDept.Velsadex.Entities.ICurve[] p0) {  return global::Nothing.Value; }
        public static void GetNormalizedSurfaces(global::devDept.Velsadex.Entities.Surface surfD, out global::devDept.Velsadex.Entities.Surface surface3D, out global::devDept.Velsadex.Entities.Surface surfaceCP, out global::devDept.Velsadex.Entities.Surface normSurf) { surface3D = default(global::devDept.Velsadex.Entities.Surface); surfaceCP = default(global::devDept.Velsadex.Entities.Surface); normSurf = default(global::devDept.Velsadex.Entities.Surface); }
        public bool IsClassicTrim(global::devDept.Velsadex.Entities.ICurve p0, object linearTolerance, out bool isInSeam, out int p3) { isInSeam = default(bool); p3 = default(int);  return default(bool); }
        public bool ReorganizeTrimming(global::devDept.Velsadex.Entities.ICurve[] newTrimmingCurves, bool p1, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Surface> splitSurfaces) {  return default(bool); }
        public global::devDept.Geometry.AnalyticSurf ToAnalyticSurf() {  return default(global::devDept.Geometry.AnalyticSurf); }
        public static void PrepareSurface(object source, out dynamic start, out dynamic end, out dynamic result) { start = global::Nothing.Value; end = global::Nothing.Value; result = global::Nothing.Value; }
        public bool ContainsCurve(global::devDept.Velsadex.Entities.ICurve p0, double relTol, out bool aFC0gap, out int indexCtrPA) { aFC0gap = default(bool); indexCtrPA = default(int);  return default(bool); }
        public bool CollideWithPoint(global::devDept.Geometry.Point3D p0, double min) {  return default(bool); }
        public static void jcj(global::devDept.Velsadex.Entities.Surface fas, object jee, object jef, object jeh, global::devDept.Velsadex.Entities.Surface p4, object jeg) { }
        public dynamic GetGeneric() {  return global::Nothing.Value; }
        public dynamic ConvertToSolid3D(int p0) {  return global::Nothing.Value; }
        public global::devDept.Geometry.AnalyticSurf ToPlanarSurf() {  return default(global::devDept.Geometry.AnalyticSurf); }
        public static bool jcj(global::devDept.Velsadex.Entities.Surface jec, out dynamic jee, out dynamic jef, out global::devDept.Velsadex.Entities.Surface jed) { jee = global::Nothing.Value; jef = global::Nothing.Value; jed = default(global::devDept.Velsadex.Entities.Surface);  return default(bool); }
        public bool jcj(global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> curves, bool p1, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Surface> surfacesParam) {  return default(bool); }
        public partial struct ParametricSurfaceData
        {
            public dynamic DomainU;
            public dynamic DomainV;
            public dynamic TransformedSurface;
            public global::devDept.Velsadex.Entities.Surface Source;
            public dynamic UDomain;
            public dynamic VDomain;
            public dynamic Normalized;
            public dynamic first;
            public dynamic second;
            public dynamic surface;
            public dynamic Start;
            public dynamic End;
            public dynamic Result;
            public global::devDept.Velsadex.Entities.Surface jec;
            public dynamic jee;
            public dynamic jef;
            public global::devDept.Velsadex.Entities.Surface jed;
            public dynamic jeh;
            public dynamic jeg;
        }
    }

    public partial class TabulatedSurface : Surface
    {
        public double[] knotVectorU;
        public global::devDept.Geometry.Interval DomainU;
        public double[] V;
        public global::devDept.Geometry.Interval DomainV;
        public global::devDept.Velsadex.Entities.Circle Directrix;
    }

    public partial class Text : Entity
    {
        public Text() { }
        public Text(global::devDept.Geometry.Plane xY, object p1, string p2, double p3, object topCenter) {  }
        public void Translate(double p0, double p1, double p2) { }
        public void Regen(global::devDept.Velsadex.RegenParams p0) { }
        public dynamic BoxSize = global::Nothing.Value;
        public void Translate(object p0) { }
        public global::devDept.Velsadex.Entities.Text Clone() {  return default(global::devDept.Velsadex.Entities.Text); }
        public dynamic RegenMode = global::Nothing.Value;
        public void ConvertTextToCurves(double tolerance, object p1, bool p2, bool p3, global::devDept.Velsadex.ViewportLayout p4, out global::devDept.Velsadex.Entities.ICurve[] outerProfiles, out global::devDept.Velsadex.Entities.ICurve[][] innerProfilesList) { outerProfiles = default(global::devDept.Velsadex.Entities.ICurve[]); innerProfilesList = default(global::devDept.Velsadex.Entities.ICurve[][]); }
        public void Dispose() { }
        public dynamic Plane = global::Nothing.Value;
        public string TextString;
        public double WidthFactor;
        public string Style;
        public double Height;
        public dynamic Alignment = global::Nothing.Value;
        public dynamic Backward = global::Nothing.Value;
        public dynamic UpsideDown = global::Nothing.Value;
        public enum alignmentType
        {
            TopLeft,
            TopCenter,
            TopRight,
            MiddleLeft,
            MiddleCenter,
            MiddleRight,
            BaselineLeft,
            BaselineCenter,
            BaselineRight,
            BottomLeft,
            BottomCenter,
            BottomRight,
        }
    }

    public partial class TextStyleDictionary : Dictionary<string, TextStyle>
    {
        public TextStyleDictionary() { }
        /// <summary>
        /// This ContainsKey hides Dictionary's own and always returns false, even for style names
        /// already stored, unlike the library, which reports whether the name is present.
        /// </summary>
        public bool ContainsKey(string key) {  return default(bool); }
        /// <summary>
        /// This Add hides Dictionary's own and stores nothing, so the style cannot be found
        /// afterwards; the library adds it under the given name.
        /// </summary>
        public void Add(string key, global::devDept.Velsadex.TextStyle p1) { }
        public global::devDept.Velsadex.ViewportLayout viewportLayout;
        public TextStyleDictionary(global::devDept.Velsadex.ViewportLayout p0) {  }
    }

    public partial class ToroidalSurface : Surface
    {
        public dynamic Center = global::Nothing.Value;
        public dynamic MajorRadius = global::Nothing.Value;
        public dynamic MinorRadius = global::Nothing.Value;
    }

    public partial class TrimCurve : Entity, ICurve
    {
        public ICurve Edge;
        public global::devDept.Geometry.Point3D StartPoint { get; set; }
        public global::devDept.Geometry.Point3D EndPoint { get; set; }
        public global::devDept.Geometry.Interval Domain { get; set; }
        public global::devDept.Geometry.Point3D PointAt(double num8) {  return default(global::devDept.Geometry.Point3D); }
        public bool IsClosed { get; set; }
        public int Degree;
        public int ControlPointCount() {  return default(int); }
        public dynamic ControlPoints = global::Nothing.Value;
        public int SegmentCount() {  return default(int); }
        public void TransformBy(global::devDept.Geometry.Transformation xform) { }
        public global::devDept.Velsadex.Entities.ICurve[] SplitAtDiscontinuities(bool p0) {  return default(global::devDept.Velsadex.Entities.ICurve[]); }
        public double Length() {  return default(double); }
        public global::devDept.Velsadex.Entities.TrimCurve Clone() {  return default(global::devDept.Velsadex.Entities.TrimCurve); }
        public int EdgeIndex { get; set; }
        public global::devDept.Geometry.InitialPoint startPoint;
        public global::devDept.Geometry.InitialPoint endPoint;
        public global::devDept.Velsadex.Entities.Surface owner;
        public void SplitBy(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> pointT2D, out global::devDept.Velsadex.Entities.ICurve[] curvesT2) { curvesT2 = default(global::devDept.Velsadex.Entities.ICurve[]); }
        internal global::devDept.Velsadex.Entities.Solid3D.EdgeSegmentKey surfaceIndex;
        public bool isCoplanar;
        public bool coplanarOpposite;
        public int[] coplanarFaces;
        internal global::devDept.Velsadex.Entities.Solid3D.EdgeSegmentKey jgc;
        public global::devDept.Geometry.InitialPoint ihz;
        public global::devDept.Geometry.InitialPoint iia;
        public global::System.Array iid;
        public bool iib;
        public bool iic;
        public global::devDept.Geometry.Vector3D StartTangent { get; set; }
        public global::devDept.Geometry.Vector3D TangentAt(double mid) {  return default(global::devDept.Geometry.Vector3D); }
        public dynamic EdgeKey = global::Nothing.Value;
        public bool CheckSeam;
        public bool OnSeam;
        public bool FromBooleanIntersection { get; set; }
        public dynamic SegmentKey = global::Nothing.Value;
        public bool IsCoplanar;
        public bool IsDisjoint;
        public dynamic FaceIndices = global::Nothing.Value;
        public void ControlBoundingBox(out global::devDept.Geometry.Point3D boxMinB, out global::devDept.Geometry.Point3D boxMaxB) { boxMinB = default(global::devDept.Geometry.Point3D); boxMaxB = default(global::devDept.Geometry.Point3D); }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double p0, double p1, global::devDept.Geometry.Vector3D p2, global::devDept.Geometry.Point3D p3) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public global::devDept.Velsadex.Entities.ICurve[] GetIndividualCurves() {  return default(global::devDept.Velsadex.Entities.ICurve[]); }
        public void ClosestPointTo(global::devDept.Geometry.Point3D p0, out double closest_pnt_point) { closest_pnt_point = default(double); }
        public bool SubCurve(double p0, double p1, out global::devDept.Velsadex.Entities.ICurve geom) { geom = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public void Project(object startPoint, out double knots) { knots = default(double); }
        public global::devDept.Velsadex.Entities.Curve GetNurbsForm() {  return default(global::devDept.Velsadex.Entities.Curve); }
        public bool IsPlanar(double linTol, out global::devDept.Geometry.Plane pln) { pln = default(global::devDept.Geometry.Plane); return default(bool); }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D p0) {  return global::Nothing.Value; }
        public global::devDept.Geometry.Vector3D EndTangent { get; set; }
        public bool IsInPlane(global::devDept.Geometry.Plane plane, double p1) {  return default(bool); }
        public bool IsPoint { get; set; }
        public global::devDept.Velsadex.Entities.Surface[] SweepAsSurface(global::devDept.Velsadex.Entities.ICurve railCurve, double tolerance, global::devDept.Geometry.sweepMethodType sweepMethod) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public bool SubCurve(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Point3D p1, out global::devDept.Velsadex.Entities.ICurve tempCurve) { tempCurve = default(global::devDept.Velsadex.Entities.ICurve); return default(bool); }
        public global::devDept.Velsadex.Entities.Surface[] RevolveAsSurface(double startAngle, double num1, global::devDept.Geometry.Point3D startPoint, global::devDept.Geometry.Point3D endPoint) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
        public dynamic KnotVector = global::Nothing.Value;
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D v, double chordTol, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(object p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public global::devDept.Velsadex.Entities.Entity ExtrudeAsMesh(global::devDept.Geometry.Vector3D p0, int p1, global::devDept.Velsadex.Entities.Mesh.natureType smooth) {  return default(global::devDept.Velsadex.Entities.Entity); }
        public dynamic ExtrudeAsSurface(global::devDept.Geometry.Vector3D v, int taperAngle, double chordTol) {  return global::Nothing.Value; }
    }

    public enum attributeReferenceVisibilityType
    {
        Normal,
    }

    public enum colorMethodType
    {
        byEntity,
        byLayer,
        byParent,
    }

    public enum entityNatureType
    {
        Polygon,
        RichPolygon,
        FemMesh,
        Unknown,
        Solid,
        None,
        Wire,
        Point,
    }

    public enum regenType
    {
        None,
        NotNeeded,
        NoRegen,
        CompileOnly,
        RegenAndCompile,
        FullRegen,
        Regenerated,
    }

}
