/*
 * Builds a model's adjacency from a mesh and its three-cornered entities, then converts that model
 * into a half-edge graph. CreateTopology copies the mesh's lists into a new Model and calls
 * model.fot once per entity, and once per extra entry when model.fok.eja() is true. It then runs
 * LinkTriangles followed by LinkExtras. LinkTriangles files every corner under its vertex and
 * links records whose corner nodes match. LinkExtras attaches the extra entries, counts boundary
 * sides and derives the side count that BuildMeshGraph uses to size its half-edge list.
 */
using System;
using System.Collections.Generic;
using System.Linq;

static class MeshBuilder
{
    public static Model CreateTopology(Mesh2 mesh, IList<EntityBase> entities)
    {
        return CreateTopology(mesh, entities.ToArray());
    }

    public static Model CreateTopology(Mesh2 mesh, EntityBase[] entities)
    {
        Model model;
        int index,
            triangleCount,
            extraCount;
        List<LinkEntry>[] links;
        LinkEntry triangle = default(LinkEntry);
        ExtraEntry extra = default(ExtraEntry);
        index = 0;
        // A null entities array counts as zero entities.
        triangleCount = (entities == null) ? 0 : entities.Length;
        extraCount = mesh.__nbd342066b8c3d0a897d2626f().Count;
        model = new Model();

        model.fot(mesh.__n50436f8b4d102b23b3279e2a());
        model.fnw = triangleCount;

        model.fnt.AddRange(mesh.__n2f1f2b5928e62d29622ec2f8());
        model.fok.eio = mesh.__n2f1f2b5928e62d29622ec2f8().Count > 0;

        // A non-empty extras list switches model.fok.eiz on, and LinkTriangles checks that flag
        // before copying each entity's Weight.
        if (mesh.__nbd342066b8c3d0a897d2626f().Count > 0)
        {
            model.fok.eiz(true);
            model.fns.AddRange(mesh.__n70c45c1c51bfb703fbe9c54b());
        }

        for (index = 0; index < triangleCount; index++)
        {
            model.fot(ref triangle);
        }
        // LinkExtras checks the same model.fok.eja() flag, so extras are added and linked under
        // one condition.
        if (model.fok.eja())
        {
            model.fnx = extraCount;
            for (index = 0; index < extraCount; index++)
            {
                model.fot(ref extra);
            }
        }

        // LinkTriangles must run first, because LinkExtras searches the per-vertex lists it
        // returns and removes entries from them.
        links = LinkTriangles(model, entities);
        LinkExtras(model, mesh, links);

        return model;
    }

    /// <summary>
    /// Returns, for each vertex index, the corner entries that touch that vertex, in processing
    /// order. Records in model.fnm.Values are paired by position with entities, so both must
    /// enumerate in the same order and entities needs an element for every record.
    /// </summary>
    private static List<LinkEntry>[] LinkTriangles(Model model, EntityBase[] entities)
    {
        int entityIndex,
            corner,
            vertex,
            slot;
        int[] vertexIndices;
        List<LinkEntry>[] vertexLinks;
        LinkEntry current = default(LinkEntry), previous;
        Node2 start, end, previousStart, previousEnd;
        LinkEntry sentinel, next = default(LinkEntry), other = default(LinkEntry);
        vertexIndices = new int[3];
        vertexLinks = new List<LinkEntry>[model.fno.Count];
        for (entityIndex = 0; entityIndex < model.fno.Count; entityIndex++)
        {
            // Slot 0 of every list holds this entry built on model.fom. The backward scans here
            // and in LinkExtras end on reaching an entry whose apd.Revision is -1.
            sentinel = new LinkEntry();
            sentinel.apd = model.fom;
            vertexLinks[entityIndex] = new List<LinkEntry>(3);
            vertexLinks[entityIndex].Add(sentinel);
        }
        entityIndex = 0;
        foreach (ThreeSlotRecord record in model.fnm.Values)
        {
            current.apd = record;
            vertexIndices[0] = entities[entityIndex].FirstPrimaryDsc();
            vertexIndices[1] = entities[entityIndex].SecondPrimaryDsc();
            vertexIndices[2] = entities[entityIndex].ThirdPrimaryDsc();
            for (corner = 0; corner < 3; corner++)
            {
                // Each vertex index must lie in [0, model.fnv). With fnv 3, indices 0, 1 and 2
                // pass, while 3 or -1 logs the error and throws before the record is changed.
                if ((vertexIndices[corner] < 0) || (vertexIndices[corner] >= model.fnv))
                {
                    Logger.bac().__ne31a73aff17b1910754bd74d(StringLookup.fiz(1484120090), StringLookup.fiz(1484120110));
                    throw new Exception(StringLookup.fiz(1484120090));
                }
            }
            current.apd.Count2 = entities[entityIndex].Count();
            if (model.fok.eiz())
            {
                current.apd.Weight2 = entities[entityIndex].Weight();
            }
            current.ape = 0;
            current.aph(model.fno[vertexIndices[0]]);
            current.api(model.fno[vertexIndices[1]]);
            current.apj(model.fno[vertexIndices[2]]);
            current.ape = 0;
            // For each corner, the entry is appended to its vertex's list and then compared with
            // every earlier entry at that vertex, newest first, down to slot 0.
            while (current.ape < 3)
            {
                vertex = vertexIndices[current.ape];
                slot = vertexLinks[vertex].Count - 1;
                LinkEntry last = vertexLinks[vertex][slot];
                vertexLinks[vertex].Add(current);
                previous = last;
                // A Revision of -1 here means only the slot-0 entry precedes this one, so no
                // earlier record touches the vertex and nothing is linked.
                if (previous.apd.Revision != -1)
                {
                    start = current.aps();
                    end = current.apt();
                    do
                    {
                        previousStart = previous.aps();
                        previousEnd = previous.apt();
                        if (end == previousStart)
                        {
                            current.apj(ref next);
                            next.apu(ref previous);
                        }
                        if (start == previousEnd)
                        {
                            previous.apj(ref other);
                            current.apu(ref other);
                        }
                        slot--;
                        last = vertexLinks[vertex][slot];
                        previous = last;
                    }
                    while (previous.apd.Revision != -1);
                }
                current.ape++;
            }
            entityIndex++;
        }
        return vertexLinks;
    }

    /// <summary>
    /// Attaches each extra entry to the corner entries at its two vertices. It then counts entries
    /// whose aph neighbour has Revision -1 as boundary sides, passing each to model.fot(ref
    /// current, 1). Extras are paired by position with model.fnn.Values, as entities are in
    /// LinkTriangles.
    /// </summary>
    private static void LinkExtras(Model model, Mesh2 mesh, List<LinkEntry>[] vertexLinks)
    {
        int extraIndex;
        int[] vertexIndices;
        LinkEntry entry;
        int boundaryCount,
            vertex,
            slot;
        LinkEntry current;
        int edgeId;
        Node2 start, end;
        LinkEntry neighbour = default(LinkEntry);
        bool searching;
        Node2 extraEnd,
            currentStart;
        ExtraEntry extra = default(ExtraEntry);
        vertexIndices = new int[2];
        boundaryCount = 0;
        if (model.fok.eja())
        {
            edgeId = 0;
            extraIndex = 0;
            foreach (Record record in model.fnn.Values)
            {
                extra.gaf = record;
                vertexIndices[0] = mesh.__nbd342066b8c3d0a897d2626f()[extraIndex].__nb2521daeaafdbd36b0bd6d83();
                vertexIndices[1] = mesh.__nbd342066b8c3d0a897d2626f()[extraIndex].__ne04fa3e1c42b3594f1a4288c();
                edgeId = mesh.__nbd342066b8c3d0a897d2626f()[extraIndex].__n995a127ea4bd992a41f6ae54();
                for (vertex = 0; vertex < 2; vertex++)
                {
                    // This is the same range check as for entity corners, with its own message.
                    if ((vertexIndices[vertex] < 0) || (vertexIndices[vertex] >= model.fnv))
                    {
                        Logger.bac().__ne31a73aff17b1910754bd74d(StringLookup.fiz(1484120271), StringLookup.fiz(1484120110));
                        throw new Exception(StringLookup.fiz(1484120271));
                    }
                }
                extra.gag = 0;
                start = model.fno[vertexIndices[0]];
                end = model.fno[vertexIndices[1]];
                extra.gah(start);
                extra.gai(end);
                extra.gaj(start);
                extra.gak(end);
                // The extra's edge id is kept on gaf.bqf, where TopologyEnumerator reads it back
                // for each side it reports.
                extra.gaf.bqf = edgeId;
                extra.gag = 0;
                while (extra.gag < 2)
                {
                    // The end vertex is searched first (gag 0 uses vertexIndices[1]) and the start
                    // vertex second.
                    vertex = vertexIndices[1 - extra.gag];
                    slot = vertexLinks[vertex].Count - 1;
                    LinkEntry last = vertexLinks[vertex][slot];
                    entry = vertexLinks[vertex][slot];
                    current = entry;
                    extraEnd = extra.gak();
                    searching = true;
                    while (searching && (current.apd.Revision != -1))
                    {
                        currentStart = current.aps();
                        // The first entry whose aps() node equals extra.gak() is removed from the
                        // list, linked to the extra, and counted as a boundary side if its
                        // neighbour has Revision -1. Searching then stops, so at most one entry
                        // per vertex matches each extra.
                        if (extraEnd == currentStart)
                        {
                            vertexLinks[vertex].Remove(last);
                            current.api(ref extra);
                            current.aph(ref neighbour);
                            if (neighbour.apd.Revision == -1)
                            {
                                model.fot(ref current, 1);
                                boundaryCount++;
                            }
                            searching = false;
                        }
                        slot--;
                        last = vertexLinks[vertex][slot];
                        entry = vertexLinks[vertex][slot];
                        current = entry;
                    }
                    extra.gag++;
                }
                extraIndex++;
            }
        }
        // Every entry still left in the vertex lists goes through the same neighbour test. Entries
        // already removed for an extra are not visited here, so they are not counted twice.
        vertex = 0;
        while (vertex < model.fno.Count)
        {
            slot = vertexLinks[vertex].Count - 1;
            entry = vertexLinks[vertex][slot];
            current = entry;
            while (current.apd.Revision != -1)
            {
                slot--;
                entry = vertexLinks[vertex][slot];
                current.aph(model.fon);
                current.aph(ref neighbour);
                if (neighbour.apd.Revision == -1)
                {
                    model.fot(ref current, 1);
                    boundaryCount++;
                }
                current = entry;
            }
            vertex++;
        }
        model.foc = boundaryCount;
        // Every record contributes three sides, a shared side is seen from two records, and a
        // boundary side is seen from one, so (3F + B) / 2 counts distinct sides. For two records
        // sharing one side with four boundary sides, (6 + 4) / 2 = 5. BuildMeshGraph doubles this
        // for its half-edge capacity.
        model.fnz = ((3 * model.fnm.Count) + boundaryCount) / 2;
    }

    /// <summary>
    /// Creates one TopoVertex per model.fno entry, one TopoFace per model.fnm record, and one
    /// half-edge pair per distinct side. Each pair is linked as twins through Parent, and dns is
    /// set to the next half-edge around each face and along the boundary.
    /// </summary>
    public static TopologyGraph BuildMeshGraph(Model model)
    {
        TopologyGraph mesh;
        TopoNode halfEdge, twin;
        int neighbourIndex;
        TopoVertex[] vertices;
        TopoFace[] edges;
        List<TopoNode>[] halfEdgesPerTriangle;

        mesh = new TopologyGraph();
        mesh.GetHalfEdges().Capacity = 2 * model.fnz;
        TopoNode second;
        vertices = new TopoVertex[model.fno.Count];
        edges = new TopoFace[model.fnm.Count];

        model.__n3fb75988768a79291e2c97eb();

        foreach (Node2 vertCache in model.fno.Values)
        {
            TopoVertex vertex = new TopoVertex(vertCache.dsd, vertCache.dse);
            vertex.dsc = vertCache.dsc;
            vertex.dsf = vertCache.dsf;
            // Vertices are placed at their dsc index, so every dsc must lie within [0, fno.Count).
            vertices[vertCache.dsc] = vertex;
        }

        halfEdgesPerTriangle = new List<TopoNode>[model.fnm.Count];
        foreach (ThreeSlotRecord tri in model.fnm.Values)
        {
            TopoFace reg = new TopoFace((ComponentBase)null);
            reg.edj = tri.Revision;
            // Faces are indexed by record Revision, which must lie within [0, fnm.Count).
            edges[tri.Revision] = reg;

            halfEdgesPerTriangle[tri.Revision] = new List<TopoNode>(3);
        }

        int nextId = 0;
        int corner = 0;
        Dictionary<int, TopoNode> boundary = new Dictionary<int, TopoNode>();
        List<TopoNode> halfEdges = mesh.GetHalfEdges();
        LinkEntry triangle = new LinkEntry();
        LinkEntry neighbour = new LinkEntry();
        foreach (ThreeSlotRecord tri in model.fnm.Values)
        {
            int triangleIndex = tri.Revision;
            triangle.apd = tri;
            for (corner = 0; corner < 3; corner++)
            {
                triangle.ape = corner;
                triangle.aph(ref neighbour);
                neighbourIndex = neighbour.apd.Revision;
                // A shared side is created only from the record with the lower Revision, and a
                // side whose neighbour Revision is negative is always created, so a shared side is
                // not created twice.
                if ((triangleIndex < neighbourIndex) || (neighbourIndex < 0))
                {
                    TopoFace edge = edges[triangleIndex];
                    Node2 vA = triangle.apr();
                    Node2 vB = triangle.aps();
                    halfEdge = new TopoNode(vertices[vA.dsc], edge);
                    // The half-edge runs from apr() to aps() on this face. Its twin starts at
                    // aps() and belongs to the neighbour face, or to TopoFace.edi on the boundary.
                    twin = new TopoNode(vertices[vB.dsc], (neighbourIndex < 0) ? TopoFace.edi : edges[neighbourIndex]);
                    halfEdgesPerTriangle[triangleIndex].Add(halfEdge);
                    if (neighbourIndex >= 0)
                    {
                        halfEdgesPerTriangle[neighbourIndex].Add(twin);
                    }
                    else
                    {
                        // Boundary twins are keyed by their start vertex, so Dictionary.Add throws
                        // ArgumentException if two boundary twins start at the same vertex.
                        boundary.Add(vB.dsc, twin);
                    }
                    halfEdge.Entity.fbw = halfEdge;
                    twin.Entity.fbw = twin;
                    halfEdge.Parent = twin;
                    twin.Parent = halfEdge;
                    // Ids are handed out in pairs: the first side gets 0 and 1, and a twin's id is
                    // always one above its half-edge's.
                    halfEdge.Id = nextId++;
                    twin.Id = nextId++;
                    halfEdges.Add(halfEdge);
                    halfEdges.Add(twin);
                }
            }
        }

        // Each face needs three half-edges. If the first one's twin starts where the second
        // starts, the first ends there and the cycle runs 0 to 1 to 2; otherwise it runs 0 to 2 to
        // 1.
        foreach (List<TopoNode> triangleHalfEdges in halfEdgesPerTriangle)
        {
            halfEdge = triangleHalfEdges[0];
            second = triangleHalfEdges[1];
            if (halfEdge.Parent.Entity.dsc == second.Entity.dsc)
            {
                halfEdge.dns = second;
                second.dns = triangleHalfEdges[2];
                triangleHalfEdges[2].dns = halfEdge;
            }
            else
            {
                halfEdge.dns = triangleHalfEdges[2];
                second.dns = halfEdge;
                triangleHalfEdges[2].dns = second;
            }
        }
        // A boundary half-edge ends at its twin's start vertex, so its successor is the boundary
        // half-edge that starts there. A vertex with no such entry throws KeyNotFoundException.
        foreach (TopoNode boundaryHalfEdge in boundary.Values)
        {
            boundaryHalfEdge.dns = boundary[boundaryHalfEdge.Parent.Entity.dsc];
        }
        mesh.GetVertices().AddRange(vertices);
        mesh.GetFaces().AddRange(edges);
        return mesh;
    }
}
