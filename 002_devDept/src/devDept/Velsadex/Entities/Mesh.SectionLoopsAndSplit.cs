/*
 * Builds ordered vertex chains from sorted edge records, and splits, cuts and reorients triangle
 * meshes. TraceLoop steps from record to record through triangles; it uses FindOppositeEdge,
 * FindAdjacentEdge and FindUnvisitedNeighbor to choose the next record, and a shared processed
 * array keeps any triangle from being entered twice. SplitBy clones the mesh and lets SubdivideBy
 * cut the edges that cross the plane. It then puts each triangle on one side by its centroid and
 * can separate each side into edge-connected pieces with SplitDisjoint, which floods over
 * shared-edge lists and rebuilds compact meshes through BuildSubMesh. FixNormals walks the same
 * shared-edge lists from triangle 0 and swaps vertices of neighbours whose winding agrees with the
 * current triangle.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;

using devDept.Geometry;
using devDept.Graphics;

namespace devDept.Velsadex.Entities
{
    public partial class Mesh
    {
        /// <summary>
        /// Starts at record tri[index] inside triangle baseIndex and appends one vertex per record
        /// reached, moving each time into the triangle on the far side of the record's edge. It
        /// returns null when baseIndex is negative or already processed, or when only the start
        /// vertex was collected. The processed array is shared with the recursive call and with the
        /// caller, so triangles consumed here are skipped by later traces.
        /// </summary>
        private static LinkedList<LoopVertex> TraceLoop(int index, int baseIndex, List<EdgeRecord> tri, bool[] processed, IComparer<EdgeRecord> comparer, EdgeComparer item, IList<IndexTriangle> triangles, IList<Point3D> vertices)
        {
            if (baseIndex < 0)
                return null;

            var lastTri = tri[index];
            LinkedList<LoopVertex> strip;

            // The start vertex is always the first node, so AddLoopVertexIfNew can read strip.Last
            // without an empty check.
            strip = new LinkedList<LoopVertex>();
            strip.AddLast(new LoopVertex(GetVertex(lastTri, vertices), lastTri.Edge));

            // This check comes after the strip is built; a triangle already used by an earlier
            // trace discards that strip.
            if (processed[baseIndex])
                return null;

            while (true)
            {
                if (baseIndex < 0)
                    break;
                // Marked before any branch, so neither the recursion nor FindUnvisitedNeighbor
                // picks this triangle again.
                processed[baseIndex] = true;
                if (lastTri.IsIsolated())
                {
                    #region Is Isolated

                    // A flagged isolated record was already emitted, so reaching it again ends the
                    // walk.
                    if (tri[index].Flagged)
                        break;

                    AddLoopVertexIfNew(strip, new LoopVertex((Point3D)((Point2D)vertices[lastTri.OtherVertex()]).Clone(), lastTri.Edge));
                    tri[index].Flagged = true;

                    // Mum and Dad are the triangles on either side of the edge; a negative value
                    // means there is no triangle on that side.
                    int left = lastTri.Edge.Mum;
                    int right = lastTri.Edge.Dad;

                    if (left >= 0)
                    {
                        processed[left] = true;
                        AddTriangleSegments(left, tri, comparer, triangles);
                    }

                    if (right >= 0)
                    {
                        processed[right] = true;
                        AddTriangleSegments(right, tri, comparer, triangles);
                    }

                    // Continues from the record's other vertex, taking an unflagged isolated
                    // record first and any unflagged record second; -1 means nothing is left at
                    // that vertex.
                    index = FindAdjacentEdge(tri, lastTri, item);

                    if (index < 0)
                        break;

                    lastTri = tri[index];

                    if (!lastTri.IsIsolated()) // if not isolated
                    {
                        #region Restart from isolated and join strips

                        AddLoopVertexIfNew(strip, new LoopVertex(GetVertex(lastTri, vertices), lastTri.Edge));
                        tri[index].Flagged = true;

                        LinkedList<LoopVertex> iso = null; // isolated strip

                        // The chain is restarted from the non-isolated record, first into its Mum
                        // triangle and then into Dad if Mum gives nothing (negative or already
                        // processed). The result is joined onto this strip and returned directly.
                        iso = TraceLoop(index, lastTri.Edge.Mum, tri, processed, comparer, item, triangles, vertices);

                        if (iso == null)
                            iso = TraceLoop(index, lastTri.Edge.Dad, tri, processed, comparer, item, triangles, vertices);

                        if (iso != null)
                        {
                            LinkedListNode<LoopVertex> curNode = iso.First;
                            while (curNode != null)
                            {
                                // Only vertices that differ from the current last one are
                                // appended, so the shared joining vertex is not doubled.
                                AddLoopVertexIfNew(strip, curNode.Value);
                                curNode = curNode.Next;
                            }
                        }

                        return strip;
                        #endregion
                    }
                    else
                    {
                        // Another isolated record follows; the loop repeats the isolated branch
                        // with Mum as the triangle to mark.
                        baseIndex = lastTri.Edge.Mum;
                        continue;
                    }

                    #endregion
                }

                // Looks for the record on one of the other two edges of triangle baseIndex; a
                // negative result means the chain can't go on.
                index = FindOppositeEdge(lastTri, baseIndex, tri, comparer, triangles, vertices);

                if (index < 0)
                    break;

                lastTri = tri[index];

                // Read before the flag is set below: a record that is already flagged means the
                // walk has come back to a visited edge, which closes the loop after its vertex is
                // added.
                bool reachNext = lastTri.Flagged;

                if (!lastTri.IsIsolated()) lastTri.Flagged = true;

                // The next triangle is whichever side of the new edge is not the one just crossed.
                // For example, with Mum 12, Dad 30 and baseIndex 12, the walk moves to 30.
                if (lastTri.Edge.Mum == baseIndex)
                    baseIndex = lastTri.Edge.Dad;
                else
                    baseIndex = lastTri.Edge.Mum;

                AddLoopVertexIfNew(strip, new LoopVertex(GetVertex(lastTri, vertices), lastTri.Edge));

                if (reachNext) break;

                if (!lastTri.IsIsolated())
                {
                    // When the record sits on a mesh vertex (StartVertex or EndVertex) and the far
                    // side is a boundary or already processed, the fan of records around that
                    // vertex is searched for a triangle not yet processed before the walk gives
                    // up.
                    if ((lastTri.Owner == EdgeKind.StartVertex || lastTri.Owner == EdgeKind.EndVertex) && // only type 1 and 2 triangles
                       ((baseIndex == -1 || processed[baseIndex]) && !FindUnvisitedNeighbor(tri, ref index, ref lastTri, ref baseIndex, processed, item, vertices)))
                        break;

                    // Stops at a boundary (-1) or at a triangle another step already consumed.
                    if (baseIndex == -1 || processed[baseIndex])
                        break;
                }
            }

            if (strip.Count == 1) return null;

            // When the first and last values compare equal, the last node gets its own clone
            // instead of the value it matched.
            if (strip.First.Value == strip.Last.Value)
                strip.Last.Value = (LoopVertex)strip.Last.Value.Clone();

            return strip;
        }
        /// <summary>
        /// Chooses the record's position by Owner. Intersection returns the stored Point itself,
        /// not a copy. StartVertex and Undefined clone vertices[Order], EndVertex clones the vertex
        /// at OtherVertex(), and any other kind throws.
        /// </summary>
        private static Point3D GetVertex(EdgeRecord tri, IList<Point3D> vertices)
        {
            switch (tri.Owner)
            {
                case EdgeKind.Intersection:
                    return tri.Point;
                case EdgeKind.StartVertex:
                    return (Point3D)((Point2D)vertices[tri.Order]).Clone();
                case EdgeKind.EndVertex:
                    return (Point3D)((Point2D)vertices[tri.OtherVertex()]).Clone();
                case EdgeKind.Undefined:
                    return (Point3D)((Point2D)vertices[tri.Order]).Clone();
                default:
                    throw new VelsadexException(ResourceStrings.GetString(1484010181));
            }
        }
        /// <summary>
        /// Finds, among all records whose Order is the same mesh vertex, one whose Mum or Dad
        /// triangle is not yet processed. On success it rewrites index, lastTri and baseIndex so
        /// TraceLoop continues from there. It returns false when no record for the vertex exists or
        /// every neighbour is processed.
        /// </summary>
        private static bool FindUnvisitedNeighbor(List<EdgeRecord> tri, ref int index, ref EdgeRecord lastTri, ref int baseIndex, bool[] processed, EdgeComparer item, IList<Point3D> vertices)
        {
            #region isolated search

            int left;
            int ptIdx;

            // For StartVertex the mesh vertex is Order and lastTri already belongs to its range.
            // For EndVertex the vertex is the other end, so a record keyed by it is found first by
            // binary search on Order, and tri must be sorted for that comparer.
            if (lastTri.Owner == EdgeKind.StartVertex)
                ptIdx = lastTri.Order;
            else
            {
                ptIdx = lastTri.OtherVertex();
                var test = new EdgeRecord();
                test.Order = ptIdx;
                index = tri.BinarySearch(test, item);
                if (index < 0) return false;
                lastTri = tri[index];
            }

            int lowerBound, upperBound;
            GetEdgeRange(tri, ptIdx, index, out lowerBound, out upperBound);

            for (int i = lowerBound; i < upperBound; i++)
            {
                EdgeRecord curTri = tri[i];
                left = curTri.Edge.Mum;
                // Mum is indexed without a sign check, so every record in the range must have a
                // non-negative Mum.
                if (!processed[left])
                {
                    lastTri = curTri;
                    index = i;
                    baseIndex = left;
                    return true;
                }
                left = curTri.Edge.Dad;
                // arr2[i].Left == -1 => BOUNDARY
                if (left >= 0 && !processed[left])
                {
                    lastTri = curTri;
                    index = i;
                    baseIndex = left;
                    return true;
                }
            }

            #endregion
            return false;
        }
        /// <summary>
        /// Returns the index of an unflagged record keyed by lastTri's other vertex, preferring
        /// isolated records. It returns -1 when the vertex has no records or all of them are
        /// flagged. The binary search lands on any one match, so GetEdgeRange widens it to the full
        /// run before scanning.
        /// </summary>
        private static int FindAdjacentEdge(List<EdgeRecord> tri, EdgeRecord lastTri, EdgeComparer item)
        {
            #region Isolated Search

            int i;

            var searchVoid = new EdgeRecord();
            searchVoid.Order = lastTri.OtherVertex();

            int index = tri.BinarySearch(searchVoid, item);

            if (index < 0) return -1;

            int min, max;

            GetEdgeRange(tri, searchVoid.Order, index, out min, out max);

            for (i = min; i < max; i++)
            {
                if (!tri[i].Flagged && tri[i].IsIsolated())
                    return i;
            }

            for (i = min; i < max; i++)
            {
                if (!tri[i].Flagged)
                    return i;
            }

            #endregion
            return -1;
        }

        /// <summary>
        /// Widens a hit from a binary search to the run of consecutive records with the same Order;
        /// min is inclusive and max exclusive. For example, with Orders [1,3,3,3,5], vertexSearch 3
        /// and index 2, min is 1 and max is 4. If arr[index] itself doesn't match, min is index+1
        /// and max is index, an empty range.
        /// </summary>
        private static void GetEdgeRange(List<EdgeRecord> arr, int vertexSearch, int index, out int min, out int max)
        {
            int i = index;
            for (; i >= 0; i--)
            {
                if (arr[i].Order != vertexSearch) break;
            }
            min = i + 1;

            i = index;
            for (; i < arr.Count; i++)
            {
                if (arr[i].Order != vertexSearch) break;
            }
            max = i;
        }

        /// <summary>
        /// Appends only when the vertex differs, by Point3D's != operator, from the current last
        /// one. The strip must be non-empty, because strip.Last is dereferenced.
        /// </summary>
        private static void AddLoopVertexIfNew(LinkedList<LoopVertex> strip, LoopVertex curTstrips)
        {
            if (strip.Last.Value.Vertex != curTstrips.Vertex)
                strip.AddLast(curTstrips);
        }
        /// <summary>
        /// Same rule as AddLoopVertexIfNew for a plain point chain; the strip must be non-empty.
        /// </summary>
        private static void AddPointIfNew(LinkedList<Point3D> strip, Point3D curTstrips)
        {
            if (strip.Last.Value != curTstrips)
                strip.AddLast(curTstrips);
        }
        /// <summary>
        /// Builds keys for the two edges of triangle baseIndex that are not tri's edge, each key
        /// holding the smaller vertex as Order. For a triangle {4,7,9}, entering on edge (4,7)
        /// gives minSearch (4,9) and maxSearch (7,9); entering on (7,9) gives (4,7) and (4,9). The
        /// first branch assumes tri.Order is the smallest vertex, and the second assumes tri's edge
        /// is (arr2[1], arr2[2]).
        /// </summary>
        private static int FindOppositeEdge(EdgeRecord tri, int baseIndex, List<EdgeRecord> arr, IComparer<EdgeRecord> comparer, IList<IndexTriangle> triangles, IList<Point3D> vertices)
        {
            List<int> arr2 = GetSortedVertexIndices(triangles[baseIndex]);

            var minSearch = new EdgeRecord();
            var maxSearch = new EdgeRecord();
            if (tri.Order == arr2[0])
            {
                minSearch.Order = tri.Order;
                if (arr2[1] != tri.OtherVertex())
                    minSearch.OtherVertex(arr2[1]);
                else
                    minSearch.OtherVertex(arr2[2]);

                maxSearch.Order = arr2[1];
                maxSearch.OtherVertex(arr2[2]);
            }
            else
            {
                minSearch.Order = arr2[0];
                minSearch.OtherVertex(tri.Order);

                maxSearch.Order = arr2[0];
                maxSearch.OtherVertex(tri.OtherVertex());
            }

            int index = arr.BinarySearch(minSearch, comparer);

            // A minSearch hit that is already flagged is treated as not found, so the maxSearch
            // record is tried instead.
            if (index >= 0 && arr[index].Flagged)
                index = -1;

            if (index < 0)
                index = arr.BinarySearch(maxSearch, comparer);
            else
            {
                // Both candidates exist. An already flagged maxSearch record leaves minSearch as
                // the answer. Otherwise maxSearch is flagged, and it is returned instead when the
                // minSearch record lies on the same point as tri, as when the path runs through a
                // mesh vertex shared by both records.
                int index2 = arr.BinarySearch(maxSearch, comparer);
                if (index2 >= 0)
                {
                    if (arr[index2].Flagged)
                        return index;
                    arr[index2].Flagged = true;
                    if (ArePointsEqual(GetVertex(tri, vertices), GetVertex(arr[index], vertices)))
                        return index2;
                }
            }
            return index;
        }
        private static bool ArePointsEqual(Point3D p1, Point3D p2)
        {
            // Points count as equal when they are less than 1e-12 apart in absolute units; the
            // tolerance does not scale with model size.
            return Vector3D.Subtract(p1, p2).Length < 1e-12;
        }
        /// <summary>
        /// Sorts the triangle's vertices to v0 &lt; v1 &lt; v2 and looks up its edges in the sorted
        /// edges list with keys (low, high). It reports at most two hits: after (0,1) it tries
        /// (0,2) and then (1,2); without (0,1) it tries (0,2) and then (1,2). A miss leaves the
        /// negative BinarySearch value, which is not necessarily -1. temp, temp2 and subA are
        /// scratch objects that get overwritten.
        /// </summary>
        private void FindTriangleEdges(IndexTriangle iTri, List<EdgeRecord> edges, EdgeKeyComparer gtyp, EdgeRecord temp, EdgeRecord temp2, List<int> subA, out int transitionIndex, out int transition2Index)
        {
            subA.Clear();
            subA.Add(iTri.V1);
            subA.Add(iTri.V2);
            subA.Add(iTri.V3);
            subA.Sort();
            var v0 = subA[0];
            var v1 = subA[1];
            var v2 = subA[2];

            temp.Order = v0; temp.OtherVertex(v1);
            transitionIndex = edges.BinarySearch(temp, gtyp);
            transition2Index = -1;

            if (transitionIndex >= 0)
            {
                #region found edge between 0->1 search edge 0->2

                temp2.Order = v0; temp2.OtherVertex(v2);
                transition2Index = edges.BinarySearch(temp2, gtyp);

                if (transition2Index < 0)																// edge 0->2 doesn't exist search for edge 1->2
                {
                    temp2.Order = v1; temp2.OtherVertex(v2);
                    transition2Index = edges.BinarySearch(temp2, gtyp);
                }
                #endregion
            }
            else
            {
                #region search edge 0->2

                temp.Order = v0; temp.OtherVertex(v2);
                transitionIndex = edges.BinarySearch(temp, gtyp);

                if (transitionIndex >= 0)
                {
                    temp2.Order = v1; temp2.OtherVertex(v2);
                    transition2Index = edges.BinarySearch(temp2, gtyp);
                }
                #endregion
            }
        }
        /// <summary>
        /// Splits the mesh into pieces that are connected through shared edges. Each pass floods
        /// from the first unvisited triangle, builds a compact Mesh from the triangles it reached
        /// and copies this mesh's attributes onto it. The loop starts at Triangles[0], so the mesh
        /// needs at least one triangle.
        /// </summary>
        public Mesh[] SplitDisjoint()
        {
            var visited = new bool[Triangles.Length];
            var trisList = new List<Mesh>();
            List<IndexTriangle> ts;
            List<IndexTriangle> list;
            LinkedList<SharedEdge>[] linkArray;
            devDept.Geometry.Utility.GetEdgesWithoutDuplicates(TriangleIndices, Vertices.Length, out linkArray);
            int iDif = 0;
            while (true)
            {
                ts = new List<IndexTriangle>(Triangles.Length);
                list = new List<IndexTriangle>(Triangles.Length);
                {
                    #region Curent selection
                    {
                        IndexTriangle iTri = Triangles[iDif];
                        if (!visited[iDif])
                        {
                            list.Add(iTri);
                            visited[iDif] = true;
                            // list works as a FIFO queue: each pass handles list[0], appends its
                            // unvisited neighbours, removes list[0] and resets i so the next pass
                            // reads index 0 again. Neighbours are marked visited when queued, so
                            // none is queued twice.
                            for (int i = 0; i < list.Count; i++)
                            {
                                #region outer loop
                                var curTri = list[i];
                                var vv1 = linkArray[curTri.V1];
                                var vv2 = linkArray[curTri.V2];
                                var vv3 = linkArray[curTri.V3];
                                ts.Add(curTri);

                                var indexes = CollectUnvisitedNeighbors(new[] { vv1, vv2, vv3 }, visited);
                                foreach (int index in indexes)
                                {
                                    list.Add(Triangles[index]);
                                    visited[index] = true;
                                }

                                list.RemoveAt(i);
                                i--;
                                #endregion
                            }
                        }
                    }
                    #endregion
                    var mesh = BuildSubMesh(ts);
                    mesh.CopyAttributes(this);
                    trisList.Add(mesh);
                    // Clearing is harmless here because BuildSubMesh copied the triangles into its
                    // own lists.
                    ts.Clear();
                    #region Index reset
                    {
                        // Sets iDif to the first unvisited triangle. When the last slot is reached
                        // and is visited, iDif becomes Triangles.Length, which ends the outer
                        // loop.
                        for (var i = 0; i < visited.Length; i++)
                        {
                            if (!visited[i])
                            {
                                iDif = i;
                                break;
                            }
                            if (i == (visited.Length - 1))
                            {
                                iDif = Triangles.Length;
                                break;
                            }
                        }
                    }

                    #endregion
                }
                if (iDif >= Triangles.Length) break;
            }

            return trisList.ToArray();
        }

        /// <summary>
        /// Gathers the distinct Mum and Dad triangle indices from the given shared-edge lists that
        /// are not yet marked in used. The HashSet drops duplicates, and marking is left to the
        /// caller.
        /// </summary>
        private IEnumerable CollectUnvisitedNeighbors(LinkedList<devDept.Geometry.SharedEdge>[] linkArray, bool[] used)
        {
            var trisList = (IEnumerable)new HashSet<int>();

            var edges = linkArray;
            foreach (var edgesList in edges)
            {
                var curNode = edgesList.First;

                while (curNode != null)
                {
                    if (!used[curNode.Value.Mum])
                        ((HashSet<int>)trisList).Add(curNode.Value.Mum);

                    // Dad is kept only when greater than zero, so a Dad of 0 is never collected
                    // from this side.
                    if (curNode.Value.Dad > 0 && !used[curNode.Value.Dad])
                        ((HashSet<int>)trisList).Add(curNode.Value.Dad);

                    curNode = curNode.Next;
                }
            }
            return trisList;
        }

        /// <summary>
        /// Makes neighbouring triangles agree in winding by a depth-first walk over shared edges
        /// from triangle 0, and returns how many triangles had V2 and V3 swapped. Triangles not
        /// connected to triangle 0 are not visited. Cached normals are dropped and a full regen is
        /// requested afterwards.
        /// </summary>
        public int FixNormals()
        {
            #region Global search

            var stackFace = new Stack<int>();
            var steps = new LinkedListNode<SharedEdge>[3];

            IndexTriangle currentTriangle, possibleTriangle, notFound;
            int p0, p1;
            LinkedList<SharedEdge>[] linkArray;
            devDept.Geometry.Utility.GetEdgesWithoutDuplicates(TriangleIndices, verticesArray.Length, out linkArray);

            bool[] liused = new bool[TriangleIndices.Length];

            int outs = 0;
            stackFace.Push(0);
            do
            {
                int curTr = stackFace.Pop();
                currentTriangle = TriangleIndices[curTr];
                liused[curTr] = true;

                // Each entry is the shared-edge node for one side of the current triangle, in
                // winding order V1→V2, V2→V3 and V3→V1.
                steps[0] = FindSharedEdgeNode(linkArray, currentTriangle.V1, currentTriangle.V2);
                steps[1] = FindSharedEdgeNode(linkArray, currentTriangle.V2, currentTriangle.V3);
                steps[2] = FindSharedEdgeNode(linkArray, currentTriangle.V3, currentTriangle.V1);

                for (int i = 0; i < 3; i++)
                {
                    if (steps[i] != null) // LinkedListNode<SharedEdge>
                    {
                        p0 = 0;
                        p1 = 0;
                        switch (i)
                        {
                            case 0: p0 = currentTriangle.V1; p1 = currentTriangle.V2; break;
                            case 1: p0 = currentTriangle.V2; p1 = currentTriangle.V3; break;
                            case 2: p0 = currentTriangle.V3; p1 = currentTriangle.V1; break;
                        }

                        int vv0, vv1;
                        if (!liused[steps[i].Value.Mum])
                        {
                            notFound = TriangleIndices[steps[i].Value.Mum];

                            GetOtherVertices(p0, p1, notFound, out vv0, out vv1);

                            // GetOtherVertices returns the neighbour's own directed version of the
                            // edge. Consistent neighbours run a shared edge in opposite
                            // directions, so the same direction (p0→p1) means the neighbour is
                            // flipped by swapping V2 and V3. For example, current 8→5 against
                            // neighbour 5→8 is left as is.
                            if (p0 == vv0 && p1 == vv1)//dir
                            {
                                var v = notFound.V3;
                                notFound.V3 = notFound.V2;
                                notFound.V2 = v;

                                outs++;
                            }

                            // Marked when pushed rather than when popped, so a triangle reachable
                            // over several edges is pushed and reoriented only once.
                            liused[steps[i].Value.Mum] = true;
                            stackFace.Push(steps[i].Value.Mum);
                        }

                        // Triangle 0 is the start and is already used, so skipping a Dad of 0
                        // loses no triangle in this walk.
                        if (steps[i].Value.Dad > 0 && !liused[steps[i].Value.Dad])
                        {
                            possibleTriangle = TriangleIndices[steps[i].Value.Dad];

                            GetOtherVertices(p0, p1, possibleTriangle, out vv0, out vv1);

                            if (p0 == vv0 && p1 == vv1)//dir
                            {
                                var v = possibleTriangle.V3;
                                possibleTriangle.V3 = possibleTriangle.V2;
                                possibleTriangle.V2 = v;

                                outs++;
                            }

                            liused[steps[i].Value.Dad] = true;
                            stackFace.Push(steps[i].Value.Dad);
                        }
                    }
                }
            } while (stackFace.Count > 0);
            #endregion

            CachedNormals = null;
            RegenMode = regenType.RegenAndCompile;

            return outs;
        }
        /// <summary>
        /// Returns, in the triangle's winding order, the side whose endpoints are vv0 and vv1. If
        /// V1 is one endpoint, the side is (V1,V2) when V2 is the other, or else (V3,V1); otherwise
        /// it is (V2,V3). For example, triangle (5,8,2) with edge 8,5 gives (5,8).
        /// </summary>
        private static void GetOtherVertices(int vv0, int vv1, IndexTriangle notFound, out int minVertex, out int maxVertex)
        {
            if (vv0 == notFound.V1 || vv1 == notFound.V1)
            {
                if (vv0 == notFound.V2 || (vv1 == notFound.V2 && notFound.V1 != notFound.V2))
                {
                    minVertex = notFound.V1;
                    maxVertex = notFound.V2;
                }
                else
                {
                    minVertex = notFound.V3;
                    maxVertex = notFound.V1;
                }
            }
            else
            {
                minVertex = notFound.V2;
                maxVertex = notFound.V3;
            }
        }

        /// <summary>
        /// Edges are looked up in the list of the smaller vertex, so the endpoints are ordered
        /// first. It returns null only when that list is empty. The walk has no end-of-list check
        /// and relies on (v1, v2) being present whenever the list is non-empty.
        /// </summary>
        private static LinkedListNode<SharedEdge> FindSharedEdgeNode(LinkedList<SharedEdge>[] inVal, int v1, int v2)
        {
            if (v1 > v2)
            {
                var temp = v1;
                v1 = v2; v2 = temp;
            }

            if (inVal[v1].Count > 0)
            {
                var curNode = inVal[v1].First;

                while (curNode.Value.V2 != v2)
                    curNode = curNode.Next;

                return curNode;
            }

            return null;
        }
        /// <summary>
        /// Rebuilds a standalone mesh from a subset of triangles. It numbers vertices in the order
        /// they are first met, with -1 meaning not yet copied, and copies each one once. For
        /// example, triangles (5,2,9) and (2,9,7) map 5→0, 2→1, 9→2 and 7→3.
        /// </summary>
        private Mesh BuildSubMesh(List<IndexTriangle> tStrips)
        {
            int vNum = 0;
            int vPoints = Vertices.Length;
            int[] verIndex = new int[vPoints];
            // Texture indices are remapped the same way only for RichPlain or RichSmooth meshes
            // that have texture coordinates.
            var bothHave = (Nature == natureType.RichPlain || Nature == natureType.RichSmooth) && TextureCoords != null;

            int txNum = 0;
            int[] txIndex = new int[0];
            List<PointF> texCoords = new List<PointF>();

            int txPoints = 0;

            List<Point3D> vertices = new List<Point3D>(vPoints / 2);
            List<IndexTriangle> tris = new List<IndexTriangle>(Triangles.Length / 2);

            for (int i = 0; i < verIndex.Length; i++)
                verIndex[i] = -1;

            if (bothHave)
            {
                txPoints = TextureCoords.Length;
                texCoords = new List<PointF>(txPoints / 2);
                txIndex = new int[txPoints];
                for (int i = 0; i < txIndex.Length; i++)
                    txIndex[i] = -1;
            }

            int v0;
            int v1;
            int v2;

            foreach (var cur in tStrips)
            {
                // Finding the actual vertices

                #region Setting up actual mesh
                if (verIndex[cur.V1] == -1)
                {
                    verIndex[cur.V1] = vNum;
                    v0 = vNum;
                    vertices.Add((Point3D)((Point2D)Vertices[cur.V1]).Clone());
                    vNum++;
                }
                else
                    v0 = verIndex[cur.V1];

                // Finding the actual vertices
                if (verIndex[cur.V2] == -1)
                {
                    verIndex[cur.V2] = vNum;
                    v1 = vNum;
                    vertices.Add((Point3D)((Point2D)Vertices[cur.V2]).Clone());
                    vNum++;
                }
                else
                    v1 = verIndex[cur.V2];

                // Finding the actual vertices
                if (verIndex[cur.V3] == -1)
                {
                    verIndex[cur.V3] = vNum;
                    v2 = vNum;
                    vertices.Add((Point3D)((Point2D)Vertices[cur.V3]).Clone());
                    vNum++;
                }
                else
                    v2 = verIndex[cur.V3];
                #endregion
                
                if (bothHave)
                {
                    int t0 = 0, t1 = 0, t2 = 0;
                    switch (Nature)
                    {
                        case natureType.RichPlain:
                            {
                                // The cast assumes a RichPlain mesh stores RichTriangle instances;
                                // T1..T3 index TextureCoords and get compacted like the vertices.
                                var cTri = (RichTriangle)cur;

                                if (txIndex[cTri.T1] == -1)
                                {
                                    txIndex[cTri.T1] = txNum;
                                    t0 = txNum;
                                    texCoords.Add(TextureCoords[cTri.T1]);
                                    txNum++;
                                }
                                else
                                    t0 = txIndex[cTri.T1];

                                if (txIndex[cTri.T2] == -1)
                                {
                                    txIndex[cTri.T2] = txNum;
                                    t1 = txNum;
                                    texCoords.Add(TextureCoords[cTri.T2]);
                                    txNum++;
                                }
                                else
                                    t1 = txIndex[cTri.T2];

                                if (txIndex[cTri.T3] == -1)
                                {
                                    txIndex[cTri.T3] = txNum;
                                    t2 = txNum;
                                    texCoords.Add(TextureCoords[cTri.T3]);
                                    txNum++;
                                }
                                else
                                    t2 = txIndex[cTri.T3];
                            }
                            break;
                        case natureType.RichSmooth:
                            {
                                // Same texture remapping as the RichPlain case, for
                                // RichSmoothTriangle instances.
                                var cTri = (RichSmoothTriangle)cur;

                                if (txIndex[cTri.T1] == -1)
                                {
                                    txIndex[cTri.T1] = txNum;
                                    t0 = txNum;
                                    texCoords.Add(TextureCoords[cTri.T1]);
                                    txNum++;
                                }
                                else
                                    t0 = txIndex[cTri.T1];

                                if (txIndex[cTri.T2] == -1)
                                {
                                    txIndex[cTri.T2] = txNum;
                                    t1 = txNum;
                                    texCoords.Add(TextureCoords[cTri.T2]);
                                    txNum++;
                                }
                                else
                                    t1 = txIndex[cTri.T2];

                                if (txIndex[cTri.T3] == -1)
                                {
                                    txIndex[cTri.T3] = txNum;
                                    t2 = txNum;
                                    texCoords.Add(TextureCoords[cTri.T3]);
                                    txNum++;
                                }
                                else
                                    t2 = txIndex[cTri.T3];
                            }
                            break;
                    }
                    AddTypedTriangle(this, v0, v1, v2, tris, t0, t1, t2, 0, 0, 0);
                }
                else
                    AddPlainTriangle(this, v0, v1, v2, tris);
            }

            var hd = new Mesh(vertices.ToArray(), tris);
            if (bothHave) hd.TextureCoords = texCoords.ToArray();
            return hd;
        }

        /// <summary>
        /// Splits with disjoint separation turned on.
        /// </summary>
        public booleanFailureType SplitBy(Plane plane, out Mesh[] splits)
        {
            return SplitBy(plane, true, out splits);
        }

        /// <summary>
        /// Cuts the mesh by the plane into the triangles on each side and returns them as new
        /// meshes. The original is left unchanged because the cut runs on a clone. NotIntersecting
        /// gives an empty array; otherwise the result is Success, with sides that have an Undefined
        /// MeshNature left out.
        /// </summary>
        public booleanFailureType SplitBy(Plane plane, bool splitDisjoint, out Mesh[] splits)
        {
            var splitsList = new List<Mesh>();

            // SubdivideBy does modify the tmesh. Clone the tmesh first...
            var tmesh2 = (Mesh)Clone();

            // After SubdivideBy, no triangle crosses the plane, so each triangle can go to one
            // side as a whole.
            if (tmesh2.SubdivideBy(plane) == booleanFailureType.NotIntersecting)
            {
                splits = new Mesh[0];
                return booleanFailureType.NotIntersecting;
            }

            // Classify each vertex of the mesh with respect to the cutting plane. Prepare the arrays needed for storing the triangles
            // in new meshes, in two separate arrays, for respectively negative and positive distances from the cutting plane.
            int length = tmesh2.verticesArray.Length;
            var posVertexList = new List<Point3D>(tmesh2.verticesArray.Length / 2);
            var posTriangleList = new List<IndexTriangle>(tmesh2.TriangleIndices.Length / 2);
            var negVertexList = new List<Point3D>(tmesh2.verticesArray.Length / 2);
            var negTriangleList = new List<IndexTriangle>(tmesh2.TriangleIndices.Length / 2);
            // Each side keeps its own old-to-new vertex map, with -1 meaning not yet added. A
            // vertex lying on the plane and used by both sides is copied into both lists.
            int[] posIndices = new int[length];
            int[] negIndices = new int[length];
            for (int i = 0; i < length; i++)
            {
                posIndices[i] = -1;
                negIndices[i] = -1;
            }

            Point3D[] triangleVertices = new Point3D[3];
            Point3D baricenter;

            int nextPositiveIndex = 0;
            int nextNegativeIndex = 0;

            foreach (IndexTriangle currTriangle in tmesh2.TriangleIndices)
            {
                triangleVertices[0] = tmesh2.verticesArray[currTriangle.V1];
                triangleVertices[1] = tmesh2.verticesArray[currTriangle.V2];
                triangleVertices[2] = tmesh2.verticesArray[currTriangle.V3];
                baricenter = ComputeCentroid(triangleVertices);
                // A centroid exactly on the plane, at distance 0, goes to the positive side.
                if (plane.DistanceTo(baricenter) < 0)
                    this.AddSplitVertices(negVertexList, negTriangleList, ref nextNegativeIndex, negIndices, currTriangle, triangleVertices);
                else
                    this.AddSplitVertices(posVertexList, posTriangleList, ref nextPositiveIndex, posIndices, currTriangle, triangleVertices);
            }

            // Cached in order to know if necessary to update textures
            var bothHave = (Nature == natureType.RichPlain || Nature == natureType.RichSmooth) && TextureCoords != null;

            // Finally create the meshes
            var negMesh = new Mesh(negVertexList, negTriangleList);
            if (bothHave)
            {
                // Set material name and texture coordinates
                negMesh.MaterialName = MaterialName;
                // Texture coordinates are copied whole rather than compacted, since the triangles
                // keep their original texture indices.
                negMesh.TextureCoords = new PointF[TextureCoords.Length];
                Array.Copy(TextureCoords, negMesh.TextureCoords, TextureCoords.Length);
            }

            var posMesh = new Mesh(posVertexList, posTriangleList);
            if (bothHave)
            {
                // Set material name and texture coordinates
                posMesh.MaterialName = MaterialName;
                posMesh.TextureCoords = new PointF[TextureCoords.Length];
                Array.Copy(TextureCoords, posMesh.TextureCoords, TextureCoords.Length);
            }

            negMesh.CopyAttributes(this);
            posMesh.CopyAttributes(this);

            // With splitDisjoint, each side is further broken into its edge-connected pieces.
            if (splitDisjoint)
            {
                // Split in unrelated meshes (not sharing any edge)
                if (negMesh.MeshNature != natureType.Undefined) splitsList.AddRange(negMesh.SplitDisjoint());
                if (posMesh.MeshNature != natureType.Undefined) splitsList.AddRange(posMesh.SplitDisjoint());
            }
            else
            {
                if (negMesh.MeshNature != natureType.Undefined) splitsList.Add(negMesh);
                if (posMesh.MeshNature != natureType.Undefined) splitsList.Add(posMesh);
            }

            splits = splitsList.ToArray();
            return booleanFailureType.Success;
        }
        /// <summary>
        /// Appends one triangle to one side, first copying any of its vertices not yet seen on that
        /// side. nextIndex is shared by reference across all calls for the side, and indices maps
        /// clone vertex indices to positions in vertexList.
        /// </summary>
        private void AddSplitVertices(List<Point3D> vertexList, List<IndexTriangle> triangleList, ref int nextIndex, int[] indices, IndexTriangle currTriangle, Point3D[] triangleVertices)
        {
            if (indices[currTriangle.V1] < 0)
            {
                // first time V1 appeared
                Point3D vabc0 = (Point3D)((Point2D)triangleVertices[0]).Clone();
                vertexList.Add(vabc0);
                indices[currTriangle.V1] = nextIndex;
                nextIndex++;
            }

            if (indices[currTriangle.V2] < 0)
            {
                // first time V2 appeared
                Point3D vabc1 = (Point3D)((Point2D)triangleVertices[1]).Clone();
                vertexList.Add(vabc1);
                indices[currTriangle.V2] = nextIndex;
                nextIndex++;
            }

            if (indices[currTriangle.V3] < 0)
            {
                // first time V3 appeared
                Point3D vabc2 = (Point3D)((Point2D)triangleVertices[2]).Clone();
                vertexList.Add(vabc2);
                indices[currTriangle.V3] = nextIndex;
                nextIndex++;
            }

            AddTriangleWithAttributes(this, indices[currTriangle.V1], indices[currTriangle.V2], indices[currTriangle.V3], triangleList, currTriangle);
        }
        /// <summary>
        /// Averages the three points; for example, (0,0,0), (3,0,0) and (0,3,3) give (1,1,1).
        /// </summary>
        private static Point3D ComputeCentroid(Point3D[] ps)
        {
            return new Point3D
                       { X = (ps[0].X + ps[1].X + ps[2].X)/3, Y = (ps[0].Y + ps[1].Y + ps[2].Y)/3, Z = (ps[0].Z + ps[1].Z + ps[2].Z)/3 };
        }
        /// <summary>
        /// Splits every edge whose endpoints lie strictly on opposite sides of the plane, changing
        /// this mesh's vertices, triangles, normals and edges in place. It returns Success when
        /// some vertex lies on the plane or the triangle count changed, and NotIntersecting
        /// otherwise.
        /// </summary>
        public booleanFailureType SubdivideBy(Plane plane)
        {
            #region Classification

            int pvertsCount = devDept.Geometry.Utility.GetEdgesWithoutDuplicates(TriangleIndices, verticesArray.Length, out var linkArray);
            // The new list holds the same LinkedList references as linkArray, so chains changed by
            // SplitEdgeAtPlane are seen through both.
            var edges = new List<LinkedList<SharedEdge>>(linkArray);

            var vertsCount = linkArray.Length;
            var classif = new short[verticesArray.Length];

            // A regen fills the bounding box when it is missing; the box diagonal is then passed
            // to AreEqual with each distance to decide whether a vertex is on the plane.
            if (BoxMin == null || BoxMax == null)
                Regen(0.1);

            var bBox = BoxSize.Diagonal;
            var vertices = new List<Point3D>(verticesArray);
            var triangles = new List<IndexTriangle>(TriangleIndices);
            // CachedNormals must be non-null here, because the List constructor throws
            // ArgumentNullException on null.
            var normals = new List<Vector3D>(CachedNormals);

            bool overlap = false;

            // classify all vertex relative to plane
            for (int i = 0; i < verticesArray.Length; i++)
            {
                double dist = plane.DistanceTo(verticesArray[i]);

                if (devDept.Geometry.Utility.AreEqual(dist, 0, bBox))
                {
                    // A vertex counts as on the plane (class 0) within the tolerance; other
                    // vertices get -1 or +1 from the sign of their distance.
                    classif[i] = 0;
                    overlap = true;
                }
                else
                    classif[i] = (short)Math.Sign(dist);
            }

            var returnVal = booleanFailureType.NotIntersecting;

            if (overlap)
                returnVal = booleanFailureType.Success;

            // for all vertex
            for (int i = 0; i < vertsCount; i++)
            {
                // On-plane vertices never start a split; only a product of -1, one endpoint on
                // each side, does.
                if (classif[i] != 0)
                {
                    var curNode = linkArray[i].First;
                    // for full chain of "i" vertex per triangle
                    while (curNode != null)
                    {
                        // Classifications exist only for the original vertices, so the walk of
                        // this chain stops at an endpoint index beyond them.
                        if (curNode.Value.V2 >= classif.Length)
                            break;

                        if (classif[i] * classif[curNode.Value.V2] == -1) // reverse
                                pvertsCount += SplitEdgeAtPlane(Nature, plane, i, curNode.Value, edges, vertices, triangles, normals);

                        curNode = curNode.Next;
                    }
                }
            }

            // needed to estimate the validity of boolean
            if (TriangleIndices.Length != triangles.Count)
                returnVal = booleanFailureType.Success;

            // The grown lists replace the mesh arrays, and the unique edges are rebuilt from the
            // updated shared-edge lists using the running vertex count.
            verticesArray = vertices.ToArray();
            TriangleIndices = triangles.ToArray();
            CachedNormals = normals.ToArray();
            uniqueEdges = devDept.Geometry.Utility.GetUniqueEdges(edges.ToArray(), pvertsCount);

            ComputeEdgesByStyle();

            // Drops cached data and requests a compile-only regen so the next draw uses the new
            // geometry.
            cachedData = null;

            RegenMode = regenType.CompileOnly;

            #endregion
            return returnVal;
        }
    }
}
