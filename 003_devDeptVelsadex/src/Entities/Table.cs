using System;
using devDept.Geometry;
using System.Runtime.Serialization;
using devDept.Serialization;
using devDept.Graphics;

namespace devDept.Velsadex.Entities
{
	/// <summary>
	/// 2D table attached to 3D entity.
	/// </summary>
	[Serializable]	
	public class Table : BlockReference
	{
		/// <summary>
		/// Creates a 2D table attached to 3D entity.
		/// </summary>
		/// <param name="x">X block insertion point.</param>
		/// <param name="y">Y block insertion point.</param>
		/// <param name="z">Z block insertion point.</param>
		/// <param name="blockName">Name of reference block.</param>
		/// <param name="rotationAngleInRadians">Block rotation in radians.</param>
		public Table(double x, double y, double z, string blockName, double rotationAngleInRadians) : 
			base(x, y, z, blockName, rotationAngleInRadians) {}

		/// <summary>
		/// Creates a 2D table attached to 3D entity.
		/// </summary>
		public Table(double x, double y, double z, string blockName, double sx, double sy, double sz, double rotationAngleInRadians) : 
			base(x, y, z, blockName, sx, sy, sz, rotationAngleInRadians) {}

		/// <summary>
		/// Creates a 2D table attached to 3D entity.
		/// </summary>
		public Table(Point3D insPoint, string blockName, double rotationAngleInRadians) : 
			base(insPoint, blockName, rotationAngleInRadians) {}

		/// <summary>
		/// Creates a 2D table attached to 3D entity.
		/// </summary>
		public Table(Point3D insPoint, string blockName, double sx, double sy, double sz, double rotationAngleInRadians) : 
			base(insPoint, blockName, sx, sy, sz, rotationAngleInRadians) {}

		/// <summary>
		/// Creates a 2D table attached to 3D entity.
		/// </summary>
		/// <param name="t">Transformation matrix.</param>
		/// <param name="blockName">Name of reference block.</param>
		public Table(Transformation t, string blockName) : base(t, blockName) { }

		/// <summary>
		/// Constructs a block.
		/// </summary>
		public Table(BlockReference another) : base(another) { }

		/// <summary>
		/// Constructor used in deserialization.
		/// </summary>
		public Table(SerializationInfo info, StreamingContext context) : base(info, context) {}
	}
}
