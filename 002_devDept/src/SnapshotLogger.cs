/*
 * Records successive text snapshots of a model's nodes, records and links into a temporary file,
 * then packs them gzip-compressed into one archive file. Calls must run Open, then Capture any
 * number of times, then Close, all on the single shared instance. Each written snapshot advances a
 * counter, and Close puts that count in a header line ahead of the snapshot lines. The node list
 * is written again only when node stamps differ from those stored at the previous write.
 */
using System;
using System.Globalization;
using System.IO;
using System.IO.Compression;
using System.Text;

internal sealed class SnapshotLogger
{
	/// <summary>
	/// Numbers are written in invariant culture, so the decimal separator does not depend on the
	/// machine's locale.
	/// </summary>
	private static NumberFormatInfo invariantFormat;
	private int counter;
	private string basePath;
	private StreamWriter writer;
	private string tempPath;
	private int[] lastNodeStamps;
	private int lastEntityCount;
	private static readonly SnapshotLogger instance;

	static SnapshotLogger()
	{
		invariantFormat = CultureInfo.InvariantCulture.NumberFormat;
		instance = new SnapshotLogger();
	}

	private SnapshotLogger()
	{
	}

	public static SnapshotLogger GetInstance()
	{
		return SnapshotLogger.instance;
	}

	public void Open(string path)
	{
		// Counter and base path are reset before the open-writer check, so an Open that throws
		// still overwrites them.
		this.counter = 0;
		this.basePath = path;
		if (this.writer != null)
		{
			throw new Exception(StringLookup.Get(1484128184));
		}
		// Snapshot lines collect in this temporary file until Close compresses and deletes it.
		this.tempPath = Path.GetTempFileName();
		this.writer = new StreamWriter(this.tempPath);
	}

	public void Capture(Model model, bool skipIfUnchanged)
	{
		this.WriteModel(model, skipIfUnchanged);
		this.lastEntityCount = model.GetEntityList().Count;
	}

	public void Close()
	{
		this.WriteArchive(this.basePath + StringLookup.Get(1484127859));
	}

	private void WriteArchive(string path)
	{
		if (this.writer != null)
		{
			this.writer.Flush();
			this.writer.Dispose();
			this.writer = null;
			// The header carries the final snapshot count, which is only known once writing has
			// ended.
			string s = StringLookup.Get(1484127847) + this.counter + Environment.NewLine;
			using (FileStream fileStream = new FileStream(path, FileMode.Create))
			{
				using (GZipStream gZipStream = new GZipStream(fileStream, CompressionMode.Compress, false))
				{
					byte[] bytes = Encoding.UTF8.GetBytes(s);
					gZipStream.Write(bytes, 0, bytes.Length);
					// The whole temporary file is read into memory in one call before being
					// compressed.
					bytes = File.ReadAllBytes(this.tempPath);
					gZipStream.Write(bytes, 0, bytes.Length);
				}
			}
			File.Delete(this.tempPath);
		}
	}

	private void WriteEntry(LogEntry entry)
	{
		this.writer.WriteLine(StringLookup.Get(1484127849), this.counter++);
	}

	private void WriteModel(Model model, bool skipIfUnchanged)
	{
		// With skipIfUnchanged, the entity count stored by the last Capture is compared with the
		// current link count; a skipped call writes nothing and does not advance the counter.
		if (this.lastEntityCount == model.Links.Count && skipIfUnchanged)
		{
			return;
		}
		this.writer.WriteLine(StringLookup.Get(1484127772), this.counter++);
		if (this.HasNodeListChanged(model))
		{
			this.StoreNodeStamps(model);
			this.writer.WriteLine(StringLookup.Get(1484127747), model.Nodes.Count);
			foreach (Node2 node in model.Nodes.Values)
			{
				this.writer.WriteLine(StringLookup.Get(1484127797), node.Index, node.U.ToString(SnapshotLogger.invariantFormat), node.V.ToString(SnapshotLogger.invariantFormat), node.Value);
			}
		}
		else
		{
			// When the stamps match, a marker line stands in for the node list.
			this.writer.WriteLine(StringLookup.Get(1484108700));
		}
		this.writer.WriteLine(StringLookup.Get(1484127747), model.Records.Count);
		ExtraEntry extra = default(ExtraEntry);
		extra.Slot = 0;
		foreach (Record record in model.Records.Values)
		{
			// Only records with a positive Index get a line, though the count above covers all
			// records.
			if (record.Index > 0)
			{
				extra.Record = record;
				Node2 first = extra.GetFirstNode();
				Node2 second = extra.GetSecondNode();
				this.writer.WriteLine(StringLookup.Get(1484127797), extra.Record.Index, first.Index, second.Index, extra.Record.Tag);
			}
		}
		LinkEntry link = default(LinkEntry);
		LinkEntry neighbour = default(LinkEntry);
		link.Slot = 0;
		this.writer.WriteLine(StringLookup.Get(1484127747), model.Links.Count);
		foreach (ThreeSlotRecord entry in model.Links.Values)
		{
			link.Entry = entry;
			Node2 node0 = link.GetNode0();
			Node2 node1 = link.GetNode1();
			Node2 node2 = link.GetNode2();
			// A missing corner node is written as -1.
			int index0 = (node0 == null) ? -1 : node0.Index;
			int index1 = (node1 == null) ? -1 : node1.Index;
			int index2 = (node2 == null) ? -1 : node2.Index;
			this.writer.Write(StringLookup.Get(1484127797), link.Entry.EntityId, index0, index1, index2);
			// Neighbours are read for slots 1, 2, then 0, so Slot ends at 0 for the next entry.
			link.Slot = 1;
			link.GetNeighbour(ref neighbour);
			int neighbour0 = neighbour.Entry.EntityId;
			link.Slot = 2;
			link.GetNeighbour(ref neighbour);
			int neighbour1 = neighbour.Entry.EntityId;
			link.Slot = 0;
			link.GetNeighbour(ref neighbour);
			int neighbour2 = neighbour.Entry.EntityId;
			this.writer.WriteLine(StringLookup.Get(1484127779), neighbour0, neighbour1, neighbour2);
		}
	}

	private bool HasNodeListChanged(Model model)
	{
		// With no stored stamps or a different node count, the list counts as changed; otherwise
		// stamps are compared in list order.
		if (this.lastNodeStamps == null || model.GetNodeList().Count != this.lastNodeStamps.Length)
		{
			return true;
		}
		int i = 0;
		foreach (Node2 current in model.GetNodeList())
		{
			if (current.Stamp != this.lastNodeStamps[i++])
			{
				return true;
			}
		}
		return false;
	}

	private void StoreNodeStamps(Model model)
	{
		if (this.lastNodeStamps == null || model.GetNodeList().Count != this.lastNodeStamps.Length)
		{
			// The array is reallocated only when the node count changes.
			this.lastNodeStamps = new int[model.GetNodeList().Count];
		}
		int num = 0;
		foreach (Node2 current in model.GetNodeList())
		{
			this.lastNodeStamps[num++] = current.Stamp;
		}
	}
}
