/*
 * Finds which triangle of a model contains a 2D point by way of a quadtree. The constructor copies
 * the model's triangles into an array, builds a root QuadNode over the model's box that starts
 * with every triangle index, and calls gpl with level 1 to subdivide it. FindTriangle asks the
 * tree for candidate indices at the point and returns the first candidate whose corners enclose it
 * by a barycentric test, or null.
 */
using System.Linq;
using System.Collections.Generic;


/// <summary>
/// Two dimensional spatial index to locate the first triangle at a location in O(log n) 
/// for n being the number of triangle elements, when direct look-up isn't possible and 
/// brute force search is O(n).
/// </summary>
/// <remarks>Good for real-time search and not much memory overhead.</remarks>
internal sealed partial class TriangleLocator
{
    private readonly TriangleLocator.QuadNode rootNode;

    internal EntityBase[] triangles;
    internal int maxDepth;
    internal int leafCapacity;

    /// <summary>
    /// horz is stored as leafCapacity and vert as maxDepth.
    /// </summary>
    public TriangleLocator(Model model, int horz = 10, int vert = 10)
    {
        leafCapacity = horz;
        maxDepth = vert;
        triangles = model.__nb0dc26000509661ae83d2169().ToArray();

        var level = 0;
        rootNode = new QuadNode(model.__nc3e8ba134c2d6e16cbd0fbaf(), this, true);
        rootNode.gpl(++level);
    }

    /// <summary> Gets the first triangle containing the specified location.
    /// </summary>
    public EntityBase FindTriangle(double x, double y)
    {
        EntityBase candidate;
        var point = new ComponentBase(x, y);
        // Candidates are indices into triangles and are tested in the order returned, so where
        // triangles overlap the first one listed wins.
        var indices = rootNode.gpl(point);

        foreach (var i in indices)
        {
            candidate = triangles[i];                                                
            // A candidate's first three primary components are taken as its corners.
            if (IsPointInTriangle(point, (ComponentBase)candidate.GetPrimary(0), (ComponentBase)candidate.GetPrimary(1), (ComponentBase)candidate.GetPrimary(2)))
                return candidate;
        }
        return null;
    }

    // Barycentric coordinates on triangles
    internal static bool IsPointInTriangle(ComponentBase point, ComponentBase first, ComponentBase second, ComponentBase third)
    {
        // Writes point = first + u*edge1 + v*edge2 and gets u and v by projecting onto normals of
        // the other edge; inside, edges included, when u >= 0, v >= 0 and u+v <= 1. E.g. corners
        // (0,0), (1,0), (0,1) and point (0.25,0.25): u = -0.25/-1 = 0.25, v = 0.25/1 = 0.25, sum
        // 0.5, so inside. A collinear triangle makes a denominator zero, and the infinite or NaN
        // results fail the test.
        var edge1 = new ComponentBase(second.GetX() - first.GetX(), second.GetY() - first.GetY());
        var edge2 = new ComponentBase(third.GetX() - first.GetX(), third.GetY() - first.GetY());
        var offset = new ComponentBase(point.GetX() - first.GetX(), point.GetY() - first.GetY());
        var normal1 = new ComponentBase(-edge1.GetY(), edge1.GetX()); // perpendicular
        var normal2 = new ComponentBase(-edge2.GetY(), edge2.GetX()); // perpendicular

        var u = Dot(offset, normal2) / Dot(edge1, normal2);
        var v = Dot(offset, normal1) / Dot(edge2, normal1);
        return u >= 0 && v >= 0 && u + v <= 1;
    }
    
    internal static double Dot(ComponentBase first, ComponentBase second)
    {
        return first.GetX() * second.GetX() + first.GetY() * second.GetY();
    }

    /// <summary>
    /// Quadtree node.
    /// </summary>
    private sealed partial class QuadNode
    {
        /// <summary>
        /// Four single-bit masks, one per child slot.
        /// </summary>
        private static readonly byte[] quadrantMasks = { 1, 2, 4, 8 };

        private adu bounds;

        private ComponentBase center;
        private TriangleLocator locator;
        
        private QuadNode[] children;
        private List<int> indices;
        private byte flags;

        public QuadNode(adu box, TriangleLocator grid)
            : this(box, grid, false)
        {

        }

        public QuadNode(adu box, TriangleLocator grid, bool fullGrid)
        {
            locator = grid;
            // A new adu is built from box's gex, gez, gfb and gfc values rather than keeping box
            // itself.
            bounds = new adu(box.gex(), box.gez(), box.gfb(), box.gfc());

            // The center averages gex with gey and gez with gfa, e.g. 0..10 and 0..4 give (5, 2).
            center = new ComponentBase((box.gex() + box.gey()) / 2.0, (box.gez() + box.gfa()) / 2.0);

            flags = 0;
            children = new QuadNode[4];
            indices = new List<int>();

            // The root is built with fullGrid and so starts with every index 0..n-1; the
            // two-argument constructor starts a node empty.
            if (fullGrid)
            {
                var u = grid.triangles.Length;

                // Capacity is set to n once so adding all indices does not regrow the list.
                indices.Capacity = u;

                for (var i = 0; i < u; i++)
                {
                    indices.Add(i);
                }
            }
        }
    }
}
