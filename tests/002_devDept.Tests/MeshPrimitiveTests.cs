/*
 * Builds cylinders, planar regions, tori, springs and Solid3D objects with the Mesh and Solid3D
 * factories, and checks them by measuring their vertices and triangles. The serialization tests
 * write an object into a SerializationInfo and build a new one from it. That round trip holds only
 * if the deserializing constructor reads what GetObjectData wrote.
 */
using System;
using System.Collections.Generic;
using System.Runtime.Serialization;
using devDept.Geometry;
using devDept.Velsadex.Entities;
using Xunit;

public class MeshPrimitiveTests
{
    [Fact]
    public void CylinderBetweenTwoPointsRunsAlongTheirAxisWithItsRadius()
    {
        var p1 = new Point3D(1, 2, 3);
        var p2 = new Point3D(4, 6, 3);    // 5 long, in the XY plane

        Mesh cylinder = Mesh.CreateCylinder(0.5, p1, p2, 12);

        var axis = new Vector3D(p1, p2);
        axis.Normalize();
        foreach (Point3D v in cylinder.Vertices)
        {
            var d = new Vector3D(p1, v);
            // Projecting onto the unit axis gives the distance along it, and the cross product's
            // length gives the distance from it. Every vertex must sit at 0 or 5 along the axis
            // and at 0.5 from it.
            double along = Vector3D.Dot(d, axis);
            Assert.True(Math.Abs(along) < 1e-9 || Math.Abs(along - 5) < 1e-9, "vertex on an end ring");
            Assert.Equal(0.5, Vector3D.Cross(d, axis).Length, 9);
        }
        // The axis lies in the plane z = 3, so the rings reach z = 3 ± 0.5.
        Assert.Equal(3 - 0.5, cylinder.BoxMin.Z, 9);
        Assert.Equal(3 + 0.5, cylinder.BoxMax.Z, 9);
    }

    [Fact]
    public void PlanarRegionWithAHoleCoversItsAreaOnItsPlane()
    {
        var outer = new List<Point2D> { new Point2D(0, 0), new Point2D(4, 0), new Point2D(4, 4), new Point2D(0, 4), new Point2D(0, 0) };
        // The outer loop turns counter-clockwise and the hole clockwise, and their 4 + 4 distinct
        // points give the 8 vertices asserted below.
        var hole = new List<Point2D> { new Point2D(1, 1), new Point2D(1, 3), new Point2D(3, 3), new Point2D(3, 1) };
        var plane = new Plane(new Point3D(0, 0, 2), Vector3D.AxisX, Vector3D.AxisY);

        Mesh region = Mesh.CreatePlanar(plane, outer, new List<IList<Point2D>> { hole }, Mesh.natureType.Plain);

        // The closing point is dropped; every triangle turns counter-clockwise, and together they
        // cover 16 - 4.
        Assert.Equal(8, region.Vertices.Length);
        double area = 0;
        foreach (IndexTriangle t in region.Triangles)
        {
            Point3D a = region.Vertices[t.V1], b = region.Vertices[t.V2], c = region.Vertices[t.V3];
            // This is twice the signed area, from the 2D cross product. It is positive for
            // counter-clockwise seen from +Z, because the plane's axes are X and Y.
            double twice = (b.X - a.X) * (c.Y - a.Y) - (b.Y - a.Y) * (c.X - a.X);
            Assert.True(twice > 0);
            area += twice / 2;
            Assert.Equal(2, a.Z, 9);
        }
        Assert.Equal(12, area, 9);
    }

    [Fact]
    public void TorusAndSpringHaveEveryVertexAndTheirBoundingBoxes()
    {
        Mesh torus = Mesh.CreateTorus(5, 1, 8, 16);
        Assert.Equal(8 * 16, torus.Vertices.Length);
        // The outer extent is the major radius plus the minor one, 5 + 1 = 6, and the tube rises 1
        // above its centre plane.
        Assert.Equal(-6, torus.BoxMin.X, 9);
        Assert.Equal(1, torus.BoxMax.Z, 9);

        // Two turns of 16 rings, rising 3 a turn, closed at both ends.
        Mesh spring = Mesh.CreateSpring(5, 1, 8, 16, 3, 2, false);
        // Two turns of 16 steps give 2*16 + 1 = 33 rings of 8 vertices, plus 2 for the closed
        // ends.
        Assert.Equal(8 * 33 + 2, spring.Vertices.Length);
        Assert.Equal(-1, spring.BoxMin.Z, 9);
        // The tube's centre climbs from 0 to 2 * 3 = 6, and the tube radius of 1 adds to both
        // ends.
        Assert.Equal(2 * 3 + 1, spring.BoxMax.Z, 9);
    }

    [Fact]
    public void Solid3DVertexKeepsItsCoordinatesThroughSerialization()
    {
        var vertex = new Solid3D.Vertex(1, 2, 3) { Parents = new[] { 4, 5 } };
        var info = new SerializationInfo(typeof(Solid3D.Vertex), new FormatterConverter());

        vertex.GetObjectData(info, new StreamingContext());
        var restored = new Solid3D.Vertex(info, new StreamingContext());

        Assert.Equal(new[] { 1.0, 2.0, 3.0 }, restored.ToArray());
        Assert.Equal(new[] { 4, 5 }, restored.Parents);
    }

    [Fact]
    public void Solid3DBoxReadsBackWhatItsSerializationWrites()
    {
        Solid3D box = Solid3D.CreateBox(1, 2, 3);
        var info = new SerializationInfo(typeof(Solid3D), new FormatterConverter());

        box.GetObjectData(info, new StreamingContext());
        var restored = new Solid3D(info, new StreamingContext());

        Assert.Equal(8, restored.Vertices.Length);
        Assert.Equal(box.Faces.Length, restored.Faces.Length);
    }
}
