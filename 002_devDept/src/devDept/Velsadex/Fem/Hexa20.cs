/*
 * Implements a 20-node quadratic brick element with corner nodes at local indices 0, 2, 4, 6, 12,
 * 14, 16, 18 and mid-edge nodes elsewhere, integrated with a 2×2×2 Gauss rule. The constructors
 * fix the node list and six eight-node face loops. CalcStiffness and CalcTemp evaluate
 * ComputeShapeFunctions at each of the eight points and pass the results through the base class's
 * Jacobian and accumulation helpers. CalcStress extrapolates sampling-point stresses to the
 * corners and averages them onto the mid-edge nodes. Face pressure is integrated with a 2×2 rule
 * into distLoad, drawing and triangulation walk the visible faces, and refinement and slicing use
 * only the eight corners.
 */
using devDept.Velsadex.Entities;
using devDept.Geometry;
using devDept.Graphics;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;

namespace devDept.Velsadex.Fem
{
	[Serializable()]
	public class Hexa20 : Element3D
	{

		/// <summary>
		/// Argument k becomes Connection[k - 1], in the same local numbering the shape functions
		/// use.
		/// </summary>
		public Hexa20(
			int nodeIndex1, int nodeIndex2, int nodeIndex3, int nodeIndex4, int nodeIndex5,
			int nodeIndex6, int nodeIndex7, int nodeIndex8, int nodeIndex9, int nodeIndex10,
			int nodeIndex11, int nodeIndex12, int nodeIndex13, int nodeIndex14, int nodeIndex15,
			int nodeIndex16, int nodeIndex17, int nodeIndex18, int nodeIndex19, int nodeIndex20, Material mat)
			: this(new int[] { nodeIndex1, nodeIndex2, nodeIndex3, nodeIndex4, nodeIndex5, nodeIndex6, nodeIndex7, nodeIndex8, nodeIndex9, nodeIndex10, nodeIndex11, nodeIndex12, nodeIndex13, nodeIndex14, nodeIndex15, nodeIndex16, nodeIndex17, nodeIndex18, nodeIndex19, nodeIndex20 }, mat) { }
		///<summary>Creates a new instance of the Hexa20 class.</summary>
		///<param name="nodeIndices">Indices of the nodes that describe the element</param>
		///<param name="mat">Reference to a valid instance of the Material class. Contains information about the material.</param>
		///<see cref="HexahedronFace">How hexagonal faces are numbered</see>
		public Hexa20(IEnumerable<int> nodeIndices, Material mat) : base(20, mat)
		{
			//Brick Definitions
			NumberOfGaussPoints = 8;

			// ToArray makes a new array, so later changes to nodeIndices do not reach the element.
			// Local order is bottom layer 0–7 (corners even, mid-edges odd), mid-height edges
			// 8–11, top layer 12–19. Each face lists its corners and mid-edges alternately around
			// its loop; face 0 runs 0, 7, 6 … 1, the reverse of the top face's 12 … 19.
			Connection = nodeIndices.ToArray();
			//In order of HexahedronFaces
			elFaces = new Element.Face[] {
				new Element.Face(new byte[] { 0, 7, 6, 5, 4, 3, 2, 1 }),
				new Element.Face(new byte[] { 0, 1, 2, 9, 14, 13, 12, 8 }),
				new Element.Face(new byte[] { 2, 3, 4, 10, 16, 15, 14, 9 }),
				new Element.Face(new byte[] { 4, 5, 6, 11, 18, 17, 16, 10 }),
				new Element.Face(new byte[] { 6, 7, 0, 8, 12, 19, 18, 11 }),
				new Element.Face(new byte[] { 12, 13, 14, 15, 16, 17, 18, 19 })
		};
		}


		///<summary>This copy constructor creates a new identical instance of Hexa20 class.</summary>
		///<param name="another">Another Hexa20 class that is to be cloned.</param>
		protected Hexa20(Hexa20 another) : base(another) { }
		/// <summary>
		/// The copy constructor adds nothing of its own, so the clone's state is whatever
		/// base(another) copies.
		/// </summary>
		public override object Clone()
		{
			//Uses the copy constructor
			return new Hexa20(this);
		}


		/// <summary>
		/// K and StressMatrix are reallocated, so each call starts from fresh zeroed arrays.
		/// </summary>
		public override void CalcStiffness(Point3D[] nodes, int elemIndex)
		{
			int i, j, k;
			int l = 0;
			//Form element stiffness matrix
			K = new double[TotalDof, TotalDof];
			StressMatrix = new double[NumberOfGaussPoints, TotalDof, NumberOfStressesPerNode];
			//2 point Gauss Quadrature Points and Weights
			double[] xi, wgt;
			GaussQuadrature(out xi, out wgt);

			//Set up Vectors
			double[] N = new double[NumberOfNodes];
			double[,] dNs = new double[NumberOfNodes, NumberOfDimensions];
			double[,] Jacob;
			double jacobian, DetJac;

			double[,] v = new double[NumberOfGaussPoints, NumberOfDimensions];
			//Form Stiffness Matrix
			for (i = 0; i < 2; i++)
			{
				for (j = 0; j < 2; j++)
				{
					for (k = 0; k < 2; k++)
					{
						// l is incremented before use, so Gauss points are numbered 1 to 8, with
						// the zeta index k changing fastest.
						l++;
						double r = xi[i];
						double s = xi[j];
						double t = xi[k];
						ComputeShapeFunctions(r, s, t, N, dNs);
						// A new array for each point; Jacob3 fills it along with DetJac.
						Jacob = new double[NumberOfNodes, NumberOfDimensions];
						Jacob3(l, elemIndex, nodes, N, dNs, out DetJac, v, Jacob); // computes Jacob and DetJac
						// Multiplies the determinant by the three one-dimensional weights to get
						// this point's integration factor.
						jacobian = DetJac * wgt[i] * wgt[j] * wgt[k];

						StiffnessComputation(l, Jacob, jacobian);
					}
				}
			}
			// Runs once, after all eight points have been passed to StiffnessComputation.
			StiffnessComputation(nodes);
		}

		///<summary>
		///Form shape derivatives
		///</summary>
		///<param name="xi">Xi</param>
		///<param name="eta">Eta</param>
		///<param name="zeta">Zeta</param>
		///<param name="N">N - vector / array containing currently updated values for the Shape Functions for the Element</param>
		///<param name="dN">dNs - matrix containing currently updated values for the Shape Function Derivatives for the Element</param>
		private static void ComputeShapeFunctions(double xi, double eta, double zeta, double[] N, double[,] dN)
		{
			double b00, b11, b22, b33, b44, b55;


			// Corner nodes use three linear factors times (±xi ±eta ±zeta − 2)/8, mid-edge nodes a
			// (1 − square) factor along their edge; e.g. at (−1, −1, −1), N[0] = 2·2·2·(1+1+1−2)/8
			// = 1 while N[2] = 0 because 1 + xi = 0.
			double f0 = xi*xi;
			double f1 = eta*eta;
			double f2 = zeta*zeta;
			b00 = 1.0 - xi;
			b11 = 1.0 + xi;
			b22 = 1.0 - eta;
			b33 = 1.0 + eta;
			b44 = 1.0 - zeta;
			b55 = 1.0 + zeta;

			//Shape Function Definitions
			N[0] = b00*b22*b44*(-xi - eta - zeta - 2.0)/8.0;
			// Bottom mid-edges: 1 at eta = −1, 3 at xi = +1, 5 at eta = +1, 7 at xi = −1; 8–11
			// carry (1 − zeta²), and 12–19 repeat the bottom pattern with 1 + zeta.
			N[1] = (1.0 - f0)*b22*b44/4.0;
			N[2] = b11*b22*b44*(xi - eta - zeta - 2.0)/8.0;
			N[3] = b11*(1.0 - f1)*b44/4.0;
			N[4] = b11*b33*b44*(xi + eta - zeta - 2.0)/8.0;
			N[5] = (1.0 - f0)*b33*b44/4.0;
			N[6] = b00*b33*b44*(-xi + eta - zeta - 2.0)/8.0;
			N[7] = b00*(1.0 - f1)*b44/4.0;
			N[8] = b00*b22*(1.0 - f2)/4.0;
			N[9] = b11*b22*(1.0 - f2)/4.0;
			N[10] = b11*b33*(1.0 - f2)/4.0;
			N[11] = b00*b33*(1.0 - f2)/4.0;
			N[12] = b00*b22*b55*(-xi - eta + zeta - 2.0)/8.0;
			N[13] = (1.0 - f0)*b22*b55/4.0;
			N[14] = b11*b22*b55*(xi - eta + zeta - 2.0)/8.0;
			N[15] = b11*(1.0 - f1)*b55/4.0;
			N[16] = b11*b33*b55*(xi + eta + zeta - 2.0)/8.0;
			N[17] = (1.0 - f0)*b33*b55/4.0;
			N[18] = b00*b33*b55*(-xi + eta + zeta - 2.0)/8.0;
			N[19] = b00*(1.0 - f1)*b55/4.0;

			//
			//Derivatives of shape functions
			//
			
			//DN_DXI row 1 - Derivatives wrt Xi
			dN[0, 0] = b22*b44*(2.0*xi + eta + zeta + 1.0)/8.0;
			// Stored as dN[node, direction]; e.g. ∂/∂xi of (1 − xi²)(1 − eta)(1 − zeta)/4 gives
			// −xi(1 − eta)(1 − zeta)/2 for node 1.
			dN[1, 0] = -(xi*b22*b44/2.0);
			dN[2, 0] = b22*b44*(2.0*xi - eta - zeta - 1.0)/8.0;
			dN[3, 0] = (1.0 - f1)*b44/4.0;
			dN[4, 0] = b33*b44*(2.0*xi + eta - zeta - 1.0)/8.0;
			dN[5, 0] = -(xi*b33*b44/2.0);
			dN[6, 0] = b33*b44*(2.0*xi - eta + zeta + 1.0)/8.0;
			dN[7, 0] = -((1.0 - f1)*b44/4.0);
			dN[8, 0] = -(b22*(1.0 - f2)/4.0);
			dN[9, 0] = b22*(1.0 - f2)/4.0;
			dN[10, 0] = b33*(1.0 - f2)/4.0;
			dN[11, 0] = -(b33*(1.0 - f2)/4.0);
			dN[12, 0] = b22*b55*(2.0*xi + eta - zeta + 1.0)/8.0;
			dN[13, 0] = -(xi*b22*b55/2.0);
			dN[14, 0] = b22*b55*(2.0*xi - eta + zeta - 1.0)/8.0;
			dN[15, 0] = (1.0 - f1)*b55/4.0;
			dN[16, 0] = b33*b55*(2.0*xi + eta + zeta - 1.0)/8.0;
			dN[17, 0] = -(xi*b33*b55/2.0);
			dN[18, 0] = b33*b55*(2.0*xi - eta - zeta + 1.0)/8.0;
			dN[19, 0] = -((1.0 - f1)*b55/4.0);

			//DN_DETA Row 2 - Derivatives wrt Eta
			dN[0, 1] = b00*b44*(xi + 2.0*eta + zeta + 1.0)/8.0;
			dN[1, 1] = -((1.0 - f0)*b44/4.0);
			dN[2, 1] = b11*b44*(-xi + 2.0*eta + zeta + 1.0)/8.0;
			dN[3, 1] = -(eta*b11*b44/2.0);
			dN[4, 1] = b11*b44*(xi + 2.0*eta - zeta - 1.0)/8.0;
			dN[5, 1] = (1.0 - f0)*b44/4.0;
			dN[6, 1] = b00*b44*(-xi + 2.0*eta - zeta - 1.0)/8.0;
			dN[7, 1] = -(eta*b00*b44/2.0);
			dN[8, 1] = -(b00*(1.0 - f2)/4.0);
			dN[9, 1] = -(b11*(1.0 - f2)/4.0);
			dN[10, 1] = b11*(1.0 - f2)/4.0;
			dN[11, 1] = b00*(1.0 - f2)/4.0;
			dN[12, 1] = b00*b55*(xi + 2.0*eta - zeta + 1.0)/8.0;
			dN[13, 1] = -((1.0 - f0)*b55/4.0);
			dN[14, 1] = b11*b55*(-xi + 2.0*eta - zeta + 1.0)/8.0;
			dN[15, 1] = -(eta*b11*b55/2.0);
			dN[16, 1] = b11*b55*(xi + 2.0*eta + zeta - 1.0)/8.0;
			dN[17, 1] = (1.0 - f0)*b55/4.0;
			dN[18, 1] = b00*b55*(-xi + 2.0*eta + zeta - 1.0)/8.0;
			dN[19, 1] = -(eta*b00*b55/2.0);

			//DN_DZETA Row 3 - Derivatives wrt Zeta
			dN[0, 2] = b00*b22*(xi + eta + 2.0*zeta + 1.0)/8.0;
			dN[1, 2] = -((1.0 - f0)*b22/4.0);
			dN[2, 2] = b11*b22*(-xi + eta + 2.0*zeta + 1.0)/8.0;
			dN[3, 2] = -(b11*(1.0 - f1)/4.0);
			dN[4, 2] = b11*b33*(-xi - eta + 2.0*zeta + 1.0)/8.0;
			dN[5, 2] = -((1.0 - f0)*b33/4.0);
			dN[6, 2] = b00*b33*(xi - eta + 2.0*zeta + 1.0)/8.0;
			dN[7, 2] = -(b00*(1.0 - f1)/4.0);
			dN[8, 2] = -(zeta*b00*b22/2.0);
			dN[9, 2] = -(zeta*b11*b22/2.0);
			dN[10, 2] = -(zeta*b11*b33/2.0);
			dN[11, 2] = -(zeta*b00*b33/2.0);
			dN[12, 2] = b00*b22*(-xi - eta + 2.0*zeta - 1.0)/8.0;
			dN[13, 2] = (1.0 - f0)*b22/4.0;
			dN[14, 2] = b11*b22*(xi - eta + 2.0*zeta - 1.0)/8.0;
			dN[15, 2] = b11*(1.0 - f1)/4.0;
			dN[16, 2] = b11*b33*(xi + eta + 2.0*zeta - 1.0)/8.0;
			dN[17, 2] = (1.0 - f0)*b33/4.0;
			dN[18, 2] = b00*b33*(-xi + eta + 2.0*zeta - 1.0)/8.0;
			dN[19, 2] = b00*(1.0 - f1)/4.0;
		}

		#region CalcStress
		
		public override void CalcStress(Point3D[] nodes, int elemIndex, int[] numberOfElementsPerNode, bool temperature)
		{
			double[,] stres;
			double[] stress;
			int l, m, n, o, p, q, r, snum, tnum;
			// snum and tnum both run 1 to 8, the same order as the Gauss point numbering in
			// CalcStiffness.
			snum = 0;
			tnum = 0;
			
			double[,] tempstr = new double[NumberOfStressesPerNode, NumberOfNodes];

	for (int w = 1; w <= 2; w++)
	{
		for (int x = 1; x <= 2; x++)
		{
			for (int y = 1; y <= 2; y++)
			{

				//Counters for sampling points
				tnum++;
				//Step subroutine 4.3.1

				snum++;
				// ComputeThermalLoading receives these stresses along with tempstr, which is what
				// ExtrapolateStress later reads.
				double[] xyzs = ComputeCartesianStressAtSamplingPoint(snum, nodes);

				//Step subroutine 4.3.2
				//thermal effects
				ComputeThermalLoading(tnum, temperature, tempstr, xyzs);
			}
		}
	}

			//Allocate memory for the extrapolated stresses
			stres = new double[NumberOfStressesPerNode, NumberOfNodes];
			//extrapolation to element nodes

			//Extrpolated values to noodes

			double b = -1.7320508075688772;
			// √3 is the reciprocal of the Gauss coordinate 1/√3, so in coordinates where the
			// sampling points sit at ±1 the element corners sit at ±√3; each call evaluates one
			// corner.
			double c = 1.7320508075688772;
			// The six-entry buffer is reused, so each result is copied into stres before the next
			// call overwrites it.
			stress = new double[6];
			ExtrapolateStress(b, c, b, tempstr, stress);

			// The first four calls fill corners 0, 2, 4, 6 with third coordinate b; the last four
			// fill 12, 14, 16, 18 with c.
			for (l = 0; l < 6; l++)
				stres[l, 0] = stress[l];

			ExtrapolateStress(b, b, b, tempstr, stress);
			for (m = 0; m < 6; m++)
				stres[m, 2] = stress[m];
			ExtrapolateStress(c, b, b, tempstr, stress);
			for (n = 0; n < 6; n++)
				stres[n, 4] = stress[n];
			ExtrapolateStress(c, c, b, tempstr, stress);
			for (o = 0; o < 6; o++)
				stres[o, 6] = stress[o];
			ExtrapolateStress(b, c, c, tempstr, stress);
			for (p = 0; p < 6; p++)
				stres[p, 12] = stress[p];
			ExtrapolateStress(b, b, c, tempstr, stress);
			for (q = 0; q < 6; q++)
				stres[q, 14] = stress[q];
			ExtrapolateStress(c, b, c, tempstr, stress);
			for (r = 0; r < 6; r++)
				stres[r, 16] = stress[r];
			ExtrapolateStress(c, c, c, tempstr, stress);
			
			for (int s = 0; s < 6; s++)
				stres[s, 18] = stress[s];

			for (int s = 0; s < 6; s++)
			{
				// Each mid-edge value is the mean of the two corners ending its edge, e.g. node 1
				// between 0 and 2, node 8 between 0 and 12.
				stres[s, 1] = (stres[s, 0] + stres[s, 2]) / 2.0;
				stres[s, 3] = (stres[s, 2] + stres[s, 4]) / 2.0;
				stres[s, 5] = (stres[s, 4] + stres[s, 6]) / 2.0;
				stres[s, 7] = (stres[s, 0] + stres[s, 6]) / 2.0;
				stres[s, 8] = (stres[s, 0] + stres[s, 12]) / 2.0;
				stres[s, 9] = (stres[s, 2] + stres[s, 14]) / 2.0;
				stres[s, 10] = (stres[s, 4] + stres[s, 16]) / 2.0;
				stres[s, 11] = (stres[s, 6] + stres[s, 18]) / 2.0;
				stres[s, 13] = (stres[s, 12] + stres[s, 14]) / 2.0;
				stres[s, 15] = (stres[s, 14] + stres[s, 16]) / 2.0;
				stres[s, 17] = (stres[s, 16] + stres[s, 18]) / 2.0;
				stres[s, 19] = (stres[s, 12] + stres[s, 18]) / 2.0;
			}

	//!Total up the stresses and count element at node.
			TotalUpTheStresses(stres, numberOfElementsPerNode, nodes);
		}


		#region CalcTemp

		/// <summary>
		/// Each connected node must be a Node, or the cast reading its Temperature throws
		/// InvalidCastException.
		/// </summary>
		public override void CalcTemp(int elemIndex, Point3D[] nodes)
		{
			int i, j, k, l;
			double[] N;
			double[] mNodesTemp = new double[NumberOfNodes];
			
			//** INITIALIZE NODE TEMPERATURE ARRAY **
	for (i = 0; i < NumberOfNodes; i++)
				mNodesTemp[i] = ((Node) nodes[Connection[i]]).Temperature;

			double[] xi;
			double[,] dNs, dNxyz, v;
			double det, jac;
			double[] wgt;
			GaussQuadrature(out xi, out wgt);
			N = new double[NumberOfNodes];
			dNs = new double[NumberOfNodes, NumberOfDimensions];
			v = new double[NumberOfGaussPoints, NumberOfDimensions];

			// tLoad and strin are reallocated on every call, discarding results of an earlier
			// call.
			tLoad = new double[TotalDof];
			strin = new double[NumberOfGaussPoints, NumberOfStressesPerNode];
			l = 0;
			for (i = 0; i < 2; i++)
			{
				for (j = 0; j < 2; j++)
				{
					for (k = 0; k < 2; k++)
					{
						l++;
						double r = xi[i];
						double s = xi[j];
						double t = xi[k];

						ComputeShapeFunctions(r, s, t, N, dNs);


						// Filled by Jacob3 in the slot CalcStiffness passes Jacob in, then handed
						// to ComputeTemp together with N.
						dNxyz = new double[NumberOfNodes, NumberOfDimensions];

						Jacob3(l, elemIndex, nodes, N, dNs, out jac, v, dNxyz);
						det = jac;
						// det: Determinant of [J]  
						ComputeTemp(mNodesTemp, N, l, dNxyz, det);
					}
				}
			}
		}
#endregion
			#endregion

		public override void Draw(RenderContextBase renderContext, Vector3D singleNormal, Color singleColor, Point3D[] vertices, double ampFactor)
		{
			for (int i = 0; i < 6; i++)
			{
				// Only faces marked visible are drawn.
				if (elFaces[i].visible) DrawFace8(renderContext, singleColor, i, vertices, ampFactor);
			}
		}

		public override void Draw(RenderContextBase renderContext, Vector3D singleNormal, Point3D[] vertices, double ampFactor)
		{
			for (int i = 0; i < 6; i++)
			{
				if (elFaces[i].visible) DrawFace8(renderContext, i, vertices, ampFactor);
			}
		}

		public override void DrawWithSmoothColor(RenderContextBase renderContext, Vector3D singleNormal, Point3D[] vertices, double min, double max, double ampFactor, Color[] colorTable)
		{
			for (int i = 0; i < 6; i++)
			{
				// Smooth and sharp variants differ only in the boolean passed to DrawFace8 (false
				// here, true in DrawWithSharpColor); the Element variants call DrawFaceElement8.
				if (elFaces[i].visible) DrawFace8(renderContext, i, vertices, min, max, ampFactor, false, colorTable);
			}
		}

		public override void DrawWithSmoothColorElement(RenderContextBase renderContext, Vector3D singleNormal, Point3D[] vertices, double min, double max, double ampFactor, Color[] colorTable)
		{
			for (int i = 0; i < 6; i++)
			{
				if (elFaces[i].visible) DrawFaceElement8(renderContext, i, vertices, min, max, ampFactor, false, colorTable);
			}
		}

		public override void DrawWithSharpColor(RenderContextBase renderContext, Vector3D singleNormal, Point3D[] vertices, double min, double max, double ampFactor, Color[] colorTable)
		{
			for (int i = 0; i < 6; i++)
			{
				if (elFaces[i].visible) DrawFace8(renderContext, i, vertices, min, max, ampFactor, true, colorTable);
			}
		}

		public override void DrawWithSharpColorElement(RenderContextBase renderContext, Vector3D singleNormal, Point3D[] vertices, double min, double max, double ampFactor, Color[] colorTable)
		{
			for (int i = 0; i < 6; i++)
			{
				if (elFaces[i].visible) DrawFaceElement8(renderContext, i, vertices, min, max, ampFactor, true, colorTable);
			}
		}

		/// <summary>
		/// Returns an empty array when no face is visible; centroids is passed through to GetFace8
		/// for each visible face.
		/// </summary>
		public override IndexTriangle[] GetTriangles(int elIndex, Point3D[] vertices, double ampFactor, List<Point3D> centroids)
		{
			var triangles = new List<IndexTriangle>();

			for (int i = 0; i < 6; i++)
			{
				if (elFaces[i].visible) triangles.AddRange(GetFace8(elIndex, i, vertices, ampFactor, centroids));
			}

			return triangles.ToArray();
		}

		public override void SetPressure(int faceIndex, Vector3D pressure, Point3D[] nodes)
		{
			int i, j;
			double[] tempLoad;
			double tempPressure = pressure.Length; 
			Vector3D auxPressure;
			int l;
			double[] diffLoad;
			
			// A magnitude at or below 1e-12 returns at once, leaving distLoad unchanged and
			// skipping base.SetPressure.
			if (tempPressure > 1e-12)
			{
				auxPressure = (Vector3D)pressure.Clone();
				auxPressure.Normalize();
			}
			else
			{
				return;
			}
			
			// The load is first built along +z with the full magnitude, then turned toward
			// auxPressure by RotateFaceLoad.
			Vector3D dirPress = new Vector3D(0.0, 0.0, tempPressure);
			tempLoad = null;
			
			// The snapshot lets only this call's addition be rotated, so loads from earlier faces
			// keep their orientation; e.g. an entry of 5 before and 8 after gives a difference of
			// 3, which is rotated and then added back to 5.
			if (distLoad != null)
			{
				tempLoad = (double[])distLoad.Clone();
			}
			
			ApplyFaceLoad(nodes, dirPress, faceIndex);
			if (tempLoad != null)
			{
				l = distLoad.Length;
				diffLoad = new double[l];
				
				for (i = 0; i < l; i++)
				{
					diffLoad[i] = distLoad[i] - tempLoad[i];
				}
				
				Element3D.RotateFaceLoad(diffLoad, auxPressure, elFaces[faceIndex].indices);
				
				for (j = 0; j < l; j++)
				{
					distLoad[j] = tempLoad[j] + diffLoad[j];
				}
			}
			else
			{
				// Here distLoad was just created by ApplyFaceLoad and holds only this face's load,
				// so rotating all of it equals rotating the difference.
				Element3D.RotateFaceLoad(distLoad, auxPressure, elFaces[faceIndex].indices);
			}
			
			base.SetPressure(faceIndex, pressure, nodes);
			return;
		}

		public override void SetPressure(int faceIndex, double pressure, Point3D[] nodes)
		{
			// The scalar form loads along −z and applies no rotation.
			Vector3D dirPress = new Vector3D(0.0, 0.0, -pressure);
			ApplyFaceLoad(nodes, dirPress, faceIndex);
			base.SetPressure(faceIndex, pressure, nodes);
		}
		
		internal void ApplyFaceLoad(Point3D[] nodes, Vector3D dirPress, int faceIndex)
		{
			int i, j;
			double[,] presDirRep = new double[elFaces[faceIndex].indices.Length, NumberOfDimensions];
			// Every node of the face gets the same load vector.
			for (j = 0; j < presDirRep.GetLength(0); j++)
			{
				presDirRep[j, 0] = dirPress.X;
				presDirRep[j, 1] = dirPress.Y;
				presDirRep[j, 2] = dirPress.Z;
			}
			
			// distLoad is created lazily and then accumulated across calls.
			if (distLoad == null)
			{
				distLoad = new double[TotalDof];
			}
			
			int ii;
			double[] x1;
			// x1 holds node i's coordinates at 3i, 3i + 1, 3i + 2, 60 values in all.
			int numNodesPerElem = NumberOfNodes * NumberOfDimensions;
			x1 = new double[numNodesPerElem];
			int pp, q;
			for (i = 0; i < NumberOfNodes; i++)
			{
				q = Connection[i];
				x1[i * NumberOfDimensions] = ((Point2D) nodes[q]).X;
				x1[i * NumberOfDimensions + 1] = ((Point2D) nodes[q]).Y;
				x1[i * NumberOfDimensions + 2] = ((Point3D) nodes[q]).Z;
			}
			
			int[] pier = new int[8];
			for (ii = 0; ii < 8; ii++)
			{
				pier[ii] = elFaces[faceIndex].indices[ii];
			}
			// Two-point Gauss coordinates ±1/√3 give four (aa, bb) points on the face; at each,
			// jis produces wg and surinc, and jit takes them with x1, the per-node load and the
			// face's node list.
			double[] tp = new double[2]{-0.577350269189626, 0.577350269189626};
			for (pp = 0; pp < 2; pp++)
			{
				for (q = 0; q < 2; q++)
				{
					double aa = tp[pp];
					double bb = tp[q];
					double[] wg, surinc;
					jis(aa, bb, out wg, out surinc);
					jit(wg, x1, surinc, presDirRep, pier);
				}
			}
		}
		
		public override void Refine(int divsNum1, int divsNum3, int divsNum2, Entities.FemMesh fm)
		{
			int nel, count2, count3, i, j, k;
			
			var newPoints = new List<Point3D>();
			newPoints.AddRange(fm.Vertices);
			
			// The four vertical edges join bottom corners 0, 2, 4, 6 to top corners 12, 14, 16,
			// 18; mid-edge nodes are not used.
			Segment3D seg1 = new Segment3D(fm.Vertices[Connection[0]], fm.Vertices[Connection[12]]);
			Segment3D seg2 = new Segment3D(fm.Vertices[Connection[2]], fm.Vertices[Connection[14]]);
			Segment3D seg3 = new Segment3D(fm.Vertices[Connection[4]], fm.Vertices[Connection[16]]);
			Segment3D seg4 = new Segment3D(fm.Vertices[Connection[6]], fm.Vertices[Connection[18]]);
			
			List<Point3D> points = null;
			
			// Builds divsNum3 + 1 layers; each layer is a grid of (divsNum1 + 1) × (divsNum2 + 1)
			// points appended by AddNodes.
			for (i = 0; i <= divsNum3; i++) 
			{
				points = new List<Point3D>(4);
				
				Point3D pt1 = seg1.PointAt((double)i / divsNum3);
				Point3D pt2 = seg2.PointAt((double)i / divsNum3);
				Point3D pt3 = seg3.PointAt((double)i / divsNum3);
				Point3D pt4 = seg4.PointAt((double)i / divsNum3);
				
				points.Add((Point3D)new Node(pt1.X, pt1.Y, pt1.Z));
				points.Add((Point3D)new Node(pt2.X, pt2.Y, pt2.Z));
				points.Add((Point3D)new Node(pt3.X, pt3.Y, pt3.Z));
				points.Add((Point3D)new Node(pt4.X, pt4.Y, pt4.Z));
				
				AddNodes(divsNum1, divsNum2, newPoints, points);
			}
			
			var elements = new List<Element>();
			// Existing elements and vertices are kept, and the new ones are appended after them.
			elements.AddRange(fm.elements);
			
			// nel is the index of the first new point.
			nel = fm.Vertices.Length;
			count2 = divsNum1 + 1;
			count3 = (divsNum1 + 1) * (divsNum2 + 1);
			for (k = 0; k < divsNum3; k++)//numElements3
			{
				for (j = 0; j < divsNum2; j++)//numElements2
				{
					for (i = 0; i < divsNum1; i++)//numElements1
					{
						// With divsNum1 = divsNum2 = 2, count2 = 3 and count3 = 9, so element (0,
						// 0, 0) has bottom corners nel + 0, nel + 1, nel + 4, nel + 3 and top
						// corners nel + 9, nel + 10, nel + 13, nel + 12.
						Hexa20 hexa = Hexa8.jjb(new List<int>() { nel + (count2 * j + i) + k * count3, nel + (count2 * j + i + 1) + k * count3, nel + (count2 * (j + 1) + i + 1) + k * count3, nel + (count2 * (j + 1) + i) + k * count3, nel + (count2 * j + i) + (k + 1) * count3, nel + (count2 * j + i + 1) + (k + 1) * count3, nel + (count2 * (j + 1) + i + 1) + (k + 1) * count3, nel + (count2 * (j + 1) + i) + (k + 1) * count3 }.ToArray(), newPoints, Material);
						elements.Add(hexa);
					}
				}
			}
			// The mesh arrays are replaced only after all elements have been built.
			fm.Vertices = newPoints.ToArray();
			fm.Elements = elements.ToArray();
		}
		
		private void AddNodes(int divsNum1, int divsNum2, List<Point3D> newPoints, List<Point3D> points)
		{
			// Each row holds a point on edge points[0]→points[3], divsNum1 − 1 interior points and
			// a point on edge points[1]→points[2], so divsNum1 + 1 points; e.g. divsNum1 = 2,
			// divsNum2 = 1 appends 6 points.
			for (int i = 0; i <= divsNum2; i++)
			{
				Segment3D segment1 = new Segment3D(points[0], points[3]);
				Point3D segment1Point = segment1.PointAt((double)i / divsNum2);
				newPoints.Add((Point3D)new Node(segment1Point.X, segment1Point.Y, segment1Point.Z));
				Segment3D segment2 = new Segment3D(points[1], points[2]);
				Point3D segment2Point = segment2.PointAt((double)i / divsNum2);
				for (int j = 1; j < divsNum1; j++)
				{
					Segment3D segment3 = new Segment3D(segment1Point, segment2Point);
					Point3D p = segment3.PointAt((double)j / divsNum1);
					newPoints.Add((Point3D)new Node(p.X, p.Y, p.Z));
				}
				newPoints.Add((Point3D)new Node(segment2Point.X, segment2Point.Y, segment2Point.Z));
			}
		}
		
		public override Mesh SliceElementWithPlane(bool useTexture, Plane clippingPlane, Point3D[] vertices, Size3D size, Legend legend)
		{
			// Slices an eight-node brick made from the corners only, so mid-edge nodes do not
			// affect the cut.
			return new Hexa8(new int[] { Connection[0], Connection[2], Connection[4], Connection[6], Connection[12], Connection[14], Connection[16], Connection[18] }, Material).SliceElementWithPlane(useTexture, clippingPlane, vertices, size, legend);
		}
	}
}
