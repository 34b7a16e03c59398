/*
 * Holds four preallocated points; Count tracks how many are used and starts at zero.
 */
using devDept.Geometry;

internal sealed class QuadPoints
{
  public int Count;
  public Point3D[] Points;

  public QuadPoints()
  {
    this.Count = 0;
    this.Points = new Point3D[4];
    for (int index = 0; index < 4; ++index)
      this.Points[index] = new Point3D();
  }
}
