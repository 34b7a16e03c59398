// Stand-in for the Teigha DWG/DXF library (written from its callers in 003_devDeptVelsadex): the
// types and members 003 calls. A CAD system's library: it reads and writes no real DWG or DXF file.
using System;
using System.Collections;
using System.Collections.Generic;
using Teigha.DatabaseServices;
using Teigha.Geometry;

namespace Teigha.Geometry
{
    public partial class CircularArc2d : Curve2d
    {
        public CircularArc2d() { }
        /// <summary>
        /// Ignores the three points, so Center stays null and the angles stay 0. The library builds
        /// the arc through them. SetAngles is also empty.
        /// </summary>
        public CircularArc2d(global::Teigha.Geometry.Point2d startPoint, global::Teigha.Geometry.Point2d point, global::Teigha.Geometry.Point2d endPoint) {  }
        public global::Teigha.Geometry.Point2d Center;
        public dynamic Radius = global::Nothing.Value;
        public void SetAngles(int startAngle, double endAngle) { }
        public double StartAngle;
        public double EndAngle;
        public bool IsClockWise;
    }

    public partial class Cone : Surface
    {
        public bool IsOuterNormal;
        public dynamic AxisOfSymmetry = global::Nothing.Value;
        public dynamic ReferenceAxis = global::Nothing.Value;
        public dynamic BaseCenter = global::Nothing.Value;
        public dynamic Apex = global::Nothing.Value;
        public dynamic HalfAngle = global::Nothing.Value;
        public double BaseRadius;
    }

    public partial class CoordinateSystem3d
    {
        public CoordinateSystem3d() { }
        public global::Teigha.Geometry.Vector3d Xaxis;
        public global::Teigha.Geometry.Vector3d Yaxis;
        public dynamic Origin = global::Nothing.Value;
        public CoordinateSystem3d(global::Teigha.Geometry.Point3d origin, global::Teigha.Geometry.Vector3d xAxis, global::Teigha.Geometry.Vector3d yAxis) {  }
    }

    public partial class Curve2d : IDisposable
    {
        public void Dispose() { }
    }

    public partial class Curve2dCollection : List<Curve2d>
    {
    }

    public partial class Curve3d
    {
        public bool HasStartPoint;
        public bool HasEndPoint;
        public dynamic StartPoint { get; set; } = global::Nothing.Value;
        public dynamic EndPoint { get; set; } = global::Nothing.Value;
    }

    public partial class Cylinder : Surface
    {
        public bool IsOuterNormal;
        public dynamic AxisOfSymmetry = global::Nothing.Value;
        public dynamic ReferenceAxis = global::Nothing.Value;
        public dynamic Origin = global::Nothing.Value;
        public double Radius;
    }

    public partial class DoubleCollection : List<double>
    {
        public DoubleCollection() { }
        public DoubleCollection(dynamic length) {  }
    }

    public partial class EllipticalArc2d : Curve2d
    {
        /// <summary>
        /// Stores nothing, so the fields keep their initial values. LineSegment2d.Set is empty in
        /// the same way, while the library sets the curve's geometry.
        /// </summary>
        public void Set(global::Teigha.Geometry.Point2d center, global::Teigha.Geometry.Vector2d majorAxis, global::Teigha.Geometry.Vector2d minorAxis, dynamic radiusX, dynamic radiusY, dynamic t0, dynamic t1) { }
        public dynamic Center = global::Nothing.Value;
        public dynamic MajorAxis = global::Nothing.Value;
        public dynamic MinorAxis = global::Nothing.Value;
        public dynamic EndAngle = global::Nothing.Value;
        public dynamic StartAngle = global::Nothing.Value;
        public double MajorRadius;
        public double MinorRadius;
    }

    public partial class EllipticalArc3d : Curve3d
    {
        public dynamic GetPlane() {  return global::Nothing.Value; }
        public dynamic Center = global::Nothing.Value;
        public dynamic MajorRadius = global::Nothing.Value;
        public dynamic MinorRadius = global::Nothing.Value;
        public dynamic StartAngle = global::Nothing.Value;
        public dynamic EndAngle = global::Nothing.Value;
    }

    public partial class EllipticalCone : Surface
    {
        public dynamic BaseCenter = global::Nothing.Value;
        public dynamic MajorAxis = global::Nothing.Value;
        public dynamic MinorAxis = global::Nothing.Value;
        public double MajorRadius;
        public double MinorRadius;
        public double HalfAngle;
        public dynamic Height = global::Nothing.Value;
    }

    public partial class EllipticalCylinder : Surface
    {
        public dynamic Origin = global::Nothing.Value;
        public dynamic MajorAxis = global::Nothing.Value;
        public dynamic MinorAxis = global::Nothing.Value;
        public double MajorRadius;
        public double MinorRadius;
        public dynamic Height = global::Nothing.Value;
    }

    public partial class Extents3d
    {
    }

    public partial class ExternalBoundedSurface : Surface
    {
        public bool IsPlane;
        public bool IsCylinder;
        public bool IsCone;
        public bool IsSphere;
        public bool IsTorus;
        public bool IsEllipCylinder;
        public global::Teigha.Geometry.Surface BaseSurface;
        public bool IsEllipCone;
    }

    public partial class KnotCollection : List<double>
    {
    }

    public partial class LineSegment2d : Curve2d
    {
        public void Set(global::Teigha.Geometry.Point2d startPoint, global::Teigha.Geometry.Point2d endPoint) { }
        public dynamic StartPoint { get; set; } = global::Nothing.Value;
        public dynamic EndPoint { get; set; } = global::Nothing.Value;
    }

    public partial class LineSegment3d : Curve3d
    {
    }

    public partial class Matrix3d
    {
        public Matrix3d() { }
        public Matrix3d(object data) {  }
        /// <summary>
        /// IsScaledOrtho is always false and get_ElementAt always 0, and the constructor ignores
        /// its data. The library answers from the matrix's real elements, for example ones on an
        /// identity matrix's diagonal.
        /// </summary>
        public bool IsScaledOrtho() {  return default(bool); }
        public double get_ElementAt(int row, int col) {  return default(double); }
    }

    public partial class NurbCurve2d : Curve2d
    {
        public NurbCurve2d() { }
        public NurbCurve2d(int degree, global::Teigha.Geometry.KnotCollection knots, global::Teigha.Geometry.Point2dCollection controlPoints, global::Teigha.Geometry.DoubleCollection weights, bool is3d) {  }
        public NurbCurve2d(object degree, global::Teigha.Geometry.KnotCollection kc, global::Teigha.Geometry.Point2dCollection cp2, bool p3) {  }
        public dynamic NumControlPoints = global::Nothing.Value;
        public bool IsRational;
        public global::Teigha.Geometry.Point2d GetControlPointAt(int k) {  return default(global::Teigha.Geometry.Point2d); }
        public double GetWeightAt(int k) {  return default(double); }
        public dynamic Knots = global::Nothing.Value;
        public int Degree;
    }

    public partial class NurbCurve3d : Curve3d
    {
        public NurbCurve3d() { }
        public NurbCurve3d(object degree, object knots, global::Teigha.Geometry.Point3dCollection controlPoints, object weights, bool is3d) {  }
        public bool IsRational;
        public int NumberOfKnots;
        public dynamic NumberOfControlPoints = global::Nothing.Value;
        public global::Teigha.Geometry.Point3d ControlPointAt(int p) {  return default(global::Teigha.Geometry.Point3d); }
        public dynamic GetWeightAt(int p) {  return global::Nothing.Value; }
        public double KnotAt(int r) {  return default(double); }
        public int Degree;
    }

    public partial class NurbSurface : Surface
    {
        public NurbSurface() { }
        public NurbSurface(dynamic degreeU, dynamic degreeV, int propsU, int propsV, dynamic countU, dynamic countV, global::Teigha.Geometry.Point3dCollection controlPoints, object weights, object knotsU, object knotsV) {  }
        public global::Teigha.Geometry.NurbSurfaceDefinition GetDefinition() {  return default(global::Teigha.Geometry.NurbSurfaceDefinition); }
    }

    public partial class NurbSurfaceDefinition
    {
        public dynamic NumberOfControlPointsInU = global::Nothing.Value;
        public int NumberOfControlPointsInV;
        public dynamic ControlPoints = global::Nothing.Value;
        public dynamic Weights = global::Nothing.Value;
        public dynamic UKnots = global::Nothing.Value;
        public dynamic VKnots = global::Nothing.Value;
        public int DegreeInU;
        public int DegreeInV;
    }

    public partial class Plane : Surface
    {
        /// <summary>
        /// Gives null. The library returns the plane's origin and axes.
        /// </summary>
        public global::Teigha.Geometry.CoordinateSystem3d GetCoordinateSystem() {  return default(global::Teigha.Geometry.CoordinateSystem3d); }
    }

    public partial class Point2d
    {
        public Point2d() { }
        /// <summary>
        /// Point2d and Point3d are classes here, so their default is null, and their constructors
        /// ignore the coordinates, leaving X, Y and Z at 0. In the library they are value types
        /// that keep the given coordinates.
        /// </summary>
        public Point2d(dynamic x, dynamic y) {  }
        public Point2d(double[] coordinates) {  }
        public Point2d(dynamic coordinates) {  }
        public double X;
        public double Y;
        public dynamic ToArray() {  return global::Nothing.Value; }
    }

    public partial class Point2dCollection : List<Point2d>
    {
    }

    public partial class Point3d
    {
        public Point3d() { }
        public Point3d(dynamic coordinates) {  }
        public static dynamic Origin = global::Nothing.Value;
        public Point3d(dynamic x, dynamic y, dynamic z) {  }
        public double X;
        public double Y;
        public double Z;
    }

    public partial class Point3dCollection : List<Point3d>
    {
    }

    public partial class Scale3d
    {
        public Scale3d() { }
        /// <summary>
        /// Ignores the factors, so X, Y and Z stay 0. The library stores them.
        /// </summary>
        public Scale3d(double scx, double scy, double scz) {  }
        public double X;
        public double Y;
        public double Z;
    }

    public partial class Sphere : Surface
    {
        public bool IsOuterNormal;
        public dynamic Center = global::Nothing.Value;
        public dynamic NorthAxis = global::Nothing.Value;
        public dynamic ReferenceAxis = global::Nothing.Value;
        public dynamic Radius = global::Nothing.Value;
    }

    public partial class Surface
    {
    }

    public partial class Torus : Surface
    {
        public bool IsOuterNormal;
        public dynamic Center = global::Nothing.Value;
        public dynamic AxisOfSymmetry = global::Nothing.Value;
        public dynamic ReferenceAxis = global::Nothing.Value;
        public double MajorRadius;
        public double MinorRadius;
    }

    public partial class Vector2d
    {
        public Vector2d() { }
        public Vector2d(dynamic coordinates) {  }
    }

    public partial class Vector3d
    {
        public Vector3d() { }
        public Vector3d(object coordinates) {  }
    }

}
