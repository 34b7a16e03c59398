/*
 * Computes the curves where the boundaries of two solids cross, and tests whether a point lies
 * inside a solid. IntersectionCore shifts copies of both solids' surfaces into one frame based on
 * solid A's box minimum. IntersectSolidFaces then samples each solid's edges against the other
 * solid's surfaces (FindFaceIntersections, SelectSurfaceForEdge, AddPointsToDictionary) and turns
 * the samples into start points for each pair of surfaces (ProcessIntersectionPoints).
 * IntersectionContext.ProcessCurvePair works through those pairs on several threads; the resulting
 * curves are shifted back and joined. Coplanar-face lists stored on faces are used to skip edges
 * and to flag sampled points. IsPointInside counts surface crossings along rays through the
 * bounding box, and tries another ray or axis when a count is undecided.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading.Tasks;
using devDept.Geometry;

namespace devDept.Velsadex.Entities
{
	public partial class Solid3D : Entity, IFace, ISelectableEntity, IFaceSelectable
	{
        #region Intersections
        #region Private Methods

        /// <summary>
        /// Turns the raw edge samples for one pair of surfaces into start points in pts. Both
        /// callers pass solid A's surface as sA and solid B's as sB. For each sample it works out
        /// whether the sample came from a seam or a free edge, whether it lies on a boundary of sB,
        /// and whether the surfaces are tangent there. A sample that was already visited is added
        /// as tangent without a new test. All collected points are handed over in one final call.
        /// </summary>
        void ProcessIntersectionPoints(List<Point3D> ips, Surface sA, Surface sB, double tol, Vector3D offsetB, Dictionary<EdgeSegmentKey, List<Point3D>> dic, bool isSharedEdge, ref List<Point3D> pts, int idEdge)
		{
			List<Point3D> temp_ips = new List<Point3D>();

			for (int j = 0; j < ips.Count; j++)
			{
				InitialPoint ip = (InitialPoint)ips[j];

                // A point with no edge index keeps this flag set. For an edge, the flag is set
                // only when its first two parent faces are the same face, so the face meets itself
                // along that edge.
                bool isEdgeInPossibleSelfIntersection = true;
                if (ip.iEdge > -1)
                {
                    Edge edge = Edges[ip.iEdge];
                    isEdgeInPossibleSelfIntersection = edge.Parents.Length > 1 && edge.Parents[0] == edge.Parents[1];
                }

                // A point counts as lying on an edge either when the caller says the edge is
                // shared, or when the surface that owned its sampled edge is sB. The comparison
                // uses sB's logical link when there is one, which matches how
                // AddPointsToDictionary stored the owner.
                bool isPointOnEdge = isSharedEdge || ip.startPointCurveOwner == (sB.GetLogicalLink() ?? sB);
				// On the first visit, tangency is decided from the UV parameters for edge points
				// and from the ST parameters otherwise. The point is then flagged so that later
				// visits skip this test.
				if (ip.hasBeenComputedBefore == false)
				{
					bool isTangent = isPointOnEdge ? Surface.GetLocationUV(ip, sA, sB, tol) == Surface.SurfaceRelation.Tangent : Surface.GetLocationST(ip, sA, sB, tol) == Surface.SurfaceRelation.Tangent;
                    Surface.AddPointToList((Point3D)ip, sA, sB, temp_ips, tol, isPointOnEdge, isTangent, isEdgeInPossibleSelfIntersection);
                    ip.hasBeenComputedBefore = true;
				}
				else
				{
                    // A revisited point is passed as tangent and the surface relation is not
                    // computed again.
                    Surface.AddPointToList((Point3D)ip, sA, sB, temp_ips, tol, isPointOnEdge, true, isEdgeInPossibleSelfIntersection);
                }

                // Besides going into the pair list, the point is registered on each surface
                // separately; the boolean tells sA (true) from sB (false).
                Surface.AddPointToList(ip, sA, true, tol);
                Surface.AddPointToList(ip, sB, false, tol);
            }

			// Passes the points collected for this pair, together with offsetB, into pts, which
			// the callers then store under the pair key.
			Surface.AddPointToList(sA, sB, tol, temp_ips, offsetB, true, ref pts);
		}
		
		/// <summary>
		/// Takes a point lying on edge ip.iEdge and looks for an unvisited sample of the same edge
		/// stored under the edge's other parent face. When it finds one, the two are refined
		/// together as a single point through Surface.IntersectionWith. An edge with fewer than two
		/// parents has no other face, so the method returns at once. idEdge is compared against
		/// parent face indices, so it must hold a face index.
		/// </summary>
		void LinkCoincidentPoint(InitialPoint ip, Point3D pt, Surface refSurf, Dictionary<EdgeSegmentKey, List<Point3D>> dic, bool isPointOnEdge, int idEdge)
		{
            if (Edges[ip.iEdge].Parents.Length < 2)
                return;

			// The other parent is whichever parent differs from idEdge. If idEdge matches neither
			// parent, Parents[0] is used.
			int secondParent = (idEdge == Edges[ip.iEdge].Parents[0] ? Edges[ip.iEdge].Parents[1] : Edges[ip.iEdge].Parents[0]);
			Surface sA = null;
			
			double dv, du;
			Vector3D tBv, tBu, tAv, tAu; bool found;

            Point3D boxMinB, boxMaxB;
            if (ip.cB != null)
                ip.cB.ControlBoundingBox(out boxMinB, out boxMaxB);
            else
                refSurf.ControlBoundingBox(out boxMinB, out boxMaxB);
            Size3D sizeB = new Size3D(boxMinB, boxMaxB);
            // The match tolerance scales with the box of the point's trim curve, or with the
            // reference surface's box when the point has no trim curve. A box diagonal of 100
            // gives a tolerance of 1e-7.
            double tolB = sizeB.Diagonal * 1e-9;
            
            found = false;
            InitialPoint ip2 = null;
			// Scans every entry stored for the second parent face. break only leaves the inner
			// loop, so a match found in a later entry replaces an earlier one. Samples that were
			// already visited are skipped, so each sample is paired at most once.
			foreach (KeyValuePair<EdgeSegmentKey, List<Point3D>> byFace in dic)
			{
                if (byFace.Key.FaceIndex == secondParent)
                {
                    foreach (InitialPoint k in byFace.Value)
                    {
                        if (k.iEdge == ip.iEdge && k.DistanceTo(pt) < tolB)
                        {
                            if (k.hasBeenComputedBefore)
                            {
                                continue;
                            }

                            ip2 = k;
                            found = true;
                            break;
                        }
                    }
                }
            }

            if (found)
            {
                // Projects ip onto the surface that owns the matching sample to get its parameters
                // there, then marks that sample as visited.
                sA = ip2.startPointCurveOwner;

                sA.Project((Point3D)ip, out du, out dv);
                ip2.hasBeenComputedBefore = true;
                // Index [1,0] is taken as the u tangent and [0,1] as the v tangent, both here and
                // for refSurf below.
                Vector3D[,] sAder = sA.Evaluate(du, dv, 1);
                tAv = sAder[0, 1];
                tAu = sAder[1, 0];
                
                // For edge points, refSurf is evaluated at ip's u,v and its values go first in
                // IntersectionWith. Otherwise it is evaluated at ip's s,t and sA's values go
                // first, so the argument order follows the side that the point's parameters belong
                // to.
                if (isPointOnEdge)
                {
                    Vector3D[,] sBder = refSurf.Evaluate(ip.u, ip.v, 1);
                    tBv = sBder[0, 1];
                    tBu = sBder[1, 0];

                    Surface.IntersectionWith(ip2, ip.u, ip.v, du, dv, null, 1.0, (Point3D)ip, tBu, tBv, tAu, tAv);
                }
                else
                {
                    Vector3D[,] sBder = refSurf.Evaluate(ip.s, ip.t, 1);
                    tBv = sBder[0, 1];
                    tBu = sBder[1, 0];

                    Surface.IntersectionWith(ip2, du, dv, ip.s, ip.t, null, 1.0, (Point3D)ip, tAu, tAv, tBu, tBv);
                }
            }
        }

        /// <summary>
        /// Samples every edge of this solid against one surface of the other solid and groups the
        /// samples in dic by the surface of the edge's parent face. surface and the cloned edge
        /// curves are both in the frame shifted by -offset; faceIndex is the surface's face in
        /// other, or -1. Before sampling, edges are pruned by coplanar-face lists, by box and
        /// convex-hull overlap, and by the coaxial-circle test. Sampled points near shared coplanar
        /// geometry are flagged isAlreadyComputed, and isPointBoundary is copied onto every point.
        /// </summary>
        void FindFaceIntersections(Surface surface, Solid3D other, int faceIndex, Surface[][][] surfacesArray, Vector3D offset, out Dictionary<EdgeSegmentKey, List<Point3D>> dic, bool isPointBoundary)
        {
            dic = new Dictionary<EdgeSegmentKey, List<Point3D>>();

            bool checkCoplanar = false;
            Plane plane = null;

            Point3D sMin, sMax;
            surface.ControlBoundingBox(out sMin, out sMax);
            // Planarity is tested to a billionth of the surface's control-box diagonal, for
            // example 1e-7 for a diagonal of 100.
            double planarTol = new Size3D(sMin, sMax).Diagonal * 1e-9;

            // The face's plane is cached on the other solid's face in unshifted coordinates: it is
            // shifted by +offset when stored and by -offset when read. planeAlreadySet is set even
            // when the surface is not planar, so the test runs once per face and later calls get a
            // null plane.
            if (faceIndex > -1)
            {
                Face face = other.Faces[faceIndex];
                if (face.planeAlreadySet && face.plane != null)
                {
                    plane = (Plane)face.plane.Clone();
                    plane.Translate(-1 * offset);
                }
                else if (!face.planeAlreadySet)
                {
                    if (surface.IsPlanar(planarTol, out plane))
                    {
                        face.plane = (Plane)plane.Clone();
                        face.plane.Translate(offset);
                    }
                    face.planeAlreadySet = true;
                }

                // A face with a coplanar list turns on the edge filter below. Without a face
                // index, a planar surface turns it on instead.
                if (face.coplanarFacesIndices != null)
                    checkCoplanar = true;
            }
            else if (surface.IsPlanar(planarTol, out plane))
            {
                checkCoplanar = true;
            }

            for (int iEdge = 0; iEdge < Edges.Length; iEdge++)
            {
                CurveSampler sampler = new CurveSampler();
                Edge edge = Edges[iEdge];

                bool edgeHasCoplanarFaces = false;
                // If any parent face of the edge has a coplanar list, the per-point check further
                // down is enabled, even when checkCoplanar is off.
                for (int i = 0; i < edge.Parents.Length; i++)
                {
                    edgeHasCoplanarFaces |= Faces[edge.Parents[i]].coplanarFacesIndices != null;
                }

                // Skips the whole edge when any of its parent faces lists faceIndex among its
                // coplanar faces.
                if (checkCoplanar)
                {
                    bool isValid = true;
                    for (int i = 0; i < edge.Parents.Length; i++)
                    {
                        List<int> coplanar = Faces[edge.Parents[i]].coplanarFacesIndices;
                        if (coplanar != null)
                        {
                            for (int j = 0; j < coplanar.Count; j++)
                            {
                                isValid &= coplanar[j] != faceIndex;
                            }
                        }
                    }

                    if (!isValid)
                        continue;
                }

                // The edge curve is cloned before it is shifted into the surface frame, so the
                // solid's own edge is left unchanged.
                ICurve c = (ICurve)((Entity)edge.Curve).Clone();
                ((Entity)c).TransformBy(new Translation(-1 * offset));

                // Type of the IntersectionCurve
                bool isPointOnEdge = edge.Parents.Length <= 1 || edge.Parents[0] == edge.Parents[1];

                // The surfaces for each side come from the edge's shell and parent faces. A
                // single-parent edge has no second side. A seam edge looks up the same face twice,
                // with the reversed trim-curve search on the second lookup.
                Surface[] surfacesA = surfacesArray[edge.ShellIndex][edge.Parents[0]];
                Surface[] surfacesB = new Surface[0];
                if (edge.Parents.Length > 1)
                    surfacesB = surfacesArray[edge.ShellIndex][edge.Parents[1]];

                Surface sA = null, sB = null;
                TrimCurve trimCurveA, trimCurveB;
                int indexFaceA = 0, indexFaceB = 0, id0Final = 0, id1Final = 1;

                SelectSurfaceForEdge(surfacesA, out sA, iEdge, false, ref indexFaceA, out trimCurveA);
                SelectSurfaceForEdge(surfacesB, out sB, iEdge, isPointOnEdge, ref indexFaceB, out trimCurveB);

                // When the first parent yields no surface, the second side takes its place and
                // id0Final becomes 1, so AddPointsToDictionary keys its points by Parents[1].
                // Edges with no surface on either side are skipped.
                if (sA == null)
                {
                    if (sB == null)
                        continue;

                    sA = sB;
                    indexFaceA = indexFaceB;
                    trimCurveA = trimCurveB;
                    id0Final = 1;

                    sB = null;
                    indexFaceB = -1;
                    trimCurveB = null;
                    id1Final = 0;
                }

                Point3D minPointA, maxPointA;
                sA.ControlBoundingBox(out minPointA, out maxPointA);

                // The cheap rejections come first: the control boxes must overlap or touch, and
                // then the convex hulls, which are refreshed here.
                if (!Utility.DoOverlapOrTouch(minPointA, maxPointA, sMin, sMax))
                    continue;

                sA.UpdateConvexHull();
                surface.UpdateConvexHull();

                if (!UtilityEx.DoOverlapOrTouch(sA.ConvexHull, surface.ConvexHull))
                    continue;

                Point3D min, max;
                // diag is the diagonal of the overlap of the two boxes and sets the sampling
                // scale. The sampling step is diag / 500, so an overlap diagonal of 50 gives a
                // step of 0.1; diag is also the tolerance base for IsCoaxialCircle.
                Utility.IntersectionBox(minPointA, maxPointA, sMin, sMax, out min, out max);

                double diag = new Size3D(min, max).Diagonal;

                // Skip circles lying on a cylinder or circular extrusion with the same axis
                if (IsCoaxialCircle(surface, c, diag))
                    continue;

                // Create TrimCurves if they don't exist
                if (trimCurveA == null)
                {
                    // A missing trim curve is built from the shifted clone c, with c as its edge,
                    // so that both sides are stored with a trim curve.
                    trimCurveA = c.GetNurbsForm().GetTrimCurve();
                    trimCurveA.Edge = c;
                }
                if (trimCurveB == null)
                {
                    trimCurveB = c.GetNurbsForm().GetTrimCurve();
                    trimCurveB.Edge = c;
                }

                // Curve to use
                Curve zeroCurve = (trimCurveA != null ? trimCurveA.Edge : c).GetNurbsForm();

                // Computation of the initial points
                Point3D[] pts = sampler.ComputeInitialPoints(zeroCurve, surface, plane, diag, trimCurveA, sA, diag / 500);

                // Points are flagged when the target surface is coplanar-aware or when the edge
                // touches a face with a coplanar list. Each point is shifted back by +offset,
                // because the vertices and the other solid's edge curves are in unshifted
                // coordinates.
                if (checkCoplanar | edgeHasCoplanarFaces)
                {
                    for (int i = 0; i < pts.Length; i++)
                    {
                        InitialPoint ptAi = (InitialPoint)pts[i].Clone();
                        ptAi.TransformBy(new Translation(offset));

                        Vertex v0 = (Vertex)Vertices[edge.StartPointIndex];
                        Vertex v1 = (Vertex)Vertices[edge.EndPointIndex];
                        // The tolerance is a millionth of the overlap diagonal, so only points
                        // very close to an end vertex count as matching it.
                        double tol = diag / 1000000.0;
                        InitialPoint current = (InitialPoint)pts[i];

                        if (Point3D.AreEqual(ptAi, v0, tol)) // First point of the edge
                        {
                            // A point at the start vertex is flagged when another edge meeting at
                            // that vertex has a parent face coplanar with faceIndex.
                            for (int j = 0; j < v0.Parents.Length; j++)
                            {
                                if (v0.Parents[j] != iEdge) // If the edge is another edge of the face
                                {
                                    Edge edgeJ = Edges[v0.Parents[j]];
                                    if (IsCoplanarWithEdge(faceIndex, edgeJ))
                                    {
                                        current.isAlreadyComputed = true;
                                        break;
                                    }
                                }
                            }
                        }
                        if (Point3D.AreEqual(ptAi, v1, tol)) // End point of the edge (as above)
                        {
                            for (int j = 0; j < v1.Parents.Length; j++)
                            {
                                if (v1.Parents[j] != iEdge)
                                {
                                    Edge edgeJ = Edges[v1.Parents[j]];
                                    if (IsCoplanarWithEdge(faceIndex, edgeJ))
                                    {
                                        current.isAlreadyComputed = true;
                                        break;
                                    }
                                }
                            }
                        }
                        // A point not yet flagged is tested against each edge of the other solid's
                        // face faceIndex. If the point lies within tol of that edge, and that edge
                        // has a parent face coplanar with one of this edge's parents, the point is
                        // flagged. Both loops stop at the first flag.
                        if (edgeHasCoplanarFaces && faceIndex != -1 && !current.isAlreadyComputed)
                        {
                            Face otherFace = other.Faces[faceIndex];
                            for (int j = 0; j < otherFace.Loops.Length; j++)
                            {
                                for (int k = 0; k < otherFace.Loops[j].Segments.Length; k++)
                                {
                                    Edge otherEdge = other.Edges[otherFace.Loops[j].Segments[k].CurveIndex];
                                    ICurve c1 = otherEdge.Curve;
                                    double t;

                                    // ClosestPointTo gives the curve parameter t, and the point at
                                    // t decides whether ptAi is on the edge within tol.
                                    c1.ClosestPointTo(ptAi, out t);

                                    Point3D pc1 = c1.PointAt(t);

                                    if (Point3D.AreEqual(ptAi, pc1, tol)) // point belongs to the edge of the "other" face
                                    {
                                        for (int l = 0; l < edge.Parents.Length; l++)
                                        {
                                            if (other.IsCoplanarWithEdge(edge.Parents[l], otherEdge))
                                            {
                                                current.isAlreadyComputed = true; // avoid duplicated boolean operations
                                                break;
                                            }
                                        }
                                        if (current.isAlreadyComputed)
                                            break;
                                    }
                                }
                                if (current.isAlreadyComputed)
                                    break;
                            }
                        }
                    }
                }

                // The same samples are stored once for the first side and, when a second surface
                // exists, again for the second side. Each copy is tagged with that side's trim
                // curve and surface.
                AddPointsToDictionary(dic, pts, edge, id0Final, indexFaceA, iEdge, trimCurveA, sA, isPointBoundary);
                if (sB != null)
                    AddPointsToDictionary(dic, pts, edge, id1Final, indexFaceB, iEdge, trimCurveB, sB, isPointBoundary);
            }
        }

        /// <summary>
        /// Picks, from a face's surfaces, the one whose trim curves contain edge iEdge, and returns
        /// it with its trim curve and its index in faceIndex. An empty array gives null outputs and
        /// faceIndex -1. A match on the first surface leaves the caller's faceIndex unchanged. When
        /// no surface matches, the last surface tried is still returned. reverse is passed to
        /// FindTrimCurve as 1 or 0.
        /// </summary>
        void SelectSurfaceForEdge(Surface[] surfacesArray, out Surface surfaceOut, int iEdge, bool reverse, ref int faceIndex, out TrimCurve trimCurve)
        {
            if (surfacesArray.Length == 0)
            {
                surfaceOut = null;
                trimCurve = null;
                faceIndex = -1;
                return;
            }

            surfaceOut = surfacesArray[0];
            int reverseCurve = reverse ? 1 : 0;

            if (!Surface.FindTrimCurve(iEdge, surfaceOut, reverseCurve, out trimCurve))
            {
                for (int k = 1; k < surfacesArray.Length; k++)
                {
                    surfaceOut = surfacesArray[k];
                    faceIndex = k;

                    if (Surface.FindTrimCurve(iEdge, surfaceOut, reverseCurve, out trimCurve))
                        break;
                }
            }
        }
        
        /// <summary>
        /// Tells whether curve is a circle that shares its axis with surf, where surf is a cylinder
        /// or an extrusion of a circle; FindFaceIntersections skips such edges. The axes must be
        /// parallel, and the circle's centre must lie within tol * Tolerance / 10 of its projection
        /// on the axis segment. For example, tol 20 and Tolerance 0.01 give a limit of 0.02. Any
        /// other surface or curve type gives false.
        /// </summary>
        bool IsCoaxialCircle(Surface surf, ICurve curve, double tol)
        {
            bool isCylinder = surf is CylindricalSurface;
            bool isExtrusion = surf is TabulatedSurface;

            if (curve is Circle && (isCylinder || isExtrusion))
            {
                Circle circle = (Circle)curve;

                // Parallel Check: IsParallelCircle = surface (cylinder or extrusion defined by Circle) and curve (Circle dir. of S parallel to C)
                // The Circle is on the Cylinder if the curve lies on the same plane of the surf. Circle and the distance between the two circles'
                // center is less than a tolerance (Ex: sewing eyebolt box with four cylinder holes)
                if (isCylinder)
                {
                    CylindricalSurface cyl = (CylindricalSurface)surf;

                    if (Vector3D.AreParallel(cyl.Axis, circle.Plane.AxisZ))
                    {
                        Segment3D seg = new Segment3D(cyl.Center, cyl.Center + cyl.Axis);
                        double t = seg.Project(circle.Center);

                        if (Point3D.Distance(seg.PointAt(t), circle.Center) < tol * this.Tolerance / 10)
                        {
                            return true;
                        }
                    }
                }
                else if (isExtrusion)
                {
                    // For an extrusion, only a circular directrix counts, and the directrix's
                    // plane normal serves as the axis.
                    TabulatedSurface extrusion = (TabulatedSurface)surf;

                    if (extrusion.Directrix is Circle)
                    {
                        Circle directrix = (Circle)extrusion.Directrix;

                        if (Vector3D.AreParallel(directrix.Plane.AxisZ, circle.Plane.AxisZ))
                        {
                            Segment3D seg = new Segment3D(directrix.Center, directrix.Center + directrix.Plane.AxisZ);
                            double t = seg.Project(circle.Center);

                            if (Point3D.Distance(seg.PointAt(t), circle.Center) < tol * Tolerance / 10)
                            {
                                return true;
                            }
                        }
                    }
                }
            }

            return false;
        }
        
        /// <summary>
        /// Returns true when any parent face of edge, in this solid, lists iFace among its coplanar
        /// faces. Faces without a list are ignored, and an edge with no parents gives false.
        /// </summary>
        bool IsCoplanarWithEdge(int iFace, Edge edge)
        {
            for (int i = 0; i < edge.Parents.Length; i++)
            {
                List<int> coplanar = Faces[edge.Parents[i]].coplanarFacesIndices;
                if (coplanar != null)
                {
                    for (int j = 0; j < coplanar.Count; j++)
                    {
                        if (coplanar[j] == iFace)
                        {
                            return true;
                        }
                    }
                }
            }

            return false;
        }

        /// <summary>
        /// Appends clones of pts to the list keyed by the edge's shell, its parent face
        /// Parents[parentId] and the surface index iFace, creating the list when needed. Each clone
        /// is tagged with edge index rIndex, the boundary flag, the trim curve and the owning
        /// surface (its logical link when there is one); ProcessIntersectionPoints later compares
        /// that owner with sB. The cast requires every point to be an InitialPoint. A null array
        /// adds nothing, while an empty array still creates the key.
        /// </summary>
        static void AddPointsToDictionary(Dictionary<EdgeSegmentKey, List<Point3D>> dic, Point3D[] pts, Edge edge, int parentId, int iFace, int rIndex, TrimCurve trim, Surface refSurf, bool startPointCurveOwnerIsTrimSurface)
		{
			if (pts != null)
			{
				EdgeSegmentKey aux = new EdgeSegmentKey()
				{
					SurfaceGroup = edge.ShellIndex,
					FaceIndex = edge.Parents[parentId],
					LoopIndex = iFace
				};

				if (!dic.ContainsKey(aux))
					dic.Add(aux, new List<Point3D>());

                List<Point3D> currentPoints = dic[aux];

                foreach (Point3D p in pts)
                {
                    InitialPoint initialPoint = (InitialPoint)p.Clone();
                    initialPoint.iEdge = rIndex;
                    initialPoint.isPointBoundary = startPointCurveOwnerIsTrimSurface;
                    initialPoint.cB = trim;
                    initialPoint.startPointCurveOwner = (refSurf.GetLogicalLink() ?? refSurf);

                    currentPoints.Add(initialPoint);
                }

            }
		}

        /// <summary>
        /// Builds per-shell, per-face arrays of surface copies ready for intersection. Index 0
        /// holds the outer faces and index s+1 holds inner shell s, which matches how
        /// Edge.ShellIndex and parent face indices are used to read the arrays. Each surface goes
        /// through PrepareForIntersection, and its normalized form is cloned together with its
        /// intersection data. When translate is set, only the clone is shifted by -offset.
        /// </summary>
        Surface[][][] BuildSurfaceCopies(Vector3D offset, bool translate)
        {
            Surface[][][] surfaces = new Surface[Inners.GetLength(0) + 1][][];

            int numFaces = Faces.Length;
            surfaces[0] = new Surface[numFaces][];

            for (int i = 0; i < numFaces; i++)
            {
                surfaces[0][i] = new Surface[Faces[i].Parametric.Length];

                for (int j = 0; j < surfaces[0][i].Length; j++)
                {
                    Surface original = Faces[i].Parametric[j];
                    Surface.ParametricSurfaceData data = new Surface.ParametricSurfaceData();
                    data.Source = original;
                    Surface.PrepareForIntersection(original, out data.UDomain, out data.VDomain, out data.Normalized);

                    Surface newSurface = (Surface)data.Normalized.Clone();
                    newSurface.CopyIntersectionDataFrom(data.Normalized);

                    if (translate)
                        Surface.TranslateSurface(newSurface, -1 * offset);

                    surfaces[0][i][j] = newSurface;
                }
            }

            for (int shell = 0; shell < Inners.GetLength(0); shell++)
            {
                numFaces = Inners[shell].Length;
                surfaces[shell + 1] = new Surface[numFaces][];

                for (int i = 0; i < numFaces; i++)
                {
                    surfaces[shell + 1][i] = new Surface[Inners[shell][i].Parametric.Length];

                    for (int j = 0; j < surfaces[shell + 1][i].Length; j++)
                    {
                        Surface original = Inners[shell][i].Parametric[j];
                        Surface.ParametricSurfaceData data = new Surface.ParametricSurfaceData();
                        data.Source = original;
                        Surface.PrepareForIntersection(original, out data.UDomain, out data.VDomain, out data.Normalized);

                        Surface newSurface = (Surface)data.Normalized.Clone();
                        newSurface.CopyIntersectionDataFrom(data.Normalized);

                        if (translate)
                            Surface.TranslateSurface(newSurface, -1 * offset);

                        surfaces[shell + 1][i][j] = newSurface;
                    }
                }
            }

            return surfaces;
        }
        #endregion // Private Methods

        /// <summary>
        /// Computes the intersection loops between two solids.
        /// </summary>
        /// <param name="solidA">The first solid.</param>
        /// <param name="solidB">The second solid.</param>
        /// <param name="intCurves">The resulting intersection curves.</param>
        /// <returns>The outcome of the intersection.</returns>
        public static ssiFailureType IntersectionLoops(Solid3D solidA, Solid3D solidB, out ICurve[] intCurves)
        {
            // The trim curves on each solid are discarded, and only the joined intersection curves
            // are returned.
            ICurve[] trimCurvesA, trimCurvesB;
            return IntersectionCore(solidA, solidB, out intCurves, out trimCurvesA, out trimCurvesB, false);
        }

        internal static ssiFailureType IntersectionCore(Solid3D solidA, Solid3D solidB, out ICurve[] intCurves, out ICurve[] trimCurvesA, out ICurve[] trimCurvesB, bool option)
        {
            IntersectionContext context = new IntersectionContext();
            context.SolidA = solidA;
            context.SolidB = solidB;

            List<ICurve> curves = new List<ICurve>();
            // The output arrays start empty, so every early return leaves them non-null.
            intCurves = new ICurve[0];
            trimCurvesA = new ICurve[0];
            trimCurvesB = new ICurve[0];

            // The smaller of the two solids' tolerances governs the whole run.
            context.Tolerance = Math.Min(context.SolidA.Tolerance, context.SolidB.Tolerance);

            Point3D minA, maxA;
            // A cached box is reused only when the solid needs no regeneration; otherwise the box
            // is recomputed.
            if (context.SolidA.boxMin != null && context.SolidA.boxMax != null && context.SolidA.RegenMode == regenType.None)
            {
                minA = context.SolidA.BoxMin;
                maxA = context.SolidA.BoxMax;
            }
            else
            {
                context.SolidA.GetBoundingBox(out minA, out maxA);
            }

            Point3D minB, maxB;
            if (context.SolidB.boxMin != null && context.SolidB.boxMax != null && context.SolidB.RegenMode == regenType.None)
            {
                minB = context.SolidB.BoxMin;
                maxB = context.SolidB.BoxMax;
            }
            else
            {
                context.SolidB.GetBoundingBox(out minB, out maxB);
            }

            context.SolidA.UpdateConvexHull();
            context.SolidB.UpdateConvexHull();

            // DontTouch is returned only when both the boxes and the convex hulls fail to overlap;
            // if either test passes, the run continues.
            if (!UtilityEx.DoOverlapOrTouch(minA, maxA, minB, maxB) && !UtilityEx.DoOverlapOrTouch(context.SolidA.ConvexHull, context.SolidB.ConvexHull))
                return ssiFailureType.DontTouch;

            // A solid whose tolerance is looser than the shared tolerance is rebuilt at the shared
            // tolerance; otherwise Rebuild(0, true) is called.
            if (context.Tolerance < context.SolidA.Tolerance)
                context.SolidA.Rebuild(context.Tolerance, false);
            else
                context.SolidA.Rebuild(0, true);

            if (context.Tolerance < context.SolidB.Tolerance)
                context.SolidB.Rebuild(context.Tolerance, false);
            else
                context.SolidB.Rebuild(0, true);

            // Solid A's box minimum is the shift for all further work. Both solids' surfaces are
            // moved by its negative, which puts A's box corner at the origin, and the results are
            // moved back by it below. For example, with minA at (100, 50, 0), a point at (101, 50,
            // 0) becomes (1, 0, 0).
            context.ProjectionDirection = new Vector3D(minA.X, minA.Y, minA.Z);
            context.SurfacesA = context.SolidA.BuildSurfaceCopies(context.ProjectionDirection, true);
            context.SurfacesB = context.SolidB.BuildSurfaceCopies(context.ProjectionDirection, true);

            Dictionary<SegmentPairKey, List<Point3D>> pairs;
            IntersectSolidFaces(context.SolidA, context.SolidB, context.ProjectionDirection, context.SurfacesA, context.SurfacesB, out pairs);
            // Each entry pairs a surface of A with a surface of B together with their start
            // points; the order of this array fixes the index used by the per-pair result arrays.
            context.PairPoints = pairs.ToArray();

            int count = context.PairPoints.Length;
            // If no pair has points, there are no crossing curves, and this is reported as
            // DontTouch.
            if (count == 0)
                return ssiFailureType.DontTouch;

            context.EdgeCurves = new List<ICurve>[count];
            context.CurvesA = new List<ICurve>[count];
            context.CurvesB = new List<ICurve>[count];
            context.IntersectionFound = new bool[count];

            // ParallelMode is switched on only while the pairs are processed and is restored
            // afterwards.
            bool previousMode = EntityList.ParallelMode;
            EntityList.ParallelMode = true;

            // GetCpuCount returns the thread count and fills StartIndex and EndIndex, which
            // ProcessCurvePair reads; CurrentIndex gets one slot per thread.
            int threads = UtilityEx.GetCpuCount(count, out context.StartIndex, out context.EndIndex);
            context.CurrentIndex = new int[threads];
            Parallel.For(0, threads, new Action<int, ParallelLoopState>(context.ProcessCurvePair));

            EntityList.ParallelMode = previousMode;

            List<ICurve> listA = new List<ICurve>();
            List<ICurve> listB = new List<ICurve>();

            // Each result curve is shifted back to world coordinates. The edges of the matching
            // trim curves are shifted only for indices below CurvesA[k].Count, and CurvesB[k] is
            // read with the same index.
            for (int k = 0; k < context.EdgeCurves.Length; k++)
            {
                if (context.EdgeCurves[k] != null)
                {
                    for (int l = 0; l < context.EdgeCurves[k].Count; l++)
                    {
                        Translation translation = new Translation(context.ProjectionDirection);
                        ((Entity)context.EdgeCurves[k][l]).TransformBy(translation);

                        if (l < context.CurvesA[k].Count)
                        {
                            ((Entity)((TrimCurve)context.CurvesA[k][l]).Edge).TransformBy(translation);
                            ((Entity)((TrimCurve)context.CurvesB[k][l]).Edge).TransformBy(translation);
                        }

                        curves.Add(context.EdgeCurves[k][l]);
                    }

                    listA.AddRange(context.CurvesA[k]);
                    listB.AddRange(context.CurvesB[k]);
                }
            }

            if (curves.Count > 0)
            {
                // The clean step may change all three lists. Its result is kept so that the
                // outputs are filled before an invalid result is reported.
                bool valid = CleanIntersectionCurves(ref curves, ref listA, ref listB, context.Tolerance);

                // Joining uses a tenth of the tolerance, for example 1e-4 for a tolerance of 1e-3.
                // If nothing joins, the cleaned curves are returned as they are.
                intCurves = UtilityEx.GetConnectedCurves(curves, context.Tolerance / 10);
                if (intCurves.Length == 0)
                    intCurves = curves.ToArray();

                trimCurvesA = listA.ToArray();
                trimCurvesB = listB.ToArray();

                if (!valid)
                    return ssiFailureType.InvalidIntersectionCurves;
            }

            // Any pair whose IntersectionFound flag stayed false turns the whole run into
            // UnknownFailure, even though the output arrays have already been filled.
            for (int i = 0; i < context.IntersectionFound.Length; i++)
            {
                if (!context.IntersectionFound[i])
                    return ssiFailureType.UnknownFailure;
            }

            return ssiFailureType.Success;
        }

        /// <summary>
        /// Finds the edge of this solid that matches trimA on surface, within a millionth of the
        /// surface's control-box diagonal, and then looks at that edge's parent faces other than
        /// faceIndex. The first such face that lists otherFaceIndex as coplanar marks both trim
        /// curves as coplanar, sets that list's opposite flag and the face pair {parent,
        /// otherFaceIndex}, and returns true. Otherwise nothing is changed and false is returned.
        /// </summary>
        bool TryMarkCoplanarEdge(Surface surface, int faceIndex, int otherFaceIndex, TrimCurve trimA, TrimCurve trimB)
        {
            bool reversed;
            int edgeIndex;

            if (surface.FindEdge(trimA, surface.ControlBoxSize().Diagonal * 1e-6, false, out reversed, out edgeIndex) && edgeIndex != -1)
            {
                int[] parents = edgeArray[edgeIndex].Parents;

                for (int i = 0; i < parents.Length; i++)
                {
                    if (parents[i] != faceIndex)
                    {
                        Face face = faceArray[parents[i]];

                        if (face.coplanarFacesIndices != null)
                        {
                            for (int j = 0; j < face.coplanarFacesIndices.Count; j++)
                            {
                                if (face.coplanarFacesIndices[j] == otherFaceIndex)
                                {
                                    trimA.isCoplanar = true;
                                    trimA.coplanarOpposite = face.coplanarFacesOpposite[j];
                                    trimA.coplanarFaces = new int[] { parents[i], otherFaceIndex };

                                    trimB.isCoplanar = true;
                                    trimB.coplanarOpposite = face.coplanarFacesOpposite[j];
                                    trimB.coplanarFaces = new int[] { parents[i], otherFaceIndex };

                                    return true;
                                }
                            }
                        }
                    }
                }
            }

            return false;
        }

        /// <summary>
        /// Fills dic with start points for every pair of surfaces, keyed with A's surface first and
        /// B's second in both phases. Solid A's edges are sampled against each shell of B's
        /// surfaces first, then B's edges against each shell of A's, so a pair found from both
        /// sides shares one entry. Both surface arrays must be in the same shifted frame.
        /// </summary>
        static void IntersectSolidFaces(Solid3D solidA, Solid3D solidB, Vector3D offset, Surface[][][] surfacesA, Surface[][][] surfacesB, out Dictionary<SegmentPairKey, List<Point3D>> dic)
        {
            dic = new Dictionary<SegmentPairKey, List<Point3D>>();

            IntersectFaceGroupPair(solidA, solidB, 0, offset, surfacesA, surfacesB[0], ref dic);
            for (int i = 0; i < solidB.Inners.Length; i++)
            {
                IntersectFaceGroupPair(solidA, solidB, i + 1, offset, surfacesA, surfacesB[i + 1], ref dic);
            }

            IntersectFaceGroup(solidB, solidA, 0, offset, surfacesA[0], surfacesB, ref dic);
            for (int i = 0; i < solidA.Inners.Length; i++)
            {
                IntersectFaceGroup(solidB, solidA, i + 1, offset, surfacesA[i + 1], surfacesB, ref dic);
            }
        }

        /// <summary>
        /// Second phase: samples the edges of solid (B) against each surface in one shell of other
        /// (A). The points for a pair are computed into a new list and merged point by point into
        /// any existing entry with AddUniquePoint. An entry is written only when the merged list is
        /// non-empty. The tolerance here is the smaller of the two surfaces' control-box diagonals.
        /// </summary>
        static void IntersectFaceGroup(Solid3D solid, Solid3D other, int shellIndex, Vector3D offset, Surface[][] faceSurfaces, Surface[][][] surfacesArray, ref Dictionary<SegmentPairKey, List<Point3D>> dic)
        {
            for (int i = 0; i < faceSurfaces.Length; i++)
            {
                Surface[] surfaces = faceSurfaces[i];

                for (int j = 0; j < surfaces.Length; j++)
                {
                    Surface surface = surfaces[j];

                    Dictionary<EdgeSegmentKey, List<Point3D>> found;
                    solid.FindFaceIntersections(surface, other, i, surfacesArray, offset, out found, false);

                    EdgeSegmentKey key = new EdgeSegmentKey() { SurfaceGroup = shellIndex, FaceIndex = i, LoopIndex = j };

                    foreach (EdgeSegmentKey edgeKey in found.Keys)
                    {
                        Surface otherSurface = surfacesArray[edgeKey.SurfaceGroup][edgeKey.FaceIndex][edgeKey.LoopIndex];
                        SegmentPairKey pairKey = new SegmentPairKey(key, edgeKey);

                        bool exists = dic.ContainsKey(pairKey);
                        List<Point3D> existing = exists ? dic[pairKey] : new List<Point3D>();
                        List<Point3D> computed = new List<Point3D>();

                        double tol = Math.Min(surface.ControlBoxSize().Diagonal, otherSurface.ControlBoxSize().Diagonal);
                        // The surface of other is passed as sA and the surface owning the edge as
                        // sB, which keeps A's surface first; isSharedEdge is true in this phase.
                        solid.ProcessIntersectionPoints(found[edgeKey], surface, otherSurface, tol, offset, found, true, ref computed, edgeKey.FaceIndex);

                        List<Point3D> merged = new List<Point3D>();
                        merged.AddRange(existing);

                        for (int k = 0; k < computed.Count; k++)
                        {
                            Surface.AddUniquePoint(computed[k], merged, Math.Min(surface.ControlBoxSize().Diagonal, otherSurface.ControlBoxSize().Diagonal), surface, otherSurface);
                        }

                        if (merged.Count > 0)
                        {
                            if (!exists)
                                dic.Add(pairKey, merged);
                            else
                                dic[pairKey] = merged;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// First phase: samples the edges of solid (A) against each surface in one shell of other
        /// (B), with every point marked as a boundary point. The tolerance is the larger of the two
        /// control-box diagonals. An existing entry's list is passed by reference and filled in
        /// place; a new list is stored only if it received points.
        /// </summary>
        static void IntersectFaceGroupPair(Solid3D solid, Solid3D other, int shellIndex, Vector3D offset, Surface[][][] surfacesArray, Surface[][] faceSurfaces, ref Dictionary<SegmentPairKey, List<Point3D>> dic)
        {
            for (int i = 0; i < faceSurfaces.Length; i++)
            {
                Surface[] surfaces = faceSurfaces[i];

                for (int j = 0; j < surfaces.Length; j++)
                {
                    Surface surface = surfaces[j];

                    Dictionary<EdgeSegmentKey, List<Point3D>> found;
                    solid.FindFaceIntersections(surface, other, i, surfacesArray, offset, out found, true);

                    EdgeSegmentKey key = new EdgeSegmentKey() { SurfaceGroup = shellIndex, FaceIndex = i, LoopIndex = j };

                    foreach (EdgeSegmentKey edgeKey in found.Keys)
                    {
                        Surface otherSurface = surfacesArray[edgeKey.SurfaceGroup][edgeKey.FaceIndex][edgeKey.LoopIndex];
                        SegmentPairKey pairKey = new SegmentPairKey(edgeKey, key);

                        bool exists = dic.ContainsKey(pairKey);
                        List<Point3D> points = exists ? dic[pairKey] : new List<Point3D>();

                        double tol = Math.Max(otherSurface.ControlBoxSize().Diagonal, surface.ControlBoxSize().Diagonal);
                        // Here the surface owning the edge goes in as sA, because in this phase
                        // that surface belongs to solid A.
                        solid.ProcessIntersectionPoints(found[edgeKey], otherSurface, surface, tol, offset, found, false, ref points, edgeKey.FaceIndex);

                        if (points.Count > 0 && !exists)
                            dic.Add(pairKey, points);
                    }
                }
            }
        }
        #endregion //Intersections
        #region Methods
        #region Utilities

        /// <summary>
		/// Returns true if point is inside solid, false if point is outside or on the border of solid.
		/// WARNING: solid must have valid faces and edges.
		/// </summary>
		public bool IsPointInside(Point3D point)
		{
			Rebuild(0, true); // needed by code below

			if (boxMin == null || boxMax == null)
			{
				GetBoundingBox(out boxMin, out boxMax);
			}

			// Axes are tried in the order X, Z, Y, and a -1 from an axis is treated as undecided
			// so the next axis is tried. Only a result of 1 means inside, so a -1 on the Y axis
			// gives false.
			int res;
			
			res = CountRayCrossings(point, UtilityEx.Axis.X);
			if (res != -1) return res == 1;
			
			res = CountRayCrossings(point, UtilityEx.Axis.Z);
			if (res != -1) return res == 1;

			return CountRayCrossings(point, UtilityEx.Axis.Y) == 1;
		}

		/// <summary>
		/// Returns 0 for a point outside the bounding box, or outside the simple bounds of a single
		/// toroidal, spherical or cylindrical surface, and 1 for any point within a single sphere.
		/// Otherwise it tries four lines along axis: two on the straight route and two on a route
		/// turned by 10 degrees. Each line runs either from the point to the route's P1 or from the
		/// route's P0 to the point. It returns the first count that is not -1, or -1 when every
		/// line fails.
		/// </summary>
		int CountRayCrossings(Point3D a, UtilityEx.Axis axis)
		{
			int successes = 0;
			if (!a.IsInside(BoxMin, BoxMax))
				return successes;

			if (Faces.Length == 1 && Faces[0].Parametric.Length == 1)
            {
				if (Faces[0].Parametric[0] is ToroidalSurface)
				{
					ToroidalSurface tr = (ToroidalSurface)Faces[0].Parametric[0];
					double dist = Math.Abs(a.DistanceTo(tr.Center));
					// A point on a torus farther from the centre than R + r, or nearer than R − r,
					// cannot lie in the tube. For example, R 10 and r 2 keep only distances
					// between 8 and 12.
					if (dist > tr.MajorRadius + tr.MinorRadius || dist < tr.MajorRadius - tr.MinorRadius)
						return successes;
				} else if (Faces[0].Parametric[0] is SphericalSurface)
                {
					SphericalSurface sp = (SphericalSurface)Faces[0].Parametric[0];
					if (Math.Abs(a.DistanceTo(sp.Center)) > sp.Radius)
						return successes;

					return 1; // If the point is inside the Sphere, it will always intersect the sph only once
                } else if (Faces[0].Parametric[0] is CylindricalSurface)
                {
					CylindricalSurface cl = (CylindricalSurface)Faces[0].Parametric[0];
					// For a lone cylinder, only a point farther than the radius from Center is
					// rejected; nearer points still go on to the ray test.
					if (Math.Abs(a.DistanceTo(cl.Center)) > cl.Radius)
						return successes;
				}
            }

			Line[] lines = new Line[4];

			Segment3D routeOther = UtilityEx.ExitPoints(a, axis, BoxMin, BoxMax, 0);
			Segment3D routeOtherPerturbated = UtilityEx.ExitPoints(a, axis, BoxMin, BoxMax, Utility.DegToRad(10));

			lines[0] = new Line(a, routeOther.P1);
            lines[1] = new Line(routeOther.P0, a);
            lines[2] = new Line(a, routeOtherPerturbated.P1);
            lines[3] = new Line(routeOtherPerturbated.P0, a);

            for (int i = 0; i < lines.Length; i++)
            {
				successes = CountSurfaceCrossings(lines[i], a);
				if (successes != -1)
					return successes;
            }

			return successes;
		}
        #endregion
        #endregion //Methods
    }
}
