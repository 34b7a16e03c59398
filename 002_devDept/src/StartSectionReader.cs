/// <summary>
/// Reads 29 bytes from stream into the buffer, throwing EndOfStreamException when fewer return.
/// </summary>
internal sealed class StartSectionReader : ReadOperation {
    public StartSectionReader() {
    }

    public override void Visit(BinaryBuffer r) {
        int num = ReadFully(stream, r.Data, 29);
        if (num != 29) {
            throw new System.IO.EndOfStreamException();
        }
    }
}
