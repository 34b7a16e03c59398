/// <summary>
/// Three indices and a counter.
/// </summary>
internal sealed class IndexedTriple {
	public IndexedTriple() {
		Coordinates = new int[3];
		Index = 0;
	}

	/// <summary>
	/// Copies values into this instance's existing array, so Data must have no more coordinates
	/// than this one.
	/// </summary>
	public void CopyFrom(IndexedTriple Data) {
		Index = Data.Index;

		for (int i = 0; i < Data.Coordinates.Length; i++) {
			Coordinates[i] = Data.Coordinates[i];
		}
	}

	public void Reset() {
		Index = 0;

		for (int i = 0; i < Coordinates.Length; i++) {
			Coordinates[i] = 0;
		}
	}

	public int[] Coordinates;
	public int Index;
}
