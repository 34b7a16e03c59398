/// <summary>
/// Holds two integers fixed at construction and read through GetFirstIndex and GetSecondIndex. The
/// setters are private, so the pair never changes after the constructor passes oh.IndexPair to the
/// base.
/// </summary>
internal sealed class IndexPair : IndexedEntityBase
{
    private int firstIndex;
    private int secondIndex;
    public IndexPair(int n1, int n2)
        : base(oh.IndexPair)
    {
        this.SetFirstIndex(n1);
        this.SetSecondIndex(n2);
    }

    public int GetFirstIndex()
    {
        return this.firstIndex;
    }
    private void SetFirstIndex(int value)
    {
        this.firstIndex = value;
    }

    public int GetSecondIndex()
    {
        return this.secondIndex;
    }
    private void SetSecondIndex(int value)
    {
        this.secondIndex = value;
    }
}
