/*
 * Flattens geometry types (points, normals, texture coordinates, colours, index triangles, index
 * lines) into flat float arrays, with one fixed-size record per vertex, for vertex buffers. The
 * public Get*Data builders size an array from the element count times a per-vertex stride and walk
 * the triangles, lines or points. They then call the AddTriangle* helpers, which call the Append
 * overloads. Every helper shares one running write offset, passed by ref, so the fields of each
 * vertex land back to back. Strides are 3 (position), 6 (position+normal), 7 (position+RGBA or
 * position+normal+scalar), 8 (position+normal+UV) and 10 (position+normal+RGBA).
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using devDept.Geometry;

namespace devDept.Graphics
{
    /// <summary>
    /// Stateless static helpers; every method works only on its arguments and the arrays it
    /// allocates or is handed.
    /// </summary>
    public class DXUtils
    {
        /// <summary>
        /// Maps each 0..255 channel to 0..1 by dividing by 255.0 in double and narrowing to float,
        /// e.g. R=128 gives about 0.502; alpha is taken from the colour itself.
        /// </summary>
        internal static Color4D ToColor4D(System.Drawing.Color color)
        {
            return new Color4D((float)(color.R / 255.0), (float)(color.G / 255.0), (float)(color.B / 255.0), (float)(color.A / 255.0));
        }

        /// <summary>
        /// Opaque variant: alpha is fixed at 1, so callers that pass only r, g, b always get a
        /// fully opaque colour.
        /// </summary>
        internal static Color4D ToColor4D(byte r, byte g, byte b)
        {
            return new Color4D((float)(r / 255.0), (float)(g / 255.0), (float)(b / 255.0), 1f);
        }

        internal static Color4D ToColor4D(byte r, byte g, byte b, byte alpha)
        {
            return new Color4D((float)(r / 255.0), (float)(g / 255.0), (float)(b / 255.0), (float)(alpha / 255.0));
        }

        /// <summary>
        /// Convenience overloads that convert the whole list as an open strip, starting at index 0.
        /// </summary>
        internal static float[] GetVertexData(IList<Point2D> points)
        {
            return GetVertexData(points, 0, points.Count, false);
        }

        internal static float[] GetVertexData(IList<Point3D> points)
        {
            return GetVertexData(points, 0, points.Count, false);
        }

        internal static float[] GetVertexData(IList<PointRGB> points)
        {
            return GetVertexData(points, 0, points.Count, false);
        }

        /// <summary>
        /// Writes count points starting at index first, 3 floats each, with z forced to 0 for 2D
        /// points; when closed, the first vertex is written again at the end, so count=4 closed
        /// yields 15 floats. Points past first+count-1 must exist in the list.
        /// </summary>
        internal static float[] GetVertexData(IList<Point2D> points, int first, int count, bool closed)
        {
            float[] array = new float[(closed ? (count + 1) : count) * 3];
            int offset = 0;
            int index = first;
            for (int i = 0; i < count; i++)
            {
                // Only the first two entries of the converted coordinate array are read; the third
                // slot of each vertex is always written as 0.
                float[] coords = ConvertToFloatArray(points[index++].ToArray());
                array[offset++] = coords[0];
                array[offset++] = coords[1];
                array[offset++] = 0f;
            }
            // Closing copies from array[0..2], i.e. the first written vertex (points[first]), not
            // points[0].
            if (closed)
            {
                array[offset++] = array[0];
                array[offset++] = array[1];
                // No increment here because this is the last slot in the array.
                array[offset] = 0f;
            }
            return array;
        }

        /// <summary>
        /// Same layout and closing rule as the 2D overload, but all three coordinates are taken
        /// from the point, so z is kept.
        /// </summary>
        internal static float[] GetVertexData(IList<Point3D> points, int first, int count, bool closed)
        {
            int offset;
            float[] array = new float[(closed ? (count + 1) : count) * 3];
            offset = 0;
            int i;
            float[] coords;
            int index = first;
            for (i = 0; i < count; i++)
            {
                coords = ConvertToFloatArray(((Point2D)points[index++]).ToArray());
                array[offset++] = coords[0];
                array[offset++] = coords[1];
                array[offset++] = coords[2];
            }
            if (closed)
            {
                array[offset++] = array[0];
                array[offset++] = array[1];
                array[offset] = array[2];
            }
            return array;
        }

        /// <summary>
        /// Builds the 7-float records through GetPointRGBData and, when closed, grows the array by
        /// one record and copies the first record into it. Example: count=3 closed gives total=4, a
        /// 28-float array, and the copy starts at offset 21.
        /// </summary>
        internal static float[] GetVertexData(IList<PointRGB> points, int first, int count, bool closed)
        {
            int total = (closed ? (count + 1) : count);
            float[] pointRGBData = GetPointRGBData(points, first, count);
            if (closed)
            {
                // Array.Resize keeps the existing 21 floats and adds zeroed room for the repeated
                // first vertex, which the next lines fill.
                Array.Resize(ref pointRGBData, total * 7);
                int offset = total * 7 - 7;
                pointRGBData[offset++] = pointRGBData[0];
                pointRGBData[offset++] = pointRGBData[1];
                pointRGBData[offset++] = pointRGBData[2];
                pointRGBData[offset++] = pointRGBData[3];
                pointRGBData[offset++] = pointRGBData[4];
                pointRGBData[offset++] = pointRGBData[5];
                pointRGBData[offset] = pointRGBData[6];
            }
            return pointRGBData;
        }

        /// <summary>
        /// Emits count records of 7 floats (x, y, z, r, g, b, 1) starting at vertices[first];
        /// colour bytes are scaled to 0..1 by Append.
        /// </summary>
        public static float[] GetPointRGBData(IList<PointRGB> vertices, int first, int count)
        {
            int index = first;
            float[] array = new float[count * 7];
            int offset = 0;
            for (int i = 0; i < count; i++)
            {
                Append(array, vertices[index++], ref offset);
            }

            return array;
        }

        /// <summary>
        /// Same output as the PointRGB overload, but each Point3D is cast to PointRGB before being
        /// appended, so the list must hold PointRGB elements.
        /// </summary>
        public static float[] GetPointRGBData(IList<Point3D> vertices, int first, int count)
        {
            int index = first;
            float[] array = new float[count * 7];
            int offset = 0;
            for (int i = 0; i < count; i++)
            {
                Append(array, (PointRGB)vertices[index++], ref offset);
            }

            return array;
        }

        /// <summary>
        /// Interleaves position and normal (6 floats per vertex); vertices and normals are indexed
        /// in step, so normals[k] belongs to vertices[k] for every k in first..first+count-1.
        /// </summary>
        public static float[] GetPointWithNormalsData(Point3D[] vertices, Vector3D[] normals, int first, int count)
        {
            int index = first;
            float[] array = new float[count * 6];
            int offset = 0;
            for (int i = 0; i < count; i++)
            {
                Append(array, vertices[index], ref offset);
                Append(array, normals[index], ref offset);
                index++;
            }

            return array;
        }

        /// <summary>
        /// Smooth-shaded triangles with per-vertex normal indices N1..N3. Returns null when there
        /// are no triangles. Otherwise each vertex is 8 floats (position, normal, UV) or 6 floats
        /// (position, normal), depending on the check below. Two triangles with texture coordinates
        /// give 2*3*8 = 48 floats.
        /// </summary>
        public static float[] GetRichSmoothTriangleData(IList<Point3D> vertices, IList<Vector3D> normals, IList<PointF> texCoords, IList<IndexTriangle> triangles)
        {
            float[] array = null;
            int count = triangles.Count;
            int offset = 0;
            if (count > 0)
            {
                // The choice of layout is made once from the first triangle only: a T1 of -1 there
                // means no UVs for the whole list, and the per-vertex stride must stay constant
                // across the array.
                RichSmoothTriangle firstTriangle = (RichSmoothTriangle)triangles[0];
                if (texCoords != null && firstTriangle.T1 != -1)
                {
                    // Each triangle contributes 3 vertices of 8 floats, which is exactly what the
                    // UV AddTriangleData overload writes, so offset ends at the array length.
                    array = new float[(count * 3) * 8];
                    for (int i = 0; i < triangles.Count; i++)
                    {
                        RichSmoothTriangle triangle = (RichSmoothTriangle)triangles[i];
                        AddTriangleData(array, vertices[triangle.V1], vertices[triangle.V2], vertices[triangle.V3], normals[triangle.N1], normals[triangle.N2], normals[triangle.N3], texCoords[triangle.T1], texCoords[triangle.T2], texCoords[triangle.T3], ref offset);
                    }
                }
                else
                {
                    array = new float[(count * 3) * 6];
                    for (int j = 0; j < triangles.Count; j++)
                    {
                        RichSmoothTriangle triangle = (RichSmoothTriangle)triangles[j];
                        AddTriangleData(array, vertices[triangle.V1], vertices[triangle.V2], vertices[triangle.V3], normals[triangle.N1], normals[triangle.N2], normals[triangle.N3], ref offset);
                    }
                }
            }

            return array;
        }

        /// <summary>
        /// UVs are read from the PointNormalUv vertices themselves and mapped as offset +
        /// value*scale. Example: U=0.5, scaleU=2, offsetU=0.1 gives 1.1. Unlike the other overload,
        /// an empty triangle list yields an empty array rather than null.
        /// </summary>
        public static float[] GetRichSmoothTriangleData(IList<Point3D> vertices, IList<IndexTriangle> triangles, float scaleU, float scaleV, float offsetU, float offsetV)
        {
            int count = triangles.Count;
            int offset = 0;
            float[] array = new float[(count * 3) * 8];
            for (int i = 0; i < count; i++)
            {
                IndexTriangle indexTriangle = triangles[i];
                PointNormalUv pointNormalUv = (PointNormalUv)vertices[indexTriangle.V1];
                // The V computed here is flipped again by Append(PointF), which stores 1 - V.
                PointF p = new PointF(offsetU + (float)pointNormalUv.U * scaleU, offsetV + (float)pointNormalUv.V * scaleV);
                PointNormalUv pointNormalUv2 = (PointNormalUv)vertices[indexTriangle.V2];
                PointF p2 = new PointF(offsetU + (float)pointNormalUv2.U * scaleU, offsetV + (float)pointNormalUv2.V * scaleV);
                PointNormalUv pointNormalUv3 = (PointNormalUv)vertices[indexTriangle.V3];
                PointF p3 = new PointF(offsetU + (float)pointNormalUv3.U * scaleU, offsetV + (float)pointNormalUv3.V * scaleV);
                AddTriangleData(array, pointNormalUv, pointNormalUv2, pointNormalUv3, pointNormalUv.Normal, pointNormalUv2.Normal, pointNormalUv3.Normal, p, p2, p3, ref offset);
            }

            return array;
        }

        /// <summary>
        /// Same mapping as GetRichSmoothTriangleData above, but vertices 2 and 3 are emitted in
        /// swapped order, together with their normals and UVs, which reverses the winding of every
        /// triangle. Normals are not negated here. Returns null for an empty list.
        /// </summary>
        public static float[] GetRichSmoothInvTriangleData(IList<Point3D> vertices, IList<IndexTriangle> triangles, float scaleU, float scaleV, float offsetU, float offsetV)
        {
            PointNormalUv pointNormalUv;
            PointNormalUv pointNormalUv2;
            PointNormalUv pointNormalUv3;
            float[] array = null;
            int count = triangles.Count;
            int offset = 0;
            if (count > 0)
            {
                array = new float[(count * 3) * 8];
                for (int i = 0; i < triangles.Count; i++)
                {
                    IndexTriangle indexTriangle = triangles[i];
                    pointNormalUv = (PointNormalUv)vertices[indexTriangle.V1];
                    PointF p = new PointF(offsetU + (float)pointNormalUv.U * scaleU, offsetV + (float)pointNormalUv.V * scaleV);
                    pointNormalUv2 = (PointNormalUv)vertices[indexTriangle.V2];
                    PointF p2 = new PointF(offsetU + (float)pointNormalUv2.U * scaleU, offsetV + (float)pointNormalUv2.V * scaleV);
                    pointNormalUv3 = (PointNormalUv)vertices[indexTriangle.V3];
                    PointF p3 = new PointF(offsetU + (float)pointNormalUv3.U * scaleU, offsetV + (float)pointNormalUv3.V * scaleV);
                    // Order v1, v3, v2 flips the winding of the emitted triangle.
                    AddTriangleData(array, pointNormalUv, pointNormalUv3, pointNormalUv2, pointNormalUv.Normal, pointNormalUv3.Normal, pointNormalUv2.Normal, p, p3, p2, ref offset);
                }
            }

            return array;
        }

        /// <summary>
        /// Flat-shaded variant: there is one normal per triangle, taken from normals[i] by triangle
        /// position, not by vertex index, so normals must be parallel to triangles. Layout and the
        /// null-on-empty rule match GetRichSmoothTriangleData.
        /// </summary>
        public static float[] GetRichPlainTriangleData(IList<Point3D> vertices, IList<Vector3D> normals, IList<PointF> texCoords, IList<IndexTriangle> triangles)
        {
            int count = triangles.Count;
            float[] array;
            int i;
            int j;
            int offset;
            RichTriangle richTriangle;
            RichTriangle firstTriangle;
            Vector3D normal;

            array = null;
            offset = 0;
            if (count > 0)
            {
                firstTriangle = (RichTriangle)triangles[0];
                // As in the smooth variant, only the first triangle decides whether the whole
                // buffer carries UVs.
                if (texCoords != null && firstTriangle.T1 != -1)
                {
                    array = new float[count * 3 * 8];
                    for (i = 0; i < count; i++)
                    {
                        richTriangle = (RichTriangle)triangles[i];
                        normal = normals[i];
                        AddTriangleData(array, vertices[richTriangle.V1], vertices[richTriangle.V2], vertices[richTriangle.V3], normal, texCoords[richTriangle.T1], texCoords[richTriangle.T2], texCoords[richTriangle.T3], ref offset);
                    }
                }
                else
                {
                    // Without UVs the stride drops to 6 floats: position plus the repeated face
                    // normal.
                    array = new float[count * 3 * 6];
                    for (j = 0; j < triangles.Count; j++)
                    {
                        RichTriangle richTriangle3 = (RichTriangle)triangles[j];
                        normal = normals[j];
                        AddTriangleData(array, vertices[richTriangle3.V1], vertices[richTriangle3.V2], vertices[richTriangle3.V3], normal, ref offset);
                    }
                }
            }

            return array;
        }

        /// <summary>
        /// Emits 10 floats per vertex: position, per-vertex normal via N1..N3, and the vertex's own
        /// RGB with the caller's alpha. Vertices are cast to PointRGB and triangles to
        /// SmoothTriangle, so the lists must hold those types.
        /// </summary>
        public static float[] GetMulticolorSmoothTriangleData(IList<Point3D> vertices, IList<Vector3D> normals, IList<IndexTriangle> triangles, byte alpha)
        {
            float[] array = new float[(triangles.Count * 3) * 10];
            int offset = 0;
            for (int i = 0; i < triangles.Count; i++)
            {
                SmoothTriangle smoothTriangle = (SmoothTriangle)triangles[i];
                AddTriangleDataRGB(array, (PointRGB)vertices[smoothTriangle.V1], (PointRGB)vertices[smoothTriangle.V2], (PointRGB)vertices[smoothTriangle.V3], normals[smoothTriangle.N1], normals[smoothTriangle.N2], normals[smoothTriangle.N3], ref offset, alpha);
            }

            return array;
        }

        /// <summary>
        /// Colours come from a lookup table: each vertex's colorIndex selects an entry in colorMap,
        /// emitted as opaque RGBA after the vertex's own normal (10 floats per vertex).
        /// </summary>
        public static float[] GetCurvatureMapTriangleData(IList<Point3D> vertices, IList<IndexTriangle> triangles, System.Drawing.Color[] colorMap)
        {
            float[] array = new float[(triangles.Count * 3) * 10];
            int offset = 0;
            for (int i = 0; i < triangles.Count; i++)
            {
                IndexTriangle indexTriangle = triangles[i];
                AddTriangleDataRGB(array, (PointNormalUv)vertices[indexTriangle.V1], (PointNormalUv)vertices[indexTriangle.V2], (PointNormalUv)vertices[indexTriangle.V3], colorMap, ref offset);
            }

            return array;
        }

        /// <summary>
        /// Same as GetCurvatureMapTriangleData, but vertices 2 and 3 are swapped to reverse the
        /// winding.
        /// </summary>
        public static float[] GetCurvatureMapInvTriangleData(IList<Point3D> vertices, IList<IndexTriangle> triangles, System.Drawing.Color[] colorMap)
        {
            float[] array = new float[(triangles.Count * 3) * 10];
            int offset = 0;
            for (int i = 0; i < triangles.Count; i++)
            {
                IndexTriangle indexTriangle = triangles[i];
                AddTriangleDataRGB(array, (PointNormalUv)vertices[indexTriangle.V1], (PointNormalUv)vertices[indexTriangle.V3], (PointNormalUv)vertices[indexTriangle.V2], colorMap, ref offset);
            }

            return array;
        }

        /// <summary>
        /// Flat variant of GetMulticolorSmoothTriangleData: normals[i] is the face normal of
        /// triangle i and is repeated for its three vertices.
        /// </summary>
        public static float[] GetMulticolorPlainTriangleData(IList<Point3D> vertices, IList<Vector3D> normals, IList<IndexTriangle> triangles, byte alpha)
        {
            float[] array = new float[(triangles.Count * 3) * 10];
            int offset = 0;
            for (int i = 0; i < triangles.Count; i++)
            {
                IndexTriangle indexTriangle = triangles[i];
                AddTriangleDataRGB(array, (PointRGB)vertices[indexTriangle.V1], (PointRGB)vertices[indexTriangle.V2], (PointRGB)vertices[indexTriangle.V3], normals[i], ref offset, alpha);
            }

            return array;
        }

        /// <summary>
        /// One opaque colour per triangle (its R, G, B) with per-vertex normals; foreach with an
        /// explicit ColorSmoothTriangle element type casts each list element to that type.
        /// </summary>
        public static float[] GetColorSmoothTriangleData(IList<Point3D> vertices, IList<Vector3D> normals, IList<IndexTriangle> triangles)
        {
            int offset = 0;
            float[] array = new float[(triangles.Count * 3) * 10];
            foreach (ColorSmoothTriangle item in triangles)
            {
                AddTriangleData(array, vertices[item.V1], vertices[item.V2], vertices[item.V3], normals[item.N1], normals[item.N2], normals[item.N3], item.R, item.G, item.B, ref offset);
            }

            return array;
        }

        /// <summary>
        /// One opaque colour and one face normal per triangle; normals is indexed by triangle
        /// position.
        /// </summary>
        public static float[] GetColorPlainTriangleData(IList<Point3D> vertices, IList<Vector3D> normals, IList<IndexTriangle> triangles)
        {
            float[] array = new float[(triangles.Count * 3) * 10];
            int offset = 0;
            for (int i = 0; i < triangles.Count; i++)
            {
                ColorTriangle colorTriangle = (ColorTriangle)triangles[i];
                AddTriangleData(array, vertices[colorTriangle.V1], vertices[colorTriangle.V2], vertices[colorTriangle.V3], normals[i], colorTriangle.R, colorTriangle.G, colorTriangle.B, ref offset);
            }

            return array;
        }

        /// <summary>
        /// Position plus per-vertex normal, 6 floats per vertex, with normals looked up through
        /// N1..N3.
        /// </summary>
        public static float[] GetSmoothTriangleData(IList<Point3D> vertices, IList<Vector3D> normals, IList<IndexTriangle> triangles)
        {
            int offset = 0;
            float[] array = new float[(triangles.Count * 3) * 6];
            foreach (SmoothTriangle item in triangles)
            {
                AddTriangleData(array, vertices[item.V1], vertices[item.V2], vertices[item.V3], normals[item.N1], normals[item.N2], normals[item.N3], ref offset);
            }

            return array;
        }

        /// <summary>
        /// Normals come from the Nx, Ny, Nz components carried by each PointNormalUv, so no
        /// separate normal list is needed.
        /// </summary>
        public static float[] GetSurfaceTriangleData(IList<Point3D> vertices, IList<IndexTriangle> triangles)
        {
            float[] array = new float[(triangles.Count * 3) * 6];
            PointNormalUv pointNormalUv;
            PointNormalUv pointNormalUv2;
            PointNormalUv pointNormalUv3;
            int offset = 0;
            foreach (IndexTriangle triangle in triangles)
            {
                pointNormalUv = (PointNormalUv)vertices[triangle.V1];
                pointNormalUv2 = (PointNormalUv)vertices[triangle.V2];
                pointNormalUv3 = (PointNormalUv)vertices[triangle.V3];
                AddTriangleData(array, pointNormalUv, pointNormalUv2, pointNormalUv3, ref offset);
            }

            return array;
        }

        /// <summary>
        /// Keeps the vertex order of GetSurfaceTriangleData but negates every normal. By contrast,
        /// the Inv builders for rich and curvature data swap vertices and keep the normals.
        /// </summary>
        public static float[] GetSurfaceTriangleInvData(IList<Point3D> vertices, IList<IndexTriangle> triangles)
        {
            float[] array = new float[(triangles.Count * 3) * 6];
            PointNormalUv pointNormalUv;
            PointNormalUv pointNormalUv2;
            PointNormalUv pointNormalUv3;
            int offset = 0;
            foreach (IndexTriangle triangle in triangles)
            {
                pointNormalUv = (PointNormalUv)vertices[triangle.V1];
                pointNormalUv2 = (PointNormalUv)vertices[triangle.V2];
                pointNormalUv3 = (PointNormalUv)vertices[triangle.V3];
                AddTriangleInvData(array, pointNormalUv, pointNormalUv2, pointNormalUv3, ref offset);
            }

            return array;
        }

        /// <summary>
        /// Flat-shaded: 6 floats per vertex, with normals[i] serving as the face normal of triangle
        /// i for all three vertices.
        /// </summary>
        public static float[] GetPlainTriangleData(IList<Point3D> vertices, IList<Vector3D> normals, IList<IndexTriangle> triangles)
        {
            int count = triangles.Count;
            float[] array;
            int offset;
            IndexTriangle indexTriangle;

            array = new float[count * 3 * 6];
            offset = 0;
            for (int i = 0; i < count; i++)
            {
                indexTriangle = triangles[i];
                AddTriangleData(array, vertices[indexTriangle.V1], vertices[indexTriangle.V2], vertices[indexTriangle.V3], normals[i], ref offset);
            }

            return array;
        }

        /// <summary>
        /// Count is the running float offset into data. It is advanced by 30 per call (3 vertices
        /// of 10 floats), and the caller must have sized data for that.
        /// </summary>
        public static void AddTriangleDataRGB(float[] data, PointRGB v1, PointRGB v2, PointRGB v3, Vector3D normal, ref int count, byte alpha)
        {
            AddTriangleDataRGB(data, v1, v2, v3, normal, normal, normal, ref count, alpha);
        }

        public static void AddTriangleDataRGB(float[] data, PointRGB v1, PointRGB v2, PointRGB v3, Vector3D n1, Vector3D n2, Vector3D n3, ref int count, byte alpha)
        {
            Append(data, (Point3D)v1, ref count);
            Append(data, n1, ref count);
            Append(data, ToColor4D(v1.R, v1.G, v1.B, alpha), ref count);
            Append(data, (Point3D)v2, ref count);
            Append(data, n2, ref count);
            Append(data, ToColor4D(v2.R, v2.G, v2.B, alpha), ref count);
            Append(data, (Point3D)v3, ref count);
            Append(data, n3, ref count);
            Append(data, ToColor4D(v3.R, v3.G, v3.B, alpha), ref count);
        }

        /// <summary>
        /// Writes three 10-float records using the colour-map lookup in the private Append below.
        /// </summary>
        public static void AddTriangleDataRGB(float[] data, PointNormalUv v1, PointNormalUv v2, PointNormalUv v3, System.Drawing.Color[] colorMap, ref int count)
        {
            Append(data, v1, colorMap, ref count);
            Append(data, v2, colorMap, ref count);
            Append(data, v3, colorMap, ref count);
        }

        private static void Append(float[] data, PointNormalUv point, System.Drawing.Color[] colorMap, ref int count)
        {
            Append(data, (Point3D)point, ref count);
            Append(data, point.Normal, ref count);
            // colorIndex is truncated to int and used directly as an index into colorMap, so it
            // must lie within the map's bounds.
            System.Drawing.Color color = colorMap[(int)point.colorIndex];
            Append(data, ToColor4D(color.R, color.G, color.B), ref count);
        }

        /// <summary>
        /// Flat-normal shorthand that repeats one normal for all three vertices.
        /// </summary>
        public static void AddTriangleData(float[] data, Point3D v1, Point3D v2, Point3D v3, Vector3D normal, byte r, byte g, byte b, ref int count)
        {
            AddTriangleData(data, v1, v2, v3, normal, normal, normal, r, g, b, ref count);
        }

        /// <summary>
        /// Converts the byte colour once and reuses it for all three vertices, which share one
        /// opaque colour; advances count by 30.
        /// </summary>
        public static void AddTriangleData(float[] data, Point3D v1, Point3D v2, Point3D v3, Vector3D n1, Vector3D n2, Vector3D n3, byte r, byte g, byte b, ref int count)
        {
            Color4D color;

            color = ToColor4D(r, g, b);
            Append(data, v1, ref count);
            Append(data, n1, ref count);
            Append(data, color, ref count);
            Append(data, v2, ref count);
            Append(data, n2, ref count);
            Append(data, color, ref count);
            Append(data, v3, ref count);
            Append(data, n3, ref count);
            Append(data, color, ref count);
        }

        public static void AddTriangleData(float[] data, Point3D v1, Point3D v2, Point3D v3, Vector3D normal, ref int count)
        {
            AddTriangleData(data, v1, v2, v3, normal, normal, normal, ref count);
        }

        public static void AddTriangleData(float[] data, Point3D v1, Point3D v2, Point3D v3, Vector3D normal, PointF t1, PointF t2, PointF t3, ref int count)
        {
            AddTriangleData(data, v1, v2, v3, normal, normal, normal, t1, t2, t3, ref count);
        }

        /// <summary>
        /// Writes 8 floats per vertex (position, normal, UV), 24 per triangle; V is flipped by
        /// Append(PointF).
        /// </summary>
        public static void AddTriangleData(float[] data, Point3D v1, Point3D v2, Point3D v3, Vector3D n1, Vector3D n2, Vector3D n3, PointF t1, PointF t2, PointF t3, ref int count)
        {
            Append(data, v1, ref count);
            Append(data, n1, ref count);
            Append(data, t1, ref count);
            Append(data, v2, ref count);
            Append(data, n2, ref count);
            Append(data, t2, ref count);
            Append(data, v3, ref count);
            Append(data, n3, ref count);
            Append(data, t3, ref count);
        }

        /// <summary>
        /// Per-vertex scalar variant: 7 floats per vertex (position, normal, one float value), 21
        /// per triangle.
        /// </summary>
        public static void AddTriangleData(float[] data, Point3D v1, Point3D v2, Point3D v3, Vector3D n1, Vector3D n2, Vector3D n3, float t1, float t2, float t3, ref int count)
        {
            Append(data, v1, ref count);
            Append(data, n1, ref count);
            data[count++] = t1;
            Append(data, v2, ref count);
            Append(data, n2, ref count);
            data[count++] = t2;
            Append(data, v3, ref count);
            Append(data, n3, ref count);
            data[count++] = t3;
        }

        /// <summary>
        /// Per-vertex colour variant: each Color becomes 4 floats in 0..1, giving 10 floats per
        /// vertex and 30 per triangle.
        /// </summary>
        public static void AddTriangleData(float[] data, Point3D v1, Point3D v2, Point3D v3, Vector3D n1, Vector3D n2, Vector3D n3, System.Drawing.Color col1, System.Drawing.Color col2, System.Drawing.Color col3, ref int count)
        {
            Append(data, v1, ref count);
            Append(data, n1, ref count);
            Append(data, col1, ref count);
            Append(data, v2, ref count);
            Append(data, n2, ref count);
            Append(data, col2, ref count);
            Append(data, v3, ref count);
            Append(data, n3, ref count);
            Append(data, col3, ref count);
        }

        /// <summary>
        /// Position and normal only, 18 floats per triangle, in the vertex order given.
        /// </summary>
        public static void AddTriangleData(float[] data, Point3D v1, Point3D v2, Point3D v3, Vector3D n1, Vector3D n2, Vector3D n3, ref int count)
        {
            Append(data, v1, ref count);
            Append(data, n1, ref count);
            Append(data, v2, ref count);
            Append(data, n2, ref count);
            Append(data, v3, ref count);
            Append(data, n3, ref count);
        }

        /// <summary>
        /// The normal is read from the point's own Nx, Ny, Nz fields rather than from a Vector3D.
        /// </summary>
        public static void AddTriangleData(float[] data, PointNormalUv v1, PointNormalUv v2, PointNormalUv v3, ref int count)
        {
            Append(data, (Point3D)v1, ref count);
            Append(data, v1.Nx, v1.Ny, v1.Nz, ref count);
            Append(data, (Point3D)v2, ref count);
            Append(data, v2.Nx, v2.Ny, v2.Nz, ref count);
            Append(data, (Point3D)v3, ref count);
            Append(data, v3.Nx, v3.Ny, v3.Nz, ref count);
        }

        /// <summary>
        /// Identical layout to AddTriangleData for PointNormalUv, but with each normal component
        /// negated so the normals point the opposite way.
        /// </summary>
        public static void AddTriangleInvData(float[] data, PointNormalUv v1, PointNormalUv v2, PointNormalUv v3, ref int count)
        {
            Append(data, (Point3D)v1, ref count);
            Append(data, -v1.Nx, -v1.Ny, -v1.Nz, ref count);
            Append(data, (Point3D)v2, ref count);
            Append(data, -v2.Nx, -v2.Ny, -v2.Nz, ref count);
            Append(data, (Point3D)v3, ref count);
            Append(data, -v3.Nx, -v3.Ny, -v3.Nz, ref count);
        }

        /// <summary>
        /// Writes the three vertex indices of a triangle into an int buffer and advances count by
        /// 3.
        /// </summary>
        internal static void Append(int[] data, IndexTriangle triangle, ref int count)
        {
            data[count++] = triangle.V1;
            data[count++] = triangle.V2;
            data[count++] = triangle.V3;
        }

        /// <summary>
        /// Doubles are narrowed to float here, so coordinates keep only single precision.
        /// </summary>
        internal static void Append(float[] data, Point3D point, ref int count)
        {
            data[count++] = (float)point.X;
            data[count++] = (float)point.Y;
            data[count++] = (float)point.Z;
        }

        /// <summary>
        /// Emits 7 floats with the colour bytes scaled to 0..1 and alpha fixed at 1, e.g. R=255
        /// gives 1.0.
        /// </summary>
        internal static void Append(float[] data, PointRGB point, ref int count)
        {
            data[count++] = (float)point.X;
            data[count++] = (float)point.Y;
            data[count++] = (float)point.Z;
            data[count++] = point.R / 255f;
            data[count++] = point.G / 255f;
            data[count++] = point.B / 255f;
            data[count++] = 1f;
        }

        internal static void Append(float[] data, Point2D point, ref int count)
        {
            data[count++] = (float)point.X;
            data[count++] = (float)point.Y;
        }

        /// <summary>
        /// The texture V axis is flipped: a stored Y of 0.25 is written as 0.75.
        /// </summary>
        internal static void Append(float[] data, PointF texCoord, ref int count)
        {
            data[count++] = texCoord.X;
            data[count++] = 1f - texCoord.Y;
        }

        internal static void Append(float[] data, Vector3D vector, ref int count)
        {
            data[count++] = (float)vector.X;
            data[count++] = (float)vector.Y;
            data[count++] = (float)vector.Z;
        }

        internal static void Append(float[] data, double x, double y, double z, ref int count)
        {
            data[count++] = (float)x;
            data[count++] = (float)y;
            data[count++] = (float)z;
        }

        /// <summary>
        /// Goes through ToColor4D, so the colour's own alpha is kept, unlike the byte-based paths,
        /// which write an alpha of 1.
        /// </summary>
        internal static void Append(float[] data, System.Drawing.Color color, ref int count)
        {
            Color4D color4D = ToColor4D(color);
            data[count++] = color4D.R;
            data[count++] = color4D.G;
            data[count++] = color4D.B;
            data[count++] = color4D.A;
        }

        internal static void Append(float[] data, Color4D color, ref int count)
        {
            data[count++] = color.R;
            data[count++] = color.G;
            data[count++] = color.B;
            data[count++] = color.A;
        }

        /// <summary>
        /// Emits count vertices of 6 floats (position, normal), where every group of 4 consecutive
        /// vertices shares one normal. Since each pass writes 4 vertices, count is expected to be a
        /// multiple of 4 for the records to fill the array exactly.
        /// </summary>
        internal static float[] GetQuadData(Point3D[] vertices, Vector3D[] normals, int first, int count)
        {
            float[] result = new float[count * 6];
            int index = first;
            // Normals are stored one per quad, so the starting normal is first/4; first=8 starts
            // at normals[2].
            int normalIndex = first / 4;
            int i;
            int offset = 0;
            for (i = 0; i < count; i += 4)
            {
                Append(result, vertices[index++], ref offset);
                Append(result, normals[normalIndex], ref offset);
                Append(result, vertices[index++], ref offset);
                Append(result, normals[normalIndex], ref offset);
                Append(result, vertices[index++], ref offset);
                Append(result, normals[normalIndex], ref offset);
                Append(result, vertices[index++], ref offset);
                Append(result, normals[normalIndex], ref offset);
                normalIndex++;
            }

            return result;
        }

        /// <summary>
        /// Each line yields its two endpoints as 3 floats each, so 5 lines give 30 floats and
        /// vertexCount 10; vertexCount is always twice the line count.
        /// </summary>
        internal static float[] GetLineData(IList<IndexLine> lines, Point3D[] vertices, out int vertexCount)
        {
            int count = lines.Count;
            int pointsPerLine = 2;
            int offset;
            float[] array;
            Point3D point3D;
            int i;

            array = new float[count * pointsPerLine * 3];
            offset = 0;
            for (i = 0; i < lines.Count; i++)
            {
                point3D = vertices[lines[i].V1];
                array[offset++] = (float)point3D.X;
                array[offset++] = (float)point3D.Y;
                array[offset++] = (float)point3D.Z;
                point3D = vertices[lines[i].V2];
                array[offset++] = (float)point3D.X;
                array[offset++] = (float)point3D.Y;
                array[offset++] = (float)point3D.Z;
            }

            vertexCount = count * pointsPerLine;
            return array;
        }

        /// <summary>
        /// Same layout as the plain GetLineData, but positions come from the DisplacementX/Y/Z
        /// methods for the given amplification, and each referenced vertex is cast to
        /// PointWithDisplacement.
        /// </summary>
        internal static float[] GetLineData(IList<IndexLine> lines, Point3D[] vertices, double amplification, out int vertexCount)
        {
            int count = lines.Count;
            int pointsPerLine = 2;
            int offset;
            float[] array;
            PointWithDisplacement pointWithDisplacement;
            int i;

            array = new float[count * pointsPerLine * 3];
            offset = 0;
            for (i = 0; i < count; i++)
            {
                pointWithDisplacement = (PointWithDisplacement)vertices[lines[i].V1];
                array[offset++] = pointWithDisplacement.DisplacementX(amplification);
                array[offset++] = pointWithDisplacement.DisplacementY(amplification);
                array[offset++] = pointWithDisplacement.DisplacementZ(amplification);
                pointWithDisplacement = (PointWithDisplacement)vertices[lines[i].V2];
                array[offset++] = pointWithDisplacement.DisplacementX(amplification);
                array[offset++] = pointWithDisplacement.DisplacementY(amplification);
                array[offset++] = pointWithDisplacement.DisplacementZ(amplification);
            }

            vertexCount = count * pointsPerLine;
            return array;
        }

        /// <summary>
        /// One 3-float record per point, with positions from the displacement methods; vertexCount
        /// equals points.Length.
        /// </summary>
        internal static float[] GetDisplacedPointData(Point3D[] points, double amplification, out int vertexCount)
        {
            int count = points.Length;
            float[] result = new float[count * 3];
            int offset = 0;
            for (int i = 0; i < count; i++)
            {
                PointWithDisplacement pointWithDisplacement = (PointWithDisplacement)points[i];
                result[offset++] = pointWithDisplacement.DisplacementX(amplification);
                result[offset++] = pointWithDisplacement.DisplacementY(amplification);
                result[offset++] = pointWithDisplacement.DisplacementZ(amplification);
            }

            vertexCount = count;
            return result;
        }

        /// <summary>
        /// 10 floats per vertex: displaced position, normals[i], and the single colour converted
        /// once before the loop and shared by every vertex.
        /// </summary>
        internal static float[] GetDisplacedVertexData(Point3D[] points, Vector3D[] normals, System.Drawing.Color color, double amplification, out int vertexCount)
        {
            float[] array = new float[points.Length * 10];
            int offset = 0;
            Color4D color4D = ToColor4D(color);
            for (int i = 0; i < points.Length; i++)
            {
                PointWithDisplacement pointWithDisplacement = (PointWithDisplacement)points[i];
                array[offset++] = pointWithDisplacement.DisplacementX(amplification);
                array[offset++] = pointWithDisplacement.DisplacementY(amplification);
                array[offset++] = pointWithDisplacement.DisplacementZ(amplification);
                Vector3D vector3D = normals[i];
                array[offset++] = (float)vector3D.X;
                array[offset++] = (float)vector3D.Y;
                array[offset++] = (float)vector3D.Z;
                array[offset++] = color4D.R;
                array[offset++] = color4D.G;
                array[offset++] = color4D.B;
                array[offset++] = color4D.A;
            }

            vertexCount = points.Length;
            return array;
        }

        /// <summary>
        /// Same 10-float layout as the single-colour overload, but colors[i] gives each vertex its
        /// own RGBA; colors and normals must be at least as long as points.
        /// </summary>
        internal static float[] GetDisplacedVertexData(Point3D[] points, Vector3D[] normals, System.Drawing.Color[] colors, double amplification, out int vertexCount)
        {
            float[] array = new float[points.Length * 10];
            int offset = 0;
            for (int i = 0; i < points.Length; i++)
            {
                Color4D color4D = ToColor4D(colors[i]);
                PointWithDisplacement pointWithDisplacement = (PointWithDisplacement)points[i];
                array[offset++] = pointWithDisplacement.DisplacementX(amplification);
                array[offset++] = pointWithDisplacement.DisplacementY(amplification);
                array[offset++] = pointWithDisplacement.DisplacementZ(amplification);
                Vector3D vector3D = normals[i];
                array[offset++] = (float)vector3D.X;
                array[offset++] = (float)vector3D.Y;
                array[offset++] = (float)vector3D.Z;
                array[offset++] = color4D.R;
                array[offset++] = color4D.G;
                array[offset++] = color4D.B;
                array[offset++] = color4D.A;
            }

            vertexCount = points.Length;
            return array;
        }

        /// <summary>
        /// 6 floats per vertex (displaced position and normal); the points are already typed, so no
        /// cast is needed.
        /// </summary>
        internal static float[] GetDisplacedVertexData(PointWithDisplacement[] points, Vector3D[] normals, double amplification, out int vertexCount)
        {
            float[] array = new float[points.Length * 6];
            int offset = 0;
            for (int i = 0; i < points.Length; i++)
            {
                PointWithDisplacement pointWithDisplacement = points[i];
                array[offset++] = pointWithDisplacement.DisplacementX(amplification);
                array[offset++] = pointWithDisplacement.DisplacementY(amplification);
                array[offset++] = pointWithDisplacement.DisplacementZ(amplification);
                Vector3D vector3D = normals[i];
                array[offset++] = (float)vector3D.X;
                array[offset++] = (float)vector3D.Y;
                array[offset++] = (float)vector3D.Z;
            }

            vertexCount = points.Length;
            return array;
        }

        /// <summary>
        /// 7 floats per vertex, with values[i] appended as a per-vertex scalar after the normal.
        /// </summary>
        internal static float[] GetDisplacedVertexData(PointWithDisplacement[] points, Vector3D[] normals, float[] values, double amplification, out int vertexCount)
        {
            float[] array = new float[points.Length * 7];
            int offset = 0;
            for (int i = 0; i < points.Length; i++)
            {
                PointWithDisplacement pointWithDisplacement = points[i];
                array[offset++] = pointWithDisplacement.DisplacementX(amplification);
                array[offset++] = pointWithDisplacement.DisplacementY(amplification);
                array[offset++] = pointWithDisplacement.DisplacementZ(amplification);
                Vector3D vector3D = normals[i];
                array[offset++] = (float)vector3D.X;
                array[offset++] = (float)vector3D.Y;
                array[offset++] = (float)vector3D.Z;
                array[offset++] = values[i];
            }

            vertexCount = points.Length;
            return array;
        }

        /// <summary>
        /// Narrowing copy: each double loses precision beyond float range and digits, and the
        /// output has the same length as the input.
        /// </summary>
        public static float[] ConvertToFloatArray(double[] array)
        {
            float[] array2 = new float[array.Length];
            for (int i = 0; i < array.Length; i++)
            {
                array2[i] = (float)array[i];
            }

            return array2;
        }

        /// <summary>
        /// Widening copy back to double; every float value is represented exactly.
        /// </summary>
        public static double[] ConvertToDoubleArray(float[] array)
        {
            double[] array2 = new double[array.Length];
            for (int i = 0; i < array.Length; i++)
            {
                array2[i] = array[i];
            }

            return array2;
        }
    }
}
