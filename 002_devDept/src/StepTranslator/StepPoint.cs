/*
 * Stores a point as four doubles with an optional index, and writes it out as a coordinate record
 * followed by a record that references it.
 */
namespace StepTranslator
{
    public class StepPoint
    {
        private int pntIndex;
        private double[] coordinates;

        public StepPoint(double x, double y, double z, double w)
        {
            // An index of -1 marks a point that has none.
            ID = -1;
            coordinates = new double[4];
            coordinates[0] = x;
            coordinates[1] = y;
            coordinates[2] = z;
            coordinates[3] = w;
        }

        public StepPoint(double x, double y, double z, double w, int Pnt_Id)
        {
            ID = Pnt_Id;
            coordinates = new double[4];
            coordinates[0] = x;
            coordinates[1] = y;
            coordinates[2] = z;
            coordinates[3] = w;
        }

        internal StepPoint(CartesianPoint pnt)
        {
            ID = -1;
            coordinates = new double[4];
            coordinates[0] = pnt.Coordinates[0];
            coordinates[1] = pnt.Coordinates[1];
            coordinates[2] = pnt.Coordinates[2];
            // A point taken from a CartesianPoint copies only the first three coordinates and gets
            // 1.0 as its fourth value.
            coordinates[3] = 1.0;
        }

        public double[] Coordinates
        {
            get
            {
                // Returns the internal array itself, so a caller that changes it also changes the
                // point.
                return coordinates;
            }
        }

        /// <summary>
        /// Point index
        /// </summary>
        public int ID
        {
            get
            {
                return pntIndex;
            }

            set
            {
                pntIndex = value;
            }
        }

        /// <summary>
        /// Writes the point record to the output file
        /// </summary>
        /// <returns>Record Id</returns>
        internal int WriteReport()
        {
            // The coordinate record is written first because its id goes into the second record;
            // the method returns the second record's id.
            int cartPnt_Id = CartesianPoint.WriteCoordinates3D(this.Coordinates);

            string msg = string.Empty;
            int pntRep_Id = ReportWriter.bsh(StringLookup.fiz(1484115185), ref msg);

            msg += string.Format(StringLookup.fiz(1484115156), cartPnt_Id);

            ReportWriter.bsm().WriteLine(msg);

            return pntRep_Id;
        }
    }
}
