// Stand-in for the missing devDept.Geometry point and vector types (written from their callers in
// 002/003/004): plain value arithmetic, no part of the CAD kernel.
using System;
using System.Xml.Linq;

namespace devDept.Geometry
{
    /// <summary>
    /// Plain mutable coordinate classes with public fields. Point2D and Point3D hold the distance,
    /// arithmetic and transform code, Vector2D and Vector3D derive from them and add length,
    /// normalization, dot and cross products, and the remaining classes extend Point3D with a
    /// weight, colour, texture coordinates, normal or displacement. Every arithmetic operator
    /// builds a new object, while Normalize, Negate, Zero and TransformBy change the instance
    /// itself. TransformBy applies the first three rows of a Transformation; the Vector3D override
    /// leaves out the translation column, so a vector is only rotated and scaled, never moved.
    /// </summary>
    public class Point2D : ICloneable
    {
        public double X;
        public double Y;

        public Point2D() { }
        public Point2D(double x, double y) { X = x; Y = y; }
        public Point2D(double[] xy) : this(xy[0], xy[1]) { }

        public static Point2D Origin { get { return new Point2D(0, 0); } }
        public static Point2D MinValue { get { return new Point2D(double.MinValue, double.MinValue); } }
        public static Point2D MaxValue { get { return new Point2D(double.MaxValue, double.MaxValue); } }

        public virtual double[] ToArray() { return new[] { X, Y }; }
        public virtual object Clone() { return new Point2D(X, Y); }

        public double DistanceTo(Point2D other) { return Math.Sqrt((X - other.X) * (X - other.X) + (Y - other.Y) * (Y - other.Y)); }

        public static Point2D operator +(Point2D a, Vector2D b) { return new Point2D(a.X + b.X, a.Y + b.Y); }
        public static Vector2D operator -(Point2D a, Point2D b) { return new Vector2D(a.X - b.X, a.Y - b.Y); }
        public static Point2D operator *(Point2D a, double s) { return new Point2D(a.X * s, a.Y * s); }

        public override string ToString() { return X + ", " + Y; }
    }

    public class Vector2D : Point2D
    {
        public Vector2D() { }
        public Vector2D(double x, double y) : base(x, y) { }
        /// <summary>The vector from b to a.</summary>
        public static Vector2D Subtract(Point2D a, Point2D b) { return new Vector2D(a.X - b.X, a.Y - b.Y); }
        public Vector2D(Point2D from, Point2D to) : base(to.X - from.X, to.Y - from.Y) { }

        public double Length { get { return Math.Sqrt(X * X + Y * Y); } }
        public void Normalize() { double l = Length; if (l > 0) { X /= l; Y /= l; } }
        public static double Dot(Vector2D a, Vector2D b) { return a.X * b.X + a.Y * b.Y; }
        public static Vector2D operator *(double s, Vector2D v) { return new Vector2D(v.X * s, v.Y * s); }
        public static Vector2D operator *(Vector2D v, double s) { return new Vector2D(v.X * s, v.Y * s); }
        public override object Clone() { return new Vector2D(X, Y); }
    }

    public class Point3D : Point2D
    {
        public double Z;

        public Point3D() { }
        public Point3D(double x, double y) : base(x, y) { }
        public Point3D(double x, double y, double z) : base(x, y) { Z = z; }
        public Point3D(double[] xyz) : base(xyz[0], xyz[1]) { if (xyz.Length > 2) Z = xyz[2]; }
        public Point3D(Point3D other) : base(other.X, other.Y) { Z = other.Z; }

        public static new Point3D Origin { get { return new Point3D(0, 0, 0); } }
        public static new Point3D MinValue { get { return new Point3D(double.MinValue, double.MinValue, double.MinValue); } }
        public static new Point3D MaxValue { get { return new Point3D(double.MaxValue, double.MaxValue, double.MaxValue); } }

        public static bool AreEqual(Point3D a, Point3D b, double tolerance) { return DistanceSquared(a, b) <= tolerance * tolerance; }

        /// <summary>The point of the segment nearest to this one.</summary>
        public Point3D ProjectTo(Segment3D segment) { return segment.PointAt(segment.Project(this)); }

        /// <summary>True when the point lies in the box given by its min and max corners.</summary>
        public bool IsInside(Point3D boxMin, Point3D boxMax) { return X >= boxMin.X && X <= boxMax.X && Y >= boxMin.Y && Y <= boxMax.Y && Z >= boxMin.Z && Z <= boxMax.Z; }

        public void WriteAsFloat(System.IO.BinaryWriter writer) { writer.Write((float)X); writer.Write((float)Y); writer.Write((float)Z); }

        public override double[] ToArray() { return new[] { X, Y, Z }; }
        public override object Clone() { return new Point3D(X, Y, Z); }

        public double this[int index] { get { return index == 0 ? X : index == 1 ? Y : Z; } set { if (index == 0) X = value; else if (index == 1) Y = value; else Z = value; } }

        public virtual XElement GetXElement() { return new XElement("Point3D", new XAttribute("X", X), new XAttribute("Y", Y), new XAttribute("Z", Z)); }

        public double DistanceTo(Point3D other) { return Math.Sqrt(DistanceSquared(this, other)); }
        public static double Distance(Point3D a, Point3D b) { return Math.Sqrt(DistanceSquared(a, b)); }
        /// <summary>Distance to the nearest point of the segment.</summary>
        public double DistanceTo(Segment3D segment) { double t = Math.Max(0, Math.Min(1, segment.Project(this))); return DistanceTo(segment.PointAt(t)); }
        public static double DistanceSquared(Point3D a, Point3D b) { double dx = a.X - b.X, dy = a.Y - b.Y, dz = a.Z - b.Z; return dx * dx + dy * dy + dz * dz; }

        public static Point3D operator +(Point3D a, Point3D b) { return new Point3D(a.X + b.X, a.Y + b.Y, a.Z + b.Z); }
        public static Point3D operator +(Point3D a, Vector3D b) { return new Point3D(a.X + b.X, a.Y + b.Y, a.Z + b.Z); }
        public static Vector3D operator -(Point3D a, Point3D b) { return new Vector3D(a.X - b.X, a.Y - b.Y, a.Z - b.Z); }
        public static Point3D operator -(Point3D a, Vector3D b) { return new Point3D(a.X - b.X, a.Y - b.Y, a.Z - b.Z); }
        public static Point3D operator *(Point3D a, double s) { return new Point3D(a.X * s, a.Y * s, a.Z * s); }
        /// <summary>Dot product of the position vectors.</summary>
        public static double operator *(Point3D a, Point3D b) { return a.X * b.X + a.Y * b.Y + a.Z * b.Z; }
        public static Point3D operator *(double s, Point3D a) { return a * s; }
        public static Point3D operator /(Point3D a, double s) { return new Point3D(a.X / s, a.Y / s, a.Z / s); }

        public virtual void TransformBy(Transformation t)
        {
            double x = X, y = Y, z = Z;
            X = t[0, 0] * x + t[0, 1] * y + t[0, 2] * z + t[0, 3];
            Y = t[1, 0] * x + t[1, 1] * y + t[1, 2] * z + t[1, 3];
            Z = t[2, 0] * x + t[2, 1] * y + t[2, 2] * z + t[2, 3];
        }

        public override string ToString() { return X + ", " + Y + ", " + Z; }
    }

    public class Vector3D : Point3D
    {
        public Vector3D() { }
        public Vector3D(double x, double y) : base(x, y, 0) { }
        public Vector3D(double x, double y, double z) : base(x, y, z) { }
        public Vector3D(Point3D from, Point3D to) : base(to.X - from.X, to.Y - from.Y, to.Z - from.Z) { }
        public Vector3D(Point3D p) : base(p.X, p.Y, p.Z) { }

        /// <summary>The unit normal of the triangle p1, p2, p3 (counter-clockwise seen from its front).</summary>
        public Vector3D(Point3D p1, Point3D p2, Point3D p3)
        {
            var n = Cross(new Vector3D(p1, p2), new Vector3D(p1, p3));
            n.Normalize();
            X = n.X; Y = n.Y; Z = n.Z;
        }
        public Vector3D(double[] xyz) : base(xyz) { }

        public static Vector3D AxisX { get { return new Vector3D(1, 0, 0); } }
        public static Vector3D AxisY { get { return new Vector3D(0, 1, 0); } }
        public static Vector3D AxisZ { get { return new Vector3D(0, 0, 1); } }

        public double Length { get { return Math.Sqrt(X * X + Y * Y + Z * Z); } }
        public bool IsZero { get { return Length < 1e-12; } }
        public bool IsUnit { get { return Math.Abs(Length - 1) < 1e-9; } }
        /// <summary>Angle of the projection on the XY plane from the X axis.</summary>
        public double AngleInXY { get { return Math.Atan2(Y, X); } }
        /// <summary>Angle between the vector and the XY plane.</summary>
        public double AngleFromXY { get { return Math.Atan2(Z, Math.Sqrt(X * X + Y * Y)); } }
        /// <summary>Makes the vector unit length; false when it is zero.</summary>
        public bool Normalize() { double l = Length; if (l <= 0) return false; X /= l; Y /= l; Z /= l; return true; }
        public void Negate() { X = -X; Y = -Y; Z = -Z; }
        /// <summary>Sets all components to zero.</summary>
        public void Zero() { X = Y = Z = 0; }
        public override object Clone() { return new Vector3D(X, Y, Z); }

        public static double Dot(Vector3D a, Vector3D b) { return a.X * b.X + a.Y * b.Y + a.Z * b.Z; }
        public static Vector3D Cross(Vector3D a, Vector3D b) { return new Vector3D(a.Y * b.Z - a.Z * b.Y, a.Z * b.X - a.X * b.Z, a.X * b.Y - a.Y * b.X); }
        public static Vector3D Subtract(Point3D a, Point3D b) { return new Vector3D(a.X - b.X, a.Y - b.Y, a.Z - b.Z); }
        public static double AngleBetween(Vector3D a, Vector3D b) { return Math.Acos(Math.Max(-1, Math.Min(1, Dot(a, b) / (a.Length * b.Length)))); }
        public static bool AreParallel(Vector3D a, Vector3D b) { return Cross(a, b).Length <= 1e-9 * a.Length * b.Length; }
        public static bool AreOrthogonal(Vector3D a, Vector3D b) { return Math.Abs(Dot(a, b)) <= 1e-9 * a.Length * b.Length; }
        public static bool AreCoincident(Vector3D a, Vector3D b) { return AreCoincident(a, b, 1e-9); }
        public static bool AreCoincident(Vector3D a, Vector3D b, double tolerance) { return AreParallel(a, b) && Dot(a, b) > 0 && Math.Abs(a.Length - b.Length) <= tolerance; }
        public static bool AreOpposite(Vector3D a, Vector3D b) { return AreOpposite(a, b, 1e-9); }
        public static bool AreOpposite(Vector3D a, Vector3D b, double tolerance) { return Cross(a, b).Length <= tolerance * a.Length * b.Length && Dot(a, b) < 0; }

        public override void TransformBy(Transformation t)
        {
            double x = X, y = Y, z = Z;
            X = t[0, 0] * x + t[0, 1] * y + t[0, 2] * z;
            Y = t[1, 0] * x + t[1, 1] * y + t[1, 2] * z;
            Z = t[2, 0] * x + t[2, 1] * y + t[2, 2] * z;
        }

        public static Vector3D operator +(Vector3D a, Vector3D b) { return new Vector3D(a.X + b.X, a.Y + b.Y, a.Z + b.Z); }
        public static Vector3D operator -(Vector3D a, Vector3D b) { return new Vector3D(a.X - b.X, a.Y - b.Y, a.Z - b.Z); }
        public static Vector3D operator -(Vector3D a) { return new Vector3D(-a.X, -a.Y, -a.Z); }
        public static Vector3D operator *(Vector3D a, double s) { return new Vector3D(a.X * s, a.Y * s, a.Z * s); }
        /// <summary>Dot product.</summary>
        public static double operator *(Vector3D a, Vector3D b) { return Dot(a, b); }
        public static Vector3D operator *(double s, Vector3D a) { return a * s; }
        public static Vector3D operator /(Vector3D a, double s) { return new Vector3D(a.X / s, a.Y / s, a.Z / s); }
    }

    public class Point4D : Point3D
    {
        public double W;

        public Point4D() { }
        public Point4D(double x, double y, double z) : this(x, y, z, 1) { }
        public Point4D(double x, double y, double z, double w) : base(x, y, z) { W = w; }

        public override double[] ToArray() { return new[] { X, Y, Z, W }; }
        /// <summary>The point divided by its weight.</summary>
        public Point3D Euclid { get { return new Point3D(X / W, Y / W, Z / W); } }
        public override object Clone() { return new Point4D(X, Y, Z, W); }
    }

    /// <summary>A point with a colour.</summary>
    public class PointRGB : Point3D
    {
        public byte R;
        public byte G;
        public byte B;

        public PointRGB() { }
        public PointRGB(double x, double y, double z, byte r, byte g, byte b) : base(x, y, z) { R = r; G = g; B = b; }
        public PointRGB(double x, double y, double z, System.Drawing.Color color) : this(x, y, z, color.R, color.G, color.B) { }

        public override object Clone() { return new PointRGB(X, Y, Z, R, G, B); }
    }

    /// <summary>A point with a texture coordinate U.</summary>
    public class PointU : Point3D
    {
        public double U;

        public PointU() { }
        public PointU(double x, double y, double z, double u) : base(x, y, z) { U = u; }
    }

    /// <summary>A point with texture coordinates U and V.</summary>
    public class PointUv : PointU
    {
        public double V;

        public PointUv() { }
        public PointUv(double x, double y, double z, double u, double v) : base(x, y, z, u) { V = v; }
    }

    /// <summary>A point with a normal, texture coordinates and an index into a colour map.</summary>
    public class PointNormalUv : PointUv
    {
        public double Nx;
        public double Ny;
        public double Nz;
        public float colorIndex;

        public PointNormalUv() { }
        public PointNormalUv(double x, double y, double z, double nx, double ny, double nz, double u, double v) : base(x, y, z, u, v) { Nx = nx; Ny = ny; Nz = nz; }

        public Vector3D Normal { get { return new Vector3D(Nx, Ny, Nz); } }
    }

    /// <summary>A point with a displacement, drawn at the point plus the displacement times an amplification.</summary>
    public class PointWithDisplacement : Point3D
    {
        public Vector3D Displacement = new Vector3D();

        public PointWithDisplacement() { }
        public PointWithDisplacement(double x, double y, double z, Vector3D displacement) : base(x, y, z) { Displacement = displacement; }

        public float DisplacementX(double amplification) { return (float)(X + amplification * Displacement.X); }
        public float DisplacementY(double amplification) { return (float)(Y + amplification * Displacement.Y); }
        public float DisplacementZ(double amplification) { return (float)(Z + amplification * Displacement.Z); }
    }
}
