using System;
using System.Collections.Generic;
using devDept.Graphics;
using devDept.Geometry;
using System.Drawing;
using System.Windows.Forms;

namespace devDept.Velsadex.Fem
{
	/// <summary>
	/// MaterialBeamCircle is a type of material for 3D beams made of a solid round bar.
	/// </summary>
	public class MaterialBeamCircle : MaterialBeam
	{
		/// <summary>
		/// Radius.
		/// </summary>
		public double Radius;

		/// <summary>
		/// Class constructor.
		/// </summary>
		/// <param name="diffuse">Element color.</param>
		/// <param name="young">Young modulus.</param>
		/// <param name="poisson">Poisson coefficient.</param>
		/// <param name="yield">Yield strength.</param>
		/// <param name="density">Material density.</param>
		/// <param name="coeffOfThermExp">Thermal expansion coefficient.</param>
		/// <param name="radius">Radius.</param>
		public MaterialBeamCircle(Color diffuse, double young, double poisson, double yield, double density, double coeffOfThermExp, double radius) 
			: base(diffuse, young, poisson, yield, density, coeffOfThermExp)
		{
			// Section constants follow the solid disc formulas; for radius 2, area is 4π ≈ 12.57,
			// Iv = Iw = 4π ≈ 12.57 and TorsionK = 8π ≈ 25.13.
			Radius = radius;

			double r2 = radius * radius;
		    double r4 = r2 * r2;
		    double PI = Math.PI;
		    
		    SectionArea = PI * r2;
		    
			// Iv and Iw are equal because a circle has the same second moment about every
			// diameter, and TorsionK is their sum (the polar moment).
			Iv = Iw = PI * r4 / 4.0;
		    TorsionK = PI* r4 / 2.0;

            // Runs last, after SectionArea has been set.
            fromDensityToMass(radius);
		}

		/// <summary>
		/// Class constructor.
		/// </summary>
		/// <param name="mat">Material.</param>
		/// <param name="radius">Radius.</param>
		public MaterialBeamCircle(Material mat, double radius) 
            : this(mat.Diffuse, mat.Young, mat.Poisson, mat.YieldStrength, mat.Density, mat.CoeffOfThermalExp, radius)
		{ }

		/// <summary>
		/// Copy constructor.
		/// </summary>		
		protected MaterialBeamCircle(MaterialBeamCircle another) : base(another)
		{
			this.Radius = another.Radius;
		}
		#region IDeepCloneable Members

		/// <summary>
		/// Returns a deep copy of the class.
		/// </summary>
		/// <returns></returns>
		public override object Clone()
		{
			return new MaterialBeamCircle(this);
		}

		#endregion

		/// <summary>
		/// Computes the section shape of a beam with properties defined by the current material.
		/// </summary>
		public override void ComputeBeamVertices(Element el, Vector3D v, Vector3D w, Node no1, double deviation)
		{
			// The radius is read from the element's own material, not from this instance.
			double radius = ((MaterialBeamCircle)el.Material).Radius;

			// number of segments accordingly to the requested deviation
			int segments = Utility.NumberOfSegments(radius, Math.PI * .5, deviation, Math.PI / 4);
			// At least 3 segments per quarter circle keeps the outline a polygon of at least 12
			// sides even for a coarse deviation.
			if (segments < 3) { segments = 3; }
			int i;

			// Segments are counted per quarter turn (π/2 is passed in), so the full circle gets
			// four times as many.
			int n = segments * 4;
			Point3D[] beamVerts;

			Plane pl = new Plane(no1, v, w);

			double angle = (2 * Math.PI) / n;

			// One extra vertex closes the ring: index n lands at angle 2π, the same point as index
			// 0, so the draw loops can pair i with i + 1 without wrapping.
			beamVerts = new Point3D[n + 1];
			for (i = 0; i < n + 1; ++i)
			{
				double theta = i * angle;
				double cosApo = Math.Cos(theta);
				double sinApo = Math.Sin(theta);
				beamVerts[i] = pl.PointAt(new Point2D(cosApo * radius, sinApo * radius));
			}

			// Any element that is not a Beam is cast to Beam2D; another element type throws
			// InvalidCastException here.
			if (el is Beam) ((Beam)el).beamVerts = beamVerts;
			else ((Beam2D)el).beamVerts = beamVerts;
		}

		/// <summary>
		/// Draws a beam with properties defined by the current material.
		/// </summary>
		/// <param name="context"></param>
		/// <param name="beamVerts">Beam section vertices.</param>
		/// <param name="no1New">Position of first node after transformation due to displacements.</param>
		/// <param name="wNew">Global direction for section orientation after transformation due to displacements.</param>
		/// <param name="beamLen">Length of beam after transformation due to displacements.</param>
		/// <param name="uNew">Beam direction after transformation due to displacements.</param>
		/// <param name="al">Align3D object specifying how to translate, rotate and flip the section accordingly to plotValues so that it spans along the beam neutral axis.</param>
		/// <param name="min">Minimum value in plotValues array.</param>
		/// <param name="max">Maximum value in plotValues array.</param>
		/// <param name="plotValue0">Value of stress to be drawn on the section0.</param>
		/// <param name="plotValue1">Value of stress to be drawn on the section1.</param>
		/// <param name="solved">True if model is solved.</param>
		/// <param name="colorTable">Shading colors.</param>
        /// <param name="drawStartSection"></param>
        /// <param name="drawEndSection"></param>
        /// <param name="pts"></param>
        /// <param name="normals"></param>
        /// <param name="colors"></param>
        /// <param name="texCoords"></param>
        /// <param name="withColors"></param>
		public override void DrawBeam(RenderContextBase context, Point3D[] beamVerts, Point3D no1New, Vector3D wNew, double beamLen, Vector3D uNew, Align3D al, double min, double max, double plotValue0, double plotValue1, bool solved, Color[] colorTable, bool drawStartSection, bool drawEndSection, List<Point3D> pts, List<Vector3D> normals, List<Color> colors, List<float> texCoords, bool withColors)
		{
			// Offset from the start section to the end section along the displaced beam axis.
			Vector3D pedeProfilo = uNew * beamLen;
			Point3D[] verts1 = new Point3D[beamVerts.Length];
			Point3D[] verts2 = new Point3D[beamVerts.Length];
			
			for (int i=0; i<beamVerts.Length; ++i)
			{
				// The section is copied before transforming so the stored beamVerts stay untouched
				// between draws.
				verts1[i] = (Point3D)(((Point2D)beamVerts[i]).Clone());
				if ( al != null ) verts1[i].TransformBy(al);
				
				verts2[i] = (verts1[i] + pedeProfilo);
			}

			if (withColors) context.SetColorWireframe(Diffuse, false);

			if (drawStartSection)
			{
				// The last vertex repeats the first, so there are Length - 1 edges, each giving
				// one fan triangle to the centre, hence count * 3 colour entries.
				int count = verts1.Length - 1;
				// SECTION PLOTVALUE0
				if (withColors) addVertexColorTexture(solved, count * 3, min, max, plotValue0, colorTable, colors, texCoords);

				Vector3D section0Normal = -1*uNew;
				for (int i=0; i<count; ++i)
				{
					Point3D a = verts1[i];
					Point3D b = verts1[i + 1];

					normals.AddRange(new Vector3D[] { section0Normal, section0Normal, section0Normal });
					// Order b, a, centre is the reverse of the end section's a, b, centre so both
					// caps wind outward.
					pts.AddRange(new Point3D[] { b, a, no1New });
				}
			}
			
			if (drawEndSection)
			{
				int count = verts2.Length - 1;
				// SECTION PLOTVALUE1
				if (withColors) addVertexColorTexture(solved, count * 3, min, max, plotValue1, colorTable, colors, texCoords);

				for (int i=0; i<count; ++i)
				{
					Point3D a = verts2[i];
					Point3D b = verts2[i + 1];

					normals.AddRange(new Vector3D[] { uNew, uNew, uNew });
					pts.AddRange(new Point3D[] { a, b, no1New + pedeProfilo });
				}
			}

			// BEAM CIRCLE SECTION MIDDLE
			for (int i=0; i<verts1.Length - 1; ++i)
			{
				Point3D a1 = verts1[i];
				Point3D b1 = verts1[i + 1];
				Point3D a2 = verts2[i];
				Point3D b2 = verts2[i + 1];
				// Normals point radially from the section centre to each vertex, giving smooth
				// shading around the bar.
				Vector3D n1 = new Vector3D(no1New, a1);
				Vector3D n2 = new Vector3D(no1New, b1);
				Vector3D n3 = new Vector3D(no1New + pedeProfilo, a2);
				Vector3D n4 = new Vector3D(no1New + pedeProfilo, b2);
				n1.Normalize(); n2.Normalize(); n3.Normalize(); n4.Normalize();

				// Six normals, six points and six colour entries per segment: two triangles
				// forming one side quad; the three lists must stay the same length.
				normals.AddRange(new Vector3D[] { n1, n2, n3, n4, n3, n2 });
				if (withColors) addVertexColorTexture(solved, min, max, plotValue0, plotValue1, colorTable, colors, texCoords);
				pts.AddRange(new Point3D[] { a1, b1, a2, b2, a2, b1 });
			}
		}
	}
}
