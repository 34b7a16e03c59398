/*
 * Holds a placement made of a location, an axis direction and a reference direction, read from a
 * parsed record or built from coordinate arrays for writing. Reading follows the two-call
 * ResolveValue pattern: parsing extracts three entity ids, and resolving looks them up in
 * stepListHTable. When the axis or reference direction is missing, resolving derives it.
 * WriteAxis2Placement3D writes the point and both directions as records of their own, then one
 * record that refers to all three ids.
 */
using System;
using System.Collections;
using System.Collections.Generic;

namespace StepTranslator
{
    /// <summary>
    /// Part 42, geometric and topological representation.
    /// </summary>
    public class StepAxis2Placement3D : StepEntity
    {
        internal CartesianPoint location;
        internal StepDirection refDirection;
        internal StepDirection axis;
        /// <summary>
        /// Ids of the location, axis and reference direction, in text order; -1 when a field did
        /// not parse.
        /// </summary>
        private int locRef;
        private int axisRef;
        private int refDirRef;

        internal StepAxis2Placement3D(int id, string string1, string valueString, Hashtable stepListHTable) : base(id, string1, valueString, stepListHTable)
        {
            locRef = -1;
            axisRef = -1;
            refDirRef = -1;
            ResolveValue();
        }
        /// <summary>
        /// Write-side constructor. refDir may be null; refDirection then stays null and
        /// WriteAxis2Placement3D writes a zero vector in its place.
        /// </summary>
        internal StepAxis2Placement3D(double[] pos ,double[] axisDir ,double[] refDir)
        {
            location = new CartesianPoint(pos);
            axis = new StepDirection(axisDir);
            if(refDir != null)
                refDirection = new StepDirection(refDir);

        }
        internal override void ResolveValue()
        {
            solved = false;

            switch (State)
            {
                case ParseState.Unparsed:
                    string valuestr;
                    string itemField;
                    int openbpos;
                    valuestr = valueStr;
                    openbpos = valuestr.IndexOf(StringLookup.fiz(1484106139));
                    // As in the one-direction placement, each pass drops the first character,
                    // stripping everything through the last opening marker. The closing markers
                    // are then removed where they stand.
                    while (openbpos > -1)
                    {
                        valuestr = valuestr.Remove(0, 1);
                        openbpos = valuestr.IndexOf(StringLookup.fiz(1484106139));
                    }

                    openbpos = valuestr.IndexOf(StringLookup.fiz(1484106115));
                    while (openbpos > -1)
                    {
                        valuestr = valuestr.Remove(openbpos, 1);
                        openbpos = valuestr.IndexOf(StringLookup.fiz(1484106115));
                    }
                    itemField = "";
                    // Three fields follow in order: location id, axis id and reference direction
                    // id. Each is trimmed and loses its first character before int parsing.
                    StepTextParser.cvk(ref valuestr, ref itemField);
                    itemField = itemField.Trim();
                    itemField = itemField.Remove(0, 1);
                    int tempInt;
                    if (!int.TryParse(itemField, out tempInt))
                    {
                        locRef = -1;
                    }
                    else
                    {
                        locRef = tempInt;
                    }
                    StepTextParser.cvk(ref valuestr, ref itemField);
                    itemField = itemField.Trim();
                    itemField = itemField.Remove(0, 1);
                    if (!int.TryParse(itemField, out tempInt))
                    {
                        axisRef = -1;
                    }
                    else
                    {
                        axisRef = tempInt;
                    }

                    StepTextParser.cvk(ref valuestr, ref itemField);
                    itemField = itemField.Trim();
                    itemField = itemField.Remove(0, 1);
                    if (!int.TryParse(itemField, out tempInt))
                    {
                        refDirRef = -1;
                    }
                    else
                    {
                        refDirRef = tempInt;
                    }
                    
                    solved = false;
                    State = ParseState.Parsed;
                    break;
                case ParseState.Parsed:
                    location = FindEntity(locRef, stepListHTable) as CartesianPoint;
                    axis = FindEntity(axisRef, stepListHTable) as StepDirection;
                    refDirection = FindEntity(refDirRef, stepListHTable) as StepDirection;

                    // A missing axis is replaced with the Z direction and a missing reference
                    // direction with the X direction (Y when the axis lies along X) less its part
                    // along the axis, so only a missing location keeps the placement unsolved.
                    if (axis == null)
                    {
                        double[] temp = new double[3] { 0, 0, 1 };
                        axis = new StepDirection(temp);
                    }

                    if (refDirection == null)
                    {
                        double[] z = axis.Components;
                        // For axis (0,0,1) the start vector is (1,0,0) and along is 0, giving
                        // (1,0,0). For axis (2,0,0) the Y vector is used instead, giving (0,1,0).
                        double[] temp1 = (z[1] == 0 && z[2] == 0) ? new double[3] { 0, 1, 0 } : new double[3] { 1, 0, 0 };
                        // along is the projection factor of temp1 onto the axis; temp1[2] is 0 for
                        // both start vectors, so the third term is left out. For axis (1,1,0),
                        // along = 1/2, and (1,0,0) minus 0.5*(1,1,0) gives (0.5,-0.5,0), which is
                        // not rescaled to unit length.
                        double along = (temp1[0] * z[0] + temp1[1] * z[1]) / (z[0] * z[0] + z[1] * z[1] + z[2] * z[2]);
                        for (int k = 0; k < 3; k++) temp1[k] -= along * z[k];
                        refDirection = new StepDirection(temp1);
                    }
                    if (location != null && axis != null && refDirection != null)
                    {
                        solved = true;
                        State = ParseState.Solved;
                    }

                    break;
                case ParseState.Solved:

                    solved = true;

                    break;

            }
        }

        internal int WriteAxis2Placement3D()
        {
            double[] Localvlaues = location.Coordinates;
            string wrString, axisvalStr;
            double[] refDirValue;
            double[] axisValue = axis.Components;
            int localRef = CartesianPoint.WriteCoordinates3D(Localvlaues);
            int axiswref = 0;
            // Location, axis and reference direction each get their own record before this one, in
            // that order, so all three ids are known when the list is formatted.
            StepDirectionWriteFunction(axisValue, ref axiswref);
            int refDirref = 0;
            refDirValue = new double[3];
            // refDirection is null only for a placement built with a null refDir; the zero vector
            // keeps three ids in the record.
            if (refDirection != null)
            {
                refDirValue = refDirection.Components;
            }
            StepDirectionWriteFunction(refDirValue, ref refDirref);
            wrString = string.Empty;
            int newIndex = ReportWriter.bsh(StringLookup.fiz(1484113590), ref wrString);
            List<int> Localid = new List<int>();
            Localid.Add(localRef);
            Localid.Add(axiswref);
            Localid.Add(refDirref);
            axisvalStr = string.Empty;
            StepTextParser.FormatIdList(Localid, ref axisvalStr);
            // The formatted list loses its first and last character before it is appended after
            // the header.
            axisvalStr = axisvalStr.Remove(0, 1);
            string bdRemove = axisvalStr;
            axisvalStr = bdRemove.Remove(bdRemove.Length - 1, 1);
            wrString += axisvalStr;
            wrString += StepTextParser.RecordEnd;
            ReportWriter.bsm().WriteLine(wrString);
            return newIndex;

        }

        /// <summary>
        /// Works like the helper in StepAxis1Placement: it takes the next record id and writes one
        /// line holding three components in the invariant number format.
        /// </summary>
        private void StepDirectionWriteFunction(double[] axisValue, ref int axisId)
        {
            double axis_X = axisValue[0];
            double axis_Y = axisValue[1];
            double axis_Z = axisValue[2];
            axisId = ReportWriter.NextRecordId();
            string axisString = string.Format(StringLookup.fiz(1484113455), new object[] { axisId, axis_X.ToString(StringLookup.fiz(1484117195), System.Globalization.CultureInfo.InvariantCulture.NumberFormat), axis_Y.ToString(StringLookup.fiz(1484117195), System.Globalization.CultureInfo.InvariantCulture.NumberFormat), axis_Z.ToString(StringLookup.fiz(1484117195), System.Globalization.CultureInfo.InvariantCulture.NumberFormat) });

            ReportWriter.bsm().WriteLine(axisString);
        }
    }
}
