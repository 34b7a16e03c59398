/*
 * Assembles one row of a global finite element stiffness system from per-element stiffness
 * matrices. It then writes the row's upper-triangular part into sparse arrays, moving fixed
 * displacements to the right-hand side. Process sums every listed element's contribution into a
 * dense row buffer and keeps the sorted touched columns from the diagonal onward. Compress must
 * follow on the same object, reading that buffer and those columns to append values to A, column
 * numbers to J and corrections to b. Both steps null their working state afterwards, so each
 * equation can be processed only once.
 */
namespace devDept.Velsadex.Fem
{
	public class EquationFem : Geometry.Equation
	{
		/// <summary>
		/// Set by Process and read, then cleared, by Compress.
		/// </summary>
		private int[] columnIndices;
		
		/// <summary>
		/// Indices into mesh.elements whose stiffness is scanned for this row; it must hold at
		/// least one entry before Process and is set to null once the row is assembled.
		/// </summary>
		public System.Collections.Generic.LinkedList<int> elements;
		
		public EquationFem() {
			restrained = false;
			elements = new System.Collections.Generic.LinkedList<int>();
			coefficients = new System.Collections.Generic.List<Geometry.Coefficient>();
		}
	
		#region Methods
		
		public void Process(int rowIndex, double[] rowValues, Entities.FemMesh mesh, int numberOfDimensions, EquationFem[] equations, System.Collections.Generic.List<int> J, System.Collections.Generic.List<double> A, bool freeMem, double[] b) 
		{
			// processes one row
			
			var rowElements = new System.Collections.Generic.HashSet<int>();
			
			// Adds into rowValues, so the caller must pass zeros for a fresh row; rowElements
			// collects every global column the row touches.
			AssembleRow(rowIndex, rowValues, mesh, numberOfDimensions, rowElements, freeMem);
			
			// A restrained row keeps every touched column with its summed value as a coefficient,
			// before the columns left of the diagonal are dropped.
			if (restrained)
			{
				foreach (int node in rowElements)
					coefficients.Add(new Geometry.Coefficient(node, rowValues[node]));
			}
			
			// Keeps only the diagonal and the columns to its right, so only the upper triangle is
			// stored.
			rowElements.RemoveWhere(x => x < rowIndex);
			
			int[] indexYkLimit = System.Linq.Enumerable.ToArray(rowElements);
			
			System.Array.Sort(indexYkLimit);
			
			// After the removal, rowIndex, when present, is the smallest entry, so offsetIndex is
			// 0 and the whole sorted array is copied; e.g. touched {4,7,9,10} on row 7 give
			// columnIndices {7,9,10}.
			int offsetIndex = System.Array.IndexOf<int>(indexYkLimit, rowIndex);
			this.columnIndices = new int[indexYkLimit.Length - offsetIndex];
			
			indexYkLimit.CopyTo(this.columnIndices, offsetIndex);
		}
		
		private void AssembleRow(int rowIndex, double[] result, Entities.FemMesh mesh, int numberOfDimensions, EquationFem[] equations, bool freeMem)
		{
			var node = elements.First;
			
			do 
			{
				var element = mesh.elements[node.Value];
				int numberOfNodesPerElement = element.StiffnessMatrix.GetLength(0) / numberOfDimensions;
				int[] connection = element.Connection;
				
				for (int a = 0; a < numberOfNodesPerElement; a++)
				{
					int nodeIndex = connection[a];
					
					for (int d = 0; d < numberOfDimensions; d++)
					{
						if (nodeIndex * numberOfDimensions + d == rowIndex)
						{
							// Scatter all contributions of a row in the Global Stiffness Matrix
							
							for (int b = 0; b < numberOfNodesPerElement; b++)
								for (int dNext = 0; dNext < numberOfDimensions; dNext++)
								{
									int colIndex = connection[b] * numberOfDimensions + dNext;
									result[colIndex] += element.StiffnessMatrix[a * numberOfDimensions + d, b * numberOfDimensions + dNext];
								}
						}
					}
				}
	
				node = node.Next;
			}
			while (node != null);
		}
		
		private void AssembleRow(int rowIndex, double[] rowValues, Entities.FemMesh mesh, int numberOfDimensions, System.Collections.Generic.HashSet<int> rowElements, bool freeMem)
		{
			var node = elements.First;
			
			// An equation with no elements has no row to assemble.
			if (node == null)
				throw new VelsadexException(ResourceStrings.fiz(1484021396));

			do 
			{
				var element = mesh.elements[node.Value];
				int[] connection = element.Connection;
				int numberOfNodesPerElement = connection.Length;
				
				for (int a = 0; a < numberOfNodesPerElement; a++)
				{
					int nodeIndex = connection[a];
					
					for (int d = 0; d < numberOfDimensions; d++)
					{
						// Global dof of local node a in direction d is nodeIndex *
						// numberOfDimensions + d; e.g. node 4, d = 1 in 3D gives 13, and local
						// stiffness row a*3+1 is then spread over the columns of every node b of
						// the element.
						if (nodeIndex * numberOfDimensions + d == rowIndex)
						{
							// Scatter all contributions of a row in the Global Stiffness Matrix
							
							for (int b = 0; b < numberOfNodesPerElement; b++)
								for (int dNext = 0; dNext < numberOfDimensions; dNext++)
								{
									int colIndex = connection[b] * numberOfDimensions + dNext;
									rowElements.Add(colIndex);
									rowValues[colIndex] += element.StiffnessMatrix[a * numberOfDimensions + d, b * numberOfDimensions + dNext];
								}
						}
					}
				}
	
				// free memory
				if (freeMem && rowIndex >= element.maxConn * numberOfDimensions + numberOfDimensions - 1)
					element.jii();
				
				// The jii call above runs only when freeMem is set and rowIndex has reached
				// maxConn * numberOfDimensions + numberOfDimensions - 1, e.g. 17 for maxConn 5 in
				// 3D.
				node = node.Next;
			}
			while (node != null);
			
			// A later Process on this equation would then fail at elements.First with a
			// NullReferenceException.
			elements = null; // no longer necessary
		}

		private void AssembleRow(int rowIndex, double[] result, EquationFem[] equations, double[] Yoldk, bool freeMem)
		{
		}
		
		private bool ExtractNonZeros(double[] values, out int[] indices, out double[] nonZeros)
		{
			int count = 0;
			int i, j, shift;
			int length = values.Length;
			
			for (j = 0; j < length; j++)
			{
				if (values[j] != 0.0 && !restrained)
					count++;
			}
			
			if (count == 0)
			{
				indices = null;
				nonZeros = null;
				return false;
			}
			
			nonZeros = new double[count];
			indices = new int[count];
			
			count = 0;
			shift = 0;
			
			for (i = 0; i < length; i++)
			{
				if (restrained)
					shift--;
				
				if (values[i] != 0.0)
				{
					nonZeros[count] = values[i];
					indices[count] = i + shift;
					count++;
				}
			}
			
			return true;
		}

		/*
		 * Compress - compresses the equation removing note that are restrained
		 */
		public void Compress(int index, double[] rowValues, System.Collections.Generic.List<int> J, System.Collections.Generic.List<double> A, EquationFem[] equations, double[] b, ref bool zeroOnDiagonal)
		{
			// index is equal to the row number
			
			double diag = rowValues[index];
			
			// The flag only latches to true; it is never reset here, so one zero diagonal in any
			// row stays reported to the caller.
			if (!zeroOnDiagonal && diag == 0.0)
				zeroOnDiagonal = true;
			
			// A restrained row keeps only its diagonal, and b[index] = diag * fixedDispl makes the
			// solved value equal fixedDispl; e.g. diag 200, fixedDispl 0.01 gives b = 2 and 2 /
			// 200 = 0.01.
			if (restrained)
			{
				A.Add(diag);
				J.Add(index);
				
				b[index] = diag * fixedDispl;
				
				// Starts at 1 to skip the diagonal at columnIndices[0]; each unrestrained equation
				// at colIndex gets this coupling times fixedDispl on its right-hand side, because
				// its own row keeps only columns at or after colIndex and never sees this one.
				for (int i = 1; i < columnIndices.Length; i++)
				{
					int colIndex = columnIndices[i];
					
					if (!equations[colIndex].restrained)
						b[colIndex] -= rowValues[colIndex] * fixedDispl;
				}
			}
			else
			{
				// Columns arrive in ascending order from the diagonal, so A and J receive the row
				// in column order; a restrained column becomes res * fixedDispl taken from
				// b[index] instead of a matrix entry.
				foreach (int colIndex in this.columnIndices)
				{
					double res = rowValues[colIndex];
					
					EquationFem eq = equations[colIndex];
					
					if (eq.restrained) {
						b[index] -= res * eq.fixedDispl;
					} else {
						A.Add(res);
						J.Add(colIndex);
					}
				}
			}
			
			// Compress cannot run again on this object after this.
			columnIndices = null; // no longer necessary
		}
		
		#endregion
	}
}
