/*
 * Holds a dense matrix of doubles in the public dane array and provides element-wise addition and
 * subtraction, matrix and scalar products, transpose, column extraction and Gauss–Jordan
 * inversion. The operators, T and Col each build a new matrix and leave their operands unchanged.
 * inv overwrites the data of the matrix it is given. Shape checks throw a plain Exception when
 * sizes do not fit.
 */
using System;

namespace jalvivik
{
  class cMacierz
  {
    /// <summary>
    /// Set once by the constructor. dane is public and can be reassigned, so rows and cols are
    /// correct only while dane keeps the size it was built with.
    /// </summary>
    private int pRows, pCols;
    public double[,] dane;
    /// <summary>
    /// Ilość wierszy
    /// </summary>
    public int rows
    {
      get { return pRows;}
    }
    /// <summary>
    /// Ilość kolumn
    /// </summary>
    public int cols
    {
      get { return pCols;}
    }

    /// <summary>
    /// konstruktor tworzący macierz o złom wierszach i kolumnach
    /// </summary>
    public cMacierz(int _rows, int _cols)
    {
      pRows = _rows;
      pCols = _cols;
      dane = new double[pRows, pCols];
    }

    public override string ToString()
    {
      string s = "";
      for (int i = 0; i < this.rows; i++)
      {
        for (int j = 0; j < this.cols; j++)
        {
          // F2 rounds each element to two decimals using the current culture's separator. Entries
          // are tab-separated and each row ends with CRLF.
          s += dane[i, j].ToString("F2") + "\t";
        }
        s += "\r\n";
      }
      return s;
    }

    /// <summary>
    /// funkcja zwracająca wektor kolumnowy o złom wierszy
    /// </summary>
    /// <param name="i"></param>
    /// <returns></returns>
    public cMacierz Col(int i)
    {
      if (i >= this.cols)
        throw new Exception("Przekroczony indeks tablicy");
      // Copies column i into a new rows-by-1 matrix. For example, column 1 of a 3x2 matrix gives a
      // 3x1 vector, and changing that vector does not touch this matrix.
      cMacierz m = new cMacierz(this.rows, 1);
      for (int j = 0; j < this.rows; j++)
      {
        m.dane[j, 0] = this.dane[j, i];
      }
      return m;
    }


    #region operators

    public static cMacierz operator +(cMacierz m1, cMacierz m2)
    {
      if (m1.rows != m2.rows || m1.cols != m2.cols)
        throw new Exception("Rozmiary macierzy przy dodawaniu muszą być takie same");
      cMacierz m = new cMacierz(m1.rows, m1.cols);
      for(int i = 0; i < m1.rows; i++)
      {
        for (int j = 0; j < m1.cols; j++)
        {
          m.dane[i,j] = m1.dane[i, j] + m2.dane[i, j];
        }
      }
      return m;
    }

    public static cMacierz operator -(cMacierz m1, cMacierz m2)
    {
      if (m1.rows != m2.rows || m1.cols != m2.cols)
        throw new Exception("Rozmiary macierzy przy odejmowaniu muszą być takie same");
      cMacierz m = new cMacierz(m1.rows, m1.cols);
      for (int i = 0; i < m1.rows; i++)
      {
        for (int j = 0; j < m1.cols; j++)
        {
          m.dane[i, j] = m1.dane[i, j] - m2.dane[i, j];
        }
      }
      return m;
    }

    /// <summary>
    /// Mnożenie macierzy
    /// </summary>
    public static cMacierz operator *(cMacierz m1, cMacierz m2)
    {
      // Inner sizes must agree. A 2x3 times a 3x1 gives a 2x1, whose element [i,0] sums the three
      // products of row i with the column.
      if (m1.cols != m2.rows)
        throw new Exception("Błąd rozmiaru macierzy przy mnożeniu");
      cMacierz m = new cMacierz(m1.rows, m2.cols);
      for (int i = 0; i < m1.rows; i++)
      {
        for (int j = 0; j < m2.cols; j++)
        {
          m.dane[i, j] = 0;
          for (int k = 0; k < m1.cols; k++)
          {
            m.dane[i, j] += m1.dane[i, k] * m2.dane[k, j];
          }
        }
      }
      return m;
    }

    /// <summary>
    /// Mnożenie macierzy przez liczbę
    /// </summary>
    public static cMacierz operator *(double r, cMacierz m)
    {
      // Only the form number times matrix is declared, so 2.0 * m compiles but m * 2.0 does not.
      cMacierz res = new cMacierz(m.rows, m.cols);
      for (int i = 0; i < m.rows; i++)
      {
        for (int j = 0; j < m.cols; j++)
        {
          res.dane[i, j] = r * m.dane[i, j];
        }
      }
      return res;
    }

    /// <summary>
    /// Obliczanie wyznacznika macierzy
    /// </summary>
    public static double det(cMacierz m)
    {
      // nie było potrzebne
      return 0;
    }

    /// <summary>
    /// Transponowanie macierzy
    /// </summary>
    public static cMacierz T(cMacierz m)
    {
      // The sizes swap, so a 2x3 input gives a 3x2 with res[j,i] = m[i,j].
      cMacierz res = new cMacierz(m.cols, m.rows);
      for (int i = 0; i < m.rows; i++)
      {
        for (int j = 0; j < m.cols; j++)
        {
          res.dane[j, i] = m.dane[i, j];
        }
      }
      return res;
    }

    /// <summary>
    /// Odwracanie macierzy
    /// </summary>
    public static cMacierz inv(cMacierz m)
    {
      // res starts as the identity and receives every row operation done on m, so once m is
      // reduced to the identity, res holds the inverse. Both sizes are taken from m.rows, so m
      // must be square.
      cMacierz res = new cMacierz(m.rows, m.cols);
      double temp = 0;
      int i, j, kk;
      int n = m.rows;
      for (i = 0; i < n; i++)
      {
        for (j = 0; j < n; j++)
        {
          if (i == j)
            { res.dane[i, j] = 1; }
          else
            { res.dane[i, j] = 0; }
        }

      }
      for (kk = 0; kk < n; kk++)
      {
        // There are no row exchanges, so each diagonal element reached must be nonzero. A zero
        // gives Infinity or NaN, because double division does not throw.
        temp = m.dane[kk, kk];
        for (j = 0; j < n; j++)
        {
          m.dane[kk, j] = m.dane[kk, j] / temp;
          res.dane[kk, j] = res.dane[kk, j] / temp;
        }
        for (i = 0; i < n; i++)
        {
          // The factor is read before the row changes. Breaking when i equals kk leaves the pivot
          // row, already scaled to 1, untouched, while every other row is cleared in column kk.
          temp = m.dane[i, kk];
          for (j = 0; j < n; j++)
          {
            if (i == kk)
              break;
            m.dane[i, j] = m.dane[i, j] - m.dane[kk, j] * temp;
            res.dane[i, j] = res.dane[i, j] - res.dane[kk, j] * temp;
          }
        }
      }
      return res;
    }

    #endregion
  }
}
