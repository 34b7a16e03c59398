/// <summary>
/// Writes the buffer's first 29 bytes to the held stream and returns false if writing throws.
/// </summary>
sealed class HeaderWriter : StreamHolder
{
    public HeaderWriter()
    {
    }

    public override bool TryWriteHeader(BinaryBuffer buffer)
    {
        try
        {
            this.Stream.Write(buffer.Data, 0, 29);
        }
        catch
        {
            return false;
        }
        return true;
    }
}
