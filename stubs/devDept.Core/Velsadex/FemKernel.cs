// Stand-in (written from the callers in 002_devDept's Fem/Hexa20 and Penta15): the part of the
// missing solid element base that an element's stiffness rests on. 2-point Gauss rule, the
// Jacobian of the element's shape functions at a sampling point, and the sum of B^T D B over the
// sampling points for an isotropic material. Three displacements a node (u, v, w), six stresses
// (Sx, Sy, Sz, Txy, Tyz, Txz). A FemMesh's Elements are its elements field. No solver is rebuilt
// here.
using System;
using devDept.Geometry;

namespace devDept.Velsadex.Fem
{
    public partial class Element3D
    {
        public Element3D(int numberOfNodes, Graphics.Material mat)
        {
            NumberOfNodes = numberOfNodes;
            Material = mat;
        }

        public int NumberOfDimensions = 3;
        public int NumberOfStressesPerNode = 6;
        public int TotalDof { get { return NumberOfNodes * NumberOfDimensions; } }

        /// <summary>The 2-point Gauss rule on [-1, 1]: its points and their weights.</summary>
        public void GaussQuadrature(out double[] points, out double[] weights)
        {
            points = new[] { -1 / Math.Sqrt(3), 1 / Math.Sqrt(3) };
            weights = new[] { 1.0, 1.0 };
        }

        /// <summary>
        /// At sampling point gIndex (from 1): its position (row gIndex - 1 of position), the
        /// determinant of the Jacobian, and the shape functions' derivatives by x, y and z
        /// (dNdxyz) from those by the local coordinates (dNdLocal).
        /// </summary>
        public void Jacob3(int gIndex, int elemIndex, Point3D[] nodes, double[] n, double[,] dNdLocal, out double detJ, double[,] position, double[,] dNdxyz)
        {
            var jac = new double[3, 3];
            for (int i = 0; i < NumberOfNodes; i++)
            {
                Point3D p = nodes[Connection[i]];
                for (int a = 0; a < 3; a++)
                {
                    jac[a, 0] += dNdLocal[i, a] * p.X;
                    jac[a, 1] += dNdLocal[i, a] * p.Y;
                    jac[a, 2] += dNdLocal[i, a] * p.Z;
                    position[gIndex - 1, a] += n[i] * p[a];
                }
            }
            detJ = jac[0, 0] * (jac[1, 1] * jac[2, 2] - jac[1, 2] * jac[2, 1]) - jac[0, 1] * (jac[1, 0] * jac[2, 2] - jac[1, 2] * jac[2, 0]) + jac[0, 2] * (jac[1, 0] * jac[2, 1] - jac[1, 1] * jac[2, 0]);
            var inv = new double[3, 3];
            for (int r = 0; r < 3; r++)
                for (int c = 0; c < 3; c++)
                {
                    // cofactor of (c, r) over the determinant
                    int r1 = (c + 1) % 3, r2 = (c + 2) % 3, c1 = (r + 1) % 3, c2 = (r + 2) % 3;
                    inv[r, c] = (jac[r1, c1] * jac[r2, c2] - jac[r1, c2] * jac[r2, c1]) / detJ;
                }
            for (int i = 0; i < NumberOfNodes; i++)
                for (int b = 0; b < 3; b++)
                {
                    double sum = 0;
                    for (int a = 0; a < 3; a++)
                        sum += inv[b, a] * dNdLocal[i, a];
                    dNdxyz[i, b] = sum;
                }
        }

        /// <summary>
        /// Adds B^T D B times the weight (the Jacobian's determinant times the Gauss weights) of
        /// sampling point gIndex to K, and keeps D B, its stresses by the element's displacements,
        /// in StressMatrix.
        /// </summary>
        public void StiffnessComputation(int gIndex, double[,] dNdxyz, double weight)
        {
            double e = Material.Young, nu = Material.Poisson;
            double f = e / ((1 + nu) * (1 - 2 * nu));
            var d = new double[6, 6];
            for (int a = 0; a < 3; a++)
            {
                for (int b = 0; b < 3; b++)
                    d[a, b] = f * (a == b ? 1 - nu : nu);
                d[a + 3, a + 3] = f * (1 - 2 * nu) / 2;
            }

            var bm = new double[6, TotalDof];
            for (int i = 0; i < NumberOfNodes; i++)
            {
                double dx = dNdxyz[i, 0], dy = dNdxyz[i, 1], dz = dNdxyz[i, 2];
                int u = 3 * i, v = u + 1, w = u + 2;
                bm[0, u] = dx; bm[1, v] = dy; bm[2, w] = dz;
                bm[3, u] = dy; bm[3, v] = dx;
                bm[4, v] = dz; bm[4, w] = dy;
                bm[5, u] = dz; bm[5, w] = dx;
            }

            var db = new double[6, TotalDof];
            for (int s = 0; s < 6; s++)
                for (int j = 0; j < TotalDof; j++)
                {
                    double sum = 0;
                    for (int t = 0; t < 6; t++)
                        sum += d[s, t] * bm[t, j];
                    db[s, j] = sum;
                    StressMatrix[gIndex - 1, j, s] = sum;
                }

            for (int i = 0; i < TotalDof; i++)
                for (int j = 0; j < TotalDof; j++)
                {
                    double sum = 0;
                    for (int s = 0; s < 6; s++)
                        sum += bm[s, i] * db[s, j];
                    K[i, j] += sum * weight;
                }
        }
    }
}

namespace devDept.Velsadex.Entities
{
    public partial class FemMesh
    {
        public Fem.Element[] Elements { get { return elements; } set { elements = value; } }
    }
}
