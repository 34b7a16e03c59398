/// <summary>
/// Node in a singly linked chain, carrying a sequence number and two coordinates.
/// </summary>
sealed class ChainLink
{
    internal long Sequence;
    internal Coordinate Head;
    internal Coordinate Tail;
    internal ChainLink Next;

    #region Constructors
    public ChainLink()
    {
    }
    #endregion

}
