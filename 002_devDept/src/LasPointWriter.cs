/*
 * Writes point records to a stream through one raw writer per item type and keeps per-chunk size
 * records for an optional chunk table. Configure must run first to check the items and build the
 * writers, then BeginWriting attaches the stream, WritePoint runs once per point and Finish ends
 * the output. With a chunk table, BeginWriting leaves an 8-byte placeholder for its position and
 * AddChunkToTable records each chunk's byte count. WriteChunkTable then writes the table and
 * patches or appends its position.
 */
using System;
using System.Collections.Generic;
using System.IO;

internal sealed class LasPointWriter
{
    private Stream outStream;
    private uint numWriters;
    /// <summary>
    /// The set WritePoint uses: the raw writers when there is no encoder, null otherwise.
    /// </summary>
    private StreamBase[] writers;
    private StreamBase[] rawWriters;
    private StreamBase[] compressedWriters;
    private BitWriter encoder;
    /// <summary>
    /// When set, the next BeginWriting writes the table-position placeholder once and clears the
    /// flag.
    /// </summary>
    private bool writeChunkTableStart;
    /// <summary>
    /// uint.MaxValue marks variable chunks: point counts are recorded per chunk, StartNextChunk is
    /// allowed, and WritePoint splits only after that many points.
    /// </summary>
    private uint chunkSize;
    private uint chunkCount;
    /// <summary>
    /// Stream position where the current chunk began; 0 means no chunk table is in use, which
    /// StartNextChunk and Finish test.
    /// </summary>
    private long chunkStartPosition;
    /// <summary>
    /// -1 when the stream cannot seek; the table position is then appended after the table instead
    /// of patched in.
    /// </summary>
    private long chunkTableStartPosition;
    private List<uint> chunkPointCounts = new List<uint>();
    private List<uint> chunkByteCounts = new List<uint>();

    public LasPointWriter()
    {
        outStream = null;
        numWriters = 0u;
        writers = null;
        rawWriters = null;
        compressedWriters = null;
        encoder = null;
        writeChunkTableStart = false;
        chunkSize = uint.MaxValue;
        chunkCount = 0u;
        chunkTableStartPosition = 0L;
        chunkStartPosition = 0L;
    }

    /// <summary>
    /// A header, when given, must match count and be the very same items array, a reference test. A
    /// nonzero compressor needs coder 0, and an encoder left at the end makes the result false, so
    /// only uncompressed setups succeed. An unknown item type returns false with rawWriters partly
    /// filled.
    /// </summary>
    public bool Configure(uint count, LasHeader[] items, ChunkHeader header)
    {
        if (header != null)
        {
            if (count != header.NumItems)
            {
                return false;
            }

            if (items != header.Items)
            {
                return false;
            }
        }

        encoder = null;

        if (header != null && header.Compressor != 0)
        {
            ushort coder = header.Coder;

            if (coder == 0)
            {
                encoder = new BitWriter();
            }
            else
            {
                return false;
            }
        }

        writers = null;
        numWriters = count;
        chunkSize = uint.MaxValue;
        rawWriters = new StreamBase[numWriters];

        for (uint i = 0u; i < numWriters; i++)
        {
            switch (items[i].Type)
            {
                case LasHeader.PointDataFormat.POINT10:
                    rawWriters[i] = new Point10Writer();
                    break;
                case LasHeader.PointDataFormat.GPSTIME11:
                    rawWriters[i] = new DoubleBytesWriter();
                    break;
                case LasHeader.PointDataFormat.RGB12:
                    rawWriters[i] = new RgbWriter();
                    break;
                case LasHeader.PointDataFormat.WAVEPACKET13:
                    rawWriters[i] = new HeaderWriter();
                    break;
                case LasHeader.PointDataFormat.BYTE:
                    // BYTE items carry their own size, which is passed to the writer.
                    rawWriters[i] = new ByteWriter(items[i].Size);
                    break;
                case LasHeader.PointDataFormat.RGBNIR14:
                    rawWriters[i] = new RgbNirWriter();
                    break;
                default:
                    return false;
            }
        }

        if (encoder != null)
        {
            return false;
        }

        return true;
    }

    public bool BeginWriting(Stream stream)
    {
        if (stream == null)
        {
            return false;
        }

        outStream = stream;

        if (writeChunkTableStart)
        {
            writeChunkTableStart = false;

            if (stream.CanSeek)
            {
                chunkTableStartPosition = stream.Position;
            }
            else
            {
                chunkTableStartPosition = -1L;
            }

            // The placeholder holds the current position, or -1 for a non-seekable stream, and
            // chunk data starts right after it.
            stream.Write(BitConverter.GetBytes(chunkTableStartPosition), 0, 8);
            chunkStartPosition = stream.Position;
        }

        // Every raw writer gets the same stream, and WritePoint calls them in item order for each
        // point.
        for (uint i = 0u; i < numWriters; i++)
        {
            ((StreamHolder)(object)rawWriters[i]).TrySetStream(stream);
        }

        if (encoder != null)
        {
            writers = null;
        }
        else
        {
            writers = rawWriters;
        }

        return true;
    }

    public bool WritePoint(BinaryBuffer item)
    {
        // Reaching chunkSize closes the chunk and opens a new one before this point is counted.
        if (chunkCount == chunkSize)
        {
            encoder.Done();
            AddChunkToTable();
            BeginWriting(outStream);
            chunkCount = 0u;
        }

        chunkCount++;

        if (writers != null)
        {
            for (uint i = 0u; i < numWriters; i++)
            {
                writers[i].Write(item);
            }
        }

        return true;
    }

    /// <summary>
    /// Allowed only with a chunk table in use and variable chunks; it records the current chunk and
    /// starts the next at the current position.
    /// </summary>
    public bool StartNextChunk()
    {
        if (chunkStartPosition == 0L || chunkSize != uint.MaxValue)
        {
            return false;
        }

        encoder.Done();
        AddChunkToTable();
        BeginWriting(outStream);
        chunkCount = 0u;
        return true;
    }

    public bool Finish()
    {
        if (writers == compressedWriters)
        {
            encoder.Done();

            // A trailing chunk that holds points is recorded before the table; an empty one is
            // not.
            if (chunkStartPosition != 0L)
            {
                if (chunkCount != 0u)
                {
                    AddChunkToTable();
                }

                return WriteChunkTable();
            }
        }
        else if (writers == null && chunkStartPosition != 0L)
        {
            return WriteChunkTable();
        }

        return true;
    }

    private bool AddChunkToTable()
    {
        long position = outStream.Position;

        if (chunkSize == uint.MaxValue)
        {
            chunkPointCounts.Add(chunkCount);
        }

        // A chunk that started at 8 with the stream now at 1008 is recorded as 1000 bytes, and
        // 1008 becomes the next chunk's start.
        chunkByteCounts.Add((uint)(position - chunkStartPosition));
        chunkStartPosition = position;
        return true;
    }

    private bool WriteChunkTable()
    {
        long position = outStream.Position;

        if (chunkTableStartPosition != -1L)
        {
            try
            {
                // On a seekable stream the placeholder is overwritten with the table's position,
                // then the stream returns to the end.
                outStream.Seek(chunkTableStartPosition, SeekOrigin.Begin);
                outStream.Write(BitConverter.GetBytes(position), 0, 8);
                outStream.Seek(position, SeekOrigin.Begin);
            }
            catch
            {
                return false;
            }
        }

        try
        {
            // The table begins with a 4-byte zero followed by the 4-byte chunk count.
            outStream.Write(BitConverter.GetBytes(0u), 0, 4);
            outStream.Write(BitConverter.GetBytes(chunkByteCounts.Count), 0, 4);
        }
        catch
        {
            return false;
        }

        if (chunkByteCounts.Count > 0)
        {
            encoder.Init(outStream);

            ModularCoder coder = new ModularCoder(encoder, 32u, 2u, 8u, 0u);
            coder.WriteContexts();

            for (int i = 0; i < chunkByteCounts.Count; i++)
            {
                if (chunkSize == uint.MaxValue)
                {
                    // Each count is encoded as a delta from the previous one, the first from 0,
                    // with point counts in context 0 and byte counts in context 1; byte counts
                    // 1000 then 1200 encode as 0 to 1000 and 1000 to 1200.
                    coder.EncodeDelta(i != 0 ? (int)chunkPointCounts[i - 1] : 0, (int)chunkPointCounts[i], 0u);
                }

                coder.EncodeDelta(i != 0 ? (int)chunkByteCounts[i - 1] : 0, (int)chunkByteCounts[i], 1u);
            }

            encoder.Done();
        }

        // Without a placeholder the table position is appended after the table, at the very end of
        // the output.
        if (chunkTableStartPosition == -1L)
        {
            try
            {
                outStream.Write(BitConverter.GetBytes(position), 0, 8);
            }
            catch
            {
                return false;
            }
        }

        return true;
    }
}
