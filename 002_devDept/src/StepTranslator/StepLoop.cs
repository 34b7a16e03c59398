/*
 * Represents a loop as an ordered list of edge ids, parsed from the bracketed list in its value
 * and then resolved to entities in the shared table. The hug pass fills edgeIDs. The hui pass
 * builds the parallel edges list and marks the loop solved only when that list is non-empty and
 * every id was found. GetOrientedEdges then reads those resolved entities as oriented edges and
 * derives a direction flag for each one.
 */
using System;
using System.Collections;
using System.Collections.Generic;

namespace StepTranslator
{
    /// <summary>
    /// Derived StepEntity wrapping a Step loop
    /// </summary>
    public class StepLoop : StepEntity
    {
        /// <summary>
        /// EdgeCurve ids
        /// </summary>
        public List<int> edgeIDs;

        /// <summary>
        /// Resolved entities in the same order as edgeIDs; this list is set only by the hui pass.
        /// </summary>
        private List<StepEntity> edges;

        public StepLoop(int number, string command, string value, Hashtable activeStpList)
            : base(number, command, value, activeStpList)
        {
            edgeIDs = null;

            ResolveValue();
        }

        /// <summary>
        /// Builds a loop from known ids without parsing or registering it; edges stays null until a
        /// hui pass runs.
        /// </summary>
        public StepLoop(params int[] EdgeCurveIds) 
        {
            edgeIDs = new List<int>();

            foreach (int id in EdgeCurveIds)
            {
                edgeIDs.Add(id);
            }
        }

        internal override void ResolveValue()
        {
            solved = false;

            string token;
            int i, val, start, end, newID;

            switch (State)
            {
                case ParseState.hug:
                    string tmpValue = this.valueStr;

                    start = tmpValue.IndexOf(StringLookup.fiz(1484106139));
                    end = tmpValue.IndexOf(StringLookup.fiz(1484106115));

                    edgeIDs = new List<int>();

                    string miniBuff = tmpValue.Substring(start + 1, end - start - 1);

                    token = string.Empty;
                    val = -1;

                    while (miniBuff.Length > 0)
                    {
                        StepTextParser.cvk(ref miniBuff, ref token);
                        token = token.Trim();
                        token = token.Remove(0, 1);

                        if (int.TryParse(token, out val))
                        {
                            newID = val;
                        }
                        else
                        {
                            newID = -1;
                        }

                        // Unparsable tokens are kept as -1 so that positions still match the
                        // source list; such an id later resolves to null and blocks solving.
                        edgeIDs.Add(newID);
                    }

                    solved = false;
                    State = ParseState.hui;

                    break;

                case ParseState.hui:

                    // Retrieve the entity of every edgeID
                    edges = new List<StepEntity>();

                    // The list is rebuilt on every hui call, so a retry after more entities are
                    // loaded starts fresh.
                    for (i = 0; i < edgeIDs.Count; ++i)
                    {
                        val = edgeIDs[i];

                        StepEntity item = FindEntity(val, stepListHTable);
                        edges.Add(item);
                    }

                    // Verify that every edge has been retrieved
                    if (edges.Count > 0 && !edges.Contains(null))
                    {
                        solved = true;
                        State = ParseState.huj;
                    }

                    break;

                case ParseState.huj:

                    solved = true;
                    break;
            }
        }

        /// <summary>
        /// Needs edges filled by the hui pass, and appends to orientation without clearing it. Each
        /// entry is true when the oriented edge's flag equals the edge's sense: true/true or
        /// false/false gives true, and true/false gives false.
        /// </summary>
        internal void GetOrientedEdges(out StepEdge[] edges, ref List<bool> orientation)
        {
            int j = this.edges.Count;
            edges = new StepEdge[j];

            for (int i = 0; i < j; ++i)
            {
                StepOrientedEdge orientedEdge = this.edges[i] as StepOrientedEdge;
                edges[i] = orientedEdge.Edge;
                orientation.Add(orientedEdge.edgeOrintation == orientedEdge.Edge.sense);
            }
        }
    }
}
