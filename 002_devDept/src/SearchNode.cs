/// <summary>
/// Holds one step of a path: the cell it stands on, the node it was reached from, a cost and three
/// points, while ToString formats the cell's cqe value.
/// </summary>
internal sealed class SearchNode
{
	// Fields
	public LinkEntry Cell;
	public SearchNode Parent;
	public double Cost;
	public Node2 Point1;
	public Node2 Point2;
	public Node2 Point3;

	// Methods
	public SearchNode() {}
	public override string ToString()
	{
		return string.Format(StringLookup.fiz(1484120192), this.Cell.apd.cqe);
	}
}
