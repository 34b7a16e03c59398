/// <summary>
/// Holds a position and one TopoNode, and walks the ring of nodes reached from it by taking each
/// node's parent's child.
/// </summary>
internal sealed class TopoVertex : ComponentBase {
    internal TopoNode item;
    public TopoVertex(double x, double y) : base(x, y) {
    }
    public TopoVertex(double x, double y, TopoNode node) : base(x, y) {
        item = node;
    }
    public TopoNode GetItem() {
        return item;
    }
    public void SetItem(TopoNode node) {
        item = node;
    }
    /// <summary>
    /// Yields the held node first and stops when a step returns to its id; a null held node throws.
    /// </summary>
    public System.Collections.Generic.IEnumerable<TopoNode> EnumerateChain() {
        TopoNode node = GetItem();
        // The do-while yields the start node before this id is first compared.
        int depth = node.GetId();
        do {
            yield return node;
            node = node.GetParent().GetChild();
        } while (node.GetId() != depth);
    }
    public override string ToString() {
        return string.Format(StringLookup.fiz(1484123379), dsc);
    }
}
