/*
 * Converts DWG/DXF entities from the Teigha database into the library's own entities. It handles
 * single-line text, attribute references and definitions, lightweight, 2D and 3D polylines,
 * splines, 3D faces and polyface meshes. Each reader casts the generic entity to its Teigha type,
 * builds a plane from the entity normal for planar content, and maps positions through it. It then
 * hands the new entity, the source and the ReadEntityData to ApplyEntityAttributes. Polylines with
 * bulges go through ReadCurve, which builds either a LinearPath or a CompositeCurve of lines and
 * arcs, and splines go through DecomposeToBeziers. Several readers return null for blank text,
 * segments that produce nothing or a failed construction.
 */
using System;
using System.Collections.Generic;

using devDept.Geometry;
using devDept.Velsadex.Entities;

namespace devDept.Velsadex.Translators
{
	/// <summary>
	/// Imports files in Autodesk DWG/DXF format.
	/// </summary>
	/// <seealso cref="ReadFileAsyncWithBlocksAndLayers">ReadFileAsyncWithBlocksAndLayers Class</seealso>
	public partial class ReadAutodesk : ReadFileAsyncWithBlocksAndLayers
	{
		/// <summary>
		/// Builds a Text from a single-line DBText. The plane comes from the entity normal and is
		/// turned by the text rotation about its own Z axis through the origin, so the rotation
		/// lives in the plane before the anchor point is placed. Returns null when the sanitized
		/// string is empty or only whitespace, although ApplyEntityAttributes has already run by
		/// then.
		/// </summary>
		private  Entity ReadText(Teigha.DatabaseServices.Entity entity, ReadEntityData rEd) {
			Teigha.DatabaseServices.DBText dbText = entity as Teigha.DatabaseServices.DBText;

			string text = dbText.TextString;
			double height = dbText.Height ;
			devDept.Velsadex.Entities.Text.alignmentType type = WriteAutodesk.ConvTextAlignType(dbText.Justify);

			Plane plane = PlaneFromNormal(dbText.Normal.ToArray());
			plane.Rotate(dbText.Rotation, plane.AxisZ, Point3D.Origin);

			Teigha.Geometry.Point3d p = dbText.Position;
			double[] point = p.ToArray();

			// The same three justification values are excluded in ReadAttributeReference and
			// ReadAttributeDefinition, so a change here must be made in all three places to keep
			// text, references and definitions anchored alike.
			if (dbText.Justify != (Teigha.DatabaseServices.AttachmentPoint)10 && dbText.Justify != (Teigha.DatabaseServices.AttachmentPoint)13 && dbText.Justify != (Teigha.DatabaseServices.AttachmentPoint)17)
			{
				// le non left aligned text sono fissati al punto di alignment, non a quello di start.
				// Mentre per rialin le cose sono diverse.
				p = dbText.AlignmentPoint;
				point = p.ToArray();
			}

			// A style name equal to nameof(devDept) is stored as an empty string; any other style
			// name is kept as it is.
			Text dwgText = new Text(plane, new Point3D(point), SanitizeText(text), height, type, dbText.TextStyleName == nameof(devDept) ? string.Empty : dbText.TextStyleName);
			// Mirroring in X maps to Backward and mirroring in Y maps to UpsideDown.
			dwgText.Backward = dbText.IsMirroredInX;
			dwgText.UpsideDown = dbText.IsMirroredInY;
			dwgText.WidthFactor = dbText.WidthFactor;

			ApplyEntityAttributes(dwgText, dbText, rEd);

			if (dwgText.TextString.Trim().Length > 0)
				return dwgText;
			else
				return null;
			
		}

		/// <summary>
		/// At each match of parSep, the two characters starting at the match index are replaced by
		/// Environment.NewLine. The search restarts from the beginning after every replacement, and
		/// the loop ends only when no match remains. Example: with a two-character separator, "A" +
		/// separator + "B" becomes "A", a newline, then "B".
		/// </summary>
		private string formatDbText(string str)
		{
			while (true)
			{
				int i = str.IndexOf(parSep);

				if (i < 0)
					break;

				string before = str.Substring(0, i);
				string after = str.Substring(i + 2, str.Length - i - 2);

				str = before + Environment.NewLine + after;
			}

			return str;
		}

		/// <summary>
		/// Maps a block attribute reference onto an AttributeReference. Geometry and text are read
		/// through the reference's DBText view, and the constant, verifiable, preset and invisible
		/// flags are read from the reference itself.
		/// </summary>
		private AttributeReference ReadAttributeReference(Teigha.DatabaseServices.AttributeReference attributeReference, ReadEntityData reEd)
		{
			Teigha.DatabaseServices.DBText dbText = attributeReference as Teigha.DatabaseServices.DBText;
			
			double height = attributeReference.Height;
			devDept.Velsadex.Entities.Text.alignmentType type = WriteAutodesk.ConvTextAlignType(dbText.Justify);

			Plane plane = PlaneFromNormal(dbText.Normal.ToArray());
			plane.Rotate(dbText.Rotation, plane.AxisZ, Point3D.Origin);

			Teigha.Geometry.Point3d p = dbText.Position;
			Point3D point = new Point3D(p.ToArray());

			if (dbText.Justify != (Teigha.DatabaseServices.AttachmentPoint)10 && dbText.Justify != (Teigha.DatabaseServices.AttachmentPoint)13 && dbText.Justify != (Teigha.DatabaseServices.AttachmentPoint)17)
			{
				// le non left aligned text sono fissati al punto di alignment, non a quello di start.
				// Mentre per rialin le cose sono diverse.
				p = dbText.AlignmentPoint;
				point = new Point3D(p.ToArray());
			}
	
            AttributeReference attRef =new AttributeReference(plane, point, SanitizeText(dbText.TextString), height);
			attRef.Alignment = type;
			attRef.Backward = dbText.IsMirroredInX;
			attRef.UpsideDown = dbText.IsMirroredInY;
			attRef.WidthFactor = dbText.WidthFactor;
			attRef.Constant = attributeReference.IsConstant;
			attRef.Verify = attributeReference.IsVerifiable;
			attRef.Preset = attributeReference.IsPreset;
            // Same style rule as in ReadText: the name nameof(devDept) becomes an empty string.
            attRef.Style = dbText.TextStyleName == nameof(devDept) ? string.Empty : dbText.TextStyleName;
            ApplyEntityAttributes(attRef, attributeReference, reEd);
            // Invisible is assigned after ApplyEntityAttributes, so the reference's own
            // invisibility flag replaces any value that call gave it.
            attRef.Invisible = attributeReference.Invisible;
            return attRef;
		}

		/// <summary>
		/// Builds an Attribute from an attribute definition, keeping its Tag, Prompt and default
		/// text together with the constant, verify and preset flags. Placement follows the same
		/// plane, rotation and anchor rules as ReadText, but blank text does not produce null here.
		/// </summary>
		private Entity ReadAttributeDefinition(Teigha.DatabaseServices.Entity entity, ReadEntityData rEd)
		{
			Teigha.DatabaseServices.AttributeDefinition attributeDefinition = entity as Teigha.DatabaseServices.AttributeDefinition;

			double height = attributeDefinition.Height;
			devDept.Velsadex.Entities.Text.alignmentType type = WriteAutodesk.ConvTextAlignType(attributeDefinition.Justify);

			Plane plane = PlaneFromNormal(attributeDefinition.Normal.ToArray());
			plane.Rotate(attributeDefinition.Rotation, plane.AxisZ, Point3D.Origin);

			Teigha.Geometry.Point3d p = attributeDefinition.Position;
			double[] point = p.ToArray();

			if (attributeDefinition.Justify != (Teigha.DatabaseServices.AttachmentPoint)10 && attributeDefinition.Justify != (Teigha.DatabaseServices.AttachmentPoint)13 && attributeDefinition.Justify != (Teigha.DatabaseServices.AttachmentPoint)17)
			{
				// le non left aligned text sono fissati al punto di alignment, non a quello di start.
				// Mentre per rialin le cose sono diverse.
				p = attributeDefinition.AlignmentPoint;
				point = p.ToArray();
			}
		
			Velsadex.Entities.Attribute attribute = new devDept.Velsadex.Entities.Attribute(plane, new Point3D(point), attributeDefinition.Tag, SanitizeText(attributeDefinition.TextString), height);
			attribute.Alignment = type;
			attribute.Backward = attributeDefinition.IsMirroredInX;
			attribute.UpsideDown = attributeDefinition.IsMirroredInY;
			attribute.WidthFactor = attributeDefinition.WidthFactor;
			attribute.Prompt = attributeDefinition.Prompt;
			attribute.Constant = attributeDefinition.Constant;
			attribute.Verify = attributeDefinition.Verifiable;
			attribute.Preset = attributeDefinition.Preset;
			attribute.Style = attributeDefinition.TextStyleName == nameof(devDept) ? string.Empty : attributeDefinition.TextStyleName;

			ApplyEntityAttributes(attribute, attributeDefinition, rEd);
            // Set last for the same reason as in ReadAttributeReference: the definition's own flag
            // is the final value.
            attribute.Invisible = attributeDefinition.Invisible;
            return attribute;
		}

		/// <summary>
		/// Converts a lightweight polyline into a LinearPath or a CompositeCurve, or into an
		/// extruded mesh when the polyline has thickness.
		/// </summary>
		private Entity ReadPolyline(Teigha.DatabaseServices.Entity entity, int numberOfTickes, ReadEntityData rEd, Plane planeOCS)
		{
			Teigha.DatabaseServices.Polyline polyline = entity as Teigha.DatabaseServices.Polyline;

			// Verifying that at least one segment is curved
			bool isPolylineClosed = false;
            int k;
            // The flag named isPolylineClosed records whether any vertex has a nonzero bulge, and
            // the scan stops at the first one. ReadCurve uses it to choose between straight
            // segments only and a mix of lines and arcs.
            for (k = 0; k < polyline.NumberOfVertices; k++)
			{
				if (polyline.GetBulgeAt(k) != 0)
				{
					isPolylineClosed = true;
					break;
				}
			}

			// A supplied planeOCS takes precedence; the plane is derived from the polyline normal
			// only when planeOCS is null.
			Plane plane=planeOCS;
            if (plane==null)
                 plane= PlaneFromNormal(polyline.Normal.ToArray());
				

			// numberOfTickes is passed as ReadCurve's pivot argument, where the value 2 selects
			// the lightweight Polyline branch and any other value makes ReadCurve treat the curve
			// as a Polyline2d.
			ICurve curve = ReadCurve(polyline, numberOfTickes, polyline.NumberOfVertices, plane, isPolylineClosed, rEd);

			// With zero thickness the curve is returned as it is. Otherwise it is swept along the
			// normal scaled by the thickness into a smooth mesh, and attributes are applied again,
			// this time to that mesh.
			if (polyline.Thickness == 0)
				return (Entity)curve;

			// thicken
			Entity extrudedMesh;

			Vector3D v = new Vector3D(polyline.Normal.ToArray());
			extrudedMesh = curve.ExtrudeAsMesh(v * polyline.Thickness, 0, Mesh.natureType.Smooth);
			ApplyEntityAttributes(extrudedMesh, polyline, rEd);

			return extrudedMesh;

		}

		/// <summary>
		/// Overload for a typed Polyline2d that accepts only straight polylines. Each Vertex2d
		/// position is mapped through the normal plane at the polyline elevation into a LinearPath.
		/// If any vertex has a bulge, it throws a VelsadexException carrying the first translation
		/// warning.
		/// </summary>
		private Entity ReadPolyline2d(Teigha.DatabaseServices.Polyline2d polyline2d, int numberOfTickes, ReadEntityData rEd)
		{
			Plane plane = PlaneFromNormal(polyline2d.Normal.ToArray());

			//assumes that all the vertices are either 2D or 3D. No 2D and 3D in the same polyline
			int numberOfControlPoints = 0;
			List<Point3D> controlPoints = new List<Point3D>();

			// HasCurvedSegments fills numberOfControlPoints and the loop below increments it
			// again; the result is built from the point list, not from that counter.
			if (!HasCurvedSegments(polyline2d, ref numberOfControlPoints))
			{
				foreach (Teigha.DatabaseServices.ObjectId vertexId in polyline2d)
				{
					using (Teigha.DatabaseServices.DBObject vertexObj = vertexId.GetObject(Teigha.DatabaseServices.OpenMode.ForRead, false, true))
					if (vertexObj is Teigha.DatabaseServices.Vertex2d vertex2dObj)
					{
						numberOfControlPoints++;
						controlPoints.Add(plane.PointAt(vertex2dObj.Position.X, vertex2dObj.Position.Y, polyline2d.Elevation));
					}
				}
				// A closed polyline gets a clone of its first point appended, so the path returns
				// to its start.
				if (polyline2d.Closed) controlPoints.Add((Point3D)controlPoints[0].Clone());

				LinearPath linearPath = new LinearPath(controlPoints);
				ApplyEntityAttributes(linearPath, polyline2d, rEd);
				return linearPath;
			}
			else
				throw new VelsadexException(translationWarnings[0]);
		}

		/// <summary>
		/// Walks every vertex, adds each Vertex2d to the caller's counter, and returns true if any
		/// of them has a nonzero bulge. It does not stop at the first bulge, so the count covers
		/// every Vertex2d; objects of other types are neither counted nor tested.
		/// </summary>
		private static bool HasCurvedSegments(Teigha.DatabaseServices.Polyline2d polyline2d, ref int numberOfControlPoints)
		{
			bool isPolylineClosed2d = false;
			foreach (Teigha.DatabaseServices.ObjectId vertexId in polyline2d)
			{
				using (Teigha.DatabaseServices.DBObject vertexObj = vertexId.GetObject(Teigha.DatabaseServices.OpenMode.ForRead, false, true))
				if (vertexObj is Teigha.DatabaseServices.Vertex2d vertex2dObj)
				{
					numberOfControlPoints++;
					// Verifying that at least one segment is curved
					if (vertex2dObj.Bulge != 0)
						isPolylineClosed2d = true;
				}
			}
			return isPolylineClosed2d;
		}

		/// <summary>
		/// Overload taking a generic entity. It counts the Vertex2d vertices and notes any bulge in
		/// one pass, then lets ReadCurve build the geometry, with the same thickness handling as
		/// ReadPolyline; here the plane always comes from the normal.
		/// </summary>
		private Entity ReadPolyline2d(Teigha.DatabaseServices.Entity entity, int numberOfTickes, ReadEntityData rEd)
		{
			Teigha.DatabaseServices.Polyline2d polyline2d = entity as Teigha.DatabaseServices.Polyline2d;
			Teigha.DatabaseServices.DBObject dbObj;

			Plane plane = PlaneFromNormal(polyline2d.Normal.ToArray());

			// Verifying that at least one segment is curved
			bool isPolylineClosed2d = false;

			// assumes that all the vertices are either 2D or 3D. No 2D and 3D in the same polyline
			int numberOfControlPoints = 0;
			foreach (Teigha.DatabaseServices.ObjectId vertexId in polyline2d)
			{
				using (dbObj = vertexId.GetObject(Teigha.DatabaseServices.OpenMode.ForRead, false, true))
				{
					if (dbObj is Teigha.DatabaseServices.Vertex2d)
					{
						numberOfControlPoints++;
						if (((Teigha.DatabaseServices.Vertex2d)dbObj).Bulge != 0)
							isPolylineClosed2d = true;
					}
				}
			}

			// numberOfTickes goes in as pivot; it must differ from 2 for ReadCurve to read this
			// entity as a Polyline2d.
			ICurve curve = ReadCurve(polyline2d, numberOfTickes, numberOfControlPoints, plane, isPolylineClosed2d, rEd);

			if (polyline2d.Thickness == 0)
				return (Entity)curve;

			// thicken
			Entity extrudedMesh;

			Vector3D v = new Vector3D(polyline2d.Normal.ToArray());
			extrudedMesh = curve.ExtrudeAsMesh(v * polyline2d.Thickness, 0, Mesh.natureType.Smooth);

			ApplyEntityAttributes(extrudedMesh, polyline2d, rEd);
			return extrudedMesh;
		}
		/// <summary>
		/// Returns a LinearPath when curveHasBulge is false and a CompositeCurve of lines and arcs
		/// otherwise. A pivot of 2 reads the curve as a lightweight Polyline and any other value as
		/// a Polyline2d. numberOfControlPoints must equal the vertex count, and every point is
		/// mapped through planeOCS at the polyline elevation.
		/// </summary>
		private ICurve ReadCurve(Teigha.DatabaseServices.Curve curve, int pivot, int numberOfControlPoints, Plane planeOCS, bool curveHasBulge, ReadEntityData rEd)
		{
			int j, i;
			Point2D p0, p1;

			// A closed curve gets one extra point that wraps to the first vertex. Example: a
			// closed polyline with 4 vertices yields 5 points, and index 4 % 4 = 0 reads vertex 0
			// again.
			int numberOfTickes = curve.Closed ? numberOfControlPoints + 1 : numberOfControlPoints;

			//Read it as a general curve
			Point3D[] controlPoints;
			double d;

			int pEnd;

			if (!curveHasBulge)
			{
				controlPoints = new Point3D[numberOfTickes];

				if (pivot == 2)
				{
					Teigha.DatabaseServices.Polyline poly = curve as Teigha.DatabaseServices.Polyline;
					// ConstantWidth becomes the GlobalWidth of the LinearPath; per-vertex widths
					// are not read here.
					d = poly.ConstantWidth;

					for (j = 0; j < numberOfTickes; j++)
					{
						Teigha.Geometry.Point2d p2d = poly.GetPoint2dAt(j % numberOfControlPoints);
						controlPoints[j] = planeOCS.PointAt(p2d.X, p2d.Y, poly.Elevation);
					}
				}
				else
				{
					Teigha.DatabaseServices.Polyline2d poly = curve as Teigha.DatabaseServices.Polyline2d;
					d = poly.ConstantWidth;

					pEnd = 0;
					Teigha.DatabaseServices.DBObject dbObj;
					foreach (Teigha.DatabaseServices.ObjectId vertexId in poly)
					{
						using (dbObj = vertexId.GetObject(Teigha.DatabaseServices.OpenMode.ForRead, false, true))
						{
							if (dbObj is Teigha.DatabaseServices.Vertex2d)
							{
								Teigha.DatabaseServices.Vertex2d tVert = (Teigha.DatabaseServices.Vertex2d)dbObj;
								controlPoints[pEnd++] = planeOCS.PointAt(tVert.Position.X, tVert.Position.Y, poly.Elevation);
							}
						}
					}

					// For a closed Polyline2d, pEnd now indexes the extra last slot, which
					// receives a clone of the first point.
					if (numberOfTickes > numberOfControlPoints)
						controlPoints[pEnd] = (Point3D)controlPoints[0].Clone();
				}

				LinearPath lp = new LinearPath(controlPoints);
				lp.GlobalWidth = d;
				ApplyEntityAttributes(lp, curve, rEd);
				return lp;
			}
			else
			{
				// Curved
				List<ICurve> compositeCurvePartial = new List<ICurve>();
				Teigha.Geometry.Point2d[] pts2d = null;
				Teigha.Geometry.Point3d[] pts3d = null;
				double elev = 0;

				// bulg holds one bulge per vertex. The bulge of vertex i shapes the segment from
				// vertex i to vertex i+1, including the closing segment from the last vertex back
				// to the first.
				double[] bulg = new double[numberOfControlPoints];
				double radius;

				if (pivot == 2)
				{
					Teigha.DatabaseServices.Polyline poly = curve as Teigha.DatabaseServices.Polyline;
					elev = poly.Elevation;

					// pts2d is sized for the extra closing point, but only the first
					// numberOfControlPoints entries are filled; the segment loop wraps with a
					// modulo instead of reading that slot.
					pts2d = new Teigha.Geometry.Point2d[numberOfTickes];

					for (i = 0; i < numberOfControlPoints; i++)
					{
						pts2d[i] = poly.GetPoint2dAt(i);
						bulg[i] = poly.GetBulgeAt(i);
					}
				}
				else
				{
					Teigha.DatabaseServices.Polyline2d poly = curve as Teigha.DatabaseServices.Polyline2d;

					elev = poly.Elevation;

					pEnd = 0;

					pts3d = new Teigha.Geometry.Point3d[numberOfControlPoints];

					Teigha.DatabaseServices.DBObject dbObj;

					foreach (Teigha.DatabaseServices.ObjectId vertexId in poly)
					{
						using (dbObj = vertexId.GetObject(Teigha.DatabaseServices.OpenMode.ForRead, false, true))
						{
							if (dbObj is Teigha.DatabaseServices.Vertex2d)
							{
								Teigha.DatabaseServices.Vertex2d tVert = (Teigha.DatabaseServices.Vertex2d)dbObj;

								// The Z of each vertex position is not used: only X and Y reach
								// the Point2D below, and the polyline elevation supplies the
								// height.
								pts3d[pEnd] = tVert.Position;
								bulg[pEnd++] = tVert.Bulge;
							}
						}
					}
				}

				// One segment per consecutive vertex pair: an open polyline with n vertices gives
				// n-1 segments and a closed one gives n, the last joining back to vertex 0.
				for (i = 0; i < numberOfTickes - 1; i++)
				{
					if (pivot == 2)
					{
						p0 = new Point2D(pts2d[i].ToArray());
						p1 = new Point2D(pts2d[(i + 1) % numberOfControlPoints].ToArray());
					}
					else
					{
						p0 = new Point2D(pts3d[i].ToArray());
						p1 = new Point2D(pts3d[(i + 1) % numberOfControlPoints].ToArray());
					}

					double b = bulg[i];

					if (b == 0)
					{
						//linear section
						Velsadex.Entities.Line line = new Velsadex.Entities.Line(planeOCS.PointAt(p0.X, p0.Y, elev), planeOCS.PointAt(p1.X, p1.Y, elev));
						compositeCurvePartial.Add(line);
						continue;
					}

					d = Vector2D.Subtract(p1, p0).Length;

					// d = 2a  a = d/2 ; arc height h .... h/a = b  h = a * b ; h = radius - sqrt(radius ^2 - a^2) radius = [(d/2)^2 + h^2] / 2h radius = [a^2 + h^2] / 2h
					if (d > 0)
					{
						// Bulge b is the tangent of a quarter of the sweep angle. The sagitta is h
						// = b*d/2, the radius is (d²/4 + h²)/(2h), dx = radius - h offsets the
						// centre from the chord midpoint along the left normal, and the sweep is
						// 4*atan(b). Example: p0 (0,0), p1 (2,0) and b = 1 give h 1, radius 1, dx
						// 0, centre (1,0), sweep π and start angle π, so the arc runs from π to 2π
						// through (1,-1).
						double h = (d / 2) * (b);
						radius = ((d / 2) * (d / 2) + h * h) / (2 * h);

						// For a negative bulge, h and radius are negative, so dx puts the centre
						// on the other side of the chord. Example: d 2 and b -0.5 give radius
						// -1.25, dx -0.75 and centre (1,-0.75). The absolute radius is passed to
						// the Arc while the sweep stays negative.
						double dx = radius - h;

						double a = Math.Atan(b) * 4;
						Point2D mid = p0 + 0.5 * (p1 - p0);
						Vector2D v = new Vector2D(-(p1.Y - p0.Y), p1.X - p0.X);
						v.Normalize();
						Vector2D vc = dx * v;

						Point2D center2 = new Point2D(mid.X + vc.X, mid.Y + vc.Y);

						double start = devDept.Geometry.Utility.ArcTanProblem(p0.X - center2.X, p0.Y - center2.Y);

						// Zero-length chords and arcs whose radius or sweep is below 1e-12 add
						// nothing to the list.
						if (Math.Abs(radius) > 1e-12 && Math.Abs(a) > 1e-12)
						{
							Arc arc = new Arc(planeOCS, planeOCS.PointAt(center2.X, center2.Y, elev), Math.Abs(radius), start, start + a);
							compositeCurvePartial.Add(arc);
						}
					}
				}

				// When every segment was skipped, the method returns null rather than an empty
				// CompositeCurve.
				if (compositeCurvePartial.Count == 0)
					return null;

				// The composite starts empty, receives its attributes, and only then gets its
				// segment list.
				CompositeCurve helpC = new CompositeCurve(new ICurve[] { });
				ApplyEntityAttributes(helpC, curve, rEd);
				helpC.CurveList = compositeCurvePartial;
				return helpC;
			}
		}

		/// <summary>
		/// Converts a 3D polyline. Vertex positions are gathered in order, and a closed polyline
		/// repeats its first point at the end. The polyline type picks the result: the quadratic
		/// and cubic spline types become a CurveEx with a uniform knot vector, and every other type
		/// becomes a LinearPathEx through the points.
		/// </summary>
		private Entity ReadPolyline3d(Teigha.DatabaseServices.Entity entity, ReadEntityData rEd)
		{
			Teigha.DatabaseServices.Polyline3d polyline3d = entity as Teigha.DatabaseServices.Polyline3d;
			Teigha.DatabaseServices.Poly3dType polyType = polyline3d.PolyType;

			List<Point3D> controlPoints = new List<Point3D>();

			foreach (Teigha.DatabaseServices.ObjectId vertexId in polyline3d)
			{
				using (Teigha.DatabaseServices.DBObject dbObj = vertexId.GetObject(Teigha.DatabaseServices.OpenMode.ForRead, false, true))
				{
					if (dbObj is Teigha.DatabaseServices.PolylineVertex3d vertex3dObj)
					{
						controlPoints.Add(new Point3D(vertex3dObj.Position.ToArray()));
					}
				}
			}

			if (polyline3d.Closed) controlPoints.Add((Point3D)controlPoints[0].Clone());

			int degree = 0;

			int numberOfControlPoints = controlPoints.Count;

			switch (polyType)
			{
				case Teigha.DatabaseServices.Poly3dType.QuadSplinePoly:
					// Degree 2 needs at least three points, so two points give a straight degree-1
					// curve.
					if (numberOfControlPoints == 2)
						degree = 1;
					else
						degree = 2;

					double[] quadKnots = Curve.UniformKnotVector(degree, numberOfControlPoints);

					Point4D[] quadControlPoints = new Point4D[numberOfControlPoints];

					for (int i = 0; i < controlPoints.Count; i++)
					{
						quadControlPoints[i] = new Point4D(controlPoints[i].X, controlPoints[i].Y, controlPoints[i].Z);
					}

					Curve quadSpline = new CurveEx(degree, quadKnots, quadControlPoints);

					ApplyEntityAttributes(quadSpline, polyline3d, rEd);

					return quadSpline;

				case Teigha.DatabaseServices.Poly3dType.CubicSplinePoly:
					// Degree is capped at one less than the point count: 2 points give degree 1, 3
					// give degree 2, and 4 or more give degree 3. A closed polyline's repeated
					// first point is part of this count.
					if (numberOfControlPoints == 2)
						degree = 1;
					else if (numberOfControlPoints == 3)
						degree = 2;
					else
						degree = 3;

					double[] cubKnots = Curve.UniformKnotVector(degree, numberOfControlPoints);

					Point4D[] cubControlPoints = new Point4D[numberOfControlPoints];

					for (int i = 0; i < controlPoints.Count; i++)
					{
						cubControlPoints[i] = new Point4D(controlPoints[i].X, controlPoints[i].Y, controlPoints[i].Z);
					}

					Curve cubSpline = new CurveEx(degree, cubKnots, cubControlPoints);

					ApplyEntityAttributes(cubSpline, polyline3d, rEd);

					return cubSpline;

				default:
					LinearPathEx linearPath = new LinearPathEx(controlPoints);
					ApplyEntityAttributes(linearPath, polyline3d, rEd);
					return linearPath;
			}
		}

		/// <summary>
		/// Converts a Spline into a Curve. Control points of a rational spline are stored in
		/// homogeneous form, each coordinate multiplied by its weight; for example (1,2,3) with
		/// weight 2 becomes (2,4,6,2). The knots then pass through DecomposeToBeziers, and any
		/// exception while constructing the Curve yields null.
		/// </summary>
		private Entity ReadSpline(Teigha.DatabaseServices.Entity entity, ReadEntityData rEd)
		{
			Teigha.DatabaseServices.Spline spline = entity as Teigha.DatabaseServices.Spline;
			int i,j;
			Point4D[] ctrlPoints = new Point4D[spline.NumControlPoints];

			if (spline.IsRational)
			{
				for (i = 0; i < ctrlPoints.Length; i++)
				{
					
					Teigha.Geometry.Point3d cp = spline.GetControlPointAt(i);
					double w = spline.NurbsData.GetWeights()[i];
					ctrlPoints[i] = new Point4D(cp.X * w, cp.Y * w, cp.Z * w, w);
				}
			}
			else
			{
				for (j = 0; j < ctrlPoints.Length; j++)
				{
					Teigha.Geometry.Point3d cp = spline.GetControlPointAt(j);
					ctrlPoints[j] = new Point4D(cp.X, cp.Y, cp.Z);
				}
			}

			List<double> newKnots;
			List<Point4D> newControlPoints;

			DecomposeToBeziers(spline.Degree, spline.NurbsData.GetKnots().ToArray(), ctrlPoints, out newKnots, out newControlPoints);

			try
			{
				// Knots and control points come from DecomposeToBeziers, so each interior knot of
				// full multiplicity has already lost one copy and one control point.
				Curve curve = new Curve(spline.Degree, newKnots.ToArray(), newControlPoints.ToArray(), true);
				ApplyEntityAttributes(curve, spline, rEd);

				return curve;
			}
			catch (Exception)
			{
				return null;
			}
		}

	    /// <summary>
	    /// Rewrites a clamped knot vector so that no interior knot appears degree+1 times. Each
	    /// such run is written degree times and the control point at the join is dropped, while
	    /// other interior knots are copied once. The first and last knot values are each written
	    /// degree+1 times.
	    /// </summary>
	    private static void DecomposeToBeziers( int degree, double[] knots, Point4D[] controlPoints, out List<double> newKnots, out List<Point4D> newControlPoints)
		{
			newKnots=new List<double>();
			newControlPoints=new List<Point4D>();

			//Note: Works only for clamped nonperiodic curves
			int n = knots.Length - degree;
			int i, j;
			for (i = 0; i <= degree; i++)
			{
				newKnots.Add(knots[0]);	
			}

			int j3 = 0;
			int continLoc = 0;

			for (i = degree + 1; i < (n - 1); i++)
			{

				double toAdd = knots[i];
				// A run of degree+1 equal knots starts at i; the i += degree below skips the rest
				// of that run.
				if (toAdd == knots[i + degree])
				{
					for (j = 0; j < degree; j++)
						newKnots.Add(toAdd);

					// Example with degree 2, knots [0,0,0,1,1,1,2,2,2] and control points cp0 to
					// cp5: at i = 3 the run of 1s is found, cp0 and cp1 are emitted, and j3 moves
					// to 3 so cp2 is skipped. The result is knots [0,0,0,1,1,2,2,2] with cp0, cp1,
					// cp3, cp4 and cp5.
					for (int j2 = j3; j2 < j3 + i - continLoc - 1; j2++)
						newControlPoints.Add(controlPoints[j2]);
						
					j3 += i - continLoc;
					continLoc = i;

					i += degree;
				}
				else
				{
					newKnots.Add(toAdd);
				}
			}
			for (j = 0; j <= degree; j++)
				newKnots.Add(knots[n]);

			// The remaining control points from j3 on are appended; with no merged knots this
			// copies every control point in order.
			for (i = j3; i < controlPoints.Length; i++)
			{
				newControlPoints.Add(controlPoints[i]);
			}
		}


		/// <summary>
		/// Builds a Triangle when the third and fourth corners compare equal, and a Quad otherwise.
		/// Bit k of VisibleEdgeFlag is set when edge k is visible: bits 0 to 2 for a triangle and 0
		/// to 3 for a quad, so a triangle ignores the fourth edge.
		/// </summary>
		private Entity ReadFace(Teigha.DatabaseServices.Entity entity, ReadEntityData rEd)
		{
			Teigha.DatabaseServices.Face face = entity as Teigha.DatabaseServices.Face;

			Point3D[] vertices = new Point3D[4];
			for (short i = 0; i < 4; i++)
			{
				vertices[i] = new Point3D(face.GetVertexAt(i).ToArray());
			}

			if (vertices[2] == vertices[3])
			{
				Triangle tri = new Triangle(vertices[0], vertices[1], vertices[2]);
				tri.VisibleEdgeFlag = 0b0;
				if (face.IsEdgeVisibleAt(0)) tri.VisibleEdgeFlag |= 0b01;
				if (face.IsEdgeVisibleAt(1)) tri.VisibleEdgeFlag |= 0b10;
				if (face.IsEdgeVisibleAt(2)) tri.VisibleEdgeFlag |= 0b100;

				ApplyEntityAttributes(tri, face, rEd);

				return tri;
			}
			else
			{
				Quad quad = new Quad(vertices[0], vertices[1], vertices[2], vertices[3]);
				quad.VisibleEdgeFlag = 0b0;
				if (face.IsEdgeVisibleAt(0)) quad.VisibleEdgeFlag |= 0b01;
				if (face.IsEdgeVisibleAt(1)) quad.VisibleEdgeFlag |= 0b10;
				if (face.IsEdgeVisibleAt(2)) quad.VisibleEdgeFlag |= 0b100;
				if (face.IsEdgeVisibleAt(3)) quad.VisibleEdgeFlag |= 0b1000;

				ApplyEntityAttributes(quad, face, rEd);

				return quad;
			}
		}

		


		/// <summary>
		/// Converts the polyface mesh with ConvertPolyFaceMesh, then applies the source entity's
		/// attributes to the resulting Mesh.
		/// </summary>
		private Entity ReadPolyFaceMesh(Teigha.DatabaseServices.Entity entity, ReadEntityData rEd)
		{
			Teigha.DatabaseServices.PolyFaceMesh pfm = entity as Teigha.DatabaseServices.PolyFaceMesh;

			Mesh mesh = ConvertPolyFaceMesh(pfm);
			
			ApplyEntityAttributes(mesh, pfm, rEd);

			return mesh;
		}
	}
}
