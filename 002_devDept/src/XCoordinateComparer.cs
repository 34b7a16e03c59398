/*
 * Sorts 3D points by their X coordinate alone, comparing exact values with no tolerance. Y and Z
 * never affect the order.
 */
using System.Collections.Generic;

internal sealed class XCoordinateComparer : IComparer<devDept.Geometry.Point3D>
{
    public XCoordinateComparer() : base()
    {
    }

    #region IComparer<> Members

    public int Compare(devDept.Geometry.Point3D x, devDept.Geometry.Point3D y)
    {
        // Two points with X values that differ only by rounding noise still compare as unequal
        // here.
        return devDept.Geometry.Utility.CompareWithoutTolerance(x.X, y.X);
    }

    #endregion
}
