/*
 * Models a beam material with a solid rectangular cross-section of given width and height. The
 * value constructors derive area, both second moments and the torsion constant in sectionCalc, and
 * pass half the larger side to maxBeamCalc. The copy constructor behind Clone copies only the two
 * dimensions. ComputeBeamVertices places the four section corners around a node and stores them on
 * the Beam or Beam2D element. DrawBeam turns those corners into two cap quads and four side quads,
 * appended to caller-supplied geometry lists.
 */
using System.Drawing;
using devDept.Geometry;
using devDept.Graphics;
using System.Collections.Generic;


namespace devDept.Velsadex.Fem
{
	/// <summary>Represents Rectangular shaped <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see></summary>
	public class MaterialBeamRect : MaterialBeam
	{
		/// <summary>Section width.</summary>
		public double Width;
		/// <summary>Section height.</summary>
		public double Height;

		#region constructor
		/// <param name="diffuse">Color of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="young">Young modulus of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="poisson">Poisson ratio of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="yield">Yield strength of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="density">Density of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="coeffOfThermExp">Coefficient Of Thermal Expansion of Steel</param>
		/// <param name="width">Section width.</param>
		/// <param name="height">Section height.</param>
		public MaterialBeamRect(Color diffuse, double young, double poisson, double yield, double density, double coeffOfThermExp, double width, double height)
			: base(diffuse, young, poisson, yield, density, coeffOfThermExp)
		{
			Width = width;
			Height = height;
			sectionCalc(width, height);
		}

		/// <param name="mat">MaterialBeam object that will be used to assign physical properties.</param>
		/// <param name="width">Section width.</param>
		/// <param name="height">Section height.</param>
		public MaterialBeamRect(Material mat, double width, double height) : base(mat.Diffuse, mat.Young, mat.Poisson, mat.YieldStrength, mat.Density, mat.CoeffOfThermalExp)
		{
			Width = width;
			Height = height;
			sectionCalc(width, height);
		}

		/// <summary>
		/// Copy constructor
		/// </summary>
		protected MaterialBeamRect(MaterialBeamRect another) : base(another)
		{
			// sectionCalc is not rerun here, so the section properties are whatever base(another)
			// copies.
			Width = another.Width;
			Height = another.Height;
		}
		#endregion

		private void sectionCalc(double width, double height)
		{
			SectionArea = width * height;
			double width3 = width * width * width;
			double height3 = height * height * height;
			// Iv takes width cubed and Iw takes height cubed, so each is the second moment about
			// the axis along the other side.
			Iv = width3 * height / 12;
			Iw = width * height3 / 12;
			// Orders the sides so torsionKCalc always gets the longer one first. Equal sides take
			// the else branch, which gives the same result.
			if (width > height)
			{
				torsionKCalc(width, height, height3);
				maxBeamCalc(width / 2);
			}
			else
			{
				torsionKCalc(height, width, width3);
				maxBeamCalc(height / 2);
			}
		}

		private void torsionKCalc(double maxW, double minW, double minW3)
		{
			// Computes maxW·minW³·(1/3 − 0.21·(minW/maxW)·(1 − minW⁴/(12·maxW⁴))). For width 20
			// and height 10 this gives 20·1000·(0.3333 − 0.21·0.5·0.99479) ≈ 4578. If both sides
			// are zero, minW/maxW is 0/0 and TorsionK becomes NaN.
			TorsionK = maxW * (minW3) * (0.33333333333333333 - 0.21 * minW / maxW * (1 - minW3 * minW / (12 * maxW * maxW * maxW * maxW)));
		}

		/// <summary>
		/// Clone this material creating a new material.
		/// </summary>
		/// <returns>New material.</returns>
		public override object Clone()
		{
			return new MaterialBeamRect(this);
		}

		/// <summary>Compute vertices of <see cref="T:devDept.Velsadex.Fem.Beam">Beam</see> or <see cref="T:devDept.Velsadex.Fem.Beam2D">Beam2D</see>.</summary>
		public override void ComputeBeamVertices(Element el, Vector3D v, Vector3D w, Node no1, double deviation)
		{
			Vector3D uV = v;
			double h;
			Vector3D vV = w;
			// Dimensions come from the element's material, and the cast throws if that material is
			// not a MaterialBeamRect.
			h = ((MaterialBeamRect)(el.Material)).Height / 2;

			double wHalf;
			wHalf = ((MaterialBeamRect)(el.Material)).Width / 2;

			// Corners go round the rectangle: 0 (−h, −w/2), 1 (+h, −w/2), 2 (+h, +w/2), 3 (−h,
			// +w/2), centred on no1.
			Point3D[] beamVerts = new Point3D[4];

			Point3D p0 = no1 - uV * h;
			beamVerts[0] = p0 - vV * wHalf;
			beamVerts[1] = beamVerts[0] + uV * 2 * h;
			beamVerts[2] = beamVerts[1] + vV * 2 * wHalf;
			beamVerts[3] = beamVerts[2] - uV * 2 * h;

			// Any element that is neither Beam nor Beam2D makes the second cast throw.
			if (el is Beam)
				((Beam)el).beamVerts = beamVerts;
			else
				((Beam2D)el).beamVerts = beamVerts;
		}

		/// <summary>Draws beam.</summary>
		public override void DrawBeam(RenderContextBase context, Point3D[] beamVerts, Point3D no1New,
			Vector3D wNew, double beamLen, Vector3D uNew, Align3D al, double min, double max,
			double plotValue0, double plotValue1, bool solved, Color[] colorTable, bool drawStartSection,
			bool drawEndSection, List<Point3D> pts, List<Vector3D> normals, List<Color> colors,
			List<float> texCoords, bool withColors)
		{
			Vector3D vNew = Vector3D.Cross(wNew, uNew);

			// TransformBy below acts on these Clone results, not on the entries of beamVerts.
			Point3D p0 = (Point3D)beamVerts[0].Clone();
			Point3D p1 = (Point3D)beamVerts[1].Clone();
			Point3D p2 = (Point3D)beamVerts[2].Clone();
			Point3D p3 = (Point3D)beamVerts[3].Clone();

			if (al != null)
			{
				p0.TransformBy(al);
				p1.TransformBy(al);
				p2.TransformBy(al);
				p3.TransformBy(al);
			}

			if (withColors)
				context.SetColorWireframe(Diffuse, false);

			// Each cap is two triangles (6 vertices), matching the 6 colors requested from
			// calcIColor so pts, normals and colors stay the same length.
			if (drawStartSection)
			{
				if (withColors)
					calcIColor(solved, 6, min, max, plotValue0, colorTable, colors, texCoords);

				Vector3D negU = -1 * uNew;
				normals.AddRange(new[] { negU, negU, negU, negU, negU, negU });
				pts.AddRange(new[] { p0, p2, p1, p0, p3, p2 });
			}

			// The far cap is the possibly transformed start rectangle shifted beamLen along uNew.
			Vector3D dist = uNew * beamLen;
			Point3D p0new = p0 + dist;
			Point3D p1new = p1 + dist;
			Point3D p2new = p2 + dist;
			Point3D p3new = p3 + dist;

			if (drawEndSection)
			{
				if (withColors)
					calcIColor(solved, 6, min, max, plotValue1, colorTable, colors, texCoords);

				Vector3D v1 = uNew;
				normals.AddRange(new[] { v1, v1, v1, v1, v1, v1 });
				// Same two triangles as the start cap in reversed winding, to face +uNew.
				pts.AddRange(new[] { p0new, p1new, p2new, p0new, p2new, p3new });
			}

			// One quad per rectangle edge, each with an outward normal from the frame wNew, vNew.
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, vNew, new[] { p2new, p1new, p1, p1, p2, p2new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, wNew, new[] { p3new, p2new, p2, p2, p3, p3new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, -1 * vNew, new[] { p0new, p3new, p0, p3, p0, p3new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, -1 * wNew, new[] { p1new, p0new, p0, p0, p1, p1new }, withColors);

		}

	}
}
