/*
 * Turns a planar profile, with optional inner loops, into a triangle mesh swept along one segment
 * of a multi-segment path, and builds full or partial tori. Line segments are extruded, and their
 * rim vertices are then pulled onto joint planes. Arcs are revolved about their own axis, often as
 * two pieces that start from the arc's midpoint. Other curves are sampled on a chain of frames and
 * triangulated as a grid, then trimmed. Joint handling reads the tangents of the neighbouring
 * segments, wrapping around when the path is closed, and asks Utility.GetCutPlane for a plane at
 * each joint. The CreateTorus overloads all end in BuildTorus, which fills vertices, normals and
 * triangles from precomputed sine and cosine tables.
 */
using System;
using System.Collections.Generic;
using devDept.Geometry;

namespace devDept.Velsadex.Entities
{
    public partial class Mesh : Entity, IFace, IFaceSelectable, ISelectableEntity
    {
        /// <summary>
        /// Sweeps the profile along path[index] and trims the result at the joints. The end
        /// sections are pushed out by half the gap, so the two segments meeting at a joint each
        /// reach gap/2 past it before the cut planes trim them. BuildSweep is called with capEnd
        /// false, so no end caps are merged here. The mesh is regenerated after trimming so that
        /// its display data matches the cut geometry.
        /// </summary>
        private static T SweepCurve<T>(ICurve[] path, int index, ICurve profile, ICurve[] innerLoops, double gap, double chordalErr, bool capped, bool closedPath, sweepMethodType method, natureType meshNature) where T : Mesh, new()
        {
            Transformation[] endTransforms = new Transformation[2];
            Plane[] cutPlanes = new Plane[2];
            // Each cut plane and each translation stays null when its end has no neighbour or
            // GetCutPlane reports no cut. Later steps skip null entries.
            ComputeEndCaps(path, index, gap / 2d, closedPath, out cutPlanes[0], out cutPlanes[1], out endTransforms[0], out endTransforms[1]);
            T mesh = BuildSweep<T>(path, index, profile, innerLoops, endTransforms, chordalErr, capped, false, method, meshNature);
            // Trimming must come after the build, because the extra end sections deliberately
            // stick out past the joint planes.
            CutWithPlanes(mesh, cutPlanes);
            mesh.Regen(chordalErr);
            return mesh;
        }

        /// <summary>
        /// Builds the side surface as a grid of sections, one row per sweep frame plus one row for
        /// each non-null end transform. Inner loops are gridded the same way and merged with the
        /// outer grid. When the profile is closed and capped, a planar start cap is always built.
        /// It is only positioned and merged when capEnd is true. It is also used to decide whether
        /// the whole triangle set must be flipped so it faces along the path's start tangent.
        /// </summary>
        internal static T BuildSweep<T>(ICurve[] path, int index, ICurve profile, ICurve[] innerLoops, Transformation[] endTransforms, double chordalErr, bool capped, bool capEnd, sweepMethodType method, natureType meshNature) where T : Mesh, new()
        {
            Entity profileCopy = (Entity)((Entity)profile).Clone();
            profileCopy.Regen(chordalErr);
            Plane[] frames = UtilityEx.GetSweepFrames((Curve)path[index], (Plane)null, method);
            // A closed profile gets one extra column, because SampleSweepVertices repeats its
            // first point at the end of each row. For example, 8 regenerated vertices give 9
            // columns.
            int profileCount = ((ICurve)profileCopy).IsClosed ? profileCopy.vertices.Length + 1 : profileCopy.vertices.Length;
            int frameCount = frames.Length;
            // Each non-null end transform adds one more row of vertices: the start row before the
            // first frame, and the end row after the last frame.
            int extra = 0;
            if (endTransforms[0] != null)
                extra++;
            if (endTransforms[1] != null)
                extra++;

            Point3D[] vertices;
            SampleSweepVertices(profile, endTransforms[0], endTransforms[1], frames, chordalErr, out vertices);
            IndexTriangle[] triangles;
            // The row count passed here must match the row count SampleSweepVertices used.
            // Otherwise the triangle array would not be filled exactly.
            BuildSweepTriangles(vertices, profileCount, frameCount + extra, meshNature, out triangles);

            ICurve[] innerCopies = new ICurve[0];
            if (innerLoops != null)
            {
                innerCopies = new ICurve[innerLoops.Length];
                // Slot 0 holds the outer grid and slots 1 onward hold the inner loops, in order.
                // MergeLoops receives 0 as its first argument.
                Point3D[][] loopVertices = new Point3D[innerLoops.Length + 1][];
                IndexTriangle[][] loopTriangles = new IndexTriangle[innerLoops.Length + 1][];
                loopVertices[0] = vertices;
                loopTriangles[0] = triangles;
                for (int i = 0; i < innerLoops.Length; i++)
                {
                    innerCopies[i] = (ICurve)((Entity)innerLoops[i]).Clone();
                    ((Entity)innerCopies[i]).Regen(chordalErr);
                    SampleSweepVertices(innerLoops[i], endTransforms[0], endTransforms[1], frames, chordalErr, out loopVertices[i + 1]);
                    // Inner loops are always given one extra column, so they are handled as closed
                    // whatever their IsClosed value.
                    BuildSweepTriangles(loopVertices[i + 1], ((Entity)innerCopies[i]).vertices.Length + 1, frameCount + extra, meshNature, out loopTriangles[i + 1]);
                }
                MergeLoops(0, loopVertices, loopTriangles, out vertices, out triangles);
            }

            List<IndexTriangle> cleanTriangles;
            List<Point3D> cleanVertices;
            // Only the cleaned lists reach the result. The merged raw arrays are not used after
            // this.
            Utility.CleanTriangles(triangles, vertices, out cleanTriangles, out cleanVertices);

            T result = new T();
            result.TriangleIndices = cleanTriangles.ToArray();
            result.vertices = cleanVertices.ToArray();
            result.Nature = meshNature;

            if (profile.IsClosed && capped)
            {
                // The cap is built flat from the untransformed profile and loops. It is moved to
                // the start offset only in the capEnd branch.
                T startCap = CreatePlanar<T>(profile, (IList<ICurve>)innerLoops, chordalErr, meshNature);
                if (capEnd)
                {
                    if (endTransforms[0] != null)
                        startCap.TransformBy(endTransforms[0]);

                    T endCap = CreatePlanar<T>(profile, (IList<ICurve>)innerLoops, chordalErr, meshNature);
                    // The end cap is mapped from the first sweep frame to the last one, then
                    // combined with the end offset so that it lands on the final row of the grid.
                    Transformation align = new Align3D(frames[0], frames[frames.Length - 1]);
                    if (endTransforms[1] != null)
                        align *= endTransforms[1];
                    endCap.TransformBy(align);

                    result = MergeMeshes<T>(new T[] { result, startCap, endCap });
                }

                // Orientation is judged on the start cap alone. The flip, however, is applied to
                // every triangle of the result, caps included when they were merged.
                if (startCap != null && !UtilityEx.CheckOrientation((IList<IndexTriangle>)startCap.TriangleIndices, (IList<Point3D>)startCap.vertices, path[index].StartTangent))
                    UtilityEx.FlipTriangles((IList<IndexTriangle>)result.TriangleIndices);
            }

            return result;
        }

        /// <summary>
        /// Fills a row-major grid in which row r starts at index r*count. The layout is: an
        /// optional start row, then one row per frame, then an optional end row. Example: 9
        /// columns, 5 frames and both transforms give 9*7 = 63 points, and the end row starts at
        /// 54. For a closed section, the last column of each row is a copy of vertex 0, so the seam
        /// is closed by shared positions rather than shared indices.
        /// </summary>
        private static void SampleSweepVertices(ICurve curve, Transformation startTransform, Transformation endTransform, Plane[] frames, double chordalErr, out Point3D[] vertices)
        {
            Entity section = (Entity)((Entity)curve).Clone();
            section.Regen(chordalErr);
            int count = ((ICurve)section).IsClosed ? section.vertices.Length + 1 : section.vertices.Length;
            int frameCount = frames.Length;
            int offset = 0;
            int extra = 0;
            if (startTransform != null)
                extra++;
            if (endTransform != null)
                extra++;

            vertices = new Point3D[count * (frameCount + extra)];

            // The start row is a copy of the section placed at frames[0], before any rotation, and
            // then moved by the start transform.
            if (startTransform != null)
            {
                Entity start = (Entity)section.Clone();
                start.TransformBy(startTransform);
                start.Regen(chordalErr);
                offset++;
                for (int j = 0; j < count; j++)
                {
                    if (!((ICurve)start).IsClosed || j < count - 1)
                        vertices[j] = (Point3D)start.vertices[j].Clone();
                    else
                        vertices[j] = (Point3D)start.vertices[0].Clone();
                }
            }

            for (int i = 0; i < frameCount; i++)
            {
                // The section is carried forward one step at a time. Each rotation maps the
                // previous frame to the current one, so the section's position builds up along the
                // chain rather than being recomputed from frames[0].
                if (i > 0)
                {
                    Transformation rotation = new Transformation();
                    rotation.Rotation(frames[i - 1], frames[i]);
                    section.TransformBy(rotation);
                    section.Regen(chordalErr);
                }
                for (int j = 0; j < count; j++)
                {
                    if (!((ICurve)section).IsClosed || j < count - 1)
                        vertices[j + (i + offset) * count] = (Point3D)section.vertices[j].Clone();
                    else
                        vertices[j + (i + offset) * count] = (Point3D)section.vertices[0].Clone();
                }
            }

            if (endTransform != null)
            {
                // The end row is cloned after the loop, so it starts from the section already
                // rotated into the last frame.
                Entity end = (Entity)section.Clone();
                end.TransformBy(endTransform);
                end.Regen(chordalErr);
                for (int j = 0; j < count; j++)
                {
                    if (!((ICurve)end).IsClosed || j < count - 1)
                        vertices[vertices.Length - count + j] = (Point3D)end.vertices[j].Clone();
                    else
                        vertices[vertices.Length - count + j] = (Point3D)end.vertices[0].Clone();
                }
            }
        }

        /// <summary>
        /// Makes two triangles for each cell between neighbouring rows and columns of the grid. It
        /// skips the last column of each row, because that column has no right-hand neighbour.
        /// Example: 9 columns by 7 rows gives 8*6*2 = 96 triangles. The loop stops one row before
        /// the end, since row i+1 is always read.
        /// </summary>
        private static void BuildSweepTriangles(Point3D[] vertices, int profileCount, int sectionCount, natureType meshNature, out IndexTriangle[] triangles)
        {
            triangles = new IndexTriangle[(profileCount - 1) * (sectionCount - 1) * 2];
            int count = 0;
            for (int i = 0; i < vertices.Length - profileCount; i++)
            {
                if (i % profileCount != profileCount - 1)
                {
                    // Both triangles use the same winding: (below, here, right) and (below, right,
                    // below-right). This keeps the normals of the whole strip on one side.
                    IndexTriangle triangle = UtilityEx.CreateTriangle(meshNature, i + profileCount, i, i + 1);
                    triangles[count] = triangle;
                    count++;
                    triangle = UtilityEx.CreateTriangle(meshNature, i + profileCount, i + 1, i + profileCount + 1);
                    triangles[count] = triangle;
                    count++;
                }
            }
        }

        /// <summary>
        /// Works out the cut plane and offset for each end of path[index]. The start end is handled
        /// when a previous segment exists, or when this is the first segment of a closed path, in
        /// which case the last segment is used. The end end is handled when a next segment exists,
        /// or when this is the last segment of a closed path, in which case the first segment is
        /// used. A translation is produced only when GetCutPlane returns true.
        /// </summary>
        internal static void ComputeEndCaps(ICurve[] path, int index, double offset, bool closedPath, out Plane startPlane, out Plane endPlane, out Transformation startTransform, out Transformation endTransform)
        {
            Curve curve = (Curve)path[index];
            startPlane = endPlane = null;
            Vector3D tangent = (Vector3D)curve.StartTangent.Clone();
            endTransform = startTransform = null;
            Vector3D adjacent;

            if (index > 0 || index == 0 && closedPath)
            {
                if (index > 0)
                    adjacent = UtilityEx.GetTangent(path[index - 1], true);
                else
                    adjacent = UtilityEx.GetTangent(path[path.Length - 1], true);

                Vector3D cutDirection;
                if (Utility.GetCutPlane(tangent, adjacent, curve.StartPoint, true, out startPlane, out cutDirection))
                {
                    // The start offset points backwards along the start tangent, so the start row
                    // moves outwards past the joint by the given offset.
                    tangent.Negate();
                    tangent *= offset;
                    startTransform = new Translation(tangent.X, tangent.Y, tangent.Z);
                }
            }

            if (index < path.Length - 1 || index == path.Length - 1 && closedPath)
            {
                tangent = curve.EndTangent;
                if (closedPath && index == path.Length - 1)
                    adjacent = UtilityEx.GetTangent(path[0], false);
                else
                    adjacent = UtilityEx.GetTangent(path[index + 1], false);

                Vector3D cutDirection;
                if (Utility.GetCutPlane(tangent, adjacent, curve.EndPoint, false, out endPlane, out cutDirection))
                {
                    // The end offset points forwards along the end tangent, so the end row also
                    // moves outwards past its joint.
                    tangent *= offset;
                    endTransform = new Translation(tangent.X, tangent.Y, tangent.Z);
                }
            }
        }

        /// <summary>
        /// Extrudes the shifted profile along the adjusted line segment without capping the ends in
        /// CreateFromCurves, then snaps its vertices onto the joint planes. The indexing treats
        /// each loop as a block of 2*count vertices, with rim i paired with vertex i+count.
        /// Example: a closed outer profile with 9 vertices uses pairs (0,9) through (7,15), and the
        /// first inner loop's block starts at 16.
        /// </summary>
        private static T SweepLinear<T>(ICurve[] path, int index, ICurve profile, IList<ICurve> innerLoops, double gap, double chordalErr, bool capped, bool closedPath, natureType meshNature) where T : Mesh, new()
        {
            Plane[] cutPlanes = new Plane[2];
            Line segment;
            ICurve movedProfile;
            IList<ICurve> movedLoops;
            ComputeLineSweepEnds(path, index, profile, innerLoops, gap, out segment, out cutPlanes[0], out cutPlanes[1], out movedProfile, out movedLoops, closedPath);

            Vector3D direction = new Vector3D((segment.EndPoint - segment.StartPoint).ToArray());
            T mesh = CreateFromCurves<T>(movedProfile, movedLoops, chordalErr, direction, false, capped, meshNature);

            int count;
            // A closed profile's last vertex repeats its first one, so it is left out of the count
            // for each rim.
            if (profile.IsClosed)
                count = ((Entity)movedProfile).Vertices.Length - 1;
            else
                count = ((Entity)movedProfile).Vertices.Length;

            ApplyCutPlanes(mesh, cutPlanes, 0, count, count);

            if (movedLoops != null)
            {
                int start = 2 * count;
                for (int i = 0; i < movedLoops.Count; i++)
                {
                    // Inner loops always have their last vertex dropped, so each one is counted as
                    // closed.
                    count = ((Entity)movedLoops[i]).Vertices.Length - 1;
                    ApplyCutPlanes(mesh, cutPlanes, start, start + count, count);
                    start += 2 * count;
                }
            }

            return mesh;
        }

        /// <summary>
        /// Runs CutSegmentByPlane on each pair (i, i+step) for i from first up to, but not
        /// including, last, once for each non-null plane. The bounding box is computed first, if
        /// missing, because its diagonal is used as the tolerance.
        /// </summary>
        private static void ApplyCutPlanes(Mesh mesh, Plane[] planes, int first, int last, int step)
        {
            if (mesh.BoxMin == null || mesh.BoxMax == null)
                mesh.Regen(0d);

            double tolerance = mesh.BoxSize.Diagonal;
            foreach (Plane plane in planes)
            {
                if (plane != null)
                {
                    for (int i = first; i < last; i++)
                        CutSegmentByPlane(mesh.Vertices, plane, i, i + step, tolerance);
                }
            }
        }

        /// <summary>
        /// Pulls one endpoint of the segment onto the plane and moves the vertex array in place.
        /// When the segment crosses the plane, the second point is moved to the crossing if the
        /// first point is below the plane or counts as on it; otherwise the first point is moved.
        /// Example: signed distances -2 and 3 mean the second point moves to the crossing. When
        /// there is no crossing, the point with the greater signed distance is collapsed onto the
        /// other one.
        /// </summary>
        private static bool CutSegmentByPlane(Point3D[] vertices, Plane plane, int first, int second, double tolerance)
        {
            double distance = plane.DistanceTo(vertices[first]);
            Point3D intersection;
            bool intersects = new Segment3D(vertices[first], vertices[second]).IntersectWith(plane, out intersection);
            if (intersects)
            {
                if (distance < 0d || Utility.AreEqual(distance, 0d, tolerance))
                {
                    vertices[second] = intersection;
                    return intersects;
                }
                vertices[first] = intersection;
                return intersects;
            }

            if (plane.DistanceTo(vertices[second]) > distance)
            {
                vertices[second] = (Point3D)vertices[first].Clone();
                return intersects;
            }
            vertices[first] = (Point3D)vertices[second].Clone();
            return intersects;
        }

        /// <summary>
        /// Uses the mesh's own CutWithPlane in Trim mode for each non-null plane, in array order:
        /// the start plane first, then the end plane.
        /// </summary>
        private static void CutWithPlanes(Mesh mesh, Plane[] planes)
        {
            foreach (Plane plane in planes)
            {
                if (plane != null)
                    mesh.CutWithPlane(plane, CutMode.Trim);
            }
        }

        /// <summary>
        /// Adjusts the endpoints of the line segment at its joints and, where the start point
        /// moves, translates copies of the profile and loops by the same shift. The end point is
        /// only moved, because the extrusion direction taken from the new segment already reaches
        /// it. The original profile and loops are never changed.
        /// </summary>
        internal static void ComputeLineSweepEnds(ICurve[] path, int index, ICurve profile, IList<ICurve> innerLoops, double offset, out Line segment, out Plane startPlane, out Plane endPlane, out ICurve movedProfile, out IList<ICurve> movedLoops, bool closedPath)
        {
            Line line = (Line)path[index];
            Vector3D adjacent;
            Point3D start = line.StartPoint;
            Point3D end = line.EndPoint;
            startPlane = endPlane = null;
            Vector3D tangent = line.Tangent;

            movedProfile = (ICurve)((Entity)profile).Clone();
            // When innerLoops is null, the result is an empty list, not null.
            movedLoops = new List<ICurve>();
            for (int i = 0; innerLoops != null && i < innerLoops.Count; i++)
                movedLoops.Add((ICurve)((Entity)innerLoops[i]).Clone());

            if (index > 0)
            {
                adjacent = UtilityEx.GetTangent(path[index - 1], true);
                Vector3D cutDirection;
                if (Utility.GetCutPlane(tangent, adjacent, line.StartPoint, true, out startPlane, out cutDirection))
                {
                    // The new start is computed from the line's end and start points and the
                    // offset. The profile then follows it by the difference between the new start
                    // and the old start.
                    Utility.OffsetPoint(line.EndPoint, line.StartPoint, offset, out start);
                    Vector3D shift = Vector3D.Subtract(start, line.StartPoint);
                    ((Entity)movedProfile).Translate(shift);
                    if (innerLoops != null)
                    {
                        movedLoops = new ICurve[innerLoops.Count];
                        for (int i = 0; i < innerLoops.Count; i++)
                        {
                            movedLoops[i] = (ICurve)((Entity)innerLoops[i]).Clone();
                            ((Entity)movedLoops[i]).Translate(shift);
                        }
                    }
                }
            }

            if (index < path.Length - 1 || index == path.Length - 1 && closedPath)
            {
                if (closedPath && index == path.Length - 1)
                    adjacent = UtilityEx.GetTangent(path[0], false);
                else
                    adjacent = UtilityEx.GetTangent(path[index + 1], false);

                Vector3D cutDirection;
                if (Utility.GetCutPlane(tangent, adjacent, line.EndPoint, false, out endPlane, out cutDirection))
                    Utility.OffsetPoint(line.StartPoint, line.EndPoint, offset, out end);
            }

            // The first segment of a closed path gets its start joint here rather than in the
            // index > 0 branch. The shift is applied even when no plane is found, in which case
            // start is unchanged and the shift is zero.
            if (index == 0 && closedPath)
            {
                adjacent = UtilityEx.GetTangent(path[path.Length - 1], true);
                Vector3D cutDirection;
                if (Utility.GetCutPlane(tangent, adjacent, line.StartPoint, true, out startPlane, out cutDirection))
                    Utility.OffsetPoint(line.EndPoint, line.StartPoint, offset, out start);

                Vector3D shift = Vector3D.Subtract(start, line.StartPoint);
                movedProfile = (ICurve)((Entity)profile).Clone();
                ((Entity)movedProfile).Translate(shift);
                if (innerLoops != null)
                {
                    movedLoops = new ICurve[innerLoops.Count];
                    for (int i = 0; i < innerLoops.Count; i++)
                    {
                        movedLoops[i] = (ICurve)((Entity)innerLoops[i]).Clone();
                        ((Entity)movedLoops[i]).Translate(shift);
                    }
                }
            }

            // The segment that is returned joins the possibly moved endpoints. Its direction
            // vector becomes the extrusion vector.
            segment = new Line(start, end);
        }

        /// <summary>
        /// Revolves the profile along path[index]. This is one revolution when ComputeArcSweepEnds
        /// returns a single arc, or two revolutions merged together when it splits the arc. In the
        /// split case both arcs begin at the rotated profile, and the profile is reversed for the
        /// second arc only, so the two halves, which run from the midpoint in opposite directions,
        /// keep a matching orientation.
        /// </summary>
        private static T SweepArcPair<T>(ICurve[] path, int index, ICurve profile, IList<ICurve> innerLoops, double chordalErr, bool capped, natureType meshNature, bool closedPath) where T : Mesh, new()
        {
            Plane[] cutPlanes = new Plane[2];
            Arc firstArc, secondArc;
            ICurve movedProfile;
            IList<ICurve> movedLoops;
            ComputeArcSweepEnds(path, index, profile, innerLoops, chordalErr, out firstArc, out secondArc, out cutPlanes[0], out cutPlanes[1], out movedProfile, out movedLoops, closedPath);

            ICurve profileCopy = (ICurve)((Entity)movedProfile).Clone();
            List<ICurve> loopCopies = new List<ICurve>();
            if (innerLoops != null)
            {
                foreach (ICurve loop in movedLoops)
                    loopCopies.Add((ICurve)((Entity)loop).Clone());
            }

            // Exactly one of the two profile sets is reversed. The copies are reversed for a
            // single arc, and the moved originals are reversed when a second arc exists.
            if (secondArc == null)
            {
                profileCopy.Reverse();
                for (int i = 0; i < loopCopies.Count; i++)
                    loopCopies[i].Reverse();
            }
            else
            {
                movedProfile.Reverse();
                for (int i = 0; i < loopCopies.Count; i++)
                    movedLoops[i].Reverse();
            }

            // A single arc is trimmed by both planes. When the arc is split, the first piece takes
            // only the start plane and the second piece takes the end plane.
            T mesh = CreateRevolvedMesh<T>(profileCopy, loopCopies, chordalErr, firstArc, cutPlanes[0], secondArc == null ? cutPlanes[1] : null, capped, meshNature);
            if (secondArc == null)
                return mesh;

            T second = CreateRevolvedMesh<T>(movedProfile, movedLoops, chordalErr, secondArc, cutPlanes[1], null, capped, meshNature);
            if (second != null)
                mesh.MergeWith(second, true, true);

            return mesh;
        }

        /// <summary>
        /// Splits the arc at its midpoint when a joint needs a cut. With domain 0 to pi/2 and only
        /// a start cut, halfAngle is pi/4, the first arc runs from pi/4 to 0 minus the mhc
        /// correction, and the second runs from pi/4 to pi/2. With no cut, both ranges stay 0 to
        /// pi/2 and no second arc is made. The profile is then left unrotated.
        /// </summary>
        internal static void ComputeArcSweepEnds(ICurve[] path, int index, ICurve profile, IList<ICurve> innerLoops, double chordalErr, out Arc firstArc, out Arc secondArc, out Plane startPlane, out Plane endPlane, out ICurve movedProfile, out IList<ICurve> movedLoops, bool closedPath)
        {
            Arc arc = (Arc)path[index];
            ((Entity)profile).Regen(chordalErr);
            double halfAngle = arc.AngleInRadians / 2d;
            double secondStart;
            double firstStart = secondStart = arc.Domain.Low;
            double secondEnd;
            double firstEnd = secondEnd = arc.Domain.t1;
            startPlane = endPlane = null;
            secondArc = null;

            Vector3D tangent = arc.TangentAt(arc.Domain.Low);
            movedProfile = profile;
            movedLoops = innerLoops;
            Vector3D adjacent;

            if (index > 0)
            {
                adjacent = UtilityEx.GetTangent(path[index - 1], true);
                Vector3D cutDirection;
                if (Utility.GetCutPlane(tangent, adjacent, arc.StartPoint, true, out startPlane, out cutDirection))
                {
                    RotateSweepCurves(profile, innerLoops, halfAngle, arc, out movedProfile, out movedLoops);
                    firstStart += halfAngle;
                    double correction = UtilityEx.mhc(((Entity)profile).Vertices, arc.Center, arc.StartPoint, arc.StartPoint, arc.StartTangent);
                    // firstEnd ends up below firstStart, so the first arc is described from the
                    // midpoint back towards the start and past it by the correction.
                    firstEnd = firstStart - halfAngle - correction;
                    secondStart = firstStart;
                }
            }

            if (index < path.Length - 1 || index == path.Length - 1 && closedPath)
            {
                if (closedPath && index == path.Length - 1)
                    adjacent = UtilityEx.GetTangent(path[0], false);
                else
                    adjacent = UtilityEx.GetTangent(path[index + 1], false);

                tangent = arc.TangentAt(arc.Domain.t1);
                Vector3D cutDirection;
                if (Utility.GetCutPlane(tangent, adjacent, arc.EndPoint, false, out endPlane, out cutDirection))
                {
                    // The second arc runs from the midpoint to the arc end, extended by a
                    // correction computed at the end point and end tangent.
                    secondStart = arc.Domain.Low + halfAngle;
                    double correction = UtilityEx.mhc(((Entity)profile).Vertices, arc.Center, arc.StartPoint, arc.EndPoint, arc.EndTangent);
                    secondEnd = secondStart + halfAngle + correction;
                    // The profile is rotated to the midpoint only if the start branch has not
                    // already done so. Without this check the profile would be rotated twice.
                    if (firstStart == arc.Domain.Low)
                    {
                        firstStart = secondStart;
                        firstEnd = firstStart - halfAngle;
                        RotateSweepCurves(profile, innerLoops, halfAngle, arc, out movedProfile, out movedLoops);
                    }
                }
            }

            // Handles the start joint of the first segment of a closed path, using the last
            // segment as its neighbour. If the end branch has already set the second range,
            // secondEnd is replaced here by a value with a correction computed at the start point.
            if (index == 0 && closedPath)
            {
                adjacent = UtilityEx.GetTangent(path[path.Length - 1], true);
                tangent = arc.TangentAt(arc.Domain.Low);
                Vector3D cutDirection;
                if (Utility.GetCutPlane(tangent, adjacent, arc.StartPoint, true, out startPlane, out cutDirection))
                {
                    secondStart = arc.Domain.Low + halfAngle;
                    double correction = UtilityEx.mhc(((Entity)profile).Vertices, arc.Center, arc.StartPoint, arc.StartPoint, arc.StartTangent);
                    secondEnd = secondStart + halfAngle + correction;
                    if (firstStart == arc.Domain.Low)
                    {
                        firstStart = secondStart;
                        firstEnd = firstStart - halfAngle;
                        RotateSweepCurves(profile, innerLoops, halfAngle, arc, out movedProfile, out movedLoops);
                    }
                }
            }

            firstArc = new Arc(arc.Plane, arc.Center, arc.Radius, firstStart, firstEnd);
            // A second arc exists only when at least one end of the range was changed, that is,
            // when some cut plane led to a split.
            if (firstStart != secondStart || firstEnd != secondEnd)
                secondArc = new Arc(arc.Plane, arc.Center, arc.Radius, secondStart, secondEnd);
        }

        /// <summary>
        /// Rotates copies of the profile and loops about the arc's Z axis through its centre by the
        /// given angle. When innerLoops is null, null is passed back unchanged.
        /// </summary>
        private static void RotateSweepCurves(ICurve profile, IList<ICurve> innerLoops, double angle, Arc arc, out ICurve rotatedProfile, out IList<ICurve> rotatedLoops)
        {
            rotatedProfile = (ICurve)((Entity)profile).Clone();
            ((Entity)rotatedProfile).Rotate(angle, arc.Plane.AxisZ, arc.Center);
            if (innerLoops != null)
            {
                rotatedLoops = new ICurve[innerLoops.Count];
                for (int i = 0; i < innerLoops.Count; i++)
                {
                    rotatedLoops[i] = (ICurve)((Entity)innerLoops[i]).Clone();
                    ((Entity)rotatedLoops[i]).Rotate(angle, arc.Plane.AxisZ, arc.Center);
                }
                return;
            }
            rotatedLoops = innerLoops;
        }

        /// <summary>
        /// Revolves the discretised profile from angle 0 through the arc's full angle. The profile
        /// must therefore already sit at the arc's start position. The mesh is then trimmed by
        /// whichever of the two planes are not null.
        /// </summary>
        private static T CreateRevolvedMesh<T>(ICurve profile, IList<ICurve> innerLoops, double chordalErr, Arc arc, Plane startPlane, Plane endPlane, bool capped, natureType meshNature) where T : Mesh, new()
        {
            // The segment count is derived from the radius, the swept angle, the chordal error and
            // pi/4, so longer or larger arcs get more segments.
            int segments = Utility.NumberOfSegments(arc.Radius, arc.AngleInRadians, chordalErr, Math.PI / 4);
            IList<Point3D> outerPoints;
            IList<IList<Point3D>> innerPoints;
            bool reversed;
            UtilityEx.Discretize(profile, innerLoops, arc.Plane.AxisZ, arc.Center, chordalErr, out outerPoints, out innerPoints, out reversed, capped);
            Plane[] cutPlanes = new Plane[] { startPlane, endPlane };

            T mesh = BuildRevolvedMesh<Point3D, T>(null, outerPoints, innerPoints, 0d, arc.AngleInRadians, arc.Plane.AxisZ, arc.Center, segments, false, reversed, capped, meshNature);
            // A null result from BuildRevolvedMesh is turned into an ArithmeticException whose
            // message ends with the arc radius.
            if (mesh == null)
                throw new ArithmeticException(ResourceStrings.fiz(1484010042) + arc.Radius);

            CutWithPlanes(mesh, cutPlanes);
            return mesh;
        }

        /// <summary>
        /// Gathers the vertex and triangle arrays of every mesh and merges them into a new Mesh of
        /// the given nature. outerCount is passed straight to MergeLoops.
        /// </summary>
        internal static Mesh JoinMeshes(Mesh[] meshes, int outerCount, natureType meshNature)
        {
            Point3D[][] vertices = new Point3D[meshes.Length][];
            IndexTriangle[][] triangles = new IndexTriangle[meshes.Length][];
            for (int i = 0; i < vertices.Length; i++)
            {
                vertices[i] = meshes[i].vertices;
                triangles[i] = meshes[i].TriangleIndices;
            }
            Mesh result = new Mesh(meshNature);
            MergeLoops(outerCount, vertices, triangles, out result.vertices, out result.TriangleIndices);
            return result;
        }

        /// <summary>
        /// Does the same job as JoinMeshes but creates a T, and sets the nature with a sharp edge
        /// style before merging.
        /// </summary>
        internal static T JoinMeshesOf<T>(Mesh[] meshes, int outerCount, natureType meshNature) where T : Mesh, new()
        {
            Point3D[][] vertices = new Point3D[meshes.Length][];
            IndexTriangle[][] triangles = new IndexTriangle[meshes.Length][];
            for (int i = 0; i < vertices.Length; i++)
            {
                vertices[i] = meshes[i].vertices;
                triangles[i] = meshes[i].TriangleIndices;
            }
            T result = new T();
            result.ApplyNatureAndEdgeStyle(meshNature, edgeStyleType.Sharp);
            MergeLoops(outerCount, vertices, triangles, out result.vertices, out result.TriangleIndices);
            return result;
        }

        /// <summary>
        /// Moves the mesh by one segment's length for a Line, or turns it through the arc's angle
        /// about its axis for an Arc. Any other curve type leaves the mesh unchanged.
        /// </summary>
        private static void AlignToCurve(Mesh mesh, ICurve curve)
        {
            if (curve is Line)
            {
                Line line = (Line)curve;
                mesh.Translate(Vector3D.Subtract(line.EndPoint, line.StartPoint));
                return;
            }
            if (curve is Arc)
            {
                Arc arc = (Arc)curve;
                mesh.Rotate(arc.AngleInRadians, arc.Plane.AxisZ, arc.Center);
            }
        }

        public static Mesh CreateTorus(double majorRadius, double minorRadius, int sides, int rings)
        {
            return CreateTorus<Mesh>(majorRadius, minorRadius, sides, rings);
        }

        /// <summary>
        /// Uses smooth nature by default.
        /// </summary>
        public static T CreateTorus<T>(double majorRadius, double minorRadius, int sides, int rings) where T : Mesh, new()
        {
            return CreateTorus<T>(majorRadius, minorRadius, sides, rings, natureType.Smooth);
        }

        public static Mesh CreateTorus(double majorRadius, double minorRadius, int sides, int rings, natureType meshNature)
        {
            return CreateTorus<Mesh>(majorRadius, minorRadius, sides, rings, meshNature);
        }

        /// <summary>
        /// Builds a full, uncapped torus with the ring angle running backwards, because flip is
        /// true. It throws if BuildTorus rejects the sizes or counts.
        /// </summary>
        public static T CreateTorus<T>(double majorRadius, double minorRadius, int sides, int rings, natureType meshNature) where T : Mesh, new()
        {
            T mesh = new T();
            mesh.ApplyNatureAndEdgeStyle(meshNature, edgeStyleType.None);
            if (!mesh.BuildTorus(majorRadius, minorRadius, sides, rings, 0d, 1d, true, false))
                throw new Exception(ResourceStrings.fiz(1484009510));
            return mesh;
        }

        /// <summary>
        /// Fills this mesh with a torus, or with a part of one given by portion, made of ring
        /// sections with sides vertices each. Vertex j of ring i is at index i*sides+j. Returns
        /// false, leaving the mesh unchanged, when a radius is below 1e-9, sides is below 3 or
        /// rings is below 2.
        /// </summary>
        internal bool BuildTorus(double majorRadius, double minorRadius, int sides, int rings, double startAngle, double portion, bool flip, bool capped)
        {
            if (minorRadius < 1e-09 || majorRadius < 1e-09 || sides < 3 || rings < 2)
                return false;

            // Plain natures get face normals from UpdateNormals at the end. All other natures get
            // one cached normal per vertex, which is written as the vertices are placed.
            bool smooth = true;
            switch (Nature)
            {
                case natureType.Plain:
                case natureType.ColorPlain:
                case natureType.MulticolorPlain:
                case natureType.RichPlain:
                    smooth = false;
                    break;
            }

            // For a partial torus, ceiling and floor split the ring count into started and
            // completed sections. Example: 24 rings at portion 0.3 gives 7.2, so 8 sections and 7
            // full ones. A nonzero start angle with a whole count, such as 12.0, adds one section
            // to make 13.
            double ringCount = rings * portion;
            int sections = (int)Math.Ceiling(ringCount);
            int fullSections = (int)Math.Floor(ringCount);
            if (startAngle != 0d && sections == fullSections)
                sections++;

            // The two extra vertices are the centres of the start and end caps, placed after all
            // ring vertices.
            int vertexCount = sections * sides;
            if (capped)
                vertexCount += 2;

            this.vertices = new Point3D[vertexCount];
            if (smooth)
                CachedNormals = new Vector3D[this.vertices.Length];

            double[] ringCos = new double[rings];
            double[] ringSin = new double[rings];
            double[] sideCos = new double[sides];
            double[] sideSin = new double[sides];

            double direction = 1d;
            if (flip)
                direction = -1d;

            double angle = 0d;
            // flip makes the ring step negative, so the rings go round clockwise, and that
            // reverses the winding of every triangle built below.
            double ringStep = direction * 2d * Math.PI / rings;
            for (int i = 0; i < rings; i++)
            {
                ringCos[i] = Math.Cos(angle);
                ringSin[i] = Math.Sin(angle);
                angle += ringStep;
            }

            angle = 0d;
            double sideStep = 2 * Math.PI / sides;
            for (int i = 0; i < sides; i++)
            {
                sideCos[i] = Math.Cos(angle);
                sideSin[i] = Math.Sin(angle);
                angle += sideStep;
            }

            // With a nonzero start angle only ring 0 is placed here, and the remaining sections
            // are left to BuildTorusSections.
            int ringsToBuild = fullSections;
            if (startAngle != 0d)
                ringsToBuild = 1;

            int index = 0;
            for (int i = 0; i < ringsToBuild; i++)
            {
                for (int j = 0; j < sides; j++, index++)
                    UtilityEx.SetTorusVertex(Nature, majorRadius, minorRadius, index, ringCos[i % rings], ringSin[i % rings], sideCos[j], sideSin[j], smooth, (IList<Point3D>)this.vertices, (IList<Vector3D>)CachedNormals);
            }

            if (startAngle != 0d)
                BuildTorusSections(ringCount, rings, sections, sides, ringStep, startAngle, majorRadius, capped, smooth, flip);

            // This count fits both cases. A full torus has (sections-1)*sides*2 triangles between
            // rings plus sides*2 for the closing band, and a partial torus has fullSections rows
            // between rings.
            int triangleCount = fullSections * sides * 2;
            if (capped)
                triangleCount += 2 * sides;

            TriangleIndices = new IndexTriangle[triangleCount];
            int count = 0;
            int v0, v1, v2;
            index = 0;
            // Each pass joins ring i to ring i+1 with two triangles per side. The normal indices
            // are the same as the vertex indices, to match the per-vertex CachedNormals.
            for (int i = 0; i < sections - 1; i++)
            {
                for (int j = 0; j < sides; j++, index++)
                {
                    v0 = index;
                    v1 = index + 1;
                    v2 = index + sides + 1;
                    // On the last side the right-hand neighbour wraps back to the first vertex of
                    // the same ring, so sides is subtracted.
                    if (j == sides - 1)
                    {
                        v1 -= sides;
                        v2 -= sides;
                    }
                    TriangleIndices[count++] = UtilityEx.CreateTriangle(Nature, v0, v1, v2, v0, v1, v2);

                    v1 = index + sides + 1;
                    v2 = index + sides;
                    if (j == sides - 1)
                        v1 -= sides;
                    TriangleIndices[count++] = UtilityEx.CreateTriangle(Nature, v0, v1, v2, v0, v1, v2);
                }
            }

            // A complete torus closes the band from the last ring back to ring 0. Taking the index
            // modulo the vertex count wraps it. Example: sides 3 and rings 4 give 12 vertices, and
            // index 11 produces the triangles (11,9,0) and (11,0,2).
            if (startAngle == 0d)
            {
                for (int j = 0; j < sides; j++, index++)
                {
                    v0 = index;
                    v1 = index + 1;
                    v2 = (index + sides) % this.vertices.Length + 1;
                    if (j == sides - 1)
                    {
                        v1 -= sides;
                        v2 -= sides;
                    }
                    TriangleIndices[count++] = UtilityEx.CreateTriangle(Nature, v0, v1, v2, v0, v1, v2);

                    v2 = (index + sides) % this.vertices.Length;
                    v1 = v2 + 1;
                    if (j == sides - 1)
                        v1 -= sides;
                    TriangleIndices[count++] = UtilityEx.CreateTriangle(Nature, v0, v1, v2, v0, v1, v2);
                }
            }

            if (capped)
            {
                // The start cap is a fan over ring 0 around the first centre vertex, wound (j+1,
                // j, centre). That is opposite to the end fan, so both caps face outwards.
                int startCenter = sections * sides;
                for (int j = 0; j < sides; j++)
                    TriangleIndices[count++] = UtilityEx.CreateTriangle(Nature, (j + 1) % sides, j, startCenter, startCenter, startCenter, startCenter);

                int endCenter = startCenter + 1;
                int lastRing = (sections - 1) * sides;
                // The end fan covers all but the last side of the final ring. The wrap-around
                // triangle is added on its own just below.
                for (int j = lastRing; j < lastRing + sides - 1; j++)
                    TriangleIndices[count++] = UtilityEx.CreateTriangle(Nature, j, j + 1, endCenter, endCenter, endCenter, endCenter);

                TriangleIndices[count++] = UtilityEx.CreateTriangle(Nature, lastRing + sides - 1, lastRing, endCenter, endCenter, endCenter, endCenter);
            }

            // A partial torus built with flip false has every triangle's first two corners
            // swapped. For smooth triangles the normal indices are swapped too, so the triangles
            // face the right way. The kind of triangle is judged from the first one only.
            if (!flip && startAngle != 0d)
            {
                if (TriangleIndices[0] is SmoothTriangle)
                {
                    foreach (IndexTriangle triangle in Triangles)
                    {
                        SmoothTriangle smoothTriangle = (SmoothTriangle)triangle;
                        v0 = smoothTriangle.V1;
                        smoothTriangle.V1 = smoothTriangle.V2;
                        smoothTriangle.V2 = v0;
                        int normal = smoothTriangle.N1;
                        smoothTriangle.N1 = smoothTriangle.N2;
                        smoothTriangle.N2 = normal;
                    }
                }
                else
                {
                    foreach (IndexTriangle triangle in Triangles)
                    {
                        v0 = triangle.V1;
                        triangle.V1 = triangle.V2;
                        triangle.V2 = v0;
                    }
                }
            }

            if (!smooth)
                UpdateNormals();

            // The bounding box is updated, and the regen mode is set to compile only, because the
            // geometry is already complete.
            UpdateBoundingBox(null);
            RegenMode = regenType.CompileOnly;
            return true;
        }
    }
}
