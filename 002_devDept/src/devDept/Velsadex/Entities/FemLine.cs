/*
 * Extends an index line built from vertex indices v1 and v2 with a read-only element index, set
 * only by its constructors.
 */
using devDept.Geometry;

namespace devDept.Velsadex.Entities
{
	public class FemLine : IndexLine
	{
		public FemLine(int elementIndex, int v1, int v2)
			: base (v1, v2)
		{
			this.elementIndex = elementIndex;
		}

		/// <summary>
		/// Copies another's element index after the base copy constructor runs.
		/// </summary>
		protected FemLine(FemLine another) : base(another)
		{
			this.elementIndex = another.ElementIndex;
		}

		private readonly int elementIndex;

		public int ElementIndex
		{
			get { return elementIndex; }
		}
	}
}
