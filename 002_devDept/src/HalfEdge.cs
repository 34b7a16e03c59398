/// Keyed slot of a surface, hashed on all of its indices except the one at the slot.
sealed class HalfEdge {
	public Surface Owner;
	public int Slot;
	/// <summary>
	/// Load fills exactly Indices.Length-1 entries, so the owner must have the index count given to
	/// the constructor.
	/// </summary>
	public int[] key;
	public uint hash;
	public HalfEdge next;
	public HalfEdge previous;

	public HalfEdge(int indexCount) {
		key=new int[indexCount-1];
	}

	public void Load(Surface owner,int slot,int reserved) {
		Owner=owner;
		Slot=slot;

		// Each step computes h = 32h + index, wrapping on uint overflow; for indices {4,7,9} at
		// slot 1 the key is {4,9} and the hash is 23→740→23689, so the order of the remaining
		// indices matters.
		uint h=23u;
		int[] indices=owner.Indices;
		int k=0;
		int i=0;

		for(;i<slot;i++) {
			key[k++]=indices[i];
			h+=31u*h+(uint)indices[i];
		}

		i=slot+1;

		for(;i<indices.Length;i++) {
			key[k++]=indices[i];
			h+=31u*h+(uint)indices[i];
		}

		hash=h;
	}

	public static bool SameKey(HalfEdge a,HalfEdge b,int length) {
		// Unequal hashes reject cheaply; otherwise each element of a's key is compared with b's at
		// the same position.
		if(a.hash!=b.hash) {
			return false;
		}

		int[] keyA=a.key;
		int[] keyB=b.key;

		for(int i=0;i<keyA.Length;i++) {
			if(keyA[i]!=keyB[i]) {
				return false;
			}
		}

		return true;
	}

	public static void SwapOwners(HalfEdge a,HalfEdge b) {
		// Each owner records the other's Id in Neighbors at its own slot, so the two surfaces
		// point at each other.
		a.Owner.Neighbors[a.Slot]=b.Owner.Id;
		b.Owner.Neighbors[b.Slot]=a.Owner.Id;
	}
}
