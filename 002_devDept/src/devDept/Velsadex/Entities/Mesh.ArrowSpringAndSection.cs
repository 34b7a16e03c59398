using devDept.Serialization;
using System;
using System.Collections.Generic;
using System.Linq;
using devDept.Geometry;
using devDept.Graphics;
using System.Drawing;
using System.Security.Permissions;

namespace devDept.Velsadex.Entities
{
	public partial class Mesh : Entity, IFace, IFaceSelectable
	{
		private void AppendSpiralRings(double z, int points, int circles, int coneRemaining, double rF, double dT, double cF, bool b0, bool b1, bool b2)
		{
			// Lift per ring step: dT spread over points steps.
			double aux3 = dT / points;
			double dzF;

			double d2;
			int multiply;
			Transformation circleInitialRotation;
			Transformation rotationT0Compare;
			Transformation rotation0ToCompare;

			double helixFactor = aux3;

			double circleFactor = 1.0;

			// Only the last ring step is shortened by a fractional part of z. With z = 2.5 the
			// last ring rises 0.5 * dT / points and turns 0.5 * rF. Fractions up to 1e-9 count as
			// whole and keep the full step.
			double dz0 = z - Math.Floor(z);

			if (dz0 > 1e-9)
			{
				helixFactor = dz0 * aux3;
				circleFactor = dz0;
			}
			double circleTotalRotation = circleFactor * rF;

			// Tilt of the profile ring about X by the helix lead angle. It is signed like rF, so a
			// reversed twist tilts the other way. With dT = 1 and cF = 1 it is atan(1 / 6.283) ≈
			// 0.159 rad.
			double aux2 = Math.Atan(dT / (2 * Math.PI * cF)) * Math.Sign(rF);

			dzF = 0;
			d2 = 0;
			circleInitialRotation = new Transformation();
			circleInitialRotation.Rotation(aux2, Vector3D.AxisX);

			// The base ring is tilted in place before any copy is made, so every later ring
			// inherits the tilt. Tilting after the copy loop would leave the copies untilted.
			for (int j = 0; j < coneRemaining; ++j)
			{
				vertices[j] = circleInitialRotation * vertices[j];
			}

			if (b1)
			{
				for (int j = 0; j < coneRemaining; ++j)
				{
					CachedNormals[j] = circleInitialRotation * CachedNormals[j];
				}
			}
			multiply = coneRemaining;

			//Generamos el resto de puntos que componen la espiral
			for (int posz = 1; posz < circles - 1; ++posz)
			{
				// Rings 1 to circles - 2 are full steps. With the base ring and the final ring,
				// circles * coneRemaining entries are written, so vertices and CachedNormals must
				// be at least that long, plus two more when b0 is set.
				d2 += rF;
				dzF += aux3;

				rotationT0Compare = new Transformation();
				rotationT0Compare.Rotation(d2, Vector3D.AxisZ);
				// Rotate about Z first, then lift, so ring k sits at angle k * rF and height k *
				// aux3. Normals take only the rotation, because a lift must not change a
				// direction.
				rotation0ToCompare = new Translation(0, 0, dzF) * rotationT0Compare;

				for (int i = 0; i < coneRemaining; ++i)
				{
					vertices[multiply] = rotation0ToCompare * vertices[i];
					if (b1)
					{
						CachedNormals[multiply] = rotationT0Compare * CachedNormals[i];
					}
					++multiply;
				}
			}

			//Generamos los puntos que componen el fondo
			dzF += helixFactor;
			// The final ring uses the partial step from the fractional part of z, or a full step
			// when z is whole.
			d2 += circleTotalRotation;

			rotationT0Compare = new Transformation();
			rotationT0Compare.Rotation(d2, Vector3D.AxisZ);
			rotation0ToCompare = new Translation(0, 0, dzF) * rotationT0Compare;

			for (int i = 0; i < coneRemaining; ++i)
			{
				vertices[multiply] = rotation0ToCompare * vertices[i];
				if (b1)
					CachedNormals[multiply] = rotationT0Compare * CachedNormals[i];
				++multiply;
			}

			if (b0)
			{
				//tapa
				UtilityEx.SetTorusVertex(Nature, cF, 0, multiply, 1, 0, 0, 1, false, vertices, CachedNormals);

				// The second cap point follows the final angle d2 and is lifted to dzF, so it
				// lines up with the last ring.
				UtilityEx.SetTorusVertex(Nature, cF, 0, multiply + 1, Math.Cos(d2), Math.Sin(d2), 0, 1, false, vertices, CachedNormals);
				vertices[multiply + 1].Z = dzF;
				if (b1)
				{
					CachedNormals[multiply] = new Vector3D(0, -1, 0);
					// The start-cap normal is -Y tilted by the same lead angle as the base ring.
					// The end-cap normal takes that, applies the final Z rotation, and is negated
					// so it points opposite.
					CachedNormals[multiply] = circleInitialRotation * CachedNormals[multiply];
					CachedNormals[multiply + 1] = rotationT0Compare * CachedNormals[multiply];
					CachedNormals[multiply + 1] = CachedNormals[multiply + 1] * -1;
				}
			}
		}

		/// <summary>
		/// The element type follows the nature, so later casts to ColorTriangle, SmoothTriangle and
		/// the rest succeed. Unlisted nature values give null.
		/// </summary>
		internal static IndexTriangle[] CreateTriangleArray(Mesh.natureType natureType0, int size0)
		{
			if (natureType0 == Mesh.natureType.Plain || natureType0 == Mesh.natureType.MulticolorPlain)
			{
				return new IndexTriangle[size0];
			}
			else if (natureType0 == Mesh.natureType.ColorPlain)
			{
				return new ColorTriangle[size0];
			}
			else if (natureType0 == Mesh.natureType.RichPlain)
			{
				return new RichTriangle[size0];
			}
			else if (natureType0 == Mesh.natureType.Smooth || natureType0 == Mesh.natureType.MulticolorSmooth)
			{
				return new SmoothTriangle[size0];
			}
			else if (natureType0 == Mesh.natureType.ColorSmooth)
			{
				return new ColorSmoothTriangle[size0];
			}
			else if (natureType0 == Mesh.natureType.RichSmooth)
			{
				return new RichSmoothTriangle[size0];
			}
			return null;
		}

		/// <summary>
		/// Only the two colour natures are changed. tri0 must be of the matching triangle type, or
		/// the cast throws InvalidCastException.
		/// </summary>
		internal static void ApplyBeigeColor(Mesh.natureType natureType0, IndexTriangle tri0)
		{
			switch (natureType0)
			{
				case Mesh.natureType.ColorPlain:
					ColorTriangle cT1 = (ColorTriangle)tri0;
					cT1.R = System.Drawing.Color.Beige.R;
					cT1.G = System.Drawing.Color.Beige.G;
					cT1.B = System.Drawing.Color.Beige.B;
					break;
				case Mesh.natureType.ColorSmooth:
					ColorSmoothTriangle cT2 = (ColorSmoothTriangle)tri0;
					cT2.R = System.Drawing.Color.Beige.R;
					cT2.G = System.Drawing.Color.Beige.G;
					cT2.B = System.Drawing.Color.Beige.B;
					break;
			}
		}

		/// <summary>
		/// Crea un Arrow con los parámetros indicados.
		/// </summary>
		/// <param name="cylRadius">Radio del cilindro.</param>
		/// <param name="cylLength">Longitud del cilindro.</param>
		/// <param name="coneRadius">Radio de la base del cono.</param>
		/// <param name="coneLength">Longitud del cono.</param>
		/// <param name="slices">Número de planos que se utilizan para aproximar el cilindro.</param>
		/// <param name="meshNature">Naturaleza (color, multicolor, color liso, ...) de la malla que se crea.</param>
		/// <returns>Nueva malla creada.</returns>
		public static Mesh CreateArrow(double cylRadius, double cylLength, double coneRadius, double coneLength, int slices, Mesh.natureType meshNature)
		{
			return CreateArrow<Mesh>(cylRadius, cylLength, coneRadius, coneLength, slices, meshNature);
		}

		/// <summary>
		/// Crea un Arrow con los parámetros indicados.
		/// </summary>
		/// <param name="cylRadius">Radio del cilindro.</param>
		/// <param name="cylLength">Longitud del cilindro.</param>
		/// <param name="coneRadius">Radio de la base del cono.</param>
		/// <param name="coneLength">Longitud del cono.</param>
		/// <param name="slices">Número de planos que se utilizan para aproximar el cilindro.</param>
		/// <param name="meshNature">Naturaleza (color, multicolor, color liso, ...) de la malla que se crea.</param>
		/// <returns>Nueva malla del tipo indicado que se crea.</returns>
		public static T CreateArrow<T>(double cylRadius, double cylLength, double coneRadius, double coneLength, int slices, Mesh.natureType meshNature) where T : Mesh, new()
		{
			// Sharp edges are the default style.
			return Mesh.CreateArrow<T>(cylRadius, cylLength, coneRadius, coneLength, slices, meshNature, Mesh.edgeStyleType.Sharp);
		}

		/// <summary>
		/// Crea un Arrow con los parámetros indicados.
		/// </summary>
		/// <param name="cylRadius">Radio del cilindro.</param>
		/// <param name="cylLength">Longitud del cilindro.</param>
		/// <param name="coneRadius">Radio de la base del cono.</param>
		/// <param name="coneLength">Longitud del cono.</param>
		/// <param name="slices">Número de planos que se utilizan para aproximar el cilindro.</param>
		/// <param name="meshNature">Naturaleza (color, multicolor, color liso, ...) de la malla que se crea.</param>
		/// <param name="edgeStyle">Estilo de las aristas del nuevo Mesh creado: opción suave u opción precisa.</param>
		/// <returns>Nueva malla Mesh creada.</returns>
		public static Mesh CreateArrow(double cylRadius, double cylLength, double coneRadius, double coneLength, int slices, Mesh.natureType meshNature, Mesh.edgeStyleType edgeStyle)
		{
			return Mesh.CreateArrow<Mesh>(cylRadius, cylLength, coneRadius, coneLength, slices, meshNature, edgeStyle);
		}

		/// <summary>
		/// Crea un Arrow con los parámetros indicados.
		/// </summary>
		/// <param name="cylRadius">Radio del cilindro.</param>
		/// <param name="cylLength">Longitud del cilindro.</param>
		/// <param name="coneRadius">Radio de la base del cono.</param>
		/// <param name="coneLength">Longitud del cono.</param>
		/// <param name="slices">Número de planos que se utilizan para aproximar el cilindro.</param>
		/// <param name="meshNature">Naturaleza (color, multicolor, color liso, ...) de la malla que se crea.</param>
		/// <param name="edgeStyle">Estilo de las aristas del nuevo Mesh creado: opción suave u opción precisa.</param>
		/// <returns>Nueva malla Mesh del tipo indicado que se crea.</returns>
		public static T CreateArrow<T>(double cylRadius, double cylLength, double coneRadius, double coneLength, int slices, Mesh.natureType meshNature, Mesh.edgeStyleType edgeStyle) where T : Mesh, new()
		{
			T _arrow = new T();
			((Mesh)_arrow).ApplyNatureAndEdgeStyle(meshNature, edgeStyle);

			// A false result from the builder becomes an exception, so callers never receive an
			// empty arrow.
			bool res = ((Mesh)_arrow).BuildCylinderCone(cylRadius, cylLength, coneRadius, coneLength, slices);
			if (!res)
				throw new Exception(ResourceStrings.GetString(1484009510));

			return _arrow;
		}

		public static Mesh CreateArrow(Point3D startPoint, Vector3D direction, double cylRadius, double cylLength, double coneRadius, double coneLength, int slices, Mesh.natureType meshNature, Mesh.edgeStyleType edgeStyle)
		{
			Mesh _arrow = CreateArrow<Mesh>(cylRadius, cylLength, coneRadius, coneLength, slices, meshNature, edgeStyle);
			// The arrow is built along +X from the origin. This transformation then moves it to
			// startPoint along direction.
			Transformation transform = Utility.GetOrientationTransformation(startPoint, direction);
			_arrow.TransformBy(transform);

			return _arrow;
		}
		public static T CreateArrow<T>(Point3D startPoint, Vector3D direction, double cylRadius, double cylLength, double coneRadius, double coneLength, int slices, Mesh.natureType meshNature, Mesh.edgeStyleType edgeStyle) where T : Mesh, new()
		{
			T _arrow = CreateArrow<T>(cylRadius, cylLength, coneRadius, coneLength, slices, meshNature, edgeStyle);
			Transformation transform = Utility.GetOrientationTransformation(startPoint, direction);
			_arrow.TransformBy(transform);

			return _arrow;
		}

		private bool BuildCylinderCone(double cylRadius, double cylLength, double coneRadius, double coneLength, int slices)
	{
		// Any dimension under 1e-9, or fewer than 3 slices, is rejected before anything is
		// allocated.
		if (cylRadius < 1e-9 || cylLength < 1e-9 || coneRadius < 1e-9 || coneLength < 1e-9 || slices < 3)
			return false;

		int i = 0, j, k, l, a, b, c, d, e, f;

		bool normals;

		// Normal
		switch (Nature)
		{
			case Mesh.natureType.Plain:
			case Mesh.natureType.ColorPlain:
			case Mesh.natureType.MulticolorPlain:
			case Mesh.natureType.RichPlain:
				normals = false;
				break;
			default:
				normals = true;
				break;
		}

		// Vertex layout for s = slices: [0, s) is the base ring at x = 0 and [s, 2s) the cylinder
		// end ring. [2s, 3s) is the cone base ring in the same x plane, 3s the base centre, and 3s
		// + 1 the tip at x = cylLength + coneLength. With slices = 8 there are 26 vertices.
		vertices = new Point3D[slices * 3 + 2];
		// Normal layout: [0, s) are the cylinder side normals and [s, 2s) the cone normals. Entry
		// 2s is the -X normal shared by the base disk and the shoulder annulus.
		if (normals)
			CachedNormals = new Vector3D[slices * 2 + 1];

		// tan(angle) = coneRadius / coneLength is the X component that leans each cone normal
		// toward the tip. With coneRadius 1 and coneLength 2 the normal is (0.5, cos, sin) before
		// normalizing.
		double angle = Math.Atan2(coneRadius, coneLength);
		for (k = 0; k < slices; k++)
		{
			double angleRad = (double)k * 2 * Math.PI / slices;
			double cosinus = Math.Cos(angleRad);
			double sinus = Math.Sin(angleRad);

			// Normal
			if (normals)
			{
				CachedNormals[k] = new Vector3D(0, cosinus, sinus);
				Vector3D normal = new Vector3D(Math.Tan(angle), cosinus, sinus);
				normal.Normalize();
				CachedNormals[k + slices] = normal;
			}

			vertices[k] = UtilityEx.CreateVertex(Nature, 0, cosinus * cylRadius, sinus * cylRadius);
			vertices[k + slices] = UtilityEx.CreateVertex(Nature, cylLength, cosinus * cylRadius, sinus * cylRadius);
			vertices[k + 2 * slices] = UtilityEx.CreateVertex(Nature, cylLength, cosinus * coneRadius, sinus * coneRadius);
		}

		vertices[slices * 3] = UtilityEx.CreateVertex(Nature, 0.0, 0, 0);
		vertices[slices * 3 + 1] = UtilityEx.CreateVertex(Nature, coneLength + cylLength, 0, 0);

		// Normal
		if (normals)
			CachedNormals[slices * 2] = new Vector3D(-1, 0, 0);

		// Each slice gets six triangles: two on the cylinder side, two on the shoulder annulus,
		// one on the cone and one on the base disk. With slices = 8 that is 48.
		int numFaces = slices * 2 + slices * 2 * 2;

		TriangleIndices = new IndexTriangle[numFaces];

		i = 0;

		for (l = 0; l < slices; l++)
		{
			// The index checks wrap the last slice back to the first position, so each ring
			// closes.
			a = l;
			if (l + 1 < slices)
				b = l + 1;
			else
				b = 0;
			if (l + slices + 1 < slices * 2)
				c = l + slices + 1;	
			else
				c = slices;

			// d, e and f are normal indices. Subtracting slices maps a cylinder end-ring vertex
			// onto the side normal of its own column.
			d = a;
			e = b;
			f = c - slices;
			TriangleIndices[i++] = UtilityEx.CreateTriangle(Nature, a, b, c, d, e, f);

			a = l;
			if (l + slices + 1 < slices * 2)
				b = l + slices + 1;
			else
				b = slices;
			c = l + slices;

			d = a;
			e = b - slices;
			f = c - slices;
			TriangleIndices[i++] = UtilityEx.CreateTriangle(Nature, a, b, c, d, e, f);

			a = l + slices;
			if (l + 1 < slices)
				b = l + slices + 1;
			else
				b = slices;
			if (l + slices + 1 < slices * 2)
				c = l + slices * 2 + 1; 
			else
				c = slices * 2;

			d = e = f = slices * 2;
			TriangleIndices[i++] = UtilityEx.CreateTriangle(Nature, a, b, c, d, e, f);

			a = l + slices;
			if (l + slices + 1 < slices * 2)
				b = l + slices * 2 + 1; 
			else
				b = slices * 2;
			c = l + slices * 2;

			d = e = f = slices * 2;
			TriangleIndices[i++] = UtilityEx.CreateTriangle(Nature, a, b, c, d, e, f);

			a = l + slices * 2;
			if (l + slices + 1 < slices * 2)
				b = l + slices * 2 + 1; 
			else
				b = slices * 2;
			c = slices * 3 + 1;

			// A cone-ring vertex 2s + l takes cone normal s + l. The tip reuses the normal of the
			// first corner.
			d = a - slices;
			e = b - slices;
			f = d;
			TriangleIndices[i++] = UtilityEx.CreateTriangle(Nature, a, b, c, d, e, f);

			a = slices * 3;
			if (l + 1 < slices)
				b = l + 1;
			else
				b = 0;
			c = l;

			d = e = f = slices * 2;
			TriangleIndices[i++] = UtilityEx.CreateTriangle(Nature, a, b, c, d, e, f);
		}

		// EDGES
		if (edgeStyle == edgeStyleType.Sharp)
		{
			// Sharp style outlines the three rings only, one line per slice each, so 3 * slices
			// lines. Other styles get no Edges here.
			Edges = new IndexLine[slices * 3];
			i = 0;
			for (j = 0; j < slices; ++j)
			{
				if (j + 1 < slices)
					Edges[i++] = new IndexLine(j, j + 1);
				else
					Edges[i++] = new IndexLine(j, 0);
				if (slices + j + 1 < slices * 2)
					Edges[i++] = new IndexLine(slices + j, slices + j + 1);
				else
					Edges[i++] = new IndexLine(slices + j, slices);
				if (slices * 2 + j + 1 < slices * 3)
					Edges[i++] = new IndexLine(slices * 2 + j, slices * 2 + j + 1);
				else
					Edges[i++] = new IndexLine(slices * 2 + j, slices * 2);
			}
		}

		// Plain natures allocate no CachedNormals above, so normals are left to UpdateNormals.
		if (!normals)
			UpdateNormals();

		UpdateBoundingBox(null);

		RegenMode = regenType.CompileOnly;

		return true;
	}

		/// <summary>
		/// Creates a Mesh spring.
		/// </summary>
		/// <param name="radius">Ratio of the helix.</param>
		/// <param name="wireRadius">Helix wire radius.</param>
		/// <param name="sides">Number of sides of the polygon used to generate the circle from which the Mesh is generated.</param>
		/// <param name="rings">Number of slices of the Mesh generated.</param>
		/// <param name="pitch">Vertical shift from one turn to another of the helix.</param>
		/// <param name="turns">Number of 360 degrees turns.</param>
		/// <param name="reverseTwist">Twist direction.</param>
		/// <returns>New automatic resulting Mesh.</returns>
		public static Mesh CreateSpring(double radius, double wireRadius, int sides, int rings, double pitch, double turns, bool reverseTwist)
		{
			return CreateSpring<Mesh>(radius, wireRadius, sides, rings, pitch, turns, reverseTwist);
		}

		/// <summary>
		/// Creates a Mesh spring.
		/// </summary>
		/// <param name="radius">Ratio of the helix.</param>
		/// <param name="wireRadius">Helix wire radius.</param>
		/// <param name="sides">Number of sides of the polygon used to generate the circle from which the Mesh is generated.</param>
		/// <param name="rings">Number of slices of the Mesh generated.</param>
		/// <param name="pitch">Vertical shift from one turn to another of the helix.</param>
		/// <param name="turns">Number of 360 degrees turns.</param>
		/// <param name="reverseTwist">Twist direction.</param>
		/// <returns>New Mesh of indicated type result.</returns>
		public static T CreateSpring<T>(double radius, double wireRadius, int sides, int rings, double pitch, double turns, bool reverseTwist) where T : Mesh, new()
		{
			// Defaults are closed ends and Smooth nature.
			return CreateSpring<T>(radius, wireRadius, sides, rings, pitch, turns, reverseTwist, true, Mesh.natureType.Smooth);
		}

		/// <summary>
		/// Creates a Mesh spring.
		/// </summary>
		/// <param name="radius">Ratio of the helix.</param>
		/// <param name="wireRadius">Helix wire radius.</param>
		/// <param name="sides">Number of sides of the polygon used to generate the circle from which the Mesh is generated.</param>
		/// <param name="rings">Number of slices of the Mesh generated.</param>
		/// <param name="pitch">Vertical shift from one turn to another of the helix.</param>
		/// <param name="turns">Number of 360 degrees turns.</param>
		/// <param name="reverseTwist">Twist direction.</param>
		/// <param name="closed">Whether the Mesh is closed with a flat face on the head.</param>
		/// <param name="meshNature">Nature (color, multicolor, flat fixed color, ...) of the Mesh currently created.</param>
		/// <returns>New Mesh currently created.</returns>
		public static Mesh CreateSpring(double radius, double wireRadius, int sides, int rings, double pitch, double turns, bool reverseTwist, bool closed, Mesh.natureType meshNature)
		{
			return Mesh.CreateSpring<Mesh>(radius, wireRadius, sides, rings, pitch, turns, reverseTwist, closed, meshNature);
		}

		/// <summary>
		/// Creates a Mesh spring.
		/// </summary>
		/// <param name="radius">Ratio of the helix.</param>
		/// <param name="wireRadius">Helix wire radius.</param>
		/// <param name="sides">Number of sides of the polygon used to generate the circle from which the Mesh is generated.</param>
		/// <param name="rings">Number of slices of the Mesh generated.</param>
		/// <param name="pitch">Vertical shift from one turn to another of the helix.</param>
		/// <param name="turns">Number of 360 degrees turns.</param>
		/// <param name="reverseTwist">Twist direction.</param>
		/// <param name="closed">Whether the Mesh is closed with a flat face on the head.</param>
		/// <param name="meshNature">Nature (color, multicolor, flat fixed color, ...) of the Mesh currently created.</param>
		/// <returns>New Mesh of the indicated type created.</returns>
		public static T CreateSpring<T>(double radius, double wireRadius, int sides, int rings, double pitch, double turns, bool reverseTwist, bool closed, Mesh.natureType meshNature) where T : Mesh, new()
		{
			T _spring = new T();

			((Mesh)_spring).ApplyNatureAndEdgeStyle(meshNature, edgeStyleType.Sharp);
			((Mesh)_spring).BuildTorus(radius, wireRadius, sides, rings, pitch, turns, reverseTwist, closed);

			return _spring;
		}

		public ICurve[] Section(Plane plane, double tol)
		{
			return Section(plane.Equation);
		}

		public ICurve[] Section(Plane plane, double tol, LinkedList<SharedEdge>[] edgesPerVertex)
		{
			return Section(plane.Equation, edgesPerVertex);
		}

		/// <summary>
		/// Calculates the section curves of the mesh with the plane.
		/// </summary>
		/// <param name="planeEquation">Plane that is used to intersect the mesh.</param>
		/// <param name="edgesPerVertex">An array of they edges adjacent to every vertex</param>
		/// <returns>The section curves of the mesh at the level of the plane.</returns>
		public ICurve[] Section(PlaneEquation planeEquation, LinkedList<SharedEdge>[] edgesPerVertex = null)
		{
			return GetSectionCurves(planeEquation, TriangleIndices, vertices, edgesPerVertex);
		}

		public ICurve[] Section(Plane plane, double tol, out SharedEdge[][] edges)
		{
			return Section(plane.Equation, out edges);
		}

		/// <summary>
		/// Calculates the section curves of the mesh with the plane, also providing separated SharedEdge lists used to create them.
		/// </summary>
		/// <param name="planeEquation">Plane that is used to intersect the mesh.</param>
		/// <param name="edges">Separated SharedEdge lists used to create the section curves.</param>
		/// <returns>The section curves of the mesh at the level of the plane.</returns>
		public ICurve[] Section(PlaneEquation planeEquation, out SharedEdge[][] edges)
		{
			return GetSectionCurvesWithEdges(planeEquation, TriangleIndices, vertices, null, out edges);
		}

		internal static ICurve[] GetSectionCurves(PlaneEquation planeEquation, IList<IndexTriangle> triangles, IList<Point3D> vertices, LinkedList<SharedEdge>[] edgesPerVertex)
		{
			int i, j;

			List<LoopVertex[]> polylines = ComputeSectionLoops(planeEquation, triangles, vertices, edgesPerVertex);

			Point3D[] points;
			ICurve[] res = new ICurve[polylines.Count];

			for (i = 0; i < polylines.Count; i++)
			{
				points = new Point3D[polylines[i].Length];

				for (j = 0; j < points.Length; j++)
					points[j] = polylines[i][j].Vertex;

				res[i] = new LinearPath(points);
			}

			return res;
		}

		private static ICurve[] GetSectionCurvesWithEdges(PlaneEquation planeEquation, IList<IndexTriangle> triangles, IList<Point3D> vertices, LinkedList<SharedEdge>[] edgesPerVertex, out SharedEdge[][] edges)
		{
			int i, j;

			List<LoopVertex[]> polylines = ComputeSectionLoops(planeEquation, triangles, vertices, edgesPerVertex);

			Point3D[] points;
			ICurve[] res = new ICurve[polylines.Count];
			edges = new SharedEdge[polylines.Count][];

			for (i = 0; i < polylines.Count; i++)
			{
				points = new Point3D[polylines[i].Length];
				edges[i] = new SharedEdge[points.Length];

				LoopVertex sp;
				SharedEdge[] edgesRow = edges[i];
				for (j = 0; j < points.Length; j++)
				{
					sp = polylines[i][j];
					points[j] = sp.Vertex;
					// edgesRow[j] is the shared edge whose crossing produced points[j]; the two
					// arrays run in parallel.
					edgesRow[j] = sp.Edge;
				}

				res[i] = new LinearPath(points);
			}

			return res;
		}

		/// Calcola le curve di sezione.
		private static List<LoopVertex[]> ComputeSectionLoops(PlaneEquation equation, IList<IndexTriangle> triangles, IList<Point3D> vertices, LinkedList<SharedEdge>[] edgesPerVertex)
		{
			EdgeKeyComparer keyComparer = new EdgeKeyComparer();
			EdgeComparer edgeComparer = new EdgeComparer();
			List<EdgeRecord> edges = BuildSectionSegments(equation, triangles, vertices, edgesPerVertex);
			// Indexed by triangle index through Mum and Dad, so a triangle already consumed by one
			// trace is not walked again.
			bool[] usedSegment = new bool[triangles.Count];
			List<LoopVertex[]> polylines = new List<LoopVertex[]>();

			// Crossings landing on a mesh vertex are flagged up front, so a loop never starts from
			// them.
			MarkExitingSegments(edges, vertices);

			LinkedList<LoopVertex> list0;
			LinkedList<LoopVertex> list1;
			EdgeRecord hEdge;
			int startIndex = 0;
			while (startIndex < edges.Count)
			{
				while (startIndex < edges.Count && edges[startIndex].Flagged)
					startIndex++;

				if (startIndex >= edges.Count)
					break;

				hEdge = edges[startIndex];

				list0 = null;
				list1 = null;

				if (!usedSegment[hEdge.Edge.Mum])
				{
					list0 = TraceLoop(startIndex, hEdge.Edge.Mum, edges, usedSegment, keyComparer, edgeComparer, triangles, vertices);
				}

				// Dad == -1 marks an edge with a single adjacent triangle. Only the Mum side is
				// traced then.
				if (hEdge.Edge.Dad != -1 && !usedSegment[hEdge.Edge.Dad])
				{
					list1 = TraceLoop(startIndex, hEdge.Edge.Dad, edges, usedSegment, keyComparer, edgeComparer, triangles, vertices);
				}

				// Orientation comes from the first traced half with at least two points. A true
				// result reverses the stored polyline.
				bool isEquationConvex = false;
				if (list0 != null && list0.Count > 1)
					isEquationConvex = IsOutwardLoop(equation, hEdge, list0, triangles, vertices);
				else if (list1 != null && list1.Count > 1)
					isEquationConvex = IsOutwardLoop(equation, hEdge, list1, triangles, vertices);

				// The two halves walk away from the shared start in opposite directions, so they
				// are joined into one polyline.
				if (list0 != null && list1 != null)
					polylines.Add(CopyToArray(ConcatenateLists(list0, list1), isEquationConvex));
				else
				{
					if (list0 != null)
						polylines.Add(CopyToArray(list0, isEquationConvex));

					if (list1 != null)
						polylines.Add(CopyToArray(list1, isEquationConvex));
				}

				startIndex++;
			}

			polylines = BuildSubMesh(polylines);

			return polylines;
		}

		private static List<LoopVertex[]> BuildSubMesh(List<LoopVertex[]> p2)
		{
			List<LoopVertex[]> res = new List<LoopVertex[]>(p2.Count);
			List<LoopVertex[]> list = new List<LoopVertex[]>();
			int i;

			LoopVertex[] polyline;

			for (i = 0; i < p2.Count; i++)
			{
				polyline = p2[i];
				// A polyline whose first and last entries compare equal is closed and goes
				// straight to the result. Open ones are chained below.
				if (polyline[0] == polyline[polyline.Length - 1])
				{
					res.Add(polyline);
				}
				else
				{
					list.Add(polyline);
				}
			}

			if (list.Count == 0)
				return res;

			int j;
			LoopVertex[] ext0, extj;

			// The merged piece replaces list[0] and is tested again, so a chain keeps growing
			// until no open piece shares an end with it. Only then is it emitted as it stands.
			while (list.Count > 0)
			{
				ext0 = list[0];
				bool found = false;

				for (j = 1; j < list.Count; j++)
				{
					extj = list[j];
					if (ext0[0] == extj[0] || ext0[0] == extj[extj.Length - 1] || ext0[ext0.Length - 1] == extj[0]
						 || ext0[ext0.Length - 1] == extj[extj.Length - 1])
					{
						LoopVertex[] joined = MergeLoops(ext0, extj);
						list.RemoveAt(j);
						list[0] = joined;
						found = true;
						break;
					}
				}

				if (!found)
				{
					res.Add(list[0]);
					list.RemoveAt(0);
				}
			}

			return res;
		}

		/// <summary>
		/// The joint point appears once in the result: [A, B, C] and [C, D] give [A, B, C, D].
		/// Returns null when no ends match, but BuildSubMesh calls it only after finding a match.
		/// </summary>
		private static LoopVertex[] MergeLoops(LoopVertex[] polyline0, LoopVertex[] polyline1)
		{
			List<LoopVertex> c1 = new List<LoopVertex>(polyline0);
			List<LoopVertex> c2 = new List<LoopVertex>(polyline1);

			if (c1[0] == c2[0])
			{
				c2.Reverse();
				c2.AddRange(c1.GetRange(1, c1.Count - 1));
				return c2.ToArray();
			}
			else if (c1[0] == c2[c2.Count - 1])
			{
				c2.AddRange(c1.GetRange(1, c1.Count - 1));
				return c2.ToArray();
			}
			else if (c1[c1.Count - 1] == c2[0])
			{
				c1.AddRange(c2.GetRange(1, c2.Count - 1));
				return c1.ToArray();
			}
			else if (c1[c1.Count - 1] == c2[c2.Count - 1])
			{
				c2.Reverse();
				c1.AddRange(c2.GetRange(1, c2.Count - 1));
				return c1.ToArray();
			}

			return null;
		}

		private static void MarkExitingSegments(List<EdgeRecord> edges, IList<Point3D> vertices)
		{
			EdgeRecord ed;

			for (int i = 0; i < edges.Count; i++)
			{
				ed = edges[i];

				if (ed.Owner == EdgeKind.VertexV1 || ed.Owner == EdgeKind.VertexV2)
				{
					edges[i].Flagged = true;
				}
			}
		}

		private static List<int> GetSortedVertexIndices(IndexTriangle t)
		{
			int v1 = ((IndexLine)t).V1;
			int v2 = ((IndexLine)t).V2;
			int v3 = t.V3;
			List<int> res = new List<int>(new int[] { v1, v2, v3 });
			res.Sort();
			return res;
		}

		private static void AddTriangleSegments(int triangle, List<EdgeRecord> edges, IComparer<EdgeRecord> comparer, IList<IndexTriangle> triangles)
		{
			List<int> indices = GetSortedVertexIndices(triangles[triangle]);
			// The three keys are the vertex pairs (smallest, middle), (smallest, largest) and
			// (middle, largest), each led by the smaller index.
			EdgeRecord key = new EdgeRecord() { Order = indices[0] };
			key.SetOtherVertex(indices[1]);
			MarkMatchingSegment(key, edges, comparer);
			key.SetOtherVertex(indices[2]);
			MarkMatchingSegment(key, edges, comparer);
			key.Order = indices[1];
			MarkMatchingSegment(key, edges, comparer);
		}

		private static void MarkMatchingSegment(EdgeRecord key, List<EdgeRecord> edges, IComparer<EdgeRecord> comparer)
		{
			// BinarySearch needs edges sorted by this same comparer. Records lying on the plane
			// are never flagged here.
			int index = edges.BinarySearch(key, comparer);
			if (index >= 0 && edges[index].Owner != EdgeKind.OnEquation)
				edges[index].Flagged = true;
		}

		private static bool IsOutwardLoop(PlaneEquation equation, EdgeRecord ed, LinkedList<LoopVertex> nl, IList<IndexTriangle> tri, IList<Point3D> ptl)
		{
			bool res = false;
			IndexTriangle t;

			t = tri[ed.Edge.Mum];
			int[] vi = new int[] { ((IndexLine)t).V1, ((IndexLine)t).V2, t.V3 };

			Point3D p = nl.First.Value.Vertex;
			Vector3D its = Vector3D.Subtract(nl.First.Next.Value.Vertex, p);

			Vector3D tris = new Vector3D(ptl[vi[0]], ptl[vi[1]], ptl[vi[2]]);
			Vector3D cross = Vector3D.Cross(its, tris);

			// The plane passes through the origin with the section normal, so the distance is the
			// signed component of the cross product along that normal. Zero counts as outward.
			Plane plane = new Plane(new double[] { equation[0], equation[1], equation[2], 0 });
			double t0 = plane.DistanceTo((Point3D)cross);

			if (t0 >= 0)
				res = true;

			return res;
		}

		/// <summary>
		/// Converte i segmenti di ciascun triangolo in edge.
		/// </summary>
		private static List<EdgeRecord> BuildSectionSegments(PlaneEquation equation, IList<IndexTriangle> triangles, IList<Point3D> vertices, LinkedList<SharedEdge>[] edgesPerVertex)
		{
			// Without a supplied adjacency, it is rebuilt on every call.
			if (edgesPerVertex == null)
				Utility.GetEdgesWithoutDuplicates(triangles, vertices.Count, out edgesPerVertex);

			List<EdgeRecord> res = new List<EdgeRecord>(edgesPerVertex.Length);
			Segment3D segment = new Segment3D();

			Plane plane = new Plane(equation.ToArray());

			List<EdgeRecord> edges = new List<EdgeRecord>();

			for (int v0 = 0; v0 < edgesPerVertex.Length; v0++)
			{
				edges.Clear();

				segment.P0 = vertices[v0];

				for (LinkedListNode<SharedEdge> e = edgesPerVertex[v0].First; e != null; e = e.Next)
				{
					segment.P1 = vertices[e.Value.V2];

					Point3D ip;
					EdgeKind inter = IntersectSegmentPlane(segment, equation, out ip);

					if (inter != EdgeKind.NoIntersection)
					{
						if (inter != EdgeKind.OnEquation)
							edges.Add(new EdgeRecord(v0, ip, inter, e.Value));
						else
						{
							// An edge parallel to the plane is kept only if both ends lie in it
							// and at least one adjacent triangle has its third vertex off the
							// plane. Edges inside a coplanar patch, and parallel edges off the
							// plane, give no record.
							double toll = segment.Length * 1e-12;

							if (Math.Abs(plane.DistanceTo(segment.P0)) < toll
								 && Math.Abs(plane.DistanceTo(segment.P1)) < toll)
							{
								int v2 = GetOppositeVertex(triangles[e.Value.Mum], v0, e.Value.V2);


								if (!(Math.Abs(plane.DistanceTo(vertices[v2])) < 1e-9)) {
									edges.Add(new EdgeRecord(v0, null, EdgeKind.OnEquation, e.Value));
								}
								else if (e.Value.Dad >= 0)
								{
									v2 = GetOppositeVertex(triangles[e.Value.Dad], v0, e.Value.V2);

									if (!(Math.Abs(plane.DistanceTo(vertices[v2])) < 1e-9)) {
										edges.Add(new EdgeRecord(v0, null, EdgeKind.OnEquation, e.Value));
									}
								}
							}
						}
					}
				}

				// Records are appended grouped by start vertex in ascending order, each group
				// sorted by SegmentOrdering's key.
				res.AddRange(edges.OrderBy(SegmentOrdering.Instance.GetSortKey));
			}

			return res;
		}

		/// <summary>
		/// Confronta il segmento con l'equazione.
		/// </summary>
		private static EdgeKind IntersectSegmentPlane(Segment3D seg, PlaneEquation equation, out Point3D ip)
		{
			ip = null;

			Vector3D d = Vector3D.Subtract(seg.P1, seg.P0);
			// denom is the plane normal dotted with the segment direction. A value below length *
			// 1e-12 is treated as parallel.
			double denom = ((Vector3D)equation) * d;

			double toll = seg.Length * 1e-12;

			if (Math.Abs(denom) < toll) {
				return EdgeKind.OnEquation;
			}

			// t is the parametric position of the crossing: f(P0) = -1 and denom = 4 give t = 0.25
			// and ip = P0 + 0.25 * d. Values within toll of 0 are reported as VertexV1 and values
			// within toll of 1 as VertexV2, with ip left null. Values outside the segment give
			// NoIntersection.
			double t = -equation.ValueAt(seg.P0) / denom;
			if (t <= toll || t >= 1 - toll) {
				if (t <= toll && t >= -toll) {
					return EdgeKind.VertexV1;
				}

				if (t >= 1 - toll && t <= 1 + toll) {
					return EdgeKind.VertexV2;
				}

				// Fuori dal segmento.
				return EdgeKind.NoIntersection;
			}

			ip = seg.P0 + t * d;
			return EdgeKind.TrueIntersection;
		}

		/// <summary>
		/// Ottiene il vertice opposto a {v0,v1}.
		/// </summary>
		private static int GetOppositeVertex(IndexTriangle t, int v0, int v1)
		{
			// Returns the first corner not in {v0, v1}. If neither V1 nor V2 qualifies, V3 is
			// returned unchecked.
			if (((IndexLine)t).V1 != v0 && ((IndexLine)t).V1 != v1)
				return ((IndexLine)t).V1;


			if (((IndexLine)t).V2 != v0 && ((IndexLine)t).V2 != v1)
				return ((IndexLine)t).V2;


			return t.V3;
		}

		/// <summary>
		/// Crea un array da una lista.
		/// </summary>
		private static T[] CopyToArray<T>(LinkedList<T> list, bool reverse) where T : class
		{
			T[] res = new T[list.Count];
			// With reverse set, a reversed copy is returned and the list itself is left unchanged.
			list.CopyTo(res, 0);

			if (reverse) {
				List<T> l = new List<T>(res);
				l.Reverse();
				res = l.ToArray();
			}

			return res;
		}

		/// <summary>
		/// Appende la lista sorg a dest.
		/// </summary>
		private static LinkedList<LoopVertex> ConcatenateLists(LinkedList<LoopVertex> dest, LinkedList<LoopVertex> sorg)
		{
			// dest is modified and returned. sorg's first node, the shared start point, is skipped
			// and the rest are pushed to the front: dest [S, a, b] and sorg [S, c, d] give [d, c,
			// S, a, b].
			LinkedList<LoopVertex> con = dest;
			LinkedListNode<LoopVertex> node = sorg.First;

			if (node != null)
				node = node.Next;

			while (node != null) {
				con.AddFirst(new LinkedListNode<LoopVertex>(node.Value));
				node = node.Next;
			}

			return con;
		}
	}
}
