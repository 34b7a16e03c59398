// Stand-in (written from the callers in 002_devDept's Mesh files): the parts of the missing
// entity base and geometry utilities that the mesh primitives, their bounding boxes, transforms and
// normals rest on. Vertices and triangles are made per mesh nature, the box is computed from the
// vertices, the sphere, cone/cylinder and torus/spring builders make plain UV meshes, plane regions are
// triangulated by ear clipping, the orientation frame places a primitive between two points, and a
// mesh's triangles are written as ASCII STL facets. Everything else of the
// CAD kernel stays a plain stand-in in Generated/.
using System;
using System.Collections.Generic;
using devDept.Geometry;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using Point = System.Drawing.Point;

namespace devDept.Velsadex.Entities
{
    public partial class Entity
    {
        /// <summary>The vertices of the entity (meshes keep theirs here).</summary>
        public Point3D[] vertices;

        public virtual Point3D[] Vertices { get { return vertices; } set { vertices = value; } }

        /// <summary>The same vertices under the other name the entity code reads them by.</summary>
        public Point3D[] v_ { get { return vertices; } set { vertices = value; } }

        /// <summary>The same vertices under the name the solid's serialization and topology repair use.</summary>
        public Point3D[] vertexArray { get { return vertices; } set { vertices = value; } }

        public Point3D BoxMin { get; set; }
        public Point3D BoxMax { get; set; }

        public regenType RegenMode { get; set; }

        /// <summary>The box of the vertices, through the traversal's transformation when there is one.</summary>
        protected internal virtual bool ComputeBoundingBox(TraversalParams data, out Point3D boxMin, out Point3D boxMax)
        {
            boxMin = null;
            boxMax = null;
            Point3D[] points = Vertices;
            if (points == null || points.Length == 0)
                return false;

            Transformation t = data != null ? data.Transformation : null;
            var list = new List<Point3D>(points.Length);
            foreach (Point3D p in points)
                list.Add(t == null ? p : t * p);

            Utility.ComputeBoundingBox(list, out boxMin, out boxMax);
            return true;
        }

        public void UpdateBoundingBox(TraversalParams data)
        {
            if (ComputeBoundingBox(data, out Point3D min, out Point3D max))
            {
                BoxMin = min;
                BoxMax = max;
            }
        }

        /// <summary>Takes the first count points from the plane's coordinates (X, Y) to the world's, in place.</summary>
        public static void TransformPoints3D(Plane plane, IList<Point3D> points, object count)
        {
            for (int i = 0; i < (int)count; i++)
            {
                Point3D p = points[i];
                double x = p.X, y = p.Y;
                p.X = plane.Origin.X + x * plane.AxisX.X + y * plane.AxisY.X;
                p.Y = plane.Origin.Y + x * plane.AxisX.Y + y * plane.AxisY.Y;
                p.Z = plane.Origin.Z + x * plane.AxisX.Z + y * plane.AxisY.Z;
            }
        }

        public void TransformAllVertices(Transformation transform)
        {
            if (vertices == null)
                return;
            foreach (Point3D p in vertices)
                p.TransformBy(transform);
        }

        /// <summary>Begins the entity's ASCII STL solid, named by its number.</summary>
        public void PreProcessVertices(System.IO.TextWriter outFile, int startingLayer)
        {
            outFile.WriteLine("solid " + startingLayer);
        }

        /// <summary>Writes one ASCII STL facet: its normal and its three corners.</summary>
        public void WriteOFFface(Point3D p0, Point3D p1, Point3D p2, Vector3D n, System.IO.TextWriter outFile)
        {
            var c = System.Globalization.CultureInfo.InvariantCulture;
            outFile.WriteLine(string.Format(c, "  facet normal {0:R} {1:R} {2:R}", n.X, n.Y, n.Z));
            outFile.WriteLine("    outer loop");
            foreach (Point3D p in new[] { p0, p1, p2 })
                outFile.WriteLine(string.Format(c, "      vertex {0:R} {1:R} {2:R}", p.X, p.Y, p.Z));
            outFile.WriteLine("    endloop");
            outFile.WriteLine("  endfacet");
        }

        /// <summary>Ends the entity's ASCII STL solid.</summary>
        public void PostProcessVertices(System.IO.TextWriter outFile)
        {
            outFile.WriteLine("endsolid");
        }
    }

    public partial class Mesh
    {
        /// <summary>The vertices (at Z = 0) and triangles of a triangulated plane region, of the mesh's nature.</summary>
        public void ExecutePlaneMesh(Point2D[] points, IndexTriangle[] triangles)
        {
            vertices = new Point3D[points.Length];
            for (int i = 0; i < points.Length; i++)
                vertices[i] = UtilityEx.CreateVertex(Nature, points[i].X, points[i].Y, 0);
            TriangleIndices = new IndexTriangle[triangles.Length];
            for (int i = 0; i < triangles.Length; i++)
                TriangleIndices[i] = UtilityEx.CreateTriangle(Nature, triangles[i].V1, triangles[i].V2, triangles[i].V3);
        }

        /// <summary>
        /// The rings of a spring after the first (which BuildTorus makes): ring i lies at i ring
        /// steps round the Z axis, the last one at ringCount steps, and rises by startAngle (the spring's pitch)
        /// each turn of rings steps; a capped spring gets the centres of its first and last rings.
        /// </summary>
        public void BuildTorusSections(double ringCount, int rings, int sections, int sides, double ringStep, double startAngle, double majorRadius, bool capped, bool smooth, bool flip)
        {
            // The tube radius is the distance from the first ring's centre to its first vertex.
            double minorRadius = new Vector3D(new Point3D(majorRadius, 0, 0), vertices[0]).Length;
            for (int i = 1; i < sections; i++)
            {
                double step = i == sections - 1 ? ringCount : i;
                double ring = step * ringStep, rise = startAngle * step / rings;
                for (int j = 0; j < sides; j++)
                {
                    int index = i * sides + j;
                    UtilityEx.SetTorusVertex(Nature, majorRadius, minorRadius, index, Math.Cos(ring), Math.Sin(ring), Math.Cos(2 * Math.PI * j / sides), Math.Sin(2 * Math.PI * j / sides), smooth, vertices, CachedNormals);
                    vertices[index].Z += rise;
                }
            }
            if (!capped)
                return;
            double end = ringCount * ringStep;
            vertices[sections * sides] = UtilityEx.CreateVertex(Nature, majorRadius, 0, 0);
            vertices[sections * sides + 1] = UtilityEx.CreateVertex(Nature, majorRadius * Math.Cos(end), majorRadius * Math.Sin(end), startAngle * ringCount / rings);
            if (smooth)
            {
                // The caps face back along the first ring's direction and on along the last one's.
                double sign = Math.Sign(ringStep);
                CachedNormals[sections * sides] = new Vector3D(0, -sign, 0);
                CachedNormals[sections * sides + 1] = new Vector3D(-sign * Math.Sin(end), sign * Math.Cos(end), 0);
            }
        }
    }
}

namespace devDept.Geometry
{
    public partial class Utility
    {
        public static void ComputeBoundingBox(IList<Point3D> points, out Point3D min, out Point3D max)
        {
            min = new Point3D(double.MaxValue, double.MaxValue, double.MaxValue);
            max = new Point3D(double.MinValue, double.MinValue, double.MinValue);
            foreach (Point3D p in points)
            {
                min.X = Math.Min(min.X, p.X); min.Y = Math.Min(min.Y, p.Y); min.Z = Math.Min(min.Z, p.Z);
                max.X = Math.Max(max.X, p.X); max.Y = Math.Max(max.Y, p.Y); max.Z = Math.Max(max.Z, p.Z);
            }
        }

        public static void ComputeBoundingBox(Point3D[] points, out Point3D min, out Point3D max)
        {
            ComputeBoundingBox((IList<Point3D>)points, out min, out max);
        }

        public static void ComputeBoundingBox(List<Point3D> points, out Point3D min, out Point3D max)
        {
            ComputeBoundingBox((IList<Point3D>)points, out min, out max);
        }

        /// <summary>
        /// The distinct edges of the triangles: one row per edge holding its two vertices (smaller
        /// first), the first triangle that has it and the second one (-1 when the edge is free).
        /// </summary>
        public static int[,] GetEdgesWithoutDuplicates(IList<IndexTriangle> triangles, int vertexCount)
        {
            var rows = new List<int[]>();
            var index = new Dictionary<long, int>();
            for (int t = 0; t < triangles.Count; t++)
            {
                int[] v = { triangles[t].V1, triangles[t].V2, triangles[t].V3 };
                for (int k = 0; k < 3; k++)
                {
                    int a = Math.Min(v[k], v[(k + 1) % 3]), b = Math.Max(v[k], v[(k + 1) % 3]);
                    long key = (long)a * vertexCount + b;
                    if (index.TryGetValue(key, out int row))
                    {
                        if (rows[row][3] == -1) rows[row][3] = t;
                    }
                    else
                    {
                        index[key] = rows.Count;
                        rows.Add(new[] { a, b, t, -1 });
                    }
                }
            }
            var result = new int[rows.Count, 4];
            for (int i = 0; i < rows.Count; i++)
                for (int j = 0; j < 4; j++)
                    result[i, j] = rows[i][j];
            return result;
        }

        /// <summary>
        /// The frame whose origin is the start point and whose X axis runs along the direction (Y and
        /// Z square to it, right-handed): it takes a shape built along +X from the origin there.
        /// </summary>
        public static Transformation GetOrientationTransformation(Point3D startPoint, Vector3D direction)
        {
            var xAxis = (Vector3D)direction.Clone();
            xAxis.Normalize();
            Vector3D yAxis = Vector3D.Cross(Math.Abs(xAxis.Z) < 0.9 ? Vector3D.AxisZ : Vector3D.AxisX, xAxis);
            yAxis.Normalize();
            return new Transformation(startPoint, xAxis, yAxis, Vector3D.Cross(xAxis, yAxis));
        }

        /// <summary>
        /// The same distinct edges, listed at their smaller vertex: V2 is the other vertex, Mum and
        /// Dad the two triangles (Dad -1 when the edge is free). Gives the number of edges.
        /// </summary>
        public static int GetEdgesWithoutDuplicates(IndexTriangle[] triangles, int vertexCount, out LinkedList<SharedEdge>[] edgesPerVertex)
        {
            int[,] edges = GetEdgesWithoutDuplicates((IList<IndexTriangle>)triangles, vertexCount);
            edgesPerVertex = new LinkedList<SharedEdge>[vertexCount];
            for (int i = 0; i < vertexCount; i++)
                edgesPerVertex[i] = new LinkedList<SharedEdge>();
            for (int e = 0; e < edges.GetLength(0); e++)
                edgesPerVertex[edges[e, 0]].AddLast(new SharedEdge { V2 = edges[e, 1], Mum = edges[e, 2], Dad = edges[e, 3] });
            return edges.GetLength(0);
        }

        /// <summary>The points without one equal to the point before it, nor a last one equal to the first.</summary>
        public static IList<T> RemoveDuplicates<T>(IList<T> points)
        {
            var result = new List<T>();
            foreach (T p in points)
                if (result.Count == 0 || !SamePoint(result[result.Count - 1], p))
                    result.Add(p);
            if (result.Count > 1 && SamePoint(result[0], result[result.Count - 1]))
                result.RemoveAt(result.Count - 1);
            return result;
        }

        private static bool SamePoint(object a, object b)
        {
            Point2D p = (Point2D)a, q = (Point2D)b;
            double dz = p is Point3D && q is Point3D ? ((Point3D)p).Z - ((Point3D)q).Z : 0;
            return Math.Abs(p.X - q.X) < 1e-12 && Math.Abs(p.Y - q.Y) < 1e-12 && Math.Abs(dz) < 1e-12;
        }

        /// <summary>The plane of a closed contour: through its first point, square to its Newell normal; null when it has no area.</summary>
        public static Plane GetContourPlane(IList<Point3D> points)
        {
            var normal = new Vector3D();
            for (int i = 0; i < points.Count; i++)
            {
                Point3D a = points[i], b = points[(i + 1) % points.Count];
                normal.X += (a.Y - b.Y) * (a.Z + b.Z);
                normal.Y += (a.Z - b.Z) * (a.X + b.X);
                normal.Z += (a.X - b.X) * (a.Y + b.Y);
            }
            return normal.Normalize() ? new Plane(points[0], normal) : null;
        }

        /// <summary>Turns normals by the rotation part of the transformation and makes them unit length again.</summary>
        public static void TransformNormals(Transformation transform, Vector3D[] normals)
        {
            foreach (Vector3D n in normals)
            {
                if (n == null) continue;
                n.TransformBy(transform);
                n.Normalize();
            }
        }
    }

    public partial class UtilityEx
    {
        private static bool IsColor(Mesh.natureType nature)
        {
            return nature == Mesh.natureType.MulticolorPlain || nature == Mesh.natureType.MulticolorSmooth;
        }

        /// <summary>A vertex of the kind the mesh nature stores (coloured natures keep a colour per vertex).</summary>
        public static Point3D CreateVertex(Mesh.natureType nature, double x, double y, double z)
        {
            return IsColor(nature) ? new PointRGB(x, y, z, 0, 0, 0) : new Point3D(x, y, z);
        }

        public static Point3D Convert(Mesh.natureType nature, double x, double y, double z) { return CreateVertex(nature, x, y, z); }

        /// <summary>A triangle of the kind the mesh nature stores; smooth natures index normals like vertices.</summary>
        public static IndexTriangle CreateTriangle(Mesh.natureType nature, int v1, int v2, int v3)
        {
            return CreateTriangle(nature, v1, v2, v3, v1, v2, v3);
        }

        public static IndexTriangle CreateTriangle(Mesh.natureType nature, int v1, int v2, int v3, int n1, int n2, int n3)
        {
            switch (nature)
            {
                case Mesh.natureType.Smooth:
                case Mesh.natureType.MulticolorSmooth:
                    return new SmoothTriangle(v1, v2, v3, n1, n2, n3);
                case Mesh.natureType.ColorSmooth:
                    return new ColorSmoothTriangle(v1, v2, v3, System.Drawing.Color.Black) { N1 = n1, N2 = n2, N3 = n3 };
                case Mesh.natureType.RichSmooth:
                    return new RichSmoothTriangle(v1, v2, v3, n1, n2, n3, -1, -1, -1);
                case Mesh.natureType.RichPlain:
                    return new RichTriangle(v1, v2, v3);
                case Mesh.natureType.ColorPlain:
                    return new ColorTriangle(v1, v2, v3, System.Drawing.Color.Black);
                default:
                    return new IndexTriangle(v1, v2, v3);
            }
        }

        public static IndexTriangle Convert(Mesh.natureType nature, int v1, int v2, int v3) { return CreateTriangle(nature, v1, v2, v3); }

        /// <summary>Reverses the winding of every triangle.</summary>
        public static void FlipIndexTriangleNormal(IndexTriangle[] triangles)
        {
            foreach (IndexTriangle t in triangles)
                t.Flip();
        }

        /// <summary>
        /// A UV sphere about the origin: a pole at each end and stacks - 1 rings of slices vertices
        /// between them; 2 * slices * (stacks - 1) triangles. Normals (one per vertex) when asked.
        /// </summary>
        public static void ComputeSphere(Mesh.natureType nature, double radius, int slices, int stacks, bool createNormals, bool invertNormals,
            out Point3D[] vertices, out IndexTriangle[] triangles, out Vector3D[] normals, out System.Drawing.PointF[] textureCoordinates)
        {
            int ringCount = stacks - 1;
            vertices = new Point3D[2 + ringCount * slices];
            textureCoordinates = new System.Drawing.PointF[vertices.Length];
            vertices[0] = CreateVertex(nature, 0, 0, -radius);
            textureCoordinates[0] = new System.Drawing.PointF(0.5f, 0);
            for (int r = 0; r < ringCount; r++)
            {
                double phi = -Math.PI / 2 + Math.PI * (r + 1) / stacks;
                for (int s = 0; s < slices; s++)
                {
                    double theta = 2 * Math.PI * s / slices;
                    int i = 1 + r * slices + s;
                    vertices[i] = CreateVertex(nature, radius * Math.Cos(phi) * Math.Cos(theta), radius * Math.Cos(phi) * Math.Sin(theta), radius * Math.Sin(phi));
                    textureCoordinates[i] = new System.Drawing.PointF((float)s / slices, (float)(r + 1) / stacks);
                }
            }
            int top = vertices.Length - 1;
            vertices[top] = CreateVertex(nature, 0, 0, radius);
            textureCoordinates[top] = new System.Drawing.PointF(0.5f, 1);

            var tris = new List<IndexTriangle>();
            for (int s = 0; s < slices; s++)
            {
                int a = 1 + s, b = 1 + (s + 1) % slices;
                tris.Add(CreateTriangle(nature, 0, b, a));
                for (int r = 0; r + 1 < ringCount; r++)
                {
                    int a0 = 1 + r * slices + s, b0 = 1 + r * slices + (s + 1) % slices;
                    int a1 = a0 + slices, b1 = b0 + slices;
                    tris.Add(CreateTriangle(nature, a0, b0, b1));
                    tris.Add(CreateTriangle(nature, a0, b1, a1));
                }
                int ta = 1 + (ringCount - 1) * slices + s, tb = 1 + (ringCount - 1) * slices + (s + 1) % slices;
                tris.Add(CreateTriangle(nature, ta, tb, top));
            }
            triangles = tris.ToArray();

            normals = null;
            if (createNormals)
            {
                normals = new Vector3D[vertices.Length];
                for (int i = 0; i < vertices.Length; i++)
                {
                    normals[i] = new Vector3D(vertices[i].X, vertices[i].Y, vertices[i].Z);
                    normals[i].Normalize();
                    if (invertNormals) normals[i].Negate();
                }
            }
        }

        /// <summary>
        /// Triangles of a plane region by ear clipping, counter-clockwise: the outer loop and its
        /// holes (each joined to the outer loop by a cut from its rightmost point). The vertices are
        /// the outer loop's points, then each hole's.
        /// </summary>
        public static void Triangulate(IList<Point2D> outer, IList<IList<Point2D>> inners, bool p2, out Point2D[] vertices, out IndexTriangle[] triangles)
        {
            var pts = new List<Point2D>(outer);
            var polygon = Loop(pts, 0, outer.Count, true);
            var holes = new List<List<int>>();
            if (inners != null)
                foreach (IList<Point2D> inner in inners)
                {
                    int start = pts.Count;
                    pts.AddRange(inner);
                    holes.Add(Loop(pts, start, inner.Count, false));
                }
            holes.Sort((a, b) => pts[Rightmost(b, pts)].X.CompareTo(pts[Rightmost(a, pts)].X));
            foreach (List<int> hole in holes)
            {
                int m = hole.IndexOf(Rightmost(hole, pts));
                Point2D pm = pts[hole[m]];
                int best = -1;
                for (int k = 0; k < polygon.Count; k++)
                    if ((best < 0 || Dist(pm, pts[polygon[k]]) < Dist(pm, pts[polygon[best]])) && !Crosses(pm, pts[polygon[k]], polygon, holes, pts))
                        best = k;
                var bridge = new List<int>();
                for (int k = 0; k <= hole.Count; k++)
                    bridge.Add(hole[(m + k) % hole.Count]);
                bridge.Add(polygon[best]);
                polygon.InsertRange(best + 1, bridge);
            }

            var tris = new List<IndexTriangle>();
            while (polygon.Count > 3)
            {
                int ear = -1;
                for (int k = 0; k < polygon.Count && ear < 0; k++)
                {
                    Point2D a = pts[polygon[(k + polygon.Count - 1) % polygon.Count]], b = pts[polygon[k]], c = pts[polygon[(k + 1) % polygon.Count]];
                    if (Cross(a, b, c) <= 1e-14)
                        continue;
                    bool empty = true;
                    foreach (int i in polygon)
                    {
                        Point2D p = pts[i];
                        if (p != a && p != b && p != c && !Same(p, a) && !Same(p, b) && !Same(p, c) && Cross(a, b, p) >= 0 && Cross(b, c, p) >= 0 && Cross(c, a, p) >= 0)
                            empty = false;
                    }
                    if (empty)
                        ear = k;
                }
                if (ear < 0)
                    break;
                tris.Add(new IndexTriangle(polygon[(ear + polygon.Count - 1) % polygon.Count], polygon[ear], polygon[(ear + 1) % polygon.Count]));
                polygon.RemoveAt(ear);
            }
            if (polygon.Count == 3)
                tris.Add(new IndexTriangle(polygon[0], polygon[1], polygon[2]));
            vertices = pts.ToArray();
            triangles = tris.ToArray();
        }

        private static List<int> Loop(List<Point2D> pts, int start, int count, bool counterClockwise)
        {
            var loop = new List<int>();
            double area = 0;
            for (int i = 0; i < count; i++)
            {
                loop.Add(start + i);
                Point2D a = pts[start + i], b = pts[start + (i + 1) % count];
                area += a.X * b.Y - b.X * a.Y;
            }
            if (area > 0 != counterClockwise)
                loop.Reverse();
            return loop;
        }

        private static int Rightmost(List<int> loop, List<Point2D> pts)
        {
            int best = loop[0];
            foreach (int i in loop)
                if (pts[i].X > pts[best].X)
                    best = i;
            return best;
        }

        private static double Cross(Point2D a, Point2D b, Point2D c) { return (b.X - a.X) * (c.Y - a.Y) - (b.Y - a.Y) * (c.X - a.X); }

        private static double Dist(Point2D a, Point2D b) { return (a.X - b.X) * (a.X - b.X) + (a.Y - b.Y) * (a.Y - b.Y); }

        private static bool Same(Point2D a, Point2D b) { return Dist(a, b) < 1e-24; }

        /// <summary>Whether the segment pq properly crosses an edge of the polygon or of a hole.</summary>
        private static bool Crosses(Point2D p, Point2D q, List<int> polygon, List<List<int>> holes, List<Point2D> pts)
        {
            var loops = new List<List<int>>(holes) { polygon };
            foreach (List<int> loop in loops)
                for (int k = 0; k < loop.Count; k++)
                {
                    Point2D a = pts[loop[k]], b = pts[loop[(k + 1) % loop.Count]];
                    if (Same(a, p) || Same(a, q) || Same(b, p) || Same(b, q))
                        continue;
                    if (Cross(p, q, a) * Cross(p, q, b) < 0 && Cross(a, b, p) * Cross(a, b, q) < 0)
                        return true;
                }
            return false;
        }

        /// <summary>
        /// Vertex (and normal, when smooth) number index of a torus about the Z axis: the ring's and
        /// the side's angles given by their cosines and sines.
        /// </summary>
        public static void SetTorusVertex(Mesh.natureType nature, double majorRadius, double minorRadius, int index, double ringCos, double ringSin, double sideCos, double sideSin, bool smooth, IList<Point3D> vertices, IList<Vector3D> normals)
        {
            double r = majorRadius + minorRadius * sideCos;
            vertices[index] = CreateVertex(nature, r * ringCos, r * ringSin, minorRadius * sideSin);
            if (smooth)
                normals[index] = new Vector3D(sideCos * ringCos, sideCos * ringSin, sideSin);
        }

        /// <summary>
        /// A cone or cylinder along Z: the base ring (slices vertices), then the top ring (slices
        /// vertices) or, for a zero top radius, the apex. Sides, and fans closing each ring.
        /// </summary>
        public static void CreateCone(Mesh.natureType nature, double baseRadius, double topRadius, double height, int slices, bool forceSmooth,
            out int edgeIndicesCount, out int edgeLoopsCount, out Point3D[] vertices, out IndexTriangle[] triangles, out Vector3D[] normals)
        {
            bool hasTop = topRadius >= 1e-9;
            edgeLoopsCount = hasTop ? 2 : 1;
            edgeIndicesCount = slices * edgeLoopsCount;

            var pts = new List<Point3D>();
            for (int s = 0; s < slices; s++)
            {
                double theta = 2 * Math.PI * s / slices;
                pts.Add(CreateVertex(nature, baseRadius * Math.Cos(theta), baseRadius * Math.Sin(theta), 0));
            }
            if (hasTop)
                for (int s = 0; s < slices; s++)
                {
                    double theta = 2 * Math.PI * s / slices;
                    pts.Add(CreateVertex(nature, topRadius * Math.Cos(theta), topRadius * Math.Sin(theta), height));
                }
            else
                pts.Add(CreateVertex(nature, 0, 0, height));
            vertices = pts.ToArray();

            var tris = new List<IndexTriangle>();
            for (int s = 0; s < slices; s++)
            {
                int a = s, b = (s + 1) % slices;
                if (hasTop)
                {
                    tris.Add(CreateTriangle(nature, a, b, slices + b));
                    tris.Add(CreateTriangle(nature, a, slices + b, slices + a));
                }
                else
                    tris.Add(CreateTriangle(nature, a, b, slices));
            }
            for (int s = 1; s + 1 < slices; s++)
                tris.Add(CreateTriangle(nature, 0, s + 1, s));
            if (hasTop)
                for (int s = 1; s + 1 < slices; s++)
                    tris.Add(CreateTriangle(nature, slices, slices + s, slices + s + 1));
            triangles = tris.ToArray();

            normals = null;
            if (forceSmooth)
            {
                normals = new Vector3D[vertices.Length];
                for (int i = 0; i < vertices.Length; i++)
                {
                    normals[i] = new Vector3D(vertices[i].X, vertices[i].Y, 0);
                    if (!normals[i].Normalize())
                        normals[i] = new Vector3D(0, 0, 1);
                }
            }
        }
    }
}
