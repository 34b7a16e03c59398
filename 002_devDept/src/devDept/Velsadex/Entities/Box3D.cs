/*
 * Holds two corner points of a box, each readable and replaceable through overloaded Start and End
 * methods.
 */
namespace devDept.Velsadex.Entities
{
	using devDept.Geometry;

	internal sealed class Box3D
	{
		private Point3D boxMin;
		private Point3D boxMax;

		/// <summary>
		/// Stores a and b as given without comparing coordinates, so Start is not guaranteed to be
		/// the smaller corner.
		/// </summary>
		public Box3D(Point3D a, Point3D b)
		{
			this.Start(a);
			this.End(b);
		}

		public Point3D Start()
		{
			return this.boxMin;
		}

		public void Start(Point3D value)
		{
			this.boxMin = value;
		}

		public Point3D End()
		{
			return this.boxMax;
		}

		public void End(Point3D value)
		{
			this.boxMax = value;
		}
	}
}
