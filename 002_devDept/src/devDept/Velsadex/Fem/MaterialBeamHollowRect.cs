/*
 * Defines a beam material with a rectangular tube section, described by width, height and wall
 * thickness. The constructor derives the section area, the two second moments of area and a
 * torsion constant from those sizes. ComputeBeamVertices places eight section corners around the
 * first node in the plane of v and w, the outer rectangle at indices 0 to 3 and the inner one at 4
 * to 7, and stores them on the element. DrawBeam reads those eight points by index, extrudes them
 * by uNew times beamLen, and appends triangles for the two end caps and eight side faces to the
 * shared point, normal, color and texture lists.
 */
using System;
using System.Collections.Generic;
using devDept.Geometry;
using devDept.Graphics;
using System.Windows.Forms;
using System.Drawing;

namespace devDept.Velsadex.Fem
{
	/// <summary>
	/// MaterialBeamHollowRect is a type of material for 3D beams made of a hollow cubic bar.
	/// </summary>
	public class MaterialBeamHollowRect : MaterialBeam
	{
		/// <summary>
		/// Section width.
		/// </summary>
		public double Width;

		/// <summary>
		/// Section height.
		/// </summary>
		public double Height;

		/// <summary>
		/// Thickness.
		/// </summary>
		public double Thickness;

		/// <summary>
		/// Class constructor.
		/// </summary>
		/// <param name="diffuse">Element color.</param>
		/// <param name="young">Young modulus.</param>
		/// <param name="poisson">Poisson coefficient.</param>
		/// <param name="yield">Yield strength.</param>
		/// <param name="density">Material density.</param>
		/// <param name="coeffOfThermExp">Thermal expansion coefficient.</param>
		/// <param name="width">Section width.</param>
		/// <param name="height">Section height.</param>
		/// <param name="thickness">Thickness.</param>
		public MaterialBeamHollowRect(Color diffuse, double young, double poisson, double yield, double density, double coeffOfThermExp, double width, double height, double thickness) 
			: base(diffuse, young, poisson, yield, density, coeffOfThermExp)
		{
			Width = width;
			Height = height;
			Thickness = thickness;

			// Section properties are computed only here, so changing Width, Height or Thickness
			// afterwards does not update SectionArea, Iv, Iw or TorsionK.
			commonConstructorContent(width, height, thickness);
		}

		/// <summary>
		/// Class constructor.
		/// </summary>
		/// <param name="mat">Material.</param>
		/// <param name="width">Section width.</param>
		/// <param name="height">Section height.</param>
		/// <param name="thickness">Thickness.</param>
        public MaterialBeamHollowRect(Material mat, double width, double height, double thickness)
            : this(mat.Diffuse, mat.Young, mat.Poisson, mat.YieldStrength, mat.Density, mat.CoeffOfThermalExp, width, height, thickness)
		{ }

		#region IDeepCloneable Members
		/// <summary>
		/// Copy constructor.
		/// </summary>
		/// <param name="another"></param>
		protected MaterialBeamHollowRect(MaterialBeamHollowRect another) : base(another)
		{
			// Only the three sizes are copied here; the derived section properties are left to the
			// base copy constructor.
			this.Width = another.Width;
			this.Height = another.Height;
			this.Thickness = another.Thickness;
		}

		/// <summary>
		/// Returns a deep copy of the class.
		/// </summary>
		/// <returns></returns>
		public override object Clone()
		{
			return new MaterialBeamHollowRect(this);
		}

		#endregion

		private void commonConstructorContent(double width, double height, double thickness)
		{
			double doubleThickness = 2 * thickness;
			// Inner hole sizes remove one wall on each side, e.g. width 100, height 50, thickness
			// 5 give a 90 by 40 hole.
			double secInWidth = width - doubleThickness;
			double secInHeigth = height - doubleThickness;

			// Outer rectangle minus hole: 100*50 - 90*40 = 1400.
			SectionArea = width * height - secInWidth * secInHeigth;

		    // Half of the larger side is what is passed to fromDensityToMass below.
		    double max = Math.Max(width, height);

		    // IV
		    double widthPwr3 = width * width * width;
		    double hei_x_width3 = height * widthPwr3;
		    double secInWidthPow3 = secInWidth * secInWidth * secInWidth;
		    double secInHei_x_width3 = secInHeigth * secInWidthPow3;

		    // With the sizes above: (50*100^3 - 40*90^3)/12 = (5.0e7 - 2.916e7)/12, about 1736667;
		    // this term cubes the width.
		    Iv = (hei_x_width3 - secInHei_x_width3) / 12;

		    // IW
		    double heigthPwr3 = height * height * height;
		    double width_x_Height3 = width * heigthPwr3;
		    double secInHeigthPow3 = secInHeigth * secInHeigth * secInHeigth;
		    double secInWidth_x_secInHeigth3 = secInWidth * secInHeigthPow3;

		    // Same pattern with the height cubed: (100*50^3 - 90*40^3)/12 = (1.25e7 - 5.76e6)/12,
		    // about 561667.
		    Iw = (width_x_Height3 - secInWidth_x_secInHeigth3) / 12;

            double min = Math.Min(width, height);

            fromDensityToMass(max / 2);
            
            TorsionK = getTorsionK(doubleThickness, min, max, thickness);
		}

	    private static double getTorsionK(double doubleThickness, double min, double max, double thickness)
	    {
	        // Algebraically thickness*(max + min - 2*thickness), the denominator of the result.
	        double maxMin_Etic = max * thickness + min * thickness - doubleThickness * thickness;
	        double tg1_pow2 = (max - thickness) * (max - thickness);
	        double tg2_pow2 = (min - thickness) * (min - thickness);
	        // Works out to 2*t*(max-t)^2*(min-t)^2 / (max+min-2t); for max 100, min 50, t 5 that
	        // is 913781250 / 700, about 1305402.
	        double final = (doubleThickness * thickness * tg1_pow2 * tg2_pow2 ) / maxMin_Etic;
	        return final;
	    }

	    public override void ComputeBeamVertices(Element el, Vector3D v, Vector3D w, Node no1, double deviation)
		{
			Point3D[] beamVerts;	// BEAM section vertices
			Vector3D dir1 = v;
			Vector3D dir2 = w;

			MaterialBeamHollowRect memDaTravi = (MaterialBeamHollowRect)el.Material;

			// Half sizes, because the corners are offset from the node in both directions: height
			// along v, width along w.
			double h = memDaTravi.Height / 2;
			double b = memDaTravi.Width / 2;
			double sp = memDaTravi.Thickness;

			// spessore su n direzione
			double h2 = h - sp;
			// spessore su y direzione
			double b2 = b - sp;

			// Exactly eight corners; DrawBeam reads these indices directly, so the count and order
			// must stay fixed.
			beamVerts = new Point3D[8];
			Point3D pb1 = (Point3D)(no1 - dir1 * h);
			
			// The corners go round the rectangle: with h 25 and b 50 the (v, w) offsets are
			// (-25,-50), (25,-50), (25,50), (-25,50).
			beamVerts[0] = pb1 - dir2 * b;
			beamVerts[1] = beamVerts[0] + dir1 * 2 * h;
			beamVerts[2] = beamVerts[1] + dir2 * 2 * b;
			beamVerts[3] = beamVerts[2] - dir1 * 2 * h;
		
			Point3D pb2 = (Point3D)(no1 - dir1 * h2);
			// Inner corners follow the same order as the outer ones, so index k+4 lies on the same
			// side as k; with thickness 5 they are (-20,-45), (20,-45), (20,45), (-20,45).
			beamVerts[4] = pb2 - dir2 * b2;
			beamVerts[5] = beamVerts[4] + dir1 * 2 * h2;
			beamVerts[6] = beamVerts[5] + dir2 * 2 * b2;
			beamVerts[7] = beamVerts[6] - dir1 * 2 * h2;

			// Any element that is not a Beam is cast to Beam2D.
			if (el is Beam) ((Beam)el).beamVerts = beamVerts;
			else ((Beam2D)el).beamVerts = beamVerts;
		}

		public override void DrawBeam(RenderContextBase context, Point3D[] beamVerts, Point3D no1New, Vector3D wNew, double beamLen, Vector3D uNew, Align3D al, double min, double max, double plotValue0, double plotValue1, bool solved, Color[] colorTable, bool drawStartSection, bool drawEndSection, List<Point3D> pts, List<Vector3D> normals, List<Color> colors, List<float> texCoords, bool withColors)
		{
            Vector3D normal;
			
			// Normal for the faces that run along w, paired with wNew and its negatives for the
			// faces along v; an inner face takes the opposite sign to the outer face on the same
			// side, so each normal points away from the wall.
			Vector3D vAlleY = Vector3D.Cross(wNew, uNew);

			Point3D a1, a2, a3, a4, a5, a6, a7, a8;

			// The corners are worked on as clones, so TransformBy below is applied to these points
			// rather than to the entries of beamVerts.
			a1 = (Point3D)(((Point2D)beamVerts[0]).Clone());
			a2 = (Point3D)(((Point2D)beamVerts[1]).Clone());
			a3 = (Point3D)(((Point2D)beamVerts[2]).Clone());
			a4 = (Point3D)(((Point2D)beamVerts[3]).Clone());
			a5 = (Point3D)(((Point2D)beamVerts[4]).Clone());
			a6 = (Point3D)(((Point2D)beamVerts[5]).Clone());
			a7 = (Point3D)(((Point2D)beamVerts[6]).Clone());
			a8 = (Point3D)(((Point2D)beamVerts[7]).Clone());

			if (al != null)
			{
				a1.TransformBy(al);
				a2.TransformBy(al);
				a3.TransformBy(al);
				a4.TransformBy(al);
				a5.TransformBy(al);
				a6.TransformBy(al);
				a7.TransformBy(al);
				a8.TransformBy(al);
			}

			if (withColors) context.SetColorWireframe(Diffuse, false);

			if (drawStartSection)
			{
				// SECTION PLOTVALUE0
				if (withColors) addVertexColorTexture(solved, 24, min, max, plotValue0, colorTable, colors, texCoords);

				normal = -1*uNew;
				normals.AddRange(new Vector3D[] { normal, normal, normal, normal, normal, normal,
												normal, normal, normal, normal, normal, normal,
												normal, normal, normal, normal, normal, normal,
												normal, normal, normal, normal, normal, normal });

				// Eight triangles fill the ring between outer corners a1 to a4 and inner corners
				// a5 to a8, wound to face -uNew.
				pts.AddRange(new Point3D[] { a1, a6, a2, a1, a5, a6, a1, a8, a5, a1, a4, a8, 
											a4, a3, a8, a8, a3, a7, a7, a3, a6, a6, a3, a2 });
			}

			// Far-end corners are the near ones shifted along the displaced beam axis by its
			// length.
			Vector3D sp = uNew * beamLen;
			Point3D a1New = a1 + sp;
			Point3D a2New = a2 + sp;
			Point3D a3New = a3 + sp;
			Point3D a4New = a4 + sp;
			Point3D a5New = a5 + sp;
			Point3D a6New = a6 + sp;
			Point3D a7New = a7 + sp;
			Point3D a8New = a8 + sp;


			if (drawEndSection)
			{
				// SECTION PLOTVALUE1
				if (withColors) addVertexColorTexture(solved, 24, min, max, plotValue1, colorTable, colors, texCoords);

				normal = uNew;
				normals.AddRange(new Vector3D[] { normal, normal, normal, normal, normal, normal,
												normal, normal, normal, normal, normal, normal,
												normal, normal, normal, normal, normal, normal,
												normal, normal, normal, normal, normal, normal});

				// Same ring as the start cap with the winding reversed, since this cap faces
				// +uNew; the eight side faces that follow add two triangles each, four on the
				// outer wall and four on the inner.
				pts.AddRange(new Point3D[] { a1New, a2New, a6New, a1New, a6New, a5New, a1New, a5New, a8New, a1New, a8New, a4New, 
											a4New, a8New, a3New, a8New, a7New, a3New, a7New, a6New, a3New, a6New, a2New, a3New });
			}
			
			// faccia1
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, 
						colors, texCoords, vAlleY, 
						new Point3D[] { a3New, a2New, a2, a2, a3, a3New }, withColors);

			// faccia2
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, 
						colors, texCoords, wNew, 
						new Point3D[] { a4New, a3New, a3, a3, a4, a4New }, withColors);

			// faccia3
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, 
						colors, texCoords, -1 * vAlleY, 
						new Point3D[] { a1New, a4New, a1, a4, a1, a4New }, withColors);

			// faccia4
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, 
						colors, texCoords, -1 * wNew, 
						new Point3D[] { a2New, a1New, a1, a1, a2, a2New }, withColors);

			// faccia11
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, 
						colors, texCoords, -1 * vAlleY, 
						new Point3D[] { a6New, a7New, a6, a7, a6, a7New }, withColors);

			// faccia22
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, 
						colors, texCoords, -1 * wNew, 
						new Point3D[] { a7New, a8New, a7, a8, a7, a8New }, withColors);

			// faccia33
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, 
						colors, texCoords, vAlleY, 
						new Point3D[] { a8New, a5New, a5, a5, a8, a8New }, withColors);

			// faccia44
			AddFaceData(min, max, plotValue0, plotValue1, solved, colorTable, pts, normals, 
						colors, texCoords, wNew, 
						new Point3D[] { a5New, a6New, a5, a6, a5, a6New }, withColors);
		}
	}
}
