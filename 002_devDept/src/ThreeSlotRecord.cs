/*
 * Holds one entity's three fixed slots each of primaries, links and extras, read either by index
 * or through accessors for positions 0, 1 and 2. Primary accessors return -1 for an empty slot,
 * while GetLinkedEntity and GetExtra return null when the stored entity's id field is -1.
 */
using System.Resources;

#pragma warning disable 1591

public sealed class ThreeSlotRecord : EntityBase
{
	internal int EntityId;
	internal int Revision;
	internal LinkEntry[] Links;
	internal ExtraEntry[] Extras;
	internal Node2[] Primaries;
	internal int Count2;
	internal double Weight2;
	internal bool IsActive;
	public ThreeSlotRecord()
	{
		// All three arrays have length 3, so the index-taking getters accept only 0 to 2 and throw
		// IndexOutOfRangeException otherwise.
		Extras = new ExtraEntry[3];
		Primaries = new Node2[3];
		Links = new LinkEntry[3];
	}

	[System.Runtime.CompilerServices.SpecialName]
	public int GetRevision()
	{
		return Revision;
	}

	[System.Runtime.CompilerServices.SpecialName]
	public void SetRevision(int value)
	{
		Revision = value;
	}

	[System.Runtime.CompilerServices.SpecialName]
	public int FirstPrimaryDsc()
	{
		if (Primaries[0] != null)
		{
			return Primaries[0].dsc;
		}
		return -1;
	}

	[System.Runtime.CompilerServices.SpecialName]
	public int SecondPrimaryDsc()
	{
		if (Primaries[1] != null)
		{
			return Primaries[1].dsc;
		}
		return -1;
	}

	[System.Runtime.CompilerServices.SpecialName]
	public int ThirdPrimaryDsc()
	{
		if (Primaries[2] != null)
		{
			return Primaries[2].dsc;
		}
		return -1;
	}

	public Node2 GetPrimary(int index)
	{
		return Primaries[index];
	}

	[System.Runtime.CompilerServices.SpecialName]
	public bool IsEnabled()
	{
		return true;
	}

	[System.Runtime.CompilerServices.SpecialName]
	public int FirstLinkRevision()
	{
		// No null check is made here, unlike the primary accessors.
		return Links[0].Face.Revision;
	}

	[System.Runtime.CompilerServices.SpecialName]
	public int SecondLinkRevision()
	{
		return Links[1].Face.Revision;
	}

	[System.Runtime.CompilerServices.SpecialName]
	public int ThirdLinkRevision()
	{
		return Links[2].Face.Revision;
	}

	public EntityBase GetLinkedEntity(int index)
	{
		// A Face whose EntityId is -1 counts as an empty link and yields null.
		if (Links[index].Face.EntityId != -1)
			return Links[index].Face;

		return null;
	}

	public ExtraEntity GetExtra(int index)
	{
		if (Extras[index].gaf.bqb != -1)
		{
			return Extras[index].gaf;
		}
		return null;
	}

	[System.Runtime.CompilerServices.SpecialName]
	public double Weight()
	{
		return Weight2;
	}

	[System.Runtime.CompilerServices.SpecialName]
	public void SetWeight(double val)
	{
		Weight2 = val;
	}

	[System.Runtime.CompilerServices.SpecialName]
	public int Count()
	{
		return Count2;
	}

	public override int GetHashCode()
	{
		// The hash depends only on EntityId, so changing it while the record sits in a hash-based
		// collection strands the entry.
		return EntityId;
	}

	public override string ToString()
	{
		return string.Format(StringLookup.fiz(1484123299), EntityId);
	}

}
