internal sealed class NodeList
{
	public NodeList()
	{
	}

	public o First()
	{
		return this.head;
	}

	/// <summary>
	/// A node appended while still linked elsewhere keeps a stale forward pointer.
	/// </summary>
	public void Append(o node)
	{
		if (this.tail != null)
		{
			this.tail.amo = node;
		}
		node.amn = this.tail;
		this.tail = node;
		if (this.head == null)
		{
			this.head = node;
		}
	}

	/// <summary>
	/// The node must belong to this list. Its links are cleared afterward so that it can be
	/// appended again.
	/// </summary>
	public void Remove(o node)
	{
		if (node.amn != null)
		{
			node.amn.amo = node.amo;
		}
		else if (node.amn == null)
		{
			this.head = node.amo;
		}
		if (node.amo != null)
		{
			node.amo.amn = node.amn;
		}
		else if (node.amo == null)
		{
			this.tail = node.amn;
		}
		node.amo = null;
		node.amn = null;
	}

	private o head;

	private o tail;
}
