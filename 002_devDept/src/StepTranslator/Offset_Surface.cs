/*
 * Describes a surface offset from a basis surface by a distance. Parsing reads the basis reference
 * and the distance, then links the basis entity. WriteDefinition writes the basis surface first
 * and then the offset record that refers to it. ResolveValue follows the same Unresolved, Linking,
 * Resolved sequence as the other entities.
 */
namespace StepTranslator
{
    using System;
    using System.Collections;
    using System.Globalization;


    public class Offset_Surface : StepEntity
    {
        #region Variable declaration

        internal StepEntity basisSurface;

        private int basisSurfaceId;

        internal double distance;
        #endregion

        public Offset_Surface(int number, string command, string value, Hashtable activeStpList)
            : base(number, command, value, activeStpList)
        {
            this.basisSurfaceId = -1;
            this.distance = 0;

            this.ColorValues = new double[3];

            this.ColorValues[0] = -1;
            this.ColorValues[1] = -1;
            this.ColorValues[2] = -1;

            this.ResolveValue();
        }

        /// <summary>
        /// Builds from an existing StepSurface by taking its geometry. basisSurfaceId is not set,
        /// and the text-parsing path is not used.
        /// </summary>
        public Offset_Surface(StepSurface stpsurf, double distance)
        {
            this.basisSurface = stpsurf.geometry;
            this.distance = distance;
        }

        #region Methods

        internal override void ResolveValue()
        {
            this.solved = false;
            ParseState state = this.State;
            switch (state)
            {
                default:
                    return;
                case ParseState.Unresolved:
                    string temporaryStr = this.valueStr;
                    string complValue = string.Empty;
                    int stringExtrusion = -1;
                    StepTextParser.cvk(ref temporaryStr, ref complValue);
                    complValue = complValue.Trim();
                    // First item: the leading character is dropped, then the rest is parsed as the
                    // basis entity number, or -1 when that fails.
                    complValue = complValue.Remove(0, 1);
                    if (int.TryParse(complValue, out stringExtrusion))
                    {
                        this.basisSurfaceId = stringExtrusion;
                    }
                    else
                    {
                        this.basisSurfaceId = -1;
                    }
                    StepTextParser.cvk(ref temporaryStr, ref complValue);
                    complValue = complValue.Trim();
                    double tmpVal;
                    // Second item: the distance is replaced only when it parses; otherwise it
                    // keeps the 0 set by the constructor.
                    if (devDept.Geometry.Utility.DoubleTryParse(complValue, out tmpVal))
                    {
                        this.distance = tmpVal;
                    }
                    this.solved = false;
                    this.State = ParseState.Linking;
                    return;
                case ParseState.Linking:
                    // Any entity type is accepted as the basis; a missing one keeps the state at
                    // Linking.
                    this.basisSurface = this.FindEntity(this.basisSurfaceId, this.stepListHTable);
                    if (this.basisSurface != null)
                    {
                        this.solved = true;
                        this.State = ParseState.Resolved;
                        return;
                    }
                    break;
                case ParseState.Resolved:
                    this.solved = true;
                    break;
            }
        }

        /// <summary>
        /// Each basis type is matched in turn and written through its own method, which returns the
        /// basis record number used in the offset record. A basis of any other type writes nothing
        /// and leaves topBottomID at -1, and that -1 is written as the reference. Because the basis
        /// is written first, its line comes before the offset line.
        /// </summary>
        internal int WriteDefinition()
        {
            int topBottomID = -1;
            if (this.basisSurface is BSplineSurface)
            {
                topBottomID = (this.basisSurface as BSplineSurface).Serialize();
            }
            else if (this.basisSurface is StepRadiusPlacement)
            {
                topBottomID = (this.basisSurface as StepRadiusPlacement).WriteReport();
            }
            else if (this.basisSurface is CylinderEntity)
            {
                topBottomID = (this.basisSurface as CylinderEntity).ReportCount();
            }
            else if (this.basisSurface is BoundedSurface)
            {
                topBottomID = (this.basisSurface as BoundedSurface).WriteDefinition();
            }
            else if (this.basisSurface is StepTorus)
            {
                topBottomID = (this.basisSurface as StepTorus).Write();
            }
            else if (this.basisSurface is SurfaceOfLinearExtrusion)
            {
                topBottomID = (this.basisSurface as SurfaceOfLinearExtrusion).Write();
            }
            else if (this.basisSurface is SurfaceOfRevolution)
            {
                topBottomID = (this.basisSurface as SurfaceOfRevolution).Write();
            }
            string subString = string.Empty;
            int subID = ReportWriter.bsh(StringLookup.fiz(1484116441), ref subString);
            // The distance is formatted with the invariant culture, so the decimal separator stays
            // the same under any locale.
            string tmpString = string.Format(StringLookup.fiz(1484116464), topBottomID, distance.ToString(StringLookup.fiz(1484117915), CultureInfo.InvariantCulture.NumberFormat));
            subString += tmpString;
            ReportWriter.bsm().WriteLine(subString);
            return subID;
        }

        #endregion
    }
}
