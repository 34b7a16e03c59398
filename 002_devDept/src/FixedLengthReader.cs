/*
 * Reads exactly the configured number of bytes from the stream into the buffer.
 */
using System.IO;

internal sealed class FixedLengthReader : ReadOperation
{
  private uint length;

  public FixedLengthReader(uint a)
  {
    this.length = a;
  }

  public override void Visit(BinaryBuffer a)
  {
    // A short read throws EndOfStreamException instead of leaving the buffer partly filled.
    if (ReadFully(stream, a.axq, (int) this.length) != (int) this.length)
      throw new EndOfStreamException();
  }
}
