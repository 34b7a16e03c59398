/// <summary>
/// Abstract base whose subclasses each define Visit for a BinaryBuffer.
/// </summary>
abstract class EntityVisitor
{
    public abstract void Visit(BinaryBuffer buffer);

    #region Constructors
    protected EntityVisitor()
    {
    }
    #endregion
}
