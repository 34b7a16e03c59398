/*
 * Writes a triangle mesh model, or a log, to plain-text files. Every line format comes from
 * StringLookup.fiz, and numbers are written with invariant-culture formatting. The exporters share
 * state stored on the model objects. Nodes carry an index in dsc, and triangle records carry one
 * in Revision. ExportElementIndices and ExportSections assign Revision, and ExportEdges,
 * ExportFaceIndices and the second pass of ExportSections compare those values, with -1 meaning
 * there is no neighbour. ExportMeshText renumbers dsc, which changes the order and the indices
 * that later node and element exports write.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using devDept.Geometry;
using devDept.Velsadex;

internal static class ResultsWriter
{
    /// <summary>
    /// Invariant culture keeps the decimal separator the same on every machine locale.
    /// </summary>
    private static System.Globalization.NumberFormatInfo numberFormat = System.Globalization.CultureInfo.InvariantCulture.NumberFormat;

    public static void ExportToFiles(Model model, string path)
    {
        // Writes two files next to path with lookup-chosen extensions. The second call also
        // assigns each triangle's Revision.
        ExportWithDefaults(model, Path.ChangeExtension(path, StringLookup.fiz(1484127971)));
        ExportElementIndices(model, Path.ChangeExtension(path, StringLookup.fiz(1484127895)));
    }

    public static void ExportToFile(Model model, string path)
    {
        using (var writer = new StreamWriter(path))
        {
            WriteNodes(writer, model);
        }
    }

    private static void WriteNodes(StreamWriter writer, Model model)
    {
        int count = model.fno.Count;
        CameraSettings settings = model.fok;
        // When pitch clamping is on, the header count is reduced by fny, and WriteNodeList is told
        // to skip nodes marked Removed.
        if (settings.IsClampingPitch())
            count = model.fno.Count - model.fny;

        // A null writer returns only after count and settings have already been read from the
        // model.
        if (writer == null)
            return;

        writer.WriteLine(StringLookup.fiz(1484127797), count, model.foa, model.fob, settings.IsFullRotation() ? StringLookup.fiz(1484108745) : StringLookup.fiz(1484108700));

        // An unset ordering is resolved by the model call before the branch below reads fol.
        if (model.fol == tp.None)
            model.__n3fb75988768a79291e2c97eb();

        if (model.fol == tp.Sequential)
        {
            // Sequential order writes nodes in dictionary order. Otherwise each node is placed at
            // its dsc slot, so every dsc must be a distinct index from 0 to Count-1.
            WriteNodeList(writer, model.fno.Values, settings.IsFullRotation(), model.fob, settings.IsClampingPitch());
            return;
        }

        var ordered = new Node2[model.fno.Count];
        foreach (Node2 node in model.fno.Values)
            ordered[node.dsc] = node;

        WriteNodeList(writer, ordered, settings.IsFullRotation(), model.fob, settings.IsClampingPitch());
    }

    private static void WriteNodeList(StreamWriter writer, IEnumerable<Node2> nodes, bool writeMarkers, int attributeCount, bool skipRemoved)
    {
        // The index counts only written nodes, so skipped ones leave no gaps. For example, nodes
        // A, B (Removed) and C are written as 0 and 1.
        int index = 0;
        foreach (Node2 node in nodes)
        {
            if (skipRemoved && node.cbs == pv.Removed)
                continue;

            // Each line holds the index, dsd and dse, then attributeCount values from cbr, then
            // dsf when markers are on.
            writer.Write(StringLookup.fiz(1484126739), index, node.dsd.ToString(numberFormat), node.dse.ToString(numberFormat));
            for (int i = 0; i < attributeCount; i++)
                writer.Write(StringLookup.fiz(1484126733), node.cbr[i].ToString(numberFormat));
            if (writeMarkers)
                writer.Write(StringLookup.fiz(1484126733), node.dsf);
            writer.WriteLine();
            index++;
        }
    }

    public static void ExportElementIndices(Model model, string path)
    {
        // The header's second field is 1 or 0, and it decides whether each line ends with Count2.
        bool writeAttributes = model.fok.IsFlagged;
        int index = 0;
        LinkEntry entry = default(LinkEntry);
        // ape stays 0, so apr, aps and apt return the three nodes starting from slot 0 of each
        // record.
        entry.ape = 0;

        using (var writer = new StreamWriter(path))
        {
            writer.WriteLine(StringLookup.fiz(1484126774), model.fnm.Count, writeAttributes ? 1 : 0);
            foreach (ThreeSlotRecord record in model.fnm.Values)
            {
                entry.apd = record;
                Node2 first = entry.apr();
                Node2 second = entry.aps();
                Node2 third = entry.apt();
                writer.Write(StringLookup.fiz(1484127797), index, first.dsc, second.dsc, third.dsc);
                if (writeAttributes)
                    writer.Write(StringLookup.fiz(1484126733), entry.apd.Count2);
                writer.WriteLine();
                // Storing the write index in Revision gives each triangle the number that the edge
                // and face exporters compare.
                record.Revision = index++;
            }
        }
    }

    public static void ExportModel(LogEntry log, string path)
    {
        // This flag decides whether segment lines carry a third value. Node lines are written with
        // no attributes and no removal skipping.
        bool writeSegmentMarkers = log.__n79430cb60680a3ca8966f186();

        using (var writer = new StreamWriter(path))
        {
            writer.WriteLine(StringLookup.fiz(1484126758), log.__n50436f8b4d102b23b3279e2a().Count, log.__n066b5e6a69ea9854736dfadb() ? StringLookup.fiz(1484108745) : StringLookup.fiz(1484108700));
            WriteNodeList(writer, log.__n50436f8b4d102b23b3279e2a(), log.__n066b5e6a69ea9854736dfadb(), 0, false);

            writer.WriteLine(StringLookup.fiz(1484108150), log.__nbd342066b8c3d0a897d2626f().Count, writeSegmentMarkers ? StringLookup.fiz(1484108745) : StringLookup.fiz(1484108700));
            int index = 0;
            foreach (zq segment in log.__nbd342066b8c3d0a897d2626f())
            {
                if (writeSegmentMarkers)
                    writer.WriteLine(StringLookup.fiz(1484127797), index, segment.__nb2521daeaafdbd36b0bd6d83(), segment.__ne04fa3e1c42b3594f1a4288c(), segment.__n995a127ea4bd992a41f6ae54());
                else
                    writer.WriteLine(StringLookup.fiz(1484126739), index, segment.__nb2521daeaafdbd36b0bd6d83(), segment.__ne04fa3e1c42b3594f1a4288c());
                index++;
            }

            index = 0;
            writer.WriteLine(StringLookup.fiz(1484127747), log.__n70c45c1c51bfb703fbe9c54b().Count);
            foreach (ComponentBase hole in log.__n70c45c1c51bfb703fbe9c54b())
                writer.WriteLine(StringLookup.fiz(1484126739), index++, hole.GetX().ToString(numberFormat), hole.GetY().ToString(numberFormat));

            // The region section, header included, is left out entirely when there are no regions.
            if (log.__n2f1f2b5928e62d29622ec2f8().Count > 0)
            {
                index = 0;
                writer.WriteLine(StringLookup.fiz(1484127747), log.__n2f1f2b5928e62d29622ec2f8().Count);
                foreach (ca region in log.__n2f1f2b5928e62d29622ec2f8())
                {
                    writer.WriteLine(StringLookup.fiz(1484127797), index, region.awn.GetX().ToString(numberFormat), region.awn.GetY().ToString(numberFormat), region.awo);
                    index++;
                }
            }
        }
    }

    public static void ExportWithDefaults(Model model, string path)
    {
        ExportDocument(model, path, true);
    }

    public static void ExportDocument(Model model, string path, bool includeNodes)
    {
        bool writeMarkers = model.fok.IsFullRotation();
        ExtraEntry entry = default(ExtraEntry);

        using (var writer = new StreamWriter(path))
        {
            if (includeNodes)
                WriteNodes(writer, model);
            else
                writer.WriteLine(StringLookup.fiz(1484126928), model.foa, model.fob, writeMarkers ? StringLookup.fiz(1484108745) : StringLookup.fiz(1484108700));

            writer.WriteLine(StringLookup.fiz(1484108150), model.fnn.Count, writeMarkers ? StringLookup.fiz(1484108745) : StringLookup.fiz(1484108700));
            entry.gag = 0;
            int index = 0;
            foreach (Record record in model.fnn.Values)
            {
                entry.gaf = record;
                Node2 start = entry.gak();
                Node2 end = entry.gal();
                // The third column, bqf, appears only when full rotation is on.
                if (writeMarkers)
                    writer.WriteLine(StringLookup.fiz(1484127797), index, start.dsc, end.dsc, entry.gaf.bqf);
                else
                    writer.WriteLine(StringLookup.fiz(1484126739), index, start.dsc, end.dsc);
                index++;
            }

            index = 0;
            writer.WriteLine(StringLookup.fiz(1484127747), model.fns.Count);
            foreach (ComponentBase hole in model.fns)
                writer.WriteLine(StringLookup.fiz(1484126739), index++, hole.GetX().ToString(numberFormat), hole.GetY().ToString(numberFormat));

            if (model.fnt.Count > 0)
            {
                index = 0;
                writer.WriteLine(StringLookup.fiz(1484127747), model.fnt.Count);
                foreach (ca region in model.fnt)
                {
                    writer.WriteLine(StringLookup.fiz(1484127797), index, region.awn.GetX().ToString(numberFormat), region.awn.GetY().ToString(numberFormat), region.awo);
                    index++;
                }
            }
        }
    }

    public static void ExportEdges(Model model, string path)
    {
        CameraSettings settings = model.fok;
        LinkEntry current = default(LinkEntry);
        LinkEntry neighbor = default(LinkEntry);
        ExtraEntry edge = default(ExtraEntry);

        using (var writer = new StreamWriter(path))
        {
            // The header count is fnz, not a count of the lines written below.
            writer.WriteLine(StringLookup.fiz(1484108150), model.fnz, settings.IsFullRotation() ? StringLookup.fiz(1484108745) : StringLookup.fiz(1484108700));
            long index = 0L;
            foreach (ThreeSlotRecord record in model.fnm.Values)
            {
                current.apd = record;
                for (current.ape = 0; current.ape < 3; current.ape++)
                {
                    current.aph(ref neighbor);
                    // Each shared edge is written once, from the triangle with the lower Revision.
                    // For example, triangles 3 and 7 share an edge, and it is written only while
                    // visiting 3. Boundary edges, whose neighbour Revision is -1, are always
                    // written. This needs Revision values assigned beforehand.
                    if (current.apd.Revision < neighbor.apd.Revision || neighbor.apd.Revision == -1)
                    {
                        Node2 start = current.apr();
                        Node2 end = current.aps();
                        if (settings.IsFullRotation())
                        {
                            // When Enabled is on, the marker is bqf from the adjacent edge record,
                            // or 0 when its bqb is -1. When it is off, the marker only shows
                            // whether the edge is a boundary edge.
                            if (settings.Enabled)
                            {
                                current.aph(ref edge);
                                if (edge.gaf.bqb == -1)
                                    writer.WriteLine(StringLookup.fiz(1484127797), index, start.dsc, end.dsc, 0);
                                else
                                    writer.WriteLine(StringLookup.fiz(1484127797), index, start.dsc, end.dsc, edge.gaf.bqf);
                            }
                            else
                            {
                                writer.WriteLine(StringLookup.fiz(1484127797), index, start.dsc, end.dsc, neighbor.apd.Revision == -1 ? StringLookup.fiz(1484108745) : StringLookup.fiz(1484108700));
                            }
                        }
                        else
                        {
                            writer.WriteLine(StringLookup.fiz(1484126739), index, start.dsc, end.dsc);
                        }
                        index++;
                    }
                }
            }
        }
    }

    public static void ExportFaceIndices(Model model, string path)
    {
        LinkEntry entry = default(LinkEntry);
        LinkEntry neighbor = default(LinkEntry);
        int index = 0;

        using (var writer = new StreamWriter(path))
        {
            writer.WriteLine(StringLookup.fiz(1484126924), model.fnm.Count);
            foreach (ThreeSlotRecord record in model.fnm.Values)
            {
                entry.apd = record;
                // Neighbours are read in the slot order 1, 2, 0, so the third column comes from
                // slot 0.
                entry.ape = 1;
                entry.aph(ref neighbor);
                int first = neighbor.apd.Revision;
                entry.ape = 2;
                entry.aph(ref neighbor);
                int second = neighbor.apd.Revision;
                entry.ape = 0;
                entry.aph(ref neighbor);
                int third = neighbor.apd.Revision;
                writer.WriteLine(StringLookup.fiz(1484127797), index++, first, second, third);
            }
        }
    }

    public static void ExportSections(Model model, string path)
    {
        // xi and eta are passed by ref to ftv and reused for every triangle.
        double xi = 0d;
        double eta = 0d;
        int index = 0;
        LinkEntry entry = default(LinkEntry);
        LinkEntry neighbor = default(LinkEntry);
        entry.ape = 0;

        using (var writer = new StreamWriter(path))
        {
            writer.WriteLine(StringLookup.fiz(1484126960), model.fnm.Count, model.fob);
            foreach (ThreeSlotRecord record in model.fnm.Values)
            {
                entry.apd = record;
                Node2 first = entry.apr();
                Node2 second = entry.aps();
                Node2 third = entry.apt();
                ComponentBase center = abu.ftv(first, second, third, ref xi, ref eta);
                writer.Write(StringLookup.fiz(1484126739), index, center.GetX().ToString(numberFormat), center.GetY().ToString(numberFormat));
                // fob copies of a fixed lookup string follow each centre, one per attribute.
                for (int i = 0; i < model.fob; i++)
                    writer.Write(StringLookup.fiz(1484126946));
                writer.WriteLine();
                // The first pass assigns Revision, so the second pass can compare neighbours
                // without an earlier export.
                entry.apd.Revision = index++;
            }

            writer.WriteLine(StringLookup.fiz(1484126869), model.fnz);
            index = 0;
            foreach (ThreeSlotRecord record in model.fnm.Values)
            {
                entry.apd = record;
                for (entry.ape = 0; entry.ape < 3; entry.ape++)
                {
                    entry.aph(ref neighbor);
                    if (entry.apd.Revision < neighbor.apd.Revision || neighbor.apd.Revision == -1)
                    {
                        int own = entry.apd.Revision;
                        if (neighbor.apd.Revision == -1)
                        {
                            Node2 start = entry.apr();
                            Node2 end = entry.aps();
                            // A boundary edge writes the edge vector rotated a quarter turn, as
                            // (end.y − start.y, start.x − end.x). For example, start (0,0) and end
                            // (1,0) give (0,−1).
                            writer.WriteLine(StringLookup.fiz(1484126873), index, own, (end[1] - start[1]).ToString(numberFormat), (start[0] - end[0]).ToString(numberFormat));
                        }
                        else
                        {
                            // An interior edge writes its own Revision and the neighbour's
                            // Revision.
                            writer.WriteLine(StringLookup.fiz(1484126739), index, own, neighbor.apd.Revision);
                        }
                        index++;
                    }
                }
            }
        }
    }

    public static void ExportMeshText(Model model, string path)
    {
        long nodeCount = model.fno.Count;
        if (model.fok.IsClampingPitch())
            nodeCount = model.fno.Count - model.fny;
        int index = 0;

        using (var writer = new StreamWriter(path))
        {
            writer.WriteLine(StringLookup.fiz(1484126896));
            writer.WriteLine(StringLookup.fiz(1484126906), nodeCount, model.fnm.Count, model.fnz);
            foreach (Node2 node in model.fno.Values)
            {
                if (model.fok.IsClampingPitch() && node.cbs == pv.Removed)
                    continue;
                writer.WriteLine(StringLookup.fiz(1484121430), node[0].ToString(numberFormat), node[1].ToString(numberFormat));
                // dsc is overwritten with the write order. The element loop below depends on this
                // because it writes these new dsc values.
                node.dsc = index++;
            }

            LinkEntry entry = default(LinkEntry);
            entry.ape = 0;
            foreach (ThreeSlotRecord record in model.fnm.Values)
            {
                entry.apd = record;
                Node2 first = entry.apr();
                Node2 second = entry.aps();
                Node2 third = entry.apt();
                // Each triangle line refers to the dsc values just assigned, so the node loop has
                // to run first.
                writer.WriteLine(StringLookup.fiz(1484121421), first.dsc, second.dsc, third.dsc);
            }
        }
    }
}
