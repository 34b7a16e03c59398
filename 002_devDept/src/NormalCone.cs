using System;
using devDept.Geometry;

internal class NormalCone
{
    /// <summary>3D vector starting from the origin.</summary>
    public Vector3D Direction;

    /// <summary>Tolerance angle in radians with respect to the angle defined by vector <see cref="Direction"/>.</summary>
    public double Angle;

    public NormalCone()
    {
    }

    public static NormalCone FromSegment(tr source)
    {
        // Returns null when Radius exceeds sqrt(2)/2, about 0.7071, so callers must handle a missing
        // cone.
        if (source.Radius > 0.7071067811865476)
            return null;
        var cone = new NormalCone();
        cone.Direction = new Vector3D(source.Center.X, source.Center.Y, source.Center.Z);
        var segment = new Segment3D(Point3D.Origin, source.Center);
        // Normalized only after the segment is built, so segment.Length is the raw length of Center;
        // the angle is atan(Radius / |Center|). For example Radius 1 and |Center| 1 give pi/4.
        cone.Direction.Normalize();
        cone.Angle = Math.Atan2(source.Radius, segment.Length);
        return cone;
    }

    public bool OverlapsCone(NormalCone other)
    {
        double between = Vector3D.AngleBetween(this.Direction, other.Direction);
        double reach = between + this.Angle;
        double limit = other.Angle;
        double tolerance = 0.001;
        if (reach <= limit + tolerance)
            return true;
        // The second test treats the opposite direction as overlapping too, comparing against pi
        // minus the angle between the two axes.
        if (Math.PI - between + this.Angle <= other.Angle + 0.001)
            return true;
        else
            return false;
    }

    public bool ContainsDirection(Vector3D direction)
    {
        if (Vector3D.AngleBetween(this.Direction, direction) < this.Angle || Math.PI - Vector3D.AngleBetween(this.Direction, direction) < this.Angle)
            return true;
        else
            return false;
    }

    public override string ToString()
    {
        return string.Format("v = ({0}, {1}, {2}), angle = [{3} \x00b1 {4}]\x00b0", this.Direction.X, this.Direction.Y, this.Direction.Z, this.Angle, Utility.RadToDeg(this.Angle));
    }
}
