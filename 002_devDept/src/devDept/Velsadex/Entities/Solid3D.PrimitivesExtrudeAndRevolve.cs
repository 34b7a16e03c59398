/*
 * Builds boundary-representation solids from explicit vertices, edges and faces: cone, sphere and
 * torus primitives, plus solids made by extruding or revolving planar profiles. Each edge pairs a
 * curve with start and end vertex indices, and each face pairs a surface with loops of oriented
 * edges. The primitives fill these arrays by hand, then hand them to the Solid3D constructor
 * together with the tolerance. Extrusion and revolution clone the input contours, add the side
 * topology one contour at a time with running vertex and edge offsets so indices stay global, then
 * optionally append planar caps.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using devDept.Geometry;

namespace devDept.Velsadex.Entities
{
    public partial class Solid3D : Entity, IFace, ISelectableEntity, IFaceSelectable
    {
        #region Public Methods

        /// <summary>
        /// Builds a full or truncated cone around +Z with its base on the XY plane. The slant line
        /// from (baseRadius,0,0) to (topRadius,0,height) is the seam edge. Example: baseRadius 2,
        /// topRadius 1, height 1 gives semiAngle = -atan(1/1) = -π/4.
        /// </summary>
        public static Solid3D CreateCone(double baseRadius, double topRadius, double height, double tolerance = 1e-3)
		{
			// topRadius is not checked here; only a value above zero chooses the truncated branch
			// below.
			if (baseRadius < 1e-9 || height < 1e-9)
				throw new VelsadexException(ResourceStrings.GetString(1484006176));

			Point3D[] vertices = new Point3D[2];
			vertices[0] = new Vertex(baseRadius, 0, 0);
			vertices[1] = new Vertex(topRadius, 0, height);

			Edge[] edges = new Edge[0];
			Face[] faces = new Face[0];

			Line slant = new Line((Point3D)vertices[0].Clone(), (Point3D)vertices[1].Clone());

			Circle bottom = new Circle(Plane.XY, baseRadius);

			// Both branches bound the bottom cap with this single loop, which uses the bottom
			// circle (edge 0) in reverse.
			OrientedEdge[] loop3 = new OrientedEdge[1];
			loop3[0] = new OrientedEdge(0, false);

			double semiAngle = -Math.Atan((baseRadius - topRadius) / height);
			ConicalSurf conicalSurface = new ConicalSurf(Point3D.Origin, Vector3D.AxisZ, Vector3D.AxisX, baseRadius, semiAngle, 0);

			PlanarSurf bottomCap = new PlanarSurf(Point3D.Origin, Vector3D.AxisZ, Vector3D.AxisX, 1);

			// A positive topRadius needs a top circle edge and a top cap face. Otherwise the slant
			// ends at the apex vertex, and there are only two edges and two faces.
			if (topRadius > 0)	// complete cone or truncated cone?
			{
				edges = new Edge[3];
				faces = new Solid3D.Face[3];

				Circle top = new Circle(Plane.XY, topRadius);
				top.Translate(0, 0, height);

				// A closed circle starts and ends at the same vertex, so the bottom circle uses
				// vertex 0 twice and the top circle uses vertex 1 twice.
				edges[0] = new Edge(bottom, 0, 0);
				edges[1] = new Edge(top, 1, 1);
				edges[2] = new Edge(slant, 0, 1);

				OrientedEdge[] loop1 = new OrientedEdge[1];
				loop1[0] = new OrientedEdge(1, true);

				// The lateral loop goes forward around the bottom circle, up the seam, backward
				// around the top circle and down the seam. The seam appears once in each
				// direction, which cuts the closed conical surface open into one face.
				OrientedEdge[] loop2 = new OrientedEdge[4];
				loop2[0] = new OrientedEdge(0, true);
				loop2[1] = new OrientedEdge(2, true);
				loop2[2] = new OrientedEdge(1, false);
				loop2[3] = new OrientedEdge(2, false);

				PlanarSurf topCap = new PlanarSurf(new Point3D(0, 0, height), Vector3D.AxisZ, Vector3D.AxisX, 2);

				// Both caps have a +Z plane normal, but the bottom cap gets the opposite sense
				// flag from the top cap.
				faces[0] = new Face(bottomCap, new Loop(loop3), false, null);
				faces[1] = new Face(conicalSurface, new Loop(loop2), true, null);
				faces[2] = new Face(topCap, new Loop(loop1), true, null);

			}
			else
			{
				edges = new Edge[2];
				faces = new Face[2];

				edges[0] = new Edge(bottom, 0, 0);
				edges[1] = new Edge(slant, 0, 1);

				// At the apex the lateral loop runs down the seam, around the bottom circle and
				// back up to the apex.
				OrientedEdge[] loop2 = new OrientedEdge[3];
				loop2[0] = new OrientedEdge(1, false);
				loop2[1] = new OrientedEdge(0, true);
				loop2[2] = new OrientedEdge(1, true);

				faces[0] = new Face(bottomCap, new Loop(loop3), false, null);
				faces[1] = new Face(conicalSurface, new Loop(loop2), true, null);
			}

			return new Solid3D(vertices, edges, faces, null, false, tolerance);
		}


		/// <summary>
		/// Builds a cone that may be hollow (nonzero inner radii) and oblique, with the top shifted
		/// by distance along X. Example: baseRadius 5 and baseInnerRadius 3 give separation 2.
		/// </summary>
		public static Solid3D CreateCone(double baseRadius, double baseInnerRadius, double topRadius, double topInnerRadius, double height, double distance = 0, double tolerance = 1e-3)
		{
			if (baseRadius < 1e-9 || height < 1e-9)
				throw new VelsadexException(ResourceStrings.GetString(1484006176));

			double separation = baseRadius - baseInnerRadius;

			// Outer radii must not be smaller than inner ones. A truncated cone must have both
			// inner radii zero or both nonzero. The wall must be at least 1e-9 thick.
			if (topRadius < topInnerRadius || baseRadius < baseInnerRadius ||
				(topRadius != 0 && (baseInnerRadius == 0) != (topInnerRadius == 0)) || separation < 1e-9)
				throw new VelsadexException(ResourceStrings.GetString(1484006363));

			if (topRadius > 0)
			{
				Circle cOutExt = new Circle(Plane.XY, baseRadius);
				Circle tOutExt = new Circle(Plane.XY, topRadius);
				tOutExt.Translate(distance, 0, height);

				Surface sExt, sInt;
				// separation differs from baseRadius exactly when baseInnerRadius is nonzero, so
				// each end becomes an annular region rather than a disk.
				if (separation != baseRadius)
				{
					Circle cOutInt = new Circle(Plane.XY, baseInnerRadius);
					Circle tOutInt = new Circle(Plane.XY, topInnerRadius);
					tOutInt.Translate(distance, 0, height);

					sExt = new Region(new List<ICurve> { cOutExt, cOutInt }).ConvertToSurface();
					sInt = new Region(new List<ICurve> { tOutExt, tOutInt }).ConvertToSurface();
				}
				else
				{
					sExt = new Region(cOutExt).ConvertToSurface();
					sInt = new Region(tOutExt).ConvertToSurface();
				}

				// The bottom and top planar surfaces are handed to Ruled, which builds the side
				// walls between them.
				return Ruled(sExt, sInt, tolerance);
			}
			else
			{
				Circle c1 = new Circle(Plane.XY, baseRadius);
				Point3D p2 = new Point3D(distance, 0, height);

				// Here baseInnerRadius is zero, so BuildRuledTopology joins the base circle
				// straight to a single apex point.
				if (separation == baseRadius)
				{
					ICurve[] contours = { c1 };
					Point[] apexes = { new Point(p2) };

					ICurve[][] bootEdges = new ICurve[0][];
					ICurve[][] apexEdges = new ICurve[0][];

					// solid initialization
					List<Edge> edges;
					List<Face> faces;
					Point3D[] vertices;
					Loop[] extLo, intLo;

					Solid3D.BuildRuledTopology(contours, bootEdges, apexes, apexEdges, out vertices, out edges, out faces, out extLo, out intLo);

					// bottom cap initialization
					AnalyticSurf bottomCap = new Region(c1).ConvertToSurface().ToPlanarSurf();
					// The cap's index is set to the count before Add, which matches its position
					// in the face list.
					bottomCap.Index = faces.Count;
					faces.Add(new Face(bottomCap, extLo, false, null));

					return new Solid3D(vertices, edges.ToArray(), faces.ToArray(), null, false, tolerance);
				}
				else
				{
					// The inner apex p1 sits back from the outer apex p2 by separation, along the
					// direction from the base centre to p2. Example: baseRadius 4, baseInnerRadius
					// 2, distance 0, height 3 gives v = (0,0,1) and p1 = (0,0,1).
					Circle c2 = new Circle(Plane.XY, baseInnerRadius);

					Vector3D v = new Vector3D(c1.Center, p2);
					v.Normalize();

					Point3D p1 = new Point3D(distance - v.X * separation, 0, height - v.Z * separation);

					ICurve[] contours = { c1 };
					Point[] apexes = { new Point(p2) };

					// The inner circle c2 is paired with the inner apex p1, so the ruled topology
					// also forms the inner conical cavity.
					ICurve[][] bootEdges = new ICurve[][] { new Circle[] { c2 } };
					ICurve[][] apexEdges = new ICurve[][] { new Point[] { new Point(p1) } };

					// solid initialization
					List<Edge> edges;
					List<Face> faces;
					Point3D[] vertices;
					Loop[] extLo, intLo;

					Solid3D.BuildRuledTopology(contours, bootEdges, apexes, apexEdges, out vertices, out edges, out faces, out extLo, out intLo);

					// bottom cap initialization
					AnalyticSurf bottomCap = new Region(new List<ICurve> { c1, c2 }).ConvertToSurface().ToPlanarSurf();
					bottomCap.Index = faces.Count;
					faces.Add(new Face(bottomCap, extLo, false, null));
					return new Solid3D(vertices, edges.ToArray(), faces.ToArray(), null, false, tolerance);
				}
			}
		}


		/// <summary>
		/// Builds a sphere centred at the origin. The two vertices are the poles.
		/// </summary>
		public static Solid3D CreateSphere(double radius, double tolerance = 1e-3)
		{
			if (radius < 1e-9)
				throw new VelsadexException(ResourceStrings.GetString(1484006176));

			Point3D[] vertices = new Point3D[] { new Vertex(0, 0, -radius), new Vertex(0, 0, radius) };

			Edge[] edges = new Edge[1];
			// The meridian arc lies in the XZ plane, from angle 1.5π to 2.5π, which runs from the
			// south pole through +X to the north pole.
			Arc arc = new Arc(new Plane(Point3D.Origin, Vector3D.AxisX, Vector3D.AxisZ), Point3D.Origin, radius, 1.5 * Math.PI, 2.5 * Math.PI);
			edges[0] = new Edge(arc, 0, 1);

			// The loop uses the single meridian forward and then backward, so the closed spherical
			// surface is cut open along that seam.
			OrientedEdge[] loop = new OrientedEdge[2];
			loop[0] = new OrientedEdge(0, true);
			loop[1] = new OrientedEdge(0, false);

			SphericalSurf surface = new SphericalSurf(Point3D.Origin, Vector3D.AxisZ, Vector3D.AxisX, radius, 0);

			Face[] faces = new Face[1];
			faces[0] = new Face(surface, new Loop(loop), true, null);

			return new Solid3D(vertices, edges, faces, null, false, tolerance);
		}


		/// <summary>
		/// Builds a torus around +Z. Its single vertex is the outer equator point; example:
		/// majorRadius 10, minorRadius 2 gives (12,0,0).
		/// </summary>
		public static Solid3D CreateTorus(double majorRadius, double minorRadius, double tolerance = 1e-3)
		{
			if (majorRadius < 1e-9 || minorRadius < 1e-9)
				throw new VelsadexException(ResourceStrings.GetString(1484006176));

			Point3D[] vertices = new Point3D[] { new Vertex(majorRadius + minorRadius, 0, 0) };

			Edge[] edges = new Edge[2];
			OrientedEdge[] loop = new OrientedEdge[4];
			Face[] faces = new Face[1];

			Circle outerContour = new Circle(Plane.XY, majorRadius + minorRadius);
			edges[0] = new Edge(outerContour, 0, 0);

			// The second edge is a meridian circle in the XZ plane, centred at (majorRadius,0,0).
			// It meets the outer equator circle at the single vertex.
			Circle innerContour = new Circle(new Plane(Point3D.Origin, Vector3D.AxisX, Vector3D.AxisZ), new Point3D(majorRadius, 0, 0), minorRadius);
			edges[1] = new Edge(innerContour, 0, 0);

			// Each of the two circles appears forward and backward, which cuts the torus into one
			// face bounded by two seams.
			loop[0] = new OrientedEdge(0, true);
			loop[1] = new OrientedEdge(1, true);
			loop[2] = new OrientedEdge(0, false);
			loop[3] = new OrientedEdge(1, false);

			ToroidalSurf surface = new ToroidalSurf(Point3D.Origin, Vector3D.AxisZ, Vector3D.AxisX, majorRadius, minorRadius, 0);

			faces[0] = new Face(surface, new Loop(loop), true, null);

			return new Solid3D(vertices, edges, faces, null, false, tolerance);
		}


		#endregion


		#region Internal Methods

		/// <summary>
		/// RemoveShelledContours splits the region into one outer contour and its inner contours,
		/// which are then extruded as a profile.
		/// </summary>
		internal static Solid3D ExtrudeRegion(Region region, Vector3D extrusionDirection, bool buildTopCap, bool buildBottomCap, double tolerance)
		{
			region.RemoveShelledContours(out ICurve outerContour, out IList<ICurve> innerContours);

			return ExtrudeProfile(outerContour, innerContours, extrusionDirection, buildTopCap, buildBottomCap, tolerance);
		}


		/// <summary>
		/// Sweeps the outer contour and any inner contours along extrusionDirection. The side faces
		/// come from BuildExtrusionFaces, and two planar end faces are added when buildBottomCap is
		/// true.
		/// </summary>
		internal static Solid3D ExtrudeProfile(ICurve contour, IList<ICurve> innerContours, Vector3D extrusionDirection, bool buildTopCap, bool buildBottomCap, double tolerance)
		{
			List<ICurve> contours;

			// operate on clones because data will be modified
			Entity extContourE = (Entity)((Entity)contour).Clone();
			ICurve extContour = (ICurve)extContourE;
			contours = new List<ICurve> { extContour };

			if (innerContours != null)
				for (int i = 0; i < innerContours.Count; i++)
				{
					var ic = (Entity)((Entity)innerContours[i]).Clone();
					contours.Add((ICurve)ic);
				}

			// expectedSize only sets list capacities: the outer contour's curve count, plus one
			// when no caps are built.
			int expectedSize = (extContour.GetIndividualCurves().Length + (buildBottomCap ? 0 : 1));

			List<Point3D> vertices = new List<Point3D>(expectedSize * 2);
			List<Edge> edges = new List<Edge>(expectedSize * 3);
			List<Face> faces = new List<Face>(expectedSize);

			Loop[] bottomLoops = new Loop[contours.Count];
			Loop[] topLoops = new Loop[contours.Count];

			// The first contour starts at vertex and edge offset 0. Later contours pass the
			// current counts, so their indices continue after earlier ones.
			BuildExtrusionFaces(contours[0], extrusionDirection, 0, 0, buildTopCap, out var outVert, out var outEdg, out var outFac, out bottomLoops[0], out topLoops[0]);
			vertices.AddRange(outVert);
			edges.AddRange(outEdg);
			faces.AddRange(outFac);

			for (int i = 1; i < contours.Count; i++)
			{
				BuildExtrusionFaces(contours[i], extrusionDirection, vertices.Count, edges.Count, buildTopCap,
					out var v, out var e, out var f, out bottomLoops[i], out topLoops[i]);

				vertices.AddRange(v);
				edges.AddRange(e);
				faces.AddRange(f);
			}

			// generating caps
			if (buildBottomCap == true)
			{
				// The planarity tolerance is scaled by the size of the outer contour. Example: a
				// diagonal of 100 with tolerance 1e-3 gives 0.1.
				double tol = Surface.BuildGenericSurface(new ICurve[] { extContour }).Diagonal * tolerance;

				extContour.IsPlanar(tol, out var topPlane);

				// One cap passes through the first vertex and the other through that vertex
				// translated by the extrusion vector. Both use the contour's plane orientation.
				Point3D bottomOrigin = (Point3D)vertices[0].Clone();
				bottomOrigin.TransformBy(new Translation(extrusionDirection));

				PlanarSurf topSurf = new PlanarSurf(((Point2D)vertices[0].Clone()) as Point3D, ((Point2D)topPlane.AxisZ.Clone()) as Vector3D, ((Point2D)topPlane.AxisX.Clone()) as Vector3D, 0);
				PlanarSurf bottomSurf = new PlanarSurf(bottomOrigin, ((Point2D)topPlane.AxisZ.Clone()) as Vector3D, ((Point2D)topPlane.AxisX.Clone()) as Vector3D, 0);

				// The cap at the first vertex takes bottomLoops, the translated cap takes
				// topLoops, and their sense flags are always opposite.
				faces.Add(new Face(topSurf, bottomLoops, buildTopCap, null));
				faces.Add(new Face(bottomSurf, topLoops, !buildTopCap, null));
			}

			return new Solid3D(vertices.ToArray(), edges.ToArray(), faces.ToArray(), null, false, tolerance);
		}


		/// <summary>
		/// Clones the region's contours, with ContourList[0] taken as the outer one, and orients
		/// them before revolving them as a profile.
		/// </summary>
		internal static Solid3D RevolveRegion(Region region, double startAngle, double revolveAngle, Vector3D axisVector, Point3D axisPoint, double tolerance)
		{
			var extContour = (ICurve)((Entity)region.ContourList[0]).Clone();

			IList<ICurve> innerContours = null;
			if (region.ContourList.Count > 1)
			{
				innerContours = new List<ICurve>();
				for (int i = 1; i < region.ContourList.Count; i++)
					innerContours.Add((ICurve)((Entity)region.ContourList[i]).Clone());
			}

			var axis = (Vector3D)axisVector.Clone();
			// The negated axis is used only for the orientation test; the original axisVector is
			// passed on to RevolveProfile.
			if (revolveAngle < 0) axis.Negate();

			// When the test is true, the outer contour and every inner contour are reversed
			// together, so their relative orientation stays the same.
			if (UtilityEx.AreClockwise(region.ContourList[0], region.Plane.AxisZ, axis, axisPoint))
			{
				extContour.Reverse();
				for (int i = 0; innerContours !=null && i < innerContours.Count; i++)
					innerContours[i].Reverse();
			}

			return Solid3D.RevolveProfile(extContour, innerContours, startAngle, revolveAngle, axisVector, axisPoint, true, tolerance);
		}


		internal static Solid3D RevolveProfile(ICurve contour, IList<ICurve> innerContours, double startAngle, double revolveAngle, Vector3D axisVector, Point3D axisPoint, bool buildCaps, double tolerance)
		{
			// An angle is treated as a full turn when its remainder modulo 2π is within
			// 1e-6·tolerance of zero; with tolerance 1e-3 that limit is 1e-9. A revolveAngle of 0
			// also counts as a full turn.
			bool isFullRevolution = Math.Abs(revolveAngle % (2 * Math.PI)) < 1e-6 * tolerance;

			double axisRotation = revolveAngle;

			Vector3D axis = (Vector3D)axisVector.Clone();
			axis.Normalize();

			startAngle = Utility.FixRevAngle(startAngle, revolveAngle).Low;

			// Topology is always built for a positive sweep. A negative angle is handled later by
			// flipping face and loop senses.
			axisRotation = Math.Abs(axisRotation);

			// list of boundary wires
			ICurve[][] contours = new ICurve[innerContours == null ? 1 : 1 + innerContours.Count][];

			// generating revolved contour (outer boundary)
			Entity revContour = (Entity)((Entity)contour).Clone();
			revContour.Rotate(startAngle, axisVector, axisPoint);

			// cont is a separate, editable list, so removing curves from it leaves outerBoundary
			// intact for the length comparison below.
			UtilityEx.ExplodeCurve((ICurve)revContour, tolerance, false, out var outerBoundary);

			var cont = outerBoundary.ToList();

			List<Point3D> boxPoints = new List<Point3D>(outerBoundary.Length * 2);

			// A line segment whose two endpoints both equal their projections onto the axis lies
			// on the axis, so it is dropped from the outer boundary. More than one such line
			// throws.
			if (isFullRevolution || !buildCaps)
			{
				// curves lying on the axis are removed
				int onAxisCount = 0;
				for (int j = 0; j < outerBoundary.Length; j++)
				{
					ICurve curve = outerBoundary[j];
					boxPoints.AddRange(((Entity)curve).EstimateBoundingBox(null));

					if (UtilityEx.IsLine(curve))
					{
						Point3D projStart = curve.StartPoint.ProjectTo(new Segment3D(axisPoint, axisPoint + axis));
						Point3D projEnd = curve.EndPoint.ProjectTo(new Segment3D(axisPoint, axisPoint + axis));

						if (projStart.Equals(curve.StartPoint) && projEnd.Equals(curve.EndPoint))
						{
							cont.Remove(curve);
							onAxisCount++;
						}

						if (onAxisCount > 1)
							throw new VelsadexException(ResourceStrings.GetString(1484006395));
					}
				}

				Point3D boxMin, boxMax;
				Utility.ComputeBoundingBox(boxPoints, out boxMin, out boxMax);

				// Example: a bounding-box diagonal of 50 with tolerance 1e-3 gives sortTol = 5e-8.
				double sortTol = new Size3D(boxMin, boxMax).Diagonal * 1e-6 * tolerance;

				// Dropping an on-axis line leaves a gap in a closed contour, so the remaining
				// curves are sorted and oriented again.
				if (contour.IsClosed && onAxisCount > 0)
					UtilityEx.SortAndOrient(cont, sortTol);
			}

			contours[0] = cont.ToArray();

			int expectedSize = cont.Count;

			if (innerContours != null)
				for (int i = 0; i < innerContours.Count; i++)
				{
					Entity revIntContour = (Entity)((Entity)innerContours[i]).Clone();
					revIntContour.Rotate(startAngle, axisVector, axisPoint);

					UtilityEx.ExplodeCurve((ICurve)revIntContour, tolerance, false, out var borderCont);
					contours[i + 1] = borderCont;

					expectedSize += borderCont.Length;
				}

			List<Point3D> vert = new List<Point3D>(expectedSize * 2);
			List<Edge> edg = new List<Edge>(expectedSize * 3);
			List<Face> fac = new List<Face>(expectedSize);
			List<Face[]> innerFac = new List<Face[]>();

			Loop[] bottoms = new Loop[contours.Length];
			Loop[] tops = new Loop[contours.Length];

			for (int i = 0; i < contours.Length; i++)
			{
				List<Face> fac_ = new List<Face>(expectedSize);

				int startIndex_v = vert.Count;
				int startIndex_e = edg.Count;

				bool isOddNubbles;

				// For the outer contour this flag is true only when the contour is closed and no
				// on-axis curve was removed. Inner contours use their own closedness.
				if (i == 0)
					isOddNubbles = outerBoundary.Length == contours[i].Length && contour.IsClosed;
				else
					isOddNubbles = innerContours[i - 1].IsClosed;

				var anOrientedEdge = new OrientedEdge[contours[i].Length];
				var aOriEdge = new OrientedEdge[contours[i].Length];

				// AppendRevolvedTopology adds each curve's swept vertices, edges and faces using
				// this contour's start offsets. It also fills the oriented edges at the start and
				// end of the sweep for the cap loops.
				for (int j = 0; j < contours[i].Length; j++)
					AppendRevolvedTopology(contours[i][j], isOddNubbles, j, contours[i].Length, axisRotation, axis, axisPoint, startIndex_v, startIndex_e, ref vert, ref edg, ref fac_, ref anOrientedEdge, ref aOriEdge);

				// A negative revolve angle reverses the sense of every new face and of its first
				// loop.
				if (revolveAngle < 0)
				{
					for (int j = 0; j < fac_.Count; j++)
					{
						fac_[j].Sense = !fac_[j].Sense;
						fac_[j].Loops[0].Sense = !fac_[j].Loops[0].Sense;
					}
				}

				// In a full revolution, the faces from inner contours are kept as separate face
				// groups and passed to the constructor apart from the outer faces.
				if (isFullRevolution && i > 0)
					innerFac.Add(fac_.ToArray());
				else
					fac.AddRange(fac_);

				// The start-side and end-side loops swap their sense flags with the sign of the
				// angle, matching the cap senses set below.
				if (revolveAngle < 0)
				{
					bottoms[i] = new Loop(anOrientedEdge.ToArray(), false);
					tops[i] = new Loop(aOriEdge.ToArray());
				}
				else
				{
					bottoms[i] = new Loop(anOrientedEdge.ToArray());
					tops[i] = new Loop(aOriEdge.ToArray(), false);
				}
			}

			// Only a partial revolution with caps enabled gets end faces. The start plane is read
			// before revContour is rotated by axisRotation, and the end plane after.
			if (buildCaps && !isFullRevolution)
			{
				double tol = Surface.BuildGenericSurface(new ICurve[] { (ICurve)revContour }).Diagonal * tolerance;

				((ICurve)revContour).IsPlanar(tol, out Plane topPlane);

				revContour.Rotate(axisRotation, axisVector, axisPoint);
				((ICurve)revContour).IsPlanar(tol, out Plane bottomPlane);

				// The start cap passes through the first vertex, and the end cap passes through
				// the start point of the rotated contour.
				PlanarSurf topSurf = new PlanarSurf(((Point2D)vert[0].Clone()) as Point3D, ((Point2D)topPlane.AxisZ.Clone()) as Vector3D, ((Point2D)topPlane.AxisX.Clone()) as Vector3D, 0);
				PlanarSurf bottomSurf = new PlanarSurf(((ICurve)revContour).StartPoint, ((Point2D)bottomPlane.AxisZ.Clone()) as Vector3D, ((Point2D)bottomPlane.AxisX.Clone()) as Vector3D, 0);

				if (revolveAngle < 0)
				{
					fac.Add(new Face(topSurf, bottoms, false, null));
					fac.Add(new Face(bottomSurf, tops, true, null));
				}
				else
				{
					fac.Add(new Face(topSurf, bottoms, true, null));
					fac.Add(new Face(bottomSurf, tops, false, null));
				}
			}

			// innerFac carries the face groups collected for inner contours of a full revolution.
			return new Solid3D(vert.ToArray(), edg.ToArray(), fac.ToArray(), innerFac.ToArray(), false, tolerance);
		}

		#endregion
	}
}
