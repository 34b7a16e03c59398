/*
 * Rebuilds and reorganizes the boundary topology of a Solid3D. BuildFaceLoops re-derives the loops
 * of one face after splitting: ClassifyFaceTrimming first splits the face's surface by child
 * curves, and each trimming contour is then matched back to oriented edges. SplitIntoShells
 * flood-fills faces through shared edges and emits one new solid per connected group, with compact
 * vertex and edge numbering. MergeFaces fuses the two parent faces of each edge passing
 * IsBoundaryEdge, then calls JoinEdgesAtVertices, and finally compacts the vertices, edgeArray and
 * faceArray that all these methods mutate in place. FindEnclosingCurve chooses the outer loop of a
 * merged face.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using devDept.Graphics;
using devDept.Geometry;

namespace devDept.Velsadex.Entities
{
    /// <summary>
    /// Defines a 3D solid by edges and faces.
    /// </summary>
    public partial class Solid3D : Entity, IFace, ISelectableEntity, IFaceSelectable
    {
        /// <summary>
        /// Produces one array of loops per surface that ClassifyFaceTrimming yields for face iFace,
        /// with each trimming contour becoming a Loop of oriented edges. Boolean-intersection
        /// curves map to edgesSplit entries, and other curves map to segments of the face's
        /// existing loops through their EdgeIndex. newSurfaces[i] is the surface whose loops are
        /// stored in the result at index i.
        /// </summary>
        internal Loop[][] BuildFaceLoops(int iFace, int unusedIndex, List<Edge> edgesNew, List<Edge> edgesSplit, Dictionary<int, List<int>> dBRepToEntity, Dictionary<int, int> dTrimmedSplit, Dictionary<int, int> newToSplit,
            List<Point3D> vNew, List<Face> fNew, Dictionary<int, List<ICurve>> dChildrenParent, out Surface[] newSurfaces, bool boolNewEdges)
        {
            OrientedEdge uneEdge;
            int k, l;
            int i, j, e;
            List<Surface> surfacesParam;
            Region aRegion;
            ICurve[] indCurve;
            List<OrientedEdge> oLoop;
            OrientedEdge[] sLoop;
            int firstCurveIndex;
            // Both outputs start empty, so a face without parametric surfaces returns empty arrays
            // with newSurfaces assigned.
            Loop[][] loopsStartPoint = new Loop[0][];
            newSurfaces = new Surface[0];

            bool foundEdge;
            int index;
            List<Loop> loopsContour;
            bool sense;
            int s;
            List<ICurve> fuckingCurves;
            // When iFace has no entry, the list stays null, and ClassifyFaceTrimming then reports
            // flag 1 without splitting.
            dChildrenParent.TryGetValue(iFace, out fuckingCurves);
            for (k = 0; k < Faces[iFace].Parametric.Length; k++)
            {
                double tol;
                try
                {
                    // A result of -1 means every child curve lay on the surface and at least one
                    // was projected. The face then yields no loops at all, discarding anything
                    // built for earlier k.
                    if (ClassifyFaceTrimming(Faces[iFace].Parametric[k], fuckingCurves, ref dTrimmedSplit, out tol, out surfacesParam) == -1)
                        return new Loop[0][];

                }
                catch (Exception exep)
                {
                    // Any failure during classification is rethrown as a VelsadexException whose
                    // message contains the parametric index k.
                    throw new VelsadexException(ResourceStrings.fiz(1484008580) + k + ResourceStrings.fiz(1484008624), exep.InnerException);
                }
                // Reassigned for each k, so after the loop the outputs describe the last
                // parametric surface that was classified.
                newSurfaces = surfacesParam.ToArray();
                loopsStartPoint = new Loop[surfacesParam.Count][]; // the first index goes from 0 to (number of FitSurfaces created - 1) - the second index is the index of the loop that starts in that point
                for (i = 0; i < surfacesParam.Count; i++)
                {
                    aRegion = surfacesParam[i].Trimming;
                    loopsContour = new List<Loop>(aRegion.ContourList.Count); // the first index goes from 0 to (number of contours - 1)
                    for (j = 0; j < aRegion.ContourList.Count; j++)
                    {
                        indCurve = aRegion.ContourList[j].GetIndividualCurves(); // for each contour it retrieves the curves

                        oLoop = new List<OrientedEdge>(indCurve.Length);
                        e = 0;
                        s = 0;

                        // Here s walks the trim curves and e walks the face loops searched for the
                        // current curve. A match advances s and resets e to 0, while a miss
                        // advances e to the next loop. A curve found in no loop ends the walk once
                        // e reaches Loops.Length, and the remaining curves of the contour get no
                        // edge. Example: with two loops and the curve in loop 1, the walk tries
                        // e=0, misses, tries e=1, matches, then moves to s+1 with e=0.
                        while (s < indCurve.Length && e < Faces[iFace].Loops.Length)
                        {
                            foundEdge = false;
                            sLoop = Faces[iFace].Loops[e].Segments;
                            // A direct cast, so every individual curve of a trimming contour must
                            // be a TrimCurve, otherwise an InvalidCastException escapes.
                            TrimCurve c = (TrimCurve)indCurve[s];
                            index = ((ICurve)c).EdgeIndex;
                            // A curve with no edge index is tolerated only when its 3D edge is no
                            // longer than Tolerance, which is treated as degenerate and skipped. A
                            // longer one aborts the rebuild.
                            if (((ICurve)c).EdgeIndex == -1)
                            {
                                if (c.Edge.Length() > Tolerance)
                                    throw new VelsadexException(ResourceStrings.fiz(1484008614));

                                s++;
                                e = 0;
                                continue;
                            }
                            if (c.FromBooleanIntersection)
                            {
                                // This curve comes from a boolean intersection -> must be added
                                firstCurveIndex = index;
                                // sense is true only when the curve starts at the split edge's
                                // start vertex within tol and the start tangents coincide. A curve
                                // running from that edge's end point therefore uses the edge
                                // reversed.
                                sense = Point3D.Distance(c.Edge.StartPoint, vNew[edgesSplit[firstCurveIndex].StartPointIndex]) < tol && Vector3D.AreCoincident(c.Edge.StartTangent, edgesSplit[firstCurveIndex].Curve.StartTangent);
                                OrientedEdge oEdge = new OrientedEdge(firstCurveIndex, sense);
                                foundEdge = true;
                                oLoop.Add(oEdge);
                                // Clearing the flag makes the same TrimCurve object take the
                                // face-loop lookup below if it is met again.
                                c.FromBooleanIntersection = false;
                            }
                            else
                            {
                                // Linear search of loop e for the segment whose CurveIndex equals
                                // the trim curve's edge index. Only the first match is used,
                                // because of the break below.
                                for (l = 0; l < sLoop.Length; l++)
                                {
                                    if (sLoop[l].CurveIndex == index)
                                    {
                                        uneEdge = sLoop[l];
                                        sLoop[l] = uneEdge;
                                        foundEdge = true;

                                        // Edges left Included or Untouched by the split and shared
                                        // by two faces require the neighbour face to be rebuilt as
                                        // well, through AddUnsplitFace.
                                        if (Edges[uneEdge.CurveIndex].SplitStatus == SplitEdgeStatus.Included || Edges[uneEdge.CurveIndex].SplitStatus == SplitEdgeStatus.Untouched)
                                        {
                                            // Must rebuild other side too
                                            if (Edges[uneEdge.CurveIndex].Parents.Length > 1)
                                            {
                                                // Picks whichever parent is not iFace. Example:
                                                // Parents {4, 7} with iFace 7 gives bIndex 4.
                                                int bIndex = Edges[uneEdge.CurveIndex].Parents[0] == iFace ? Edges[uneEdge.CurveIndex].Parents[1] : Edges[uneEdge.CurveIndex].Parents[0];
                                                try
                                                {
                                                    AddUnsplitFace(bIndex, fNew, dChildrenParent, true, vNew, newToSplit, edgesSplit, dTrimmedSplit, boolNewEdges);
                                                }
                                                catch (Exception exep)
                                                {
                                                    throw new VelsadexException(ResourceStrings.fiz(1484009268) + k + ResourceStrings.fiz(1484008624), exep.InnerException);
                                                }
                                            }

                                        }

                                        List<int> curves;
                                        // curves stays null when dBRepToEntity holds no entry for
                                        // this edge index.
                                        dBRepToEntity.TryGetValue(index, out curves);
                                        try
                                        {
                                            // When iys returns true, the contour's curve list is
                                            // fetched again. s keeps its value and is then an
                                            // index into the refreshed list.
                                            if (iys(uneEdge, index, edgesNew, edgesSplit, curves, dTrimmedSplit, vNew, newToSplit, surfacesParam[i], oLoop, j, s))
                                            {
                                                // Some curves were removed, so indCurve could have a different number of curves
                                                indCurve = aRegion.ContourList[j].GetIndividualCurves();
                                            }

                                        }
                                        catch (Exception exep)
                                        {
                                            throw new VelsadexException(ResourceStrings.fiz(1484009437) + k + ResourceStrings.fiz(1484110893), exep.InnerException);
                                        }
                                        break;
                                    }
                                }
                            }

                            if (foundEdge)
                            {
                                // We found the last curve -> go to the next one
                                s++;
                                e = 0;
                            }
                            else
                                e++;
                        }

                        // A contour in which no curve matched an edge adds no loop, so
                        // loopsContour can be shorter than ContourList.
                        if (oLoop.Count > 0)
                            loopsContour.Add(new Loop(oLoop.ToArray(), true));

                        loopsStartPoint[i] = loopsContour.ToArray();
                    }
                }
            }
            return loopsStartPoint;
        }

        /// <summary>
        /// Prepares the parametric data of aFitSurface and tests every child curve with
        /// data.jed.ContainsCurve. Returns -1 when all curves were contained and at least one was
        /// projected, and 1 when all were contained with no projection or when there are no
        /// children. Returns 0 when leftover curves were passed to data.jed.jcj, which must succeed
        /// or an exception is thrown. surfacesParam receives the resulting surfaces.
        /// </summary>
        private int ClassifyFaceTrimming(Surface aFitSurface, List<ICurve> childrenCurves, ref Dictionary<int, int> boolTrimmedSplit, out double tol, out List<Surface> surfacesParam)
        {
            Surface.ParametricSurfaceData data = default(Surface.ParametricSurfaceData);
            data.jec = aFitSurface;
            Surface.jcj(data.jec, out data.jee, out data.jef, out data.jed);
            // The tolerance scales with model size. Example: a box diagonal of 200 gives tol
            // 0.002, and the containment test below uses tol * Tolerance.
            tol = data.jed.GetBoxSize().Diagonal * 1E-5;
            surfacesParam = new List<Surface>();
            int flag = 0;
            int index;
            int i;

            List<ICurve> curves = new List<ICurve>();
            if (childrenCurves != null)
            {
                bool anyProjectionFound = false;
                for (i = 0; i < childrenCurves.Count; i++)
                {
                    bool projected;
                    if (data.jed.ContainsCurve(childrenCurves[i], tol * Tolerance, out projected, out index))
                    {
                        // A contained curve is recorded only when both ContainsCurve found an edge
                        // index and the child curve carries one. The matched edge is then marked
                        // NewEdge and Visited, and mapped to the child's EdgeIndex. On a duplicate
                        // index the first mapping is kept.
                        if (index != -1 && childrenCurves[i].EdgeIndex != -1)
                        {
                            edgeArray[index].SplitStatus = SplitEdgeStatus.NewEdge;
                            edgeArray[index].Visited = true;
                            if (!boolTrimmedSplit.ContainsKey(index))
                                boolTrimmedSplit.Add(index, childrenCurves[i].EdgeIndex);
                        }

                    }
                    else
                        curves.Add(childrenCurves[i]);
                    // anyProjectionFound accumulates over all child curves, including contained
                    // ones, so a single projection turns an all-contained result into -1.
                    if (projected)
                        anyProjectionFound = true;
                }

                if (curves.Count == 0)
                {
                    if (anyProjectionFound)
                        flag = -1;
                    else
                        flag = 1;
                }
                else if (!data.jed.jcj(curves, false, surfacesParam))
                    throw new VelsadexException(ResourceStrings.fiz(1484009451));
            }
            else
                flag = 1;

            // data.jed is appended after any surfaces produced by the split, so the list is never
            // empty and its last entry corresponds to data.jed.
            surfacesParam.Add(data.jed);
            // Each entry is replaced by a fresh clone of the fit surface combined with that entry
            // through Surface.jcj, so the returned list holds clones rather than aFitSurface
            // itself.
            for (int j = 0; j < surfacesParam.Count; j++)
            {
                var fas = (Surface)data.jec.Clone();
                Surface.jcj(fas, data.jee, data.jef, data.jeh, surfacesParam[j], data.jeg);
                surfacesParam[j] = fas;
            }

            return flag;
        }

        /// <summary>
        /// Partitions a solid into connected groups of faces, where two faces are connected when
        /// they share an edge. Each group becomes a new Solid3D with its own compact vertex and
        /// edge numbering and with attributes copied from aSolid. The do loop restarts from the
        /// first unvisited face until every face is visited.
        /// </summary>
        internal static Solid3D[] SplitIntoShells(Solid3D aSolid)
        {
            List<Solid3D> newSolids = new List<Solid3D>();

            bool[] visitedFaces = new bool[aSolid.Faces.Length];

            // Both maps send an index of aSolid to its index in the shell under construction,
            // where -1 means not yet copied.
            Dictionary<int, int> newEdgeDictionary = new Dictionary<int, int>(aSolid.Edges.Length);
            int[] newVertexDictionary = new int[aSolid.Vertices.Length];

            for (int i = 0; i < aSolid.Edges.Length; i++)
                newEdgeDictionary.Add(i, -1);

            for (int i = 0; i < newVertexDictionary.Length; i++)
                newVertexDictionary[i] = -1;

            int start = 0;
            do
            {
                List<Face> newFaces = new List<Face>(aSolid.Faces.Length);
                List<Edge> newEdges = new List<Edge>(aSolid.Edges.Length);
                List<Vertex> newVertices = new List<Vertex>(aSolid.Vertices.Length);
                List<int> stack = new List<int>(aSolid.Faces.Length);
                if (!visitedFaces[start])
                {
                    stack.Add(start);
                    visitedFaces[start] = true;

                    // stackIndex starts at 0 and the update keeps it at 0, so the list works as a
                    // FIFO queue. The front face is processed and removed at the end of the body,
                    // and newly reached faces are appended, giving a breadth-first visit that ends
                    // when the list is empty.
                    for (int stackIndex = 0; stackIndex < stack.Count; stackIndex = stackIndex > 0 ? stackIndex - 1 : 0)
                    {
                        Face aFace = (Face)aSolid.Faces[stack[stackIndex]].Clone();
                        // The Parametric array is cloned separately, so the new face gets its own
                        // array before edges are renumbered.
                        if (aSolid.Faces[stack[stackIndex]].Parametric != null)
                            aFace.Parametric = (Surface[])aSolid.Faces[stack[stackIndex]].Parametric.Clone();

                        for (int iLoop = 0; iLoop < aFace.Loops.Length; iLoop++)
                        {
                            Loop aLoop = aFace.Loops[iLoop];
                            for (int s = 0; s < aLoop.Segments.Length; s++)
                            {
                                OrientedEdge edge = aLoop.Segments[s];
                                // Still not added
                                if (newEdgeDictionary[edge.CurveIndex] == -1)
                                {
                                    newEdgeDictionary[edge.CurveIndex] = newEdges.Count;

                                    Edge aCurve = aSolid.Edges[edge.CurveIndex];
                                    if (newVertexDictionary[aCurve.StartPointIndex] == -1)
                                    {
                                        newVertexDictionary[aCurve.StartPointIndex] = newVertices.Count;
                                        newVertices.Add((Vertex)((Point2D)aSolid.Vertices[aCurve.StartPointIndex]).Clone());
                                    }
                                    if (newVertexDictionary[aCurve.EndPointIndex] == -1)
                                    {
                                        newVertexDictionary[aCurve.EndPointIndex] = newVertices.Count;
                                        newVertices.Add((Vertex)((Point2D)aSolid.Vertices[aCurve.EndPointIndex]).Clone());
                                    }

                                    Edge newEdge = (Edge)aCurve.Clone();
                                    newEdge.StartPointIndex = newVertexDictionary[aCurve.StartPointIndex];
                                    newEdge.EndPointIndex = newVertexDictionary[aCurve.EndPointIndex];

                                    newEdges.Add(newEdge);

                                    for (int p = 0; p < aCurve.Parents.Length; p++)
                                    {
                                        if (!visitedFaces[aCurve.Parents[p]])
                                        {
                                            stack.Add(aCurve.Parents[p]);
                                            visitedFaces[aCurve.Parents[p]] = true;
                                        }
                                    }
                                }

                                // Every segment is rewritten to the shell-local edge index while
                                // keeping its Sense.
                                aLoop.Segments[s] = new OrientedEdge(newEdgeDictionary[edge.CurveIndex], edge.Sense);
                            }
                        }
                        try
                        {
                            // Only faces with parametric surfaces get the whole old-to-new edge
                            // map applied through RenumberEdges.
                            if (aFace.Parametric != null)
                                aFace.RenumberEdges(newEdgeDictionary, aSolid.Tolerance);
                        }
                        catch (Exception exep)
                        {
                            throw new VelsadexException(ResourceStrings.fiz(1484009398), exep);
                        }
                        newFaces.Add(aFace);
                        stack.RemoveAt(stackIndex);
                    }
                }
                Point3D[] sortedVertices = newVertices.ToArray();
                Edge[] sortedEdges = newEdges.ToArray();
                Face[] sortedFaces = newFaces.ToArray();

                try
                {
                    // Topology is finalized on the shell's arrays before the solid is constructed,
                    // and any failure in either step is wrapped in a VelsadexException.
                    FinalizeTopology(sortedVertices, sortedEdges, sortedFaces, new Face[0][], true);
                    var solidToAdd = new Solid3D(sortedVertices, sortedEdges, sortedFaces, null, false, aSolid.RebuildTolerance);
                    solidToAdd.CopyAttributes(aSolid);
                    newSolids.Add(solidToAdd);
                }
                catch (Exception e)
                {
                    throw new VelsadexException(ResourceStrings.fiz(1484009036), e);
                }


                newFaces.Clear();
                newEdges.Clear();
                newVertices.Clear();
                // The next shell starts at the first unvisited face. If the last face is already
                // visited and none before it are unvisited, start becomes Faces.Length, which ends
                // the loop. Example: with six faces and faces 0 to 2 taken, start becomes 3.
                for (int i = 0; i < visitedFaces.Length; i++)
                {
                    // Still not added faces
                    if (!visitedFaces[i])
                    {
                        start = i;
                        break;
                    }
                    else if (i == visitedFaces.Length - 1)
                    {
                        start = aSolid.Faces.Length;
                        break;
                    }
                }
            }
            while (start < aSolid.Faces.Length && aSolid.Faces.Length > 1);

            return newSolids.ToArray();
        }

        /// <summary>
        /// Merges all co-planar faces of a B-rep if they are separated by co-planar edges.
        /// It accepts planar faces with holes.
        /// </summary>
        /// <returns>Returns the number of faces that have been merged (the final number of faces is this number subtracted from the starting number of faces)</returns>
        public int MergeFaces()
        {
            // Maps each deleted face to the face it was merged into, with -1 for faces never
            // deleted. Chains are followed later to repoint edge parents.
            var surfaceCorrespondence = new int[faceArray.Length];
            for (int i = 0; i < surfaceCorrespondence.Length; i++)
                surfaceCorrespondence[i] = -1;

            // Marks edges absorbed by merges, which are dropped during compaction. hasFused counts
            // them plus the edges removed by JoinEdgesAtVertices, and that total sizes the
            // compacted edge array.
            bool[] visitedEdge = new bool[edgeArray.Length];
            int hasFused = 0;
            int mergedFaces = 0;

            int surfDel;
            // Each unvisited edge for which IsBoundaryEdge holds seeds one merge of its two parent
            // faces. Parents[0] (surf1) survives and Parents[1] (surfDel) is deleted.
            for (int edgeIndex = 0; edgeIndex < edgeArray.Length; edgeIndex++)
            {
                Edge curve1 = edgeArray[edgeIndex];
                if (visitedEdge[edgeIndex] || !curve1.IsBoundaryEdge(faceArray))
                    continue;

                visitedEdge[edgeIndex] = true;
                hasFused++;

                // Mark vertices
                ((Vertex)this.vertices[curve1.StartPointIndex]).AddParent(edgeIndex);
                ((Vertex)this.vertices[curve1.EndPointIndex]).AddParent(edgeIndex);

                int surf1 = curve1.Parents[0];
                surfDel = curve1.Parents[1];
                var aSurf2 = faceArray[surf1];
                var aSurf1 = faceArray[surfDel];
                // If an earlier merge already deleted either parent, the edge is skipped but stays
                // marked visited and counted in hasFused.
                if (aSurf1 == null || aSurf2 == null)
                    continue;

                // State of a walk that alternates between the two faces. oLoop collects the merged
                // boundary, and start/endEdge hold the shared edge at which the walk crosses to
                // the other face. curve1Side/curve2Side tell which face is being walked, and
                // s1Start/s2Start are the open ends of oLoop. normalLoop/normalLoop2 count each
                // face's loops, splitLoop/splitLoop2 record the loop where a crossing was entered,
                // and lo/lo2 count consumed or skipped segments.
                List<Loop> loops = new List<Loop>(1);
                List<OrientedEdge> oLoop = new List<OrientedEdge>(aSurf2.Loops[0].Segments.Length); // the edges will be inserted in the order they have a point in common
                int endEdge = -1; // Start looping from the first edge
                int start = -1;
                bool curve1Side = true;
                bool curve2Side = false;
                int s1Start = -1, s2Start = -1;
                int normalLoop = 0, normalLoop2 = 0, lo = 0, lo2 = 0, splitLoop = -1, splitLoop2 = -1;
                do
                {
                    start = -1;
                    if (curve1Side || endEdge != -1)
                    {
                        for (int i = 0; i < aSurf2.Loops.Length; i++)
                        {
                            if (normalLoop <= i)
                                normalLoop++;
                            if (s1Start == s2Start)
                                oLoop.Clear();
                            OrientedEdge[] segments = aSurf2.Loops[i].Segments;
                            lo = 0;
                            for (int k = 0; k < segments.Length; k++)
                            {
                                OrientedEdge orient = segments[k];
                                // Consumed segments are overwritten with CurveIndex -1 so they are
                                // never taken twice. lo counts them, and once lo reaches the
                                // segment count the loop is no longer repeated.
                                if (orient.CurveIndex == -1)
                                    lo++;
                                else if (splitLoop != -1 && i != splitLoop)
                                {
                                    // Loops of surf1 other than the one where the crossing
                                    // happened are copied into oLoop and consumed.
                                    oLoop.Add(orient);
                                    segments[k].CurveIndex = -1;
                                }
                                else if (orient.CurveIndex == endEdge)
                                {
                                    // Meeting the shared edge on which the walk over surfDel
                                    // stopped means the walk is back on surf1. That edge is not
                                    // added to the boundary.
                                    endEdge = -1;
                                    splitLoop = i;
                                    curve1Side = true;
                                }
                                else if (curve1Side)
                                {
                                    if (!visitedEdge[orient.CurveIndex])
                                    {
                                        // If neither of the parents are in our list than, curve doesn't belong to this loop
                                        if (!edgeArray[orient.CurveIndex].ConnectsFaces(surf1, surfDel))
                                        {
                                            // An edge that does not connect surf1 and surfDel is
                                            // part of the merged boundary, so it is appended and
                                            // consumed.
                                            oLoop.Add(orient);
                                            segments[k].CurveIndex = -1;
                                            continue;
                                        }

                                        // A shared edge becomes a crossing only when oLoop already
                                        // has segments and the preceding segment is not an
                                        // absorbed shared edge. Otherwise it is skipped and
                                        // counted in lo.
                                        if ((k > 0 && segments[k - 1].CurveIndex != -1 && visitedEdge[segments[k - 1].CurveIndex]) || oLoop.Count == 0)
                                        {
                                            lo++;
                                            continue;
                                        }

                                        hasFused++;
                                        visitedEdge[orient.CurveIndex] = true;

                                        // Mark vertices
                                        ((Vertex)this.vertices[edgeArray[orient.CurveIndex].StartPointIndex]).AddParent(orient.CurveIndex);
                                        ((Vertex)this.vertices[edgeArray[orient.CurveIndex].EndPointIndex]).AddParent(orient.CurveIndex);

                                        // A newly absorbed shared edge is marked visited,
                                        // registered on its vertices, and handed to the surfDel
                                        // side as the point where that walk resumes.
                                        start = orient.CurveIndex;
                                        // Find first edge
                                        break;
                                    }

                                    // An already-absorbed shared edge can also serve as a
                                    // crossing, under the same ordering conditions.
                                    if (edgeArray[orient.CurveIndex].ConnectsFaces(surf1, surfDel))
                                    {
                                        // If neither of the parents are in our list than, curve doesn't belong to this shell
                                        if ((k > 0 && segments[k - 1].CurveIndex != -1 && visitedEdge[segments[k - 1].CurveIndex]) || oLoop.Count == 0)
                                        {
                                            lo++;
                                            continue;
                                        }
                                        start = orient.CurveIndex;
                                        break;
                                    }
                                }
                            }

                            if (oLoop.Count > 0)
                            {
                                // close loop?
                                var first = oLoop.First();
                                var last = oLoop.Last();
                                // Closure test comparing the first segment's start vertex with the
                                // last segment's end vertex, each taken against Sense. Example:
                                // first edge 5→8 with Sense true gives s1Start 5, and last edge
                                // 2→5 with Sense true gives s2Start 5. The loop is stored, and
                                // oLoop is cleared when the next loop is begun.
                                s1Start = first.Sense ? edgeArray[first.CurveIndex].StartPointIndex : edgeArray[first.CurveIndex].EndPointIndex;
                                s2Start = last.Sense ? edgeArray[last.CurveIndex].EndPointIndex : edgeArray[last.CurveIndex].StartPointIndex;
                                if (s1Start == s2Start)
                                {
                                    // We close the loop
                                    loops.Add(new Loop(oLoop.ToArray()));
                                }
                            }

                            // While still on the surf1 side with unconsumed segments left, i--
                            // repeats the same loop after a crossing returns.
                            if (curve1Side && lo < segments.Length)
                                i--;

                            if (start != -1)
                            {
                                curve2Side = false;
                                break;
                            }
                        }
                    }
                    // The walk moves to surfDel when a crossing was found, when it is already on
                    // that side, or when all of surf1's loops are counted but surfDel's are not.
                    if (start != -1 || curve2Side || normalLoop == aSurf2.Loops.Length && normalLoop2 < aSurf1.Loops.Length)
                    {
                        endEdge = -1;
                        for (int i = 0; i < aSurf1.Loops.Length; i++)
                        {
                            if (normalLoop2 <= i)
                                normalLoop2++;
                            if (s1Start == s2Start)
                                oLoop.Clear();
                            OrientedEdge[] segments = aSurf1.Loops[i].Segments;
                            lo2 = 0;
                            for (int j = 0; j < segments.Length; j++)
                            {
                                OrientedEdge orient = segments[j];
                                if (orient.CurveIndex == -1)
                                    lo2++;
                                else if (splitLoop2 != -1 && i != splitLoop2)
                                {
                                    oLoop.Add(orient);
                                    segments[j].CurveIndex = -1;
                                    // Segments moved from surfDel into the merged boundary have
                                    // their surfDel parent replaced by surf1. When Parents[0] is
                                    // not surfDel, Parents[1] is assumed to be.
                                    if (edgeArray[orient.CurveIndex].Parents[0] == surfDel)
                                        edgeArray[orient.CurveIndex].Parents[0] = surf1;
                                    else
                                        edgeArray[orient.CurveIndex].Parents[1] = surf1;
                                }
                                else if (orient.CurveIndex == start)
                                {
                                    start = -1;
                                    splitLoop2 = i;
                                    curve2Side = true;
                                }
                                else if (curve2Side)
                                {
                                    if (!visitedEdge[orient.CurveIndex])
                                    {
                                        // If neither of the parents are in our list than, curve doesn't belong to this shell
                                        if (!edgeArray[orient.CurveIndex].ConnectsFaces(surf1, surfDel))
                                        {
                                            oLoop.Add(orient);
                                            segments[j].CurveIndex = -1;
                                            if (edgeArray[orient.CurveIndex].Parents[0] == surfDel)
                                                edgeArray[orient.CurveIndex].Parents[0] = surf1;
                                            else
                                                edgeArray[orient.CurveIndex].Parents[1] = surf1;
                                            continue;
                                        }

                                        if ((j > 0 && segments[j - 1].CurveIndex != -1 && visitedEdge[segments[j - 1].CurveIndex]) || oLoop.Count == 0)
                                        {
                                            lo2++;
                                            continue;
                                        }

                                        hasFused++;
                                        visitedEdge[orient.CurveIndex] = true;

                                        // Mark vertices
                                        ((Vertex)this.vertices[edgeArray[orient.CurveIndex].StartPointIndex]).AddParent(orient.CurveIndex);
                                        ((Vertex)this.vertices[edgeArray[orient.CurveIndex].EndPointIndex]).AddParent(orient.CurveIndex);

                                        endEdge = orient.CurveIndex;
                                        break;
                                    }

                                    if (edgeArray[orient.CurveIndex].ConnectsFaces(surf1, surfDel))
                                    {
                                        if ((j > 0 && segments[j - 1].CurveIndex != -1 && visitedEdge[segments[j - 1].CurveIndex]) || oLoop.Count == 0)
                                        {
                                            lo2++;
                                            continue;
                                        }
                                        endEdge = orient.CurveIndex;
                                        break;
                                    }
                                }
                            }

                            if (oLoop.Count > 0)
                            {
                                var first = oLoop.First();
                                var last = oLoop.Last();
                                s1Start = first.Sense ? edgeArray[first.CurveIndex].StartPointIndex : edgeArray[first.CurveIndex].EndPointIndex;
                                s2Start = last.Sense ? edgeArray[last.CurveIndex].EndPointIndex : edgeArray[last.CurveIndex].StartPointIndex;
                                if (s1Start == s2Start)
                                {
                                    // We close the loop
                                    loops.Add(new Loop(oLoop.ToArray()));
                                }
                            }

                            if (curve2Side && lo2 < segments.Length)
                                i--;
                            if (endEdge != -1)
                            {
                                curve1Side = false;
                                break;
                            }
                        }
                    }
                } while (s1Start != s2Start || oLoop.Count > 0 || loops.Count == 0 || normalLoop < aSurf2.Loops.Length || normalLoop2 < aSurf1.Loops.Length);

                // At this point we know each loop has been closed okay

                faceArray[surf1].Surface = new PlanarSurf(faceArray[surf1].plane.Origin, faceArray[surf1].plane.AxisZ, faceArray[surf1].plane.AxisX, surf1);
                // The surviving face gets a PlanarSurf built from its own plane, so the merged
                // geometry is taken to be that face's plane, with Sense reset to true.
                faceArray[surf1].Sense = true;
                faceArray[surf1].Loops = loops.ToArray();

                // With several loops, the outer loop found by FindEnclosingCurve goes to index 0
                // and the others keep their order after it. Example: loops [A, B, C] with
                // outerLoop 1 become [B, A, C].
                if (loops.Count > 1)
                {
                    // Must relocate external loop
                    FindEnclosingCurve(iys(faceArray[surf1], edgeArray), out int outerLoop, faceArray[surf1].plane, Tolerance * 10);

                    faceArray[surf1].Loops[0] = loops[outerLoop];
                    int t = 1;
                    for (int i = 0; i < loops.Count; i++)
                    {
                        if (i != outerLoop)
                        {
                            faceArray[surf1].Loops[t] = loops[i];
                            t++;
                        }
                    }
                }

                // The cached parametric surfaces and tessellation no longer match the merged
                // loops, so they are dropped. The deleted face slot is nulled and redirected to
                // surf1.
                faceArray[surf1].Parametric = null;
                faceArray[surf1].Tessellation = null;
                faceArray[surfDel] = null;
                mergedFaces++;
                surfaceCorrespondence[surfDel] = surf1;
            }

            // Without any merge the arrays are left as they are and 0 is returned.
            if (mergedFaces == 0)
                return 0;

            // Chains of edges meeting at vertices are joined here. The edges removed are added to
            // hasFused so the compacted edge array is sized correctly.
            hasFused += JoinEdgesAtVertices();


            List<Vertex> sortedVertices = new List<Vertex>(this.vertices.Length);

            int toRemove = 0;
            int vertCount;
            // Vertices with no parent edge are dropped, and each kept vertex shifts down by the
            // number dropped before it. Example: with vertices 0 to 4 and vertices 1 and 3
            // isolated, 2 becomes 1 and 4 becomes 2, and each parent edge is told through
            // ReplaceVertex.
            for (vertCount = 0; vertCount < this.vertices.Length; vertCount++)
            {
                Vertex aVertex = (Vertex)this.vertices[vertCount];
                if (aVertex.Parents == null || aVertex.Parents.Length == 0)
                {
                    // No edge in this vertex remains
                    // So, isolated vertex
                    toRemove++;
                    continue;
                }

                int newVertIndex = vertCount - toRemove;
                sortedVertices.Add(aVertex);
                foreach (int e in aVertex.Parents)
                {
                    if (edgeArray[e] != null)
                        edgeArray[e].ReplaceVertex(vertCount, newVertIndex);
                }
            }

            // The size assumes hasFused equals the number of edges skipped below, which are those
            // either visited or null.
            Edge[] sortedCurves = new Edge[edgeArray.Length - hasFused];

            int edgeCount, surfaceCount;
            var newIndicesEdgesDictionary = new Dictionary<int, int>();
            int curveToRemove = 0;
            // A kept edge's new index is its old index minus the edges dropped before it. The
            // old→new pair is passed to both end vertices through jbx and stored for the face
            // renumbering below.
            for (int ed = 0; ed < edgeArray.Length; ed++)
            {
                if (visitedEdge[ed] || edgeArray[ed] == null)
                    curveToRemove++;
                else
                {
                    edgeCount = ed - curveToRemove;
                    sortedCurves[edgeCount] = edgeArray[ed];

                    // Update vertex
                    sortedVertices[sortedCurves[edgeCount].StartPointIndex].jbx(ed, edgeCount);
                    sortedVertices[sortedCurves[edgeCount].EndPointIndex].jbx(ed, edgeCount);

                    newIndicesEdgesDictionary.Add(ed, edgeCount);

                    int s;
                    for (s = 0; s < sortedCurves[edgeCount].Parents.Length; s++)
                    {
                        // A parent pointing at a deleted face is followed through
                        // surfaceCorrespondence to a surviving face. Example: face 5 merged into 3
                        // and face 3 into 1 gives 5→3→1.
                        while (faceArray[sortedCurves[edgeCount].Parents[s]] == null)
                            sortedCurves[edgeCount].Parents[s] = surfaceCorrespondence[sortedCurves[edgeCount].Parents[s]];

                        int ib = edgeArray[ed].Parents[s];
                        faceArray[ib].RenumberEdges(ed, edgeCount);
                    }
                }
            }
            // Faces are compacted in order. When a face moves down, every edge in its loops
            // replaces the old face index with the new one, and then the face's edge indices are
            // renumbered through the map.
            Face[] sortedFaces = new Face[faceArray.Length - mergedFaces];

            surfaceCount = 0;
            for (surfDel = 0; surfDel < faceArray.Length; surfDel++)
                if (faceArray[surfDel] != null)
                {
                    sortedFaces[surfaceCount] = faceArray[surfDel];

                    if (surfaceCount != surfDel)
                    {
                        for (int j = 0; j < faceArray[surfDel].Loops.Length; j++)
                            for (int i = 0; i < faceArray[surfDel].Loops[j].Segments.Length; i++)
                                sortedCurves[faceArray[surfDel].Loops[j].Segments[i].CurveIndex].ReplaceParent(surfDel, surfaceCount);
                    }

                    sortedFaces[surfaceCount].RenumberEdges(newIndicesEdgesDictionary, Tolerance);
                    surfaceCount++;
                }
            // The compacted vertices, edges and faces replace the solid's arrays only after all
            // renumbering is done.
            this.vertices = sortedVertices.ToArray();
            edgeArray = sortedCurves;
            faceArray = sortedFaces;

            return mergedFaces;
        }

        /// <summary>
        /// For each vertex where HasParent holds, its first two parent edges are joined into edge1
        /// with rebuilt geometry, edge2 is nulled, and edge2→edge1 is recorded. Afterwards, faces
        /// bordering the surviving edges drop the nulled segments from their loops and lose their
        /// Parametric. Returns the number of edges nulled.
        /// </summary>
        private int JoinEdgesAtVertices()
        {
            int newEdgeCount = 0;
            int[] oldIndicesEdges = new int[edgeArray.Length];

            for (int i = 0; i < oldIndicesEdges.Length; i++)
                oldIndicesEdges[i] = -1;

            bool[] visitedVertex = new bool[this.vertices.Length];

            for (int i = 0; i < this.vertices.Length; i++)
            {
                Vertex aVert = (Vertex)this.vertices[i];
                if (aVert.HasParent(edgeArray, i))
                {
                    // We have a vertex with only two edges
                    int edge1 = aVert.Parents[0];
                    int edge2 = aVert.Parents[1];

                    // Get current index
                    while (edgeArray[edge1] == null)
                        edge1 = oldIndicesEdges[edge1];
                    while (edgeArray[edge2] == null)
                        edge2 = oldIndicesEdges[edge2];

                    Edge edge1Now = edgeArray[edge1];
                    Edge edge2Now = edgeArray[edge2];

                    // Clearing the parents makes MergeFaces' compaction drop this vertex as
                    // isolated.
                    aVert.Parents = null;

                    int a, b;
                    // The joined edge runs from b to a, keeping edge1's far end and taking edge2's
                    // far end in place of vertex i. Example: edge1 5→7, edge2 7→9 and i=7 give b=5
                    // and a=9, so edge1 becomes 5→9. The far vertex is updated through jbx with
                    // edge2 and edge1.
                    if (edge1Now.StartPointIndex == i)
                    {
                        b = edge2Now.StartPointIndex == i ? edge2Now.EndPointIndex : edge2Now.StartPointIndex;
                        a = edge1Now.EndPointIndex;

                        edge1Now.StartPointIndex = b;

                        // Add parents too
                        ((Vertex)this.vertices[b]).jbx(edge2, edge1);
                    }
                    else
                    {
                        b = edge1Now.StartPointIndex;
                        a = edge2Now.StartPointIndex == i ? edge2Now.EndPointIndex : edge2Now.StartPointIndex;

                        edge1Now.EndPointIndex = a;

                        // Add parents too
                        ((Vertex)this.vertices[a]).jbx(edge2, edge1);
                    }

                    ICurve c;
                    // Lines are rebuilt between the two vertices, and arcs and elliptical arcs are
                    // rebuilt on the same carrier between b and a. When b equals a, the two edges
                    // close the curve, so a full circle or ellipse is built, and an exception is
                    // thrown if its start point equals that vertex.
                    if (edge1Now.Curve is Line)
                        c = new Line((Point3D)((Point2D)this.vertices[b]).Clone(), (Point3D)((Point2D)this.vertices[a]).Clone());
                    else if (edge1Now.Curve is Arc)
                    {
                        if (b == a)
                        {
                            Circle circle = (Circle)edge1Now.Curve;
                            c = new Circle(circle.Plane, circle.Center, circle.Radius);
                            if (c.StartPoint.Equals(this.vertices[b]))
                                throw new VelsadexException(ResourceStrings.fiz(1484008986));
                        }
                        else
                        {
                            Arc d = (Arc)edge1Now.Curve;
                            c = new Arc(d.Plane, d.Center, d.Radius, (Point3D)((Point2D)this.vertices[b]).Clone(), (Point3D)((Point2D)this.vertices[a]).Clone(), false);
                        }

                    }
                    else if (edge1Now.Curve is EllipticalArc)
                    {
                        if (b == a)
                        {
                            Ellipse d = (Ellipse)edge1Now.Curve;
                            c = new Ellipse(d.Plane, d.Center, d.RadiusX, d.RadiusY);
                            if (c.StartPoint.Equals(this.vertices[b]))
                                throw new VelsadexException(ResourceStrings.fiz(1484008986));
                        }
                        else
                        {
                            EllipticalArc d = (EllipticalArc)edge1Now.Curve;
                            c = new EllipticalArc(d.Plane, d.Center, d.RadiusX, d.RadiusY, (Point3D)((Point2D)this.vertices[b]).Clone(), (Point3D)((Point2D)this.vertices[a]).Clone(), false);
                        }
                    }
                    else
                    {
                        // Other curves are cast to Curve and merged. They are sorted and oriented
                        // first unless the result is closed, and the merge is reversed when needed
                        // so that it starts at vertex b like the edge.
                        Curve curve1 = (Curve)edge1Now.Curve;
                        Curve curve2 = (Curve)edge2Now.Curve;

                        var curves = new List<ICurve> { curve1, curve2 };
                        if (b != a)
                            UtilityEx.SortAndOrient(curves);

                        c = Curve.Merge(curves[0], curves[1]);

                        if (!c.StartPoint.Equals(this.vertices[b]))
                            c.Reverse();
                    }

                    edge1Now.Curve = c;

                    edgeArray[edge2] = null;

                    newEdgeCount++;
                    oldIndicesEdges[edge2] = edge1;
                }
            }

            // The array is reused with one flag per edge, marking edges whose faces were already
            // cleaned.
            visitedVertex = new bool[edgeArray.Length];

            // Each redirected edge is followed to its surviving edge, with aux counting hops and
            // edges that were never redirected skipped. Every parent face of the survivor loses
            // its Parametric, and its loops drop nulled segments, iterating backwards so RemoveAt
            // does not shift unvisited items. The edges that remain are marked so that face is not
            // processed twice.
            for (int j = 0; j < edgeArray.Length; j++)
            {
                if (visitedVertex[j])
                    continue;

                int edge1 = j;
                int aux = 0;
                while (oldIndicesEdges[edge1] != -1)
                {
                    aux++;
                    visitedVertex[edge1] = true;
                    edge1 = oldIndicesEdges[edge1];
                }

                if (aux == 0)
                    continue;

                Edge aEdge = edgeArray[edge1];

                for (int i = 0; i < aEdge.Parents.Length; i++)
                {
                    Face visitedSurf = faceArray[aEdge.Parents[i]];

                    visitedSurf.Parametric = null;

                    for (int k = 0; k < visitedSurf.Loops.Length; k++)
                    {
                        var aux2 = visitedSurf.Loops[k].Segments.ToList();

                        for (int l = aux2.Count - 1; l >= 0; l--)
                        {
                            if (edgeArray[aux2[l].CurveIndex] == null)
                                aux2.RemoveAt(l);
                            else
                                visitedVertex[aux2[l].CurveIndex] = true;
                        }

                        visitedSurf.Loops[k].Segments = aux2.ToArray();
                    }
                }
            }

            return newEdgeCount;
        }

        /// <summary>
        /// Regenerates each curve at tolerance, which changes its Vertices, and projects them onto
        /// plane as a polygon. The first curve whose polygon contains the next curve's start point
        /// is reported, wrapping from the last curve to curve 0, and index stays -1 when none does.
        /// Example: with three curves, i=2 tests curves[0].StartPoint.
        /// </summary>
        internal static void FindEnclosingCurve(ICurve[] curves, out int index, Plane plane, double tolerance)
        {
            index = -1;
            var points = new Point2D[curves.Length][];

            for (int i = 0; i < curves.Length; i++)
            {
                Entity aux = (Entity)curves[i];
                aux.Regen(tolerance);
                points[i] = new Point2D[aux.Vertices.Length];

                for (int j = 0; j < aux.Vertices.Length; j++)
                    points[i][j] = plane.Project(aux.Vertices[j]);

                if (Utility.PointInPolygon(plane.Project(curves[(i + 1) % curves.Length].StartPoint), points[i]))
                {
                    index = i;
                    break;
                }
            }
        }
    }
}
