using System;


namespace jalvivik
{
  /// <summary>
  /// Small numeric helpers: dot product, least squares via the normal equations, and Gauss-Jordan
  /// elimination on an augmented matrix.
  /// </summary>
  public class Matematyka
  {
    /// <summary>
    /// Weighted sum of x by a; both arrays must have the same length or it throws.
    /// </summary>
    public static double Hiperplaszczyzna(double[] a, double[] x)
    {
      // f(x) = a0 * x0 + a1 * x1 + .... + an * xn
      // a - współczynniki, x - argumenty
      int n = a.Length;
      if (n != x.Length)
        throw new Exception("Rozmiary wektora współczynników i parametrów muszą być takie same");
      int i;

      double sum = 0;
      for (i = 0; i < n; i++)
      {
        sum += a[i] * x[i]; 
      }

      return sum;
    }

    /// <summary>
    /// estymacja parametrów z warunku najmniejszych kwadratów Y = F * fi
    /// </summary>
    static cMacierz LS(cMacierz fi, cMacierz y)
    {
      // teta = inv(fi' * fi) * fi' * y

      cMacierz U = new cMacierz(fi.rows, 1);
      cMacierz V = new cMacierz(fi.rows, fi.rows);
      cMacierz teta = new cMacierz(fi.rows, 1);
      // Accumulates fi*fi' and fi*y one sample column at a time, so each column of fi is one
      // sample and y is a 1×N row with the same N.
      for (int i = 0; i < y.cols; i++)
      {
        U = U + y.dane[0, i] * fi.Col(i);
        V = V + fi.Col(i) * cMacierz.T(fi.Col(i));
      }
      
      // inv works in place and overwrites V; V must be non-singular, which needs at least as many
      // independent samples as parameters.
      return cMacierz.inv(V) * U;
    }

    /// <summary>
    /// Mtrx is an augmented no×(no+1) system and is reduced in place. The last column holds the
    /// solution, and the same array is returned.
    /// </summary>
    public static double[,] Gauss_Jordan(double[,] Mtrx, int no)
    {
        int[] Order = new int[no];
        for (int i = 0; i < no; i++) { Order[i] = i; }

        // LOOP FOR EACH ROW:
        for (int i = 0; i < no; i++)
        {
            // MAKE DIAGONAL 1:
            if (Mtrx[i, i] == 0)
            {
                // TO PURSUE DIAGONAL 1, FIRST, SWAP A ROW, WHERE COLUMN [i] IS NOT ZERO:
                int temp = Order[i]; Order[i] = Order[i + 1]; Order[i + 1] = temp;
                // A zero pivot is handled by swapping column i with column i+1, not by swapping
                // rows, and only one neighbour is tried. At i = no-1 this indexes past the
                // coefficient block.
                for (int k = 0; k < no; k++)
                {
                    double temp2 = Mtrx[k, i]; Mtrx[k, i] = Mtrx[k, i + 1]; Mtrx[k, i + 1] = temp2;
                }
            }

            double elm = Mtrx[i, i];
            if (elm == 0)
                throw new Exception("Błąd procedury G-J");

            // DIVIDE THE WHOLE ROW BY THE DIAGONAL ELEMENT TO MAKE IT 1:
            for (int d = 0; d < no + 1; d++)
            {
                Mtrx[i, d] = Mtrx[i, d] / elm;
            }

            // MAKE OTHER ROWS' VALUES 0, BY MULTIPLYING Prev ROW AND SUBTRACT 
            for (int r = 0; r < no; r++)
            {
                // Read before the inner loop because the row being changed also contains the
                // multiplier.
                elm = Mtrx[r, i];
                if (i != r)
                {
                    for (int c = 0; c < no + 1; c++)
                    {
                        Mtrx[r, c] = Mtrx[r, c] - elm * Mtrx[i, c];
                    }
                }
            }
        }
        // Column swaps reordered the unknowns; put the solution back in the original order.
        double[] sol = new double[no];
        for (int j = 0; j < no; j++) { sol[Order[j]] = Mtrx[j, no]; }
        for (int j = 0; j < no; j++) { Mtrx[j, no] = sol[j]; }
        return Mtrx;
    }
  }
}
