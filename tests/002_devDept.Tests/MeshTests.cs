/*
 * Checks Mesh's box, sphere and cylinder builders, translation, merging and normals by vertex and
 * triangle counts and by bounding boxes. Each test builds its own meshes, and AssertPoint compares
 * each coordinate to nine decimal places.
 */
using devDept.Geometry;
using devDept.Velsadex.Entities;
using Xunit;

public class MeshTests
{
    [Fact]
    public void BoxHasEightVerticesTwelveTrianglesAndItsBoundingBox()
    {
        Mesh box = Mesh.CreateBox(2, 3, 4);

        Assert.Equal(8, box.Vertices.Length);
        // Six faces of two triangles each give 12, and BoxMin at the origin shows that the box
        // spans from (0, 0, 0) to its sizes.
        Assert.Equal(12, box.Triangles.Length);
        AssertPoint(0, 0, 0, box.BoxMin);
        AssertPoint(2, 3, 4, box.BoxMax);
    }

    [Fact]
    public void SphereAndCylinderHaveTheStandInKernelCountsAndTheirBoundingBoxes()
    {
        // Stand-in UV sphere: 2 poles + (stacks - 1) rings of slices; 2 * slices * (stacks - 1) triangles.
        Mesh sphere = Mesh.CreateSphere(1, 8, 4);
        Assert.Equal(26, sphere.Vertices.Length);
        Assert.Equal(48, sphere.Triangles.Length);
        AssertPoint(-1, -1, -1, sphere.BoxMin);
        AssertPoint(1, 1, 1, sphere.BoxMax);

        // Stand-in cylinder: two rings of 16; 32 side triangles and 14 in each cap fan.
        Mesh cylinder = Mesh.CreateCylinder(1, 2, 16);
        Assert.Equal(32, cylinder.Vertices.Length);
        Assert.Equal(60, cylinder.Triangles.Length);
        AssertPoint(-1, -1, 0, cylinder.BoxMin);
        AssertPoint(1, 1, 2, cylinder.BoxMax);
    }

    [Fact]
    public void TransformedBoxMovesItsVerticesAndBoundingBox()
    {
        Mesh box = Mesh.CreateBox(2, 3, 4);

        box.TransformBy(new Translation(10, 0, -1));

        AssertPoint(10, 0, -1, box.BoxMin);
        AssertPoint(12, 3, 3, box.BoxMax);
        // Vertex 6 is the far corner (2, 3, 4) before the move, so it ends at (12, 3, 3), the same
        // as BoxMax.
        AssertPoint(12, 3, 3, box.Vertices[6]);
    }

    [Fact]
    public void MergedBoxesKeepAllVerticesAndTriangles()
    {
        Mesh a = Mesh.CreateBox(1, 1, 1);
        Mesh b = Mesh.CreateBox(1, 1, 1);
        b.TransformBy(new Translation(5, 0, 0));

        a.MergeWith(b);

        // Merging appends without joining vertices, giving 8 + 8 vertices and 12 + 12 triangles.
        // The shift of 5 on b puts BoxMax.X at 6.
        Assert.Equal(16, a.Vertices.Length);
        Assert.Equal(24, a.Triangles.Length);
        AssertPoint(6, 1, 1, a.BoxMax);
    }

    [Fact]
    public void NormalsOfATriangleMeshPointOffItsFront()
    {
        var mesh = new Mesh(new[] { new Point3D(0, 0, 0), new Point3D(1, 0, 0), new Point3D(0, 1, 0) }, new[] { new IndexTriangle(0, 1, 2) });

        mesh.UpdateNormals();

        // The corners run counter-clockwise seen from +Z, and (1, 0, 0) × (0, 1, 0) = (0, 0, 1).
        AssertPoint(0, 0, 1, mesh.Normals[0]);
    }

    private static void AssertPoint(double x, double y, double z, Point3D p)
    {
        Assert.Equal(x, p.X, 9);
        Assert.Equal(y, p.Y, 9);
        Assert.Equal(z, p.Z, 9);
    }
}
