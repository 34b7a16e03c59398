using System;

using devDept.Geometry;

internal sealed class AxisAngleChecker : NormalCone
{
    public Point3D Origin;

    public AxisAngleChecker() : base()
    {
    }

    /// <summary>
    /// Builds a unit vector from Origin to otherNormal and compares its dot product with Direction
    /// against the cosine of angle, which is in radians.
    /// </summary>
    public bool IsWithinAngle(Point3D otherNormal, double angle)
    {
        Vector3D a = Vector3D.Subtract(otherNormal, Origin);
        // If otherNormal equals Origin, the vector has zero length before this step.
        a.Normalize();
        if (Direction * a >= Math.Cos(angle))
        {
            return true;
        }
        return false;
    }
}
