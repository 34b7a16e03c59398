/*
 * Abstract base that keeps one stream; TrySetStream rejects null and keeps the previous stream.
 */
using System.IO;

internal abstract class StreamHolder : StreamBase
{
  protected Stream Stream = (Stream) null;

  public StreamHolder()
  {
    this.Stream = (Stream) null;
  }

  public bool TrySetStream(Stream a)
  {
    if (a == null)
      return false;
    this.Stream = a;
    return true;
  }
}
