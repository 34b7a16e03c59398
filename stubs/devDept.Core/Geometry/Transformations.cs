// Stand-in for the missing devDept.Geometry transformation family, Plane, Interval, segments and
// Quaternion (written from their callers in 002/003): plain 4x4 matrix and vector arithmetic.
using System;

namespace devDept.Geometry
{
    /// <summary>A 4x4 affine transformation, row-major, acting on column vectors.</summary>
    public class Transformation : ICloneable
    {
        protected double[,] m = new double[4, 4];

        public Transformation() { Identity(); }

        public Transformation(double[,] matrix) { Array.Copy(matrix, m, 16); }

        /// <summary>Maps the world axes onto the given frame.</summary>
        public Transformation(Point3D origin, Vector3D xAxis, Vector3D yAxis, Vector3D zAxis)
        {
            Identity();
            m[0, 0] = xAxis.X; m[0, 1] = yAxis.X; m[0, 2] = zAxis.X; m[0, 3] = origin.X;
            m[1, 0] = xAxis.Y; m[1, 1] = yAxis.Y; m[1, 2] = zAxis.Y; m[1, 3] = origin.Y;
            m[2, 0] = xAxis.Z; m[2, 1] = yAxis.Z; m[2, 2] = zAxis.Z; m[2, 3] = origin.Z;
        }

        public double this[int row, int col] { get { return m[row, col]; } set { m[row, col] = value; } }

        public double[,] Matrix { get { return m; } set { m = value; } }

        /// <summary>Sets this to a rotation by an angle in radians about an axis through the origin.</summary>
        public void Rotation(double angle, Vector3D axis) { m = new Rotation(angle, axis).m; }

        /// <summary>Sets this to the map from the frame of one plane onto the frame of another.</summary>
        public void Rotation(Plane from, Plane to) { m = new Align3D(from, to).m; }

        /// <summary>Sets this to the map from one frame (origin and axes) onto another.</summary>
        public void Rotation(Point3D origin1, Vector3D x1, Vector3D y1, Vector3D z1, Point3D origin2, Vector3D x2, Vector3D y2, Vector3D z2)
        {
            var a = new Transformation(origin1, x1, y1, z1);
            a.Invert();
            m = (new Transformation(origin2, x2, y2, z2) * a).m;
        }

        private double Det3() { return m[0, 0] * (m[1, 1] * m[2, 2] - m[1, 2] * m[2, 1]) - m[0, 1] * (m[1, 0] * m[2, 2] - m[1, 2] * m[2, 0]) + m[0, 2] * (m[1, 0] * m[2, 1] - m[1, 1] * m[2, 0]); }

        /// <summary>True when the transformation mirrors (negative determinant).</summary>
        public bool IsReversed() { return Det3() < 0; }

        public double ScaleFactorX { get { return Math.Sqrt(m[0, 0] * m[0, 0] + m[1, 0] * m[1, 0] + m[2, 0] * m[2, 0]); } }
        public double ScaleFactorY { get { return Math.Sqrt(m[0, 1] * m[0, 1] + m[1, 1] * m[1, 1] + m[2, 1] * m[2, 1]); } }
        public double ScaleFactorZ { get { return Math.Sqrt(m[0, 2] * m[0, 2] + m[1, 2] * m[1, 2] + m[2, 2] * m[2, 2]); } }

        public bool IsScaleFactorUniform() { return Math.Abs(ScaleFactorX - ScaleFactorY) < 1e-9 && Math.Abs(ScaleFactorX - ScaleFactorZ) < 1e-9; }

        public void Identity()
        {
            Array.Clear(m, 0, 16);
            m[0, 0] = m[1, 1] = m[2, 2] = m[3, 3] = 1;
        }

        public bool IsIdentity()
        {
            for (int i = 0; i < 4; i++)
                for (int j = 0; j < 4; j++)
                    if (Math.Abs(m[i, j] - (i == j ? 1 : 0)) > 1e-12) return false;
            return true;
        }

        public virtual object Clone() { return new Transformation(m); }

        /// <summary>The 16 entries row after row.</summary>
        public double[] MatrixAsVectorByRow { get { return MatrixAsVector; } }

        /// <summary>The translation part.</summary>
        public Vector3D Translation() { return new Vector3D(m[0, 3], m[1, 3], m[2, 3]); }

        /// <summary>
        /// The X and Y axes of the object coordinate system of a normal by the arbitrary-axis rule:
        /// X = (Y or Z world axis) x normal, whichever the normal is not near.
        /// </summary>
        public static void AutocadOCS(Vector3D normal, out Vector3D zAxis, out Vector3D xAxis)
        {
            zAxis = (Vector3D)normal.Clone();
            zAxis.Normalize();
            xAxis = Math.Abs(zAxis.X) < 1.0 / 64 && Math.Abs(zAxis.Y) < 1.0 / 64 ? Vector3D.Cross(Vector3D.AxisY, zAxis) : Vector3D.Cross(Vector3D.AxisZ, zAxis);
            xAxis.Normalize();
        }

        public double[] MatrixAsVector
        {
            get { var v = new double[16]; for (int i = 0; i < 4; i++) for (int j = 0; j < 4; j++) v[i * 4 + j] = m[i, j]; return v; }
        }

        public Point3D Transform(Point3D p) { var r = (Point3D)p.Clone(); r.TransformBy(this); return r; }

        /// <summary>Inverts in place; returns false and leaves the matrix unchanged when it is singular.</summary>
        public bool Invert()
        {
            // Gauss-Jordan elimination on [m | I].
            var a = (double[,])m.Clone();
            var inv = new Transformation().m;
            for (int c = 0; c < 4; c++)
            {
                int piv = c;
                for (int r = c + 1; r < 4; r++) if (Math.Abs(a[r, c]) > Math.Abs(a[piv, c])) piv = r;
                if (Math.Abs(a[piv, c]) < 1e-300) return false;
                for (int j = 0; j < 4; j++) { double t = a[c, j]; a[c, j] = a[piv, j]; a[piv, j] = t; t = inv[c, j]; inv[c, j] = inv[piv, j]; inv[piv, j] = t; }
                double d = a[c, c];
                for (int j = 0; j < 4; j++) { a[c, j] /= d; inv[c, j] /= d; }
                for (int r = 0; r < 4; r++)
                {
                    if (r == c) continue;
                    double f = a[r, c];
                    for (int j = 0; j < 4; j++) { a[r, j] -= f * a[c, j]; inv[r, j] -= f * inv[c, j]; }
                }
            }
            m = inv;
            return true;
        }

        /// <summary>Transposes the 4x4 matrix in place.</summary>
        public void Transpose()
        {
            for (int i = 0; i < 4; i++)
                for (int j = i + 1; j < 4; j++) { double t = m[i, j]; m[i, j] = m[j, i]; m[j, i] = t; }
        }

        /// <summary>The 16 entries column after column.</summary>
        public double[] MatrixAsVectorByColumn
        {
            get { var v = new double[16]; for (int i = 0; i < 4; i++) for (int j = 0; j < 4; j++) v[j * 4 + i] = m[i, j]; return v; }
        }

        /// <summary>Sets this to a translation by (dx, dy, dz).</summary>
        public void Translation(double dx, double dy, double dz) { Identity(); m[0, 3] = dx; m[1, 3] = dy; m[2, 3] = dz; }

        /// <summary>Sets this to a translation by a vector.</summary>
        public void Translation(Vector3D v) { Translation(v.X, v.Y, v.Z); }

        /// <summary>Sets this to the map from one set of axes onto another, about the origin.</summary>
        public void Rotation(Vector3D x1, Vector3D y1, Vector3D z1, Vector3D x2, Vector3D y2, Vector3D z2)
        {
            Rotation(new Point3D(0, 0, 0), x1, y1, z1, new Point3D(0, 0, 0), x2, y2, z2);
        }

        public static Transformation operator *(Transformation a, Transformation b)
        {
            var r = new Transformation();
            for (int i = 0; i < 4; i++)
                for (int j = 0; j < 4; j++)
                {
                    double s = 0;
                    for (int k = 0; k < 4; k++) s += a.m[i, k] * b.m[k, j];
                    r.m[i, j] = s;
                }
            return r;
        }

        public static Point3D operator *(Transformation t, Point3D p) { return t.Transform(p); }

        public static Vector3D operator *(Transformation t, Vector3D v) { var r = (Vector3D)v.Clone(); r.TransformBy(t); return r; }

        public static Point2D operator *(Transformation t, Point2D p) { var r = t.Transform(new Point3D(p.X, p.Y, 0)); return new Point2D(r.X, r.Y); }
    }

    public class Identity : Transformation
    {
        public Identity() { }
    }

    public class Translation : Transformation
    {
        /// <summary>Message text of a resource table that is missing: empty.</summary>
        public static string IDS_WRONG_INDEX { get { return string.Empty; } }

        public Translation() { }
        public Translation(double dx, double dy, double dz = 0) { m[0, 3] = dx; m[1, 3] = dy; m[2, 3] = dz; }
        public Translation(Vector3D delta) : this(delta.X, delta.Y, delta.Z) { }
    }

    public class Scaling : Transformation
    {
        public Scaling() { }
        public Scaling(double factor) : this(factor, factor, factor) { }
        public Scaling(double sx, double sy, double sz) { m[0, 0] = sx; m[1, 1] = sy; m[2, 2] = sz; }
        public Scaling(Point3D center, double factor) : this(center, factor, factor, factor) { }
        public Scaling(Point3D center, double sx, double sy, double sz)
        {
            m[0, 0] = sx; m[1, 1] = sy; m[2, 2] = sz;
            m[0, 3] = center.X * (1 - sx); m[1, 3] = center.Y * (1 - sy); m[2, 3] = center.Z * (1 - sz);
        }
    }

    /// <summary>Rotation by an angle in radians about an axis through a center (default the origin).</summary>
    public class Rotation : Transformation
    {
        public Rotation() { }
        public Rotation(double angle, Vector3D axis) : this(angle, axis, Point3D.Origin) { }
        public Rotation(double angle, Vector3D axis, Point3D center)
        {
            var u = (Vector3D)axis.Clone();
            u.Normalize();
            double c = Math.Cos(angle), s = Math.Sin(angle), t = 1 - c;
            m[0, 0] = t * u.X * u.X + c; m[0, 1] = t * u.X * u.Y - s * u.Z; m[0, 2] = t * u.X * u.Z + s * u.Y;
            m[1, 0] = t * u.X * u.Y + s * u.Z; m[1, 1] = t * u.Y * u.Y + c; m[1, 2] = t * u.Y * u.Z - s * u.X;
            m[2, 0] = t * u.X * u.Z - s * u.Y; m[2, 1] = t * u.Y * u.Z + s * u.X; m[2, 2] = t * u.Z * u.Z + c;
            for (int i = 0; i < 3; i++)
                m[i, 3] = (i == 0 ? center.X : i == 1 ? center.Y : center.Z) - (m[i, 0] * center.X + m[i, 1] * center.Y + m[i, 2] * center.Z);
        }
    }

    /// <summary>Reflection in a plane.</summary>
    public class Mirror : Transformation
    {
        public Mirror() { }
        public Mirror(Plane plane)
        {
            var n = plane.AxisZ;
            double d = Vector3D.Dot(n, new Vector3D(plane.Origin.X, plane.Origin.Y, plane.Origin.Z));
            double[] v = { n.X, n.Y, n.Z };
            for (int i = 0; i < 3; i++)
            {
                for (int j = 0; j < 3; j++) m[i, j] = (i == j ? 1 : 0) - 2 * v[i] * v[j];
                m[i, 3] = 2 * d * v[i];
            }
        }
    }

    /// <summary>Maps the frame of one plane onto the frame of another.</summary>
    public class Align3D : Transformation
    {
        public Align3D(Plane from, Plane to)
        {
            var a = new Transformation(from.Origin, from.AxisX, from.AxisY, from.AxisZ);
            a.Invert();
            m = Copy(new Transformation(to.Origin, to.AxisX, to.AxisY, to.AxisZ) * a);
        }

        private static double[,] Copy(Transformation t) { var r = new double[4, 4]; for (int i = 0; i < 4; i++) for (int j = 0; j < 4; j++) r[i, j] = t[i, j]; return r; }
    }

    /// <summary>A plane given by an origin and orthonormal axes; AxisZ is its normal.</summary>
    public class Plane : ICloneable
    {
        public Point3D Origin;
        public Vector3D AxisX;
        public Vector3D AxisY;
        public Vector3D AxisZ;

        public Plane() : this(Point3D.Origin, Vector3D.AxisX, Vector3D.AxisY) { }

        public Plane(Point3D origin, Vector3D xAxis, Vector3D yAxis)
        {
            Origin = (Point3D)origin.Clone();
            AxisX = (Vector3D)xAxis.Clone(); AxisX.Normalize();
            AxisZ = Vector3D.Cross(AxisX, yAxis); AxisZ.Normalize();
            AxisY = Vector3D.Cross(AxisZ, AxisX);
        }

        /// <summary>From an origin and the X and Y axis directions given as points.</summary>
        public Plane(Point3D origin, Point3D xAxis, Point3D yAxis) : this(origin, new Vector3D(xAxis), new Vector3D(yAxis)) { }

        public Plane(Point3D origin, Vector3D normal)
        {
            Origin = (Point3D)origin.Clone();
            AxisZ = (Vector3D)normal.Clone(); AxisZ.Normalize();
            var helper = Math.Abs(AxisZ.Z) < 0.9 ? Vector3D.AxisZ : Vector3D.AxisX;
            AxisX = Vector3D.Cross(helper, AxisZ); AxisX.Normalize();
            AxisY = Vector3D.Cross(AxisZ, AxisX);
        }

        /// <summary>From the equation a x + b y + c z + d = 0.</summary>
        public Plane(double[] equation)
            : this(PointOn(equation), new Vector3D(equation[0], equation[1], equation[2])) { }

        private static Point3D PointOn(double[] e)
        {
            double n2 = e[0] * e[0] + e[1] * e[1] + e[2] * e[2];
            double k = -e[3] / n2;
            return new Point3D(e[0] * k, e[1] * k, e[2] * k);
        }

        public static Plane XY { get { return new Plane(Point3D.Origin, Vector3D.AxisX, Vector3D.AxisY); } }
        public static Plane XZ { get { return new Plane(Point3D.Origin, Vector3D.AxisX, Vector3D.AxisZ); } }
        public static Plane YZ { get { return new Plane(Point3D.Origin, Vector3D.AxisY, Vector3D.AxisZ); } }

        public Vector3D Normal { get { return AxisZ; } }

        /// <summary>a, b, c, d of a x + b y + c z + d = 0.</summary>
        public PlaneEquation Equation { get { return new PlaneEquation(AxisZ.X, AxisZ.Y, AxisZ.Z, -Vector3D.Dot(AxisZ, new Vector3D(Origin.X, Origin.Y, Origin.Z))); } }

        /// <summary>Signed distance of a point from the plane.</summary>
        public double DistanceTo(Point3D p) { return Vector3D.Dot(AxisZ, p - Origin); }

        public Point3D PointAt(double u, double v) { return Origin + AxisX * u + AxisY * v; }
        /// <summary>The point at plane coordinates (u, v) raised by w along the normal.</summary>
        public Point3D PointAt(double u, double v, double w) { return Origin + AxisX * u + AxisY * v + AxisZ * w; }
        public Point3D PointAt(Point2D uv) { return PointAt(uv.X, uv.Y); }

        public void TransformBy(Transformation t) { Origin.TransformBy(t); AxisX.TransformBy(t); AxisY.TransformBy(t); AxisZ.TransformBy(t); }

        /// <summary>Coordinates of the point projected on the plane, in the plane's axes.</summary>
        public Point2D Project(Point3D p) { var d = p - Origin; return new Point2D(Vector3D.Dot(d, AxisX), Vector3D.Dot(d, AxisY)); }

        /// <summary>Reverses the normal (swaps the X and Y axes).</summary>
        public void Flip() { var t = AxisX; AxisX = AxisY; AxisY = t; AxisZ.Negate(); }

        public void Translate(Vector3D delta) { Origin = Origin + delta; }

        /// <summary>Rotates the plane by an angle in radians about an axis through a center.</summary>
        public void Rotate(double angle, Vector3D axis, Point3D center) { TransformBy(new Rotation(angle, axis, center)); }

        /// <summary>The line where two planes meet, as a point and a unit direction.</summary>
        public static planeIntersectionType Intersection(Plane a, Plane b, double tolerance, out Point3D linePoint, out Vector3D lineDirection)
        {
            linePoint = null; lineDirection = null;
            var result = Intersection(a, b, out Segment3D line);
            if (result == planeIntersectionType.Line) { linePoint = line.P0; lineDirection = line.Direction; }
            return result;
        }

        /// <summary>The line where two planes meet (a unit segment along it).</summary>
        public static planeIntersectionType Intersection(Plane a, Plane b, out Segment3D line)
        {
            var dir = Vector3D.Cross(a.AxisZ, b.AxisZ);
            line = null;
            if (dir.Length < 1e-12) return Math.Abs(a.DistanceTo(b.Origin)) < 1e-12 ? planeIntersectionType.Plane : planeIntersectionType.Parallel;
            double[] ea = a.Equation.ToArray(), eb = b.Equation.ToArray();
            double d1 = -ea[3], d2 = -eb[3];
            var n1 = a.AxisZ; var n2 = b.AxisZ;
            var p = (Vector3D.Cross(n2, dir) * d1 + Vector3D.Cross(dir, n1) * d2) / Vector3D.Dot(dir, dir);
            var start = new Point3D(p.X, p.Y, p.Z);
            dir.Normalize();
            line = new Segment3D(start, start + dir);
            return planeIntersectionType.Line;
        }

        public object Clone() { return new Plane(Origin, AxisX, AxisY); }
    }

    /// <summary>The plane a x + b y + c z + d = 0: the normal (a, b, c) as a vector, and d.</summary>
    public class PlaneEquation : Vector3D
    {
        public double D;

        public PlaneEquation() { }
        public PlaneEquation(double a, double b, double c, double d) : base(a, b, c) { D = d; }

        public double this[int index] { get { return index == 0 ? X : index == 1 ? Y : index == 2 ? Z : D; } }

        /// <summary>a x + b y + c z + d at the point (zero on the plane).</summary>
        public double ValueAt(Point3D p) { return X * p.X + Y * p.Y + Z * p.Z + D; }

        public override double[] ToArray() { return new[] { X, Y, Z, D }; }
        public override object Clone() { return new PlaneEquation(X, Y, Z, D); }
    }

    /// <summary>How two planes meet: not at all (parallel), everywhere (the same plane) or along a line.</summary>
    public enum planeIntersectionType { Parallel, Plane, Line, Coplanar }

    public class Interval : ICloneable
    {
        public double Low;
        public double High;

        public Interval() { }
        public Interval(double low, double high) { Low = low; High = high; }

        public double Length { get { return High - Low; } }
        public double Mid { get { return (Low + High) / 2; } }
        public bool Includes(double t) { return t >= Low && t <= High; }
        /// <summary>With inclusive false the ends themselves are left out.</summary>
        public bool Includes(double t, bool inclusive) { return inclusive ? Includes(t) : t > Low && t < High; }
        public bool Includes(double t, double tolerance) { return t >= Low - tolerance && t <= High + tolerance; }
        /// <summary>The value at a normalized parameter (0 at Low, 1 at High).</summary>
        public double ParameterAt(double t) { return Low + t * (High - Low); }
        public object Clone() { return new Interval(Low, High); }
    }

    public class Segment2D
    {
        public Point2D P0;
        public Point2D P1;

        public Segment2D() { }
        public Segment2D(Point2D p0, Point2D p1) { P0 = p0; P1 = p1; }

        public double Length { get { return P0.DistanceTo(P1); } }
        public Point2D MidPoint { get { return new Point2D((P0.X + P1.X) / 2, (P0.Y + P1.Y) / 2); } }

        /// <summary>Where the lines of two segments meet; false when they are parallel.</summary>
        public static bool Intersection(Segment2D a, Segment2D b, out Point2D point)
        {
            point = null;
            double dx1 = a.P1.X - a.P0.X, dy1 = a.P1.Y - a.P0.Y, dx2 = b.P1.X - b.P0.X, dy2 = b.P1.Y - b.P0.Y;
            double den = dx1 * dy2 - dy1 * dx2;
            if (Math.Abs(den) < 1e-15) return false;
            double t = ((b.P0.X - a.P0.X) * dy2 - (b.P0.Y - a.P0.Y) * dx2) / den;
            point = new Point2D(a.P0.X + t * dx1, a.P0.Y + t * dy1);
            return true;
        }
    }

    public class Segment3D
    {
        public Point3D P0;
        public Point3D P1;

        public Segment3D() { }
        public Segment3D(Point3D p0, Point3D p1) { P0 = p0; P1 = p1; }

        public double Length { get { return P0.DistanceTo(P1); } }
        public Point3D MidPoint { get { return (P0 + P1) / 2; } }
        public Vector3D Direction { get { var d = P1 - P0; d.Normalize(); return d; } }

        public Point3D PointAt(double t) { return P0 + (P1 - P0) * t; }

        /// <summary>Parameter of the point's projection on the segment's line (0 at P0, 1 at P1).</summary>
        public double Project(Point3D p) { var d = P1 - P0; double l2 = Vector3D.Dot(d, d); return l2 == 0 ? 0 : Vector3D.Dot(p - P0, d) / l2; }

        public bool IsInPlane(Plane plane, double tolerance) { return Math.Abs(plane.DistanceTo(P0)) <= tolerance && Math.Abs(plane.DistanceTo(P1)) <= tolerance; }

        /// <summary>Where the segment's line meets the plane; false when parallel.</summary>
        public bool IntersectWith(Plane plane, out Point3D point)
        {
            point = null;
            double d0 = plane.DistanceTo(P0), d1 = plane.DistanceTo(P1);
            if (Math.Abs(d0 - d1) < 1e-15) return false;
            point = PointAt(d0 / (d0 - d1));
            return true;
        }

        /// <summary>Where the segment's line meets the plane through three points.</summary>
        public bool IntersectWith(Point3D a, Point3D b, Point3D c, out Point3D point)
        {
            return IntersectWith(new Plane(a, Vector3D.Cross(b - a, c - a)), out point);
        }
    }

    /// <summary>A unit quaternion for rotations.</summary>
    public class Quaternion
    {
        public double X, Y, Z, W = 1;

        public Quaternion() { }
        public Quaternion(double x, double y, double z, double w) { X = x; Y = y; Z = z; W = w; }
        public Quaternion(Vector3D axis, double angleInRadians)
        {
            var u = (Vector3D)axis.Clone(); u.Normalize();
            double s = Math.Sin(angleInRadians / 2);
            X = u.X * s; Y = u.Y * s; Z = u.Z * s; W = Math.Cos(angleInRadians / 2);
        }

        public static Quaternion operator *(Quaternion a, Quaternion b)
        {
            return new Quaternion(a.W * b.X + a.X * b.W + a.Y * b.Z - a.Z * b.Y,
                                  a.W * b.Y - a.X * b.Z + a.Y * b.W + a.Z * b.X,
                                  a.W * b.Z + a.X * b.Y - a.Y * b.X + a.Z * b.W,
                                  a.W * b.W - a.X * b.X - a.Y * b.Y - a.Z * b.Z);
        }

        public Vector3D Rotate(Vector3D v)
        {
            var r = this * new Quaternion(v.X, v.Y, v.Z, 0) * new Quaternion(-X, -Y, -Z, W);
            return new Vector3D(r.X, r.Y, r.Z);
        }
    }
}
