/*
 * Cuts a solid's edges at split points and builds new vertex, edge and face lists for one side of
 * the cut. SplitEdgeAtPoints turns an edge into sub-edges tagged StartFromVertex, MiddleSubEdge or
 * EndToVertex. SplitContourEdge resolves each trimming-contour segment to a new edge by its
 * SplitStatus, and cuts the trim curve itself when no sub-edge matches. SplitFace floods from face
 * to face through shared edges, copying faces (optionally flipped) and stopping at edges marked
 * NewEdge or OnBothEdges. The passes share Visited flags and SplitStatus on the source vertices,
 * edges and faces, plus edgeMap and vertexMap from old to new indices; ResetVisitedFlags must
 * clear that state before another pass, since Visited decides whether a mapping is created or
 * looked up and the maps reject a repeated key. ChainCurveLoops separately reorders three parallel
 * curve lists by how neighbouring curves overlap.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;
using devDept.Geometry; using devDept.Graphics;


namespace devDept.Velsadex.Entities
{
	public partial class Solid3D : Entity, IFace, ISelectableEntity, IFaceSelectable
	{
		#region Methods

		/// <summary>
		/// Resolves one segment of a surface trimming contour to an index in newEdges, appends it
		/// with its direction to segments, and writes that index into the trim curve. The source
		/// edge's SplitStatus picks the route: NeedToTrim searches the split sub-edges, and the
		/// other statuses copy or look up the edge. Returns true only when the trim curve had to be
		/// cut, in which case the contour is rebuilt from the longer curve list.
		/// </summary>
		private bool SplitContourEdge(OrientedEdge orientedEdge, int edgeIndex, List<Edge> edges, List<Edge> newEdges, List<int> splitEdgeIndices, Dictionary<int, int> edgeMap, List<Point3D> newVertices, Dictionary<int, int> vertexMap, Surface surface, List<OrientedEdge> segments, int contourIndex, int curveIndex)
		{
			int sub_edge_index = -1;
			Edge a_edge;
			double tol;
			TrimCurve trim;
			TrimCurve loc_trim_copy;
			bool has_new = false;
			a_edge = edges[edgeIndex];
			List<ICurve> c3d_curves_ori;
			var cur_split_status = a_edge.SplitStatus;
			// A contour is either a single TrimCurve or a CompositeCurve whose curveIndex-th
			// member is the trim for this segment.
			trim = (TrimCurve)(surface.Trimming.ContourList[contourIndex] is CompositeCurve ? ((CompositeCurve)surface.Trimming.ContourList[contourIndex]).CurveList[curveIndex] : surface.Trimming.ContourList[contourIndex]);
			// Works on a copy so the contour's own trim object is not replaced; after a cut the
			// copy refers to the first piece instead.
			loc_trim_copy = (TrimCurve)trim.Clone();
			// Tolerance shrinks for short edges: with RebuildTolerance 0.01 and a 3D edge of
			// length 0.5, tol is 0.005.
			tol = Math.Min(RebuildTolerance, loc_trim_copy.Edge.Length() / 100);
			// Separate list of the contour's curves; SplitTrimCurve may replace and insert pieces
			// in it, and it becomes the contour again only when has_new is true.
			c3d_curves_ori = surface.Trimming.ContourList[contourIndex].GetIndividualCurves().ToList();
			switch (cur_split_status)
			{
				case SplitEdgeStatus.NeedToTrim:
					// First tries to match the whole 3D edge of the trim against an existing split
					// sub-edge within tol.
					sub_edge_index = this.FindSplitEdge(loc_trim_copy, splitEdgeIndices, edgeMap, edges, newEdges, newVertices, vertexMap, tol, ref edgeIndex, ref a_edge);
					if (sub_edge_index == -1)
					{
						// No sub-edge matched, so the trim is cut at the split points lying inside
						// it and the search is retried with its first piece.
						if (SplitTrimCurve(edges, splitEdgeIndices, curveIndex, c3d_curves_ori, ref loc_trim_copy, ref has_new))
						{
							sub_edge_index = this.FindSplitEdge(loc_trim_copy, splitEdgeIndices, edgeMap, edges, newEdges, newVertices, vertexMap, tol, ref edgeIndex, ref a_edge);
						}
						else
						{
							throw new devDept.Velsadex.VelsadexException(ResourceStrings.fiz(1484009210));
						}
					}
					break;
				case SplitEdgeStatus.NotAssigned:
				case SplitEdgeStatus.Included:
				case SplitEdgeStatus.OnBothEdges:
					// Claims a still unassigned edge for the kept side; Included and OnBothEdges
					// stay as they are.
					a_edge.SplitStatus = (a_edge.SplitStatus == SplitEdgeStatus.NotAssigned) ? SplitEdgeStatus.Included : a_edge.SplitStatus;
					// For these statuses both helpers map both end vertices; the sense only
					// changes which end is mapped first, and so which new vertex index each end
					// receives when both are new.
					if (orientedEdge.Sense)
					{
						sub_edge_index = this.CopyEdgeToEnd(edgeIndex, newEdges, edgeMap, newVertices, vertexMap, a_edge, tol);
					}
					else
					{
						sub_edge_index = this.CopyEdgeFromStart(edgeIndex, newEdges, edgeMap, newVertices, vertexMap, a_edge, tol);
					}
					break;

				case SplitEdgeStatus.EndToVertex:
					// Last piece of a cut edge: only its end vertex is remapped, its start keeps
					// the split point index set when it was cut.
					sub_edge_index = this.CopyEdgeToEnd(edgeIndex, newEdges, edgeMap, newVertices, vertexMap, a_edge, tol);
					break;

				case SplitEdgeStatus.StartFromVertex:
					// First piece of a cut edge: only its start vertex is remapped, its end keeps
					// the split point index set when it was cut.
					sub_edge_index = this.CopyEdgeFromStart(edgeIndex, newEdges, edgeMap, newVertices, vertexMap, a_edge, tol);
					break;

				case SplitEdgeStatus.MiddleSubEdge:
					// Inner pieces keep both vertex indices and are only deduplicated into
					// newEdges.
					sub_edge_index = this.MapVisitedEdge(edgeIndex, newEdges, edgeMap, a_edge, tol);
					break;

				case SplitEdgeStatus.NewEdge:
					// Edges created by the split were mapped earlier; the dictionary lookup throws
					// if they were not.
					sub_edge_index = edgeMap[edgeIndex];
					break;
			}
			// Marks the source edge so the next segment sharing it reuses edgeMap instead of
			// adding a second mapping, which Dictionary.Add would reject.
			edges[edgeIndex].Visited = true;
			// The segment runs with the new edge only when the trim's 3D start lies within tol of
			// the new edge's start vertex and both start tangents coincide; otherwise the
			// OrientedEdge is reversed. This reads the uncut trim, so after a cut it compares
			// against the start of the whole curve.
			var SameDirec = Point3D.Distance(trim.Edge.StartPoint, newVertices[newEdges[sub_edge_index].StartPointIndex]) < tol && Vector3D.AreCoincident(trim.Edge.StartTangent, newEdges[sub_edge_index].Curve.StartTangent);
			OrientedEdge part_edge = new OrientedEdge(sub_edge_index, SameDirec);

			segments.Add(part_edge);
			// Both the contour's original trim and the copy get the index; after a cut the copy is
			// the first piece inside c3d_curves_ori, so the rebuilt composite carries it.
			trim.EdgeIndex = sub_edge_index;
			loc_trim_copy.EdgeIndex = sub_edge_index;
			if (has_new)
			{
				// Swaps in the longer list so the contour includes the inserted pieces.
				surface.Trimming.ContourList[contourIndex] = new CompositeCurve(c3d_curves_ori);
			}
			return has_new;
		}

		/// <param name="curves">
		/// - We could not break entity's edge in other edges using the trim points (both split and inner ones are included). 
		/// So here we try to break the 3d curve in an other way: using the nearest points of other 3d curve on loops edges.
		/// - The resulting new curve is trimmed and a suitable sub-curve is selected.
		/// </param>
		/// <param name="trim">Trim information</param>
		private static bool SplitTrimCurve(List<Edge> edges, List<int> splitEdgeIndices, int curveIndex, List<ICurve> curves, ref TrimCurve trim, ref bool hasNew)
		{
			List<ICurve> trimPieces;
			int index;
			double param;
			List<ICurve> edgePieces;
			ICurve c3d_prev = null;
			List<double> os, oe;
			//把c3d当前边在做的trim到的点，添加到要drop的点列表
			os = new List<double>();
			oe = new List<double>();
			// Each split sub-edge contributes the end point of its curve; it counts only if it
			// projects inside the trim's 3D domain and not onto either end.
			for (index = 0; index < splitEdgeIndices.Count; index++)
			{
				int edge_index = splitEdgeIndices[index];
				var mc3 = (edges[edge_index].Curve as ICurve).EndPoint;

				trim.Edge.Project(mc3, out param);
				if (trim.Edge.Domain.Includes(param, true))
				{
					if (!Utility.AreEqual(param, trim.Edge.Domain.Low, trim.Edge.Domain.Length) && !Utility.AreEqual(param, trim.Edge.Domain.High, trim.Edge.Domain.Length))
					{
						// Maps the 3D parameter linearly onto the 2D trim domain: with edge domain
						// [0,10], param 4 and trim domain [2,3], trimParam is 4/10*1+2 = 2.4.
						var trimParam = ((param - trim.Edge.Domain.Low) / trim.Edge.Domain.Length * trim.Domain.Length) + trim.Domain.Low;
						os.Add(param);
						oe.Add(trimParam);
						hasNew = true;// new points added
					}
				}
			}
			if (!hasNew)
			{
				return false;
			}
			// The mapping is increasing, so sorting both lists separately keeps each 3D parameter
			// paired with its 2D one.
			os.Sort();
			oe.Sort();
			edgePieces = new List<ICurve>();
			trimPieces = new List<ICurve>();
			//drop打断3d曲线
			UtilityEx.SplitAtParameters(trim.Edge, os, edgePieces);
			UtilityEx.SplitAtParameters(trim, oe, trimPieces);

			// Both curves must give the same number of pieces, since piece i of the trim is
			// matched to piece i of the edge below.
			if (trimPieces.Count != edgePieces.Count)
			{
				throw new devDept.Velsadex.VelsadexException(ResourceStrings.fiz(1484007760));
			}
			for (index = 0; index < trimPieces.Count; index++)
			{
				edgePieces[index].EdgeIndex = trim.EdgeIndex;
				// Orients each 2D piece after its 3D piece, and tags the 3D piece with the trim's
				// edge index.
				trimPieces[index] = ((Curve)trimPieces[index]).ReversedIfNecessary((ICurve)edgePieces[index]);
				if (index == 0)
				{
                    // The first piece takes the trim's slot and later pieces are inserted right
                    // after it: with two cuts at curveIndex 3 the pieces sit at 3, 4 and 5, and
                    // the following curves shift by two.
                    curves[curveIndex] = trimPieces[index];
                    c3d_prev = curves[curveIndex];
				}
				else
				{
					curves.Insert(curveIndex + index, trimPieces[index]);
				}
			}
			if (c3d_prev != null)
			{
				// Hands the first piece back through trim; hasNew was already set by the loop
				// above, whatever is returned.
				trim = (TrimCurve)(c3d_prev);
				return true;
			}
			return false;
		}

		private int FindSplitEdge(TrimCurve trim, List<int> splitEdgeIndices, Dictionary<int, int> edgeMap, List<Edge> edges, List<Edge> newEdges, List<Point3D> newVertices, Dictionary<int, int> vertexMap, double tol, ref int edgeIndex, ref Edge edge)
		{
			int result = -1;
			// Scans every split sub-edge whose curve equals the trim's 3D edge within tol without
			// stopping at a match. edge and edgeIndex follow the last matching candidate, while
			// result follows the last match with one of the three handled statuses; it stays -1 if
			// none matches.
			foreach (int index in splitEdgeIndices)
			{
				Edge candidate = edges[index];
				bool reversed = false;
				if (UtilityEx.CompareCurves(candidate.Curve, trim.Edge, tol, ref reversed) == 0)
				{
					edge = candidate;
					edgeIndex = index;
					if (candidate.SplitStatus == SplitEdgeStatus.StartFromVertex)
					{
						result = this.CopyEdgeFromStart(edgeIndex, newEdges, edgeMap, newVertices, vertexMap, edge, tol);
					}
					if (candidate.SplitStatus == SplitEdgeStatus.EndToVertex)
					{
						result = this.CopyEdgeToEnd(edgeIndex, newEdges, edgeMap, newVertices, vertexMap, edge, tol);
					}
					if (candidate.SplitStatus == SplitEdgeStatus.MiddleSubEdge)
					{
						result = this.MapVisitedEdge(edgeIndex, newEdges, edgeMap, edge, tol);
					}
				}
			}
			return result;
		}

		private int MapVisitedEdge(int edgeIndex, List<Edge> newEdges, Dictionary<int, int> edgeMap, Edge edge, double tol)
		{
			int result;
			// On first visit adds an edge with the same curve and vertex indices, deduplicated
			// against newEdges, and records the mapping; later visits only look it up. Visited is
			// set by the caller, not here.
			if (!edge.Visited)
			{
				result = AddUniqueEdge(new Edge(edge.Curve, edge.StartPointIndex, edge.EndPointIndex), newEdges, tol);
				edgeMap.Add(edgeIndex, result);
			}
			else
			{
				result = edgeMap[edgeIndex];
			}
			return result;
		}

		private int CopyEdgeFromStart(int edgeIndex, List<Edge> newEdges, Dictionary<int, int> edgeMap, List<Point3D> newVertices, Dictionary<int, int> vertexMap, Edge edge, double tol)
		{
			Edge copy;
			int result;
			// On first visit clones the edge and remaps its start vertex into newVertices; the end
			// is remapped too unless the edge is a StartFromVertex piece, whose end keeps its
			// split point index.
			if (!edge.Visited)
			{
				copy = (Edge)edge.Clone();
				copy.StartPointIndex = this.MapVertex(edge.StartPointIndex, newVertices, vertexMap, tol);
				if (edge.SplitStatus != SplitEdgeStatus.StartFromVertex)
				{
					copy.EndPointIndex = this.MapVertex(edge.EndPointIndex, newVertices, vertexMap, tol);
				}
				// Edge parents are face indices of the source solid, so the copy starts without
				// any.
				copy.Parents = null;
				result = AddUniqueEdge(copy, newEdges, tol);
				edgeMap.Add(edgeIndex, result);
			}
			else
			{
				result = edgeMap[edgeIndex];
			}
			return result;
		}

		private int CopyEdgeToEnd(int edgeIndex, List<Edge> newEdges, Dictionary<int, int> edgeMap, List<Point3D> newVertices, Dictionary<int, int> vertexMap, Edge edge, double tol)
		{
			Edge copy;
			int result;
			// Mirror of CopyEdgeFromStart: on first visit the end vertex is remapped, and the
			// start only when the edge is not an EndToVertex piece.
			if (!edge.Visited)
			{
				copy = (Edge)edge.Clone();
				copy.EndPointIndex = this.MapVertex(edge.EndPointIndex, newVertices, vertexMap, tol);
				if (edge.SplitStatus != SplitEdgeStatus.EndToVertex)
				{
					copy.StartPointIndex = this.MapVertex(edge.StartPointIndex, newVertices, vertexMap, tol);
				}
				copy.Parents = null;
				result = AddUniqueEdge(copy, newEdges, tol);
				edgeMap.Add(edgeIndex, result);
			}
			else
			{
				result = edgeMap[edgeIndex];
			}
			return result;
		}

		private static int AddUniqueEdge(Edge edge, List<Edge> edges, double tol)
		{
			int result = -1;
			bool found = false;
			// Linear search: an existing edge matches when it joins the same two vertex indices,
			// in either order, and CompareCurves reports the curves equal within tol. Without a
			// match the edge is appended and its index is the old count.
			for (int j = 0; j < edges.Count; j++)
			{
				bool reversed = false;
				if (edges[j].StartPointIndex == edge.StartPointIndex && edges[j].EndPointIndex == edge.EndPointIndex || edges[j].StartPointIndex == edge.EndPointIndex && edges[j].EndPointIndex == edge.StartPointIndex)
				{
					if (UtilityEx.CompareCurves(edges[j].Curve, edge.Curve, tol, ref reversed) == 0)
					{
						result = j;
						found = true;
						break;
					}
				}
			}
			if (!found)
			{
				result = edges.Count;
				edges.Add(edge);
			}
			return result;
		}

		private void SplitFace(int faceIndex, List<Face> newFaces, Dictionary<int, List<ICurve>> splitCurves, bool copy, List<Point3D> newVertices, Dictionary<int, int> vertexMap, List<Edge> newEdges, Dictionary<int, int> edgeMap, bool flip)
		{
			// Stops the flood at faces being split, faces already reached and faces flagged
			// hasEdgesToSplit; the Visited check also ends the recursion through shared edges.
			if (splitCurves.ContainsKey(faceIndex) || faceArray[faceIndex].Visited || faceArray[faceIndex].hasEdgesToSplit)
			{
				return;
			}
			Edge b_edge;
			Loop ct_edge;
			int l_index, b_index, c_index;
			Face d_side;
			// Edges first reached by this flood are claimed as Included when copying and as
			// Excluded otherwise.
			SplitEdgeStatus visitStatus = copy ? SplitEdgeStatus.Included : SplitEdgeStatus.Excluded;
			Loop[] loops = new Loop[this.faceArray[faceIndex].Loops.Length];
			//对曲面的每个环
			for (c_index = 0; c_index < this.faceArray[faceIndex].Loops.Length; c_index++)
			{
				ct_edge = this.faceArray[faceIndex].Loops[c_index];
				OrientedEdge[] segments = new OrientedEdge[ct_edge.Segments.Length];
				//对环的每一段
				for (l_index = 0; l_index < ct_edge.Segments.Length; l_index++)
				{
                    int part_w_index;
					//其实取得的是3d曲线段
					b_edge = this.Edges[ct_edge.Segments[l_index].CurveIndex];
					// Reaching an edge already claimed by the other status means the region has
					// crossed the cut; NewEdge and OnBothEdges edges may be shared by both sides.
					if (b_edge.Visited && b_edge.SplitStatus != visitStatus && b_edge.SplitStatus != SplitEdgeStatus.NewEdge && b_edge.SplitStatus != SplitEdgeStatus.OnBothEdges)
					{
						throw new devDept.Velsadex.VelsadexException(ResourceStrings.fiz(1484007682));
					}
					// Set before recursing, so a neighbour walking back through a shared edge
					// returns at the early exit instead of looping.
					this.faceArray[faceIndex].Visited = true;
					if (copy)
					{
						if (!b_edge.Visited)
						{
							// Vertex matching tolerance scales with the edge: a 200-unit edge uses
							// 0.002.
							double tolerance = b_edge.Curve.Length() * 0.00001;
							int physics_start_index = this.MapVertex(b_edge.StartPointIndex, newVertices, vertexMap, tolerance);
							int physics_end_index = this.MapVertex(b_edge.EndPointIndex, newVertices, vertexMap, tolerance);
							Edge driled_edge = (Edge)b_edge.Clone();
							driled_edge.StartPointIndex = physics_start_index;
							driled_edge.EndPointIndex = physics_end_index;
							driled_edge.Parents = null;
							// Deduplicated, so an edge with the same vertices and curve already in
							// newEdges yields its existing index.
							part_w_index = AddUniqueEdge(driled_edge, newEdges, tolerance);
							//设置新边给面法环段
							edgeMap.Add(ct_edge.Segments[l_index].CurveIndex, part_w_index);

						}
						else
						{
							part_w_index = edgeMap[ct_edge.Segments[l_index].CurveIndex];
						}

						//设置新边给面法环段
						var flip_match_dir = Vector3D.AreCoincident(b_edge.Curve.StartTangent, newEdges[part_w_index].Curve.StartTangent);
						segments[l_index] = new OrientedEdge(part_w_index, (flip_match_dir ? ct_edge.Segments[l_index].Sense : !ct_edge.Segments[l_index].Sense));
					}
					b_edge.Visited = true;
					b_edge.SplitStatus = (b_edge.SplitStatus == SplitEdgeStatus.NotAssigned) ? visitStatus : b_edge.SplitStatus;
					// Recurses into the faces bordering an ordinary edge; edges on the cut
					// (NewEdge, OnBothEdges) stop the spread, which bounds the copied region.
					if (b_edge.SplitStatus != SplitEdgeStatus.NewEdge && b_edge.SplitStatus != SplitEdgeStatus.OnBothEdges)
					{
						this.SplitFace(b_edge.Parents[0], newFaces, splitCurves, copy, newVertices, vertexMap, newEdges, edgeMap, flip);
						if (b_edge.Parents.Length > 1)
						{
							this.SplitFace(b_edge.Parents[1], newFaces, splitCurves, copy, newVertices, vertexMap, newEdges, edgeMap, flip);
						}
					}
				}
				// Loops are built even without copy but are used only when copying; flip reverses
				// each loop's sense along with the face's.
				loops[c_index] = new Loop(segments, flip ? !ct_edge.Sense : ct_edge.Sense);
			}
			if (copy)
			{
				// The cloned face gets the remapped loops and, when flip is set, reversed sense, a
				// flipped plane and flipped mesh normals, so the copy faces the opposite way.
				d_side = (Face)this.faceArray[faceIndex].Clone();
				d_side.Sense = flip ? !d_side.Sense : d_side.Sense;
				d_side.Loops = loops;
				d_side.planeAlreadySet = this.faceArray[faceIndex].planeAlreadySet;
				// The plane is cloned before flipping so the source face's plane keeps its
				// orientation.
				var copy_pl = this.faceArray[faceIndex].plane == null ? null : (Plane)this.faceArray[faceIndex].plane.Clone();
				if (flip && copy_pl != null)
					copy_pl.Flip();
				d_side.plane = copy_pl;
				CopyFaceParametrics(this.faceArray[faceIndex], d_side, flip, edgeMap, Tolerance);
				if (d_side.Tessellation != null)
				{
					// Each mesh is cloned before FlipNormal, leaving the source face's
					// tessellation unchanged.
					d_side.Tessellation = new Mesh[this.faceArray[faceIndex].Tessellation.Length];
					for (b_index = 0; b_index < this.faceArray[faceIndex].Tessellation.Length; b_index++)
					{
						d_side.Tessellation[b_index] = (Mesh)this.faceArray[faceIndex].Tessellation[b_index].Clone();
						if (flip)
						{
							d_side.Tessellation[b_index].FlipNormal();
						}
					}
				}
				newFaces.Add(d_side);
			}
		}

		private int MapVertex(int index, List<Point3D> newVertices, Dictionary<int, int> vertexMap, double tol)
		{
            // The record carries this solid, the source index and the tolerance into the Matches
            // predicate used by FindIndex below.
            OwnerRecord of = new OwnerRecord();
            of.Owner = this;
            of.Index = index;
            of.Value = tol;
            int result;
			// First visit of a source vertex: reuse the first new vertex Matches accepts, or else
			// append a clone with Parents cleared; either way the mapping is stored and the vertex
			// marked visited, so later calls only look it up.
			if (!((Vertex)this.Vertices[of.Index]).Visited)
			{
				result = newVertices.FindIndex(new Predicate<Point3D>(of.Matches));
				if (result == -1)
				{
					result = newVertices.Count;
					Vertex vertex = (Vertex)((Point2D)this.Vertices[of.Index]).Clone();
					vertex.Parents = null;
					newVertices.Add(vertex);
				}
				vertexMap.Add(of.Index, result);
				((Vertex)this.Vertices[of.Index]).Visited = true;
			}
			else
			{
				result = vertexMap[of.Index];
			}
			return result;
		}

		private Edge[] SplitEdgeAtPoints(Edge source, List<Point3D> vertices, List<int> pointIndices)
		{
			Edge edge;
			double[] parameters;
			SortedDictionary<double, int> sortedDictionary = new SortedDictionary<double, int>();
			int i;
			int sp_in_all_pnts_old;
			int ep_in_all_pnts_old;
			List<Edge> partial_edges = new List<Edge>();
			// Keys each split point by the parameter of its closest point on the curve;
			// SortedDictionary keeps the keys ascending, and its Add throws if two points land on
			// the same parameter.
			for (i = 0; i < pointIndices.Count; i++)
			{
				double closest_pnt_point;
				source.Curve.ClosestPointTo(vertices[pointIndices[i]], out closest_pnt_point);
				sortedDictionary.Add(closest_pnt_point, pointIndices[i]);
			}
			// At least one point index is required, since parameters[0] is read without a check.
			parameters = sortedDictionary.Keys.ToArray();
			Array.Sort(parameters);
			sp_in_all_pnts_old = source.StartPointIndex;
			ep_in_all_pnts_old = sortedDictionary[parameters[0]];
			ICurve geom;
			// First piece runs from the domain start to the first cut, from the source's start
			// vertex to the first split point, and is marked StartFromVertex.
			source.Curve.SubCurve(source.Curve.Domain.Low, parameters[0], out geom);
			edge = (Edge)source.Clone();
			edge.Curve = geom;
			edge.StartPointIndex = sp_in_all_pnts_old;
			edge.EndPointIndex = ep_in_all_pnts_old;
			edge.SplitStatus = SplitEdgeStatus.StartFromVertex;
			// Dropped when the source has no start vertex (-1).
			if (sp_in_all_pnts_old != -1)
			{
				partial_edges.Add(edge);
			}
			// Example: cuts at 0.3 and 0.7 on domain [0,1] with point indices 12 and 15 give
			// [0,0.3] start to 12, [0.3,0.7] 12 to 15 as MiddleSubEdge, and [0.7,1] 15 to end.
			for (i = 0; i < parameters.Length - 1; i++)
			{
				sp_in_all_pnts_old = sortedDictionary[parameters[i]];
				ep_in_all_pnts_old = sortedDictionary[parameters[i + 1]];
				source.Curve.SubCurve(parameters[i], parameters[i + 1], out geom);
				edge = (Edge)source.Clone();
				edge.Curve = geom;
				edge.StartPointIndex = sp_in_all_pnts_old;
				edge.EndPointIndex = ep_in_all_pnts_old;
				edge.SplitStatus = SplitEdgeStatus.MiddleSubEdge;
				partial_edges.Add(edge);
			}
			sp_in_all_pnts_old = sortedDictionary[parameters[parameters.Length - 1]];
			ep_in_all_pnts_old = source.EndPointIndex;
			source.Curve.SubCurve(parameters[parameters.Length - 1], source.Curve.Domain.High, out geom);
			edge = (Edge)source.Clone();
			edge.Curve = geom;
			edge.StartPointIndex = sp_in_all_pnts_old;
			edge.EndPointIndex = ep_in_all_pnts_old;
			edge.SplitStatus = SplitEdgeStatus.EndToVertex;
			// Likewise dropped when the source has no end vertex.
			if (ep_in_all_pnts_old != -1)
			{
				partial_edges.Add(edge);
			}
			return partial_edges.ToArray();
		}

		/// <summary>
		/// Reset visited flag to false for vertices, edges, trims, loops, faces.
		/// </summary>
		private static void ResetVisitedFlags(Point3D[] vertices, Edge[] edges, Face[] faces, Face[][] faceGroups, bool resetParents)
		{
			int i;
			int j;
			int f;
			int k;


			// Must run before a new split pass: the mapping helpers choose between creating and
			// looking up by Visited, and SplitFace and SplitContourEdge branch on SplitStatus,
			// which is set back to NotAssigned here.
			for (f = 0; f < vertices.Length; f++)
			{
				((Vertex)vertices[f]).Visited = false;

				if (resetParents)
				{
					((Vertex)vertices[f]).Parents = null;
				}
			}

			for (k = 0; k < edges.Length; k++)
			{
				edges[k].Visited = false;
				edges[k].SplitStatus = SplitEdgeStatus.NotAssigned;

				if (resetParents)
				{
					edges[k].Parents = null;
				}
			}

			for (j = 0; j < faces.Length; j++)
			{
				faces[j].Visited = false;
				// Coplanar pairing data is cleared on the solid's faces and on every face group
				// alike.
				faces[j].coplanarFacesIndices = null;
				faces[j].coplanarFacesOpposite = null;
			}
			for (i = 0; i < faceGroups.Length; i++)
			{
				for (j = 0; j < faceGroups[i].Length; j++)
				{
					faceGroups[i][j].Visited = false;
					faceGroups[i][j].coplanarFacesIndices = null;
					faceGroups[i][j].coplanarFacesOpposite = null;
				}
			}

		}

		/// <summary>
		/// TrimCurve refers to a 2D boundary on a parametric surface
		/// </summary>
		private static bool IsClosedUSeam(Surface surface, TrimCurve trim)
		{
			// Only a surface closed in U gives true; any other surface returns false.
			if (surface.IsClosedU)
			{
				// Returns true at once when start and end have equal Y and their X values sit at
				// opposite ends of DomainU, in either order, so the trim spans the whole U range.
				if (!Utility.AreEqual(((Point2D)trim.StartPoint).Y, ((Point2D)trim.EndPoint).Y, surface.DomainV.Length) || (!Utility.AreEqual(((Point2D)trim.StartPoint).X, surface.DomainU.Low, surface.DomainU.Length) || !Utility.AreEqual(((Point2D)trim.EndPoint).X, surface.DomainU.High, surface.DomainU.Length)) && (!Utility.AreEqual(((Point2D)trim.EndPoint).X, surface.DomainU.Low, surface.DomainU.Length) || !Utility.AreEqual(((Point2D)trim.StartPoint).X, surface.DomainU.High, surface.DomainU.Length)))
				{
					if (Utility.AreEqual(((Point2D)trim.StartPoint).X, ((Point2D)trim.EndPoint).Y, surface.DomainV.Length))
					{
						if (!Utility.AreEqual(((Point2D)trim.StartPoint).Y, surface.DomainU.Low, surface.DomainU.Length) || !Utility.AreEqual(((Point2D)trim.EndPoint).Y, surface.DomainU.High, surface.DomainU.Length))
						{
							if (Utility.AreEqual(((Point2D)trim.EndPoint).Y, surface.DomainU.Low, surface.DomainU.Length))
							{
								return Utility.AreEqual(((Point2D)trim.StartPoint).Y, surface.DomainU.High, surface.DomainU.Length);
							}
							return false;
						}
						return true;
					}
					return false;
				}
				return true;
			}
			return false;
		}

		private static bool IsClosedVSeam(Surface surface, TrimCurve trim)
		{
			// Same structure for a surface closed in V: true at once when start and end have equal
			// Y and their X values sit at opposite ends of DomainV, in either order.
			if (surface.IsClosedV)
			{
				if (!Utility.AreEqual(((Point2D)trim.StartPoint).Y, ((Point2D)trim.EndPoint).Y, surface.DomainU.Length) || (!Utility.AreEqual(((Point2D)trim.StartPoint).X, surface.DomainV.Low, surface.DomainV.Length) || !Utility.AreEqual(((Point2D)trim.EndPoint).X, surface.DomainV.High, surface.DomainV.Length)) && (!Utility.AreEqual(((Point2D)trim.EndPoint).X, surface.DomainV.Low, surface.DomainV.Length) || !Utility.AreEqual(((Point2D)trim.StartPoint).X, surface.DomainV.High, surface.DomainV.Length)))
				{
					if (Utility.AreEqual(((Point2D)trim.StartPoint).X, ((Point2D)trim.EndPoint).Y, surface.DomainU.Length))
					{
						if (!Utility.AreEqual(((Point2D)trim.StartPoint).Y, surface.DomainV.Low, surface.DomainV.Length) || !Utility.AreEqual(((Point2D)trim.EndPoint).Y, surface.DomainV.High, surface.DomainV.Length))
						{
							if (Utility.AreEqual(((Point2D)trim.EndPoint).Y, surface.DomainV.Low, surface.DomainV.Length))
							{
								return Utility.AreEqual(((Point2D)trim.StartPoint).Y, surface.DomainV.High, surface.DomainV.Length);
							}
							return false;
						}
						return true;
					}
					return false;
				}
				return true;
			}
			return false;
		}

		private static void AddVertexParent(List<Point3D> vertices, int vertexIndex, int parentIndex)
		{
			int[] parents = ((Vertex) vertices[vertexIndex]).Parents;
			// Grows the array by one and appends, or creates a one-element array; duplicates are
			// not filtered, so adding the same parent twice lists it twice.
			if (parents != null)
			{
				Array.Resize(ref parents, parents.Length + 1);
				parents[parents.Length - 1] = parentIndex;
				((Vertex) vertices[vertexIndex]).Parents = parents;
			}
			else
			{
				((Vertex) vertices[vertexIndex]).Parents = new int[1]
				{
				parentIndex
				};
			}
		}

		private void PropagateFaceSplit(int faceIndex, bool copy, List<Edge> newEdges, Dictionary<int, int> edgeMap, Dictionary<int, int> vertexMap, List<Point3D> newVertices, List<Face> newFaces, Dictionary<int, List<ICurve>> splitCurves, int vertexIndex)
		{
      // Spreads the flood from a vertex: each parent entry of the vertex is used as an edge index,
      // and the faces on that edge other than faceIndex are passed to SplitFace with flip off.
      foreach (int edge_index in ((Vertex)Vertices[vertexIndex]).Parents)
			{
				// The first face is entered only through edges still unassigned and unvisited,
				// while the second is entered whenever it differs from faceIndex; SplitFace's own
				// early exit skips faces already reached.
				if (Edges[edge_index].SplitStatus == SplitEdgeStatus.NotAssigned && !Edges[edge_index].Visited && Edges[edge_index].Parents[0] != faceIndex)
				{
					int parentFace = Edges[edge_index].Parents[0];
					SplitFace(parentFace, newFaces, splitCurves, copy, newVertices, vertexMap, newEdges, edgeMap, false);
				}
				// Parents[1] is read without a length check, so every edge here must list two
				// faces.
				if (Edges[edge_index].Parents[1] != faceIndex)
				{
					int otherParentFace = Edges[edge_index].Parents[1];
					SplitFace(otherParentFace, newFaces, splitCurves, copy, newVertices, vertexMap, newEdges, edgeMap, false);
				}
			}
		}

		private bool IsPointOnSurfaceSide(Surface surface, Point3D point, bool positiveSide, bool reserved)
		{
			Plane plane;
			// Planar surfaces use their own plane; others use the tangent plane at the point's
			// projection onto the surface.
			if (surface is PlanarSurface)
			{
				plane = ((PlanarSurface)surface).Plane;
			}
			else
			{
				double U;
				double V;
				surface.Project(point, out U, out V);
				Point3D p3 = surface.PointAt(U, V);
				Vector3D direction = surface.Normal(U, V);
				plane = new Plane(p3, direction);
			}

			const double dis_evaluation = 1e-9;
			// With positiveSide true this keeps points whose DistanceTo is below 1e-9, and false
			// negates the distance first: a distance of 0.5 gives false for true and true for
			// false.
			return plane.DistanceTo(point) * (positiveSide ? 1 : -1) < dis_evaluation;
		
		}
		/// <summary>
		/// Reorders the curves by merging those who share the same common vertex.
		/// </summary>
		internal static bool ChainCurveLoops(ref List<ICurve> curves, ref List<ICurve> trims, ref List<ICurve> curves3D, double tolerance)
		{
			int i;
			int j;
			List<ICurve> lc3d_merged_list;
			// curves, trims and curves3D are parallel lists, with entry i of each describing the
			// same boundary piece, so every removal below is done on all three at the same index.
			var tol = tolerance;
			// Overlap tolerance is 1e-6 of the diagonal of the box around all curves' bounding
			// boxes: a 200-unit diagonal gives 0.0002.
			devDept.Geometry.Point3D[] points = new Point3D[curves.Count * 2];
			double val1_len_scaled_tol;
			for (i = 0; i < curves.Count; i++)
			{
				Point3D min;
				Point3D max;
				((vw)curves[i]).GetBb(out min, out max);
				points[i] = min;
				points[i + curves.Count] = max;
			}
			Point3D min2;
			Point3D max2;
			Utility.BoundingBox(points, out min2, out max2);
			val1_len_scaled_tol = new Size3D(min2, max2).Diagonal * 1E-6;
			// With zero or one curve the lists are left as they are.
			if (curves.Count <= 1)
			{
				return true;
			}
			// The three unsuffixed merged lists hold pending entries that become the next current
			// before any unconsumed input; the copy lists collect the output order.
			lc3d_merged_list = new List<ICurve>(curves.Count);
			List<ICurve> c3d_merged_list = new List<ICurve>(curves.Count);
			List<ICurve> d_side_merged_list = new List<ICurve>(curves.Count);
			List<ICurve> d_side_merged_list_copy = new List<ICurve>(curves.Count);
			List<ICurve> c3d_merged_list_copy = new List<ICurve>(curves.Count);
			List<ICurve> trims_merged_list_copy = new List<ICurve>(curves.Count);
			ICurve current = curves[0];
			curves.RemoveAt(0);
			ICurve currentTrim = null;
			ICurve currentCurve3D = null;
			currentTrim = trims[0];
			trims.RemoveAt(0);
			currentCurve3D = curves3D[0];
			curves3D.RemoveAt(0);
			j = 0;
			while (curves.Count > 0)
			{
				var next = curves[j];
				var nextTrim = trims[j];
				var nextCurve3D = curves3D[j];
				UtilityEx.CurveSide overlap = UtilityEx.GetOverlap(current, next, val1_len_scaled_tol);
				// Equal pair: both go to the output and the candidate leaves the input; trims[j]
				// and curves3D[j] are read before their RemoveAt, so they still belong to that
				// candidate.
				if (overlap == UtilityEx.CurveSide.Equal)
				{
					d_side_merged_list_copy.Add(current);
					trims_merged_list_copy.Add(currentTrim);
					c3d_merged_list_copy.Add(currentCurve3D);
					d_side_merged_list_copy.Add(next);
					curves.RemoveAt(j);
					trims_merged_list_copy.Add(trims[j]);
					trims.RemoveAt(j);
					c3d_merged_list_copy.Add(curves3D[j]);
					curves3D.RemoveAt(j);
					j = 0;
					// A single leftover is emitted as the last entry and ends the loop.
					if (curves.Count == 1)
					{
						d_side_merged_list_copy.Add(curves[0]);
						trims_merged_list_copy.Add(trims[0]);
						c3d_merged_list_copy.Add(curves3D[0]);
						break;
					}
					// The next current comes from the pending lists when they hold anything, and
					// otherwise from the front of the input.
					if (lc3d_merged_list.Count == 0 && curves.Count > 0)
					{
						current = curves[0];
						curves.RemoveAt(0);
						currentTrim = trims[0];
						trims.RemoveAt(0);
						currentCurve3D = curves3D[0];
						curves3D.RemoveAt(0);
					}
					if (lc3d_merged_list.Count > 0)
					{
						current = lc3d_merged_list[0];
						lc3d_merged_list.RemoveAt(0);
						currentTrim = d_side_merged_list[0];
						d_side_merged_list.RemoveAt(0);
						currentCurve3D = c3d_merged_list[0];
						c3d_merged_list.RemoveAt(0);
					}
				}
				else if (overlap == UtilityEx.CurveSide.Extremes && j < curves.Count - 1)
				{
					j++;
				}
				else
				{
          // Otherwise SplitBoundaryCurves may consume the candidate and fill the pending lists;
          // when it does, current is not emitted here but replaced below.
          if (SplitBoundaryCurves(current, currentTrim, currentCurve3D, next, nextTrim, nextCurve3D, lc3d_merged_list, d_side_merged_list, c3d_merged_list, overlap, val1_len_scaled_tol, tol))
          {
						curves.RemoveAt(j);
						trims.RemoveAt(j);
						curves3D.RemoveAt(j);
						j = 0;
					}
					else if (overlap != UtilityEx.CurveSide.Extremes)
					{
						// Returns false with the ref lists not reassigned, and by then they have
						// lost every entry already taken out.
						return false;
					}
					// Candidate scan exhausted: emit current as it is.
					if (j == curves.Count - 1)
					{
						d_side_merged_list_copy.Add(current);
						trims_merged_list_copy.Add(currentTrim);
						c3d_merged_list_copy.Add(currentCurve3D);
						j = 0;
						if (curves.Count == 1)
						{
							d_side_merged_list_copy.Add(curves[0]);
							trims_merged_list_copy.Add(trims[0]);
							c3d_merged_list_copy.Add(curves3D[0]);
							break;
						}
					}
					if (lc3d_merged_list.Count == 0 && curves.Count > 0)
					{
						current = curves[0];
						curves.RemoveAt(0);
						currentTrim = trims[0];
						trims.RemoveAt(0);
						currentCurve3D = curves3D[0];
						curves3D.RemoveAt(0);
					}
					if (lc3d_merged_list.Count > 0)
					{
						current = lc3d_merged_list[0];
						lc3d_merged_list.RemoveAt(0);
						currentTrim = d_side_merged_list[0];
						d_side_merged_list.RemoveAt(0);
						currentCurve3D = c3d_merged_list[0];
						c3d_merged_list.RemoveAt(0);
					}
				}
			}
			// The output lists replace the inputs through the ref parameters.
			curves = d_side_merged_list_copy;
			trims = trims_merged_list_copy;
			curves3D = c3d_merged_list_copy;
			return true;
		}

		#endregion

	}
}
