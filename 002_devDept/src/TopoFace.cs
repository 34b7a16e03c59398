/// <summary>
/// Holds a face's index, source component, owning node and enabled flag, each changed only through
/// plain getters and setters; constructors start every face enabled and copy the index from the
/// source when one is given.
/// </summary>
internal sealed class TopoFace
{
	public static readonly TopoFace Empty;

	internal int Index;

	internal int Revision;

	internal ComponentBase Source;

	internal TopoNode Owner;

	internal bool Enabled;

	static TopoFace()
	{
		TopoFace.Empty = new TopoFace(null);
		// Sets the shared Empty instance to -1, unlike the 0 that any other sourceless face keeps.
		TopoFace.Empty.Index = -1;
	}

	public TopoFace(ComponentBase source)
		: this(source, null)
	{
	}

	public TopoFace(ComponentBase source, TopoNode owner)
	{
		this.Source = source;
		this.Owner = owner;
		this.Enabled = true;
		if (source != null)
		{
			this.Index = source.dsg();
		}
	}

	public int GetIndex()
	{
		return this.Index;
	}

	public void SetIndex(int index)
	{
		this.Index = index;
	}

	public TopoNode GetOwner()
	{
		return this.Owner;
	}

	public void SetOwner(TopoNode owner)
	{
		this.Owner = owner;
	}

	public bool IsEnabled()
	{
		return this.Enabled;
	}

	public void SetEnabled(bool enabled)
	{
		this.Enabled = enabled;
	}

	public override string ToString()
	{
		return string.Format(StringLookup.fiz(1484123169), this.Index);
	}
}
