/// Reference to one corner of a face; lets callers walk around and across the faces.
struct LinkEntry {
	internal ThreeSlotRecord Face;
	internal int Index;
	/// <summary>
	/// Corner steps are cyclic, 0→1→2→0 forward and 0→2→1→0 back; Index must be 0..2 or the lookups
	/// throw.
	/// </summary>
	static readonly int[] s_Next={1,2,0};
	static readonly int[] s_Prev={2,0,1};

	public ThreeSlotRecord Face2() {
		return Face;
	}

	public void SetFace(ThreeSlotRecord value) {
		Face=value;
	}

	public override string ToString() {
		// Null Face gives a fixed looked-up string; otherwise EntityId is formatted into a
		// looked-up pattern.
		if(Face==null) {
			return StringLookup.Get(1484123360);
		}

		return string.Format(StringLookup.Get(1484123277),Face.EntityId);
	}

	public void GetAcrossEdge(ref LinkEntry other) {
		// Face.Links[Index] holds the face and corner reached across the edge tied to this corner;
		// Get methods write into other and leave this entry as it is, while Move methods change it
		// in place.
		other.Face=Face.Links[Index].Face;
		other.Index=Face.Links[Index].Index;
	}

	public void CrossEdge() {
		// The old Index is kept in num because Index is overwritten before Face, and both reads
		// must come from the current face's link.
		int num=Index;
		Index=Face.Links[num].Index;
		Face=Face.Links[num].Face;
	}

	public void GetNextCorner(ref LinkEntry other) {
		other.Face=Face;
		other.Index=s_Next[Index];
	}

	public void MoveNextCorner() {
		Index=s_Next[Index];
	}

	public void GetPrevCorner(ref LinkEntry other) {
		other.Face=Face;
		other.Index=s_Prev[Index];
	}

	public void MovePrevCorner() {
		Index=s_Prev[Index];
	}

	public void GetPrevCornerAcross(ref LinkEntry other) {
		other.Face=Face;
		other.Index=s_Prev[Index];
		int num=other.Index;
		other.Index=other.Face.Links[num].Index;
		other.Face=other.Face.Links[num].Face;
	}

	public void MoveNextAcross() {
		// Steps back one corner and then crosses, the same steps GetPrevCornerAcross writes into
		// another entry.
		Index=s_Prev[Index];
		int num=Index;
		Index=Face.Links[num].Index;
		Face=Face.Links[num].Face;
	}

	public void GetAcrossNextCorner(ref LinkEntry other) {
		other.Face=Face.Links[Index].Face;
		other.Index=Face.Links[Index].Index;
		other.Index=s_Next[other.Index];
	}

	public void MoveAcrossPrev() {
		int num=Index;
		Index=Face.Links[num].Index;
		Face=Face.Links[num].Face;
		// Crosses first, then steps forward on the reached face; with Links[0] = (F2, 2) from
		// corner 0 this lands on F2 corner 0.
		Index=s_Next[Index];
	}

	public void GetAcrossPrevCorner(ref LinkEntry other) {
		other.Face=Face.Links[Index].Face;
		other.Index=Face.Links[Index].Index;
		other.Index=s_Prev[other.Index];
	}

	public void MoveAcrossNext() {
		int num=Index;
		Index=Face.Links[num].Index;
		Face=Face.Links[num].Face;
		Index=s_Prev[Index];
	}

	public void GetNextCornerAcross(ref LinkEntry other) {
		other.Face=Face;
		other.Index=s_Next[Index];
		int num=other.Index;
		other.Index=other.Face.Links[num].Index;
		other.Face=other.Face.Links[num].Face;
	}

	public void MoveNextThenAcross() {
		Index=s_Next[Index];
		int num=Index;
		Index=Face.Links[num].Index;
		Face=Face.Links[num].Face;
	}

	public void GetNextAcrossCorner(ref LinkEntry other) {
		other.Face=Face.Links[Index].Face;
		other.Index=Face.Links[Index].Index;
		other.Index=s_Next[other.Index];
		int num=other.Index;
		other.Index=other.Face.Links[num].Index;
		other.Face=other.Face.Links[num].Face;
	}

	public void MoveBoundaryPrev() {
		int num=Index;
		Index=Face.Links[num].Index;
		Face=Face.Links[num].Face;
		// Two crossings with a forward step between; a crossing that yields a null Face makes the
		// next Links access throw.
		Index=s_Next[Index];
		num=Index;
		Index=Face.Links[num].Index;
		Face=Face.Links[num].Face;
	}

	public void GetBoundaryPrev(ref LinkEntry other) {
		other.Face=Face.Links[Index].Face;
		other.Index=Face.Links[Index].Index;
		other.Index=s_Prev[other.Index];
		int num=other.Index;
		other.Index=other.Face.Links[num].Index;
		other.Face=other.Face.Links[num].Face;
	}

	public void MoveBoundaryNext() {
		int num=Index;
		Index=Face.Links[num].Index;
		Face=Face.Links[num].Face;
		Index=s_Prev[Index];
		num=Index;
		Index=Face.Links[num].Index;
		Face=Face.Links[num].Face;
	}

	/// <summary>
	/// These read Face.Primaries at the next, previous or current corner; the setters below write
	/// the same slots.
	/// </summary>
	public Node2 VertexNext() {
		return Face.Primaries[s_Next[Index]];
	}

	public Node2 VertexPrev() {
		return Face.Primaries[s_Prev[Index]];
	}

	public Node2 Vertex() {
		return Face.Primaries[Index];
	}

	public void CopyTo(ref LinkEntry other) {
		other.Face=Face;
		other.Index=Index;
	}

	internal void SetVertexNext(Node2 node) {
		Face.Primaries[s_Next[Index]]=node;
	}

	internal void SetVertexPrev(Node2 node) {
		Face.Primaries[s_Prev[Index]]=node;
	}

	internal void SetVertex(Node2 node) {
		Face.Primaries[Index]=node;
	}

	///< Link the other corner and this one to each other.
	internal void SwapWith(ref LinkEntry other) {
		// Both faces are updated so each corner's link points back at the other.
		Face.Links[Index].Face=other.Face;
		Face.Links[Index].Index=other.Index;
		other.Face.Links[other.Index].Face=Face;
		other.Face.Links[other.Index].Index=Index;
	}

	internal void AttachFace(ThreeSlotRecord face) {
		Face.Links[Index].Face=face;
		// Links this corner to corner 0 of face in one direction only; face's own Links stay as
		// they are.
		Face.Links[Index].Index=0;
	}

	internal bool IsSameAs(LinkEntry other) {
		return Face==other.Face && Index==other.Index;
	}

	internal void MarkVisited() {
		// The flag belongs to the face, so marking through any of its three corners marks them
		// all.
		Face.IsActive=true;
	}

	internal void ClearVisited() {
		Face.IsActive=false;
	}

	internal bool IsVisited() {
		return Face.IsActive;
	}

	internal void ReadRecord(ref ExtraEntry entry) {
		entry=Face.Extras[Index];
	}

	internal void WriteRecord(ref ExtraEntry entry) {
		Face.Extras[Index]=entry;
		// Besides storing entry on this corner, a copy of this LinkEntry goes into the group's
		// Entries at entry.Position.
		entry.Group.Entries[entry.Position]=this;
	}

	internal void SetGroup(Record group) {
		Face.Extras[Index].Group=group;
	}

	internal static bool IsBoundary(ThreeSlotRecord face) {
		// Only Links[0].Face is tested; ClearBoundary nulls the Face of Links[0] and Links[2] and
		// leaves Links[1] and all indices unchanged.
		return face.Links[0].Face==null;
	}

	internal static void ClearBoundary(ThreeSlotRecord face) {
		face.Links[0].Face=null;
		face.Links[2].Face=null;
	}
}
