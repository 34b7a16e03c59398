using System.Collections.Generic;
using devDept.Geometry;
using devDept.Velsadex.Entities;
using devDept.Graphics;

namespace devDept.Velsadex
{
	public class RegenParams : TraversalParams
    {
		/// <summary>
		/// Initializes a new instance of the RegenParams class.
		/// </summary>
		/// <param name="entities">Entity list.</param>
		internal RegenParams(EntityList entities) : this (entities.jgi, entities.viewportLayout) { }

		/// <summary>
		/// One stack per instance, exposed through Parents without a setter. Callers push and pop
		/// on this same object while traversing.
		/// </summary>
		private Stack<BlockReference> parents = new Stack<BlockReference>();

		/// <summary>
		/// Initializes a new instance of the RegenParams class.
		/// </summary>
		/// <param name="deviation">Chordal deviation.</param>
		public RegenParams(double deviation, ViewportLayout viewportLayout) : base(new Identity(), viewportLayout)
		{
			// Angle is not set here, so it keeps its field default of PI/6.
			this.Deviation = deviation;
		}

		/// <summary>
		/// Initializes a new instance of the RegenParams class.
		/// </summary>
		/// <param name="deviation">Chordal deviation.</param>
		/// <param name="angle">Angular deviation.</param>
		public RegenParams(double deviation, double angle, ViewportLayout viewportLayout = null) : base(new Identity(), viewportLayout)
		{
			this.Deviation = deviation;
			this.Angle = angle;
		}

		/// <summary>
		/// Gets or sets chordal deviation.
		/// </summary>
		public double Deviation
		{
			get { return deviation; }
			set { deviation = value; }
		}
		private double deviation;

		bool prefilter;
		internal bool GetFlag()
		{
			// Starts false and changes only through SetFlag.
			return prefilter;
		}
		internal void SetFlag(bool value)
		{
			prefilter = value;
		}

		/// <summary>
		/// Gets or sets angular deviation.
		/// </summary>
		public double Angle
		{
			get { return angle; }
			set { angle = value; }
		}
		/// <summary>
		/// The default angular deviation is PI/6 radians, which is 30 degrees.
		/// </summary>
		private double angle = System.Math.PI/6;

		/// <summary>
		/// Gets or sets active view (NULL if working in paper space or when not declared).
		/// </summary>
		public RenderContextBase renderContext
		{
			// renderContext, FontDefs and TextStyles all return null when no ViewportLayout was
			// given. The three-argument constructor allows this by defaulting viewportLayout to
			// null.
			get { return ViewportLayout == null ? null : ViewportLayout.renderContext; }
		}

		/// <summary>
		/// Gets the font definition containing all the fonts available for the application.
		/// This does not contain the style associate with fonts.
		/// </summary>
		public FontDataDictionary FontDefs
		{
			get { return ViewportLayout == null ? null : ViewportLayout.fontDataTable; }
		}

		/// <summary>
		/// Gets the text style definitions containing all that the application can use.
		/// A text style definition contains a name and the key to the font information in the FontDefs.
		/// </summary>
		public TextStyleDictionary TextStyles
		{
			get { return ViewportLayout == null ? null : ViewportLayout.TextStyles; }
		}

		string part;
		internal string GetExtraText()
		{
			return part;
		}
		internal void SetExtraText(string value)
		{
			part = value;
		}

		/// <summary>
		/// Gets or sets the parents of the target entity.
		/// </summary>
		public Stack<BlockReference> Parents
		{
			// Returns the live stack, not a snapshot. Anything holding it sees later pushes and
			// pops.
			get { return parents;}
		}
    }
}
