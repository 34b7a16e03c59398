/*
 * Pairs two sequences whose element types are tied by the generic constraints. Create rejects a
 * null source with ArgumentNullException and otherwise hands source and options to kn.cmj. The
 * setters are internal, so only code in this assembly fills the sequences.
 */
using System;
using System.Collections.Generic;

internal sealed class QueryResult<TFirst, TSecond> where TFirst : IDoubleSource where TSecond : ArrayHolder<TFirst, TSecond>, new()
{
	// Fields
	private IEnumerable<TFirst> firstItems;
	private IEnumerable<TSecond> secondItems;

	// Methods
	internal QueryResult() {}
	public IEnumerable<TFirst> FirstItems()
	{
		return this.firstItems;
	}
	internal void FirstItems(IEnumerable<TFirst> value)
	{
		this.firstItems = value;
	}
	public IEnumerable<TSecond> SecondItems()
	{
		return this.secondItems;
	}
	internal void SecondItems(IEnumerable<TSecond> value)
	{
		this.secondItems = value;
	}
	public static QueryResult<TFirst, TSecond> Create(IList<TFirst> source, ep options)
	{
		if (source == null)
		{
			throw new ArgumentNullException(StringLookup.fiz(1484110552));
		}
		return kn.cmj<TFirst, TSecond>(source, options);
	}
}
