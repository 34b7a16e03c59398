/*
 * Parses an oriented-edge record into the id of the edge it uses and an orientation flag, then
 * resolves that id to a StepEdge in the shared table. The hug pass flattens the brackets and reads
 * tokens by position. The hui pass succeeds only when the looked-up entity is a StepEdge; after
 * that, StepLoop reads Edge and edgeOrintation.
 */
using System;
using System.Collections;

namespace StepTranslator
{
    /// <summary>
    /// Derived StepEntity wrapping Step OrientedEdge
    /// </summary>
    public class StepOrientedEdge : StepEntity
    {
        /// <summary>
        /// OrientedEdge id
        /// </summary>
        public int orientedEdgeID;

        /// <summary>
        /// EdgeCurve id
        /// </summary>
        public int edgeID;

        /// <summary>
        /// Orientation
        /// </summary>
        public bool edgeOrintation;

        /// <summary>
        /// EdgeCurve
        /// </summary>
        public StepEdge Edge;

        public StepOrientedEdge(int number, string command, string value, Hashtable activeStpList) : base(number, command, value, activeStpList)
        {
            edgeID = -1;
            edgeOrintation = false;
            Edge = null;

            ResolveValue();
        }

        /// <summary>
        /// Builds a record from known values without parsing or registering it; Edge stays null.
        /// </summary>
        public StepOrientedEdge(int orientedEdgeId, int edgeCurveId, bool orientation)
        {
            orientedEdgeID = orientedEdgeId;
            edgeID = edgeCurveId;
            edgeOrintation = orientation;
        }

        internal override void ResolveValue()
        {
            solved = false;

            string buf, token;

            switch (State)
            {
                case ParseState.hug:

                    string tmpValue = this.valueStr;

                    buf = tmpValue;

                    // Uses the same flattening as StepEdge: it drops everything through the last
                    // opening delimiter, then removes every closing one.
                    int ind = buf.IndexOf(StringLookup.fiz(1484106139));

                    for (; ind > -1;)
                    {
                        buf = buf.Remove(0, 1);
                        ind = buf.IndexOf(StringLookup.fiz(1484106139));
                    }

                    ind = buf.IndexOf(StringLookup.fiz(1484106115));

                    for (; ind > -1;)
                    {
                        buf = buf.Remove(ind, 1);
                        ind = buf.IndexOf(StringLookup.fiz(1484106115));
                    }

                    token = string.Empty;

                    // The first two tokens are skipped; only the third, the edge reference, is
                    // kept in token.
                    StepTextParser.cvk(ref buf, ref token);
                    StepTextParser.cvk(ref buf, ref token);
                    StepTextParser.cvk(ref buf, ref token);
                    token = token.Trim();
                    token = token.Remove(0, 1);

                    // When parsing fails, int.TryParse sets edgeID to 0 rather than -1, so the
                    // lookup uses key 0.
                    int.TryParse(token, out edgeID);

                    StepTextParser.cvk(ref buf, ref token);

                    // Orientation
                    token = token.Trim();
                    // Any token other than the looked-up literal gives false.
                    if (token == StringLookup.fiz(1484106403))
                    {
                        edgeOrintation = true;
                    }
                    else
                    {
                        edgeOrintation = false;
                    }

                    solved = false;
                    State = ParseState.hui;

                    break;

                case ParseState.hui:

                    //  Try to retrieve the edge  
                    Edge = FindEntity(edgeID, stepListHTable) as StepEdge;
                    
                    // A missing id or an entity of another type leaves State at hui for a later
                    // retry.
                    if (Edge != null)
                    {
                        solved = true;
                        State = ParseState.huj;
                    }
                    break;

                case ParseState.huj:

                    //  Dependencies already Solved 
                    solved = true;

                    break;
            }
        }
    }
}
