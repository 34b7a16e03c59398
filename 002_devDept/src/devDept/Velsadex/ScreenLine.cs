using System.Collections.Generic;
using devDept.Velsadex.Entities;

namespace devDept.Velsadex
{
    /// <summary>
    /// Represents a screen line.
    /// </summary>
	public class ScreenLine
	{
        /// <summary>
        /// Empty constructor.
        /// </summary>
		internal ScreenLine()
		{
		}

		/// <summary>
		/// vertices must hold at least six values: start x, y, z and then end x, y, z. The array
		/// and the parents stack are stored by reference, not copied.
		/// </summary>
		internal ScreenLine(double[] vertices, ViewportLayout.GfxAttributesWire attributes, int lineId, Entity parentEntity, Stack<BlockReference> parents, bool point=false)
		{
			this.vertices = vertices;
			this.attributes = attributes;
			SetLineId(lineId);
			SetParentEntity(parentEntity);
			// If the caller passes a stack it keeps modifying, such as RegenParams.Parents, this
			// line's Parents will change with it.
			SetParents(parents);
			this.IsPoint = point;
		}

		/// <summary>
		/// Gets or sets whether the ScreenLine is a point.
		/// </summary>
		public bool IsPoint
		{
			get { return point; }
			set { point = value; }
		}
		private bool point;

		/// <summary>
		/// Gets the Id that uniquely identifies the line.
		/// </summary>
		public int LineId
		{
			get { return lineId; }
		}
		private void SetLineId(int value)
		{
			lineId = value;
		}

		/// <summary>
		/// Gets the entity that generated this ScreenLine.
		/// </summary>
		public Entity ParentEntity
		{
			get { return parentEntity; }
		}
		private void SetParentEntity(Entity value)
		{
			parentEntity = value;
		}

		/// <summary>
		/// Gets the parents of the entity that generated this ScreenLine.
		/// </summary>
		public Stack<BlockReference> Parents
		{
			get { return parents; }
		}
		private void SetParents(Stack<BlockReference> value)
		{
			parents = value;
		}

		/// <summary>
		/// Gets graphics attributes used to render this ScreenLine.
		/// </summary>
		public ViewportLayout.GfxAttributesWire Attributes
		{
			get { return attributes; }
		}

		/// <summary>
		/// Gets start x-coordinate of the ScreenLine.
		/// </summary>
		public double X1
		{
			// The empty constructor leaves vertices null, so every coordinate getter throws until
			// vertices is assigned. An array shorter than six throws IndexOutOfRangeException.
			get { return vertices[0]; }
		}

		/// <summary>
		/// Gets start y-coordinate of the ScreenLine.
		/// </summary>
		public double Y1
		{
			get { return vertices[1]; }
		}

		/// <summary>
		/// Gets start z-coordinate of the ScreenLine.
		/// </summary>
		public double Z1
		{
			get { return vertices[2]; }
		}

		/// <summary>
		/// Gets end x-coordinate of the ScreenLine.
		/// </summary>
		public double X2
		{
			get { return vertices[3]; }
		}

		/// <summary>
		/// Gets end y-coordinate of the ScreenLine.
		/// </summary>
		public double Y2
		{
			get { return vertices[4]; }
		}

		/// <summary>
		/// Gets end z-coordinate of the ScreenLine.
		/// </summary>
		public double Z2
		{
			get { return vertices[5]; }
		}

		/// <summary>
		/// ToString()
		/// </summary>
		/// <returns></returns>
		public override string ToString()
		{
			// The Z coordinates are left out of the text.
			return string.Format("(X1:{0}, Y1:{1}) - (X2:{2}, Y2:{3})", X1, Y1, X2, Y2);
		}

		/// <summary>
		/// Vertices.
		/// </summary>
		public double[] vertices;

		private ViewportLayout.GfxAttributesWire attributes;
		private int lineId;
		private Entity parentEntity;
		private Stack<BlockReference> parents;
	}
}
