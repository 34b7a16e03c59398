/*
 * Holds a placement made of a location point and one direction, read from a parsed record or built
 * from coordinate arrays for writing. Reading follows the two-call ResolveValue pattern: parsing
 * extracts two entity ids, and resolving looks them up in stepListHTable, supplying a default
 * direction when needed. WriteAxis1Placement writes the point and the direction as records of
 * their own, then one record that refers to both ids.
 */
using System;
using System.Collections;
using System.Collections.Generic;

namespace StepTranslator
{
    /// <summary>
    /// Part 42, geometric and topological representation.
    /// </summary>
    public class StepAxis1Placement : StepEntity
    {
        internal CartesianPoint location;
        internal StepDirection direction;
        /// <summary>
        /// Ids read from the text; -1 when a field did not parse.
        /// </summary>
        private int locRef;
        private int axisRef;

        internal StepAxis1Placement(int id, string string1, string valueString, Hashtable stepListHTable) : base(id, string1, valueString, stepListHTable)
        {
            locRef = -1;
            axisRef = -1;
            ResolveValue();
        }
        /// <summary>
        /// Write-side constructor: builds new point and direction entities from the arrays, leaving
        /// locRef and axisRef at their default of 0.
        /// </summary>
        internal StepAxis1Placement(double[] pos,double[] axisDir)
        {
            location = new CartesianPoint(pos);
            direction = new StepDirection(axisDir);
        }
        internal override void ResolveValue()
        {
            solved = false;
            switch (State)
            {
                case ParseState.Unparsed:
                    string valuestr;
                    string itemField;
                    valuestr = valueStr;
                    int openbpos = valuestr.IndexOf(StringLookup.fiz(1484106139));
                    // Each pass removes the first character of the string, not the one found. This
                    // strips everything up to and including the last occurrence of the opening
                    // marker; if that occurrence sits at index 3, four characters go.
                    while (openbpos > -1)
                    {
                        valuestr = valuestr.Remove(0, 1);
                        openbpos = valuestr.IndexOf(StringLookup.fiz(1484106139));
                    }

                    openbpos = valuestr.IndexOf(StringLookup.fiz(1484106115));
                    // Every occurrence of the closing marker is removed where it stands, so the
                    // fields that follow are read without it.
                    while (openbpos > -1)
                    {
                        valuestr = valuestr.Remove(openbpos, 1);
                        openbpos = valuestr.IndexOf(StringLookup.fiz(1484106115));
                    }
                    itemField = "";
                    // Fields are read in order, location id first and direction id second; each is
                    // trimmed and loses its first character before parsing.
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
                    
                    solved = false;
                    State = ParseState.Parsed;
                    break;
                case ParseState.Parsed:
                    location = FindEntity(locRef, stepListHTable) as CartesianPoint;
                    direction = FindEntity(axisRef, stepListHTable) as StepDirection;
                    // A missing direction becomes the default Z direction so the entity can still be solved;
                    // only a missing location keeps it unsolved.
                    if (direction == null)
                    {
                        double[] temp = new double[3] { 0, 0, 1 };
                        direction = new StepDirection(temp);
                    }

                    if (location != null && direction != null)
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

        internal int WriteAxis1Placement()
        {
            // location and direction must be set, so this is meant for a solved placement or for
            // one built by the write-side constructor.
            double[] Localvlaues = location.Coordinates;
            string wrString, axisvalStr;
            double[] axisValue = direction.Components;
            int localRef = CartesianPoint.WriteCoordinates3D(Localvlaues);
            int axiswref = 0;
            // The point and the direction get their records first, so their ids can be listed in
            // this record.
            StepDirectionWriteFunction(axisValue, ref axiswref);
            wrString = string.Empty;
            int newIndex = ReportWriter.bsh(StringLookup.fiz(1484113426), ref wrString);
            List<int> Localid = new List<int>();
            Localid.Add(localRef);
            Localid.Add(axiswref);
            axisvalStr = string.Empty;
            StepTextParser.FormatIdList(Localid, ref axisvalStr);
            // The formatted id list loses its first and last character before it is appended; the
            // ids stay in the order location, then direction.
            axisvalStr = axisvalStr.Remove(0, 1);
            string bdRemove = axisvalStr;
            axisvalStr = bdRemove.Remove(bdRemove.Length - 1, 1);
            wrString += axisvalStr;
            wrString += StepTextParser.RecordEnd;
            ReportWriter.bsm().WriteLine(wrString);
            return newIndex;

        }

        /// <summary>
        /// Takes the next record id, then formats the first three components with a looked-up
        /// number format in the invariant culture, so the decimal separator does not depend on the
        /// machine. It writes one line and needs at least three elements in axisValue.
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
