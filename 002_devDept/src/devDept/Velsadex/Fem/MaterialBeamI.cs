/*
 * Models a beam material with an I-shaped cross-section, defined by overall width and height,
 * flange thickness and web thickness. Both value constructors store these four dimensions and then
 * derive the section properties in sectionCalc. The copy constructor behind Clone copies only the
 * dimensions and leaves the rest to the base copy constructor. ComputeBeamVertices builds a
 * 12-point outline of the section around a node and stores it on the Beam or Beam2D element.
 * DrawBeam reads that outline back, optionally transforms it, and appends cap and side-face
 * triangles with normals and colors to lists the caller supplies.
 */
using System;
using System.Drawing;
using devDept.Geometry;
using devDept.Graphics;
using System.Collections.Generic;


namespace devDept.Velsadex.Fem
{
	/// <summary>Represents <b>I</b> shaped <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see></summary>
	public class MaterialBeamI : MaterialBeam
	{
		/// <summary>Section width.</summary>
		public double Width;
		/// <summary>Section height.</summary>
		public double Height;
		/// <summary>Section flange.</summary>
		public double Flange;
		/// <summary>Section web.</summary>
		public double Web;

		/// <param name="diffuse">Color of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="young">Young modulus of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="poisson">Poisson ratio of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="yield">Yield strength of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="density">Density of <see cref="T:devDept.Velsadex.Fem.MaterialBeam">MaterialBeam</see>.</param>
		/// <param name="coeffOfThermExp">Coefficient Of Thermal Expansion of Steel</param>
		/// <param name="width">Section width.</param>
		/// <param name="height">Section height.</param>
		/// <param name="flange">Section flange.</param>
		/// <param name="web">Section web.</param>
		public MaterialBeamI(Color diffuse, double young, double poisson, double yield, double density, double coeffOfThermExp, double width, double height, double flange, double web)
			: base(diffuse, young, poisson, yield, density, coeffOfThermExp)
		{
			Width = width;
			Height = height;
			Flange = flange;
			Web = web;
			// sectionCalc works from the parameters, not the fields, so the order of these
			// assignments does not affect the computed properties.
			sectionCalc(width, height, flange, web);
		}

		/// <param name="mat">MaterialBeam object that will be used to assign physical properties.</param>
		/// <param name="width">Section width.</param>
		/// <param name="height">Section height.</param>
		/// <param name="flange">Section flange.</param>
		/// <param name="web">Section web.</param>
		public MaterialBeamI(Material mat, double width, double height, double flange, double web) : base(mat.Diffuse, mat.Young, mat.Poisson, mat.YieldStrength, mat.Density, mat.CoeffOfThermalExp)
		{
			Width = width;
			Height = height;
			Flange = flange;
			Web = web;
			sectionCalc(width, height, flange, web);
		}

		/// <summary>
		/// Copy constructor
		/// </summary>
		protected MaterialBeamI(MaterialBeamI another) : base(another)
		{
			// Does not call sectionCalc, so SectionArea, Iv, Iw and TorsionK hold whatever
			// base(another) copies.
			Width = another.Width;
			Height = another.Height;
			Flange = another.Flange;
			Web = another.Web;
		}

		/// <summary>
		/// Treats the section as two flanges of width × flange plus a web of web × tWeb. For
		/// example, width 100, height 200, flange 10 and web 6 give tWeb 180 and SectionArea 2000 +
		/// 1080 = 3080.
		/// </summary>
		private void sectionCalc(double width, double height, double flange, double web)
		{
			// This is the web height between the flanges. It goes negative if 2 * flange exceeds
			// height.
			var tWeb = height - 2 * flange;
			var width3 = width * width * width;
			SectionArea = 2 * width * flange + tWeb * web;
			var height3 = tWeb * tWeb * tWeb;
			var web3 = web * web * web;
			var flange3 = flange * flange * flange;

			// Iv is the second moment about the axis along the height: the web contributes
			// web³·tWeb/12 and each flange contributes width³·flange/12.
			Iv = (web3 * tWeb + 2 * width3 * flange) / 12;
			// Iw is the second moment about the axis across the width. It adds the web's own term
			// to each flange's own term plus its area times the squared offset ((tWeb +
			// flange)/2)², which is the parallel-axis shift.
			Iw = height3 * web / 12 + 2 * (flange3 * width / 12 + flange * width * (tWeb + flange) * (tWeb + flange) / 4);

			// Sums thickness³ × length / 3 over the two flanges and the web. With the example
			// above: (2·100·1000 + 216·180)/3 ≈ 79627.
			TorsionK = (2 * width * flange3 + web3 * tWeb) / 3;

			double maxBeam;
			// Passes half of the larger of width and height to maxBeamCalc.
			maxBeamCalc(maxBeam = Math.Max(width / 2, height / 2));
			maxBeamCalc(maxBeam);
		}

		/// <summary>
		/// Clone this material creating a new material.
		/// </summary>
		/// <returns>New material.</returns>
		public override object Clone()
		{
			return new MaterialBeamI(this);
		}

		public override void ComputeBeamVertices(Element el, Vector3D v, Vector3D w, Node no1, double deviation)
		{
			Vector3D uV = v;
			Vector3D vV = w;
			// Dimensions are read from the element's material, not from this instance; the cast
			// throws if that material is not a MaterialBeamI.
			MaterialBeamI mat = (MaterialBeamI)el.Material;
			double h, wHalf;
			h = mat.Height / 2;
			wHalf = mat.Width / 2;

			double hw;
			hw = mat.Height - 2 * mat.Flange;

			double hw2;
			hw2 = hw / 2;

			double ww2;
			ww2 = mat.Web / 2;

			Point3D[] beamVerts = new Point3D[12];

			// start
			Point3D p0 = no1 - uV * h;
			// v (uV) is the height direction and w (vV) the width direction; the outer rectangle
			// is centred on no1.
			beamVerts[0] = p0 - vV * wHalf;
			beamVerts[5] = beamVerts[0] + uV * 2 * h;
			beamVerts[6] = beamVerts[5] + vV * 2 * wHalf;
			beamVerts[11] = beamVerts[6] - uV * 2 * h;

			// p1 sits at the inner face of the lower flange, hw/2 below no1.
			Point3D p1 = no1 - uV * hw2;
			beamVerts[1] = p1 - vV * wHalf;
			beamVerts[4] = beamVerts[1] + uV * hw;
			beamVerts[7] = beamVerts[4] + vV * 2 * wHalf;
			beamVerts[10] = beamVerts[7] - uV * hw;

			// Web corners use half the web thickness instead of half the width.
			beamVerts[2] = p1 - vV * ww2;
			beamVerts[3] = beamVerts[2] + uV * hw;
			beamVerts[8] = beamVerts[3] + vV * 2 * ww2;
			beamVerts[9] = beamVerts[8] - uV * hw;

			// Any element that is neither Beam nor Beam2D makes the second cast throw.
			if (el is Beam)
				((Beam)el).beamVerts = beamVerts;
			else
				((Beam2D)el).beamVerts = beamVerts;                
		}

		public override void DrawBeam(RenderContextBase context, Point3D[] beamVerts, Point3D no1New,
			Vector3D wNew, double beamLen, Vector3D uNew, Align3D al, double min, double max,
			double plotValue0, double plotValue1, bool solved, Color[] colorTable, bool drawStartSection,
			bool drawEndSection, List<Point3D> pts, List<Vector3D> normals, List<Color> colors,
			List<float> texCoords, bool withColors)
		{
			// v is the third axis of the beam frame. It serves as the normal for faces at +v and,
			// negated, for faces at -v.
			Vector3D v = Vector3D.Cross(wNew, uNew);

			// TorsionK-free geometry: TransformBy below is applied to the Clone results rather
			// than to the entries of beamVerts.
			Point3D p0 = (Point3D)beamVerts[0].Clone();
			Point3D p1 = (Point3D)beamVerts[5].Clone();
			Point3D p2 = (Point3D)beamVerts[6].Clone();
			Point3D p11 = (Point3D)beamVerts[11].Clone();

			Point3D p01 = (Point3D)beamVerts[1].Clone();
			Point3D p4 = (Point3D)beamVerts[4].Clone();
			Point3D p7 = (Point3D)beamVerts[7].Clone();
			Point3D p10 = (Point3D)beamVerts[10].Clone();

			Point3D p02 = (Point3D)beamVerts[2].Clone();
			Point3D p3 = (Point3D)beamVerts[3].Clone();
			Point3D p8 = (Point3D)beamVerts[8].Clone();
			Point3D p9 = (Point3D)beamVerts[9].Clone();

			// With no alignment the stored outline is used as is.
			if (al != null)
			{
				p0.TransformBy(al);
				p1.TransformBy(al);
				p2.TransformBy(al);
				p11.TransformBy(al);

				p01.TransformBy(al);
				p4.TransformBy(al);
				p7.TransformBy(al);
				p10.TransformBy(al);

				p02.TransformBy(al);
				p3.TransformBy(al);
				p8.TransformBy(al);
				p9.TransformBy(al);
			}

			if (withColors)
				context.SetColorWireframe(Diffuse, false);

			// The start cap is 10 triangles (30 vertices), so calcIColor is asked for 30 colors to
			// keep colors parallel to pts and normals.
			if (drawStartSection)
			{
				if (withColors)
					calcIColor(solved, 30, min, max, plotValue0, colorTable, colors, texCoords);
				Vector3D negU = -1 * uNew;

				normals.AddRange(new[] { negU, negU, negU, negU, negU, negU, negU, negU, negU, negU, negU, negU, negU, negU, negU,
					negU, negU, negU, negU, negU, negU, negU, negU, negU, negU, negU, negU, negU, negU, negU });

				// The first four triangles fan from p0 over the lower flange, the next two cover
				// the web, and the last four fan from p1 over the upper flange.
				pts.AddRange(new[] { p0, p02, p01, p0, p9, p02, p0, p10, p9, p0, p11, p10, p02, p9, p8, p02, p8, p3,
					p1, p4, p3, p1, p3, p8, p1, p8, p7, p1, p7, p2 });
			}

			// The end section is the start outline translated by beamLen along uNew, after any
			// alignment.
			Vector3D dist = uNew * beamLen;
			Point3D p0new = p0 + dist;
			Point3D p1new = p1 + dist;
			Point3D p2new = p2 + dist;
			Point3D p11new = p11 + dist;

			Point3D p01new = p01 + dist;
			Point3D p4new = p4 + dist;
			Point3D p7new = p7 + dist;
			Point3D p10new = p10 + dist;

			Point3D p02new = p02 + dist;
			Point3D p3new = p3 + dist;
			Point3D p8new = p8 + dist;
			Point3D p9new = p9 + dist;

			// Uses the same triangles as the start cap with the last two vertices swapped. This
			// reverses the winding to match the +uNew normal.
			if (drawEndSection)
			{
				if (withColors)
					calcIColor(solved, 30, min, max, plotValue1, colorTable, colors, texCoords);
				Vector3D v1 = uNew;

				normals.AddRange(new[] { v1, v1, v1, v1, v1, v1, v1, v1, v1, v1, v1, v1, v1, v1, v1,
					v1, v1, v1, v1, v1, v1, v1, v1, v1, v1, v1, v1, v1, v1, v1 });

				pts.AddRange(new[] { p0new, p01new, p02new, p0new, p02new, p9new, p0new, p9new, p10new,
					p0new, p10new, p11new, p02new, p8new, p9new, p02new, p3new, p8new, p1new, p3new, p4new,
					p1new, p8new, p3new, p1new, p7new, p8new, p1new, p2new, p7new });
			}

			// One call per edge of the 12-point outline, each appending a quad as two triangles
			// with the given face normal.
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, v, new[] { p2new, p1new, p1, p1, p2, p2new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, wNew, new[] { p11new, p10new, p10, p10, p11, p11new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, v, new[] { p10new, p9new, p10, p9, p10, p9new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, -1 * wNew, new[] { p01new, p0new, p01, p0, p01, p0new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, v, new[] { p02new, p01new, p01, p01, p02, p02new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, wNew, new[] { p9new, p8new, p9, p8, p9, p8new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, -1 * wNew, new[] { p3new, p02new, p02, p02, p3, p3new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, -1 * v, new[] { p8new, p7new, p7, p7, p8, p8new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, wNew, new[] { p7new, p2new, p7, p2, p7, p2new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, -1 * wNew, new[] { p1new, p4new, p4, p4, p1, p1new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, -1 * v, new[] { p4new, p3new, p4, p3, p4, p3new }, withColors);
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, colors, texCoords, -1 * v, new[] { p0new, p11new, p0, p11, p0, p11new }, withColors);
		}
	}
}
