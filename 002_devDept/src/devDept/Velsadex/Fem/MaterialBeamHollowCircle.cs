using System;
using System.Collections.Generic;
using devDept.Graphics;
using devDept.Geometry;
using System.Drawing;
using System.Windows.Forms;

namespace devDept.Velsadex.Fem
{
	/// <summary>
	/// MaterialBeamHollowCircle is a type of material for 3D beams made of a round pipe.
	/// </summary>
	public class MaterialBeamHollowCircle : MaterialBeam
	{
		/// <summary>
		/// Outer radius.
		/// </summary>
		public double Radius;

		/// <summary>
		/// Inner radius.
		/// </summary>
		public double InnerRadius;

		/// <summary>
		/// Class constructor.
		/// </summary>
		/// <param name="diffuse">Element color.</param>
		/// <param name="young">Young modulus.</param>
		/// <param name="poisson">Poisson coefficient.</param>
		/// <param name="yield">Yield strength.</param>
		/// <param name="density">Material density.</param>
		/// <param name="coeffOfThermExp">Thermal expansion coefficient.</param>
		/// <param name="radius">Outer radius.</param>
		/// <param name="thickness">Thickness.</param>
		public MaterialBeamHollowCircle(Color diffuse, double young, double poisson, double yield, double density, double coeffOfThermExp, double radius, double thickness) 
			: base(diffuse, young, poisson, yield, density, coeffOfThermExp)
		{
			// The stored InnerRadius is derived here, so the Material overload passes radius -
			// innerRadius as thickness and gets innerRadius back.
			Radius = radius;

			double innerRadius = radius - thickness;

			InnerRadius = innerRadius;

			// The Material constructor reaches this path too, so the constants are always set from
			// Radius and InnerRadius.
			commonConstructorContent(radius, innerRadius);
		}

        /// <summary>
        /// Class constructor.
        /// </summary>
        /// <param name="mat">Material.</param>
        /// <param name="radius">Outer radius.</param>
        /// <param name="innerRadius">Inner radius.</param>
        public MaterialBeamHollowCircle(Material mat, double radius, double innerRadius)
            : this(mat.Diffuse, mat.Young, mat.Poisson, mat.YieldStrength, mat.Density, mat.CoeffOfThermalExp, radius, radius - innerRadius)
		{ }

		#region IDeepCloneable Members
		/// <summary>
		/// Copy constructor.
		/// </summary>
		/// <param name="another"></param>
		protected MaterialBeamHollowCircle(MaterialBeamHollowCircle another) : base(another)
		{
			this.Radius = another.Radius;
			this.InnerRadius = another.InnerRadius;
		}

		/// <summary>
		/// Returns a deep copy of the class.
		/// </summary>
		/// <returns></returns>
		public override object Clone()
		{
			return new MaterialBeamHollowCircle(this);
		}

		#endregion

		private void commonConstructorContent(double radius, double innerRadius)
		{
            double r2 = radius * radius;
            double r4 = r2 * r2;
            double r2i = innerRadius * innerRadius;
			double r4i = r2i * r2i;
			double PI = Math.PI;
		    
		    // Constants are the solid disc values minus the hole; for radius 2 and inner radius 1,
		    // area is π(4 - 1) = 3π and Iv = Iw = π(16 - 1)/4 = 3.75π.
		    SectionArea = PI * (r2 - r2i);
		    
			Iv = Iw = PI * (r4 - r4i) / 4.0;
		    TorsionK = PI * (r4 - r4i) / 2.0;

            // The outer radius is passed, as for the solid bar.
            fromDensityToMass(radius);
		}

		/// <summary>
		/// Computes the section shape of a beam with properties defined by the current material.
		/// </summary>
		public override void ComputeBeamVertices(Element el, Vector3D v, Vector3D w, Node no1, double deviation)
		{
			MaterialBeamHollowCircle material = (MaterialBeamHollowCircle)el.Material;
			double radius = material.Radius;
			double innerRadius = material.InnerRadius;

			// number of segments accordingly to the requested deviation
			int segments = Utility.NumberOfSegments(radius, Math.PI * .5, deviation, Math.PI / 4);
			// Segments are computed from the outer radius only, and the inner ring uses the same
			// count so outer and inner vertices pair up by index.
			if (segments < 3) { segments = 3; }
			
			int n = segments * 4;

			Plane pl = new Plane(no1, v, w);

			double angle = (2 * Math.PI) / n;

			// angle, cosApo and sinApo will be used again for coordinate calculation
			double angoloApom;
			
			int i;
			double cosApo, sinApo;
			
			// Layout: outer ring in [0, n], inner ring in [n + 1, 2n + 1], each with a closing
			// vertex equal to its first.
			Point3D[] beamVerts = new Point3D[(n+1) * 2];
			for (i=0; i<n+1; ++i)
			{
				angoloApom = i * angle;
				cosApo = Math.Cos(angoloApom);
				sinApo = Math.Sin(angoloApom);
				beamVerts[i] = pl.PointAt(new Point2D(cosApo * radius, sinApo * radius));
				// The inner vertex shares the outer vertex's angle so they can be joined into
				// quads across the wall.
				beamVerts[i + n + 1] = pl.PointAt(new Point2D(cosApo * innerRadius, sinApo * innerRadius));
			}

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
			Vector3D pedeProfilo = uNew * beamLen;

            // Half the array is one ring including its closing vertex, so n here is the ring
            // length, one more than the n used in ComputeBeamVertices.
            int n = beamVerts.Length / 2;
			int i;

			Point3D[] outerVerts = new Point3D[n];
			Point3D[] outerVerts2 = new Point3D[n];
			Point3D[] innerVerts = new Point3D[n];
			Point3D[] innerVerts2 = new Point3D[n];
			
			for ( i = 0; i < n; ++i )
			{
				outerVerts[i] = (Point3D)(((Point2D)beamVerts[i]).Clone());
				if ( al != null ) outerVerts[i].TransformBy(al);
				outerVerts2[i] = outerVerts[i] + pedeProfilo;

				innerVerts[i] = (Point3D)(((Point2D)beamVerts[i + n]).Clone());
				if ( al != null ) innerVerts[i].TransformBy(al);
				innerVerts2[i] = innerVerts[i] + pedeProfilo;
			}

			// Forces the closing vertex to be exactly equal to the first so the rings close
			// without a gap from rounding in cos/sin at 2π.
			outerVerts[n-1] = (Point3D)(((Point2D)outerVerts[0]).Clone());
			outerVerts2[n - 1] = (Point3D)(((Point2D)outerVerts2[0]).Clone());
			innerVerts[n-1] = (Point3D)(((Point2D)innerVerts[0]).Clone());
			innerVerts2[n - 1] = (Point3D)(((Point2D)innerVerts2[0]).Clone());

			if (withColors) context.SetColorWireframe(Diffuse, false);

			if (drawStartSection)
			{
				int count = outerVerts.Length - 1;
				// SECTION PLOTVALUE0
				if (withColors) addVertexColorTexture(solved, count * 6, min, max, plotValue0, colorTable, colors, texCoords);
					
				Vector3D section0Normal = -1*uNew;
				for (i=0; i<count; ++i)
				{
					#region Section0
					Point3D a1 = outerVerts[i];
					Point3D b1 = outerVerts[i + 1];
					Point3D a2 = innerVerts[i];
					Point3D b2 = innerVerts[i + 1];

					normals.AddRange(new Vector3D[] { section0Normal, section0Normal, section0Normal, section0Normal, section0Normal, section0Normal });
					// Winding here is the mirror of the end section's order so each cap faces
					// outward along its normal.
					pts.AddRange(new Point3D[] { b1, a1, a2, b1, a2, b2 });

					#endregion
				}
			}

			if (drawEndSection)
			{
				int count = outerVerts2.Length - 1;

				// SECTION PLOTVALUE1
				if (withColors) addVertexColorTexture(solved, count * 6, min, max, plotValue1, colorTable, colors, texCoords);

				for (i=0; i<count; ++i)
				{
					#region Section1
					Point3D a1 = outerVerts2[i];
					Point3D b1 = outerVerts2[i + 1];
					Point3D a2 = innerVerts2[i];
					Point3D b2 = innerVerts2[i + 1];

					normals.AddRange(new Vector3D[] { uNew, uNew, uNew, uNew, uNew, uNew });
					pts.AddRange(new Point3D[] { b1, a2, a1, b1, b2, a2 });
					#endregion

				}
			}

			Vector3D n1, n2, n3, n4, n5, n6, n7, n8;

			// BEAM CIRCLE SECTION MIDDLE
			for (i = 0; i < n - 1; ++i)
			{
				Point3D a1 = outerVerts[i];
				Point3D b1 = outerVerts[i + 1];
				Point3D a2 = innerVerts[i];
				Point3D b2 = innerVerts[i + 1];
				Point3D a3 = outerVerts2[i];
				Point3D b3 = outerVerts2[i + 1];
				Point3D a4 = innerVerts2[i];
				Point3D b4 = innerVerts2[i + 1];

				n1 = new Vector3D(no1New, a1);
				n2 = new Vector3D(no1New, b1);
				n3 = new Vector3D(no1New + pedeProfilo, a3);
				n4 = new Vector3D(no1New + pedeProfilo, b3);
				
				n1.Normalize(); n2.Normalize(); n3.Normalize(); n4.Normalize();

				// Inner wall normals are the outer radial normals flipped so the inside of the
				// pipe faces the hollow.
				n5 = (Vector3D)((Point2D)n1).Clone() * -1;
				n6 = (Vector3D)((Point2D)n2).Clone() * -1;
				n7 = (Vector3D)((Point2D)n3).Clone() * -1;
				n8 = (Vector3D)((Point2D)n4).Clone() * -1;

				// external circle
				normals.AddRange(new Vector3D[] { n1, n2, n3, n4, n3, n2 });
				if (withColors) addVertexColorTexture(solved, min, max, plotValue0, plotValue1, colorTable, colors, texCoords);
				pts.AddRange(new Point3D[] { a1, b1, a3, b3, a3, b1 });

				// internal circle
				normals.AddRange(new Vector3D[] { n6, n5, n7, n7, n8, n6 });
				if (withColors) addVertexColorTexture(solved, min, max, plotValue0, plotValue1, colorTable, colors, texCoords);
				pts.AddRange(new Point3D[] { b2, a2, a4, a4, b4, b2 });
			}
		}
	}
}
