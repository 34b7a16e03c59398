/*
 * Builds a Model from a set of 2D points. It first encloses the points' bounds in a large triangle
 * of three extra nodes, then inserts each point in turn. Points whose insertion reports an
 * internal boundary edge intersection are marked and counted. A final walk over the linked entries
 * returns a step count, which is stored in the model's foc before the model is returned.
 */
using System.Collections.Generic;

internal sealed class ProfileBuilder : ICollectionResolver
{
	// Fields
	private Model model;

	// Methods
	public ProfileBuilder() {}
	public Solid2 ResolveCollection(ICollection<Node2> ambientPoints)
	{
		this.model = new Model();
		this.model.fot(ambientPoints);
		LinkEntry entry = default(LinkEntry);
		this.CreateSuperTriangle();
		foreach (Node2 point in this.model.fno.Values)
		{
			// Each insertion starts from the model's fom entry.
			entry.apd = this.model.fom;
			ExtraEntry extra = default(ExtraEntry);
			switch (this.model.fot(point, ref entry, ref extra, false, false))
			{
				// Only this insertion outcome is acted on: it is logged when logging is on, the
				// point's cbs is set, and the model's fny counter goes up by one.
				case sh.InternalBoundaryEdgeIntersected:
				{
					if (Logger.bab())
					{
						Logger.bac().__nce9fae5146c7a5cd539a1f51(StringLookup.fiz(1484121975), StringLookup.fiz(1484121856));
					}
					point.cbs = pv.InnerLoopEdgeRemoved;
					this.model.fny++;
					break;
				}
			}
		}
		this.model.foc = this.CloseHull();
		return this.model;
	}
	private void CreateSuperTriangle()
	{
		LinkEntry entry = default(LinkEntry);
		adu bounds = this.model.fnu;
		// Size is the larger of gfb and gfc. Zero becomes 1 so a single point, or points that all
		// coincide, still get a triangle of nonzero size.
		double size = bounds.gfb();
		if (bounds.gfc() > size)
		{
			size = bounds.gfc();
		}
		if (size == 0.0)
		{
			size = 1.0;
		}
		// With size 10, the first two nodes lie 500 beyond gex and gey and 400 past gez, and the
		// third sits midway between gex and gey, 600 past gfa.
		this.model.fog = new Node2(bounds.gex() - (50.0 * size), bounds.gez() - (40.0 * size));
		this.model.foh = new Node2(bounds.gey() + (50.0 * size), bounds.gez() - (40.0 * size));
		this.model.foi = new Node2(0.5 * (bounds.gex() + bounds.gey()), bounds.gfa() + (60.0 * size));
		this.model.fot(ref entry);
		entry.aph(this.model.fog);
		entry.api(this.model.foh);
		entry.apj(this.model.foi);
		this.model.fom.cqg[0] = entry;
	}
	private int CloseHull()
	{
		LinkEntry start = default(LinkEntry);
		LinkEntry opposite = default(LinkEntry);
		LinkEntry next = default(LinkEntry);
		LinkEntry current = default(LinkEntry);
		LinkEntry last = default(LinkEntry);
		LinkEntry neighbor = default(LinkEntry);
		// Nodes are marked during the walk only when the model's fok.eja() is false.
		bool markNodes = !this.model.fok.eja();
		current.apd = this.model.fom;
		current.ape = 0;
		current.api();
		current.apj(ref last);
		current.apj();
		current.api();
		current.apj(ref start);
		start.api();
		current.api(ref next);
		next.api();
		// A cqf of -1 on the next entry moves start one step on before it is stored as the model's
		// first entry.
		if (next.apd.cqf == -1)
		{
			start.apk();
			start.api();
		}
		this.model.fom.cqg[0] = start;
		// The counter starts at -2, so the returned value is two less than the number of loop
		// passes (five passes return 3).
		int count = -2;
		while (!current.aph(last))
		{
			count++;
			current.apj(ref neighbor);
			neighbor.api();
			if (markNodes && (neighbor.apd.cqf != -1))
			{
				Node2 node = neighbor.apr();
				// Only nodes whose dsf is still 0 are set to 1; any other value is left as it is.
				if (node.dsf == 0)
				{
					node.dsf = 1;
				}
			}
			neighbor.api(this.model.fom);
			current.api(ref opposite);
			opposite.aph(ref current);
			this.model.fot(opposite.apd);
			if (current.apd.cqf == -1)
			{
				neighbor.apq(ref current);
			}
		}
		this.model.fot(last.apd);
		return count;
	}
}
