/*
 * Models a 15-node quadratic wedge element for finite-element analysis. Positions 0-5 form the
 * bottom triangle ring (corners at 0, 2 and 4), 6-8 sit on the vertical edges, and 9-14 form the
 * top ring. The stiffness, stress and temperature passes share one six-point rule: the three
 * triangle edge midpoints at each of two Gauss levels in z. Each pass evaluates the shape
 * functions here and hands each point to inherited routines such as Jacob3 and
 * StiffnessComputation. Face loads accumulate into the inherited distLoad array. Drawing,
 * triangulation, refinement and slicing work through the five faces built in the constructor or
 * through linear six-node wedges.
 */
using devDept.Geometry;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using devDept.Graphics;
using devDept.Velsadex.Entities;

namespace devDept.Velsadex.Fem
{
	/// <summary>
	/// Defines a pentahedron mesh element (15 nodes).
	/// </summary>
	[Serializable]
	public class Penta15 : Element3D
	{

		#region Constructors

		/// <summary>
		/// Creates a mesh element with the nodes passed as parameters.
		/// </summary>
		public Penta15(int nodeIndex1, int nodeIndex2, int nodeIndex3, int nodeIndex4, int nodeIndex5, int nodeIndex6, int nodeIndex7, int nodeIndex8, int nodeIndex9, int nodeIndex10, int nodeIndex11, int nodeIndex12, int nodeIndex13, int nodeIndex14, int nodeIndex15, Material mat)
			: this(new int[] { nodeIndex1, nodeIndex2, nodeIndex3, nodeIndex4, nodeIndex5, nodeIndex6, nodeIndex7, nodeIndex8, nodeIndex9, nodeIndex10, nodeIndex11, nodeIndex12, nodeIndex13, nodeIndex14, nodeIndex15 }, mat)
		{
		}

		/// <summary>
		/// Creates a mesh element with the nodes indices passed in the enumerable object.
		/// </summary>
		public Penta15(IEnumerable<int> nodeIndices, Material mat)
			: base(15, mat)
		{
			// Six sampling points, the three triangle edge midpoints at each of the two Gauss
			// levels in z, matching the loops in CalcStiffness, CalcStress and CalcTemp.
			NumberOfGaussPoints = 6;

			this.Connection = new int[this.NumberOfNodes];
			// Connection takes its length from nodeIndices, and every method indexes local
			// positions 0 to 14. Callers must therefore pass exactly 15 indices in the order
			// bottom ring, vertical edges, top ring; the count is not checked here.
			Connection = nodeIndices.ToArray();

			// faces
			elFaces = new Face[5];
			// The bottom triangle is walked 0,5,4,3,2,1, the opposite sense to the top face's
			// 9..14, so the two end faces have opposite winding. Each triangular face alternates
			// corner and midedge nodes.
			elFaces[0] = new Face(new byte[] { 0, 5, 4, 3, 2, 1 });
			// Each side face lists eight nodes around its boundary: a bottom edge
			// corner-mid-corner, the vertical midnode above that corner, the top edge in reverse,
			// then the other vertical midnode. Faces 1 to 3 are the ones the drawing and pressure
			// code treat as 8-node quadrilaterals.
			elFaces[1] = new Face(new byte[] { 0, 1, 2, 7, 11, 10, 9, 6 });
			elFaces[2] = new Face(new byte[] { 2, 3, 4, 8, 13, 12, 11, 7 });
			elFaces[3] = new Face(new byte[] { 4, 5, 0, 6, 9, 14, 13, 8 });
			// The top triangle runs corner 9, midedge 10, corner 11, midedge 12, corner 13,
			// midedge 14.
			elFaces[4] = new Face(new byte[] { 9, 10, 11, 12, 13, 14 });
		}

		/// <summary>
		/// Copy constructor.
		/// </summary>
		/// <param name="another">Penta15 element to be copied.</param>
		protected Penta15(Penta15 another) : base(another)
		{
		}

		#endregion Constructors

		#region Methods

		/// <summary>
		/// Returns a new Penta15 built by the protected copy constructor, which only forwards to
		/// the base copy constructor.
		/// </summary>
		public override object Clone()
		{
			return new Penta15(this);
		}

		/// <summary>
		/// Calculates the elements stiffness.
		/// </summary>
		public override void CalcStiffness(Point3D[] nodes, int elemIndex)
		{
			// gIndex is the 1-based Gauss point index (1 to 6) passed to Jacob3 and
			// StiffnessComputation.
			int gIndex = 0;

			// K and StressMatrix are replaced with fresh zeroed arrays on every call.
			K = new double[this.TotalDof, this.TotalDof];
			StressMatrix = new double[NumberOfGaussPoints, this.TotalDof, NumberOfStressesPerNode];

			double[] N;
			double[,] Jt, J, xyz;
			double wx, detJ;

			// Gauss Points
			double[] wGp;
			double[] zGp;
			GaussQuadrature(out wGp, out zGp);

			double a, b, c, z;

			N = new double[this.NumberOfNodes];
			Jt = new double[this.NumberOfNodes, this.NumberOfDimensions];
			J = new double[this.NumberOfGaussPoints, this.NumberOfDimensions];

			// values
			a = 0;
			b = 0;
			c = 0;
			z = 0;

			// stiffness matrix
			for (int i = 1; i <= 6; i++)
			{
				gIndex = i;

				// Points 1-3 lie at z = -1/√3 and points 4-6 at z = +1/√3. At each level the
				// (a,b,c) triples are the midpoints of edges a-b, b-c and a-c. CalcStress reads
				// the Gauss columns in exactly this order when it extrapolates, so keep the two in
				// step.
				switch (i)
				{
					case 1:
						a = .5;
						b = .5;
						c = 0;
						z = -0.577350269189626;
						break;

					case 2:
						a = 0;
						b = .5;
						c = .5;
						z = -0.577350269189626;
						break;

					case 3:
						a = .5;
						b = 0;
						c = .5;
						z = -0.577350269189626;
						break;

					case 4:
						a = .5;
						b = .5;
						c = 0;
						z = 0.577350269189626;
						break;

					case 5:
						a = 0;
						b = .5;
						c = .5;
						z = 0.577350269189626;
						break;

					case 6:
						a = .5;
						b = 0;
						c = .5;
						z = 0.577350269189626;
						break;
				}
				// Fills N and Jt for this point; Jt receives derivatives with respect to a, b and
				// z after c has been eliminated.
				ComputeShapeFunctions(a, b, c, z, N, Jt);

				// A fresh xyz array per point, filled by Jacob3 and then handed to
				// StiffnessComputation for the same point.
				xyz = new double[this.NumberOfNodes, this.NumberOfDimensions];
				Jacob3(gIndex, elemIndex, nodes, N, Jt, out detJ, J, xyz);

				// The weight is detJ times the triangle-rule weight 1/3 times the reference
				// triangle area 1/2; the Gauss weight in z is 1. For a constant detJ = 6 each
				// point gets wx = 1, and the six sum to 6, which is detJ times the reference
				// volume 1 (area 1/2 × height 2).
				wx = detJ * (1.0 / 3.0) / 2.0;

				StiffnessComputation(gIndex, xyz, wx);
			}

			// Runs once, after all six per-point contributions have been passed in.
			StiffnessComputation(nodes);
		}

		/// <summary>
		/// Evaluates the 15 quadratic wedge shape functions at area coordinates (a,b,c) and height
		/// z in [-1,1]. N is filled in place. Every row of dN is overwritten, so callers can reuse
		/// the same arrays from point to point.
		/// </summary>
		private void ComputeShapeFunctions(double a, double b, double c, double z, double[] N, double[,] dN)
		{
			// Columns 0-2 hold partial derivatives with respect to a, b and c taken as
			// independent, and column 3 holds the derivative with respect to z. Entries not set
			// stay zero because each function depends on only some coordinates.
			double[,] derivatives = new double[15, 4];

			/////////////////////////////////////////////////////////
			// Shape functions
			/////////////////////////////////////////////////////////

			// vertex nodes
			N[0] = .5 * a * (2 * a - 1) * (1 - z) - .5 * a * (1 - z * z);
			// Corner rows, like N[0] above, are the quadratic triangle corner term scaled by
			// (1∓z), minus a term that vanishes at z = ±1. Check: at a = 1, z = -1, N[0] =
			// .5·1·1·2 − 0 = 1, while N[9] gives 0 there.
			N[2] = .5 * b * (2 * b - 1) * (1 - z) - .5 * b * (1 - z * z);
			N[4] = .5 * c * (2 * c - 1) * (1 - z) - .5 * c * (1 - z * z);
			N[9] = .5 * a * (2 * a - 1) * (1 + z) - .5 * a * (1 - z * z);
			N[11] = .5 * b * (2 * b - 1) * (1 + z) - .5 * b * (1 - z * z);
			N[13] = .5 * c * (2 * c - 1) * (1 + z) - .5 * c * (1 - z * z);

			// midedge nodes
			N[1] = 2 * a * b * (1 - z);
			// Bottom midedges (1,3,5) carry (1-z) and top midedges (10,12,14) carry (1+z). At
			// Gauss point 1 (a = b = .5, z = -1/√3), N[1] = 2·.5·.5·1.577 ≈ 0.789.
			N[3] = 2 * b * c * (1 - z);
			N[5] = 2 * a * c * (1 - z);
			N[10] = 2 * a * b * (1 + z);
			N[12] = 2 * b * c * (1 + z);
			N[14] = 2 * a * c * (1 + z);

			// middle  midedge nodes
			N[6] = a * (1 - z * z);
			// The vertical-edge nodes 6,7,8 are linear in one area coordinate and quadratic in z,
			// and they peak at z = 0.
			N[7] = b * (1 - z * z);
			N[8] = c * (1 - z * z);

			/////////////////////////////////////////////////////////
			// Derivatives with respect to a, b and c
			/////////////////////////////////////////////////////////

			// vertex nodes
			derivatives[0, 0] = .5 * (2 * a - 1) * (1 - z) + a * (1 - z) - .5 * (1 - z * z);
			// Product-rule derivatives of the corner functions, as in row 0 above: d/da of N[0] is
			// .5(2a-1)(1-z) + a(1-z) - .5(1-z²).
			derivatives[2, 1] = .5 * (2 * b - 1) * (1 - z) + b * (1 - z) - .5 * (1 - z * z);
			derivatives[4, 2] = .5 * (2 * c - 1) * (1 - z) + c * (1 - z) - .5 * (1 - z * z);
			derivatives[9, 0] = .5 * (2 * a - 1) * (1 + z) + a * (1 + z) - .5 * (1 - z * z);
			derivatives[11, 1] = .5 * (2 * b - 1) * (1 + z) + b * (1 + z) - .5 * (1 - z * z);
			derivatives[13, 2] = .5 * (2 * c - 1) * (1 + z) + c * (1 + z) - .5 * (1 - z * z);

			// midedge nodes
			derivatives[1, 0] = 2 * b * (1 - z);
			// A midedge function depends on two area coordinates, so it fills two columns, each
			// equal to the partner coordinate times the z factor.
			derivatives[1, 1] = 2 * a * (1 - z);
			derivatives[3, 1] = 2 * c * (1 - z);
			derivatives[3, 2] = 2 * b * (1 - z);
			derivatives[5, 0] = 2 * c * (1 - z);
			derivatives[5, 2] = 2 * a * (1 - z);

			derivatives[10, 0] = 2 * b * (1 + z);
			derivatives[10, 1] = 2 * a * (1 + z);
			derivatives[12, 1] = 2 * c * (1 + z);
			derivatives[12, 2] = 2 * b * (1 + z);
			derivatives[14, 0] = 2 * c * (1 + z);
			derivatives[14, 2] = 2 * a * (1 + z);

			// middle  midedge nodes
			derivatives[6, 0] = 1 - z * z;
			derivatives[7, 1] = 1 - z * z;
			derivatives[8, 2] = 1 - z * z;

			/////////////////////////////////////////////////////////
			// Derivatives with respect to z
			/////////////////////////////////////////////////////////

			// vertex nodes
			derivatives[0, 3] = -.5 * a * (2 * a - 1) + a * z;
			// The z derivatives flip sign between bottom and top rows, and the a·z, b·z, c·z terms
			// come from the -(1-z²) part.
			derivatives[2, 3] = -.5 * b * (2 * b - 1) + b * z;
			derivatives[4, 3] = -.5 * c * (2 * c - 1) + c * z;
			derivatives[9, 3] = .5 * a * (2 * a - 1) + a * z;
			derivatives[11, 3] = .5 * b * (2 * b - 1) + b * z;
			derivatives[13, 3] = .5 * c * (2 * c - 1) + c * z;

			// midedge nodes
			derivatives[1, 3] = -(2 * a * b);
			derivatives[3, 3] = -(2 * b * c);
			derivatives[5, 3] = -(2 * a * c);
			derivatives[10, 3] = 2 * a * b;
			derivatives[12, 3] = 2 * b * c;
			derivatives[14, 3] = 2 * a * c;

			// middle  midedge nodes
			derivatives[6, 3] = -2 * a * z;
			derivatives[7, 3] = -2 * b * z;
			derivatives[8, 3] = -2 * c * z;

			/////////////////////////////////////////////////////////
			// Transformation matrix
			/////////////////////////////////////////////////////////
			for (int ii = 0; ii < 15; ii++)
			{
				// Eliminates c = 1 - a - b by the chain rule, giving ∂/∂a − ∂/∂c and ∂/∂b − ∂/∂c.
				// For example, N[4] depends only on c, so its first two dN columns both equal
				// −∂N[4]/∂c.
				dN[ii, 0] = derivatives[ii, 0] - derivatives[ii, 2];
				dN[ii, 1] = derivatives[ii, 1] - derivatives[ii, 2];
				dN[ii, 2] = derivatives[ii, 3];
			}
		}

		/// <summary>
		/// Calculates the elements stress.
		/// </summary>
		public override void CalcStress(Point3D[] nodes, int elemIndex, int[] numberOfElementsPerNode, bool temperature)
		{
			double[,] toNodeStressesAveraged;

			// Rows are stress components. The extrapolation below reads columns 0 to 5 as Gauss
			// points 1 to 6.
			var gaussStress = new double[this.NumberOfStressesPerNode, this.NumberOfNodes];

			int gIndex = 0;
			int sIndex = 0;

			// stress calculation
			for (int j = 1; j <= 6; j++)
			{
				// sIndex and gIndex advance together from 1 to 6; ComputeThermalLoading gets
				// sIndex, the shared gaussStress table and this point's Cartesian stress.
				sIndex++;
				gIndex++;

				var cartStress = ComputeCartesianStressAtSamplingPoint(gIndex, nodes);
				ComputeThermalLoading(sIndex, temperature, gaussStress, cartStress);
			}

			// mapping back to the nodes from the six Gauss Points
			toNodeStressesAveraged = new double[this.NumberOfStressesPerNode, this.NumberOfNodes];
			// Extrapolates the first six stress components from the Gauss points to all 15 nodes.
			// Each midedge uses the straight line through its two Gauss points at ±1/√3, evaluated
			// at z = ∓1: mean ∓ (√3/2)·(upper − lower). Order matters: midedges first, corners
			// from them, vertical-edge nodes last.
			for (int sj = 0; sj < 6; sj++)
			{
				// bottom and top midedge nodes
				toNodeStressesAveraged[sj, 1] = -0.8660254037844384 * (gaussStress[sj, 3] - gaussStress[sj, 0]) + ((gaussStress[sj, 0] + gaussStress[sj, 3]) / 2.0);
				toNodeStressesAveraged[sj, 3] = -0.8660254037844384 * (gaussStress[sj, 4] - gaussStress[sj, 1]) + ((gaussStress[sj, 1] + gaussStress[sj, 4]) / 2.0);
				toNodeStressesAveraged[sj, 5] = -0.8660254037844384 * (gaussStress[sj, 5] - gaussStress[sj, 2]) + ((gaussStress[sj, 2] + gaussStress[sj, 5]) / 2.0);
				// The top midedges use the same line with +√3/2. Example: with lower value 10 and
				// upper value 20, node 1 gets −0.866·10 + 15 ≈ 6.34 and node 10 gets ≈ 23.66.
				toNodeStressesAveraged[sj, 10] = +0.8660254037844384 * (gaussStress[sj, 3] - gaussStress[sj, 0]) + ((gaussStress[sj, 0] + gaussStress[sj, 3]) / 2.0);
				toNodeStressesAveraged[sj, 12] = +0.8660254037844384 * (gaussStress[sj, 4] - gaussStress[sj, 1]) + ((gaussStress[sj, 1] + gaussStress[sj, 4]) / 2.0);
				toNodeStressesAveraged[sj, 14] = +0.8660254037844384 * (gaussStress[sj, 5] - gaussStress[sj, 2]) + ((gaussStress[sj, 2] + gaussStress[sj, 5]) / 2.0);

				// vertex nodes
				toNodeStressesAveraged[sj, 0] = toNodeStressesAveraged[sj, 5] + toNodeStressesAveraged[sj, 1] - toNodeStressesAveraged[sj, 3];
				// These corner lines, starting with node 0 above, fit a linear field f = αa + βb +
				// γc through the three midedge values, so a corner equals the sum of its two
				// adjacent midedges minus the opposite one. Midedge values 4, 6 and 8 at nodes 1,
				// 3 and 5 give node 0 = 8 + 4 − 6 = 6.
				toNodeStressesAveraged[sj, 2] = toNodeStressesAveraged[sj, 1] + toNodeStressesAveraged[sj, 3] - toNodeStressesAveraged[sj, 5];
				toNodeStressesAveraged[sj, 4] = toNodeStressesAveraged[sj, 3] + toNodeStressesAveraged[sj, 5] - toNodeStressesAveraged[sj, 1];
				toNodeStressesAveraged[sj, 9] = toNodeStressesAveraged[sj, 14] + toNodeStressesAveraged[sj, 10] - toNodeStressesAveraged[sj, 12];
				toNodeStressesAveraged[sj, 11] = toNodeStressesAveraged[sj, 10] + toNodeStressesAveraged[sj, 12] - toNodeStressesAveraged[sj, 14];
				toNodeStressesAveraged[sj, 13] = toNodeStressesAveraged[sj, 12] + toNodeStressesAveraged[sj, 14] - toNodeStressesAveraged[sj, 10];

				// middle  midedge nodes
				toNodeStressesAveraged[sj, 6] = (toNodeStressesAveraged[sj, 0] + toNodeStressesAveraged[sj, 9]) / 2;
				// The vertical-edge nodes, with node 6 just above, average their bottom and top
				// corners, so the corners must already be computed.
				toNodeStressesAveraged[sj, 7] = (toNodeStressesAveraged[sj, 2] + toNodeStressesAveraged[sj, 11]) / 2;
				toNodeStressesAveraged[sj, 8] = (toNodeStressesAveraged[sj, 4] + toNodeStressesAveraged[sj, 13]) / 2;
			}

			// Passes the extrapolated nodal values on, together with the per-node element counts.
			TotalUpTheStresses(toNodeStressesAveraged, numberOfElementsPerNode, nodes);
		}

		/// <summary>
		/// Calculates the elements temperatures.
		/// </summary>
		public override void CalcTemp(int elemIndex, Point3D[] nodes)
		{
			int gIndex = 0;

			// Gathers nodal temperatures in local node order. The cast requires the nodes array to
			// hold Node instances; any other Point3D throws InvalidCastException.
			double[] nodalTemp = new double[NumberOfNodes];
			for (int i = 0; i < NumberOfNodes; i++)
			{
				nodalTemp[i] = ((Node)nodes[Connection[i]]).Temperature;
			}

			double[] N;
			double[,] Jt;
			double[,] J;
			double[,] xyz;
			double wx;
			double detJ;

			double[] wGp;
			double[] zGp;
			GaussQuadrature(out wGp, out zGp);

			double a, b, c, z;

			N = new double[this.NumberOfNodes];
			Jt = new double[this.NumberOfNodes, this.NumberOfDimensions];
			J = new double[this.NumberOfGaussPoints, this.NumberOfDimensions];
			// tLoad and strin are replaced with fresh zeroed arrays on every call.
			tLoad = new double[this.TotalDof];
			strin = new double[this.NumberOfGaussPoints, this.NumberOfStressesPerNode];

			// values
			a = 0;
			b = 0;
			c = 0;
			z = 0;

			// Same six points and weights as CalcStiffness; the two switches must change together.
			for (int i = 1; i <= 6; i++)
			{
				gIndex = i;

				switch (i)
				{
					case 1:
						a = .5;
						b = .5;
						c = 0;
						z = -0.577350269189626;
						break;

					case 2:
						a = 0;
						b = .5;
						c = .5;
						z = -0.577350269189626;
						break;

					case 3:
						a = .5;
						b = 0;
						c = .5;
						z = -0.577350269189626;
						break;

					case 4:
						a = .5;
						b = .5;
						c = 0;
						z = 0.577350269189626;
						break;

					case 5:
						a = 0;
						b = .5;
						c = .5;
						z = 0.577350269189626;
						break;

					case 6:
						a = .5;
						b = 0;
						c = .5;
						z = 0.577350269189626;
						break;
				}

				ComputeShapeFunctions(a, b, c, z, N, Jt);
				xyz = new double[this.NumberOfNodes, this.NumberOfDimensions];
				Jacob3(gIndex, elemIndex, nodes, N, Jt, out detJ, J, xyz);
				wx = detJ * (1.0 / 3.0) / 2.0;
				// ComputeTemp receives the nodal temperatures, this point's shape values, its
				// 1-based index, xyz and the weight.
				ComputeTemp(nodalTemp, N, gIndex, xyz, wx);
			}
		}

		/// <summary>
		/// Draws the current entity.
		/// </summary>
		public override void Draw(RenderContextBase context, Vector3D singleNormal, Color singleColor, Point3D[] vertices, double ampFactor)
		{
			// Faces 0 and 4 are the 6-node triangles and faces 1 to 3 are the 8-node
			// quadrilaterals. Only faces flagged visible are drawn, and the other Draw methods
			// follow the same pattern.
			if (elFaces[0].visible) DrawFace6(context, singleColor, 0, vertices, ampFactor);

			for (int j = 1; j < 4; j++)
			{
				if (elFaces[j].visible) DrawFace8(context, singleColor, j, vertices, ampFactor);
			}

			if (elFaces[4].visible) DrawFace6(context, singleColor, 4, vertices, ampFactor);
		}

		/// <summary>
		/// Draws the current entity.
		/// </summary>
		public override void Draw(RenderContextBase context, Vector3D singleNormal, Point3D[] vertices, double ampFactor)
		{
			if (elFaces[0].visible) DrawFace6(context, 0, vertices, ampFactor);

			for (int j = 1; j < 4; j++)
			{
				if (elFaces[j].visible) DrawFace8(context, j, vertices, ampFactor);
			}

			if (elFaces[4].visible) DrawFace6(context, 4, vertices, ampFactor);
		}

		/// <summary>
		/// Draws the current entity.
		/// </summary>
		public override void DrawWithSmoothColor(RenderContextBase context, Vector3D singleNormal, Point3D[] vertices, double min, double max, double ampFactor, Color[] colorTable)
		{
			// The false argument selects smooth colouring; DrawWithSharpColor makes the same calls
			// with true.
			if (elFaces[0].visible) DrawFace6(context, 0, vertices, min, max, ampFactor, false, colorTable);

			for (int j = 1; j < 4; j++)
			{
				if (elFaces[j].visible) DrawFace8(context, j, vertices, min, max, ampFactor, false, colorTable);
			}

			if (elFaces[4].visible) DrawFace6(context, 4, vertices, min, max, ampFactor, false, colorTable);
		}

		/// <summary>
		/// Draws the current entity.
		/// </summary>
		public override void DrawWithSmoothColorElement(RenderContextBase context, Vector3D singleNormal, Point3D[] vertices, double min, double max, double ampFactor, Color[] colorTable)
		{
			// Same face split, but through the DrawFaceElement helpers.
			if (elFaces[0].visible) DrawFaceElement6(context, 0, vertices, min, max, ampFactor, false, colorTable);

			for (int j = 1; j < 4; j++)
			{
				if (elFaces[j].visible) DrawFaceElement8(context, j, vertices, min, max, ampFactor, false, colorTable);
			}

			if (elFaces[4].visible) DrawFaceElement6(context, 4, vertices, min, max, ampFactor, false, colorTable);
		}

		/// <summary>
		/// Draws the current entity.
		/// </summary>
		public override void DrawWithSharpColor(RenderContextBase context, Vector3D singleNormal, Point3D[] vertices, double min, double max, double ampFactor, Color[] colorTable)
		{
			// The true argument selects sharp colour bands.
			if (elFaces[0].visible) DrawFace6(context, 0, vertices, min, max, ampFactor, true, colorTable);

			for (int j = 1; j < 4; j++)
			{
				if (elFaces[j].visible) DrawFace8(context, j, vertices, min, max, ampFactor, true, colorTable);
			}

			if (elFaces[4].visible) DrawFace6(context, 4, vertices, min, max, ampFactor, true, colorTable);
		}

		/// <summary>
		/// Draws the current entity.
		/// </summary>
		public override void DrawWithSharpColorElement(RenderContextBase context, Vector3D singleNormal, Point3D[] vertices, double min, double max, double ampFactor, Color[] colorTable)
		{
			if (elFaces[0].visible) DrawFaceElement6(context, 0, vertices, min, max, ampFactor, true, colorTable);

			for (int j = 1; j < 4; j++)
			{
				if (elFaces[j].visible) DrawFaceElement8(context, j, vertices, min, max, ampFactor, true, colorTable);
			}

			if (elFaces[4].visible) DrawFaceElement6(context, 4, vertices, min, max, ampFactor, true, colorTable);
		}

		/// <summary>
		/// Gets an array of visible triangles for shaded display.
		/// </summary>
		public override IndexTriangle[] GetTriangles(int elIndex, Point3D[] vertices, double ampFactor, List<Point3D> centroids)
		{
			// Triangles are appended in face order 0 to 4, from GetFace6 or GetFace8, and each
			// call is given elIndex and the centroids list.
			var triangles = new List<IndexTriangle>();

			if (elFaces[0].visible) triangles.AddRange(GetFace6(elIndex, 0, vertices, ampFactor, centroids));

			for (int j = 1; j < 4; j++)
			{
				if (elFaces[j].visible) triangles.AddRange(GetFace8(elIndex, j, vertices, ampFactor, centroids));
			}

			if (elFaces[4].visible) triangles.AddRange(GetFace6(elIndex, 4, vertices, ampFactor, centroids));

			return triangles.ToArray();
		}

		/// <summary>
		/// Sets pressure distribution on the current element face.
		/// </summary>
		public override void SetPressure(int faceIndex, Vector3D pressure, Point3D[] nodes)
		{
			// A vector of length up to 1e-12 returns early, so nothing is accumulated and the base
			// SetPressure is not called.
			double mod = pressure.Length;
			Vector3D dir;
			if (mod > 1e-12)
			{
				dir = (Vector3D)pressure.Clone();
				dir.Normalize();
			}
			else return;

			// The face load is integrated with magnitude only, as a z component, and then rotated
			// into dir by RotateFaceLoad. The vector overload passes +mod, while the scalar overload below
			// passes -pressure.
			Vector3D pressureOneComp = new Vector3D(0, 0, mod);

			double[] backUpDistLoad = null;
			// A copy is kept, so after accumulation the difference computed below isolates the
			// newly added pressure block.
			if (distLoad != null)
			{
				backUpDistLoad = (double[])distLoad.Clone();
			}

			// When distLoad was null, AccumulateFacePressure allocates it, so it then holds only
			// this face's load and is rotated whole.
			AccumulateFacePressure(nodes, pressureOneComp, faceIndex);

			if (backUpDistLoad != null) // we are composing two successive pressure distributions
			{
				// Example: if one entry held 3 and this face adds 2, the block entry is 2. Only
				// that 2 is rotated, and the 3 is added back unchanged.
				int length = distLoad.Length;
				var distLoadPressureBlock = new double[length];
				for (int i = 0; i < length; i++)
				{
					distLoadPressureBlock[i] = distLoad[i] - backUpDistLoad[i];
				}

				Element3D.RotateFaceLoad(distLoadPressureBlock, dir, elFaces[faceIndex].indices);

				for (int i = 0; i < length; i++)
				{
					distLoad[i] = backUpDistLoad[i] + distLoadPressureBlock[i];
				}
			}
			else
				Element3D.RotateFaceLoad(distLoad, dir, elFaces[faceIndex].indices);

			// The base call receives the original vector, after distLoad has been updated.
			base.SetPressure(faceIndex, pressure, nodes);
		}

		/// <summary>
		/// Sets a uniform pressure on the current element face.
		/// </summary>
		public override void SetPressure(int faceIndex, double pressure, Point3D[] nodes)
		{
			// The scalar load is integrated directly as a z component of −pressure, with no
			// rotation step.
			Vector3D pressureOneComp = new Vector3D(0, 0, -pressure);
			AccumulateFacePressure(nodes, pressureOneComp, faceIndex);
			base.SetPressure(faceIndex, pressure, nodes);
		}

		/// <summary>
		/// Integrates a constant load over one face into distLoad. Every face node gets the same
		/// load vector in X, the element's node coordinates are flattened into xs, and the face's
		/// node list picks the rows used. Triangular faces use three edge-midpoint samples;
		/// quadrilateral faces use a 2×2 Gauss grid.
		/// </summary>
		internal void AccumulateFacePressure(Point3D[] nodes, Vector3D pressureOneComponentDir3, int indexFace)
		{
			double[,] X = new double[elFaces[indexFace].indices.Length, NumberOfDimensions];
			for (int i = 0; i < X.GetLength(0); i++)
			{
				X[i, 0] = pressureOneComponentDir3.X;
				X[i, 1] = pressureOneComponentDir3.Y;
				X[i, 2] = pressureOneComponentDir3.Z;
			}

			// distLoad is created with TotalDof entries only when absent and is otherwise added
			// to, so repeated calls accumulate.
			if (distLoad == null)
			{
				this.distLoad = new double[this.TotalDof];
			}

			// Coordinates are interleaved per node: for three dimensions node i sits at 3i, 3i+1
			// and 3i+2, so node 2's Y is xs[7].
			double[] xs = new double[NumberOfNodes * NumberOfDimensions];

			for (int i = 0; i < NumberOfNodes; i++)
			{
				int index = Connection[i];
				xs[i * NumberOfDimensions] = (nodes[index]).X;
				xs[i * NumberOfDimensions + 1] = (nodes[index]).Y;
				xs[i * NumberOfDimensions + 2] = nodes[index].Z;
			}

			bool triangularFace = false;
			int[] indices;
			// Only faces 0 and 4 have six nodes; copying six or eight entries matches the face
			// lengths set in the constructor.
			if (indexFace == 0 || indexFace == 4)
			{
				triangularFace = true;
				indices = new int[] { elFaces[indexFace].indices[0], elFaces[indexFace].indices[1], elFaces[indexFace].indices[2],
									elFaces[indexFace].indices[3], elFaces[indexFace].indices[4], elFaces[indexFace].indices[5] };
			}
			else
				indices = new int[] { elFaces[indexFace].indices[0], elFaces[indexFace].indices[1], elFaces[indexFace].indices[2], elFaces[indexFace].indices[3],
									elFaces[indexFace].indices[4], elFaces[indexFace].indices[5], elFaces[indexFace].indices[6], elFaces[indexFace].indices[7] };

			if (triangularFace)
			{
				// Three samples at the triangle edge midpoints, each with weight 1.0, are passed
				// to jis and jir.
				for (int k1 = 1; k1 <= 3; k1++)
				{
					double r;
					double s;
					double t;
					double wg;
					if (k1 == 1)
					{
						r = 0.5;
						s = 0.5;
						t = 0.0;
						wg = 1.0;
					}
					else if (k1 == 2)
					{
						r = 0.0;
						s = 0.5;
						t = 0.5;
						wg = 1.0;
					}
					else
					{
						r = 0.5;
						s = 0.0;
						t = 0.5;
						wg = 1.0;
					}

					double[] n;
					double[] jt;
					jis(r, s, t, out n, out jt);

					jir(n, xs, jt, X, indices, wg);
				}
			}
			else
			{
				// A 2×2 grid at ±1/√3 in r and s. These Gauss points have unit weight, so no
				// weight argument goes to jit.
				for (int k1 = 1; k1 <= 2; k1++)
				{
					for (int k2 = 0; k2 < 2; k2++)
					{
						var ttt = new double[] { -0.577350269189626, 0.577350269189626 };

						double r = ttt[(k1 - 1)];
						double s = ttt[k2];
						double[] n;
						double[] jt;
						jis(r, s, out n, out jt);

						jit(n, xs, jt, X, indices);
					}
				}
			}
		}

		/// <summary>
		/// Refines the current element into smaller elements added to the mesh.
		/// </summary>
		public override void Refine(int refinementLevel, int totalDof, int nodesPerElem, FemMesh fm)
		{
			// Works on copies: the vertex and element lists start from the mesh's arrays, grow
			// with new nodes and elements, and are written back to fm at the end.
			var vertices = new List<Point3D>();
			vertices.AddRange(fm.Vertices);

			var nodeConnections = new List<int>();
			// nodesPerElem sets the number of layers along the height; AddRefinedNodes builds
			// nodesPerElem + 1 rings of six indices.
			AddRefinedNodes(nodesPerElem, fm, nodeConnections, vertices);

			var newElements = new List<Element>();
			newElements.AddRange(fm.elements);
			// Each pass turns one layer into four linear wedges. With nodesPerElem = 2, the rings
			// sit at heights 0, 1/2 and 1, giving 8 Penta6 elements.
			for (int elIndex = 0; elIndex < nodesPerElem; ++elIndex)
			{
				CreateRefinedElements(nodeConnections, elIndex, 6, vertices, newElements);
			}

			fm.Vertices = vertices.ToArray();
			fm.Elements = newElements.ToArray();
		}

		/// <summary>
		/// Splits one layer into four Penta6 wedges. Ring positions 0-5 map to the bottom nodes 0-5
		/// (corners at 0, 2, 4; midedges at 1, 3, 5). Offsets 0-5 are the layer's lower ring and
		/// 6-11 its upper ring, so the stride argument must be 6.
		/// </summary>
		private void CreateRefinedElements(List<int> nodeConnections, int elemToRefineIndex, int totalDof, List<Point3D> vertices, List<Element> elements)
		{
			var tempIndices = new List<int>
			{
				nodeConnections[0 + elemToRefineIndex * totalDof],
				nodeConnections[1 + elemToRefineIndex * totalDof],
				nodeConnections[5 + elemToRefineIndex * totalDof],
				nodeConnections[6 + elemToRefineIndex * totalDof],
				nodeConnections[7 + elemToRefineIndex * totalDof],
				nodeConnections[11 + elemToRefineIndex * totalDof]
			};

			// Corner wedge at position 0: triangle 0-1-5 below and 6-7-11 above.
			var penta1 = Penta6.jju(tempIndices.ToArray(), vertices, Material);

			tempIndices.Clear();
			tempIndices.Add(nodeConnections[1 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[3 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[5 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[7 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[9 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[11 + elemToRefineIndex * totalDof]);
			// Central wedge on the three midedge positions 1, 3, 5; the other two wedges are the
			// corners at positions 2 and 4.
			var penta2 = Penta6.jju(tempIndices.ToArray(), vertices, Material);

			tempIndices.Clear();
			tempIndices.Add(nodeConnections[1 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[2 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[3 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[7 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[8 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[9 + elemToRefineIndex * totalDof]);
			var penta3 = Penta6.jju(tempIndices.ToArray(), vertices, Material);

			tempIndices.Clear();
			tempIndices.Add(nodeConnections[5 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[3 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[4 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[11 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[9 + elemToRefineIndex * totalDof]);
			tempIndices.Add(nodeConnections[10 + elemToRefineIndex * totalDof]);
			var penta4 = Penta6.jju(tempIndices.ToArray(), vertices, Material);

			// The four wedges are appended after the existing elements, in this order.
			elements.Add(penta1);
			elements.Add(penta2);
			elements.Add(penta3);
			elements.Add(penta4);
		}

		/// <summary>
		/// Builds the ring list: the bottom six (Connection 0-5), then refinementLevel − 1
		/// interpolated rings, then the top six (Connection 9-14), for 6 × (refinementLevel + 1)
		/// indices. Nodes 6-8 are not used; new points lie on straight segments.
		/// </summary>
		private void AddRefinedNodes(int refinementLevel, FemMesh fm, List<int> nodeConnections, List<Point3D> vertices)
		{
			// Each segment joins a bottom ring position with the top node above it, for example
			// midedge 1 with midedge 10.
			Segment3D s1 = new Segment3D(fm.Vertices[Connection[0]], fm.Vertices[Connection[9]]);
			Segment3D s2 = new Segment3D(fm.Vertices[Connection[1]], fm.Vertices[Connection[10]]);
			Segment3D s3 = new Segment3D(fm.Vertices[Connection[2]], fm.Vertices[Connection[11]]);
			Segment3D s4 = new Segment3D(fm.Vertices[Connection[3]], fm.Vertices[Connection[12]]);
			Segment3D s5 = new Segment3D(fm.Vertices[Connection[4]], fm.Vertices[Connection[13]]);
			Segment3D s6 = new Segment3D(fm.Vertices[Connection[5]], fm.Vertices[Connection[14]]);

			nodeConnections.Add(Connection[0]);
			nodeConnections.Add(Connection[1]);
			nodeConnections.Add(Connection[2]);
			nodeConnections.Add(Connection[3]);
			nodeConnections.Add(Connection[4]);
			nodeConnections.Add(Connection[5]);

			// For refinementLevel = 3 the new rings sit at parameters 1/3 and 2/3; a level of 1
			// adds none and leaves a single layer.
			for (int j = 1; j < refinementLevel; ++j)
			{
				Point3D newV1 = s1.PointAt((double)j / refinementLevel);
				Point3D newV2 = s2.PointAt((double)j / refinementLevel);
				Point3D newV3 = s3.PointAt((double)j / refinementLevel);
				Point3D newV4 = s4.PointAt((double)j / refinementLevel);
				Point3D newV5 = s5.PointAt((double)j / refinementLevel);
				Point3D newV6 = s6.PointAt((double)j / refinementLevel);

				// Each new point's index is recorded as vertices.Count before the Node is added,
				// so it matches its position in the list.
				nodeConnections.Add(vertices.Count);
				vertices.Add(new Node(newV1.X, newV1.Y, newV1.Z));
				nodeConnections.Add(vertices.Count);
				vertices.Add(new Node(newV2.X, newV2.Y, newV2.Z));
				nodeConnections.Add(vertices.Count);
				vertices.Add(new Node(newV3.X, newV3.Y, newV3.Z));
				nodeConnections.Add(vertices.Count);
				vertices.Add(new Node(newV4.X, newV4.Y, newV4.Z));
				nodeConnections.Add(vertices.Count);
				vertices.Add(new Node(newV5.X, newV5.Y, newV5.Z));
				nodeConnections.Add(vertices.Count);
				vertices.Add(new Node(newV6.X, newV6.Y, newV6.Z));
			}

			nodeConnections.Add(Connection[9]);
			nodeConnections.Add(Connection[10]);
			nodeConnections.Add(Connection[11]);
			nodeConnections.Add(Connection[12]);
			nodeConnections.Add(Connection[13]);
			nodeConnections.Add(Connection[14]);
		}

		/// <summary>
		/// Slices the current element with the specified plane.
		/// </summary>
		public override devDept.Velsadex.Entities.Mesh SliceElementWithPlane(bool useTexture, Plane clippingPlane, Point3D[] vertices, Size3D size, Legend legend)
		{
			// Slicing uses only the six corner nodes as a linear Penta6, so midside nodes and
			// curved edges do not shape the section.
			var prism = new Penta6(new[] { Connection[0], Connection[2], Connection[4], Connection[9], Connection[11], Connection[13] }, Material);
			return prism.SliceElementWithPlane(useTexture, clippingPlane, vertices, size, legend);
		}

		#endregion Methods
	}
}
