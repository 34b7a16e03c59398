/*
 * Holds a polyline as an ordered list of CartesianPoint entities, either read from a parsed record
 * or built from a given point list for writing. Reading takes two calls of ResolveValue: the first
 * turns the record text into point ids, and a later one looks each id up in the shared
 * stepListHTable. WritePolyLine writes each point's coordinates as a record of its own first, then
 * one record that lists their new ids.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using devDept.Geometry;
namespace StepTranslator
{
    /// <summary>
    /// Polylines can represent all types of geometric curves by linear approximation.
    /// </summary>
    public class Polyline : StepEntity
    {
        private string layer;
        public List<int> pointIDs;
        public List<CartesianPoint> cartesianpts;

        /// <summary>
        /// Only the parsing step runs here, so cartesianpts stays null until ResolveValue is called
        /// again in the Parsed state.
        /// </summary>
        internal Polyline(int id, string string1, string valueString, Hashtable stepListHTable) : base(id, string1, valueString, stepListHTable)
        {
            pointIDs = null;
            ResolveValue();
        }
        /// <summary>
        /// Write-side constructor: copies the references from pointlst into a new list, so later
        /// changes to the caller's list do not reach this polyline, but the points themselves are
        /// shared; pointIDs stays null.
        /// </summary>
        public Polyline(List<CartesianPoint> pointlst)
        {
            cartesianpts = new List<CartesianPoint>();
            foreach (CartesianPoint cp in pointlst)
            {
                cartesianpts.Add(cp);
            }
        }
        public string Layer
        {
            get
            {
                return layer;
            }
            set
            {
                layer = value;
            }
        }
        internal override void ResolveValue()
        {
            solved = false;
            string itemField;
            int cartId, i;
            string valuestr;
            switch (State)
            {
                case ParseState.Unparsed:
                    valuestr = valueStr;
                    int openbpos;
                    int closebpos;
                    // Only the text between the first occurrence of the opening marker and the
                    // first occurrence of the closing marker is read as the id list.
                    openbpos = valuestr.IndexOf(StringLookup.fiz(1484106139));
                    closebpos = valuestr.IndexOf(StringLookup.fiz(1484106115));
                    pointIDs = new List<int>();
                    string itemStr = valuestr.Substring(openbpos + 1, closebpos - openbpos - 1);
                    itemField = string.Empty;
                    cartId = -1;
                    // The loop ends only when cvk has consumed itemStr. Each field is trimmed and
                    // loses its first character, so a field like X12 yields 12; a field that does
                    // not parse is kept as -1 so positions stay aligned.
                    while (itemStr.Length > 0)
                    {
                        StepTextParser.cvk(ref itemStr, ref itemField);
                        itemField = itemField.Trim();
                        itemField = itemField.Remove(0, 1);
                        if (!int.TryParse(itemField, out cartId))
                        {
                            i = -1;
                        }
                        else
                        {
                            i = cartId;
                        }
                        pointIDs.Add(i);
                    }
                    solved = false;
                    State = ParseState.Parsed;
                    break;
                case ParseState.Parsed:
                    cartesianpts = new List<CartesianPoint>();
                    for (i = 0; i < pointIDs.Count; i++)
                    {
                        cartId = pointIDs[i];
                        // A missing id, or an entity that is not a CartesianPoint, is added as
                        // null, so cartesianpts keeps one entry per id.
                        CartesianPoint tempPnt = FindEntity(cartId, stepListHTable) as CartesianPoint;
                        cartesianpts.Add(tempPnt);
                    }
                    // An empty id list leaves the entity in the Parsed state with solved false.
                    if (cartesianpts.Count > 0)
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

        public int WritePolyLine()
        {
            List<int> idlist = new List<int>();
            int id = 0;
            string itemStr;
            // Points are written before the polyline record so that their ids exist when the list
            // is formatted.
            foreach (CartesianPoint points in cartesianpts)
            {
                id = 0;
                id = CartesianPoint.WriteCoordinates3D(points.Coordinates);
                idlist.Add(id);
            }
            string wrString = string.Empty;
            int newIndex = ReportWriter.bsh(StringLookup.fiz(1484116463), ref wrString);
            itemStr = string.Empty;
            StepTextParser.FormatIdList(idlist, ref itemStr);
            wrString += itemStr;
            wrString += StepTextParser.RecordEnd;
            ReportWriter.bsm().WriteLine(wrString);
            return newIndex;
        }

    }
}
