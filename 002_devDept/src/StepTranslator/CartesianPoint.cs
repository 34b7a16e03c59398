/*
 * Holds a point's coordinates, either parsed from a parenthesised comma list or given directly,
 * and writes coordinates out as a point record whose number is returned.
 */
namespace StepTranslator
{
    using System;
    using System.Collections;
    using System.Globalization;

    public class CartesianPoint : StepEntity
    {
        #region Variable declaration

        /// <summary>
        /// Coordinate array: three entries when parsed, otherwise whatever length the public
        /// constructor is given.
        /// </summary>
        double[] values;

        #endregion

        public CartesianPoint(double[] coord)
        {
            this.Coordinates = coord;
        }

        internal CartesianPoint(int number, string command, string valueString, Hashtable hashtable) : base(number, command, valueString, hashtable)
        {
            this.ResolveValue();
        }

        #region Properties

        public double[] Coordinates { get { return this.values; } set { this.values = value; } }

        #endregion

        #region Methods

        /// <summary>
        /// Resolves in one step with no linking. Parentheses and spaces are trimmed from both ends,
        /// the rest is split on commas, and a missing third value becomes 0. Example: "(1.5,2)"
        /// gives [1.5, 2, 0]. Fewer than two items make v[1] throw.
        /// </summary>
        internal override void ResolveValue()
        {
            this.valueStr = this.valueStr.Trim(new char[] { '(', ' ', ')' });
            string[] v = this.valueStr.Split(new char[] { ',' });
            double x = devDept.Geometry.Utility.DoubleParse(v[0]);
            double y = devDept.Geometry.Utility.DoubleParse(v[1]);
            double z = 0;
            if (v.Length > 2)
                z = devDept.Geometry.Utility.DoubleParse(v[2]);
            this.values = new double[3] { x, y, z };
            this.solved = true;
            this.State = ParseState.Resolved;
        }

        /// <summary>
        /// Reads indices 0 to 2 and formats each with the invariant culture, so the decimal
        /// separator does not follow the current locale. It writes one line and returns the record
        /// number that bsh assigned.
        /// </summary>
        internal static int WriteCoordinates3D(double[] values)
        {
            string dataLine, tmp_ch;
            double X = values[0];
            double Y = values[1];
            double Z = values[2];

            dataLine = string.Empty;
            int _number = ReportWriter.bsh(StringLookup.fiz(1484117051), ref dataLine);
            tmp_ch = string.Format(StringLookup.fiz(1484117213), X.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat), Y.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat), Z.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat));
            dataLine += tmp_ch;
            ReportWriter.bsm().WriteLine(dataLine);
            return _number;
        }
        /// <summary>
        /// Same as WriteCoordinates3D, but with two values and a two-field format string.
        /// </summary>
        internal static int WriteCoordinates2D(double[] values)
        {
            string dataLine, tmp_ch;
            double X = values[0];
            double Y = values[1];

            dataLine = string.Empty;
            int _number = ReportWriter.bsh(StringLookup.fiz(1484117051), ref dataLine);
            tmp_ch = string.Format(StringLookup.fiz(1484117222), X.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat), Y.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat));
            dataLine += tmp_ch;

            ReportWriter.bsm().WriteLine(dataLine);
            return _number;
        }

        #endregion
    }
}
