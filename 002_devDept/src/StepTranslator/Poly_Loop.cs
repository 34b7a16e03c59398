/*
 * Reads a loop given as a bracketed list of point references, links each reference to its entity
 * and returns the linked points as CartesianPoint objects.
 */
namespace StepTranslator
{
    using System;
    using System.Collections;
    using System.Collections.Generic;

    public class Poly_Loop : StepEntity
    {
        #region Variable declaration
        List<int> pointIds;
        List<StepEntity> points;

        #endregion

        public Poly_Loop(int number, string command, string value, Hashtable activeStpList)
            : base(number, command, value, activeStpList)
        {
            this.pointIds = null;
            this.ResolveValue();
        }

        #region Methods
        internal override void ResolveValue()
        {
            this.solved = false;
            string cmpVal;
            int k, i, z;
            int cpr;
            ParseState state = this.State;
            switch (state)
            {
                default:
                    return;
                case ParseState.Unresolved:
                    string temporaryStr = this.valueStr;
                    // Only the text between the first opening marker and the first closing marker
                    // is read. Each item loses its first character and is parsed as an entity
                    // number, or -1 when that fails.
                    k = temporaryStr.IndexOf(StringLookup.fiz(1484106139));
                    int f = temporaryStr.IndexOf(StringLookup.fiz(1484106115));
                    pointIds = new List<int>();
                    string r = temporaryStr.Substring(k + 1, f - k - 1);
                    cmpVal = string.Empty;
                    cpr = -1;
                    while (r.Length > 0)
                    {
                        StepTextParser.cvk(ref r, ref cmpVal);
                        cmpVal = cmpVal.Trim();
                        cmpVal = cmpVal.Remove(0, 1);
                        if (int.TryParse(cmpVal, out cpr))
                        {
                            z = cpr;
                        }
                        else
                        {
                            z = -1;
                        }
                        this.pointIds.Add(z);
                    }
                    this.solved = false;
                    this.State = ParseState.Linking;
                    return;
                case ParseState.Linking:
                    // Lookups are kept in order even when FindEntity returns null; only an empty
                    // list leaves the state at Linking.
                    points = new List<StepEntity>();
                    for (i = 0; i < this.pointIds.Count; i++)
                    {
                        cpr = this.pointIds[i];
                        StepEntity sp = this.FindEntity(cpr, this.stepListHTable);
                        points.Add(sp);
                    }
                    if (points.Count > 0)
                    {
                        solved = true;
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
        /// Needs the Linking step to have run, because points is null before it. Entries that are
        /// null or not a CartesianPoint come back as null through the as cast, so the array has one
        /// slot per reference.
        /// </summary>
        internal void GetPoints(out CartesianPoint[] l)
        {
            int a0 = points.Count;
            l = new CartesianPoint[a0];
            for (int i = 0; i < a0; i++)
            {
                CartesianPoint c0 = points[i] as CartesianPoint;
                l[i] = c0;
            }
        }
        #endregion
    }
}
