using System.Drawing;
using devDept.Graphics;

namespace devDept.Velsadex.Fem
{
	/// <summary>Represents Square shaped <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see></summary>
	public class MaterialBeamSquare : MaterialBeam
	{
		/// <summary>Side</summary>
		public double Side;


		#region constructor
		/// <param name="diffuse">Color of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="young">Young modulus of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="poisson">Poisson ratio of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="yield">Yield strength of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="density">Density of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="coeffOfThermExp">Coefficient Of Thermal Expansion of Steel</param>
		/// <param name="sideLen">Side length.</param>
		public MaterialBeamSquare(Color diffuse, double young, double poisson, double yield, double density, double coeffOfThermExp, double sideLen)
			: base(diffuse, young, poisson, yield, density, coeffOfThermExp)
		{
			// Derived values are computed once; changing Side later does not update them.
			Side = sideLen;
			sectionCalc(sideLen);
		}

		/// <param name="mat">MaterialBeam object that will be used to assign physical properties.</param>
		/// <param name="sideLen">Side length.</param>
		public MaterialBeamSquare(Material mat, double sideLen)
			: base(mat.Diffuse, mat.Young, mat.Poisson, mat.YieldStrength, mat.Density, mat.CoeffOfThermalExp)
		{
			Side = sideLen;
			sectionCalc(sideLen);
		}

		/// <summary>
		/// Copy constructor
		/// </summary>
		protected MaterialBeamSquare(MaterialBeamSquare another) : base(another)
		{
			// Only Side is copied; sectionCalc is not rerun.
			Side = another.Side;
		}

		#endregion

		private void sectionCalc(double side)
		{
			// Example: side 2 gives area 4, Iv = Iw = 16/12 ≈ 1.33 and TorsionK = 0.140625*16 =
			// 2.25.
			double m2 = side * side;
			double m4 = m2 * m2;

			SectionArea = m2;
			// Both inertias are equal because the section is the same about either axis.
			Iv = Iw = m4 / 12;
			TorsionK = 0.140625 * m4;
			maxBeamCalc(side / 2);
		}

		/// <summary>
		/// Clone this material creating a new material.
		/// </summary>
		/// <returns>New material.</returns>
		public override object Clone()
		{
			return new MaterialBeamSquare(this);
		}
	}
}
