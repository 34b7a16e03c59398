namespace TeltavelTheBest_Interface
{
    public static class ArrayExtensions
    {
        /// <summary>A rectangular array as rows of a jagged one (a data contract cannot carry double[,]).</summary>
        public static double[][] ToJagged(this double[,] mat)
        {
            var rows = new double[mat.GetLength(0)][];
            for (int i = 0; i < rows.Length; i++)
            {
                rows[i] = new double[mat.GetLength(1)];
                for (int j = 0; j < rows[i].Length; j++)
                    rows[i][j] = mat[i, j];
            }
            return rows;
        }
    }
}
