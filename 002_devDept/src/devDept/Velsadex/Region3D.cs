using System;
using devDept.Geometry;

namespace devDept.Velsadex
{
	/// <summary>
	/// Represents a region defined by two corners.
	/// </summary>
	[Serializable]
	internal sealed class Region3D
	{
		/// <summary>
		/// Represents the first corner of the region.
		/// </summary>
		public Point3D min;

		/// <summary>
		/// Represents the second corner of the region.
		/// </summary>
		public Point3D max;

		/// <summary>
		/// Initializes a new instance of the Region3D class.
		/// </summary>
		public Region3D()
		{
			min = new Point3D();
			max = new Point3D();
		}

		/// <summary>
		/// Initializes a new instance of the Region3D class.
		/// </summary>
		/// <param name="p1">The first corner of the region</param>
		/// <param name="p2">The second corner of the region</param>
		public Region3D(Point3D p1, Point3D p2)
		{
			// The corners are copied into new points, so later changes to p1 or p2 do not move the
			// region. They are not sorted, so min can exceed max on any axis.
			min = new Point3D(((Point2D)p1).X, ((Point2D)p1).Y, p1.Z);
			max = new Point3D(((Point2D)p2).X, ((Point2D)p2).Y, p2.Z);
		}
	}
}
