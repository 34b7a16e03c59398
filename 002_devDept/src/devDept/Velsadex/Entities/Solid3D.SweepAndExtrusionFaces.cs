/*
 * Builds boundary-representation solids out of swept or extruded surfaces by filling parallel
 * arrays of vertices, edges and oriented-edge loops, where edges and loop segments refer to other
 * items by integer index. CreateFromSurfaces turns a row of side surfaces into four-sided faces
 * plus optional planar caps, and CompactTopology then removes the empty slots that collapsed ends
 * leave behind. SweepRegion clones a region's contours, orients them against the rail and passes
 * them to SweepProfile. SweepProfile splits the rail into segments and calls BuildSweepFaces once
 * per segment for the outer contour and for each hole, passing the running vertex and edge counts
 * as offsets so that each segment shares the previous one's end row. On a closed rail,
 * CloseEdgeLoops then turns the negative indices left by the first segment into real ones.
 */
using System;
using System.Collections.Generic;

using devDept.Geometry;
using System.Linq;

namespace devDept.Velsadex.Entities
{
    public partial class Solid3D:Entity, IFace, ISelectableEntity, IFaceSelectable
    {
        /// <summary>
        /// Vertices are stored as a start row followed by an end row. Edges are stored in three
        /// blocks of surfaceCount entries: start-row edges at 0, end-row edges at edgeCount / 3,
        /// and side edges at edgeCount * 2 / 3. An open profile adds one extra side edge in the
        /// last slot. capSegments must already hold two arrays with at least surfaceCount entries
        /// each when capped is true. Absent items are written as null edges or as loop entries with
        /// index -1, and CompactTopology removes them before the solid is built.
        /// </summary>
        private static Solid3D CreateFromSurfaces(Surface[] surfaces, devDept.Geometry.Plane startPlane, devDept.Geometry.Plane endPlane, Solid3D.OrientedEdge[][] capSegments, bool capped, bool closed, bool flipped, bool startCollapsed, bool endCollapsed)
        {
            int index;
            Surface surface;
            ICurve nextSideCurve;
            int segmentIndex;
            ICurve sideCurve;
            int edgeCount;
            Solid3D.Edge[] edges;
            int surfaceCount = surfaces.Length;
                
            // A collapsed end shrinks its whole row to a single apex vertex. Otherwise a row has
            // one vertex per surface, plus one more when the profile is open, so 4 open surfaces
            // give 5 vertices.
            int startVertexCount = (startCollapsed ? 1 : surfaceCount + (closed ? 0 : 1));
            int endVertexCount = (endCollapsed ? 1 : surfaceCount + (closed ? 0 : 1));
            int boundaryEdgeCount = surfaceCount * 2;
            int vertexCount = startVertexCount + endVertexCount;
            int loopCount = surfaceCount;
            Solid3D.OrientedEdge[][] loops = new Solid3D.OrientedEdge[loopCount][];
            Point3D[] vertices = new Point3D[vertexCount];
            // For 4 open surfaces, edgeCount = 4 + 8 + 1 = 13. Integer division then places the
            // blocks at 0, 13 / 3 = 4 and 26 / 3 = 8, with the closing side edge at 12. For 4
            // closed surfaces, edgeCount = 12 and the blocks start at 0, 4 and 8.
            edgeCount = surfaceCount + boundaryEdgeCount + (closed ? 0 : 1);
            edges = new Solid3D.Edge[edgeCount];

            List<Solid3D.Face> faces = new List<Solid3D.Face>();

            sideCurve = null;
            nextSideCurve = null;
            ICurve startCurve = null;
            ICurve endCurve = null;
            surface = null;
            for (index = 0; index < surfaceCount; index++)
            {
                surface = surfaces[index];
                Interval domain = surface.DomainV;
                sideCurve = surface.IsocurveU(domain.Low);
                domain = surface.DomainV;
                nextSideCurve = surface.IsocurveU(domain.High);
                domain = surface.DomainU;
                startCurve = surface.IsocurveV(domain.Low);
                domain = surface.DomainU;
                endCurve = surface.IsocurveV(domain.High);
                int endOffset = startVertexCount;
                // The modulus uses the end-row count. When that row has exactly surfaceCount
                // vertices (a closed profile), the last surface wraps back to vertex 0. When the
                // end is collapsed the count is 1, so next is always 0.
                int next = (index + 1) % endVertexCount;
                // With a collapsed start, only the first pass writes the single shared vertex at
                // slot 0, and later passes leave the row alone. The non-short-circuit | gives the
                // same result as || here.
                if (!startCollapsed | index == 0)
                {
                    vertices[index] = new Solid3D.Vertex(sideCurve.StartPoint.X, sideCurve.StartPoint.Y, sideCurve.StartPoint.Z);
                }
                if (!endCollapsed | index == 0)
                {
                    vertices[index + endOffset] = new Solid3D.Vertex(sideCurve.EndPoint.X, sideCurve.EndPoint.Y, sideCurve.EndPoint.Z);
                }
                double minLength = 1E-12;
                // All side edges of a collapsed start begin at the apex vertex 0, and slot 0 of
                // the start block is set to null every pass, so no start-row edge exists.
                int startIndex = (startCollapsed ? 0 : index);
                edges[startIndex] = (!startCollapsed ? new Solid3D.Edge(startCurve, startIndex, next) : null);
                edges[index + edgeCount / 3] = (!endCollapsed ? new Solid3D.Edge(endCurve, index + endOffset, next + endOffset) : null);
                // A side curve no longer than 1e-12 becomes a null edge, and the loop below marks
                // its slot with -1.
                edges[index + edgeCount * 2 / 3] = (sideCurve.Length() <= minLength ? null : new Solid3D.Edge(sideCurve, startIndex, index + endOffset));
                loops[index] = new Solid3D.OrientedEdge[4];
                segmentIndex = index;
                // Each face loop runs start edge, next surface's side edge, end edge reversed, own
                // side edge reversed. A missing edge keeps its position as index -1 so the four
                // slots stay aligned until CompactTopology drops it.
                loops[index][0] = (edges[segmentIndex] == null ? new Solid3D.OrientedEdge(-1, false) : new Solid3D.OrientedEdge(segmentIndex, false));
                segmentIndex = next + edgeCount * 2 / 3;
                // This entry points at the side edge that the next surface creates, at next plus
                // the side-block offset. It is marked -1 only when the curve length is exactly
                // zero.
                loops[index][1] = (nextSideCurve.Length() <= 0.0 ? new Solid3D.OrientedEdge(-1, false) : new Solid3D.OrientedEdge(segmentIndex, false));

                segmentIndex = index + edgeCount / 3;
                loops[index][2] = (edges[segmentIndex] == null ? new Solid3D.OrientedEdge(-1, true) : new Solid3D.OrientedEdge(segmentIndex, true));

                segmentIndex = index + edgeCount * 2 / 3;
                loops[index][3] = (edges[segmentIndex] == null ? new Solid3D.OrientedEdge(-1, true) : new Solid3D.OrientedEdge(segmentIndex, true));


                if (capped)
                {
                    // The start cap reuses the start-row edge indices and the end cap reuses the
                    // end-row block indices, both with sense true. These indices are still
                    // uncompacted at this point.
                    capSegments[0][index] = new Solid3D.OrientedEdge(index, true);
                    capSegments[1][index] = new Solid3D.OrientedEdge(index + edgeCount / 3, true);
                }
                AnalyticSurf surf = new NurbsSurf(surface.DegreeU, surface.KnotVectorU, surface.DegreeV, surface.KnotVectorV, surface.ControlPoints, index);
                // The face sense and the loop sense both follow !flipped, so passing flipped =
                // true turns every side face over together.
                Solid3D.Face item = new Solid3D.Face(surf, new Solid3D.Loop(loops[index], !flipped), !flipped, null);
                faces.Add(item);
            }
            // An open profile has one more vertex per row than surfaces, taken from the far side
            // curve of the last surface. The extra side edge joining those two vertices fills the
            // last edge slot, which the final loop's entry 1 already points to (next + 2n = 3n,
            // e.g. 12 for n = 4).
            if (!closed)
            {
                // vertexCount / 2 - 1 and vertexCount - 1 are the last slots of each row when both
                // rows have equal length. For example, 4 open surfaces give 10 vertices, so slots
                // 4 and 9.
                vertices[vertexCount / 2 - 1] = new Solid3D.Vertex(nextSideCurve.StartPoint.X, nextSideCurve.StartPoint.Y, nextSideCurve.StartPoint.Z);
                vertices[vertexCount - 1] = new Solid3D.Vertex(nextSideCurve.EndPoint.X, nextSideCurve.EndPoint.Y, nextSideCurve.EndPoint.Z);
                Interval domain = surface.DomainV;
                nextSideCurve = surface.IsocurveU(domain.High);
                edges[edges.Length - 1] = new Solid3D.Edge(nextSideCurve, vertexCount / 2 - 1, vertexCount - 1);
            }


            PlanarSurf startCap, endCap;
            if (capped)
            {
               
                if (!startCollapsed)
                {
                    // The start cap is a plane through the start plane's origin. Its loop sense is
                    // !flipped while the end cap uses flipped, so the two caps are oriented
                    // opposite to each other.
                    startCap = new PlanarSurf(startPlane.Origin, startPlane.AxisZ, startPlane.AxisX, 0);
                    Solid3D.Face item = new Solid3D.Face(startCap, new Solid3D.Loop(capSegments[0], !flipped), !flipped, null);
                    faces.Add(item);
                }
                if (!endCollapsed)
                {
                    endCap = new PlanarSurf(endPlane.Origin, endPlane.AxisZ, endPlane.AxisX, 0);
                    Solid3D.Face item = new Solid3D.Face(endCap, new Solid3D.Loop(capSegments[1], flipped), flipped, null);
                    faces.Add(item);
                }
            }

            Solid3D.Face[] faceArray = faces.ToArray();
            // vertexShift is the start-row length and edgeShift is the block size. Only the end
            // cap's segment array is passed in to have its indices remapped.
            CompactTopology(startVertexCount, edgeCount / 3, 0, 0, ref vertices, ref edges, ref loops, ref faceArray, ref capSegments[1]);
            // The returned solid has no hole faces and is built with a fixed tolerance of 0.001.
            return new Solid3D(vertices, edges, faceArray, (Solid3D.Face[][])null, false, 0.001);
        }

        /// <summary>
        /// Returns a 3D Solid created by sweeping a <see cref="Region"/> along a curve.
        /// </summary>
        /// <param name="curve">Trajectory curve along which the extrusion is generated.</param>
        /// <param name="region">The region to sweep.</param>
        /// <param name="tolerance">Tolerance value that is used by the modeling kernel.</param>
        /// <param name="sweepMethod">Method used to sweep the region contours along the curve.</param>
        /// <returns>The <see cref="Solid3D"/> created.</returns>
        internal static Solid3D SweepRegion(ICurve curve, Region region, double tolerance, sweepMethodType sweepMethod)
        {
            // Contour 0 is treated as the outer boundary and any later contours as holes. All of
            // them are cloned so the reversal below runs on the copies.
            ICurve contour = (ICurve)((Entity)region.ContourList[0]).Clone();
            IList<ICurve> innerContours = null;
            if (region.ContourList.Count > 1)
            {
                innerContours = new List<ICurve>();
                for (int i = 1; i < region.ContourList.Count; i++)
                {
                    innerContours.Add((ICurve)((Entity)region.ContourList[i]).Clone());
                }
            }
            // When the region normal does not point along the rail's start tangent (dot product
            // below 1e-6, which includes perpendicular and opposite cases), every contour is
            // reversed together so outer and holes keep the same relative orientation.
            if (Vector3D.Dot(region.Plane.AxisZ, curve.StartTangent) < 1E-06)
            {
                contour.Reverse();
                for (int k = 0; innerContours != null && k < innerContours.Count; k++)
                {
                    innerContours[k].Reverse();
                }
            }
            // Ends are always capped when sweeping a region. SweepProfile caps only if the rail is
            // open.
            return Solid3D.SweepProfile(curve, contour, innerContours, tolerance, true, sweepMethod);
        }

        internal static Solid3D SweepProfile(ICurve rail, ICurve contour, IList<ICurve> innerContours, double tolerance, bool capEnds, sweepMethodType sweepMethod)
        {
            // The outer contour and every hole go through the same orientation step against the
            // rail before any surface is built.
            UtilityEx.FixProfileOrientation(contour, rail, tolerance, capEnds, true);
            if (innerContours != null)
            {
                foreach (ICurve innerContour in innerContours)
                {
                    UtilityEx.FixProfileOrientation(innerContour, rail, tolerance, capEnds, true);
                }
            }

            ICurve[] railCurves;
            // The rail is broken into consecutive pieces, and each piece becomes one ring of faces
            // that shares its start row with the previous piece's end row.
            UtilityEx.GetSegments(rail, tolerance, true, out railCurves);
            // The sweep works on a clone of the contour, because MoveToNextSegment is applied to
            // it after every rail piece and later pieces are built from it in that state.
            ICurve profile = (ICurve) ((Entity) contour).Clone();
            List<ICurve> holes = new List<ICurve>();
            if (innerContours != null)
            {
                foreach (ICurve innerContour in innerContours)
                {
                    holes.Add((ICurve) ((Entity) innerContour).Clone());
                }
            }
            // Caps are added only for an open rail when capEnds is set. A closed rail returns to
            // its start and is closed instead by CloseEdgeLoops.
            bool addCaps = !rail.IsClosed & capEnds;
            List<Point3D> vertices = new List<Point3D>();
            List<Solid3D.Edge> edges = new List<Solid3D.Edge>();
            List<Solid3D.Face> faces = new List<Solid3D.Face>();
            List<Solid3D.Face[]> holeFaces = new List<Solid3D.Face[]>();
            Solid3D.Loop[] startLoops = new Solid3D.Loop[holes.Count + 1];
            Solid3D.Loop[] endLoops = new Solid3D.Loop[holes.Count + 1];            
            // The planarity tolerance is 0.001 times the Diagonal returned by Surface.jcn for the
            // profile. For example, a diagonal of 200 gives 0.2.
            double planeTolerance = Surface.jcn(new ICurve[]
            {
                profile
            }).Diagonal * 0.001;
            Plane startPlane;
            // The start plane is read before any rail piece is processed, so it describes the
            // profile at the rail start.
            profile.IsPlanar(planeTolerance, out startPlane);
            for (int k = 0; k < railCurves.Length; k++)
            {
                Point3D[] segmentVertices;
                Solid3D.Edge[] segmentEdges;
                Solid3D.Face[] segmentFaces;
                Solid3D.OrientedEdge[] startSegments;
                Solid3D.OrientedEdge[] endSegments;
                // The current list lengths become this piece's offsets. BuildSweepFaces pulls them
                // back by one row or block so the new faces refer to the previous piece's end
                // edges and vertices.
                Solid3D.BuildSweepFaces(railCurves, profile, tolerance, vertices.Count, edges.Count, k, sweepMethod, out segmentVertices, out segmentEdges, out segmentFaces, out startSegments, out endSegments);
                // Only items for which DelegateCache.Instance.Matches returns true are appended.
                // The predicate delegate is created on first use and kept in a static field.
                vertices.AddRange(segmentVertices.Where(DelegateCache.PointMatches ?? (DelegateCache.PointMatches = new Func<Point3D, bool>(DelegateCache.Instance.Matches))));
                edges.AddRange(segmentEdges.Where(DelegateCache.EdgeMatches ?? (DelegateCache.EdgeMatches = new Func<Solid3D.Edge, bool>(DelegateCache.Instance.Matches))));
               
                faces.AddRange(segmentFaces);
                Plane plane = null;
                // Every piece except the last piece of an open rail has a following piece. On a
                // closed rail the modulus makes piece 0 follow the last piece.
                bool hasNext = rail.IsClosed || k < railCurves.Length - 1;
                UtilityEx.MoveToNextSegment(profile, railCurves[k], hasNext ? railCurves[(k + 1) % railCurves.Length] : null, ref plane, sweepMethod, true);
                // The start cap loop comes from the first piece's start edges and the end cap loop
                // from the last piece's end edges. Index 0 of each loop array holds the outer
                // contour.
                if (k == 0)
                {
                    startLoops[0] = new Solid3D.Loop(startSegments, false);
                }               
                    if (k == railCurves.Length - 1)
                    {
                        endLoops[0] = new Solid3D.Loop(endSegments);
                    }
            }
            // On a closed rail the first piece refers back to the last piece with negative
            // indices, and these can only be resolved once every piece has been appended.
            if (rail.IsClosed)
            {
                Solid3D.Face[] faceArray = faces.ToArray();
                Solid3D.CloseEdgeLoops(vertices.Count, edges.Count, ref edges, ref faceArray);

         

            }
            // Each hole is swept over every rail piece exactly like the outer profile. Its cap
            // loops go to slot l + 1, after the outer loop.
            for (int l = 0; l < holes.Count; l++)
            {
                // This marks where this hole's face arrays begin in holeFaces, so the closing step
                // below only touches faces of the current hole.
                int firstHoleFace = holeFaces.Count;
                for (int k = 0; k < railCurves.Length; k++)
                {
                    Point3D[] segmentVertices;
                    Solid3D.Edge[] segmentEdges;
                    Solid3D.Face[] segmentFaces;
                    Solid3D.OrientedEdge[] startSegments;
                    Solid3D.OrientedEdge[] endSegments;
                    Solid3D.BuildSweepFaces(railCurves, holes[l], tolerance, vertices.Count, edges.Count, k, sweepMethod, out segmentVertices, out segmentEdges, out segmentFaces, out startSegments, out endSegments);
                    vertices.AddRange(segmentVertices.Where(DelegateCache.PointIsValid ?? (DelegateCache.PointIsValid = new Func<Point3D, bool>(DelegateCache.Instance.IsValid))));
                    edges.AddRange(segmentEdges.Where(DelegateCache.EdgeIsValid ?? (DelegateCache.EdgeIsValid = new Func<Solid3D.Edge, bool>(DelegateCache.Instance.IsValid))));
                    // For a closed rail, hole faces are kept apart in holeFaces and passed
                    // separately to the solid. For an open rail they join the main face list.
                    if (rail.IsClosed)
                    {
                        holeFaces.Add(segmentFaces);
                    }
                    else
                    {
                        faces.AddRange(segmentFaces);
                    }
                    Plane plane = null;
                    bool hasNext = rail.IsClosed || k < railCurves.Length - 1;
                    UtilityEx.MoveToNextSegment(holes[l], railCurves[k], hasNext ? railCurves[(k + 1) % railCurves.Length] : null, ref plane, sweepMethod, false);
                    if (k == 0)
                    {
                        startLoops[l + 1] = new Solid3D.Loop(startSegments, false);
                    }
                    if (k == railCurves.Length - 1)
                    {
                        endLoops[l + 1] = new Solid3D.Loop(endSegments);
                    }
                }
                // Negative indices are resolved against the totals reached after this hole, since
                // this hole's last piece has just been appended.
                if (rail.IsClosed)
                {
                    for (int m = firstHoleFace; m < holeFaces.Count; m++)
                    {
                        Solid3D.Face[] faceArray = holeFaces[m];
                        Solid3D.CloseEdgeLoops(vertices.Count, edges.Count, ref edges, ref faceArray);
                    }
                }
            }
            // Uses the planes captured before and after the sweep. The end plane is read here,
            // after every piece has been processed, so it describes the profile at the rail end.
            if (addCaps)
            {
                Plane endPlane;
                profile.IsPlanar(planeTolerance, out endPlane);
                // The start cap is anchored at the first vertex with sense false. The end cap is
                // anchored at the profile's current start point with sense true, and both carry
                // the outer loop plus one loop per hole.
                Solid3D.Face startFace = new Solid3D.Face(new PlanarSurf((Point3D)((Point2D)vertices[0]).Clone(), startPlane.AxisZ, startPlane.AxisX, faces.Count), startLoops, false, null);
                faces.Add(startFace);
                Solid3D.Face endFace = new Solid3D.Face(new PlanarSurf((Point3D)((Point2D)profile.StartPoint).Clone(), endPlane.AxisZ, endPlane.AxisX, faces.Count + 1), endLoops, true, null);
                faces.Add(endFace);
            }          
            return new Solid3D(vertices.ToArray(), edges.ToArray(), faces.ToArray(), holeFaces.ToArray(), false, tolerance);
        }

        /// <summary>
        /// Builds one ring of faces for a single rail piece. The first piece of an open rail writes
        /// a start row and an end row of vertices, plus start, side and end edge blocks. Later
        /// pieces write only the end row and the side and end blocks, and refer to the previous
        /// piece's end edges through shifted offsets. The out arrays use local positions, while the
        /// indices stored inside edges and loops are global.
        /// </summary>
        private static void BuildSweepFaces(ICurve[] railCurves, ICurve profile, double tolerance, int vertexOffset, int edgeOffset, int railIndex, sweepMethodType sweepMethod, out Point3D[] vertices, out Solid3D.Edge[] edges, out Solid3D.Face[] faces, out Solid3D.OrientedEdge[] startSegments, out Solid3D.OrientedEdge[] endSegments)
        {
            int vertexIndex;
            Surface[] surfaces;
            int faceIndex;
            int curveIndex;
            int surfaceCount;
            Solid3D.OrientedEdge[][] loops;
            ICurve[] endCurves;
            bool closesOnStart;
            Point3D startPoint;
            Point3D lastPoint;
            int endVertexOffset;
            ICurve railCurve = railCurves[railIndex];
            // This is true only for piece 0 of a rail whose last end point equals its first start
            // point, meaning the ring must attach to edges that the last piece appends later.
            closesOnStart = (railCurves[railCurves.Length - 1].EndPoint.Equals(railCurves[0].StartPoint) && railIndex == 0);
            surfaces = profile.SweepAsSurface(railCurve, tolerance, sweepMethod);
            ICurve[] startCurves = new ICurve[surfaces.Length];
            endCurves = new ICurve[surfaces.Length];
            ICurve[] sideCurves = new ICurve[surfaces.Length];
            for (curveIndex = 0; curveIndex < surfaces.Length; curveIndex++)
            {
                // For arc or circle rails, the surfaces are reversed in U and the roles of the U
                // and V isocurves are swapped, so the start, end and side curves are taken along
                // the other parameter.
                if (railCurve is Arc || railCurve is Circle)
                {
                    surfaces[curveIndex].ReverseU();
                    startCurves[curveIndex] = surfaces[curveIndex].IsocurveV(surfaces[curveIndex].KnotVectorU.First());
                    endCurves[curveIndex] = surfaces[curveIndex].IsocurveV(surfaces[curveIndex].KnotVectorU.Last());
                    sideCurves[curveIndex] = surfaces[curveIndex].IsocurveU(surfaces[curveIndex].KnotVectorV.First());
                }
                else
                {
                    startCurves[curveIndex] = surfaces[curveIndex].IsocurveU(surfaces[curveIndex].KnotVectorV.First());
                    endCurves[curveIndex] = surfaces[curveIndex].IsocurveU(surfaces[curveIndex].KnotVectorV.Last());
                    sideCurves[curveIndex] = surfaces[curveIndex].IsocurveV(surfaces[curveIndex].KnotVectorU.First());
                }
            }
            int profileVertexCount;
            surfaceCount = surfaces.Length;
            // A closed profile has one vertex per surface. The first piece needs two vertex rows
            // and three edge blocks, and later pieces need one row and two blocks.
            if (profile.IsClosed)
            {
                profileVertexCount = surfaces.Length;
                vertices = new Solid3D.Vertex[profileVertexCount * ((railIndex > 0) ? 1 : 2)];
                edges = new Solid3D.Edge[profileVertexCount * ((railIndex > 0) ? 2 : 3)];
                loops = new Solid3D.OrientedEdge[profileVertexCount][];
                startSegments = new Solid3D.OrientedEdge[profileVertexCount];
                endSegments = new Solid3D.OrientedEdge[profileVertexCount];
                faces = new Solid3D.Face[profileVertexCount];
            }
            else
            {
                // An open profile has one extra vertex per row and one extra side edge. For 3
                // surfaces this gives 4 vertices per row, and 10 edges on the first piece or 7
                // later.
                profileVertexCount = surfaces.Length + 1;
                vertices = new Solid3D.Vertex[profileVertexCount * ((railIndex > 0) ? 1 : 2)];
                edges = new Solid3D.Edge[surfaces.Length * ((railIndex > 0) ? 2 : 3) + 1];
                loops = new Solid3D.OrientedEdge[surfaces.Length][];
                startSegments = new Solid3D.OrientedEdge[profileVertexCount];
                endSegments = new Solid3D.OrientedEdge[profileVertexCount];
                faces = new Solid3D.Face[surfaces.Length];
            }
            // Later pieces and the closing piece move the offsets back by one row and one block,
            // so their start side lands on the previous end row. For example, with 8 vertices
            // already present and 4 per row, vertexOffset becomes 4 and the new end row starts at
            // 8, where it will be appended.
            vertexOffset = ((railIndex > 0 | closesOnStart) ? (vertexOffset - profileVertexCount) : vertexOffset);
            edgeOffset = ((railIndex > 0 | closesOnStart) ? (edgeOffset - surfaceCount) : edgeOffset);
            for (vertexIndex = 0; vertexIndex < profileVertexCount; vertexIndex++)
            {
                int next;
                Point3D endPoint;
                ICurve lastSideCurve;
                Point3D lastEndPoint;
                int lastEndVertexOffset;
                if (profile.IsClosed || vertexIndex < profileVertexCount - 1)
                {
                    next = (vertexIndex + 1) % profileVertexCount;
                    endVertexOffset = vertexOffset + profileVertexCount;
                    // In later pieces of an open profile the side block holds surfaceCount + 1
                    // edges, so the end-row edges start one slot later.
                    int endEdgeIndex = vertexIndex + (profile.IsClosed ? 0 : 1);
                    // Only the first piece of a non-closing rail writes start vertices and start
                    // edges. Every other piece writes its end row at local slot vertexIndex.
                    if (railIndex == 0 && !closesOnStart)
                    {
                        startPoint = (Point3D)((Point2D)startCurves[vertexIndex].StartPoint).Clone();
                        vertices[vertexIndex] = new Solid3D.Vertex(startPoint.X, startPoint.Y, startPoint.Z);

                        startPoint = (Point3D)((Point2D)endCurves[vertexIndex].StartPoint).Clone();
                        vertices[profileVertexCount + vertexIndex] = new Solid3D.Vertex(startPoint.X, startPoint.Y, startPoint.Z);

                        edges[vertexIndex] = new Solid3D.Edge(startCurves[vertexIndex], vertexOffset + vertexIndex, vertexOffset + next);
                        edges[surfaceCount + vertexIndex] = new Solid3D.Edge(sideCurves[vertexIndex], vertexOffset + vertexIndex, endVertexOffset + vertexIndex);
                        edges[surfaceCount + profileVertexCount + vertexIndex] = new Solid3D.Edge(endCurves[vertexIndex], endVertexOffset + vertexIndex, endVertexOffset + next);
                    }
                    else
                    {                       
                        endPoint = (Point3D)((Point2D)endCurves[vertexIndex].StartPoint).Clone();
                        vertices[vertexIndex] = new Solid3D.Vertex(endPoint.X, endPoint.Y, endPoint.Z);
                        // The closing piece starts its side edges at vertexIndex -
                        // profileVertexCount, a negative index that CloseEdgeLoops later turns
                        // into the last piece's end row.
                        edges[vertexIndex] = new Solid3D.Edge(sideCurves[vertexIndex], vertexIndex + (closesOnStart ? -profileVertexCount : vertexOffset), endVertexOffset + vertexIndex);
                        edges[surfaceCount + endEdgeIndex] = new Solid3D.Edge(endCurves[vertexIndex], endVertexOffset + vertexIndex, endVertexOffset + next);
                    }
                }
                else
                {
                    // This branch handles the extra last vertex of an open profile. Its side edge
                    // is the far-side isocurve of the last surface, using the same U/V swap as
                    // above.
                    lastEndVertexOffset = vertexOffset + profileVertexCount;
                    if (railCurve is Arc || railCurve is Circle)
                    {
                        lastSideCurve = surfaces[surfaces.Length - 1].IsocurveU(surfaces[surfaces.Length - 1].KnotVectorV.Last());
                    }
                    else
                    {
                        lastSideCurve = surfaces[surfaces.Length - 1].IsocurveV(surfaces[surfaces.Length - 1].KnotVectorU.Last());
                    }
                                        
                    if (railIndex == 0 && !closesOnStart)
                    {
                        lastPoint = (Point3D)((Point2D)startCurves[vertexIndex - 1].EndPoint).Clone();
                        vertices[vertexIndex] = new Solid3D.Vertex(lastPoint.X, lastPoint.Y, lastPoint.Z);

                        lastPoint = (Point3D)((Point2D)endCurves[vertexIndex - 1].EndPoint).Clone();
                        vertices[profileVertexCount + vertexIndex] = new Solid3D.Vertex(lastPoint.X, lastPoint.Y, lastPoint.Z);

                        edges[surfaceCount + vertexIndex] = new Solid3D.Edge(lastSideCurve, vertexOffset + vertexIndex, lastEndVertexOffset + vertexIndex);
                    }
                    else
                    {                        
                        lastEndPoint = (Point3D)((Point2D)endCurves[vertexIndex - 1].EndPoint).Clone();
                        vertices[vertexIndex] = new Solid3D.Vertex(lastEndPoint.X, lastEndPoint.Y, lastEndPoint.Z);

                        edges[vertexIndex] = new Solid3D.Edge(lastSideCurve, vertexIndex + (closesOnStart ? -profileVertexCount : vertexOffset), lastEndVertexOffset + vertexIndex);
                    }
                }
            }
            // Every face gets four entries: start edge, next side edge, end edge reversed, own
            // side edge reversed. With the shifted edgeOffset, entry 0 is the previous piece's end
            // edge.
            for (faceIndex = 0; faceIndex < surfaceCount; faceIndex++)
            {
                loops[faceIndex] = new Solid3D.OrientedEdge[4];
                if (!closesOnStart)
                {
                    loops[faceIndex][0] = new Solid3D.OrientedEdge(edgeOffset + faceIndex, true);
                }
                else
                {
                    // On the closing piece, entry 0 counts back from the end of the edge list (for
                    // example -3 for face 0 of 3 surfaces), and CloseEdgeLoops adds the final edge
                    // count to it.
                    loops[faceIndex][0] = new Solid3D.OrientedEdge(faceIndex - surfaceCount, true);
                }
                // For a closed profile the modulus makes the last face use the first side edge.
                // For an open profile the index reaches the extra side edge instead.
                loops[faceIndex][1] = new Solid3D.OrientedEdge(edgeOffset + surfaceCount + (faceIndex + 1) % profileVertexCount, true);
                loops[faceIndex][2] = new Solid3D.OrientedEdge(edgeOffset + surfaceCount * 2 + faceIndex + (profile.IsClosed ? 0 : 1), false);
                loops[faceIndex][3] = new Solid3D.OrientedEdge(edgeOffset + surfaceCount + faceIndex, false);
                // The cap segments reuse this face's start and end edge indices with sense true,
                // whatever sense the face loop uses.
                startSegments[faceIndex] = new Solid3D.OrientedEdge(loops[faceIndex][0].CurveIndex, true);
                endSegments[faceIndex] = new Solid3D.OrientedEdge(loops[faceIndex][2].CurveIndex, true);
                RevolvedSurface revolvedSurface;
                AnalyticSurf analyticSurface;
                // A revolved surface is rebuilt as an analytic RevolvedSurf from its center, axis,
                // seam direction and generatrix. Every other surface type goes through
                // ToAnalyticSurf.
                if (surfaces[faceIndex] is RevolvedSurface)
                {
                    revolvedSurface = (RevolvedSurface)surfaces[faceIndex];
                    analyticSurface = new RevolvedSurf((Point3D)((Point2D)revolvedSurface.Center).Clone(), (Vector3D)((Point2D)revolvedSurface.Axis).Clone(), (Vector3D)((Point2D)revolvedSurface.SeamPlane.AxisX).Clone(), (ICurve) ((Entity) revolvedSurface.Generatrix).Clone(), 0);
                }
                else
                {
                    analyticSurface = surfaces[faceIndex].ToAnalyticSurf();
                }
                analyticSurface.Index = faceIndex;

                // Revolved faces get sense false and all other faces get sense true.
                bool sense = !(analyticSurface is RevolvedSurf);
                faces[faceIndex] = new Solid3D.Face(analyticSurface, new Solid3D.Loop[]
                {
                    new Solid3D.Loop(loops[faceIndex])
                }, sense, null);

            }
        }

        /// <summary>
        /// Adds the final totals to any negative vertex index on every edge, and to the first four
        /// segment indices of each face's first loop. For example, -4 with 20 vertices becomes 16.
        /// Each face must therefore have a first loop with at least four segments.
        /// </summary>
        private static void CloseEdgeLoops(int vertexCount, int edgeCount, ref List<Solid3D.Edge> edges, ref Solid3D.Face[] faces)
        {
            foreach (Solid3D.Edge item in edges)
            {
                if (item.StartPointIndex < 0)
                {
                    item.StartPointIndex = vertexCount + item.StartPointIndex;
                }
                if (item.EndPointIndex < 0)
                {
                    item.EndPointIndex = vertexCount + item.EndPointIndex;
                }
            }
            Solid3D.Face[] faceArray = faces;
            for (int i = 0; i < faceArray.Length; i++)
            {
                Solid3D.Face face = faceArray[i];
                // Only segments 0 to 3 of loop 0 are checked, which matches the four-entry loops
                // built by BuildSweepFaces.
                if (face.Loops[0].Segments[0].CurveIndex < 0)
                {
                    face.Loops[0].Segments[0].CurveIndex = edgeCount + face.Loops[0].Segments[0].CurveIndex;
                }
                if (face.Loops[0].Segments[1].CurveIndex < 0)
                {
                    face.Loops[0].Segments[1].CurveIndex = edgeCount + face.Loops[0].Segments[1].CurveIndex;
                }
                if (face.Loops[0].Segments[2].CurveIndex < 0)
                {
                    face.Loops[0].Segments[2].CurveIndex = edgeCount + face.Loops[0].Segments[2].CurveIndex;
                }
                if (face.Loops[0].Segments[3].CurveIndex < 0)
                {
                    face.Loops[0].Segments[3].CurveIndex = edgeCount + face.Loops[0].Segments[3].CurveIndex;
                }
            }
        }

        // Builds the vertices, edges and side faces of a curve extruded along a direction.
        private static void BuildExtrusionFaces(ICurve contour, Vector3D direction, int vertexOffset, int edgeOffset, bool flipped, out Point3D[] vertices, out Solid3D.Edge[] edges, out Solid3D.Face[] faces, out Solid3D.Loop startLoop, out Solid3D.Loop endLoop)
        {
            int pointCount, loopIndex, curveIndex, curveCount, vertexIndex;
            Point3D point;
            int faceIndex;
            ICurve[] curves;
            // Tolerance 0 is passed, so the contour is split into its pieces without any merging
            // by distance.
            UtilityEx.GetSegments(contour, 0d, false, out curves);
            curveCount = curves.Length;
            // A closed contour has one vertex per piece on each row and three edge blocks: bottom,
            // top and vertical. For example, a square of 4 lines gives 8 vertices and 12 edges
            // (0-3 bottom, 4-7 top, 8-11 vertical).
            if (contour.IsClosed)
            {
                pointCount = curves.Length;
                vertices = new Solid3D.Vertex[pointCount * 2];
                edges = new Solid3D.Edge[pointCount * 3];
                faces = new Solid3D.Face[pointCount];
            }
            else
            {
                // An open contour adds one vertex per row and one vertical edge, so 3 pieces give
                // 8 vertices and 3 * 4 - 2 = 10 edges.
                pointCount = curves.Length + 1;
                vertices = new Solid3D.Vertex[pointCount * 2];
                edges = new Solid3D.Edge[pointCount * 3 - 2];
                faces = new Solid3D.Face[pointCount - 1];
            }
            for (vertexIndex = 0; vertexIndex < pointCount; vertexIndex++)
            {             
                    // The last point of an open contour is the end of its last piece. Every other
                    // point is the start of its own piece.
                    if (contour.IsClosed || vertexIndex < pointCount - 1)
                    {
                        point = (Point3D) ((Point2D) curves[vertexIndex].StartPoint).Clone();
                    }
                    else
                    {
                        point = (Point3D) ((Point2D) curves[vertexIndex - 1].EndPoint).Clone();
                    }
                vertices[vertexIndex] = new Solid3D.Vertex(point.X, point.Y, point.Z);
                // The point is translated in place after the bottom vertex has been written, so
                // the same values shifted by direction become the matching top vertex.
                point.TransformBy(new Translation(direction));
                vertices[pointCount + vertexIndex] = new Solid3D.Vertex(point.X, point.Y, point.Z);
            }
            Solid3D.OrientedEdge[][] loops;
            int topOffset;
            Entity curve;
            int next;
            for (curveIndex = 0; curveIndex < curveCount; curveIndex++)
            {
                // The modulus closes the ring only when pointCount equals the number of pieces.
                // For an open contour it simply advances to the next point.
                next = (curveIndex + 1) % pointCount;
                topOffset = vertexOffset + pointCount;
                curve = (Entity) ((Entity) curves[curveIndex]).Clone();
                edges[curveIndex] = new Solid3D.Edge((ICurve) curve.Clone(), curveIndex + vertexOffset, vertexOffset + next);
                curve.TransformBy(new Translation(direction));
                edges[curveCount + curveIndex] = new Solid3D.Edge((ICurve) curve.Clone(), topOffset + curveIndex, topOffset + next);
                // Vertical edges are straight lines between matching bottom and top vertices.
                // Indices into the local vertices array have no offset, while the stored edge
                // endpoints carry vertexOffset.
                edges[curveCount * 2 + curveIndex] = new Solid3D.Edge(new Line((Point3D) ((Point2D) vertices[curveIndex]).Clone(), (Point3D) ((Point2D) vertices[curveIndex + pointCount]).Clone()), vertexOffset + curveIndex, topOffset + curveIndex);
            }
            if (!contour.IsClosed)
            {
                // The extra vertical edge of an open contour joins the last bottom vertex to the
                // last top vertex and fills the final slot.
                edges[edges.Length - 1] = new Solid3D.Edge(new Line((Point3D) ((Point2D) vertices[pointCount - 1]).Clone(), (Point3D) ((Point2D) vertices[pointCount * 2 - 1]).Clone()), vertexOffset + pointCount - 1, vertexOffset + pointCount * 2 - 1);
            }
            loops = new Solid3D.OrientedEdge[curveCount][];
            Solid3D.OrientedEdge[] startSegments = new Solid3D.OrientedEdge[curveCount];
            Solid3D.OrientedEdge[] endSegments = new Solid3D.OrientedEdge[curveCount];
            for (loopIndex = 0; loopIndex < curveCount; loopIndex++)
            {
                loops[loopIndex] = new Solid3D.OrientedEdge[4];
                // In the square example, face 3 uses bottom edge 3, vertical edge 8 (because the
                // next index wraps to 0), top edge 7 reversed and vertical edge 11 reversed.
                loops[loopIndex][0] = new Solid3D.OrientedEdge(edgeOffset + loopIndex, true);
                loops[loopIndex][1] = new Solid3D.OrientedEdge(edgeOffset + curveCount * 2 + (loopIndex + 1) % pointCount, true);               
                loops[loopIndex][2] = new Solid3D.OrientedEdge(edgeOffset + curveCount + loopIndex, false);
                loops[loopIndex][3] = new Solid3D.OrientedEdge(edgeOffset + curveCount * 2 + loopIndex, false);
                startSegments[loopIndex] = new Solid3D.OrientedEdge(edgeOffset + loopIndex, true);
                endSegments[loopIndex] = new Solid3D.OrientedEdge(edgeOffset + curveCount + loopIndex, true);
            }
            // The start loop follows flipped and the end loop follows !flipped, so the two caps
            // are oriented opposite to each other.
            startLoop = new Solid3D.Loop(startSegments, flipped);
            endLoop = new Solid3D.Loop(endSegments, !flipped);
            TabulatedSurf[] sideSurfaces = new TabulatedSurf[curveCount];
            for (faceIndex = 0; faceIndex < curveCount; faceIndex++)
            {
                // Each side face is the piece swept straight along direction, and its face and
                // loop sense both follow !flipped.
                sideSurfaces[faceIndex] = new TabulatedSurf((ICurve) ((Entity) curves[faceIndex]).Clone(), (Vector3D) ((Point2D) direction).Clone(), 0);
                faces[faceIndex] = new Solid3D.Face(sideSurfaces[faceIndex], new Solid3D.Loop[]
                {
                    new Solid3D.Loop(loops[faceIndex], !flipped)
                }, !flipped, null);
            }
        }

        /// <summary>
        /// Internal method to fix loop edge indexes.
        /// </summary>
        private static void CompactTopology(int vertexShift, int edgeShift, int vertexOffset, int edgeOffset, ref Point3D[] vertices, ref Solid3D.Edge[] edges, ref Solid3D.OrientedEdge[][] loops, ref Solid3D.Face[] faces, ref Solid3D.OrientedEdge[] capSegments)
        {
            // Removes null vertices, null edges and -1 loop entries, and renumbers every remaining
            // reference. It also drops faces whose loop ends up with exactly two segments that are
            // both Lines, since such a loop encloses no area. Faces beyond loops.Length, such as
            // caps, are kept without change.
            int index;
            int[] vertexMap = new int[vertices.Length];
            int[] edgeMap = new int[edges.Length];
            List<Solid3D.Edge> keptEdges = new List<Solid3D.Edge>(edges.Length);
            List<Point3D> keptVertices = new List<Point3D>(vertices.Length);
            Solid3D.OrientedEdge orientedEdge;
            List<Solid3D.OrientedEdge[]> keptLoops = new List<Solid3D.OrientedEdge[]>(loops.Length);
            List<Solid3D.Face> keptFaces = new List<Solid3D.Face>(faces.Length);
            index = 0;
            // A kept vertex maps to its new position. A null vertex maps to the slot vertexShift
            // positions earlier, so references to it fall onto the vertex that stands in for it.
            while (index < vertices.Length)
            {
                if (vertices[index] != (Point3D)null)
                {
                    keptVertices.Add(vertices[index]);
                    vertexMap[index] = vertexOffset + keptVertices.Count - 1;
                }
                else
                {
                    vertexMap[index] = vertexOffset + index - vertexShift;
                }
                index++;
            }
            index = 0;
            while (index < edges.Length)
            {
                if (edges[index] != null)
                {
                    // Edges whose start index is -1 are not kept and map edgeShift slots back.
                    // Null edges keep map value 0, so loops must mark them with -1 rather than
                    // point at them.
                    if (edges[index].StartPointIndex != -1)
                    {
                        edges[index].StartPointIndex = vertexMap[edges[index].StartPointIndex - vertexOffset];
                        edges[index].EndPointIndex = vertexMap[edges[index].EndPointIndex - vertexOffset];
                        keptEdges.Add(edges[index]);
                        edgeMap[index] = edgeOffset + keptEdges.Count - 1;
                    }
                    else
                    {
                        edgeMap[index] = edgeOffset + index - edgeShift;
                    }
                }
                index++;
            }
            index = 0;
            while (index < loops.Length)
            {
                List<Solid3D.OrientedEdge> segments = new List<Solid3D.OrientedEdge>();
                // Each of the four loop slots is copied only when it is not -1, and the copy keeps
                // its sense. Shorter loops are guarded by the length checks.
                if (loops[index][0].CurveIndex != -1)
                {
                    orientedEdge = new Solid3D.OrientedEdge(edgeMap[loops[index][0].CurveIndex - edgeOffset], loops[index][0].Sense);
                    segments.Add(orientedEdge);
                }
                if (loops[index].Length > 1 && loops[index][1].CurveIndex != -1)
                {
                    orientedEdge = new Solid3D.OrientedEdge(edgeMap[loops[index][1].CurveIndex - edgeOffset], loops[index][1].Sense);
                    segments.Add(orientedEdge);
                }
                if (loops[index].Length > 2 && loops[index][2].CurveIndex != -1)
                {
                    orientedEdge = new Solid3D.OrientedEdge(edgeMap[loops[index][2].CurveIndex - edgeOffset], loops[index][2].Sense);
                    segments.Add(orientedEdge);
                }
                if (loops[index].Length > 3 && loops[index][3].CurveIndex != -1)
                {
                    orientedEdge = new Solid3D.OrientedEdge(edgeMap[loops[index][3].CurveIndex - edgeOffset], loops[index][3].Sense);
                    segments.Add(orientedEdge);
                }
                // The cap array is remapped once per loop, which assumes it has at least as many
                // entries as there are loops.
                if (capSegments != null)
                {
                    capSegments[index].CurveIndex = edgeMap[capSegments[index].CurveIndex - edgeOffset];
                }
                // The face is dropped only when two segments remain and both are Lines. Loops with
                // zero, one, or three or more segments are always kept.
                if (segments.Count >= 3 || segments.Count < 2 || !(keptEdges[segments[0].CurveIndex].Curve is Line) || !(keptEdges[segments[1].CurveIndex].Curve is Line))
                {
                    keptLoops.Add(segments.ToArray());
                    faces[index].Loops = new Solid3D.Loop[]
                    {
                        new Solid3D.Loop(segments.ToArray(), faces[index].Loops[0].Sense)
                    };
                    keptFaces.Add(faces[index]);
                }
                index++;
            }
            // The index continues from the end of the loop pass, so faces with no matching loop
            // are appended in their original order.
            while (index < faces.Length)
            {
                keptFaces.Add(faces[index]);
                index++;
            }
            vertices = keptVertices.ToArray();
            edges = keptEdges.ToArray();
            loops = keptLoops.ToArray();
            faces = keptFaces.ToArray();
        }

        /// <summary>
        /// Clones every loop and adds, to each of its segment indices, the number of individual
        /// curves in curves[i]. For example, if curves[i] has 3 pieces, indices 0 to 3 become 3 to
        /// 6. curves must have at least as many entries as loops.
        /// </summary>
        private static void OffsetLoopIndices(Solid3D.Loop[] loops, List<ICurve> curves, out Solid3D.Loop[] result)
        {
            result = new Solid3D.Loop[loops.Length];
            for (int i = 0; i < loops.Length; i++)
            {
                result[i] = (Solid3D.Loop)loops[i].Clone();
                for (int j = 0; j < result[i].Segments.Length; j++)
                {
                    result[i].Segments[j].CurveIndex += curves[i].GetIndividualCurves().Length;
                }
            }
        }

		/// <summary>
		/// Gets or sets the tolerance used to rebuild the entity topology.
		/// Values not greater than 1e-9 are set to 1e-9.
		/// </summary>
        public double RebuildTolerance
        {
            get
            {
                return this.Tolerance;
            }
            set
            {
                if (value > 1E-09)
                {
                    this.Tolerance = value;
                }
                else
                {
                    this.Tolerance = 1E-09;
                }
            }
        }

        /// <summary>
        /// Split the Solid based on a plane.
        /// </summary>
        /// <param name="pln">Split plane.</param>
        /// <param name="left">Array of splitted Solids belonging to the negative side of the Plane.
        /// If the Plane does not split the entity null is returned.</param>
        /// <param name="right">Array of splitted Solids belonging to the positive side of the Plane.
        /// If the Plane does not split the entity null is returned.</param>
        /// <returns>True if the plane intersects the Solid.</returns>
        public bool SplitBy(Plane pln, out Solid3D[] left, out Solid3D[] right)
        {
            // Each cut runs on a fresh clone of this solid, so both sides are produced from the
            // same starting shape. The cut clone is listed first, followed by any extra pieces
            // from that cut.
            left = null;
            right = null;
            Solid3D[] pieces;
            Solid3D solid3D = (Solid3D)this.Clone();
            // The first cut passes false and supplies the left side.
            if (solid3D.CutBy(pln, out pieces, false))
            {
                List<Solid3D> leftList = new List<Solid3D>
                {
                    solid3D
                };
                leftList.AddRange(pieces);
                left = leftList.ToArray();
                solid3D = (Solid3D)this.Clone();
                List<Solid3D> rightList;
                // The second cut passes true and supplies the right side. If it fails after the
                // first cut succeeded, left stays filled, right stays null and the method returns
                // false.
                if (solid3D.CutBy(pln, out pieces, true))
                {
                    rightList = new List<Solid3D> { solid3D };
                    rightList.AddRange(pieces);
                    right = rightList.ToArray();
                    return true;
                }                
            }
            return false;
        }
    }
}
