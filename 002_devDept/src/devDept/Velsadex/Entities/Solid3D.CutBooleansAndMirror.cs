/*
 * Cuts a solid with a plane or surface, splits it into the pieces on each side, and runs union,
 * intersection, difference and mirror operations on solids. The cutting overloads clone the
 * cutter, optionally reverse it, and pass it to CutWithSurface. That method intersects the cutter
 * with the solid's faces, collects new vertices, intersection edges and faces in three shared
 * lists, splits the crossed edges and faces, and adds faces trimmed from the cutter. The resulting
 * solid is split into shells; this solid takes the first shell and the others are returned as
 * leftovers. Boolean methods rebuild both operands before calling BooleanOperation, and Mirror
 * unites a mirrored clone with the original. TryBooleanOperation uses the coplanar face, edge and
 * vertex maps from MapCoplanarIndices to glue two solids that touch on opposite coplanar faces.
 */
using System;
using devDept.Geometry;
using System.Collections.Generic;
using System.Linq;

namespace devDept.Velsadex.Entities
{
    public partial class Solid3D : Entity, IFace, ISelectableEntity, IFaceSelectable
    {
        /// <summary>
        /// Cuts two separate clones of this solid, once keeping the side given by the surface as
        /// passed and once the reversed side, so this solid itself is not cut. Each output array
        /// holds the cut clone followed by its leftover shells. If the first cut fails, both
        /// outputs stay null; if only the second fails, left is filled, right stays null and false
        /// is returned.
        /// </summary>
        public bool SplitBy(Surface G, out Solid3D[] left, out Solid3D[] right)
        {
            // Both outputs start null so that a failed cut leaves nothing half-filled.
            left = right = null;

            Solid3D clonedBrd = (Solid3D)Clone();
            bool result = clonedBrd.CutBy(G, out Solid3D[] leftovers, false);

            if (result)
            {
                var splittedleft = new List<Solid3D> { clonedBrd };
                splittedleft.AddRange(leftovers);
                left = splittedleft.ToArray();

                var clonedBrd2 = (Solid3D)Clone();
                // The second clone is cut with flip set, which reverses the surface and keeps the
                // opposite side.
                result = clonedBrd2.CutBy(G, out leftovers, true);

                if (result)
                {
                    var splittedRight = new List<Solid3D> { clonedBrd2 };
                    splittedRight.AddRange(leftovers);
                    right = splittedRight.ToArray();
                }
            }

            return result;
        }

        public bool CutBy(Plane pln, bool flip = false)
        {
            // Same cut with the leftover shells discarded, so only the piece this solid becomes is
            // kept.
            return CutBy(pln, out _, flip);
        }

        public bool CutBy(Plane pln, out Solid3D[] leftOvers, bool flip = false)
        {
            Solid3D solid = this;
            // The plane is cloned so that flipping it does not change the caller's plane.
            Plane plane = (Plane)pln.Clone();
            if (flip) { plane.Flip(); }

            bool boolOp = solid.CutWithSurface(plane, null, out leftOvers);

            if (boolOp)
            {
                // The regeneration mode is only changed on success, because a failed cut leaves no
                // new geometry to recompile.
                RegenMode = regenType.RegenAndCompile;
            }

            return boolOp;
        }

        public bool CutBy(Surface surface, bool flip = false)
        {
            return CutBy(surface, out _, flip);
        }

        public bool CutBy(Surface surface, out Solid3D[] leftOvers, bool flip = false)
        {
            Solid3D solid = this;
            // Cloned so that ReverseU does not change the caller's surface; reversing the u
            // direction reverses the surface normal and so selects the other side.
            Surface planarSurface = (Surface)surface.Clone();
            if (flip) { planarSurface.ReverseU(); }

            bool boolOp = solid.CutWithSurface(null, planarSurface, out leftOvers);

            if (boolOp)
            {
                RegenMode = regenType.RegenAndCompile;
            }

            return boolOp;
        }

        /// <summary>
        /// Intersects this solid with the cutting surface, or with a planar surface spanning the
        /// solid's bounding box when surfaceToIntersect is null. Returns false with empty leftovers
        /// if there are no intersection curves, if adding trimmed faces throws, if face loop
        /// building throws a VelsadexException, or if no point, edge or face was produced. On
        /// success this solid's edge, face and vertex arrays are replaced by the first shell of the
        /// result.
        /// </summary>
        internal bool CutWithSurface(Plane planeToIntersect, Surface surfaceToIntersect, out Solid3D[] leftOvers)
        {
            int i;

            var poi = new List<Point3D>(); // points of intersection
            var loi = new List<Edge>(); // lines of intersection
            var foi = new List<Face>(); // faces of intersection

            Point3D pt0 = null;
            Point3D pt1 = null;
            // The bounding box corners are cached in _lowestPoint and _highestPoint on the first
            // cut and reused by later cuts of this instance.
            if (_lowestPoint == null || _highestPoint == null)
            {
                GetBoundingBox(out pt0, out pt1);
                _lowestPoint = pt0;
                _highestPoint = pt1;
            }
            else 
            {
                pt0 = _lowestPoint;
                pt1 = _highestPoint;
            } 

            Surface surfToUse;
            if (surfaceToIntersect == null)
                surfToUse = Surface.CreatePlanarSurface(planeToIntersect, pt0, pt1);
            else
                surfToUse = surfaceToIntersect;

            // Tolerance scales with the smaller of the two diagonals; for a solid diagonal of 100,
            // a control box diagonal of 200 and a Tolerance of 0.01, it is 100 * 0.01 * 1e-5 =
            // 1e-5.
            var linearTolerance = Math.Min(new Size3D(pt0, pt1).Diagonal, surfToUse.ControlBoundingBox().Diagonal) * Tolerance * 1e-5;

            Surface.GetNormalizedSurfaces((Surface)surfToUse.Clone(), out _, out _, out Surface normalizedSurface);
            surfToUse = normalizedSurface;

            // The cutter's trimming curves are reset to EdgeIndex -1 before intersecting, because
            // AddTrimmedFaces treats -1 as a curve that has no edge yet.
            Rebuild(0, true);
            ClearBooleanMarks(surfToUse);
            AssignFacePlanes(surfToUse, ref planeToIntersect);
            // intersectionCurves and userTrims are read as parallel arrays: entry i of the first
            // lies on a face of this solid, found through its EdgeKey, and entry i of the second
            // is the matching curve on the cutter.
            IntersectSurface(surfaceToIntersect, planeToIntersect, false, out ICurve[] intersectionCurves, out ICurve[] userTrims);
            
            // initializing empty solid
            leftOvers = new Solid3D[] { };

            if (intersectionCurves == null || intersectionCurves.Length == 0)
            {
                return false;
            }

            // A working copy of the edge list; split pieces are appended after the original edges
            // so that the original indices stay valid.
            List<Edge> currentEdges = Edges.ToList();

            poi = new List<Point3D>();
            loi = new List<Edge>();
            foi = new List<Face>();

            // splitPoints maps an edge index to the indices in poi where it must be split, and
            // later to the indices of its pieces in currentEdges; faceCurves maps a face index to
            // the intersection curves that split it.
            var mergedVertices = new Dictionary<int, int>();
            var edgeMap = new Dictionary<int, int>();
            var splitPoints = new Dictionary<int, List<int>>();
            var faceCurves = new Dictionary<int, List<ICurve>>();

            List<TrimCurve> suitableUserCurvesToAdd = new List<TrimCurve>(userTrims.Length);

            for (i = 0; i < intersectionCurves.Length; i++)
            {
                // flag that controls if userTrim curve should be added to the result
                bool addUserTrims = true;

                // flag that controls if user curve is usable for intersecting
                bool curveCanBeUsedForIntersecting = true;

                TrimCurve userTrim = (TrimCurve)userTrims[i];
                TrimCurve joinCurve = (TrimCurve)intersectionCurves[i];

                // The face's parametric surface is normalized before it is used for the seam test
                // below.
                var surfD = Faces[joinCurve.EdgeKey.FaceIndex].Parametric[joinCurve.EdgeKey.LoopIndex];
                Surface.GetNormalizedSurfaces(surfD, out Surface surface3D, out Surface surfaceCP, out Surface normSurf);
                surfD = normSurf;

                bool IsClassicUserTrim = surfD.IsClassicTrim(intersectionCurves[i], linearTolerance, out bool IsInSeam, out int _);

                // When the cutter curve asks for a seam check, a classic trim curve whose seam
                // position disagrees with userTrim.OnSeam is excluded both from splitting the face
                // and from trimming the cutter.
                if (userTrim.CheckSeam)
                {
                    if (userTrim.OnSeam)
                    {
                        if (IsClassicUserTrim && !IsInSeam)
                        {
                            // aka do not add to Trimming and IsNotValid
                            curveCanBeUsedForIntersecting = false;
                            addUserTrims = false;
                        }
                    }
                    else
                    {
                        if (IsClassicUserTrim && IsInSeam)
                        {
                            // aka do not add to Trimming and IsNotValid
                            curveCanBeUsedForIntersecting = false;
                            addUserTrims = false;
                        }
                    }
                }

                ICurve edgeCurve = joinCurve.Edge;

                int startIndex = -1;
                int endIndex = -1;

                // Each end of the intersection curve is matched against the edges of its face; the
                // first edge that SplitEdgeAtVertex reports as touched gives the vertex index, and
                // the search stops there.
                Point3D p2D = edgeCurve.StartPoint;
                Point3D p2D2 = edgeCurve.EndPoint;

                Vertex v = new Vertex(p2D.X, p2D.Y, p2D.Z);
                foreach (Loop loop in faceArray[joinCurve.EdgeKey.FaceIndex].Loops)
                {
                    foreach (var segment in loop.Segments)
                    {
                        var edge0 = currentEdges[segment.CurveIndex];
                        SplitEdgeAtVertex(edge0, v, poi, splitPoints, segment.CurveIndex, mergedVertices, out startIndex, linearTolerance);
                        if (startIndex != -1) break;
                    }
                    if (startIndex != -1) break;
                }

                if (startIndex == -1)
                {
                    // No edge was touched, so the point is appended and its index is the list
                    // count before adding: with three points already in poi, the new index is 3.
                    startIndex = poi.Count;
                    poi.Add(v);
                }

                Vertex v2 = new Vertex(p2D2.X, p2D2.Y, p2D2.Z);
                foreach (Loop loop in faceArray[joinCurve.EdgeKey.FaceIndex].Loops)
                {
                    foreach (var segment in loop.Segments)
                    {
                        var edge0 = currentEdges[segment.CurveIndex];
                        SplitEdgeAtVertex(edge0, v2, poi, splitPoints, segment.CurveIndex, mergedVertices, out endIndex, linearTolerance);
                        if (endIndex != -1) break;
                    }
                    if (endIndex != -1) break;
                }

                if (endIndex == -1)
                {
                    endIndex = poi.Count;
                    poi.Add(v2);
                }

                Edge newEdge = new Edge(edgeCurve, startIndex, endIndex);

                // Both curves get the index the new edge would have in loi, which ties the face
                // loops and the cutter trimming to the same edge.
                int edgeIndex = loi.Count;

                joinCurve.FromBooleanIntersection = true;
                ((ICurve)joinCurve).EdgeIndex = edgeIndex;
                ((ICurve)userTrim).EdgeIndex = edgeIndex;

                int edgeCountBefore = loi.Count;

                AddLineOfIntersectionSafe(newEdge, loi, linearTolerance);

                // The cutter curve is queued only if the edge was really appended and the seam
                // test did not exclude it.
                if (edgeCountBefore < loi.Count && addUserTrims)
                {
                    suitableUserCurvesToAdd.Add(userTrim);
                }

                if (curveCanBeUsedForIntersecting)
                {
                    var faceIndex = joinCurve.EdgeKey.FaceIndex;
                    if (!faceCurves.ContainsKey(faceIndex)) { faceCurves.Add(faceIndex, new List<ICurve>()); }
                    faceCurves[faceIndex].Add(joinCurve);
                }
            }

            try
            {
                // Any exception while trimming the cutter ends the cut with false; this solid's
                // arrays are only assigned at the end, so they are not replaced here.
                if (suitableUserCurvesToAdd.Count > 0)
                    AddTrimmedFaces(surfToUse, suitableUserCurvesToAdd.ToArray(), linearTolerance, poi, loi, foi);
            }
            catch
            {
                return false;
            }

            // Each crossed edge is cloned and split at its recorded points, and its list of point
            // indices is replaced by the indices of the pieces: with 20 edges in currentEdges and
            // three pieces, the list becomes 20, 21, 22.
            foreach (int splitEdgeIndex in splitPoints.Keys)
            {
                var edge = (Edge)Edges[splitEdgeIndex].Clone();
                Edge[] pieces = SplitEdgeAtPoints(edge, poi, splitPoints[splitEdgeIndex]);
                splitPoints[splitEdgeIndex].Clear();

                for (int i1 = 0; i1 < pieces.Length; i1++)
                {
                    int newIndex = currentEdges.Count;
                    currentEdges.Add(pieces[i1]);
                    splitPoints[splitEdgeIndex].Add(newIndex);
                }
            }

            try
            {
                // Only faces with intersection curves are rebuilt here, and they are marked
                // visited.
                for (i = 0; i < Faces.Length; i++)
                {
                    if (faceCurves.ContainsKey(i))
                    {
                        Faces[i].Visited = true;

                        if (faceCurves[i].Count > 0)
                        {
                            // The returned loop groups and splitSurfaces are parallel: group ic
                            // becomes one new face with parametric surface ic.
                            Loop[][] splitLoopsArray = BuildFaceLoops(i, 0, currentEdges, loi, splitPoints, edgeMap, mergedVertices, poi, foi, faceCurves, out Surface[] splitSurfaces, false);

                            for (int ic = 0; ic < splitLoopsArray.Length; ic++)
                            {
                                Loop[] loops = splitLoopsArray[ic];
                                AnalyticSurf analyticSurf = (AnalyticSurf)Faces[i].Surface.Clone();
                                // The new face's analytic surface is a clone of the original
                                // face's surface, indexed by its position in foi.
                                analyticSurf.Index = foi.Count;
                                Plane pln;

                                if (Faces[i].plane != null)
                                    pln = (Plane)Faces[i].plane.Clone();
                                else
                                    pln = null;

                                var faceCreated = new Face(analyticSurf, loops, Faces[i].Sense);
                                faceCreated.Parametric = new Surface[] { splitSurfaces[ic] };
                                faceCreated.planeAlreadySet = Faces[i].planeAlreadySet;
                                faceCreated.plane = pln;

                                foi.Add(faceCreated);
                            }
                        }
                    }
                }
            }
            catch (VelsadexException)
            {
                return false;
            }

            // A new solid is built only if points, edges and faces were all produced; otherwise
            // the cut reports no intersection.
            if (poi.Count > 0 && loi.Count > 0 && foi.Count > 0)
            {
                var newSolid = new Solid3D(poi.ToArray(), loi.ToArray(), foi.ToArray(), null, false, 1e-3);

                Solid3D[] slr;
                // If splitting into shells throws, the whole new solid is used as the single
                // shell.
                try { slr = SplitIntoShells(newSolid); }
                catch { slr = new Solid3D[] { newSolid }; }

                // Preparing result
                edgeArray = slr[0].Edges;
                // This solid takes the first shell; with three shells, leftovers holds the other
                // two.
                faceArray = slr[0].Faces;
                vertices = slr[0].Vertices;
                RegenMode = regenType.RegenAndCompile;

                var asTryCatch = slr.ToList();
                asTryCatch.RemoveAt(0);
                leftOvers = asTryCatch.ToArray();

                // there is intersection
                return true;
            }

            return false;
        }

        /// <summary>
        /// Resets every trimming curve of the surface so that it carries no edge index and no
        /// boolean intersection flag.
        /// </summary>
        private void ClearBooleanMarks(Surface surface) // Sets indices of trimming curves to -1
        {
            for (int i = 0; i < surface.Trimming.ContourList.Count; i++)
            {
                var curves = surface.Trimming.ContourList[i].GetIndividualCurves();

                for (int j = 0; j < curves.Length; j++)
                {
                    curves[j].EdgeIndex = -1;
                    curves[j].FromBooleanIntersection = false;
                }
            }
        }

        /// <summary>
        /// Builds one face per trimmed piece of the cutting surface, plus the original remainder.
        /// Edges for gaps between intersection curves are created or reused, and edge senses are
        /// set. Throws VelsadexException when trimming yields nothing or a curve has no edge.
        /// </summary>
        private static void AddTrimmedFaces(Surface innerSurfaceToIntersect, ICurve[] newTrimmingCurves, double tolerance,
            List<Point3D> points, List<Edge> edges, List<Face> faces)
        {
            List<Surface> splitSurfaces = new List<Surface>();
            int i, j, k;

            Surface original = (Surface)innerSurfaceToIntersect.Clone();

            // ReorganizeTrimming puts the trimmed pieces into splitSurfaces; an exception is
            // thrown only when it fails and also produces no piece.
            if (!original.ReorganizeTrimming(newTrimmingCurves, true, splitSurfaces) && splitSurfaces.Count == 0)
                throw new VelsadexException(ResourceStrings.GetString(1484008568));

            // The reorganized original is added last, so it becomes the final face built below.
            splitSurfaces.Add(original);

            for (i = 0; i < splitSurfaces.Count; i++)
            {
                var trimming = splitSurfaces[i].Trimming;

                // Each trimming contour becomes one loop of the face.
                Loop[] LoopArray = new Loop[trimming.ContourList.Count];

                for (j = 0; j < trimming.ContourList.Count; j++)
                {
                    OrientedEdge[] segments;
                    if (trimming.ContourList[j] is CompositeCurve composite)
                    {
                        int count = composite.CurveList.Count;
                        segments = new OrientedEdge[count];

                        for (k = 0; k < count; k++)
                        {
                            var trimCurve = (TrimCurve)composite.CurveList[k];

                            int curveIndex = ((ICurve)trimCurve).EdgeIndex;

                            // Neighbours wrap around the contour: with four curves, curve 0 has
                            // previous 3 and next 1.
                            int previous = (k + count - 1) % count;
                            int next = (k + 1) % count;
                            int previousIndex = composite.CurveList[previous].EdgeIndex;
                            int nextIndex = composite.CurveList[next].EdgeIndex;

                            // A curve without an edge between two curves that have edges is a gap;
                            // its edge is built to run from where the previous edge is left to
                            // where the next edge is entered.
                            if (curveIndex == -1 && previousIndex != -1 && nextIndex != -1)
                            {
                                var match = new EdgeMatch();
                                Edge previousEdge = edges[previousIndex];
                                Edge nextEdge = edges[nextIndex];

                                // A neighbour runs the same way as its edge when its start point
                                // matches the edge's start vertex within tolerance and their start
                                // tangents coincide; the gap then starts at that edge's end
                                // vertex, otherwise at its start.
                                bool previousSameSense = Point3D.Distance(points[previousEdge.StartPointIndex], ((TrimCurve)composite.CurveList[previous]).Edge.StartPoint) < tolerance &&
                                    Vector3D.AreCoincident(((TrimCurve)composite.CurveList[previous]).Edge.StartTangent, previousEdge.Curve.StartTangent);
                                bool nextSameSense = Point3D.Distance(points[nextEdge.StartPointIndex], ((TrimCurve)composite.CurveList[next]).Edge.StartPoint) < tolerance &&
                                    Vector3D.AreCoincident(((TrimCurve)composite.CurveList[next]).Edge.StartTangent, nextEdge.Curve.StartTangent);

                                match.Edge2 = new Edge(trimCurve.Edge,
                                    previousSameSense ? previousEdge.EndPointIndex : previousEdge.StartPointIndex,
                                    nextSameSense ? nextEdge.StartPointIndex : nextEdge.EndPointIndex);

                                // An equal edge found by EdgeMatch in the list from index
                                // newTrimmingCurves.Length - 1 onward is reused; otherwise the gap
                                // edge is appended.
                                if ((curveIndex = edges.FindIndex(newTrimmingCurves.Length - 1, new Predicate<Edge>(match.IsMatch))) < 0)
                                {
                                    curveIndex = edges.Count;
                                    edges.Add(match.Edge2);
                                }
                            }
                            else if (((ICurve)trimCurve).EdgeIndex == -1)
                            {
                                // A curve without an edge that is not a gap between two edged
                                // neighbours cannot be placed in a loop.
                                throw new VelsadexException(ResourceStrings.GetString(1484008496));
                            }

                            ((ICurve)trimCurve).EdgeIndex = curveIndex;

                            // The segment runs forward along its edge when the curve starts at the
                            // edge's start vertex within tolerance and the start tangents
                            // coincide.
                            bool sense = Point3D.Distance(trimCurve.Edge.StartPoint, points[edges[curveIndex].StartPointIndex]) < tolerance &&
                                Vector3D.AreCoincident(trimCurve.Edge.StartTangent, edges[curveIndex].Curve.StartTangent);

                            segments[k] = new OrientedEdge(curveIndex, sense);
                        }
                    }
                    else
                    {
                        // A contour made of a single curve must already carry the index of its
                        // edge.
                        var trimCurve = (TrimCurve)trimming.ContourList[j];
                        int edgeIndex = ((ICurve)trimCurve).EdgeIndex;

                        bool sense = Point3D.Distance(trimCurve.Edge.StartPoint, points[edges[edgeIndex].StartPointIndex]) < tolerance &&
                            Vector3D.AreCoincident(trimCurve.Edge.StartTangent, edges[edgeIndex].Curve.StartTangent);

                        segments = new OrientedEdge[1];
                        segments[0] = new OrientedEdge(edgeIndex, sense);
                    }

                    LoopArray[j] = new Loop(segments, true);
                }

                // Every face takes its analytic surface from the original cutter, while its
                // parametric surface is its own trimmed piece; each face is added with sense true.
                AnalyticSurf analyticSurf = original.ToAnalyticSurf();
                analyticSurf.Index = faces.Count;

                var face = new Face(analyticSurf, LoopArray, true);
                face.Parametric = new Surface[] { splitSurfaces[i] };

                faces.Add(face);
            }
        }

        public static Solid3D[] Difference(Solid3D solidA, Solid3D solidB)
        {
            // The result may be null; only closed solids in it have their faces merged.
            Solid3D[] result = ApplyBooleanOperation(solidA, solidB, booleanOperationType.Difference);

            if (result != null)
            {
                for (int i = 0; i < result.Length; i++)
                {
                    if (result[i].IsClosed)
                        result[i].MergeFaces();
                }
            }

            return result;
        }

        public static Solid3D[] Intersection(Solid3D solidA, Solid3D solidB)
        {
            // Unlike Union and Difference, no faces are merged in the result.
            return ApplyBooleanOperation(solidA, solidB, booleanOperationType.Intersection);
        }

        public static Solid3D[] Union(Solid3D solidA, Solid3D solidB)
        {
            Solid3D[] result = ApplyBooleanOperation(solidA, solidB, booleanOperationType.Union);

            if (result != null)
            {
                for (int i = 0; i < result.Length; i++)
                {
                    if (result[i].IsClosed)
                        result[i].MergeFaces();
                }
            }

            return result;
        }

        /// <summary>
        /// The operands are used as given, not cloned, so both caller solids are rebuilt in place
        /// before BooleanOperation runs.
        /// </summary>
        internal static Solid3D[] ApplyBooleanOperation(Solid3D solidA, Solid3D solidB, booleanOperationType operation)
        {
            UtilityEx.IsDefinedAtRuntime();
            var solid1 = solidA;
            var solid2 = solidB;

            solid1.Rebuild(0, true);
            solid2.Rebuild(0, true);

            return BooleanOperation(solid1, solid2, operation, true);
        }

        /// <summary>
        /// Mirrors a clone of the solid across the plane of one of its faces and unites it with the
        /// original; the face surface must be exactly a PlanarSurf, so subclasses are rejected.
        /// </summary>
        public static Solid3D[] Mirror(int planarFaceIndex, Solid3D solid)
        {
            var surf = solid.Faces[planarFaceIndex].Surface;

            if (surf.GetType() != typeof(PlanarSurf)) throw new VelsadexException(ResourceStrings.GetString(1484008645));

            // Clones the solid
            Solid3D modifiedSolid = (Solid3D)solid.Clone();

            Mirror mirror = new Mirror(((PlanarSurf)surf).Plane);
            modifiedSolid.TransformBy(mirror);

            // Unites the solids
            return Union(solid, modifiedSolid);
        }

        /// <summary>
        /// Same as the index overload, but the planar face is passed directly and is not looked up
        /// in the solid.
        /// </summary>
        public static Solid3D[] Mirror(Face planarFace, Solid3D solid)
        {
            if (planarFace.Surface.GetType() != typeof(PlanarSurf)) throw new VelsadexException(ResourceStrings.GetString(1484008645));

            // Clones the solid
            Solid3D modifiedSolid = (Solid3D)solid.Clone();

            Mirror mirror = new Mirror(((PlanarSurf)planarFace.Surface).Plane);
            modifiedSolid.TransformBy(mirror);

            // Unites the solids
            return Union(solid, modifiedSolid);
        }

        /// <summary>
        /// Any plane is accepted here; the result is whatever Union returns for the solid and its
        /// mirrored clone.
        /// </summary>
        public static Solid3D[] Mirror(Plane mirrorPlane, Solid3D solid)
        {
            // Clones the solid
            Solid3D modifiedSolid = (Solid3D)solid.Clone();

            Mirror mirror = new Mirror(mirrorPlane);
            modifiedSolid.TransformBy(mirror);

            // Unites the solids
            return Union(solid, modifiedSolid);
        }

        /// <summary>
        /// Handles two solids that touch on opposite coplanar faces. Returns false with a null
        /// result when no face pair was matched. Otherwise difference yields a clone of solidA,
        /// intersection yields a null result, and union glues the solids into one by sharing the
        /// matched vertices and edges and dropping the matched faces.
        /// </summary>
        internal static bool TryBooleanOperation(Solid3D solidA, Solid3D solidB, booleanOperationType operation, out Solid3D[] result)
        {
            result = null;

            int index1, index2;

            Face newFace;

            Dictionary<int, int> edges;

            int i;

            var newFaces = new List<Face>(solidA.Faces.Length + solidB.Faces.Length);
            var newEdges = new List<Edge>(solidA.Edges.Length + solidB.Edges.Length);
            var newVertices = new List<Point3D>(solidA.Vertices.Length + solidB.Vertices.Length);

            int[] vertexIndices;
            bool sense;

            if (MapCoplanarIndices(solidA, solidB, out Dictionary<int, int> vertexMap, out Dictionary<int, int> edgeMap, out Dictionary<int, int> faceMap))
            {
                // Operations that should return only one solid
                if (operation == booleanOperationType.Difference)
                {
                    result = new Solid3D[] { (Solid3D)solidA.Clone() };
                    return true;
                }

                if (operation == booleanOperationType.Intersection)
                {
                    return true;
                }

                // operation == booleanOperationType.Union
                for (var j = 0; j < solidA.Vertices.Length; j++)
                {
                    var vertex = (Vertex)solidA.Vertices[j].Clone();
                    vertex.Parents = null;
                    newVertices.Add(vertex);
                }

                for (var j = 0; j < solidA.Edges.Length; j++)
                {
                    var edge = (Edge)solidA.Edges[j].Clone();
                    edge.Parents = null;
                    newEdges.Add(edge);
                }

                vertexIndices = new int[solidB.Vertices.Length];

                // Each vertex of solidB either reuses the index of its matched solidA vertex or is
                // appended: with eight vertices in solidA, the first unmatched one gets index 8.
                for (i = 0; i < solidB.Vertices.Length; i++)
                {
                    var vertex = (Vertex)solidB.Vertices[i].Clone();
                    vertex.Parents = null;

                    int vertexIndex = i;

                    if (vertexMap.ContainsKey(vertexIndex))
                    {
                        vertexIndex = vertexMap[i];
                    }
                    else
                    {
                        vertexIndex = newVertices.Count;
                        newVertices.Add(vertex);
                    }

                    vertexIndices[i] = vertexIndex;
                }

                // Maps each solidB edge index to its index in the new solid, either a matched
                // solidA edge or a newly appended copy.
                edges = new Dictionary<int, int>(solidB.Edges.Length);

                for (index1 = 0; index1 < solidB.Edges.Length; index1++)
                {
                    var edge = (Edge)solidB.Edges[index1].Clone();
                    edge.Parents = null;

                    int edgeIndex = index1;

                    if (edgeMap.ContainsKey(edgeIndex))
                    {
                        edgeIndex = edgeMap[index1];
                    }
                    else
                    {
                        edgeIndex = newEdges.Count;
                        newEdges.Add(edge);
                    }

                    edges.Add(index1, edgeIndex);

                    // Only appended edges are renumbered to the new vertex indices; matched edges
                    // reuse solidA's edge as it is.
                    if (!edgeMap.ContainsKey(index1))
                    {
                        edge.StartPointIndex = vertexIndices[edge.StartPointIndex];
                        edge.EndPointIndex = vertexIndices[edge.EndPointIndex];
                    }
                }

                for (index2 = 0; index2 < solidA.Faces.Length; index2++)
                {
                    // faceMap values are solidA face indices, so solidA faces matched to a solidB
                    // face are left out.
                    if (!faceMap.ContainsValue(index2)) // It has not a coplanar face in the other solid
                    {
                        newFace = (Face)solidA.Faces[index2].Clone();
                        CopyFaceParametrics(solidA.Faces[index2], newFace, false, null, solidA.RebuildTolerance);
                        newFaces.Add(newFace);
                    }
                }

                for (index2 = 0; index2 < solidB.Faces.Length; index2++)
                {
                    // faceMap keys are solidB face indices; the matched solidB faces are left out
                    // too.
                    if (!faceMap.ContainsKey(index2)) // It has not a coplanar face in the other solid
                    {
                        // It's an addition
                        newFace = (Face)solidB.Faces[index2].Clone();
                        CopyFaceParametrics(solidB.Faces[index2], newFace, false, edges, solidA.RebuildTolerance);

                        // Update face edges
                        for (var loopIndex = 0; loopIndex < newFace.Loops.Length; loopIndex++)
                        {
                            for (int segmentIndex = 0; segmentIndex < newFace.Loops[loopIndex].Segments.Length; segmentIndex++)
                            {
                                var segment = newFace.Loops[loopIndex].Segments[segmentIndex];

                                sense = segment.Sense;

                                // On a shared edge the segment sense is recomputed against
                                // solidA's edge: it is kept when the edges start at the same
                                // point, or for closed curves when their start tangents are
                                // parallel, and inverted otherwise.
                                if (edgeMap.ContainsKey(segment.CurveIndex))
                                {
                                    if (!solidB.Edges[segment.CurveIndex].Curve.IsClosed)
                                    {
                                        // The curve is a line, arc, polyline or b-spline
                                        sense = segment.Sense == (solidA.Edges[edges[segment.CurveIndex]].Curve.StartPoint == solidB.Edges[segment.CurveIndex].Curve.StartPoint);
                                    }
                                    else
                                    {
                                        // The curve is an ellipse or a full circle (that is always closed !)
                                        sense = segment.Sense == Vector3D.AreParallel(solidA.Edges[edges[segment.CurveIndex]].Curve.StartTangent, solidB.Edges[segment.CurveIndex].Curve.StartTangent);
                                    }
                                }

                                // Every segment is renumbered through the edge map, whether it
                                // points at a shared edge or at an appended copy.
                                newFace.Loops[loopIndex].Segments[segmentIndex] = new OrientedEdge(edges[segment.CurveIndex], sense);
                            }
                        }

                        newFaces.Add(newFace);
                    }
                }

                // The glued solid uses solidA's rebuild tolerance.
                Solid3D curSolid = new Solid3D(newVertices.ToArray(), newEdges.ToArray(), newFaces.ToArray(), null, false, solidA.RebuildTolerance);
                result = new Solid3D[] { curSolid };
                return true;
            }
            else
                return false;
        }

        private static void CopyFaceParametrics(Face source, Face target, bool reverse, Dictionary<int, int> edgeIndices, double tolerance)
        {
            // One parametric surface is cloned for each one in the source. When a map is given,
            // each clone's trimming curves take the new edge indices; the face's loops are
            // renumbered by the callers.
            target.Parametric = new Surface[source.Parametric.Length];
            for (int j = 0; j < source.Parametric.Length; j++)
            {
                target.Parametric[j] = (Surface)source.Parametric[j].Clone();
                // With reverse set, each cloned surface has its u direction reversed.
                if (reverse) target.Parametric[j].ReverseU();
                if (edgeIndices != null)
                    foreach (ICurve contour in target.Parametric[j].Trimming.ContourList)
                        foreach (ICurve trim in contour.GetIndividualCurves())
                            if (edgeIndices.TryGetValue(trim.EdgeIndex, out int newIndex)) trim.EdgeIndex = newIndex;
            }
        }

        /// <summary>
        /// Pairs each solidB face with the first solidA face it is flagged as oppositely coplanar
        /// with and whose edges MatchCoplanarEdges matches, filling faceMap from solidB to solidA
        /// indices. The vertex map is built from the matched edges, and each vertex keeps its first
        /// mapping. Returns true only if at least one face pair was found.
        /// </summary>
        internal static bool MapCoplanarIndices(Solid3D solidA, Solid3D solidB, out Dictionary<int, int> vertexMap, out Dictionary<int, int> edgeMap, out Dictionary<int, int> faceMap)
        {
            faceMap = new Dictionary<int, int>(capacity: solidA.Faces.Length);
            edgeMap = new Dictionary<int, int>(capacity: solidA.Edges.Length);
            vertexMap = new Dictionary<int, int>(capacity: solidA.Vertices.Length);

            int i;

            Edge edgeB;
            Face faceB;
            Edge edgeA;

            for (i = 0; i < solidB.Faces.Length; i++)
            {
                faceB = solidB.Faces[i];

                if (faceB.coplanarFacesOpposite != null)
                {
                    for (int j = 0; j < faceB.coplanarFacesOpposite.Count; j++)
                    {
                        if (faceB.coplanarFacesOpposite[j])
                        {
                            int faceIndexA = faceB.coplanarFacesIndices[j];

                            if (solidA.Faces[faceIndexA].MatchCoplanarEdges(faceB, solidA.Edges, solidB.Edges, solidA.RebuildTolerance, ref edgeMap))
                            {
                                // The break after this pairing keeps one solidA face per solidB
                                // face, so the same key is never added twice.
                                faceMap.Add(i, faceIndexA);

                                foreach (Loop loop in faceB.Loops)
                                {
                                    foreach (OrientedEdge segment in loop.Segments)
                                    {
                                        int edgeIndexA = edgeMap[segment.CurveIndex];

                                        edgeB = solidB.Edges[segment.CurveIndex];
                                        edgeA = solidA.Edges[edgeIndexA];

                                        // A closed edge has a single vertex, so only its start
                                        // point is mapped, unless an earlier edge or face mapped it.
                                        if (edgeB.Curve.IsClosed)
                                        {
                                            if (!vertexMap.ContainsKey(edgeB.StartPointIndex)) vertexMap.Add(edgeB.StartPointIndex, edgeA.StartPointIndex);
                                        }
                                        else
                                        {
                                            // When the start vertices are equal, start maps to
                                            // start and end to end; otherwise the ends are
                                            // crossed.
                                            if (solidA.Vertices[edgeA.StartPointIndex] == solidB.Vertices[edgeB.StartPointIndex]) // Same orientation
                                            {
                                                if (!vertexMap.ContainsKey(edgeB.StartPointIndex)) vertexMap.Add(edgeB.StartPointIndex, edgeA.StartPointIndex);
                                                if (!vertexMap.ContainsKey(edgeB.EndPointIndex)) vertexMap.Add(edgeB.EndPointIndex, edgeA.EndPointIndex);
                                            }
                                            else // Different orientation
                                            {
                                                if (!vertexMap.ContainsKey(edgeB.StartPointIndex)) vertexMap.Add(edgeB.StartPointIndex, edgeA.EndPointIndex);
                                                if (!vertexMap.ContainsKey(edgeB.EndPointIndex)) vertexMap.Add(edgeB.EndPointIndex, edgeA.StartPointIndex);
                                            }
                                        }
                                    }
                                }

                                break;
                            }
                        }
                    }
                }
            }

            // The edge and vertex maps are only meaningful when at least one face was paired.
            if (faceMap.Count == 0)
                return false;
            else
                return true;
        }
    }
}
