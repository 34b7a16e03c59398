/*
 * Checks how vertex data is packed into flat float arrays for drawing. The cases are position,
 * normal and texture coordinates with V flipped; the variant that swaps two corners and scales and
 * offsets the UVs; coloured points with byte colours scaled to 0–1; and per-vertex colours with
 * one shared alpha. Each test builds a few points and one triangle and compares the whole array.
 * Where scaled values may round, it uses a tolerance comparer.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using devDept.Geometry;
using devDept.Graphics;
using Xunit;

public class DXUtilsTests
{
    /// <summary>
    /// Rich triangles index corners and normals separately, so the order of these arrays fixes
    /// which normal goes to which corner.
    /// </summary>
    private static readonly Point3D[] Corners = { new Point3D(0, 0, 0), new Point3D(2, 0, 0), new Point3D(0, 3, 1) };
    private static readonly Vector3D[] Normals = { new Vector3D(0, 0, 1), new Vector3D(0, 1, 0), new Vector3D(1, 0, 0) };

    [Fact]
    public void RichSmoothTrianglesPackPositionNormalAndFlippedTextureCoordinates()
    {
        var tex = new List<PointF> { new PointF(0f, 0f), new PointF(1f, 0.25f), new PointF(0.5f, 1f) };
        // Three vertex, three normal and three texture indices follow. Corner 0 takes normal 2,
        // (1, 0, 0), and uv 1, (1, 0.25), which is written as (1, 1 - 0.25 = 0.75).
        var tris = new List<IndexTriangle> { new RichSmoothTriangle(0, 1, 2, 2, 1, 0, 1, 2, 0) };

        float[] data = DXUtils.GetRichSmoothTriangleData(Corners, Normals, tex, tris);

        // 3 vertices x (3 position + 3 normal + 2 uv); V is written as 1 - V.
        Assert.Equal(new float[] {
            0, 0, 0,  1, 0, 0,  1, 0.75f,
            2, 0, 0,  0, 1, 0,  0.5f, 0,
            0, 3, 1,  0, 0, 1,  0, 1 }, data);
    }

    [Fact]
    public void RichSmoothTrianglesWithoutTextureIndexUseSixFloatsAndEmptyListGivesNull()
    {
        var tex = new List<PointF> { new PointF(0f, 0f) };
        // With texture indices of -1, each vertex packs to six floats: position, then normal.
        var tris = new List<IndexTriangle> { new RichSmoothTriangle(0, 1, 2, 0, 1, 2, -1, -1, -1) };

        float[] data = DXUtils.GetRichSmoothTriangleData(Corners, Normals, tex, tris);

        Assert.Equal(new float[] { 0, 0, 0, 0, 0, 1, 2, 0, 0, 0, 1, 0, 0, 3, 1, 1, 0, 0 }, data);
        Assert.Null(DXUtils.GetRichSmoothTriangleData(Corners, Normals, tex, new List<IndexTriangle>()));
    }

    [Fact]
    public void InvertedUvTrianglesSwapSecondAndThirdVertexAndScaleUv()
    {
        var pts = new Point3D[] {
            new PointNormalUv(0, 0, 0, 0, 0, 1, 0.5, 0.5),
            new PointNormalUv(1, 0, 0, 0, 0, 1, 1, 0),
            new PointNormalUv(0, 1, 0, 0, 0, 1, 0, 1) };
        var tris = new List<IndexTriangle> { new IndexTriangle(0, 1, 2) };

        // u' = 0.1 + 2u, v' = 0.2 + 0.5v, then written as 1 - v'.
        float[] data = DXUtils.GetRichSmoothInvTriangleData(pts, tris, 2f, 0.5f, 0.1f, 0.2f);

        Assert.Equal(new float[] {
            0, 0, 0,  0, 0, 1,  1.1f, 0.55f,
            0, 1, 0,  0, 0, 1,  0.1f, 0.3f,
            1, 0, 0,  0, 0, 1,  2.1f, 0.8f }, data, new FloatComparer());
    }

    [Fact]
    public void ColouredPointsArePackedWithNormalisedColourAndPlainPointsAreRejected()
    {
        var pts = new List<Point3D> { new Point3D(9, 9, 9), new PointRGB(1, 2, 3, 255, 51, 0) };

        // With arguments 1 and 1, only the point at index 1 is packed: its coordinates, then 255,
        // 51, 0 divided by 255 as 1, 0.2, 0, then a 1. With 0 first, the plain Point3D at index 0
        // fails the cast to PointRGB.
        float[] data = DXUtils.GetPointRGBData(pts, 1, 1);

        Assert.Equal(new float[] { 1, 2, 3, 1, 0.2f, 0, 1 }, data);
        Assert.Throws<InvalidCastException>(() => DXUtils.GetPointRGBData(pts, 0, 1));
    }

    [Fact]
    public void MulticolourTrianglesCarryVertexColoursAndOneAlpha()
    {
        var pts = new Point3D[] { new PointRGB(0, 0, 0, 255, 0, 0), new PointRGB(1, 0, 0, 0, 255, 0), new PointRGB(0, 1, 0, 0, 0, 255) };
        var tris = new List<IndexTriangle> { new SmoothTriangle(0, 1, 2) };

        // The alpha 51 becomes 51 / 255 = 0.2 and follows each vertex's own colour, so every
        // vertex takes ten floats.
        float[] data = DXUtils.GetMulticolorSmoothTriangleData(pts, Normals, tris, 51);

        Assert.Equal(new float[] {
            0, 0, 0,  0, 0, 1,  1, 0, 0, 0.2f,
            1, 0, 0,  0, 1, 0,  0, 1, 0, 0.2f,
            0, 1, 0,  1, 0, 0,  0, 0, 1, 0.2f }, data);
    }

    private class FloatComparer : IEqualityComparer<float>
    {
        /// <summary>
        /// A tolerance of 1e-6 absorbs float rounding in values such as 0.1 + 2 × 1. GetHashCode
        /// returns a constant so that any two values within tolerance hash alike.
        /// </summary>
        public bool Equals(float a, float b) { return Math.Abs(a - b) < 1e-6f; }
        public int GetHashCode(float f) { return 0; }
    }
}
