// Stand-in (generated from the callers in 002_devDept/003_devDeptVelsadex, then edited): the
// missing types of namespace devDept.Geometry with only the members those callers use. The CAD kernel,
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

namespace devDept.Geometry
{
    public partial class AnalyticSurf : Surface
    {
        public int Index;
        public global::devDept.Velsadex.Entities.Surface GetUntrimmed(global::devDept.Velsadex.Entities.ICurve[] trimCurve, bool p1, bool p2) {  return default(global::devDept.Velsadex.Entities.Surface); }
        public global::devDept.Geometry.AnalyticSurf Clone() {  return default(global::devDept.Geometry.AnalyticSurf); }
        public dynamic Dump() {  return global::Nothing.Value; }
        public void TransformBy(global::devDept.Geometry.Transformation t) { }
        public global::StepTranslator.StepSurface __ndd19785413f950a82d23392b(global::devDept.Velsadex.Entities.ICurve[] edges, bool sense) {  return default(global::StepTranslator.StepSurface); }
        public dynamic GetXElement() {  return global::Nothing.Value; }
        public dynamic ToStepSurface(object p0, bool sense) {  return global::Nothing.Value; }
    }

    public partial class Coefficient
    {
        public Coefficient() { }
        public Coefficient(int node, double p1) {  }
    }

    public partial class ConicalSurf : AnalyticSurf
    {
        public ConicalSurf() { }
        public ConicalSurf(global::devDept.Geometry.Point3D origin, global::devDept.Geometry.Vector3D axisZ, global::devDept.Geometry.Vector3D axisX, double baseRadius, double semiAngle, int p5) {  }
        public global::devDept.Velsadex.Entities.Surface[] GetSurface(global::devDept.Velsadex.Entities.ICurve[] trimCurve, bool p1) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
    }

    public partial class Curve3D : StepEntity
    {
        public Curve3D() { }
        public Curve3D(int id, string name, string parameters, global::System.Collections.Hashtable table) {  }
        public int WriteEntity() {  return default(int); }
    }

    public enum CutMode
    {
        Trim,
        CloseIfClosed,
        KeepOpen,
        Close,
    }

    public partial class CylindricalSurf : AnalyticSurf
    {
        public CylindricalSurf() { }
        public CylindricalSurf(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Vector3D p1, global::devDept.Geometry.Vector3D zAxis, double radius, int index) {  }
        public global::devDept.Velsadex.Entities.Surface[] GetSurface(global::devDept.Velsadex.Entities.ICurve[] trimCurve, bool p1) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
    }

    public enum EdgeKind
    {
        VertexV1,
        VertexV2,
        OnEquation,
        NoIntersection,
        TrueIntersection,
        StartVertex,
        EndVertex,
        Intersection,
        Undefined,
    }

    public partial class Equation
    {
        public bool restrained;
        public global::System.Collections.Generic.List<global::devDept.Geometry.Coefficient> coefficients = new global::System.Collections.Generic.List<global::devDept.Geometry.Coefficient>();
        public double fixedDispl;
    }

    public partial interface ISelectableItem
    {
        bool IsAnyInstanceSelected();
    }

    public partial class InitialPoint : Point3D
    {
        public InitialPoint() { }
        public bool same2D0;
        public global::devDept.Velsadex.Entities.Surface startPointCurveOwner;
        public double u;
        public double v;
        public double s;
        public double t;
        public InitialPoint(object x, object y, object z, object p3, object p4, object p5, object p6) {  }
        public int iEdge;
        public bool hasBeenComputedBefore;
        public global::devDept.Velsadex.Entities.TrimCurve cB;
        public double DistanceTo(global::devDept.Geometry.Point3D pt) {  return default(double); }
        public void TransformBy(global::devDept.Geometry.Translation p0) { }
        public bool isAlreadyComputed;
        public bool isPointBoundary;
        public bool mgm;
    }

    public partial class ModelItem
    {
    }

    public partial class NurbsSurf : AnalyticSurf
    {
        public NurbsSurf() { }
        public double[] KnotVectorU;
        public double[] KnotVectorV;
        public int DegreeU;
        public int DegreeV;
        public global::devDept.Geometry.Point4D[,] ControlPoints;
        public NurbsSurf(int degreeU, object p1, int degreeV, object p3, global::devDept.Geometry.Point4D[,] contrPoints, int p5) {  }
        public void TransformBy(global::devDept.Geometry.Transformation t) { }
        public global::devDept.Velsadex.Entities.Surface[] GetSurface(global::devDept.Velsadex.Entities.ICurve[] p0, bool p1) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
    }

    public partial class PlanarSurf : AnalyticSurf
    {
        public PlanarSurf() { }
        public global::devDept.Geometry.Plane Plane;
        public PlanarSurf(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Vector3D p1, global::devDept.Geometry.Vector3D p2, int index) {  }
        public PlanarSurf(global::devDept.Velsadex.Entities.Solid3D.Vertex p0, global::devDept.Geometry.Vector3D axisZ, global::devDept.Geometry.Vector3D axisX, int p3) {  }
        public static bool GetExtrusionBounds(global::devDept.Velsadex.Entities.ICurve[] trimCurve, object p1, global::devDept.Geometry.Vector3D extrusionDirection, out global::devDept.Geometry.Interval param, out global::devDept.Geometry.Vector3D motion, out double length) { param = default(global::devDept.Geometry.Interval); motion = default(global::devDept.Geometry.Vector3D); length = default(double);  return default(bool); }
        public global::devDept.Velsadex.Entities.Surface[] GetSurface(global::devDept.Velsadex.Entities.ICurve[] p0, bool p1) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
    }

    public partial class Quad : Entity
    {
        public Quad() { }
        public dynamic vertices = global::Nothing.Value;
        public dynamic Vertices = global::Nothing.Value;
        public int VisibleEdgeFlag;
        public Quad(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Point3D p1, global::devDept.Geometry.Point3D p2, global::devDept.Geometry.Point3D p3) {  }
    }

    public partial class RevolvedSurf : AnalyticSurf
    {
        public RevolvedSurf() { }
        public dynamic Plane = global::Nothing.Value;
        public global::devDept.Velsadex.Entities.ICurve Generatrix;
        public RevolvedSurf(global::devDept.Geometry.Point3D center, global::devDept.Geometry.Vector3D axis, global::devDept.Geometry.Vector3D profile, global::devDept.Velsadex.Entities.ICurve sectionCurve, int p4) {  }
    }

    public partial class SharedEdge
    {
        public int Mum;
        public int Dad;
        public int V2;
    }

    public partial class Size3D : Point3D
    {
        public Size3D() { }
        public Size3D(global::devDept.Geometry.Point3D minc, global::devDept.Geometry.Point3D maxc) {  }
        public double Diagonal;
        public double Max;
    }

    public partial class SphericalSurf : AnalyticSurf
    {
        public SphericalSurf() { }
        public global::devDept.Geometry.Plane Plane;
        public double Radius;
        public SphericalSurf(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Vector3D p1, global::devDept.Geometry.Vector3D p2, double radius, int index) {  }
        public global::devDept.Velsadex.Entities.Surface[] GetSurface(global::devDept.Velsadex.Entities.ICurve[] trimCurve, bool p1) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
    }

    public partial class TabulatedSurf : AnalyticSurf
    {
        public TabulatedSurf() { }
        public TabulatedSurf(global::devDept.Velsadex.Entities.ICurve swepCurve, global::devDept.Geometry.Vector3D extrusionDirection, int index) {  }
    }

    public partial class TextureMappingData
    {
        public global::devDept.Geometry.textureMappingType MappingMode;
        public double ScaleX;
        public double ScaleY;
        public global::devDept.Geometry.Point3D Min;
        public global::devDept.Geometry.Point3D Max;
        public dynamic Transformation = global::Nothing.Value;
        public global::devDept.Geometry.TextureMappingData Clone() {  return default(global::devDept.Geometry.TextureMappingData); }
    }

    public partial class ToroidalSurf : AnalyticSurf
    {
        public ToroidalSurf() { }
        public global::devDept.Geometry.Plane Plane;
        public double MajorRadius;
        public double MinorRadius;
        public ToroidalSurf(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Vector3D p1, global::devDept.Geometry.Vector3D p2, double radius, double minor_radius, int index) {  }
        public global::devDept.Velsadex.Entities.Surface[] GetSurface(global::devDept.Velsadex.Entities.ICurve[] trimCurve, bool p1) {  return default(global::devDept.Velsadex.Entities.Surface[]); }
    }

    public partial class Triangle : Entity
    {
        public Triangle() { }
        public void Regen(double tolerance) { }
        public global::devDept.Geometry.Vector3D Normal;
        public int VisibleEdgeFlag;
    }

    public partial class UnitConverter
    {
        public static int GetUnitFactor(global::devDept.Geometry.linearUnitsType mProjectSettingInfo_LinearUnits, global::devDept.Geometry.angularUnitsType mProjectSettingInfo_AngularUnits) {  return default(int); }
    }

    public partial class Utility
    {
        /// <summary>
        /// In this stub this always returns false and sets the out value to 0, unlike the library,
        /// which parses the string and reports whether that succeeded.
        /// </summary>
        public static bool DoubleTryParse(string str1, out double out_double) { out_double = default(double);  return default(bool); }
        /// <summary>
        /// In this stub this returns 0 for any string, unlike the library, which parses the text
        /// into a double.
        /// </summary>
        public static double DoubleParse(string p0) {  return default(double); }
        public static double ArcTanProblem(double startX, double startY) {  return default(double); }
        public static void FixEndAngle(double startAngle, ref double endAngle) { }
        /// <summary>
        /// In this stub this returns 0 for any angle, unlike the library's RadToDeg, which converts
        /// radians to degrees.
        /// </summary>
        public static int RadToDeg(double angle) {  return default(int); }
        public static void UpdateMinMax<T0>(global::devDept.Geometry.Identity p0, global::System.Collections.Generic.List<global::devDept.Geometry.Point2D> boundsPts, int count, global::devDept.Geometry.Point2D min, global::devDept.Geometry.Point2D max) { }
        public static void UpdateMinMax(object p0, global::System.Collections.Generic.IList<global::devDept.Geometry.Point2D> item, int count, global::devDept.Geometry.Point2D min, global::devDept.Geometry.Point2D max) { }
        public static void UpdateMinMax(object p0, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> l, int count, global::devDept.Geometry.Point3D pMax, global::devDept.Geometry.Point3D pMin) { }
        public static global::System.Drawing.SizeF GetScalingLevel() {  return default(global::System.Drawing.SizeF); }
        public static bool IsOrientedClockwise<T0>(global::System.Collections.Generic.IList<global::devDept.Geometry.Point2D> p0) {  return default(bool); }
        public static dynamic IsOrientedClockwise(global::devDept.Geometry.Point2D[] reprojectedPolygon) {  return global::Nothing.Value; }
        public static bool IsOrientedClockwise(global::devDept.Geometry.Point3D[] transformedPoints) {  return default(bool); }
        public static int Compare(double p0, double a_0, int p2) {  return default(int); }
        public static string CARTESIAN_POINT;
        public static dynamic TRIMMED_CURVE = global::Nothing.Value;
        public static string GEOMETRY_FORMAT;
        public static string BSplineCurveWithKnots;
        public static int CompareWithoutTolerance(double x, double p1) {  return default(int); }
        public static dynamic CLOSED_SHELL = global::Nothing.Value;
        public static dynamic B_SPLINE_CURVE = global::Nothing.Value;
        public static int GetOuterIndex(global::devDept.Velsadex.LoopVertex[][] loops2D) {  return default(int); }
        public static dynamic ORIENTED_EDGE = global::Nothing.Value;
        public static global::System.Collections.Generic.LinkedListNode<global::devDept.Velsadex.Entities.ICurve> CircularNext(global::System.Collections.Generic.LinkedListNode<global::devDept.Velsadex.Entities.ICurve> l) {  return default(global::System.Collections.Generic.LinkedListNode<global::devDept.Velsadex.Entities.ICurve>); }
        public static bool AreEqual(double distance, double p1, double tolerance) {  return default(bool); }
        public static bool IsClosedProfile<P>(global::System.Collections.Generic.IList<P> points) {  return default(bool); }
        public static global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D> GetPointsOnPlane(global::devDept.Geometry.Plane plane, global::System.Collections.Generic.IList<global::devDept.Geometry.Point2D> points) {  return default(global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D>); }
        public static void CleanTriangles(global::devDept.Geometry.IndexTriangle[] triangles, global::devDept.Geometry.Point3D[] vertices, out global::System.Collections.Generic.List<global::devDept.Geometry.IndexTriangle> cleanTriangles, out global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> cleanVertices) { cleanTriangles = default(global::System.Collections.Generic.List<global::devDept.Geometry.IndexTriangle>); cleanVertices = default(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D>); }
        public static global::devDept.Geometry.Interval FixRevAngle(double startAngle, double deltaAngle) {  return default(global::devDept.Geometry.Interval); }
        public static int NumberOfSegments(double radius, double p1, double deviation, double p3) {  return default(int); }
        public static void LimitRange(int p0, ref int _value, int p2) { }
        public static void BoundingBox(global::devDept.Geometry.Point3D[] points, out global::devDept.Geometry.Point3D min2, out global::devDept.Geometry.Point3D max2) { min2 = default(global::devDept.Geometry.Point3D); max2 = default(global::devDept.Geometry.Point3D); }
        public static bool GetCutPlane(global::devDept.Geometry.Vector3D tangent, global::devDept.Geometry.Vector3D adjacent, object startPoint, bool p3, out global::devDept.Geometry.Plane startPlane, out global::devDept.Geometry.Vector3D cutDirection) { startPlane = default(global::devDept.Geometry.Plane); cutDirection = default(global::devDept.Geometry.Vector3D);  return default(bool); }
        public static void OffsetPoint(object endPoint, object startPoint, double offset, out global::devDept.Geometry.Point3D start) { start = default(global::devDept.Geometry.Point3D); }
        /// <summary>
        /// In this stub every DegToRad overload returns 0 for any input, unlike the library's
        /// DegToRad, which converts degrees to radians (180 gives π).
        /// </summary>
        public static double DegToRad(int p0) {  return default(double); }
        public static double DegToRad(double semi_angle) {  return default(double); }
        public static double DegToRad(float temperature) {  return default(double); }
        public static global::System.Drawing.Color DoubleArrayToColor(double[] rgb) { return global::System.Drawing.Color.FromArgb((int)(rgb[0] * 255), (int)(rgb[1] * 255), (int)(rgb[2] * 255)); }
        public static double[] ColorToDoubleArray(global::System.Drawing.Color value) { return new[] { value.R / 255.0, value.G / 255.0, value.B / 255.0 }; }
        public static global::devDept.Geometry.Plane FitPlane(global::devDept.Geometry.Point3D[] vertexPoints) {  return default(global::devDept.Geometry.Plane); }
        public static void ReverseArray(global::devDept.Geometry.Point2D[] reprojectedPolygon) { }
        public static global::devDept.Geometry.Point2D[] RemoveDuplicates(global::devDept.Geometry.Point2D[] reprojectedPolygon, out global::System.Collections.Generic.IList<int> indexesMap) { indexesMap = default(global::System.Collections.Generic.IList<int>);  return default(global::devDept.Geometry.Point2D[]); }
        public static dynamic FloatArrayToColor(float[] p0) {  return global::Nothing.Value; }
        public static void Swap(ref int startPointIndex, ref int endPointIndex) { }
        public static dynamic GetLinearUnitsConversionFactor(global::devDept.Geometry.linearUnitsType linearUnits, object units) {  return global::Nothing.Value; }
        public static dynamic GetUniqueEdges(global::System.Collections.Generic.LinkedList<global::devDept.Geometry.SharedEdge>[] p0, int pvertsCount) {  return global::Nothing.Value; }
        public static global::devDept.Geometry.Vector3D NormalInterpolation(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Vector3D p1, global::devDept.Geometry.Point3D p2, global::devDept.Geometry.Vector3D p3, global::devDept.Geometry.Point3D p4) {  return default(global::devDept.Geometry.Vector3D); }
        public static void GetMinMax(int q, int th, out int min, out int max) { min = default(int); max = default(int); }
        public static global::devDept.Geometry.SharedEdge GetEdge(int min, int max, global::System.Collections.Generic.List<global::System.Collections.Generic.LinkedList<global::devDept.Geometry.SharedEdge>> graph) {  return default(global::devDept.Geometry.SharedEdge); }
        public static void IntersectionBox(global::devDept.Geometry.Point3D innLoopLimitBasePoint, global::devDept.Geometry.Point3D innLoopMaxSearchScanSize, global::devDept.Geometry.Point3D resultMinLimitPoint, global::devDept.Geometry.Point3D resultMax, out global::devDept.Geometry.Point3D minInterBox, out global::devDept.Geometry.Point3D maxInterBox) { minInterBox = default(global::devDept.Geometry.Point3D); maxInterBox = default(global::devDept.Geometry.Point3D); }
        public static int Compare(double par0, double p1) {  return default(int); }
        public static bool DoOverlapOrTouch(global::devDept.Geometry.Point3D minPointA, global::devDept.Geometry.Point3D maxPointA, global::devDept.Geometry.Point3D sMin, global::devDept.Geometry.Point3D sMax) {  return default(bool); }
        public static dynamic HalfPI = global::Nothing.Value;
        public static object IntArrayToString(int[] parents) {  return null; }
        public static dynamic SubdivisionResult = global::Nothing.Value;
        public static bool PointInPolygon(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Point3D[] vertices) {  return default(bool); }
        public static bool PointInPolygon(object p0, global::devDept.Geometry.Point2D[] p1) {  return default(bool); }
        public static bool IsSegmentInsideOrCrossing(object frustum, global::devDept.Geometry.Segment3D p1) {  return default(bool); }
        public static void InitializeMinMax(global::devDept.Geometry.Point3D min, out global::devDept.Geometry.Point3D boxMin, out global::devDept.Geometry.Point3D boxMax) { boxMin = default(global::devDept.Geometry.Point3D); boxMax = default(global::devDept.Geometry.Point3D); }
        public static void UpdateMinMaxQuick(global::devDept.Geometry.Point3D max, global::devDept.Geometry.Point3D boxMin, global::devDept.Geometry.Point3D boxMax) { }
        public static void Compact(global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.IndexTriangle[] triangles, out global::devDept.Geometry.Point3D[] p2) { p2 = default(global::devDept.Geometry.Point3D[]); }
        public static global::devDept.Geometry.Point3D[] GetSampling(object v_) {  return default(global::devDept.Geometry.Point3D[]); }
        public static void UpdateMinMaxSlow(global::devDept.Velsadex.Fem.Node n1, global::devDept.Geometry.Point3D boxMin, global::devDept.Geometry.Point3D boxMax) { }
        public static int[][] GetSkinFaces(int[][] p0, object length, ref global::System.Collections.Generic.LinkedList<global::devDept.Velsadex.SharedFace>[] sharedFaces) {  return default(int[][]); }
        public static dynamic LED7 = global::Nothing.Value;
        public static string SR(string p0) { return p0 == null ? string.Empty : p0.ToString(); }
        public static global::devDept.Geometry.Point3D[] GetBoundingBoxCorners(global::devDept.Geometry.Point3D minPoint, global::devDept.Geometry.Point3D maxPoint) {  return default(global::devDept.Geometry.Point3D[]); }
        public static bool IsInFrustum(object frustum, global::devDept.Geometry.Point3D p1, double p2) {  return default(bool); }
        public static void RGBtoHSL(global::System.Drawing.Color color, out double[] hsl) { hsl = default(double[]); }
        public static global::System.Drawing.Color HSLtoRGB(double[] hsl) {  return default(global::System.Drawing.Color); }
        public static dynamic ColorToFloatArray(global::System.Drawing.Color defaultBackground) {  return global::Nothing.Value; }
        public static void CleanTriangles(global::devDept.Geometry.IndexTriangle[] triangleIndices, object ilk, out global::System.Collections.Generic.List<global::devDept.Geometry.IndexTriangle> cleanTri, out global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> cleanVert) { cleanTri = default(global::System.Collections.Generic.List<global::devDept.Geometry.IndexTriangle>); cleanVert = default(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D>); }
        public static global::devDept.Geometry.Point3D[] GetBoundingBoxCorners(object min, object max) {  return default(global::devDept.Geometry.Point3D[]); }
        public static void UpdateMinMaxSlow(double p0, global::devDept.Geometry.Point3D boxMin, global::devDept.Geometry.Point3D boxMax) { }
        public static void UpdateMinMaxSlow(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Point3D boxMin, global::devDept.Geometry.Point3D boxMax) { }
        public static double Max(double a, double b, double c) { return Math.Max(a, Math.Max(b, c)); }
        public static void GetEdgesWithoutDuplicates(global::System.Collections.Generic.IList<global::devDept.Geometry.IndexTriangle> triangles, int count, out global::System.Collections.Generic.LinkedList<global::devDept.Geometry.SharedEdge>[] edgesPerVertex) { edgesPerVertex = default(global::System.Collections.Generic.LinkedList<global::devDept.Geometry.SharedEdge>[]); }
        public static int[,] GetEdgesWithoutDuplicates(int[][] triangles, int length, out global::System.Collections.Generic.LinkedList<global::devDept.Geometry.SharedEdge>[] linkedlists) { linkedlists = default(global::System.Collections.Generic.LinkedList<global::devDept.Geometry.SharedEdge>[]);  return default(int[,]); }
        public static bool PointInTriangle(double x, double y, double p2, double p3, double p4, double p5, double p6, double p7) {  return default(bool); }
        public static bool AreEqual(double d, int p1) {  return default(bool); }
    }

    public partial class UtilityEx
    {
        public static void mhd(global::devDept.Velsadex.Entities.Solid3D solid) { }
        public static void Triangulate(global::devDept.Geometry.Point2D[] v, global::System.Collections.Generic.IList<global::System.Collections.Generic.IList<global::devDept.Geometry.Point2D>> loops2D, bool p2, out global::devDept.Geometry.Point2D[] newVertices, out global::devDept.Geometry.IndexTriangle[] triangleList) { newVertices = default(global::devDept.Geometry.Point2D[]); triangleList = default(global::devDept.Geometry.IndexTriangle[]); }
        public static void Triangulate(global::devDept.Velsadex.LoopVertex[] outer, global::devDept.Velsadex.LoopVertex[][] inners, bool p2, out global::devDept.Geometry.Point2D[] newVertices, out global::devDept.Geometry.IndexTriangle[] triList) { newVertices = default(global::devDept.Geometry.Point2D[]); triList = default(global::devDept.Geometry.IndexTriangle[]); }
        public static void SplitAtParameters(global::devDept.Velsadex.Entities.TrimCurve trim, global::System.Collections.Generic.List<double> oe, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> trimPieces) { }
        public static global::devDept.Geometry.UtilityEx.CurveSide GetOverlap(global::devDept.Velsadex.Entities.ICurve current, global::devDept.Velsadex.Entities.ICurve next, double val1_len_scaled_tol) {  return default(global::devDept.Geometry.UtilityEx.CurveSide); }
        public static bool CheckOrientation(global::System.Collections.Generic.IList<global::devDept.Geometry.IndexTriangle> p0, global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D> p1, global::devDept.Geometry.Vector3D outputOrientation) {  return default(bool); }
        public static bool mhc(global::devDept.Geometry.Point3D p0, global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> uvintersect, double diagonal) {  return default(bool); }
        public static global::devDept.Geometry.Plane[] GetSweepFrames(global::devDept.Velsadex.Entities.Curve p0, global::devDept.Geometry.Plane p1, global::devDept.Geometry.sweepMethodType method) {  return default(global::devDept.Geometry.Plane[]); }
        public static bool IsClockwise(global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D> points, global::devDept.Geometry.Vector3D axis, global::devDept.Geometry.Point3D center, bool calledByPublic) {  return default(bool); }
        public static void GetSegments(global::devDept.Velsadex.Entities.ICurve path3D, double chordLenRatio, bool p2, out global::devDept.Velsadex.Entities.ICurve[] curveSegments) { curveSegments = default(global::devDept.Velsadex.Entities.ICurve[]); }
        public static void IsDefinedAtRuntime() { }
        public static void CalculateModelBox(object shortenLengthEntities, object layersToSave, out Point3D modelMin, out Point3D modelMax, out bool isBoxEmpty) { modelMin = null; modelMax = null; isBoxEmpty = true; }
        public static bool DoOverlapOrTouch(global::devDept.Geometry.Point3D basePoint, global::devDept.Geometry.Point3D surfLimitBasePoint, global::devDept.Geometry.Point3D minPoint, global::devDept.Geometry.Point3D maxPoint) {  return default(bool); }
        public static bool DoOverlapOrTouch(global::devDept.Velsadex.Entities.Mesh convexHull, global::devDept.Velsadex.Entities.Mesh p1) {  return default(bool); }
        public static global::devDept.Velsadex.Entities.ICurve[] GetConnectedCurves(global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> customcurvesOnSolid, double p1) {  return default(global::devDept.Velsadex.Entities.ICurve[]); }
        public static void RepairSolid(global::devDept.Velsadex.Entities.Solid3D solid) { }
        public static void RepairSolid(global::devDept.Velsadex.Entities.Solid3D solid, object p1) { }
        public static void ValidateSolid(global::devDept.Velsadex.Entities.Solid3D solid) { }
        public static dynamic GetReferencedBlocksNames(object entities, object blocks) {  return global::Nothing.Value; }
        public static void MoveToNextSegment(global::devDept.Velsadex.Entities.ICurve p0, global::devDept.Velsadex.Entities.ICurve currCurve, global::devDept.Velsadex.Entities.ICurve nextCurve, ref global::devDept.Geometry.Plane plane, global::devDept.Geometry.sweepMethodType sweepMethod, bool p5) { }
        public static bool CheckOrientation(global::System.Collections.Generic.IList<global::devDept.Geometry.IndexTriangle> p0, global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D> p1, object length, global::devDept.Geometry.Vector3D axis, global::devDept.Geometry.Point3D center, bool isStandard3DPoint) {  return default(bool); }
        public static bool HasScaling(global::devDept.Geometry.Transformation t) {  return default(bool); }
        public static void FlipTriangles(global::System.Collections.Generic.IList<global::devDept.Geometry.IndexTriangle> p0) { }
        public static double mhc(global::devDept.Velsadex.Entities.ICurve points2D) {  return default(double); }
        public static void Discretize(global::devDept.Velsadex.Entities.ICurve region, global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.ICurve> subsetRegions, global::devDept.Geometry.Vector3D axis, global::devDept.Geometry.Point3D center, double chordLenRatio, out global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D> points, out global::System.Collections.Generic.IList<global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D>> subsetsPoints, out bool clockwise, bool calledByPublic) { points = default(global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D>); subsetsPoints = default(global::System.Collections.Generic.IList<global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D>>); clockwise = default(bool); }
        public static void ComputeCone(double p0, int p1, int p2, int p3, int p4, out global::devDept.Geometry.Point3D[] lower1, out global::devDept.Geometry.IndexTriangle[] triangles1, out global::devDept.Geometry.Vector3D[] normals1) { lower1 = default(global::devDept.Geometry.Point3D[]); triangles1 = default(global::devDept.Geometry.IndexTriangle[]); normals1 = default(global::devDept.Geometry.Vector3D[]); }
        public static void ComputeCone(double p0, double p1, int p2, int p3, int p4, out global::devDept.Geometry.Point3D[] lower2, out global::devDept.Geometry.IndexTriangle[] triangles2, out global::devDept.Geometry.Vector3D[] normals2) { lower2 = default(global::devDept.Geometry.Point3D[]); triangles2 = default(global::devDept.Geometry.IndexTriangle[]); normals2 = default(global::devDept.Geometry.Vector3D[]); }
        public static void ComputeCone(int p0, int p1, int p2, int p3, int p4, out global::devDept.Geometry.Point3D[] bottom, out global::devDept.Geometry.IndexTriangle[] triangles3, out global::devDept.Geometry.Vector3D[] normals3) { bottom = default(global::devDept.Geometry.Point3D[]); triangles3 = default(global::devDept.Geometry.IndexTriangle[]); normals3 = default(global::devDept.Geometry.Vector3D[]); }
        public static void ComputeSphere(double p0, int p1, int p2, bool p3, out global::devDept.Geometry.Point3D[] sphere, out global::devDept.Geometry.IndexTriangle[] sphereIndices, out global::devDept.Geometry.Vector3D[] sphereNormals, out global::System.Drawing.PointF[] sphereTextureCoords) { sphere = default(global::devDept.Geometry.Point3D[]); sphereIndices = default(global::devDept.Geometry.IndexTriangle[]); sphereNormals = default(global::devDept.Geometry.Vector3D[]); sphereTextureCoords = default(global::System.Drawing.PointF[]); }
        public static void ComputeCone(int p0, double p1, int p2, int p3, int p4, out global::devDept.Geometry.Point3D[] bottomCircle, out global::devDept.Geometry.IndexTriangle[] bottomCircleFaces, out global::devDept.Geometry.Vector3D[] bottomCircleNormals) { bottomCircle = default(global::devDept.Geometry.Point3D[]); bottomCircleFaces = default(global::devDept.Geometry.IndexTriangle[]); bottomCircleNormals = default(global::devDept.Geometry.Vector3D[]); }
        public static global::devDept.Geometry.Segment3D ExitPoints(global::devDept.Geometry.Point3D a, global::devDept.Geometry.UtilityEx.Axis axis, object boxMin, object boxMax, double p4) {  return default(global::devDept.Geometry.Segment3D); }
        public static global::devDept.Velsadex.Entities.ICurve SmartAdd(global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> rs, bool p1) {  return default(global::devDept.Velsadex.Entities.ICurve); }
        public static dynamic CreateMesh(global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.IndexTriangle[] triangles, global::devDept.Velsadex.Entities.Mesh.natureType meshNature, float textureOffsetU, float textureScaleU, float textureOffsetV, float textureScaleV, global::devDept.Velsadex.Entities.Entity parent, global::System.Drawing.Color? color, bool skipEdges) {  return global::Nothing.Value; }
        public static void FixProfileOrientation(global::devDept.Velsadex.Entities.ICurve points2D, global::devDept.Velsadex.Entities.ICurve path3D, double chordLenRatio, bool clockwise, bool p4) { }
        public static double mhc(global::devDept.Geometry.Point3D[] vertices, object center, object startPoint, object p3, object startTangent) {  return default(double); }
        public static global::devDept.Velsadex.Entities.Mesh ConvexHull(global::System.Collections.Generic.List<global::devDept.Geometry.Point3D> parametricVertices, int p1, bool p2) {  return default(global::devDept.Velsadex.Entities.Mesh); }
        public static string GetUnusedBlockName<T0>(string p0, global::devDept.Velsadex.Entities.BlockDictionary blocks) {  return default(string); }
        public static global::devDept.Geometry.Vector3D GetTangent(global::devDept.Velsadex.Entities.ICurve p0, bool p1) {  return default(global::devDept.Geometry.Vector3D); }
        public static void ClampDegree(int count, ref int degree) { }
        public static void ReverseCurve(global::devDept.Velsadex.Entities.ICurve logicalC, bool p1) { }
        public static bool AreEdgesGeometricallyCoincident(object curve1, object curve2) {  return default(bool); }
        public static global::System.Collections.Concurrent.ConcurrentBag<global::devDept.Velsadex.ViewportLayout> activeViewportLayouts = new global::System.Collections.Concurrent.ConcurrentBag<global::devDept.Velsadex.ViewportLayout>();
        // Sizes are scaled by the screen's DPI over the 96 DPI they are given for.
        static float DpiScale() { using (var g = global::System.Drawing.Graphics.FromHwnd(global::System.IntPtr.Zero)) return g.DpiX / 96f; }
        public static global::System.Drawing.Size ScaleForDPI(global::System.Drawing.Size size) { float f = DpiScale(); return new global::System.Drawing.Size((int)Math.Round(size.Width * f), (int)Math.Round(size.Height * f)); }
        public static int ScaleForDPI(int pickBoxSize) { return (int)Math.Round(pickBoxSize * DpiScale()); }
        public static global::System.Drawing.Font ScaleForDPI(global::System.Drawing.Font font, bool p1) { float f = DpiScale(); return f == 1 ? font : new global::System.Drawing.Font(font.FontFamily, font.Size * f, font.Style, font.Unit); }
        public static bool AreClockwise(object p0, object axisZ, global::devDept.Geometry.Vector3D axis, global::devDept.Geometry.Point3D axisPoint) {  return default(bool); }
        public static void ExplodeCurve(global::devDept.Velsadex.Entities.ICurve p0, double tolerance, bool p2, out dynamic outerBoundary) { outerBoundary = global::Nothing.Value; }
        public static bool IsLine(global::devDept.Velsadex.Entities.ICurve curve) {  return default(bool); }
        public static void SortAndOrient(object cont, double sortTol) { }
        public static bool InsideOrCrossingFrustum(global::devDept.Graphics.FrustumParams data, global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.IndexTriangle[] triangleIndices) {  return default(bool); }
        public static bool InsideOrCrossingScreenPolygon(global::devDept.Geometry.Point3D[] vertices, global::devDept.Geometry.IndexTriangle[] triangleIndices, global::devDept.Velsadex.ScreenPolygonParams data) {  return default(bool); }
        public static bool InsideOrCrossingScreenPolygon(global::devDept.Geometry.Point3D p0, global::devDept.Geometry.Point3D p1, global::devDept.Velsadex.ScreenPolygonParams data) {  return default(bool); }
        public static int CompareCurves(global::devDept.Velsadex.Entities.ICurve curve, global::devDept.Velsadex.Entities.ICurve p1, double tol, ref bool reversed) {  return default(int); }
        public static bool IsSolid(global::devDept.Velsadex.Entities.Entity entity) {  return default(bool); }
        public static void SortAndOrient(global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> curves) { }
        public static void SplitEdgesOnSeams(global::devDept.Velsadex.Entities.Solid3D p0) { }
        public static void Discretize(global::devDept.Velsadex.Entities.ICurve outer, global::System.Collections.Generic.IList<global::devDept.Velsadex.Entities.ICurve> inners, double tolerance, out global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D> outerList, out global::System.Collections.Generic.IList<global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D>> innersList, bool p5) { outerList = default(global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D>); innersList = default(global::System.Collections.Generic.IList<global::System.Collections.Generic.IList<global::devDept.Geometry.Point3D>>); }
        public static dynamic mgy = global::Nothing.Value;
        public static void SplitAtParameters(global::devDept.Velsadex.Entities.Entity edge, global::System.Collections.Generic.List<double> os, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> edgePieces) { }
        public static global::devDept.Geometry.Segment3D ExitPoints(global::devDept.Geometry.Point3D point, global::devDept.Geometry.UtilityEx.ame axis, global::devDept.Geometry.Point3D p2, global::devDept.Geometry.Point3D p3, double p4) { return null; }
        public static void SplitAtParameters(global::devDept.Velsadex.Entities.ICurve edge, global::System.Collections.Generic.List<double> os, global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> edgePieces) { }
        /// <summary>Splits count items into chunks, one a processor at most: the chunk count, each chunk's first index and size.</summary>
        public static int GetCpuCount(int count, out int[] starts, out int[] sizes) { int n = Math.Max(1, Math.Min(Environment.ProcessorCount, count)); starts = new int[n]; sizes = new int[n]; for (int i = 0, s = 0; i < n; i++) { sizes[i] = count / n + (i < count % n ? 1 : 0); starts[i] = s; s += sizes[i]; } return n; }
        public static void CalculateModelBox(global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.Entity> shortenLengthEntities, object layersToSave, out dynamic modelMin, out dynamic modelMax, out dynamic isBoxEmpty) { modelMin = global::Nothing.Value; modelMax = global::Nothing.Value; isBoxEmpty = global::Nothing.Value; }
        public static global::devDept.Geometry.Segment3D ExitPoints(global::devDept.Geometry.Point3D a, global::devDept.Geometry.UtilityEx.Axis axis, object boxMin, object boxMax, int p4) {  return default(global::devDept.Geometry.Segment3D); }
        public static global::devDept.Geometry.Segment3D ExitPoints(global::devDept.Geometry.Point3D point, global::devDept.Geometry.UtilityEx.ame axis, global::devDept.Geometry.Point3D p2, global::devDept.Geometry.Point3D p3, int p4) {  return default(global::devDept.Geometry.Segment3D); }
        public static int GetOuterIndex(global::System.Collections.Generic.List<global::devDept.Velsadex.Entities.ICurve> boundaries, int p1) {  return default(int); }
        public static string GetUnusedBlockName<T>(string fullName, global::System.Collections.Generic.Dictionary<string, T> importedBlocks) {  return default(string); }
        public static void SortAndOrient(global::devDept.Velsadex.Entities.ICurve[] ent, bool p1, bool p2, int p3) { }
        public static global::devDept.Velsadex.Entities.ICurve SmartAdd(global::devDept.Velsadex.Entities.ICurve[] ent, bool p1) {  return default(global::devDept.Velsadex.Entities.ICurve); }
        public partial class Axis
        {
            public static global::devDept.Geometry.UtilityEx.Axis X;
            public static global::devDept.Geometry.UtilityEx.Axis Z;
            public static global::devDept.Geometry.UtilityEx.Axis Y;
        }
        public partial class CurveSide
        {
            public static global::devDept.Geometry.UtilityEx.CurveSide Equal;
            public static global::devDept.Geometry.UtilityEx.CurveSide Extremes;
            public static global::devDept.Geometry.UtilityEx.CurveSide Union;
            public static global::devDept.Geometry.UtilityEx.CurveSide Difference;
            public static global::devDept.Geometry.UtilityEx.CurveSide Intersection;
        }
        public partial class ame
        {
            public static global::devDept.Geometry.UtilityEx.ame X;
            public static global::devDept.Geometry.UtilityEx.ame Z;
            public static global::devDept.Geometry.UtilityEx.ame Y;
        }
    }

    public enum angularUnitsType
    {
        Degrees,
        Radians,
    }

    public enum booleanFailureType
    {
        NotIntersecting,
        Success,
    }

    public enum linearUnitsType
    {
        Meters,
        Unitless,
        Inches,
        Millimeters,
        Feet,
        Miles,
        Kilometers,
        Mils,
        Microns,
        Centimeters,
        Microinches,
        USSurveyFeet,
        NoUnits,
        Micrometers,
        NoUnit,
    }

    public enum ssiFailureType
    {
        DontTouch,
        InvalidIntersectionCurves,
        UnknownFailure,
        Success,
    }

    /// <summary>The units a translator supports, one flag a unit; Metric and English join their units.</summary>
    [global::System.Flags]
    public enum supportedLinearUnitsType
    {
        NoUnits = 0,
        Unitless = 1,
        Interchangeable = 2,
        Inches = 4,
        Feet = 8,
        Miles = 16,
        Millimeters = 32,
        Centimeters = 64,
        Meters = 128,
        Kilometers = 256,
        Microinches = 512,
        Mils = 1024,
        Microns = 2048,
        UnitsAndFeet = 4096,
        Micrometers = Microns,
        Metric = Millimeters | Centimeters | Meters | Kilometers | Micrometers,
        English = Inches | Feet | Miles | Microinches | Mils,
        All = Unitless | Metric | English,
    }

    public partial class sweepMethodType
    {
    }

    public enum textureMappingType
    {
        Plate,
        Cubic,
        Cylindrical,
        Spherical,
    }

    public partial class tr
    {
        public double Radius;
        public global::devDept.Geometry.Point3D Center;
    }

}
