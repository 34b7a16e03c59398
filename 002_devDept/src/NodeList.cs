/// <summary>
/// A doubly linked list of o nodes tracked by head and tail. Append links a node after the tail,
/// and Remove splices a node out, updates head or tail when the node sits at an end, and clears the
/// node's links.
/// </summary>
internal sealed class NodeList
{
	public NodeList()
	{
	}

	public o First()
	{
		return this.head;
	}

	public void Append(o node)
	{
		if (this.tail != null)
		{
			this.tail.Next = node;
		}
		node.Previous = this.tail;
		this.tail = node;
		if (this.head == null)
		{
			this.head = node;
		}
	}

	public void Remove(o node)
	{
		if (node.Previous != null)
		{
			node.Previous.Next = node.Next;
		}
		else if (node.Previous == null)
		{
			this.head = node.Next;
		}
		if (node.Next != null)
		{
			node.Next.Previous = node.Previous;
		}
		else if (node.Next == null)
		{
			this.tail = node.Previous;
		}
		node.Next = null;
		node.Previous = null;
	}

	private o head;

	private o tail;
}
