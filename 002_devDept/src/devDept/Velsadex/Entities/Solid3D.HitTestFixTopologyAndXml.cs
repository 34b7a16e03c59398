/*
 * Extends the solid with hit collection against face tessellations, binary and XML serialization,
 * STEP surface assembly, closedness and closest-point queries, a topology repair that splits faces
 * carrying several parametric surfaces, a debug layout of trimming regions, and box, cylinder and
 * cone builders. Hit testing and closest-point search walk the outer face array first and then
 * each inner shell in turn, tagging results with face, surface and shell indices. The repair works
 * on a rebuilt clone. It copies the vertex, edge and face arrays into lists and lets
 * SplitFaceByTrims and CreateTrimEdge append to those lists. It then writes the lists back before
 * relinking vertex parents and rebuilding shells. The primitive builders fill vertex, edge and
 * face arrays by hand, with edges referring to vertices and loops referring to edges by index.
 */
using devDept.Geometry;
using System;
using System.Collections.Generic;
using System.Linq;

namespace devDept.Velsadex.Entities
{
    /// <summary>Solid whose topology is defined by Faces, Edges and Vertices.</summary>
    public partial class Solid3D : Entity, IFace, ISelectableEntity, IFaceSelectable
    {
        #region Private methods.
        /// <summary>
        /// Appends hits from every tessellation mesh of every face to context.Hits and stamps the
        /// newly added ones with where they came from. Each mesh's CollectHits call is bracketed by
        /// the hit count taken just before it, so only the entries that call added get face index
        /// i, mesh index j and the given shell index. Hits already in the list keep their earlier
        /// tags.
        /// </summary>
        static void CollectMeshHits(HitContext context, Solid3D.Face[] faces, int shellIndex, int mode)
        {
            for (int i = 0; i < faces.Length; i++)
            {
                for (int j = 0; j < faces[i].Tessellation.Length; j++)
                {
                    // Entries from num onward are the ones this mesh added; if it adds none, the
                    // inner loop runs zero times.
                    int num = context.Hits.Count;
                    faces[i].Tessellation[j].CollectHits(context, mode);

                    for (int k = num; k < context.Hits.Count; k++)
                    {
                        HitVertex value = context.Hits[k];
                        value.FaceIndex = i;
                        value.ParamSurfaceIndex = j;
                        value.ShellOrElementIndex = shellIndex;
                    }
                }
            }
        }

        /// <summary>
        /// Tests every tessellation mesh of every face and reports whether any was hit. The loops
        /// do not stop at the first hit. When several meshes report a hit, the indices left in
        /// context.Hit belong to the last one in face order, then mesh order. With no faces or no
        /// hits the result stays false and the indices in context.Hit are not touched.
        /// </summary>
        static bool HitTestFaces(HitTestContext context, Solid3D.Face[] faces, int shellIndex, int mode)
        {
            bool result = false;

            for (int i = 0; i < faces.Length; i++)
            {
                for (int j = 0; j < faces[i].Tessellation.Length; j++)
                {
                    if (faces[i].Tessellation[j].HitTest(context, mode))
                    {
                        context.Hit.FaceIndex = i;
                        context.Hit.ParamSurfaceIndex = j;
                        context.Hit.ShellOrElementIndex = shellIndex;
                        result = true;
                    }
                }
            }

            return result;
        }
        #endregion

        /// <summary>
        /// Stores the topology arrays and the silhouette mode after the base entity data, each
        /// under the key name given here, so renaming a key changes the name the value is stored
        /// under.
        /// </summary>
        public override void GetObjectData(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext ctxt)
        {
            base.GetObjectData(info, ctxt);

            info.AddValue("vertices", vertexArray);
            info.AddValue("edges", edgeArray);
            info.AddValue("faces", faceArray);
            info.AddValue("inners", innerArray);
            info.AddValue("SilhouettesDrawingMode", SilhouettesDrawingMode);
        }

        /// <summary>
        /// Turns faces into STEP surfaces, registering one STEP oriented edge per loop segment in
        /// data.OrientedEdge. orientedEdgeIndex is a running id shared with the caller: each
        /// segment takes the current value and advances it, so calls made in sequence hand out ids
        /// without overlap. For a face with one four-segment loop and a starting value of 10, the
        /// loop gets ids 10, 11, 12 and 13 and the counter comes back as 14.
        /// </summary>
        private List<StepTranslator.StepSurface> BuildStepSurfaces(Solid3D.Face[] faces, StepTranslator.solidData data, ref int orientedEdgeIndex)
        {
            List<StepTranslator.StepSurface> list = new List<StepTranslator.StepSurface>();
            for (int i = 0; i < faces.Length; i++)
            {
                Solid3D.Face face = faces[i];
                StepTranslator.StepLoop[] array = new StepTranslator.StepLoop[face.Loops.Length];
                // Loop senses are kept in a parallel array, so index j in array2 matches loop j in
                // array.
                bool[] array2 = new bool[face.Loops.Length];
                for (int j = 0; j < face.Loops.Length; j++)
                {
                    Solid3D.Loop loop = face.Loops[j];
                    int[] array3 = new int[loop.Segments.Length];
                    for (int k = 0; k < loop.Segments.Length; k++)
                    {
                        Solid3D.OrientedEdge orientedEdge = loop.Segments[k];
                        data.OrientedEdge.Add(new StepTranslator.StepOrientedEdge(orientedEdgeIndex, orientedEdge.CurveIndex, orientedEdge.Sense));
                        array3[k] = orientedEdgeIndex++;
                    }
                    array[j] = new StepTranslator.StepLoop(array3);
                    array2[j] = loop.Sense;
                }
                // The surface geometry is converted using the face sense, and the same sense is
                // also stored on the STEP surface.
                StepTranslator.StepSurface stepSurface = new StepTranslator.StepSurface(face.Surface.ToStepSurface(null, face.Sense).geometry, face.Sense, array, array2);
                System.Drawing.Color? color = face.Color;
                // Color is written only when the face has one; otherwise stepSurface.color keeps
                // whatever the constructor gave it.
                if (color.HasValue)
                {
                    stepSurface.color = Utility.ColorToDoubleArray(face.Color.Value);
                }
                list.Add(stepSurface);
            }
            return list;
        }

        /// <summary>Check if the solid is closed. It returns False if there are surfaces that do not have any adjacent surface.</summary>
        public bool IsClosed
        {
            // Any edge with no parent array or with fewer than two parents makes the solid open.
            // Edges with two or more parents pass, and a solid with no edges at all counts as
            // closed.
            get
            {
                foreach (Solid3D.Edge edge in this.Edges)
                {
                    if (edge.Parents == null || edge.Parents.Length < 2)
                    {
                        return false;
                    }
                }
                return true;
            }
        }

        /// <summary>Computes the closest point to Solid from a given point P.</summary>
        public double ClosestPointTo(Point3D P, out Point3D closest)
        {
            // min starts at double.MaxValue so the first surface evaluated always becomes the
            // candidate. If there are no surfaces anywhere, closest stays null and the result is
            // double.MaxValue.
            double min = double.MaxValue;
            closest = null;
            double pointSign = 1.0;
            // Outer faces are searched before each inner shell. FindClosestFace replaces the
            // candidate only on a strictly smaller distance, so a tie keeps the earlier face. The
            // returned distance carries the sign recorded for the winning surface.
            FindClosestFace(this.faceArray, P, ref closest, ref min, ref pointSign);
            foreach (Solid3D.Face[] array in this.innerArray)
            {
                FindClosestFace(array, P, ref closest, ref min, ref pointSign);
            }
            return pointSign * min;
        }

        /// <summary>Fixes Solid topology by removing duplicate Vertices and splitting Edges when they are being evaluated as adjacent to more than two surfaces.</summary>
        public bool FixTopology(out Solid3D theFixedSolid)
        {
            // Returns false with theFixedSolid set to this solid when any face cannot be rebuilt;
            // on success theFixedSolid is the repaired clone.
            return this.TryFixTopology(out theFixedSolid);
        }

        /// <summary>Fixes Solid topology by removing duplicate Vertices and splitting Edges when they are being evaluated as adjacent to more than two surfaces.</summary>
        private bool TryFixTopology(out Solid3D theFixed)
        {
            // All work happens on a clone rebuilt with Rebuild(0.0, true). The lists below hold
            // the clone's arrays in growable form, and SplitFaceByTrims adds vertices, edges and
            // faces to them.
            Solid3D solid3D = (Solid3D)this.Clone();
            solid3D.Rebuild(0.0, true);
            int num;
            int num2;
            int num3;
            List<Point3D> vertices = solid3D.vertexArray.ToList<Point3D>();
            List<Solid3D.Edge> edges = solid3D.edgeArray.ToList<Solid3D.Edge>();
            List<Solid3D.Face> list = solid3D.faceArray.ToList<Solid3D.Face>();
            List<Solid3D.Face>[] array = (from faces in solid3D.innerArray
                                          select faces.ToList<Solid3D.Face>()).ToArray<List<Solid3D.Face>>();
            // The bound is the original face count, so faces that SplitFaceByTrims appends to list
            // during this loop are not visited again. Any failure drops the clone and returns this
            // solid with false.
            for (num3 = 0; num3 < this.faceArray.Length; num3++)
            {
                Solid3D.Face face = list[num3];
                if (!solid3D.SplitFaceByTrims(face, vertices, edges, list, num3))
                {
                    theFixed = this;
                    return false;
                }
            }
            // Inner shells are split the same way, each with its own face list, so new faces stay
            // in the shell they came from.
            for (num = 0; num < this.innerArray.Length; num++)
            {
                for (num2 = 0; num2 < this.innerArray[num].Length; num2++)
                {
                    Solid3D.Face face2 = array[num][num2];
                    if (!solid3D.SplitFaceByTrims(face2, vertices, edges, array[num], num2))
                    {
                        theFixed = this;
                        return false;
                    }
                }
            }
            // The grown lists replace the clone's arrays before vertex parents and shells are
            // rebuilt, so both rebuild calls see the new vertices, edges and faces.
            solid3D.vertexArray = vertices.ToArray();
            solid3D.edgeArray = edges.ToArray();
            solid3D.faceArray = list.ToArray();
            solid3D.innerArray = (from faces in array
                                  select faces.ToArray()).ToArray<Solid3D.Face[]>();
            solid3D.LinkVertexParents();
            solid3D.RebuildShells();
            // The bounding box is copied from the source solid, not recomputed.
            solid3D.boxMin = this.boxMin;
            solid3D.boxMax = this.boxMax;
            theFixed = solid3D;
            return true;
        }

        /// <summary>
        /// Rebuilds the loops of one face from the trimming region of each of its parametric
        /// surfaces and turns each surface into a face of its own. Trim curves with no edge
        /// (EdgeIndex -1) that are longer than the tolerance count as seam pieces and get new
        /// edges, at most two per surface, l and m. Trim curves that already have an edge are
        /// matched to a segment of the face's existing loops. The method returns false only when
        /// such a curve matches no segment in any loop.
        /// </summary>
        private bool SplitFaceByTrims(Solid3D.Face face, List<Point3D> vertices, List<Solid3D.Edge> edges, List<Solid3D.Face> faces, int faceIndex)
        {
            int num = 0;
            int k;
            for (; num < face.Parametric.Length; num++)
            {
                int l = -1;
                int m = -1;
                TrimCurve trimCurve = null;
                List<Solid3D.OrientedEdge> list;
                double num3;
                TrimCurve trimCurve3 = null;
                Region region;
                // The first surface closed in neither U nor V ends the whole method with true, so
                // that surface and any later surfaces of this face are left as they are.
                if (!face.Parametric[num].IsClosedU && !face.Parametric[num].IsClosedV)
                {
                    return true;
                }
                region = face.Parametric[num].Trimming;
                // One new loop is built per contour of the trimming region; array[i] is filled
                // from contour i.
                Solid3D.Loop[] array = new Solid3D.Loop[region.ContourList.Count];
                // num4 and num5 are the loop and segment where the search for existing edges
                // resumes. They carry over from contour to contour, so matching continues after
                // the last match.
                int num4 = 0;
                int num5 = 0;
                for (int i = 0; i < region.ContourList.Count; i++)
                {
                    ICurve[] individualCurves = region.ContourList[i].GetIndividualCurves();
                    list = new List<Solid3D.OrientedEdge>();
                    // The loop sense is read from the loop the search currently points at, which
                    // ties contour i to an existing loop's orientation.
                    bool sense = face.Loops[num4].Sense;
                    for (int j = 0; j < individualCurves.Length; j++)
                    {
                        TrimCurve trimCurve4 = (TrimCurve)individualCurves[j];
                        // The tolerance is the surface box diagonal times 1E-05, so a diagonal of
                        // 200 gives 0.002. Trim pieces at or below this length are not treated as
                        // seam pieces.
                        num3 = face.Parametric[num].GetBoxSize().Diagonal * 1E-05;
                        if (trimCurve4.EdgeIndex == -1 && trimCurve4.Edge.Length() > num3)
                        {
                            // The first seam piece defines edge l, with its endpoints resolved
                            // from the neighbouring trim curves. The modulo wraps around the
                            // contour, so for j = 0 in a five-curve contour the previous curve is
                            // index 4.
                            if (l == -1)
                            {
                                TrimCurve trimCurve5 = (TrimCurve)individualCurves[(j + individualCurves.Length - 1) % individualCurves.Length];
                                TrimCurve trimCurve6 = (TrimCurve)individualCurves[(j + 1) % individualCurves.Length];
                                l = CreateTrimEdge(face, vertices, edges, trimCurve5, trimCurve4, num, trimCurve6);
                                trimCurve = trimCurve4;
                            }
                            // A seam piece that starts at either end of edge l and runs parallel
                            // to the first piece is another use of l; any other seam piece goes to
                            // the second edge m.
                            bool flag = Point3D.Distance(trimCurve4.Edge.StartPoint, edges[l].Curve.StartPoint) < num3;
                            bool flag2 = Point3D.Distance(trimCurve4.Edge.StartPoint, edges[l].Curve.EndPoint) < num3;
                            if ((flag || flag2) && Vector3D.AreParallel(trimCurve4.StartTangent, trimCurve.StartTangent))
                            {
                                // The piece follows l forward only when it starts at l's start
                                // point and its tangent points the same way as the first piece.
                                // Comparing that with the loop sense gives the flag. In a loop
                                // with sense false, a forward piece is stored as false and a
                                // backward one as true.
                                bool flag3 = flag && Vector3D.AreCoincident(trimCurve4.StartTangent, trimCurve.StartTangent);
                                trimCurve4.EdgeIndex = l;
                                Solid3D.OrientedEdge item = new Solid3D.OrientedEdge(l, flag3 == sense);
                                list.Add(item);
                            }
                            else
                            {
                                // The second seam edge is made once, from the first piece that did
                                // not fit l; later pieces that do not fit l reuse it.
                                if (m == -1)
                                {
                                    TrimCurve trimCurve7 = (TrimCurve)individualCurves[(j + individualCurves.Length - 1) % individualCurves.Length];
                                    TrimCurve trimCurve8 = (TrimCurve)individualCurves[(j + 1) % individualCurves.Length];
                                    m = CreateTrimEdge(face, vertices, edges, trimCurve7, trimCurve4, num, trimCurve8);
                                    trimCurve3 = trimCurve4;
                                }
                                // Direction against m is tested from m's start vertex and the
                                // tangent of the piece that created m, by the same rule used for
                                // l.
                                bool flag4 = Point3D.Distance(trimCurve4.Edge.StartPoint, vertices[edges[m].StartPointIndex]) < num3 && Vector3D.AreCoincident(trimCurve4.StartTangent, trimCurve3.StartTangent);
                                trimCurve4.EdgeIndex = m;
                                Solid3D.OrientedEdge item2 = new Solid3D.OrientedEdge(m, flag4 == sense);
                                list.Add(item2);
                            }
                        }
                        else
                        {
                            // Trim curves with an edge are looked up in the existing loops. The
                            // search starts at loop num4 and segment num5 and wraps back to the
                            // start once within a loop and once over the loops.
                            if (trimCurve4.EdgeIndex != -1)
                            {
                                bool flag5 = false;
                                for (k = num4; k < face.Loops.Length; k++)
                                {
                                    for (int l2 = num5; l2 < face.Loops[k].Segments.Length; l2++)
                                    {
                                        if (face.Loops[k].Segments[l2].CurveIndex == trimCurve4.EdgeIndex)
                                        {
                                            list.Add(face.Loops[k].Segments[l2]);
                                            // The matched edge in the list is replaced by a clone
                                            // of the source solid's edge with its parent links
                                            // cleared.
                                            edges[face.Loops[k].Segments[l2].CurveIndex] = (Solid3D.Edge)this.edgeArray[face.Loops[k].Segments[l2].CurveIndex].Clone();
                                            edges[face.Loops[k].Segments[l2].CurveIndex].Parents = null;
                                            // num5 holds the index of the segment after the
                                            // matched one, wrapping to 0. With l2 = 3 in a
                                            // four-segment loop, num5 becomes 0, and the next
                                            // search starts at the following segment.
                                            num5 = (l2 + 1) % face.Loops[k].Segments.Length;
                                            flag5 = true;
                                            break;
                                        }
                                        // At the last segment, a search that did not start at
                                        // segment 0 restarts there, because l2 becomes 0 after the
                                        // increment. num5 is set to 0 so the restart happens only
                                        // once.
                                        if (l2 + 1 >= face.Loops[k].Segments.Length && num5 != 0)
                                        {
                                            num5 = 0;
                                            l2 = -1;
                                        }
                                    }
                                    if (flag5)
                                    {
                                        num4 = k;
                                        break;
                                    }
                                    // Loops wrap the same way: a search that began past loop 0
                                    // restarts at loop 0 once. A search that began at loop 0 and
                                    // reached the last loop without a match means the face cannot
                                    // be rebuilt, and false is returned.
                                    if (k + 1 >= face.Loops.Length && num4 != 0)
                                    {
                                        num4 = 0;
                                        k = -1;
                                    }
                                    else if (k + 1 >= face.Loops.Length)
                                    {
                                        return false;
                                    }
                                }
                            }
                        }
                    }
                    // If no seam piece has been seen on this surface by the end of the contour,
                    // the method returns true without building a new face for the surface.
                    if (l == -1)
                    {
                        return true;
                    }
                    array[i] = new Solid3D.Loop(list.ToArray(), sense);
                }
                // The new face keeps the original face's other data through Clone. It gets the
                // rebuilt loops, only the current surface, and that surface's tessellation mesh
                // when the face has one.
                Solid3D.Face item3 = (Solid3D.Face)face.Clone();
                item3.Loops = array;
                item3.Parametric = new Surface[]
                {
                    (Surface)face.Parametric[num].Clone()
                };
                item3.Tessellation = ((face.Tessellation != null) ? new Mesh[]
                {
                    (Mesh)face.Tessellation[num].Clone(),
                } : null);
                // Surface 0 takes the original face's slot; later surfaces become extra faces at
                // the end of the list.
                if (num == 0)
                {
                    faces[faceIndex] = item3;
                }
                else
                {
                    faces.Add(item3);
                }
            }
            return true;
        }

        /// <summary>
        /// Builds an edge from the current trim curve and returns the index AddUniqueEdge gives it.
        /// When a neighbouring trim curve already has an edge, that endpoint vertex is taken from
        /// the neighbour's edge. When the neighbour has none, a new vertex is appended. From a
        /// neighbour's edge, its start vertex is used if it lies within tolerance of either end of
        /// the current curve, otherwise its end vertex. The tolerance is the surface box diagonal
        /// times 1E-05.
        /// </summary>
        private static int CreateTrimEdge(Solid3D.Face face, List<Point3D> vertices, List<Solid3D.Edge> edges, TrimCurve previous, TrimCurve current, int surfaceIndex, TrimCurve next)
        {
            double num = face.Parametric[surfaceIndex].GetBoxSize().Diagonal * 1E-05;
            int startPointIndex;
            if (previous.EdgeIndex == -1)
            {
                Solid3D.Vertex vertex = new Solid3D.Vertex(current.Edge.StartPoint.X, current.Edge.StartPoint.Y, current.Edge.StartPoint.Z);
                // The new vertex's index is the list count before it is added.
                startPointIndex = vertices.Count;
                vertices.Add(vertex);
            }
            else
            {
                Solid3D.Edge edge = edges[previous.EdgeIndex];
                if (vertices[edge.StartPointIndex].DistanceTo(current.Edge.StartPoint) < num || vertices[edge.StartPointIndex].DistanceTo(current.Edge.EndPoint) < num)
                {
                    startPointIndex = edge.StartPointIndex;
                }
                else
                {
                    startPointIndex = edge.EndPointIndex;
                }
            }
            int endPointIndex;
            if (next.EdgeIndex == -1)
            {
                Solid3D.Vertex vertex2 = new Solid3D.Vertex(current.Edge.EndPoint.X, current.Edge.EndPoint.Y, current.Edge.EndPoint.Z);
                endPointIndex = vertices.Count;
                vertices.Add(vertex2);
            }
            else
            {
                Solid3D.Edge edge2 = edges[next.EdgeIndex];
                if (vertices[edge2.StartPointIndex].DistanceTo(current.Edge.StartPoint) < num || vertices[edge2.StartPointIndex].DistanceTo(current.Edge.EndPoint) < num)
                {
                    endPointIndex = edge2.StartPointIndex;
                }
                else
                {
                    endPointIndex = edge2.EndPointIndex;
                }
            }
            Solid3D.Edge edge3 = new Solid3D.Edge(current.Edge, startPointIndex, endPointIndex);
            // The index AddUniqueEdge returns, with tolerance 1E-05, is what callers store on trim
            // curves and oriented edges.
            return AddUniqueEdge(edge3, edges, 1E-05);
        }

        /// <summary>
        /// Writes the solid as a solid3D element holding vertices, edges and outer faces in array
        /// order. A voids element is added only when there are inner shells, with one layer element
        /// per shell wrapping that shell's faces.
        /// </summary>
        public override System.Xml.Linq.XElement GetXElement(bool includeAttributes = true)
        {
            System.Xml.Linq.XElement result = new System.Xml.Linq.XElement("solid3D", GetXAttributes(includeAttributes));

            System.Xml.Linq.XElement xelement = new System.Xml.Linq.XElement("vertices");
            foreach (Solid3D.Vertex vertex in Vertices)
            {
                xelement.Add(vertex.GetXElement());
            }
            result.Add(xelement);

            System.Xml.Linq.XElement xelement2 = new System.Xml.Linq.XElement("edges");
            foreach (Solid3D.Edge edge in Edges)
            {
                xelement2.Add(edge.GetXElement());
            }
            result.Add(xelement2);

            System.Xml.Linq.XElement xelement3 = new System.Xml.Linq.XElement("faces");
            Solid3D.AddFaceElements(this.faceArray, xelement3);
            result.Add(xelement3);

            if (innerArray.Length != 0)
            {
                System.Xml.Linq.XElement xelement4 = new System.Xml.Linq.XElement("voids");
                for (int i = 0; i < innerArray.Length; i++)
                {
                    System.Xml.Linq.XElement xelement5 = new System.Xml.Linq.XElement("layer");
                    System.Xml.Linq.XElement xelement6 = new System.Xml.Linq.XElement("faces");
                    Solid3D.AddFaceElements(this.innerArray[i], xelement6);
                    xelement5.Add(xelement6);
                    xelement4.Add(xelement5);
                }
                result.Add(xelement4);
            }

            return result;
        }

        /// <summary>
        /// Appends one child element per face, in array order.
        /// </summary>
        static void AddFaceElements(Solid3D.Face[] faces, System.Xml.Linq.XElement parent)
        {
            foreach (Solid3D.Face face in faces)
            {
                parent.Add(face.GetXElement());
            }
        }

        /// <summary>Smash Solid for debug information.</summary>
        /// <param name="vp">Viewport.</param>
        /// <param name="layer">Layer.</param>
        /// <remarks>Exploded view of Solid surfaces with surface index, boundaries with respective curve index and outward normal computed at trimming region parameter mid point.</remarks>
        public void Smash(ViewportLayout vp, int layer)
        {
            // num is the running X offset for the next region, and num2 is the solid's diagonal,
            // which shifts the whole layout clear of the solid. Rebuild runs on this solid itself
            // before anything is drawn.
            double num = 0.0;
            Region region = null;
            Solid3D.Face face = null;
            TrimCurve trimCurve = null;
            double num2 = this.GetBoundingSize().Diagonal;
            this.Rebuild(0.0, true);
            Vector3D vector;
            for (int num3 = 0; num3 < this.faceArray.Length; num3++)
            {
                face = this.faceArray[num3];
                for (int num4 = 0; num4 < face.Parametric.Length; num4++)
                {
                    Surface.ParametricSurfaceData data = default(Surface.ParametricSurfaceData);
                    Surface.Extract(face.Parametric[num4], out data.first, out data.second, out data.surface);
                    // The trimming region is cloned, so moving it for display leaves the surface's
                    // own trimming in place.
                    region = (Region)data.surface.Trimming.Clone();
                    region.Regen(0.1);
                    Vector3D vector2 = new Vector3D(region.BoxMin.X, region.BoxMin.Y, region.BoxMin.Z);
                    // Each region is moved so its box minimum sits at the origin, then shifted
                    // along X by the offset plus the solid diagonal. With a diagonal of 10 and
                    // region diagonals of 3 and 4, the first region starts at X = 10 and the
                    // second at X = 13.
                    region.Translate(-1.0 * vector2);
                    region.Translate(num + num2, 0.0, 0.0);
                    // Face sense picks the color: orange red when true and lime green when false,
                    // with alpha 150 on the region.
                    vp.Entities.Add(region, layer, System.Drawing.Color.FromArgb(150, face.Sense ? System.Drawing.Color.OrangeRed : System.Drawing.Color.LimeGreen));
                    // Label sizes follow the smaller side of the region box: the face index label
                    // is a tenth of it and each edge index label a twentieth.
                    double num5 = Math.Min(region.BoxSize.X, region.BoxSize.Y);
                    Text text = new Text(Plane.XY, (region.BoxMax + region.BoxMin) / 2.0, num3.ToString(), num5 / 10.0, Text.alignmentType.TopCenter);
                    // The face label is lifted slightly in Z so it sits above the region.
                    text.Translate(0.0, 0.0, 0.01);
                    vp.Entities.Add(text, layer, face.Sense ? System.Drawing.Color.OrangeRed : System.Drawing.Color.LimeGreen);
                    num += region.BoxSize.Diagonal;
                    for (int i = 0; i < region.ContourList.Count; i++)
                    {
                        ICurve[] individualCurves = region.ContourList[i].GetIndividualCurves();
                        for (int j = 0; j < individualCurves.Length; j++)
                        {
                            trimCurve = (TrimCurve)((Entity)individualCurves[j]).Clone();
                            // Curves of faces with sense false are reversed, so the drawn
                            // direction follows the face orientation.
                            if (!face.Sense)
                            {
                                trimCurve.Reverse();
                            }
                            vp.Entities.Add(trimCurve, layer, System.Drawing.Color.Magenta);
                            Interval domain = trimCurve.Domain;
                            Point3D midPoint = trimCurve.PointAt(domain.Mid);
                            Text text2 = new Text(Plane.XY, midPoint, trimCurve.EdgeIndex.ToString(), num5 / 20.0, Text.alignmentType.TopCenter);
                            text2.Regen(new RegenParams(0.1, vp));
                            domain = trimCurve.Domain;
                            // The tangent at the mid parameter is turned about Z and normalized to
                            // give a sideways direction. The label moves along it by its own
                            // largest box size, to one side or the other depending on face sense.
                            vector = trimCurve.TangentAt(domain.Mid);
                            vector.TransformBy(new Rotation(1.5707963267948966, Vector3D.AxisZ, Point3D.Origin));
                            vector.Normalize();
                            text2.Translate(vector * text2.BoxSize.Max * (double)(face.Sense ? -1 : 1));
                            vp.Entities.Add(text2, layer);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Projects the point onto every parametric surface of every face and keeps the nearest
        /// result in the ref arguments. This lets callers run it over several face arrays with one
        /// running minimum, and only a strictly smaller distance replaces the candidate. For the
        /// winner, the sign is taken from the point's distance to a plane through the foot point,
        /// using the last vector from Evaluate as normal. A distance of exactly zero gives sign 1.
        /// </summary>
        static void FindClosestFace(Solid3D.Face[] faces, Point3D point, ref Point3D closest, ref double minDistance, ref double sign)
        {
            for (int i = 0; i < faces.Length; i++)
            {
                Solid3D.Face face = faces[i];
                for (int j = 0; j < face.Parametric.Length; j++)
                {
                    Surface surface = face.Parametric[j];
                    double num;
                    double num2;
                    surface.ClosestPointTo(point, out num, out num2);
                    Point3D point3D;
                    Vector3D vector3D;
                    Vector3D vector3D3;
                    Vector3D vector3D2;
                    surface.Evaluate(num, num2, out point3D, out vector3D, out vector3D3, out vector3D2);
                    double num3 = point3D.DistanceTo(point);
                    if (num3 < minDistance)
                    {
                        closest = point3D;
                        minDistance = num3;
                        double num4 = new Plane(point3D, vector3D2).DistanceTo(point);
                        sign = ((Math.Abs(num4) > 0.0) ? ((double)Math.Sign(num4)) : 1.0);
                    }
                }
            }
        }
        #region Solid Primitives
        /// <summary>Create a box Solid</summary>
        /// <param name="width">size along X axis.</param>
        /// <param name="depth">size along Y axis.</param>
        /// <param name="height">size along Z axis.</param>
        /// <param name="tolerance">Tolerance between coincident points.</param>
        public static Solid3D CreateBox(double width, double depth, double height, double tolerance = 1E-3)
        {
            // Any size below 1e-09, including zero and negative values, is rejected with an
            // exception before anything is built.
            if (width < 1e-09 || depth < 1e-09 || height < 1e-09)
            {
                throw new VelsadexException(ResourceStrings.GetString(1484006176));
            }

            // Vertices 0 to 3 form the bottom rectangle at Z = 0 and 4 to 7 the top at Z = height.
            // Each set goes around from the corner over the origin to +X, then +X+Y, then +Y.
            var vertices = new Vertex[]
            {
                new Vertex(0, 0, 0),
                new Vertex(width, 0, 0),
                new Vertex(width, depth, 0),
                new Vertex(0, depth, 0),
                new Vertex(0, 0, height),
                new Vertex(width, 0, height),
                new Vertex(width, depth, height),
                new Vertex(0, depth, height)
            };

            // Edges 0 to 3 ring the bottom, 4 to 7 are the verticals and 8 to 11 ring the top. The
            // two numbers after each line are its start and end vertex indices and match the
            // line's endpoints.
            var edges = new Edge[12];
            edges[0] = new Edge(new Line(0, 0, 0, width, 0, 0),               0,  1);
            edges[1] = new Edge(new Line(width, 0, 0,  width, depth, 0),      1,  2);
            edges[2] = new Edge(new Line(width, depth, 0, 0, depth, 0),       2,  3);
            edges[3] = new Edge(new Line(0, depth, 0, 0, 0, 0),               3,  0);
            edges[4] = new Edge(new Line(0, 0, 0, 0, 0, height),              0,  4);
            edges[5] = new Edge(new Line(0, depth, 0, 0, depth, height),      3,  7);
            edges[6] = new Edge(new Line(width, depth, 0, width, depth, height), 2, 6);
            edges[7] = new Edge(new Line(width, 0, 0, width, 0, height),      1,  5);
            edges[8] = new Edge(new Line(0, 0, height, width, 0, height),      4, 5);
            edges[9] = new Edge(new Line(width, 0, height, width, depth, height), 5, 6);
            edges[10] = new Edge(new Line(width, depth, height, 0, depth, height), 6,  7);
            edges[11] = new Edge(new Line(0, depth, height, 0, 0, height),    7,  4);

            Solid3D.Face[] array3 = new Solid3D.Face[6];
            Solid3D.OrientedEdge[] array4 = new Solid3D.OrientedEdge[4];
            Solid3D.OrientedEdge[] array5 = new Solid3D.OrientedEdge[4];
            Solid3D.OrientedEdge[] array6 = new Solid3D.OrientedEdge[4];
            Solid3D.OrientedEdge[] array7 = new Solid3D.OrientedEdge[4];
            Solid3D.OrientedEdge[] array8 = new Solid3D.OrientedEdge[4];
            Solid3D.OrientedEdge[] array9 = new Solid3D.OrientedEdge[4];

            // Each array is one face's loop of four edge indices with a flag. For example, array4
            // lists the bottom edges 0, 3, 2, 1, all flagged false, and array9 lists 0, 7, 8, 4,
            // the four edges lying in the plane Y = 0.
            array4[0] = new Solid3D.OrientedEdge(0, false);
            array4[1] = new Solid3D.OrientedEdge(3, false);
            array4[2] = new Solid3D.OrientedEdge(2, false);
            array4[3] = new Solid3D.OrientedEdge(1, false);
            array5[0] = new Solid3D.OrientedEdge(2, true);
            array5[1] = new Solid3D.OrientedEdge(5, true);
            array5[2] = new Solid3D.OrientedEdge(10, false);
            array5[3] = new Solid3D.OrientedEdge(6, false);
            array6[0] = new Solid3D.OrientedEdge(10, true);
            array6[1] = new Solid3D.OrientedEdge(11, true);
            array6[2] = new Solid3D.OrientedEdge(8, true);
            array6[3] = new Solid3D.OrientedEdge(9, true);
            array7[0] = new Solid3D.OrientedEdge(3, true);
            array7[1] = new Solid3D.OrientedEdge(4, true);
            array7[2] = new Solid3D.OrientedEdge(11, false);
            array7[3] = new Solid3D.OrientedEdge(5, false);
            array8[0] = new Solid3D.OrientedEdge(9, false);
            array8[1] = new Solid3D.OrientedEdge(7, false);
            array8[2] = new Solid3D.OrientedEdge(1, true);
            array8[3] = new Solid3D.OrientedEdge(6, true);
            array9[0] = new Solid3D.OrientedEdge(0, true);
            array9[1] = new Solid3D.OrientedEdge(7, true);
            array9[2] = new Solid3D.OrientedEdge(8, false);
            array9[3] = new Solid3D.OrientedEdge(4, false);

            PlanarSurf item = new PlanarSurf(vertices[3], Vector3D.AxisZ, Vector3D.AxisX, 5);
            PlanarSurf analyticSurfA = new PlanarSurf(vertices[0], Vector3D.AxisY, Vector3D.AxisX, 0);
            PlanarSurf analyticSurfB = new PlanarSurf(vertices[1], Vector3D.AxisX, Vector3D.AxisY, 2);
            PlanarSurf analyticSurfC = new PlanarSurf(vertices[2], Vector3D.AxisY, Vector3D.AxisX, 1);
            PlanarSurf analyticSurfD = new PlanarSurf(vertices[3], Vector3D.AxisX, Vector3D.AxisY, 3);
            PlanarSurf item2 = new PlanarSurf(vertices[4], Vector3D.AxisZ, Vector3D.AxisX, 4);
            // Each loop is paired with the plane its edges lie in: face 0 is Y = 0, 1 is Y =
            // depth, 2 is X = width, 3 is X = 0, 4 the top and 5 the bottom. Faces 1, 2 and 4 pass
            // true as the third argument and the others leave it out.
            array3[0] = new Solid3D.Face(analyticSurfA, new Solid3D.Loop(array9));
            array3[1] = new Solid3D.Face(analyticSurfC, new Solid3D.Loop(array5), true);
            array3[2] = new Solid3D.Face(analyticSurfB, new Solid3D.Loop(array8), true);
            array3[3] = new Solid3D.Face(analyticSurfD, new Solid3D.Loop(array7));
            array3[4] = new Solid3D.Face(item2, new Solid3D.Loop(array6), true);
            array3[5] = new Solid3D.Face(item, new Solid3D.Loop(array4));

            // The tolerance is handed to the constructor unchanged.
            return new Solid3D(vertices, edges, array3, null, false, tolerance);
        }
        /// <summary>Create a cylinder Solid.</summary>
        /// <param name="radius">Cylinder radius.</param>
        /// <param name="height">Cylinder height (along Z).</param>
        /// <param name="tolerance">Tolerance between coincident points.</param>
        public static Solid3D CreateCylinder(double radius, double height, double tolerance = 1E-3)
        {
            // The two vertices sit on the X axis at the given radius, at Z = 0 and Z = height.
            // They are the start and end of each circle and of the seam line.
            var points = new Point3D[2]
            {
                new Vertex(radius, 0, 0),
                new Vertex(radius, 0, height)
            };

            var edges = new Edge[3];
            var array3 = new Solid3D.Face[3];
            var array4 = new Solid3D.OrientedEdge[1];
            var array5 = new Solid3D.OrientedEdge[1];
            var oe = new Solid3D.OrientedEdge[4];

            // Edge 0 is the bottom circle, closed on vertex 0. Edge 1 is the top circle, moved up
            // by height and closed on vertex 1. Edge 2 is the straight seam from vertex 0 to
            // vertex 1, built from clones of the points.
            edges[0] = new Edge(new Circle(Plane.XY, radius), 0, 0);
            Circle basis1 = new Circle(Plane.XY, radius);
            basis1.Translate(0.0, 0.0, height);
            edges[1] = new Edge(basis1, 1, 1);
            edges[2] = new Edge(new Line((Point3D)points[0].Clone(), (Point3D)points[1].Clone()), 0, 1);

            array4[0] = new Solid3D.OrientedEdge(0, false);
            array5[0] = new Solid3D.OrientedEdge(1, true);
            // The side loop uses seam edge 2 twice with opposite flags, once for each side of the
            // cut, between the bottom and top circles; each cap loop holds a single circle edge.
            oe[0] = new Solid3D.OrientedEdge(0, true);
            oe[1] = new Solid3D.OrientedEdge(2, true);
            oe[2] = new Solid3D.OrientedEdge(1, false);
            oe[3] = new Solid3D.OrientedEdge(2, false);

            var planarSurf = new PlanarSurf(points[1], Vector3D.AxisZ, Vector3D.AxisX, 0);
            var conicalSurf = new CylindricalSurf(Point3D.Origin, Vector3D.AxisZ, Vector3D.AxisX, radius, 1);
            var planarSurf2 = new PlanarSurf(points[0], Vector3D.AxisZ, Vector3D.AxisX, 2);
            // Face 0 uses the bottom circle with a plane through vertex 0, face 2 uses the top
            // circle with a plane through vertex 1, and face 1 uses the cylindrical surface about
            // the Z axis through the origin.
            array3[0] = new Solid3D.Face(planarSurf2, new Solid3D.Loop(array4));
            array3[1] = new Solid3D.Face(conicalSurf, new Solid3D.Loop(oe), true);
            array3[2] = new Solid3D.Face(planarSurf, new Solid3D.Loop(array5), true);

            return new Solid3D(points, edges, array3, null, false, tolerance);
        }
        /// <summary>Create a cone Solid.</summary>
        /// <param name="baseRadius">Cone base radius.</param>
        /// <param name="height">Cone height (along Z).</param>
        public static Solid3D CreateCone(double baseRadius, double height)
        {
            // Delegates to the four-argument overload, passing 0.0 between the base radius and the
            // height, and a tolerance of 1E-3.
            return Solid3D.CreateCone(baseRadius, 0.0, height, 1E-3);
        }
        #endregion
    }
}
