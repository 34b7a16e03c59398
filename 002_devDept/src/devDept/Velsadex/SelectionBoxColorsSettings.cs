using System;
using System.Drawing;
using System.ComponentModel;
using System.Drawing.Design;
using devDept.Velsadex.Design;
using devDept.Velsadex.Converters;

namespace devDept.Velsadex
{
	/// <summary>
	///  Encapsulate color settings for the selection rectangle and the borders of coloured boxes.
	/// </summary>
	[Serializable]
	[TypeConverter(typeof(SelectionBoxColorsConverter))]
	public class SelectionBoxColorsSettings
	{
		/// <summary>
		/// Initializes a new instance of the SelectionBoxColorsSettings class with values by default.
		/// </summary>
		public SelectionBoxColorsSettings() : this(DefaultCrossing(), DefaultEnclosed(), DefaultVisible(), DefaultBorderXOR()) { }

		/// <summary>
		/// Kept for existing callers. It forwards to the four-argument overload with BorderXOR set
		/// to its default of true.
		/// </summary>
		[Obsolete("Use the overload with the borderXOR parameter.")]
		public SelectionBoxColorsSettings(Color crossing, Color enclosed, Color visible) : this(crossing, enclosed, visible, DefaultBorderXOR()) { }

		/// <summary>
		/// When true the border is drawn in XOR, otherwise it is drawn according to the box color
		/// </summary>
		[Description("When true the border is drawn in XOR, otherwise it is drawn according to the box color")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool BorderXOR { get; set; } = true;

		/// <summary>
		/// Initializes a new instance of the SelectionBoxColorsSettings class with the specified colours.
		/// </summary>
		/// <param name="crossing">Color</param>
		/// <param name="enclosed">Color</param>
		/// <param name="visible">Color</param>
		/// <param name="borderXOR">Boolean value defining whether the border is shown in XOR</param>
		public SelectionBoxColorsSettings(Color crossing, Color enclosed, Color visible, bool borderXOR)
		{
			this.Crossing = crossing;
			this.Enclosed = enclosed;
			this.Visible = visible;
			// The color properties are hidden from designer serialization, so they are not written
			// one by one. The type converter on the class handles the whole object.
			this.BorderXOR = borderXOR;
		}

		private static Color DefaultCrossing()
		{
			return Color.Blue;
		}

		private static Color DefaultEnclosed()
		{
			return Color.Red;
		}

		private static Color DefaultVisible()
		{
			return Color.Green;
		}

		private static bool DefaultBorderXOR()
		{
			return true;
		}

		/// <summary>
		/// Color used to draw the box or polygon for crossing selection modes
		/// </summary>
		[Description("Color used to draw the box or polygon for crossing selection modes")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		/// <summary>True when any colour or the border mode differs from the other settings.</summary>
		internal bool HasChanged(SelectionBoxColorsSettings other)
		{
			return Crossing != other.Crossing || Enclosed != other.Enclosed || Visible != other.Visible || BorderXOR != other.BorderXOR;
		}

		public Color Crossing { get; set; }

		/// <summary>
		/// Color used to draw the box or polygon for enclosed selection modes
		/// </summary>
		[Description("Color used to draw the box or polygon for enclosed selection modes")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Color Enclosed { get; set; }

		/// <summary>
		/// Color used to draw the box or polygon for visible selection modes
		/// </summary>
		[Description("Color used to draw the box or polygon for visible selection modes")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Color Visible { get; set; }

		/// <summary>
		/// Comparison operator.
		/// </summary>
		internal bool DiffersFrom(SelectionBoxColorsSettings s)
		{
			// Color equality also compares the named-color state, not just ARGB. For example,
			// Color.Red differs from Color.FromArgb(255, 0, 0) here. Passing a null s throws
			// NullReferenceException.
			if (Crossing != s.Crossing ||
			    Enclosed != s.Enclosed ||
			    Visible != s.Visible ||
				BorderXOR != s.BorderXOR
			   )
				return true;
			else
				return false;
		}
	}
}
