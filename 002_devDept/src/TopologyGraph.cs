/*
 * Holds a half-edge mesh as lists of vertices, half-edges and faces. Each half-edge links to its
 * twin through Parent, to the following half-edge through Next, and to an Entity and a Loop.
 * IsConsistent checks these links, AddTwinHalfEdges supplies twins for half-edges that lack one,
 * and CollectEdgePairs reports each twin pair once.
 */
using System.Collections.Generic;

class TopologyGraph
{
    protected List<TopoVertex> Vertices;
    protected List<TopoNode> HalfEdges;
    protected List<TopoFace> Faces;

    #region Constructors
    public TopologyGraph()
        : this(true)
    {
    }

    /// <summary>
    /// Passing false leaves the three lists null for a subclass to assign.
    /// </summary>
    protected TopologyGraph(bool createLists)
    {
        if ( createLists )
        {
            Vertices = new List<TopoVertex>();
            HalfEdges = new List<TopoNode>();
            Faces = new List<TopoFace>();
        }
    }
    #endregion

    #region Methods
    /// <summary>
    /// The getters return the live lists, so edits made through them change the graph.
    /// </summary>
    public List<TopoVertex> GetVertices()
    {
        return Vertices;
    }

    public List<TopoNode> GetHalfEdges()
    {
        return HalfEdges;
    }

    public List<TopoFace> GetFaces()
    {
        return Faces;
    }
    #endregion
    #region TBL
    public IEnumerable<EdgeLink> EnumerateEdgePairs()
    {
        return CollectEdgePairs();
    }

    public virtual bool IsConsistent(bool mainTest, int depth)
    {
        foreach (TopoVertex vertex in Vertices)
        {
            // Entries with a negative index are skipped by every check; a vertex must point to a
            // half-edge whose entity carries the same index.
            if (vertex.Index >= 0)
            {
                if (vertex.HalfEdge == null)
                    return false;
                if (vertex.GetHalfEdge().GetEntity().Index != vertex.Index)
                    return false;
            }
        }
        foreach (TopoFace edge in Faces)
        {
            // A face's half-edge must belong to a loop with the face's own index.
            if (edge.GetIndex() >= 0)
            {
                if (edge.HalfEdge == null)
                    return false;
                if (edge.Index != edge.HalfEdge.Loop.Index)
                    return false;
            }
        }
        foreach (TopoNode node in HalfEdges)
        {
            if (node.Id >= 0)
            {
                if (node.Parent == null)
                    return false;
                if (node.Entity == null)
                    return false;
                if (node.Loop == null)
                    return false;
                // Without mainTest, a missing Next is allowed and the Next-based checks below are
                // skipped.
                if (mainTest)
                {
                    if (node.Next == null)
                        return false;
                }
            }
        }
        foreach (TopoNode node in HalfEdges)
        {
            TopoNode twin, next;
            if (node.Id >= 0)
            {
                twin = node.Parent;
                next = node.Next;
                // Twins must point back to each other by Id. With mainTest, node.Next must carry
                // the twin's entity index, and the Next of that half-edge's twin must also carry
                // the twin's index.
                if (node.Id != twin.Parent.Id)
                    return false;
                if (mainTest)
                {
                    if (next.Entity.Index != twin.Entity.Index)
                        return false;
                    if (next.Parent.Next.Entity.Index != node.Parent.Entity.Index)
                        return false;
                }
            }
        }
        if (mainTest && depth > 0)
        {
            foreach (TopoFace edge in Faces)
            {
                TopoNode start;
                if (edge.Index >= 0)
                {
                    start = edge.HalfEdge;
                    // Walking Next from the face's half-edge must return to it within depth steps,
                    // counted from its successor, so a loop of three half-edges needs a depth of
                    // at least 2.
                    TopoNode current = start.Next;
                    int startId = start.Id;
                    int steps;
                    for (steps = 0;
                        current.Id != startId && steps < depth;
                        current = current.Next, steps++)
                    ;
                    if ( current.Id != startId )
                        return false;
                }
            }
        }
        return true;
    }

    public void AddTwinHalfEdges()
    {
        Dictionary<int, TopoNode> dictBase = new Dictionary<int, TopoNode>();
        // Each new twin is keyed by its entity index, so two open half-edges whose Next share an
        // entity make Dictionary.Add throw.
        foreach ( TopoNode node in HalfEdges )
        {
            if ( node.Parent == null )
            {
                TopoNode twin = new TopoNode(node.Next.Entity, TopoFace.Default);
                node.Parent = twin;
                twin.Parent = node;
                dictBase.Add(twin.Entity.Index, twin);
            }
        }
        int offsetIndexBase = HalfEdges.Count;
        // Twins are appended in a second pass because HalfEdges cannot change while it is being
        // enumerated, and their ids start at the old count. Each twin's Next is the new twin keyed
        // by its partner's entity, so that entity must also start some new twin or the lookup
        // throws.
        foreach (TopoNode twin in dictBase.Values)
        {
            twin.Id = offsetIndexBase++;
            twin.Next = dictBase[twin.Parent.Entity.Index];
            HalfEdges.Add(twin);
        }
    }

    protected virtual IEnumerable<EdgeLink> CollectEdgePairs()
    {
        List<EdgeLink> pairs = new List<EdgeLink>( HalfEdges.Count / 2 );
        foreach (TopoNode node in HalfEdges)
        {
            TopoNode twin = node.Parent;
            // Every half-edge needs a twin here; keeping only the member of each pair with the
            // smaller Id lists each pair once, which is why the capacity is half the count.
            if (node.Id < twin.Id)
                pairs.Add(new EdgeLinkPair(node.Entity.Index, twin.Entity.Index));
        }
        return pairs;
    }
    #endregion

}
