/*
 * Reads LAS point records from a stream by running one field reader per point item, in item order.
 * Configure comes first and builds the readers from the item formats. Open attaches them to the
 * stream and notes where point data starts; ReadPoint and SeekPoint then move through the points.
 * With a decoder, the data is read in chunks: the reader tracks the current chunk, the points read
 * in it and the known chunk start offsets, and loads the chunk table through ReadChunkStart.
 * Failures come back as false, with a message kept for GetLastError.
 */
using System;
using System.IO;
using System.Collections.Generic;

// LAS File Reader
internal sealed class LasPointReader
{
    private Stream stream;
    private uint readerCount;
    private EntityVisitor[] activeReaders;
    private EntityVisitor[] readers;
    private EntityVisitor[] compressedReaders;
    private BitReader decoder;
    /// <summary>
    /// Points per chunk. uint.MaxValue means chunk sizes vary and come from chunkTotals.
    /// </summary>
    private uint chunkSize;
    private uint chunkCount;
    /// <summary>
    /// Points already read in the current chunk. When it equals chunkSize, the next ReadPoint
    /// starts a new chunk.
    /// </summary>
    private uint currentChunk;
    /// <summary>
    /// Chunk count taken from the table. ReadChunkStart reads the table only while this equals
    /// uint.MaxValue, and a non-seekable stream leaves it at uint.MaxValue - 1.
    /// </summary>
    private uint tabledChunks;
    /// <summary>
    /// Number of leading chunkStarts entries whose offsets are known.
    /// </summary>
    private uint knownChunks;
    private List<long> chunkStarts;
    /// <summary>
    /// Cumulative point counts with chunkTotals[0] = 0, kept only for variable chunk sizes. Chunk i
    /// holds the points from chunkTotals[i] to chunkTotals[i+1] - 1.
    /// </summary>
    private uint[] chunkTotals;
    /// <summary>
    /// Stream offset where point data, or the current chunk's data, begins. In chunked mode 0 means
    /// no chunk start has been read yet.
    /// </summary>
    private long pointStart;
    /// <summary>
    /// Sum of the item sizes: the fixed byte stride of one uncompressed point.
    /// </summary>
    private uint pointSize;
    private string lastError;
    private BinaryBuffer scratchPoint = new BinaryBuffer();

    // <summary>
    // Initializes a new instance of the <see cref="LasPointReader"/> class.
    // </summary>
    public LasPointReader()
    {
        pointSize = 0;

        stream = null;
        readerCount = 0;
        activeReaders = null;
        readers = null;
        compressedReaders = null;
        decoder = null;
        chunkSize = uint.MaxValue;

        chunkCount = 0;
        currentChunk = 0;
        tabledChunks = 0;
        knownChunks = 0;

        chunkTotals = null;
        chunkStarts = null;
        pointStart = 0;

        lastError = null;
    }

    // <summary>
    // Configures the readers for the specified point data formats.
    // </summary>
    // <param name="count">Number of point data items.</param>
    // <param name="items">Array of point data items.</param>
    // <param name="header">The chunk header, or null.</param>
    // <returns>true if all point data formats are supported, false otherwise.</returns>
    public bool Configure(uint count, LasHeader[] items, ChunkHeader header)
    {
        // When a chunk header is given, the count and the items array must match it, and the array
        // is compared by reference. A nonzero fgp with fgq 0 creates a decoder; any other fgq
        // value is rejected.
        if (header != null)
        {
            if (count != header.fgy)
                return false;
            if (items != header.fgz)
                return false;
        }

        decoder = null;
        if (header != null && header.fgp != 0)
        {
            ushort num = header.fgq;
            if (num == 0U)
                decoder = new BitReader();
            else
                return false;
        }

        activeReaders = null;
        readerCount = count;
        chunkSize = uint.MaxValue;
        // One reader per item, in the same order ReadPoint later visits them.
        readers = new EntityVisitor[readerCount];
        for (int i = 0; i < readerCount; ++i)
        {
            switch (items[i].bot)
            {
                case LasHeader.PointDataFormat.POINT10:
                    readers[i] = new Point10Field();
                    break;
                case LasHeader.PointDataFormat.GPSTIME11:
                    readers[i] = new GpsTimeField();
                    break;
                case LasHeader.PointDataFormat.RGB12:
                    readers[i] = new TriangleReader();
                    break;
                case LasHeader.PointDataFormat.WAVEPACKET13:
                    readers[i] = new StartSectionReader();
                    break;
                case LasHeader.PointDataFormat.BYTE:
                    readers[i] = new FixedLengthReader(items[i].bou);
                    break;
                case LasHeader.PointDataFormat.RGBNIR14:
                    readers[i] = new RgbNirField();
                    break;
                default:
                    return false;
            }

            // Adds up the stride, so items of 20, 8 and 6 bytes give 34.
            pointSize += items[i].bou;
        }

        if (decoder != null)
            return false;
        return true;
    }

    // <summary>
    // Opens the specified stream.
    // </summary>
    // <param name="stream">The stream.</param>
    public bool Open(Stream stream)
    {
        // Attaches every field reader to the stream through edz. With a decoder, chunkCount is set
        // to chunkSize so the first ReadPoint opens a chunk, and pointStart 0 marks that none has
        // been opened yet.
        if (stream == null)
            return false;
        this.stream = stream;
        for (int i = 0; i < readerCount; ++i)
            ((ReadOperation)readers[i]).edz(stream);
        if (decoder != null)
        {
            chunkCount = chunkSize;
            pointStart = 0;
            activeReaders = null;
        }
        else
        {
            // Without a decoder, points start at the current position, which SeekPoint uses as the
            // base for stride jumps.
            pointStart = stream.Position;
            activeReaders = readers;
        }

        return true;
    }
    // <summary>
    // Seeks the specified index.
    // </summary>
    // <param name="current">The current index.</param>
    // <param name="target">The target index.</param>
    // <returns>true if the reader supported seeking, false otherwise.</returns>
    public bool SeekPoint(uint current, uint target)
    {
        // current is the caller's present point index and target the one wanted. Seeking needs a
        // seekable stream.
        if (!stream.CanSeek)
            return false;
        uint remaining = 0;
        // Without a decoder, none of this runs: a differing target seeks straight to pointStart +
        // pointSize * target, so start 227, size 34 and target 10 give offset 567.
        if (decoder != null)
        {
            // Nothing has been read yet, so the chunk start, and with it the table, is read first.
            if (pointStart == 0L)
            {
                ReadChunkStart();
                chunkCount = 0U;
            }

            if (chunkStarts != null)
            {
                uint index;
                if (chunkTotals != null)
                {
                    // With variable chunks, FindChunk picks the chunk that contains target. For
                    // totals {0, 100, 250} and target 120 this gives index 1, chunkSize 150 and 20
                    // points to skip.
                    index = FindChunk(target, 0U, tabledChunks);
                    chunkSize = chunkTotals[index + 1] - chunkTotals[index];
                    remaining = target - chunkTotals[index];
                }
                else
                {
                    // With fixed chunks, chunkSize 50000 and target 120000 give index 2 and 20000
                    // points to skip.
                    index = target / chunkSize;
                    remaining = target % chunkSize;
                }

                // The target lies beyond the chunks with known offsets. If behind, the reader
                // jumps to the last known chunk, then decodes forward across whole chunks, minus
                // the points already read in the current one.
                if (index >= knownChunks)
                {
                    if (currentChunk < knownChunks - 1U)
                    {
                        decoder.dja();
                        currentChunk = knownChunks - 1U;
                        stream.Seek(chunkStarts[(int)currentChunk], SeekOrigin.Begin);
                        ReadChunkStart();
                        chunkCount = 0U;
                    }

                    remaining += chunkSize * (index - currentChunk) - chunkCount;
                }
                else if (currentChunk != index || current > target)
                {
                    // A different chunk, or a move backwards within the same chunk: reset the
                    // decoder, seek to the chunk's start and decode forward from there.
                    decoder.dja();
                    currentChunk = index;
                    stream.Seek(chunkStarts[(int)currentChunk], SeekOrigin.Begin);
                    ReadChunkStart();
                    chunkCount = 0U;
                }
                else
                {
                    // Same chunk and ahead of current: only the difference is read.
                    remaining = target - current;
                }
            }
            else if (current > target)
            {
                // With no chunk offsets, a backward seek restarts at pointStart and decodes target
                // points from there.
                decoder.dja();
                stream.Seek(pointStart, SeekOrigin.Begin);
                ReadChunkStart();
                remaining = target;
            }
            else if (current < target)
            {
                remaining = target - current;
            }

            // Points are skipped by actually decoding them into scratchPoint, so the cost grows
            // with remaining.
            while (remaining != 0U)
            {
                ReadPoint(scratchPoint);
                --remaining;
            }
        }
        else if (current != target)
            stream.Seek(pointStart + (long)pointSize * target, SeekOrigin.Begin);
        return true;
    }

    // <summary>
    // Reads the next point.
    // </summary>
    // <param name="point">The point buffer.</param>
    public bool ReadPoint(BinaryBuffer point)
    {
        // With a decoder, reading chunkSize points closes the current chunk and opens the next.
        // Without one, every reader simply visits the point.
        try
        {
            if (decoder != null)
            {
                if (chunkCount == chunkSize)
                {
                    // Skipped for the very first chunk, where pointStart is still 0.
                    if (pointStart != 0L)
                    {
                        decoder.dja();
                        ++currentChunk;
                        if (currentChunk < knownChunks)
                        {
                            long position = stream.Position;
                            // Checks that decoding ended exactly at the recorded start of the next
                            // chunk. A mismatch rolls currentChunk back and throws into the
                            // general handler below.
                            if (chunkStarts[(int)currentChunk] != position)
                            {
                                --currentChunk;
                                throw new Exception(StringLookup.fiz(1484034309));
                            }
                        }
                    }

                    ReadChunkStart();
                    // A chunk reached beyond the table gets its start recorded here, which extends
                    // chunkStarts as reading goes on. A chunk already listed takes its size from
                    // consecutive chunkTotals, if those exist.
                    if (knownChunks == currentChunk)
                    {
                        if (knownChunks == 0U && chunkStarts == null)
                            chunkStarts = new List<long>();
                        chunkStarts.Add(pointStart);
                        ++tabledChunks;
                        ++knownChunks;
                    }
                    else if (chunkTotals != null)
                        chunkSize = chunkTotals[currentChunk + 1U] - chunkTotals[currentChunk];

                    chunkCount = 0U;
                }

                ++chunkCount;
                if (activeReaders != null)
                {
                    for (int i = 0; i < readerCount; ++i)
                        activeReaders[i].Visit(point);
                }
            }
            else
            {
                for (int i = 0; i < readerCount; ++i)
                    activeReaders[i].Visit(point);
            }
        }
        catch (EndOfStreamException)
        {
            // Truncated data. With a decoder, the message includes the current chunk index.
            if (decoder != null)
                lastError = StringLookup.fiz(1484034532) + currentChunk.ToString();
            else
                lastError = StringLookup.fiz(1484034436);

            return false;
        }
        catch
        {
            // Any other failure. If a following chunk is known, the reader seeks to it and sets
            // chunkCount to chunkSize, so the next ReadPoint starts that chunk and skips the rest
            // of the damaged one.
            lastError = string.Format(StringLookup.fiz(1484034486), currentChunk, knownChunks);
            if (currentChunk + 1U < knownChunks)
            {
                stream.Seek(chunkStarts[(int)currentChunk + 1], SeekOrigin.Begin);
                chunkCount = chunkSize;
            }

            return false;
        }

        return true;
    }

    // <summary>
    // Closes the reader stream.
    // </summary>
    public bool Close()
    {
        // Clears the stream reference without closing the stream, so the caller keeps ownership of
        // it.
        if (activeReaders == compressedReaders && decoder != null)
        {
            decoder.dja();
        }

        stream = null;
        return true;
    }

    // <summary>
    // Returns the error message.
    // </summary>
    // <returns>the error message</returns>
    public string GetLastError()
    {
        return lastError;
    }

    /// <summary>
    /// Loads the chunk table when tabledChunks is uint.MaxValue, then records the current position
    /// as the chunk's data start and clears activeReaders at every chunk start.
    /// </summary>
    private bool ReadChunkStart()
    {
        if (tabledChunks == uint.MaxValue)
        {
            if (!ReadChunkTable())
                return false;
            currentChunk = 0U;
            if (chunkTotals != null)
                chunkSize = chunkTotals[1];
        }

        pointStart = stream.Position;
        activeReaders = null;
        return true;
    }

    /// <summary>
    /// Reads the 8-byte table offset stored before the chunk data and fills chunkStarts, plus
    /// chunkTotals for variable chunks. On success it leaves the stream at dataStart.
    /// </summary>
    private bool ReadChunkTable()
    {
        int i;
        byte[] buffer = new byte[8];
        int j;
        long dataStart;
        int k;
        long tableStart;
        try
        {
            if (ReadOperation.ReadFully(stream, buffer, 8) != 8)
                throw new EndOfStreamException();
            tableStart = BitConverter.ToInt64(buffer, 0);
        }
        catch
        {
            return false;
        }

        dataStart = stream.Position;
        // An offset equal to the position right after the offset field gives no table to read.
        // Only fixed-size chunks can go on, with just the first chunk start known.
        if (tableStart + 8L == dataStart)
        {
            if (chunkSize == uint.MaxValue)
                return false;

            tabledChunks = 0U;
            chunkStarts = new List<long>();
            chunkStarts.Add(dataStart);
            ++tabledChunks;
            knownChunks = 1U;
            return true;
        }

        // The table cannot be reached without seeking, so fixed-size chunks go on with no known
        // starts.
        if (!stream.CanSeek)
        {
            if (chunkSize == uint.MaxValue)
                return false;

            tabledChunks = uint.MaxValue - 1U;
            knownChunks = 0U;
            return true;
        }

        // An offset of -1 makes the reader fetch the real offset from the last 8 bytes of the
        // stream.
        if (tableStart == -1L)
        {
            if (stream.Seek(-8L, SeekOrigin.End) == 0L)
                return false;
            try
            {
                if (ReadOperation.ReadFully(stream, buffer, 8) != 8)
                    throw new EndOfStreamException();
                tableStart = BitConverter.ToInt64(buffer, 0);
            }
            catch
            {
                return false;
            }
        }

        try
        {
            stream.Seek(tableStart, SeekOrigin.Begin);
            if (ReadOperation.ReadFully(stream, buffer, 8) != 8)
                throw new EndOfStreamException();
            ModularCoder coder;
            // The table header is a 4-byte version that must be 0, then a 4-byte chunk count, both
            // read with BitConverter in host byte order.
            uint version = BitConverter.ToUInt32(buffer, 0);
            if (version != 0U)
                throw new Exception();
            uint tableCount = BitConverter.ToUInt32(buffer, 4);
            // Rejects a count larger than the byte span between the data start and the table, or
            // one not below int.MaxValue.
            if ((long)tableCount > tableStart - dataStart || tableCount >= int.MaxValue)
                throw new Exception();
            tabledChunks = tableCount;
            chunkTotals = null;
            chunkStarts = null;
            if (chunkSize == uint.MaxValue)
            {
                chunkTotals = new uint[tabledChunks + 1U];
                chunkTotals[0] = 0U;
            }

            chunkStarts = new List<long>();
            chunkStarts.Add(dataStart);
            knownChunks = 1U;
            if (tabledChunks > 0U)
            {
                decoder.dja(stream);
                coder = new ModularCoder(decoder, 32u, 2u, 8u, 0u);
                coder.ReadContexts();

                // Each entry is delta-decoded against the previous raw entry, with second argument
                // 0 for point counts and 1 for byte lengths.
                for (i = 1; i <= tabledChunks; ++i)
                {
                    if (chunkSize == uint.MaxValue)
                        chunkTotals[i] = (uint)coder.DecodeDelta(i > 1 ? (int)chunkTotals[i - 1] : 0, 0U);
                    chunkStarts.Add((long)coder.DecodeDelta(i > 1 ? (int)chunkStarts[i - 1] : 0, 1U));
                    ++knownChunks;
                }

                decoder.dja();
                // The decoded values are per-chunk counts and lengths; this prefix sum turns them
                // into cumulative totals and absolute offsets. dataStart 1000 with lengths 400 and
                // 500 gives starts 1000, 1400 and 1900.
                for (j = 1; j <= tabledChunks; ++j)
                {
                    if (chunkSize == uint.MaxValue)
                        chunkTotals[j] += chunkTotals[j - 1];

                    chunkStarts[j] = chunkStarts[j] + chunkStarts[j - 1];
                }
            }
        }
        catch
        {
            // A table that fails to read is fatal for variable chunk sizes. Fixed sizes keep what
            // was decoded, prefix-summed, or only the first chunk start.
            chunkTotals = null;
            if (chunkSize == uint.MaxValue)
                return false;

            if (tabledChunks == uint.MaxValue)
            {
                tabledChunks = 0U;
                chunkStarts = new List<long>();
                chunkStarts.Add(dataStart);
                ++tabledChunks;
                knownChunks = 1U;
            }
            else
            {
                for (k = 1; k < knownChunks; ++k)
                {
                    chunkStarts[k] = chunkStarts[k] + chunkStarts[k - 1];
                }
            }
        }

        // Seek returns the new position, and a result of 0 is treated as failure.
        if (stream.Seek(dataStart, SeekOrigin.Begin) == 0L)
            return false;
        return true;
    }

    /// <summary>
    /// Binary search over chunkTotals in the range [offsetValue, end). It returns the largest index
    /// whose cumulative total is at most value, provided chunkTotals[offsetValue] is at most value.
    /// </summary>
    private uint FindChunk(uint value, uint offsetValue, uint end)
    {
        if (offsetValue + 1U == end)
            return offsetValue;
        uint num = (offsetValue + end) / 2U;
        if (value >= chunkTotals[num])
            return FindChunk(value, num, end);
        return FindChunk(value, offsetValue, num);
    }
}
