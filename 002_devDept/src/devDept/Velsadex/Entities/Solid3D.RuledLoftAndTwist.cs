/*
 * Builds boundary-representation solids in three ways: by ruling between two trimmed surfaces, by
 * lofting through a list of curves, and by extruding a profile with a twist. It also has a helper
 * that appends the vertices, edges and face made when one profile curve is revolved. Ruled splits
 * the trimming contours into outer and inner chains and passes them to BuildRuledTopology, which
 * creates two vertices, a bottom, top and side edge, and one ruled face per curve; Ruled then adds
 * the bottom and top faces and runs FixTopology. Loft and ExtrudeWithTwist check their input, get
 * surfaces from Surface, work out the cap planes and a flip flag, and hand all of it to iys.
 * AppendRevolvedTopology adds to vertex, edge and face lists that the caller owns and keeps across
 * curve indices, and stores each curve's profile edges in startEdges and endEdges.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Collections;
using System.Collections.Generic;
using devDept.Geometry;
using devDept;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
namespace devDept.Velsadex.Entities
{
    public partial class Solid3D : Entity, IFace, ISelectableEntity, IFaceSelectable
    {
        /// <summary>
        /// Appends the topology for curve number index of a count-curve profile revolved by angle
        /// about axis through center. For a closed profile, the last curve links back to
        /// firstVertex and firstEdge, so those must be the indices given to the first curve. Index
        /// guesses such as endVertex = rotatedStartVertex + 1 assume the next curve's start vertex
        /// and start arc are appended right after this call.
        /// </summary>
        private static void AppendRevolvedTopology(ICurve curve, bool closed, int index, int count, double angle, Vector3D axis, Point3D center, int firstVertex, int firstEdge, ref List<Point3D> vertices, ref List<Solid3D.Edge> edges, ref List<Solid3D.Face> faces, ref Solid3D.OrientedEdge[] startEdges, ref Solid3D.OrientedEdge[] endEdges)
        {
            // The angle is taken modulo 2π, so 2π and 4π both count as a full turn. A full turn
            // creates no rotated copies of vertices or edges, because the rotated profile would
            // coincide with the original.
            bool fullTurn = Math.Abs(angle % 6.283185307179586) < 1E-06;
            // The returned vector serves as the radial direction of the arc planes and of the seam
            // plane at 163. The out distance scales the planarity tolerance at 164.
            Vector3D radial = curve.GetNurbsForm().iie(new Segment3D(center, center + axis), out double distance);
            Vector3D normal = Vector3D.Cross(axis, radial);
            Point3D startProjection = curve.StartPoint.ProjectTo(new Segment3D(center, center + axis));
            // An end lying on the axis within 1e-6 sweeps no circle, so it gets no arc edge and no
            // rotated vertex.
            bool startOnAxis = Point3D.Distance(startProjection, curve.StartPoint) < 1E-06;
            Point3D endProjection = curve.EndPoint.ProjectTo(new Segment3D(center, center + axis));
            bool endOnAxis = Point3D.Distance(endProjection, curve.EndPoint) < 1E-06;
            bool lineOnAxis = false;
            bool radialLine = false;
            bool reversed = false;
            if (UtilityEx.IsLine(curve))
            {
                Vector3D startTangent = curve.StartTangent;
                lineOnAxis = (startOnAxis && endOnAxis);
                // A radial line lies perpendicular to the axis and along the radial direction.
                // Revolving it sweeps a flat ring, or a disk if one end is on the axis.
                radialLine = (Vector3D.AreOrthogonal(startTangent, axis) && Vector3D.AreParallel(startTangent, radial));
                if (radialLine)
                {
                    reversed = Vector3D.AreOpposite(radial, startTangent);
                }
            }
            int startVertex = -1;
            int rotatedStartVertex = -1;
            int endVertex = -1;
            int rotatedEndVertex = -1;
            Point3D startPoint = (Point3D)curve.StartPoint.Clone();
            Point3D endPoint = (Point3D)curve.EndPoint.Clone();
            // startVertex is the index that the next appended vertex will get. In the full-turn
            // radial case with the start on the axis, nothing is added here, so the index is the
            // slot the following vertex will fill.
            startVertex = vertices.Count;
            if (!(startOnAxis && radialLine && fullTurn))
            {
                vertices.Add(new Solid3D.Vertex(startPoint.X, startPoint.Y, startPoint.Z));
            }
            rotatedStartVertex = startVertex;
            if (!fullTurn && !startOnAxis)
            {
                rotatedStartVertex = vertices.Count;
                startPoint.TransformBy(new Rotation(angle, axis, center));
                vertices.Add(new Solid3D.Vertex(startPoint.X, startPoint.Y, startPoint.Z));
            }
            // This points to the vertex the next curve will add as its start. For example, with
            // start vertices at n and n+1, endVertex is n+2 and rotatedEndVertex (68) is n+3. The
            // open profile's last curve adds its own end vertices instead, and the closed
            // profile's last curve wraps to firstVertex.
            endVertex = rotatedStartVertex + 1;
            if (!closed && index == count - 1)
            {
                endVertex = vertices.Count;
                vertices.Add(new Solid3D.Vertex(endPoint.X, endPoint.Y, endPoint.Z));
            }
            else
            {
                if (index == count - 1)
                {
                    endVertex = firstVertex;
                }
            }
            rotatedEndVertex = ((fullTurn || endOnAxis) ? endVertex : (endVertex + 1));
            if (!fullTurn && !endOnAxis && !closed && index == count - 1)
            {
                rotatedEndVertex = vertices.Count;
                endPoint.TransformBy(new Rotation(angle, axis, center));
                vertices.Add(new Solid3D.Vertex(endPoint.X, endPoint.Y, endPoint.Z));
            }
            int profileEdge = -1;
            int rotatedProfileEdge = -1;
            int startArcEdge = -1;
            int endArcEdge = -1;
            // The original curve is cloned once. This clone gets rotated at 95, and each edge
            // stores a further clone of it.
            Entity entity = (Entity)((Entity)curve).Clone();
            if (!startOnAxis)
            {
                startArcEdge = edges.Count;
                // The start circle lies in the plane through the axis projection of the start
                // point, spanned by the radial and normal directions. Its radius is the distance
                // from that point to the axis.
                Arc crv = new Arc(new Plane(startProjection, radial, normal), startProjection, Point3D.Distance(startProjection, curve.StartPoint), (Point3D)vertices[startVertex].Clone(), (Point3D)vertices[rotatedStartVertex].Clone(), false);
                edges.Add(new Solid3D.Edge(crv, startVertex, rotatedStartVertex));
            }
            // A radial line turned a full turn needs no profile edge, because its face is bounded
            // by circles only.
            if (!fullTurn || !radialLine)
            {
                profileEdge = edges.Count;
                edges.Add(new Solid3D.Edge((ICurve)entity.Clone(), startVertex, endVertex));
            }
            rotatedProfileEdge = profileEdge;
            // A line lying on the axis gives no rotated copy, since rotation leaves it in place.
            if (!fullTurn && !lineOnAxis)
            {
                rotatedProfileEdge = edges.Count;
                entity.TransformBy(new Rotation(angle, axis, center));
                edges.Add(new Solid3D.Edge((ICurve)entity.Clone(), rotatedStartVertex, rotatedEndVertex));
            }
            if (!closed && index == count - 1 && !endOnAxis)
            {
                Arc crv2 = new Arc(new Plane(endProjection, radial, normal), endProjection, Point3D.Distance(endProjection, curve.EndPoint), (Point3D)vertices[endVertex].Clone(), (Point3D)vertices[rotatedEndVertex].Clone(), false);
                endArcEdge = edges.Count;
                edges.Add(new Solid3D.Edge(crv2, endVertex, rotatedEndVertex));
            }
            else if (closed && index == count - 1 && !endOnAxis)
            {
                endArcEdge = firstEdge;
            }
            else
            {
                // When the curve is not the last one, the end arc is not created here. Its index
                // is set to edges.Count, which is the start arc the next curve adds first at 82.
                if (!(index == count - 1) && !endOnAxis)
                {
                    endArcEdge = edges.Count;
                }
            }
            List<Solid3D.OrientedEdge> outerLoop = new List<Solid3D.OrientedEdge>(1);
            List<Solid3D.OrientedEdge> innerLoop = new List<Solid3D.OrientedEdge>(1);
            // With no profile edges, the face is bounded only by the start and end circles.
            // reversed decides which circle goes into the first loop and which orientation each
            // one is used with. An end on the axis has no circle, so that loop is left empty and
            // the face becomes a disk.
            if (fullTurn && radialLine)
            {
                if (reversed)
                {
                    outerLoop.Add(new Solid3D.OrientedEdge(startArcEdge, true));
                    if (endArcEdge != -1)
                    {
                        innerLoop.Add(new Solid3D.OrientedEdge(endArcEdge, false));
                    }
                }
                else
                {
                    outerLoop.Add(new Solid3D.OrientedEdge(endArcEdge, false));
                    if (startArcEdge != -1)
                    {
                        innerLoop.Add(new Solid3D.OrientedEdge(startArcEdge, true));
                    }
                }
            }
            else
            {
                // The general face loop runs profile edge, start arc, rotated profile edge, end
                // arc. Each piece that is missing because of an on-axis end or a full turn is
                // skipped, so the loop can have two to four edges.
                outerLoop = new List<Solid3D.OrientedEdge>(4);
                if (profileEdge != -1)
                {
                    outerLoop.Add(new Solid3D.OrientedEdge(profileEdge, false));
                }
                if (startArcEdge != -1)
                {
                    outerLoop.Add(new Solid3D.OrientedEdge(startArcEdge, true));
                }
                if (rotatedProfileEdge != -1)
                {
                    outerLoop.Add(new Solid3D.OrientedEdge(rotatedProfileEdge, true));
                }
                if (endArcEdge != -1)
                {
                    outerLoop.Add(new Solid3D.OrientedEdge(endArcEdge, false));
                }
            }
            // These are kept per curve index so the caller can build the caps. In the full-turn
            // radial case, profileEdge is -1.
            startEdges[index] = new Solid3D.OrientedEdge(profileEdge, true);
            endEdges[index] = new Solid3D.OrientedEdge(rotatedProfileEdge, true);
            // A line on the axis contributes edges but no face, since it sweeps no area.
            if (lineOnAxis)
            {
                return;
            }
            AnalyticSurf analyticSurf = null;
            Plane plane = new Plane(center, radial, axis);
            // The planar test uses a tolerance of distance * 1e-6. A radial line in the plane
            // through the axis gets a PlanarSurf whose normal points along the axis or against it,
            // depending on reversed.
            if (curve.IsInPlane(plane, distance * 1E-06) && radialLine)
            {
                Vector3D planeNormal = reversed ? axis : (axis * -1.0);
                analyticSurf = new PlanarSurf(curve.StartPoint, planeNormal, radial, 0);
            }
            else
            {
                Surface[] surfaces = curve.RevolveAsSurface(0.0, angle, axis, center);
                if (surfaces.Length != 0)
                {
                    // A RevolvedSurface is rebuilt as a RevolvedSurf from cloned copies of its
                    // center, axis, seam X axis and generatrix. Any other surface is converted
                    // with ToAnalyticSurf. If no surface is returned, no face is added.
                    if (surfaces[0] is RevolvedSurface)
                    {
                        RevolvedSurface revolvedSurface = (RevolvedSurface)surfaces[0];
                        analyticSurf = new RevolvedSurf((Point3D)((Point2D)revolvedSurface.Center).Clone(), (Vector3D)((Point2D)revolvedSurface.Axis).Clone(), (Vector3D)((Point2D)revolvedSurface.SeamPlane.AxisX).Clone(), (ICurve)((Entity)revolvedSurface.Generatrix).Clone(), 0);
                    }
                    else
                    {
                        analyticSurf = surfaces[0].ToAnalyticSurf();
                    }
                }
            }
            if (analyticSurf != null)
            {
                Solid3D.Loop[] loops;
                if (innerLoop.Count != 0)
                {
                    loops = new Solid3D.Loop[]
					{
						new Solid3D.Loop(outerLoop.ToArray()),
						new Solid3D.Loop(innerLoop.ToArray())
					};
                }
                else
                {
                    loops = new Solid3D.Loop[]
					{
						new Solid3D.Loop(outerLoop.ToArray())
					};
                }
                faces.Add(new Solid3D.Face(analyticSurf, loops, true, null));
            }
        }
        /// <summary>
        /// The bottom and top surfaces must have the same number of trimming contours and the same
        /// closedness in U and V. Their trimming curves are paired by index, which gives one ruled
        /// side face per pair.
        /// </summary>
        public static Solid3D Ruled(Surface bottom, Surface top, double tolerance = 0.001)
        {
            if (bottom.Trimming.ContourList.Count != top.Trimming.ContourList.Count)
            {
                throw new VelsadexException(ResourceStrings.fiz(1484006333));
            }
            if (bottom.IsClosedU != top.IsClosedU || bottom.IsClosedV != top.IsClosedV)
            {
                throw new VelsadexException(ResourceStrings.fiz(1484005969));
            }
            // Only the first contour is walked for seam splitting. Any further contours are copied
            // directly as inner loops at 317.
            ICurve[] bottomCurves = bottom.Trimming.ContourList[0].GetIndividualCurves();
            ICurve[] topCurves = top.Trimming.ContourList[0].GetIndividualCurves();
            List<ICurve> outerBottom = new List<ICurve>(bottomCurves.Length);
            List<ICurve> outerTop = new List<ICurve>(bottomCurves.Length);
            bool countMismatch = outerBottom.Count != outerTop.Count;
            if (countMismatch)
            {
                throw new VelsadexException(ResourceStrings.fiz(1484005985));
            }
            List<ICurve[]> innerBottom = new List<ICurve[]>(bottom.Trimming.ContourList.Count - 1);
            List<ICurve[]> innerTop = new List<ICurve[]>(top.Trimming.ContourList.Count - 1);
            List<ICurve> bottomChain = new List<ICurve>();
            List<ICurve> topChain = new List<ICurve>();
            bool collecting = false;
            int index = 0;
            int processed = 0;
            // Walks the first contour in a cycle, starting at index 0. A trimming curve that lies
            // on a seam of a closed surface is set to null, counted as processed, and closes the
            // chain collected so far. Collecting only starts after the first seam curve, or once
            // the last index is reached, so curves before that point are gathered on a later pass.
            // The loop ends when processed equals the number of curves.
            while (bottomCurves.Length > processed)
            {
                // Example with four curves and no seam curve: indices 0 to 2 are skipped, index 3
                // turns collecting on, and indices 0 to 3 are then added. Back at index 0, the
                // chain holds 4 curves, so it is closed here and processed becomes 4.
                if (bottomCurves[index] == null || (index == 0 && bottomChain.Count == bottomCurves.Length))
                {
                    if (bottomChain.Count > 0)
                    {
                        CompositeCurve compositeCurve = new CompositeCurve(bottomChain, false);
                        // Orientation is judged in a plane normal to the bottom surface at the
                        // parameter of the chain's first start point. A clockwise chain becomes an
                        // inner loop, and any other chain replaces the outer loop.
                        bottom.PointInversion(bottomChain[0].StartPoint, tolerance, out Point2D point2D);
                        Plane plane = new Plane(Point3D.Origin, bottom.Normal(point2D));
                        compositeCurve.Regen(tolerance);
                        bool clockwise = compositeCurve.IsOrientedClockwise(plane);
                        ICurve[] bottomSet = new ICurve[bottomChain.Count];
                        ICurve[] topSet = new ICurve[topChain.Count];
                        processed += bottomChain.Count;
                        bottomSet = bottomChain.ToArray();
                        topSet = topChain.ToArray();
                        if (clockwise)
                        {
                            innerBottom.Add(bottomSet);
                            innerTop.Add(topSet);
                        }
                        else
                        {
                            outerBottom = System.Linq.Enumerable.ToList<ICurve>(bottomSet);
                            outerTop = System.Linq.Enumerable.ToList<ICurve>(topSet);
                        }
                        bottomChain.Clear();
                        topChain.Clear();
                    }
                    index = ((index < bottomCurves.Length - 1) ? (index + 1) : 0);
                }
                else
                {
                    TrimCurve bottomTrim = (TrimCurve)bottomCurves[index];
                    TrimCurve topTrim = (TrimCurve)topCurves[index];
                    // Seams are tested on the bottom surface only. The top curve at the same index
                    // is dropped along with the bottom one. Example: with four curves where curve
                    // 1 is on the seam, curves 2, 3 and 0 form one chain, which is closed on the
                    // second visit to index 1, giving processed = 4.
                    if ((bottom.IsClosedU && bottom.IsOnSeamU(bottomTrim.Edge, 0.0)) || (bottom.IsClosedV && bottom.IsOnSeamV(bottomTrim.Edge, 0.0)))
                    {
                        bottomCurves[index] = (topCurves[index] = null);
                        processed++;
                        bool hasChain = bottomChain.Count > 0;
                        if (hasChain)
                        {
                            CompositeCurve compositeCurve2 = new CompositeCurve(bottomChain, false);
                            bottom.PointInversion(bottomChain[0].StartPoint, tolerance, out Point2D point2D2);
                            Plane plane2 = new Plane(Point3D.Origin, bottom.Normal(point2D2));
                            compositeCurve2.Regen(tolerance);
                            bool clockwise2 = compositeCurve2.IsOrientedClockwise(plane2);
                            ICurve[] bottomSet2 = new ICurve[bottomChain.Count];
                            ICurve[] topSet2 = new ICurve[topChain.Count];
                            processed += bottomChain.Count;
                            bottomSet2 = bottomChain.ToArray();
                            topSet2 = topChain.ToArray();
                            if (clockwise2)
                            {
                                innerBottom.Add(bottomSet2);
                                innerTop.Add(topSet2);
                            }
                            else
                            {
                                outerBottom = System.Linq.Enumerable.ToList<ICurve>(bottomSet2);
                                outerTop = System.Linq.Enumerable.ToList<ICurve>(topSet2);
                            }
                            bottomChain.Clear();
                            topChain.Clear();
                        }
                        collecting = true;
                    }
                    else
                    {
                        if (collecting)
                        {
                            bottomChain.Add(bottomTrim.Edge);
                            topChain.Add(topTrim.Edge);
                        }
                        else
                        {
                            if (index == bottomCurves.Length - 1)
                            {
                                collecting = true;
                            }
                        }
                    }
                    index = ((index < bottomCurves.Length - 1) ? (index + 1) : 0);
                }
            }
            if (bottom.Trimming.ContourList.Count > 1)
            {
                // Each inner contour must have the same number of curves on the bottom and on the
                // top. The edges of their trim curves are paired by position.
                for (int i = 1; i < bottom.Trimming.ContourList.Count; i++)
                {
                    ICurve[] bottomInner = bottom.Trimming.ContourList[i].GetIndividualCurves();
                    innerBottom.Add(new ICurve[bottomInner.Length]);
                    ICurve[] topInner = top.Trimming.ContourList[i].GetIndividualCurves();
                    innerTop.Add(new ICurve[topInner.Length]);
                    bool lengthMismatch = bottomInner.Length != topInner.Length;
                    if (lengthMismatch)
                    {
                        throw new VelsadexException(ResourceStrings.fiz(1484005897));
                    }
                    for (int j = 0; j < bottomInner.Length; j++)
                    {
                        TrimCurve bottomInnerTrim = (TrimCurve)bottomInner[j];
                        innerBottom[innerBottom.Count - 1][j] = bottomInnerTrim.Edge;
                        TrimCurve topInnerTrim = (TrimCurve)topInner[j];
                        innerTop[innerTop.Count - 1][j] = topInnerTrim.Edge;
                    }
                }
            }
            Point3D[] vertices;
            List<Solid3D.Edge> edges;
            List<Solid3D.Face> faces;
            Solid3D.Loop[] bottomLoops;
            Solid3D.Loop[] topLoops;
            Solid3D.BuildRuledTopology(outerBottom.ToArray(), innerBottom.ToArray(), outerTop.ToArray(), innerTop.ToArray(), out vertices, out edges, out faces, out bottomLoops, out topLoops);
            // The bottom face is added with sense false and the top face with sense true. Each
            // surface's Index is set to its position in faces, after the side faces created by
            // BuildRuledTopology.
            AnalyticSurf analyticSurf = bottom.ToAnalyticSurf();
            analyticSurf.Index = faces.Count;
            faces.Add(new Solid3D.Face(analyticSurf, bottomLoops, false, null));
            AnalyticSurf analyticSurf2 = top.ToAnalyticSurf();
            analyticSurf2.Index = faces.Count;
            faces.Add(new Solid3D.Face(analyticSurf2, topLoops, true, null));
            Solid3D solid3D = new Solid3D(vertices, edges.ToArray(), faces.ToArray(), (Solid3D.Face[][])null, false, tolerance);
            // FixTopology replaces solid3D through its out parameter, and the replaced object is
            // the one returned.
            solid3D.FixTopology(out solid3D);
            return solid3D;
        }
        /// <summary>
        /// Vertex layout: curve j of the outer loop gets vertex 2j for its bottom start and 2j+1
        /// for its top start, and inner loops continue the same pattern. Each curve gets a bottom
        /// edge, a top edge unless the top curve is a point, and a side line joining its two start
        /// vertices.
        /// </summary>
        private static void BuildRuledTopology(ICurve[] bottomOuter, ICurve[][] bottomInner, ICurve[] topOuter, ICurve[][] topInner, out Point3D[] vertices, out List<Solid3D.Edge> edges, out List<Solid3D.Face> faces, out Solid3D.Loop[] bottomLoops, out Solid3D.Loop[] topLoops)
        {
            int outerCount = bottomOuter.Length;
            int innerCount = 0;
            for (int j = 0; j < bottomInner.Length; j++)
            {
                innerCount += bottomInner[j].Length;
            }
            int totalCount = outerCount + innerCount;
            // Two vertices per curve, and at most three edges per curve.
            vertices = new Point3D[totalCount * 2];
            edges = new List<Solid3D.Edge>(totalCount * 3);
            Solid3D.OrientedEdge[] bottomOuterEdges = new Solid3D.OrientedEdge[outerCount];
            List<Solid3D.OrientedEdge> topOuterEdges = new List<Solid3D.OrientedEdge>(outerCount);
            List<Solid3D.OrientedEdge>[] outerFaceEdges = new List<Solid3D.OrientedEdge>[outerCount];
            int vertexIndex = 0;
            int edgeIndex = 0;
            for (int j = 0; j < outerCount; j++)
            {
                ICurve bottomCurve = (ICurve)((Entity)bottomOuter[j]).Clone();
                ICurve topCurve = (ICurve)((Entity)topOuter[j]).Clone();
                vertices[vertexIndex++] = new Solid3D.Vertex(((Point3D)((Point3D)bottomCurve.StartPoint).Clone()).ToArray());
                vertices[vertexIndex++] = new Solid3D.Vertex(((Point3D)((Point3D)topCurve.StartPoint).Clone()).ToArray());
                int bottomEdge = edgeIndex;
                edgeIndex++;
                // When the top curve is a point, no top edge is made. topEdge stays 0 as a
                // placeholder that is never added to a loop, but the top vertex is still stored.
                int topEdge = 0;
                if (!topCurve.IsPoint)
                {
                    topEdge = edgeIndex;
                    edgeIndex++;
                }
                int sideEdge = edgeIndex;
                edgeIndex++;
                // This is the side edge of the next curve. Example with three curves and no point
                // tops: the edges are 0,1,2 / 3,4,5 / 6,7,8. Curve 0 gets 3 + 2 = 5, and the last
                // curve wraps to edge 2, the first side edge (edge 1 when the top curve is a
                // point).
                int nextSideEdge = (j + 1 == outerCount) ? ((!topCurve.IsPoint) ? 2 : 1) : (edgeIndex + 2);
                bottomOuterEdges[j] = new Solid3D.OrientedEdge(bottomEdge, true);
                // The last curve's bottom and top edges end at vertices 0 and 1. This closes the
                // outer loop.
                edges.Add(new Solid3D.Edge(bottomCurve, vertexIndex - 2, (j == outerCount - 1) ? 0 : vertexIndex));
                if (!topCurve.IsPoint)
                {
                    topOuterEdges.Add(new Solid3D.OrientedEdge(topEdge, true));
                    edges.Add(new Solid3D.Edge(topCurve, vertexIndex - 1, (j == outerCount - 1) ? 1 : (vertexIndex + 1)));
                }
                Line crv = new Line((Point3D)((Point2D)bottomCurve.StartPoint).Clone(), (Point3D)((Point2D)topCurve.StartPoint).Clone());
                edges.Add(new Solid3D.Edge(crv, vertexIndex - 2, vertexIndex - 1));
                outerFaceEdges[j] = new List<Solid3D.OrientedEdge>(4);
                // Each side face runs bottom edge forward, next side edge forward, top edge
                // reversed, and its own side edge reversed. That gives four edges, or three when
                // the top curve is a point.
                outerFaceEdges[j].Add(new Solid3D.OrientedEdge(bottomEdge, true));
                outerFaceEdges[j].Add(new Solid3D.OrientedEdge(nextSideEdge, true));
                if (!topCurve.IsPoint)
                {
                    outerFaceEdges[j].Add(new Solid3D.OrientedEdge(topEdge, false));
                }
                outerFaceEdges[j].Add(new Solid3D.OrientedEdge(sideEdge, false));
            }
            Solid3D.OrientedEdge[][] bottomInnerEdges = new Solid3D.OrientedEdge[bottomInner.Length][];
            List<Solid3D.OrientedEdge>[] topInnerEdges = new List<Solid3D.OrientedEdge>[topInner.Length];
            List<Solid3D.OrientedEdge>[][] innerFaceEdges = new List<Solid3D.OrientedEdge>[bottomInner.Length][];
            for (int j = 0; j < bottomInner.Length; j++)
            {
                int loopCount = bottomInner[j].Length;
                bottomInnerEdges[j] = new Solid3D.OrientedEdge[loopCount];
                topInnerEdges[j] = new List<Solid3D.OrientedEdge>(loopCount);
                innerFaceEdges[j] = new List<Solid3D.OrientedEdge>[loopCount];
                // The first edge and first vertex of each inner loop are recorded, so that its
                // last curve wraps to this loop's first curve and not to the outer loop.
                int firstLoopEdge = edgeIndex;
                int firstLoopVertex = vertexIndex;
                for (int k = 0; k < loopCount; k++)
                {
                    ICurve innerBottomCurve = (ICurve)((Entity)bottomInner[j][k]).Clone();
                    ICurve innerTopCurve = (ICurve)((Entity)topInner[j][k]).Clone();
                    vertices[vertexIndex++] = new Solid3D.Vertex(((Point3D)((Point3D)innerBottomCurve.StartPoint).Clone()).ToArray());
                    vertices[vertexIndex++] = new Solid3D.Vertex(((Point3D)((Point3D)innerTopCurve.StartPoint).Clone()).ToArray());
                    int innerBottomEdge = edgeIndex;
                    edgeIndex++;
                    int innerTopEdge = 0;
                    if (!innerTopCurve.IsPoint)
                    {
                        innerTopEdge = edgeIndex;
                        edgeIndex++;
                    }
                    int innerSideEdge = edgeIndex;
                    edgeIndex++;
                    int innerNextSideEdge = (k + 1 == loopCount) ? ((!innerTopCurve.IsPoint) ? (firstLoopEdge + 2) : (firstLoopEdge + 1)) : (edgeIndex + 2);
                    bottomInnerEdges[j][k] = new Solid3D.OrientedEdge(innerBottomEdge, true);
                    edges.Add(new Solid3D.Edge(innerBottomCurve, vertexIndex - 2, (k == loopCount - 1) ? firstLoopVertex : vertexIndex));
                    if (!innerTopCurve.IsPoint)
                    {
                        topInnerEdges[j].Add(new Solid3D.OrientedEdge(innerTopEdge, true));
                        edges.Add(new Solid3D.Edge(innerTopCurve, vertexIndex - 1, (k == loopCount - 1) ? (firstLoopVertex + 1) : (vertexIndex + 1)));
                    }
                    Line crv2 = new Line((Point3D)((Point2D)innerBottomCurve.StartPoint).Clone(), (Point3D)((Point2D)innerTopCurve.StartPoint).Clone());
                    edges.Add(new Solid3D.Edge(crv2, vertexIndex - 2, vertexIndex - 1));
                    innerFaceEdges[j][k] = new List<Solid3D.OrientedEdge>(4);
                    innerFaceEdges[j][k].Add(new Solid3D.OrientedEdge(innerBottomEdge, true));
                    innerFaceEdges[j][k].Add(new Solid3D.OrientedEdge(innerNextSideEdge, true));
                    if (!innerTopCurve.IsPoint)
                    {
                        innerFaceEdges[j][k].Add(new Solid3D.OrientedEdge(innerTopEdge, false));
                    }
                    innerFaceEdges[j][k].Add(new Solid3D.OrientedEdge(innerSideEdge, false));
                }
            }
            // There is one side face per curve, plus room for the bottom and top faces that Ruled
            // appends.
            faces = new List<Solid3D.Face>(totalCount + 2);
            int faceIndex = 0;
            for (int j = 0; j < bottomOuter.Length; j++)
            {
                // Each side face is the ruled surface between the matching bottom and top curves,
                // converted to an analytic surface. The outer side faces use the one-argument Loop
                // constructor, while the inner side faces pass false.
                AnalyticSurf value = Surface.Ruled(bottomOuter[j], topOuter[j]).ToAnalyticSurf();
                // faceIndex advances per side face, so each side face gets its own Index.
                value.Index = faceIndex++;
                faces.Add(new Solid3D.Face(value, new Solid3D.Loop(outerFaceEdges[j].ToArray()), true, null));
            }
            for (int j = 0; j < bottomInner.Length; j++)
            {
                for (int k = 0; k < bottomInner[j].Length; k++)
                {
                    AnalyticSurf value2 = Surface.Ruled(bottomInner[j][k], topInner[j][k]).ToAnalyticSurf();
                    value2.Index = faceIndex++;
                    faces.Add(new Solid3D.Face(value2, new Solid3D.Loop(innerFaceEdges[j][k].ToArray(), false), true, null));
                }
            }
            // Entry 0 holds the outer loop and entries 1 onwards hold the inner loops in input
            // order. The top loops contain only edges from top curves that are not points.
            bottomLoops = new Solid3D.Loop[bottomInner.Length + 1];
            topLoops = new Solid3D.Loop[bottomInner.Length + 1];
            for (int j = 0; j < bottomInner.Length + 1; j++)
            {
                bottomLoops[j] = ((j == 0) ? new Solid3D.Loop(bottomOuterEdges, false) : new Solid3D.Loop(bottomInnerEdges[j - 1], false));
                topLoops[j] = ((j == 0) ? new Solid3D.Loop(topOuterEdges.ToArray()) : new Solid3D.Loop(topInnerEdges[j - 1].ToArray()));
            }
        }
        public static Solid3D Loft(params ICurve[] curveList)
        {
            // The shortcut overload uses degree 3, splits at corners, adds end caps and uses
            // tolerance 0.001.
            return Solid3D.Loft(curveList, 3, true, true, 0.001);
        }
        public static Solid3D Loft(IList<ICurve> curveList, int degree, bool splitAtCorners = true, bool endCaps = true, double tolerance = 0.001)
        {
            // The degree is clamped according to the number of curves.
            UtilityEx.ClampDegree(curveList.Count, ref degree);
            bool startsWithPoint = curveList[0] is Point;
            bool endsWithPoint = curveList[curveList.Count - 1] is Point;
            // Closedness is taken from the first curve, or from the second curve when the first is
            // a Point.
            bool closed;
            if (startsWithPoint)
            {
                closed = curveList[1].IsClosed;
            }
            else
            {
                closed = curveList[0].IsClosed;
            }
            bool flipped = false;
            // End caps need closed sections.
            if (!closed && endCaps)
            {
                throw new VelsadexException(ResourceStrings.fiz(1484006114));
            }
            // Points are allowed only at the first and last positions. Every other curve must
            // match the closedness found above; an end Point is excused from that check.
            for (int i = 0; i < curveList.Count; i++)
            {
                bool middlePoint = i != curveList.Count - 1 && i != 0 && curveList[i] is Point;
                if (middlePoint)
                {
                    throw new VelsadexException(ResourceStrings.fiz(1484008786));
                }
                bool closedMismatch = curveList[i].IsClosed != closed;
                if (closedMismatch)
                {
                    if (i != 0 || !(curveList[i] is Point))
                    {
                        if (i != curveList.Count - 1 || !(curveList[i] is Point))
                        {
                            throw new VelsadexException(ResourceStrings.fiz(1484008712));
                        }
                    }
                }
            }
            Surface[] surfaces = Surface.Loft(curveList, degree, splitAtCorners);
            int count = surfaces.Length;
            Solid3D.OrientedEdge[][] capEdges = new Solid3D.OrientedEdge[2][];
            ICurve curve = null;
            Plane plane = null;
            Plane plane2 = null;
            bool withCaps = endCaps;
            if (withCaps)
            {
                capEdges[0] = new Solid3D.OrientedEdge[count];
                capEdges[1] = new Solid3D.OrientedEdge[count];
                // The planarity tolerance is 1e-9 times the diagonal of the control-point bounding
                // box. For example, a diagonal of 100 gives 1e-7.
                double tolerance2 = curveList[0].GetNurbsForm().ControlBoundingBox().Diagonal * 1E-09;
                double tolerance3 = curveList[curveList.Count - 1].GetNurbsForm().ControlBoundingBox().Diagonal * 1E-09;
                bool notPlanar = !curveList[0].IsPlanar(tolerance2, out plane) || !curveList[curveList.Count - 1].IsPlanar(tolerance3, out plane2);
                if (notPlanar)
                {
                    throw new VelsadexException(ResourceStrings.fiz(1484008907));
                }
                // flipped is set when the dot product of the first cap plane's normal and the
                // start tangent of the first U isocurve is at least 1e-6. Without caps, flipped
                // stays false and the planes and capEdges entries stay null.
                curve = surfaces[0].IsocurveU(surfaces[0].DomainV.Low);
                bool aligned = Vector3D.Dot(plane.AxisZ, curve.StartTangent) < 1E-06;
                if (!aligned)
                {
                    flipped = true;
                }
            }
            Solid3D solid3D = Solid3D.iys(surfaces, plane, plane2, capEdges, endCaps, closed, flipped, startsWithPoint, endsWithPoint);
            solid3D.RebuildTolerance = tolerance;
            return solid3D;
        }
        public static Solid3D ExtrudeWithTwist(ICurve curve, Vector3D direction, Point3D center, double angle, double tol, bool endCaps = true)
        {
            // The number of sections comes from the curve's NURBS form, the center, the angle and
            // tol. The same tol is then passed as the rebuild tolerance.
            int numberOfSections = Surface.GetNumberOfSections(curve.GetNurbsForm(), center, angle, tol);
            return Solid3D.ExtrudeWithTwist(curve, direction, center, angle, numberOfSections, endCaps, tol);
        }
        public static Solid3D ExtrudeWithTwist(ICurve curve, Vector3D direction, Point3D center, double angle, int numberOfSections, bool endCaps = true, double rebuildTol = 0.001)
        {
            bool closed = curve.IsClosed;
            bool flipped = false;
            // A Point profile is rejected, and an open profile cannot take end caps.
            if (curve is Point)
            {
                throw new VelsadexException(ResourceStrings.fiz(1484008887));
            }
            if (!closed && endCaps)
            {
                throw new VelsadexException(ResourceStrings.fiz(1484006114));
            }
            Surface[] surfaces = Surface.ExtrudeWithTwist(curve, direction, center, angle, numberOfSections);
            // U and V are swapped on each surface before the isocurve at 590 is taken and before
            // the surfaces are passed to iys.
            foreach (Surface surface in surfaces)
            {
                surface.SwapUV();
            }
            int count = surfaces.Length;
            Solid3D.OrientedEdge[][] capEdges = new Solid3D.OrientedEdge[2][];
            ICurve isocurve = null;
            Plane plane = null;
            Plane plane2 = null;
            bool withCaps = endCaps;
            if (withCaps)
            {
                capEdges[0] = new Solid3D.OrientedEdge[count];
                capEdges[1] = new Solid3D.OrientedEdge[count];
                double tolerance = curve.GetNurbsForm().ControlBoundingBox().Diagonal * 1E-09;
                bool notPlanar = !curve.IsPlanar(tolerance, out plane);
                if (notPlanar)
                {
                    throw new VelsadexException(ResourceStrings.fiz(1484008907));
                }
                // The top cap plane is a copy of the profile plane moved by direction.
                plane2 = (Plane)plane.Clone();
                plane2.Translate(direction);
                isocurve = surfaces[0].IsocurveU(surfaces[0].DomainV.Low);
                bool aligned = Vector3D.Dot(plane.AxisZ, isocurve.StartTangent) < 1E-06;
                if (!aligned)
                {
                    flipped = true;
                }
            }
            // false is passed for both point-end flags, because a Point profile has already been
            // rejected.
            Solid3D solid3D = Solid3D.iys(surfaces, plane, plane2, capEdges, endCaps, closed, flipped, false, false);
            solid3D.RebuildTolerance = rebuildTol;
            return solid3D;
        }
    }
}
