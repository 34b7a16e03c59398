/*
 * Performs boolean union, intersection and difference between two B-rep solids by cutting their
 * faces along their intersection curves and assembling a new solid from the kept pieces.
 * BooleanOperation first marks coplanar face pairs and may finish early through
 * TryBooleanOperation. It then walks paired trim curves, decides which side keeps each one, and
 * records cut points on existing edges through SplitEdgeAtVertex. Those cut points become edge
 * pieces, faces of both solids are rebuilt with BuildFaceLoops, and the collected vertices, edges
 * and faces form a new solid that is split into shells. Face flags such as coplanarFacesIndices,
 * Visited and hasEdgesToSplit are written on the input solids during the run and read by later
 * steps.
 */
using devDept.Geometry;
using System;
using System.Collections.Generic;
using System.Linq;

namespace devDept.Velsadex.Entities
{
	public partial class Solid3D
	{
		/// <summary>
		/// Returns null when no intersection curves are found or when intersection throws an
		/// VelsadexException, and otherwise the shells of the result, so callers must handle null. a
		/// and b get coplanar markers, split flags and reversed trim curves along the way, and
		/// FinalizeTopology is called on both before any return after the curves are classified.
		/// </summary>
		internal static Solid3D[] BooleanOperation(Solid3D a, Solid3D b, booleanOperationType type, bool initialFindNoAdvancedAlgorithm)
		{
			// Each flag says whether curves kept on that solid get reversed before loops are
			// built: union reverses only a's, intersection only b's, and difference both. Any
			// other type reverses neither, which is also the only case that turns on normal
			// inversion for a's rebuilt faces.
			bool removeAFC0, removeAFC1;
			switch (type)
			{
				case booleanOperationType.Union:
					removeAFC0 = true;
					removeAFC1 = false;
					break;
				case booleanOperationType.Intersection:
					removeAFC0 = false;
					removeAFC1 = true;
					break;
				case booleanOperationType.Difference:
					removeAFC0 = true;
					removeAFC1 = true;
					break;
				default:
					removeAFC0 = false;
					removeAFC1 = false;
					break;
			}

			// The coplanar lists and Visited flags written by MarkCoplanarFaces stay on the faces
			// when TryBooleanOperation does not succeed, and they steer the general path below.
			if (MarkCoplanarFaces(a, b) > 0 && TryBooleanOperation(a, b, type, out Solid3D[] possibleSolution))
				return possibleSolution;

			// aCurves[k] and bCurves[k] are the same intersection seen as trim curves on a and on
			// b, so the loop below indexes bCurves with aCurves' count.
			IntersectionCore(a, b, out ICurve[] allCurves, out ICurve[] aCurves, out ICurve[] bCurves, initialFindNoAdvancedAlgorithm);

			// No intersections between the surfaces
			if (aCurves.Length == 0)
				return null;

			// tol is the tighter of the two rebuild tolerances. min is 1e-5 of the larger bounding
			// diagonal; for example, diagonals 100 and 40 give 0.001.
			double tol = Math.Min(a.RebuildTolerance, b.RebuildTolerance);
			double min = Math.Max(a.GetBoundingSize().Diagonal, b.GetBoundingSize().Diagonal) * 1e-05;

			// These are working copies. Split pieces are appended to them, so indices past the
			// original edge count refer to new pieces, not to a.Edges or b.Edges.
			List<Edge> edgesA = a.Edges.ToList();
			List<Edge> edgesB = b.Edges.ToList();

			List<Point3D> newVertices = new List<Point3D>();
			List<Edge> newEdges = new List<Edge>();
			List<Face> newFaces = new List<Face>();
			// These map an original vertex index of a or b to its copy's index in newVertices,
			// filled when a curve end lands on an existing vertex.
			Dictionary<int, int> aTmpConvertVertices = new Dictionary<int, int>();
			Dictionary<int, int> bTmpConvertVertices = new Dictionary<int, int>();
			Dictionary<int, int> aEdgeSplittedVertices = new Dictionary<int, int>();
			Dictionary<int, int> bEdgeSplittedVertices = new Dictionary<int, int>();
			// Keyed by original edge index, these first hold the newVertices indices where the
			// edge must be cut, and later the indices of its pieces in edgesA or edgesB.
			Dictionary<int, List<int>> aRemainingEdges = new Dictionary<int, List<int>>();
			Dictionary<int, List<int>> bRemainingEdges = new Dictionary<int, List<int>>();
			// Kept trim curves are grouped by the index of the face they cut and are read by
			// BuildFaceLoops.
			Dictionary<int, List<ICurve>> aAllCurvesByFace = new Dictionary<int, List<ICurve>>();
			Dictionary<int, List<ICurve>> bAllCurvesByFace = new Dictionary<int, List<ICurve>>();

			// This stays null until a pair reaches the non-boundary branch, and then tracks
			// whether every such pair had a disjoint trim; once false it never returns to true.
			bool? foundCoplanarFacesThatDoNotTouch = null;

			for (int k = 0; k < aCurves.Length; k++)
			{
				TrimCurve trimA = (TrimCurve)aCurves[k];
				TrimCurve trimB = (TrimCurve)bCurves[k];

				Surface surfaceA = a.Faces[trimA.SegmentKey.FaceIndex].Parametric[trimA.SegmentKey.LoopIndex];
				Surface surfaceB = b.Faces[trimB.SegmentKey.FaceIndex].Parametric[trimB.SegmentKey.LoopIndex];

				Surface.ParametricSurfaceData surfaceAData = default(Surface.ParametricSurfaceData);
				surfaceAData.Source = surfaceA;
				// The prepared Result replaces the face surface for the box and containment tests
				// below; the face's own surface is kept only as Source.
				Surface.PrepareSurface(surfaceAData.Source, out surfaceAData.Start, out surfaceAData.End, out surfaceAData.Result);
				surfaceA = surfaceAData.Result;

				Surface.ParametricSurfaceData surfaceBData = default(Surface.ParametricSurfaceData);
				surfaceBData.Source = surfaceB;
				Surface.PrepareSurface(surfaceBData.Source, out surfaceBData.Start, out surfaceBData.End, out surfaceBData.Result);
				surfaceB = surfaceBData.Result;

				surfaceA.ControlBoundingBox(out Point3D aControlPointMin, out Point3D aControlPointMax);
				surfaceB.ControlBoundingBox(out Point3D bControlPointMin, out Point3D bControlPointMax);
				Utility.IntersectionBox(aControlPointMin, aControlPointMax, bControlPointMin, bControlPointMax, out Point3D min1, out Point3D max1);

				// relTol scales with the overlap of the two control boxes and with tol; for
				// example, an overlap diagonal of 10 and tol 0.01 give 1e-6.
				double relTol = new Size3D(min1, max1).Diagonal * 1e-05 * tol;

				bool keep0 = true;
				bool keep1 = true;

				bool aFC0ContainsC = surfaceA.ContainsCurve(aCurves[k], relTol, out bool aFC0gap, out int indexCtrPA);
				bool aFC1ContainsC = surfaceB.ContainsCurve(bCurves[k], relTol, out bool aFC1gap, out int indexCtrPB);

				// A curve contained by both surfaces is not stored as a cut. Only the edge indices
				// that ContainsCurve reports are tagged OnBothEdges, which the intersection branch
				// for coplanar faces reads later.
				if (aFC0ContainsC && aFC1ContainsC)
				{
					if (indexCtrPA != -1)
						a.Edges[indexCtrPA].SplitStatus = SplitEdgeStatus.OnBothEdges;

					if (indexCtrPB != -1)
						b.Edges[indexCtrPB].SplitStatus = SplitEdgeStatus.OnBothEdges;
				}
				else
				{
					// On a coplanar face, a's piece is dropped when b's surface contains the
					// curve. With a disjoint trim under union this needs a gap; in every other
					// case it needs no gap.
					if (trimA.IsCoplanar && a.Faces[trimA.SegmentKey.FaceIndex].coplanarFacesIndices != null)
					{
						if (!trimA.IsDisjoint || type != booleanOperationType.Union)
						{
							if (aFC1ContainsC && !aFC1gap)
							{
								keep0 = false;
							}
						}
						else if (trimA.IsDisjoint && type == booleanOperationType.Union)
						{
							if (aFC1ContainsC && aFC1gap)
							{
								keep0 = false;
							}
						}
					}

					// b's side mirrors a's test with the union role swapped: non-disjoint trims
					// and disjoint union trims are dropped when a contains the curve without a
					// gap, and disjoint trims of other types are dropped when it does so with a
					// gap.
					if (trimB.IsCoplanar && b.Faces[trimB.SegmentKey.FaceIndex].coplanarFacesIndices != null)
					{
						if (!trimB.IsDisjoint || trimB.IsDisjoint && type == booleanOperationType.Union)
						{
							if (aFC0ContainsC && !aFC0gap)
							{
								keep1 = false;
							}
						}
						else if (trimB.IsDisjoint && type != booleanOperationType.Union)
						{
							if (aFC0ContainsC && aFC0gap)
							{
								keep1 = false;
							}
						}
					}

					if (foundCoplanarFacesThatDoNotTouch == null || foundCoplanarFacesThatDoNotTouch.Value)
					{
						foundCoplanarFacesThatDoNotTouch = trimA.IsDisjoint || trimB.IsDisjoint;
					}

					// Reversal happens before the curve is stored, so the face loops built later
					// use the orientation the operation needs.
					if (keep0 && removeAFC0)
						trimA.Reverse();

					if (keep1 && removeAFC1)
						trimB.Reverse();

					if (keep0 && keep1) // intersection
					{
						// vertices
						ICurve c = trimA.Edge;
						int startVertex = -1;
						int endVertex = -1;
						Point3D a1 = c.StartPoint;
						Point3D a2 = c.EndPoint;

						Vertex a1V = new Vertex(a1.X, a1.Y, a1.Z);
						// The search stops at the first edge of a's face for which the out index,
						// a position in newVertices, is set.
						foreach (Loop loop in a.Faces[trimA.SegmentKey.FaceIndex].Loops)
						{
							foreach (OrientedEdge orientedEdge in loop.Segments)
							{
								Edge ce = edgesA[orientedEdge.CurveIndex];
								a.SplitEdgeAtVertex(ce, a1V, newVertices, aRemainingEdges, orientedEdge.CurveIndex, aTmpConvertVertices, out startVertex, min);
								if (startVertex != -1)
									break;
							}
							if (startVertex != -1)
								break;
						}

						// look in b vertices if the point is not found in this way it will be added to new vertices
						int bStartVertex = -1;
						// b's loops are searched as well so the point is registered on b's edges.
						// This break tests the returned original vertex index, so an interior cut
						// returns -1 and the scan goes on.
						foreach (Loop loop in b.Faces[trimB.SegmentKey.FaceIndex].Loops)
						{
							foreach (OrientedEdge orientedSegment in loop.Segments)
							{
								Edge ce = edgesB[orientedSegment.CurveIndex];
								if (b.SplitEdgeAtVertex(ce, a1V, newVertices, bRemainingEdges, orientedSegment.CurveIndex, bTmpConvertVertices, out bStartVertex, min) != -1)
									break;
							}
							if (bStartVertex != -1)
								break;
						}

						// Falls back to b's result when no edge of a's face held the point.
						if (startVertex == -1)
						{
							startVertex = bStartVertex;
						}

						// The end point goes through the same two searches as the start point.
						Vertex a2V = new Vertex(a2.X, a2.Y, a2.Z);

						foreach (Loop loop in a.Faces[trimA.SegmentKey.FaceIndex].Loops)
						{
							foreach (OrientedEdge orientedEdge in loop.Segments)
							{
								Edge ce = edgesA[orientedEdge.CurveIndex];
								a.SplitEdgeAtVertex(ce, a2V, newVertices, aRemainingEdges, orientedEdge.CurveIndex, aTmpConvertVertices, out endVertex, min);
								if (endVertex != -1)
									break;
							}
							if (endVertex != -1)
								break;
						}

						bStartVertex = -1;

						foreach (Loop loop in b.Faces[trimB.SegmentKey.FaceIndex].Loops)
						{
							foreach (OrientedEdge orientedSegment in loop.Segments)
							{
								Edge ce = edgesB[orientedSegment.CurveIndex];
								if (b.SplitEdgeAtVertex(ce, a2V, newVertices, bRemainingEdges, orientedSegment.CurveIndex, bTmpConvertVertices, out bStartVertex, min) != -1)
									break;
							}
							if (bStartVertex != -1)
								break;
						}

						if (endVertex == -1)
						{
							endVertex = bStartVertex;
						}

						// edge
						Edge ne = new Edge(c, startVertex, endVertex);
						// IndexOfNoReverse gives the index of an equal edge within min, or of ne
						// once added. An unchanged count means an earlier pair already produced
						// this edge.
						int count = newEdges.Count;
						int index = IndexOfNoReverse(ne, newEdges, min);
						trimA.EdgeIndex = index;
						trimA.FromBooleanIntersection = true;
						trimB.EdgeIndex = index;
						trimB.FromBooleanIntersection = true;
						if (count == newEdges.Count)
						{
							// no new edge was added
							keep0 &= aFC0ContainsC;
							keep1 &= aFC1ContainsC;
						}
					}

					if (keep0)
					{
						int index = trimA.SegmentKey.FaceIndex;
						if (!aAllCurvesByFace.ContainsKey(index))
							aAllCurvesByFace.Add(index, new List<ICurve>());
						aAllCurvesByFace[index].Add(trimA);
					}

					if (keep1)
					{
						int index = trimB.SegmentKey.FaceIndex;
						if (!bAllCurvesByFace.ContainsKey(index))
							bAllCurvesByFace.Add(index, new List<ICurve>());
						bAllCurvesByFace[index].Add(trimB);
					}
				}
			}

			// no faces were split and boolean operation is difference
			// important to have this check here to make it run faster
			if (newEdges.Count == 0 && type == booleanOperationType.Difference && foundCoplanarFacesThatDoNotTouch != null && foundCoplanarFacesThatDoNotTouch.Value)
			{
				FinalizeTopology(a.Vertices, a.Edges, a.Faces, a.Inners, false);
				FinalizeTopology(b.Vertices, b.Edges, b.Faces, b.Inners, false);
				return new[] { (Solid3D)a.Clone() };
			}

			foreach (int edgeIndex in aRemainingEdges.Keys)
			{
				// Each edge with recorded cut points is cloned and split at them. If SplitEdge
				// returns two pieces while edgesA holds 12 edges, the list for that edge becomes
				// [12, 13].
				Edge remainingEdge = (Edge)edgesA[edgeIndex].Clone();
				Edge[] splitRemainingEdge = a.SplitEdge(remainingEdge, newVertices, aRemainingEdges[edgeIndex]);
				aRemainingEdges[edgeIndex].Clear();
				for (int i = 0; i < splitRemainingEdge.Length; i++)
				{
					int count = edgesA.Count;
					edgesA.Add(splitRemainingEdge[i]);
					aRemainingEdges[edgeIndex].Add(count);
				}
			}

			foreach (var edgeIndex in bRemainingEdges.Keys)
			{
				// Same replacement of cut points by piece indices for b.
				var remainingEdge = (Edge)edgesB[edgeIndex].Clone();
				var splitRemainingEdge = b.SplitEdge(remainingEdge, newVertices, bRemainingEdges[edgeIndex]);
				bRemainingEdges[edgeIndex].Clear();
				for (int i = 0; i < splitRemainingEdge.Length; i++)
				{
					int count = edgesB.Count;
					edgesB.Add(splitRemainingEdge[i]);
					bRemainingEdges[edgeIndex].Add(count);
				}
			}

			try
			{
				// Union pre-pass: an uncut coplanar face of a is marked Visited when an opposite
				// coplanar face of b carries a curve whose FaceIndices[0] names it.
				for (int aFaceIndex = 0; aFaceIndex < a.Faces.Length; aFaceIndex++)
				{
					Face aFace = a.Faces[aFaceIndex];
					if (!aAllCurvesByFace.ContainsKey(aFaceIndex) && aFace.coplanarFacesIndices != null && type == booleanOperationType.Union && !aFace.Visited)
					{
						bool newE = true;
						for (int i = 0; i < aFace.coplanarFacesOpposite.Count; i++)
						{
							if (aFace.coplanarFacesOpposite[i])
							{
								int v = aFace.coplanarFacesIndices[i];
								if (bAllCurvesByFace.TryGetValue(v, out var list))
								{
									for (int j = 0; j < list.Count; j++)
									{
										if (((TrimCurve)list[j]).FaceIndices != null && ((TrimCurve)list[j]).FaceIndices[0] == aFaceIndex)
										{
											newE = false;
											aFace.Visited = true;
											break;
										}
									}
								}
							}

							if (!newE)
								break;
						}
					}
				}

				Surface[] aTopologies;
				for (int aFaceIndex = 0; aFaceIndex < a.Faces.Length; aFaceIndex++)
				{
					var aFace = a.Faces[aFaceIndex];

					// A face of a is rebuilt when curves cut it, or, for union and difference,
					// when only its edges were split at cut points.
					if (aAllCurvesByFace.ContainsKey(aFaceIndex) || (aFace.hasEdgesToSplit && type != booleanOperationType.Intersection))
					{
						aFace.Visited = true;

						// This is true only for a type outside union, intersection and difference,
						// because all three set a reversal flag.
						var invertNormal = !(removeAFC0 || removeAFC1);

						// BuildFaceLoops returns one loop set per face piece, with the matching
						// parametric surface at the same index in aTopologies.
						var contours = a.BuildFaceLoops(aFaceIndex, 0, edgesA, newEdges, aRemainingEdges, aEdgeSplittedVertices, aTmpConvertVertices, newVertices, newFaces, aAllCurvesByFace, out aTopologies, invertNormal);

						for (int i = 0; i < contours.Length; i++)
						{
							Loop[] tmp = contours[i];

							Plane planeCpy = aFace.plane != null ? (Plane)aFace.plane.Clone() : null;

							// Inversion flips every loop sense, reverses the parametric surface in
							// U and flips the plane copy, so loops, surface and plane all agree
							// with the flipped face sense.
							if (invertNormal)
							{
								foreach (Loop L in tmp)
								{
									L.Sense = !L.Sense;
								}

								aTopologies[i].ReverseU();

								planeCpy?.Flip();
							}

							var addFace = new Face((AnalyticSurf)aFace.Surface.Clone(), tmp, invertNormal ? !aFace.Sense : aFace.Sense)
							{
								Parametric = new[] { aTopologies[i] }, planeAlreadySet = aFace.planeAlreadySet, plane = planeCpy,
							};

							newFaces.Add(addFace);
						}
					}
					else if (!aAllCurvesByFace.ContainsKey(aFaceIndex) && !a.Faces[aFaceIndex].Visited && type == booleanOperationType.Intersection && a.Faces[aFaceIndex].coplanarFacesIndices != null)
					{
						bool allbelongstoIntersection = true;

						for (int i = 0; i < aFace.Loops.Length; i++)
						{
							Loop L = aFace.Loops[i];

							for (int j = 0; j < L.Segments.Length; j++)
							{
								if (a.Edges[L.Segments[j].CurveIndex].SplitStatus != SplitEdgeStatus.OnBothEdges)
								{
									allbelongstoIntersection = false;
									break;
								}
							}

							if (!allbelongstoIntersection)
							{
								break;
							}
						}

						if (allbelongstoIntersection)
						{
							// Only the first edge of a's first loop is matched. A same-direction
							// coplanar face of b qualifies when its loop count and first-loop size
							// are equal and one of its first-loop edges matches that edge within
							// tol.
							var aEdge = a.Edges[aFace.Loops[0].Segments[0].CurveIndex];

							var coplanarFacesInB = aFace.coplanarFacesIndices.ToArray();

							var found = false;

							for (int i = 0; i < coplanarFacesInB.Length; i++)
							{
								if (!aFace.coplanarFacesOpposite[i])
								{
									var f = b.Faces[coplanarFacesInB[i]];

									if (f.Loops.Length == aFace.Loops.Length && f.Loops[0].Segments.Length == aFace.Loops[0].Segments.Length)
									{
										for (int j = 0; j < f.Loops[0].Segments.Length; j++)
										{
											var bEdge = b.Edges[f.Loops[0].Segments[j].CurveIndex];

											bool reversed = false;

											// CompareCurves returns -1 for no match; the reversed
											// output is not read here.
											found = UtilityEx.CompareCurves(aEdge.Curve, bEdge.Curve, tol, ref reversed) != -1;

											if (found)
												break;
										}

										if (found)
											break;
									}
								}
							}

							if (found)
							{
								a.AddUnsplitFace(aFaceIndex, newFaces, aAllCurvesByFace, true, newVertices, aTmpConvertVertices, newEdges, aEdgeSplittedVertices, false);
							}
						}
					}
				}

				Surface[] bTopologies;
				for (int bFaceIndex = 0; bFaceIndex < b.Faces.Length; bFaceIndex++)
				{
					Face face = b.Faces[bFaceIndex];
					// A face of b is considered when it is cut, when it is coplanar with a, or
					// under union when its edges were split.
					if (bAllCurvesByFace.ContainsKey(bFaceIndex) || face.coplanarFacesIndices != null || (face.hasEdgesToSplit && type == booleanOperationType.Union))
					{
						bool newE = true;
						// Uncut faces with coplanar data are filtered. A face is skipped when an
						// opposite coplanar face of a holds a curve whose FaceIndices[1] names it.
						if (!bAllCurvesByFace.ContainsKey(bFaceIndex) && face.coplanarFacesOpposite != null)
						{
							for (int i = 0; i < face.coplanarFacesOpposite.Count; i++)
							{
								if (face.coplanarFacesOpposite[i])
								{
									int v = face.coplanarFacesIndices[i];
									if (aAllCurvesByFace.TryGetValue(v, out var list))
									{
										for (int j = 0; j < list.Count; j++)
										{
											if (((TrimCurve)list[j]).FaceIndices != null && ((TrimCurve)list[j]).FaceIndices[1] == bFaceIndex)
											{
												newE = false;
												face.Visited = true;
												break;
											}
										}
									}
								}

								if (!newE)
									break;
							}

							if (!newE)
								continue;

							if (!bAllCurvesByFace.ContainsKey(bFaceIndex))
							{
								bool isInsideA = false;
								// The start vertex of the first loop's first edge, taken in that
								// edge's direction of travel, is used to test the whole face.
								OrientedEdge oe0 = face.Loops[0].Segments[0];
								int pind = oe0.Sense ? b.Edges[oe0.CurveIndex].StartPointIndex : b.Edges[oe0.CurveIndex].EndPointIndex;
								for (int i = 0; i < face.coplanarFacesIndices.Count; i++)
								{
									// isInsideA means the point lies within min of a coplanar face
									// of a; such a face survives only for union.
									if (a.Faces[face.coplanarFacesIndices[i]].Parametric[0].CollideWithPoint(b.Vertices[pind], min))
									{
										isInsideA = true;
										break;
									}
								}

								if (isInsideA && type != booleanOperationType.Union)
									continue;

								// Union keeps the face when the point is outside a or on a
								// coplanar face. The other types reach this test only when the
								// point is not on a coplanar face, and keep the face when the
								// point is inside a.
								if (a.IsPointInside(b.Vertices[pind]) && !isInsideA)
								{
									if (type == booleanOperationType.Union)
										continue;
								}
								else if (type != booleanOperationType.Union)
									continue;
							}
						}

						face.Visited = true;

						// Only difference flips b's kept faces, using the same loop, surface and
						// plane flipping as for a.
						var invertNormal = type == booleanOperationType.Difference;

						var contours = b.BuildFaceLoops(bFaceIndex, 0, edgesB, newEdges, bRemainingEdges, bEdgeSplittedVertices, bTmpConvertVertices, newVertices, newFaces, bAllCurvesByFace, out bTopologies, invertNormal);

						for (int i = 0; i < contours.Length; i++)
						{
							Loop[] tmp = contours[i];
							Plane planeCpy = face.plane != null ? (Plane)face.plane.Clone() : null;

							if (invertNormal)
							{
								foreach (Loop L in tmp)
								{
									L.Sense = !L.Sense;
								}

								bTopologies[i].ReverseU();

								planeCpy?.Flip();
							}

							var addFace = new Face((AnalyticSurf)face.Surface.Clone(), tmp, invertNormal ? !face.Sense : face.Sense)
							{
								Parametric = new[] { bTopologies[i] }, planeAlreadySet = face.planeAlreadySet, plane = planeCpy
							};

							newFaces.Add(addFace);
						}
					}
				}
			}
			catch (VelsadexException)
			{
				// FinalizeTopology still runs on both inputs, as on the success path, before null
				// is returned.
				FinalizeTopology(a.Vertices, a.Edges, a.Faces, a.Inners, false);
				FinalizeTopology(b.Vertices, b.Edges, b.Faces, b.Inners, false);
				return null;
			}

			FinalizeTopology(a.vertices, a.edgeArray, a.faceArray, a.innerArray, false);
			FinalizeTopology(b.vertices, b.edgeArray, b.faceArray, b.innerArray, false);

			// Final result
			if (newVertices.Count > 0 && newEdges.Count > 0 && newFaces.Count > 0)
			{
				var vertices = newVertices.ToArray();
				Edge[] edges = newEdges.ToArray();
				Face[] faces = newFaces.ToArray();

				// The new arrays get no inner face sets and true as the last flag, unlike the
				// false passed for a and b.
				FinalizeTopology(vertices, edges, faces, new Face[0][], true);

				var solid = new Solid3D(vertices, edges, faces, null, false, tol);

				Solid3D[] solids;
				try
				{
					// Any exception while splitting into shells falls back to the single combined
					// solid.
					solids = SplitIntoShells(solid);
				}
				catch
				{
					solids = new[] { solid };
				}

				return solids;
			}

			// No intersections between the surfaces

			return null;
		}

		// Marks the coplanar face pairs of a and b and returns their number.
		private static int MarkCoplanarFaces(Solid3D a, Solid3D b)
		{
			int count = 0;

			for (int i = 0; i < a.Faces.Length; i++)
			{
				Face faceA = a.Faces[i];
				for (int j = 0; j < b.Faces.Length; j++)
				{
					Face faceB = b.Faces[j];
					// Each hit appends to both faces' parallel lists: entry n of
					// coplanarFacesIndices is the other face's index, and entry n of
					// coplanarFacesOpposite says whether the two faces point opposite ways. The
					// lists are never cleared here.
					if(faceA.intersectsFace(faceB, out bool opposite))
					{
						if(faceA.coplanarFacesIndices == null)
                        {
							faceA.coplanarFacesIndices = new List<int> { j };
							faceA.coplanarFacesOpposite = new List<bool> { opposite };
						}
						else
                        {
							faceA.coplanarFacesIndices.Add(j);
							faceA.coplanarFacesOpposite.Add(opposite);
						}

						if (faceB.coplanarFacesIndices == null)
						{
							faceB.coplanarFacesIndices = new List<int> { i };
							faceB.coplanarFacesOpposite = new List<bool> { opposite };
						}
						else
						{
							faceB.coplanarFacesIndices.Add(i);
							faceB.coplanarFacesOpposite.Add(opposite);
						}

						// Only b's face is marked Visited.
						faceB.Visited = true;

						count++;
					}
				}
			}

			return count;
		}

		/// <summary>
		/// Detects coplanar faces
		/// </summary>
		private void AssignFacePlanes(Surface s, ref Plane plane)
		{
			Solid3D a = this;

			// Without a plane from the caller, s is tested for planarity at 1e-6, and any plane
			// found goes back to the caller through ref.
			if (s != null && plane == null)
				s.IsPlanar(1e-06, out plane);

			if (plane != null)
			{
				for (int i = 0; i < a.Faces.Length; i++)
				{
					Plane fp;
					// Planarity is tested once per face. planeAlreadySet is set even for a
					// non-planar face, so on later calls fp comes from the stored plane.
					if (a.faceArray[i].planeAlreadySet)
					{
						fp = a.faceArray[i].plane;
					}
					else
					{
						if (a.Faces[i].Parametric[0].IsPlanar(1e-09, out fp))
						{
							a.Faces[i].plane = fp;
						}

						a.faceArray[i].planeAlreadySet = true;
					}

					if (fp != null && Plane.Intersection(plane, fp, out Segment3D _) == planeIntersectionType.Coplanar)
					{
						// Faces are coplanar
						bool opposite = Vector3D.AreOpposite(plane.AxisZ, fp.AxisZ);
						// The index -1 is recorded because the match is against a plane, not
						// against a face of another solid.
						if (a.Faces[i].coplanarFacesIndices == null)
						{
							a.Faces[i].coplanarFacesIndices = new List<int> { -1 };
							a.Faces[i].coplanarFacesOpposite = new List<bool> { opposite };
						}
						else
						{
							a.Faces[i].coplanarFacesIndices.Add(-1);
							a.Faces[i].coplanarFacesOpposite.Add(opposite);
						}
					}
				}
			}
		}

		/// <summary>
		/// Computes the size of the <see cref="Entity">entity</see> bounding box.
		/// </summary>
		/// <returns>The bounding box size.</returns>
		private Size3D GetBoundingSize()
		{
			Rebuild(0, true);
			GetBoundingBox(out Point3D min, out Point3D max);
			return new Size3D(min, max);
		}

		/// <summary>
		/// Compute the entity bounding box.
		/// </summary>
		/// <param name="min">The bounding box minimum corner.</param>
		/// <param name="max">The bounding box maximum corner.</param>
		private void GetBoundingBox(out Point3D min, out Point3D max)
		{
			Rebuild(0, true);

			List<Point3D> pts = new List<Point3D>();

			// The box encloses the control boxes of every parametric surface of every face; for
			// example, two surfaces give four corner points to ComputeBoundingBox.
			foreach (Face face in Faces)
			{
				foreach (Surface s in face.Parametric)
				{
					s.ControlBoundingBox(out Point3D surfacemin, out Point3D surfacemax);
					pts.Add(surfacemin);
					pts.Add(surfacemax);
				}
			}

			Utility.ComputeBoundingBox(pts.ToArray(), out min, out max);
		}

		/// <summary>
		/// Returns an original vertex index only when the point hits an edge end with no matching
		/// new vertex; interior cuts, misses and ends matching an existing new vertex return -1.
		/// The out index is the point's position in newVertices, and even a miss can leave it set
		/// by the lookup.
		/// </summary>
		private int SplitEdgeAtVertex(Edge edge, Vertex vertex, List<Point3D> newVertices, Dictionary<int, List<int>> remainingEdges, int edgeIndex, Dictionary<int, int> convertVertices, out int index, double tolerance)
		{
			VertexRecord record = new VertexRecord();
			record.Vertex = vertex;
			record.Distance = tolerance;

			double t = 0;
			// The lookup uses the caller's tolerance; Distance is then replaced for the on-curve
			// test.
			index = newVertices.FindIndex(record.Matches);

			// For example, a curve length of 50 and a RebuildTolerance of 0.01 allow 0.05 between
			// the point and its closest point on the curve.
			record.Distance = edge.Curve.Length() * RebuildTolerance / 10;

			edge.Curve.ClosestPointTo(record.Vertex, out t);

			if (Point3D.Distance(record.Vertex, edge.Curve.PointAt(t)) > record.Distance)
				return -1;

			Interval domain = edge.Curve.Domain;

			// A parameter strictly inside the domain, away from both ends, means the edge must be
			// cut here.
			if (domain.Includes(t, true) && !Utility.AreEqual(t, domain.Low, domain.Length) && !Utility.AreEqual(t, domain.High, domain.Length))
			{
				if (index == -1)
				{
					index = newVertices.Count;
					newVertices.Add(record.Vertex);
				}

				edge.SplitStatus = SplitEdgeStatus.NeedToTrim;
				// Both parent faces are flagged, which lets faces without their own curves be
				// rebuilt later.
				faceArray[edge.Parents[0]].hasEdgesToSplit = true;
				if (edge.Parents.Length > 1)
					faceArray[edge.Parents[1]].hasEdgesToSplit = true;

				// Cut indices for each edge are kept without duplicates.
				if (remainingEdges.TryGetValue(edgeIndex, out List<int> splitIndices))
				{
					if (!splitIndices.Contains(index))
						splitIndices.Add(index);
				}
				else
				{
					remainingEdges.Add(edgeIndex, new List<int> { index });
				}

				return -1;
			}

			// At an edge end the existing vertex is reused: it is marked Visited, a copy without
			// parents goes into newVertices, and the first mapping recorded for that original
			// index is kept.
			if (index == -1 && Utility.AreEqual(t, domain.Low, domain.Length))
			{
				((Vertex)Vertices[edge.StartPointIndex]).Visited = true;

				index = newVertices.Count;
				Vertex startCopy = (Vertex)Vertices[edge.StartPointIndex].Clone();
				startCopy.Parents = null;
				newVertices.Add(startCopy);

				if (!convertVertices.ContainsKey(edge.StartPointIndex))
					convertVertices.Add(edge.StartPointIndex, index);

				return edge.StartPointIndex;
			}

			if (index == -1 && Utility.AreEqual(t, domain.High, domain.Length))
			{
				((Vertex)Vertices[edge.EndPointIndex]).Visited = true;

				index = newVertices.Count;
				Vertex endCopy = (Vertex)Vertices[edge.EndPointIndex].Clone();
				endCopy.Parents = null;
				newVertices.Add(endCopy);

				if (!convertVertices.ContainsKey(edge.EndPointIndex))
					convertVertices.Add(edge.EndPointIndex, index);

				return edge.EndPointIndex;
			}

			return -1;
		}
	}
}
