/*
 * Parses an edge record into the ids of its start vertex, end vertex and geometry plus a sense
 * flag, then resolves them against the shared entity table. The hug pass strips the brackets and
 * reads four tokens in a fixed order. The hui pass looks up the entities and marks the edge solved
 * once both vertices are EdgeVertex instances, whether or not the geometry is found.
 */
using System.Collections;

namespace StepTranslator
{
    public class StepEdge:StepEntity
    {
        //  Members
        private int firstVertex;
        private int lastVertex;
        private int edgeGeom;
        internal EdgeVertex StartVertex;
        internal EdgeVertex EndVertex;
        internal StepEntity EdgeGeometry;
        /// <summary>
        /// Sense flag read from the fourth token; StepLoop compares it with an oriented edge's own
        /// flag.
        /// </summary>
        public bool sense;

        internal StepEdge(int ID, string command, string value, Hashtable activeStpList)
            : base(ID, command, value, activeStpList)
        {
            firstVertex = -1;
            lastVertex = -1;
            edgeGeom = -1;
            sense = false;

            // Only the parse pass runs here, because State starts at hug.
            ResolveValue();
        }

        internal override void ResolveValue()
        {
            solved = false;

            switch (State)
            {
                case ParseState.hug:

                    string buf = valueStr;

                    int ind = buf.IndexOf(StringLookup.fiz(1484106139));

                    // Removes characters from the front until the opening delimiter no longer
                    // appears, which discards everything up to and including its last occurrence.
                    for (; ind > -1;)
                    {
                        buf = buf.Remove(0, 1);
                        ind = buf.IndexOf(StringLookup.fiz(1484106139));
                    }

                    ind = buf.IndexOf(StringLookup.fiz(1484106115));

                    // Deletes every closing delimiter wherever it sits, leaving a flat token list.
                    for (; ind > -1;)
                    {
                        buf = buf.Remove(ind, 1);
                        ind = buf.IndexOf(StringLookup.fiz(1484106115));
                    }

                    string token = string.Empty;

                    // Tokens are consumed in order: start vertex, end vertex, geometry, then
                    // sense.
                    StepTextParser.cvk(ref buf, ref token);

                    token = token.Trim();
                    token = token.Remove(0, 1);

                    int ivls = 0;

                    if (int.TryParse(token, out ivls))
                        firstVertex = ivls;
                    else
                        firstVertex = -1;

                    StepTextParser.cvk(ref buf, ref token);

                    // LastVertex
                    token = token.Trim();
                    token = token.Remove(0, 1);

                    if (int.TryParse(token, out ivls))
                        lastVertex = ivls;
                    else
                        lastVertex = -1;

                    // Boundary
                    StepTextParser.cvk(ref buf, ref token);

                    token = token.Trim();
                    token = token.Remove(0, 1);

                    if (int.TryParse(token, out ivls))
                        edgeGeom = ivls;
                    else
                        edgeGeom = -1;

                    // The fourth token is compared with a looked-up literal; any other text leaves
                    // sense false.
                    StepTextParser.cvk(ref buf, ref token);
                    token = token.Trim();

                    // Sense
                    if (token == StringLookup.fiz(1484106403))
                        sense = true;
                    else
                        sense = false;

                    solved = false;
                    State = ParseState.hui;

                    break;
                case ParseState.hui:

                    //  Try to retrieve boundary vertex    
                    StartVertex = FindEntity(firstVertex, stepListHTable) as EdgeVertex;
                    EndVertex = FindEntity(lastVertex, stepListHTable) as EdgeVertex;
                    EdgeGeometry = FindEntity(edgeGeom, stepListHTable);

                    // Geometry is not required for solving, so EdgeGeometry can still be null
                    // after the edge reaches huj.
                    if (StartVertex != null && EndVertex != null)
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
