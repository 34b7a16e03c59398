using System.Drawing;
using devDept.Geometry;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Fem;
using Xunit;
using Material = devDept.Graphics.Material;

public class FemTests
{
    [Fact]
    public void Hexa20StiffnessGivesTheStrainEnergyOfAUniformStretch()
    {
        // A 2 x 2 x 2 brick in Hexa20's local numbering: a ring of 8 nodes at z = -1, 4 at z = 0,
        // and the ring again at z = +1.
        double[,] ring = { { -1, -1 }, { 0, -1 }, { 1, -1 }, { 1, 0 }, { 1, 1 }, { 0, 1 }, { -1, 1 }, { -1, 0 } };
        var nodes = new Point3D[20];
        for (int i = 0; i < 8; i++)
        {
            nodes[i] = new Point3D(ring[i, 0], ring[i, 1], -1);
            nodes[12 + i] = new Point3D(ring[i, 0], ring[i, 1], 1);
        }
        for (int i = 0; i < 4; i++)
            nodes[8 + i] = new Point3D(ring[2 * i, 0], ring[2 * i, 1], 0);
        var indices = new int[20];
        for (int i = 0; i < 20; i++)
            indices[i] = i;
        var element = new Hexa20(indices, new Material(Color.Gray, 200, 0.3, 250, 7.8, 1.2e-5));

        element.CalcStiffness(nodes, 0);

        // u = 0.01 x: strain 0.01 in x only; u^T K u = D11 * strain^2 * volume, and a rigid shift
        // gives no forces.
        var stretch = new double[60];
        var shift = new double[60];
        for (int i = 0; i < 20; i++)
        {
            stretch[3 * i] = 0.01 * nodes[i].X;
            shift[3 * i + 1] = 1;
        }
        double d11 = 200 * 0.7 / (1.3 * 0.4);
        Assert.Equal(d11 * 0.01 * 0.01 * 8, Energy(element.K, stretch), 9);
        for (int i = 0; i < 60; i++)
            Assert.Equal(0, Force(element.K, shift, i), 9);
    }

    [Fact]
    public void ConvertToFemMeshKeepsTheMeshVerticesAndTheMaterial()
    {
        Mesh box = Mesh.CreateBox(2, 3, 4);
        var steel = new Material(Color.Gray, 200, 0.3, 250, 7.8, 1.2e-5);

        FemMesh plain = box.ConvertToFemMesh(steel, false);
        FemMesh sixNoded = box.ConvertToFemMesh(steel, true);

        Assert.Equal(8, plain.Vertices.Length);
        Assert.Equal(4, plain.Vertices[6].Z, 9);
        Assert.Equal(200, plain.Elements[0].Material.Young);

        // 8 corners and a node at the middle of each of the 18 edges of the box's 12 triangles.
        Assert.Equal(8 + 18, sixNoded.Vertices.Length);
        Tria6 first = (Tria6)sixNoded.Elements[0];
        Point3D a = sixNoded.Vertices[first.Connection[0]], mid = sixNoded.Vertices[first.Connection[1]], b = sixNoded.Vertices[first.Connection[2]];
        Assert.Equal((a.X + b.X) / 2, mid.X, 9);
        Assert.Equal((a.Y + b.Y) / 2, mid.Y, 9);
        Assert.Equal((a.Z + b.Z) / 2, mid.Z, 9);
    }

    [Fact]
    public void BeamMaterialKeepsItsYoungAndPoissonForTheBendingStiffness()
    {
        MaterialBeam beam = new MaterialBeamRect(Color.Gray, 210000, 0.3, 355, 7.85e-9, 1.2e-5, 4, 2);

        // FemMesh's beam plots take the bending stiffnesses as Young * Iv and Young * Iw
        // (Iv = 4^3 * 2 / 12, Iw = 4 * 2^3 / 12).
        Assert.Equal(210000 * 128 / 12.0, beam.Young * beam.Iv, 6);
        Assert.Equal(210000 * 32 / 12.0, beam.Young * beam.Iw, 6);
        Assert.Equal(0.3, beam.Poisson);
    }

    [Fact]
    public void SquareBeamSectionGivesItsTorsionConstant()
    {
        // A square of side a has K = 0.1406 a^4 (a = 2: 2.25).
        MaterialBeam square = new MaterialBeamRect(Color.Gray, 210000, 0.3, 355, 7.85e-9, 1.2e-5, 2, 2);

        Assert.Equal(0.1406 * 16, square.TorsionK, 0.01);
    }

    [Fact]
    public void IBeamSectionGivesItsThinWalledTorsionConstant()
    {
        // K = (2 * width * flange^3 + web^3 * clear web height) / 3, with a clear web height of 200 - 2 * 10.
        MaterialBeam i = new MaterialBeamI(Color.Gray, 210000, 0.3, 355, 7.85e-9, 1.2e-5, 100, 200, 10, 6);

        Assert.Equal((2 * 100 * 1000 + 216 * 180) / 3.0, i.TorsionK, 6);
    }

    private static double Force(double[,] k, double[] u, int row)
    {
        double sum = 0;
        for (int j = 0; j < u.Length; j++)
            sum += k[row, j] * u[j];
        return sum;
    }

    private static double Energy(double[,] k, double[] u)
    {
        double sum = 0;
        for (int i = 0; i < u.Length; i++)
            sum += u[i] * Force(k, u, i);
        return sum;
    }
}
