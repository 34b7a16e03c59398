/*
 * Holds a range decoder that reads raw numbers, bits and adaptively modelled symbols from a byte
 * stream, and a rational B-spline surface record that is parsed from fields, written back and
 * turned into a surface entity. The decoder keeps a 32-bit code and range: each decode narrows the
 * range to the chosen interval, subtracts its lower end from the code, and shifts in bytes when
 * the range falls below 2^24. The surface record reads and writes its fields in one fixed order
 * and keeps control points with coordinates multiplied by their weights after reading.
 */
using System;
using System.IO;
using System.Drawing;
using System.Collections.Generic;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Geometry;

internal sealed class BitReader
{
    private Stream stream;
    /// <summary>
    /// code is the stream value measured from the low end of the current interval; range is that
    /// interval's width.
    /// </summary>
    private uint code;
    private uint range;
    public BitReader()
    {
        stream = null;
    }
    public bool Open(Stream newStream)
    {
        if (newStream == null)
        {
            // A null stream leaves the reader unchanged.
            return false;
        }
        stream = newStream;
        // Starts from the widest interval and loads the first four bytes into code, most
        // significant first.
        range = uint.MaxValue;
        code = (uint)(newStream.ReadByte() << 24);
        code |= (uint)(newStream.ReadByte() << 16);
        code |= (uint)(newStream.ReadByte() << 8);
        code |= (uint)newStream.ReadByte();
        return true;
    }
    public void Close()
    {
        stream = null;
    }
    public AdaptiveRateModel CreateBitContext()
    {
        return new AdaptiveRateModel();
    }
    public void ResetBitContext(AdaptiveRateModel model)
    {
        model.Reset();
    }
    public AdaptiveContext CreateSymbolModel(uint symbolCount)
    {
        return new AdaptiveContext(symbolCount, false);
    }
    public void BuildSymbolTable(AdaptiveContext context, uint[] frequencies)
    {
        context.Update(frequencies);
    }
    public uint DecodeBit(AdaptiveRateModel model)
    {
        uint bound;
        // Probability scales a 1/8192 slice of the range, so it acts as a 13-bit fraction; with
        // range 2^32-1 the slice is 524287, and a probability of 4096 puts the bound near half the
        // range.
        bound = model.Probability * (range >> 13);
        uint bit;
        if (code < bound)
        {
            bit = 0;
        }
        else
        {
            bit = 1;
        }
        if (bit == 0)
        {
            // Bit 0 keeps the lower part and bumps the model's Weight; bit 1 keeps the upper part,
            // moving the code down by the bound.
            range = bound;
            model.Weight++;
        }
        else
        {
            code -= bound;
            range -= bound;
        }
        if (range < 16777216)
        {
            Normalize();
        }
        // The model is refreshed each time its Threshold countdown reaches zero.
        if (--model.Threshold == 0)
        {
            model.Update();
        }
        return bit;
    }
    public uint DecodeSymbol(AdaptiveContext context)
    {
        uint symbol;
        uint high;
        uint mid;
        uint top;
        // top starts as the full range, so a symbol with no upper bound taken below keeps the
        // interval up to the current top.
        top = range;
        uint low;
        if (context.DecodeTable != null)
        {
            uint value;
            // Cumulative frequencies are on a 15-bit scale: dividing code by range>>15 gives the
            // value to locate, and the table slot value >> TableShift brackets the search.
            value = code / (range = range >> 15);
            uint slot;
            slot = value >> context.TableShift;
            symbol = context.DecodeTable[slot];
            high = context.DecodeTable[slot + 1] + 1;
            // Binary search for the largest symbol whose cumulative frequency does not exceed
            // value.
            while (high > symbol + 1)
            {
                mid = symbol + high >> 1;
                if (context.CumulativeFrequencies[mid] > value)
                {
                    high = mid;
                }
                else
                {
                    symbol = mid;
                }
            }
            low = context.CumulativeFrequencies[symbol] * range;
            // The last symbol keeps the full range as its upper end, so rounding leftovers at the
            // top go to it.
            if (symbol != context.LastSymbol)
            {
                top = context.CumulativeFrequencies[symbol + 1] * range;
            }
        }
        else
        {
            // Without a table the search starts from the whole symbol range and compares scaled
            // bounds with code directly, tracking low and top as it narrows.
            low = symbol = 0;
            range >>= 15;
            high = context.SymbolCount;
            mid = high >> 1;
            uint next;
            do
            {
                uint bound;
                bound = range * context.CumulativeFrequencies[mid];
                if (bound > code)
                {
                    high = mid;
                    top = bound;
                }
                else
                {
                    symbol = mid;
                    low = bound;
                }
                next = symbol + high >> 1;
                mid = next;
            } while (next != symbol);
        }
        code -= low;
        range = top - low;
        if (range < 16777216)
        {
            Normalize();
        }
        // Counts the decoded symbol and rebuilds the model when UpdateCountdown reaches zero.
        context.Frequencies[symbol]++;
        if (--context.UpdateCountdown == 0)
        {
            context.Update();
        }
        return symbol;
    }
    public uint DecodeDirect()
    {
        uint current = code;
        uint num;
        // Halves the range; with code below range, the quotient is 0 or 1.
        range = num = range >> 1;
        uint result = current / num;
        code -= range * result;
        if (range < 16777216)
        {
            Normalize();
        }
        return result;
    }
    public uint DecodeBits(uint bitCount)
    {
        uint low, high;
        // Counts above 19 are split: the low 16 bits are decoded first, then the rest recursively
        // and shifted above them, so 24 bits become 16 low plus 8 high.
        if (bitCount > 19)
        {
            low = DecodeUInt16();
            bitCount -= 16;
            high = DecodeBits(bitCount) << 16;
            return high | low;
        }
        uint current = code;
        uint num;
        // The range is split into 2^bitCount equal slots and the quotient picks one, leaving range
        // as the width of one slot.
        range = num = range >> (int)bitCount;
        uint result = current / num;
        code -= range * result;
        if (range < 16777216)
        {
            Normalize();
        }
        // A quotient beyond the slot count means code and range disagree, and decoding throws.
        if (result >= (uint)(1 << (int)bitCount))
        {
            throw new Exception("");
        }
        return result;
    }
    public byte DecodeByte()
    {
        uint current = code;
        uint num;
        range = num = range >> 8;
        uint result = current / num;
        code -= range * result;
        if (range < 16777216)
        {
            Normalize();
        }
        if (result >= 256)
        {
            throw new Exception("");
        }
        return (byte)result;
    }
    public ushort DecodeUInt16()
    {
        uint current = code;
        uint num;
        range = num = range >> 16;
        uint result = current / num;
        code -= range * result;
        if (range < 16777216)
        {
            Normalize();
        }
        if (result >= 65536)
        {
            throw new Exception("");
        }
        return (ushort)result;
    }
    public uint DecodeUInt32()
    {
        // The low half comes first in the stream, then the high half.
        uint low = DecodeUInt16();
        uint high = DecodeUInt16();
        return high << 16 | low;
    }
    public ulong DecodeUInt64()
    {
        ulong low = DecodeUInt32();
        ulong high = DecodeUInt32();
        return high << 32 | low;
    }
    private void Normalize()
    {
        uint num;
        // Each round shifts one byte into the code and widens the range by the same factor, until
        // the range is at least 2^24 again.
        do
        {
            code = code << 8 | (uint)stream.ReadByte();
            range = num = range << 8;
        }
        while (num < 16777216);
    }
}
internal sealed class DecodeException : Exception
{
    public DecodeException(string message)
        : base(message)
    {
    }
}
internal sealed class RationalBSplineSurface : IgesEntity
{
    private double[] knotsU;
    private double[] knotsV;
    private int degreeU;
    private int degreeV;
    /// <summary>
    /// Indexed [u, v]; after ReadFields each point's X, Y and Z hold the coordinate multiplied by
    /// its weight W.
    /// </summary>
    private Point4D[,] points;
    private bool closedU;
    private bool closedV;
    private int polynomial;
    private bool periodicU;
    private bool periodicV;
    private double uStart;
    private double uEnd;
    private double vStart;
    private double vEnd;
    public RationalBSplineSurface(NurbsSurf surface)
        : base("CODE_ENTITY2789", colorMethodType.byEntity, 0, Color.Black)
    {
        knotsU = surface.KnotVectorU;
        knotsV = surface.KnotVectorV;
        degreeU = surface.DegreeU;
        degreeV = surface.DegreeV;
        points = surface.ControlPoints;
        closedU = false;
        closedV = false;
        polynomial = 0;
        periodicU = false;
        periodicV = false;
        // The parameter range spans from the first to the last knot in each direction.
        uStart = surface.KnotVectorU[0];
        uEnd = surface.KnotVectorU[surface.KnotVectorU.Length - 1];
        vStart = surface.KnotVectorV[0];
        vEnd = surface.KnotVectorV[surface.KnotVectorV.Length - 1];
        EntityType = 0x80;
        EntityLabel = "";
    }
    public RationalBSplineSurface(int degreeU, double[] knotsU, int degreeV, double[] knotsV, Point4D[,] controlPoints, bool closedU, bool closedV, int polynomial, double uStart, double uEnd, double vStart, double vEnd, colorMethodType colorMethod, int colorNumber, Color color)
        : base("CODE_ENTITY2789", colorMethod, colorNumber, color)
    {
        this.knotsU = knotsU;
        this.knotsV = knotsV;
        this.degreeU = degreeU;
        this.degreeV = degreeV;
        points = controlPoints;
        this.closedU = closedU;
        this.closedV = closedV;
        this.polynomial = polynomial;
        periodicU = false;
        periodicV = false;
        this.uStart = uStart;
        this.uEnd = uEnd;
        this.vStart = vStart;
        this.vEnd = vEnd;
        EntityType = 0x80;
        EntityLabel = "";
    }
    internal RationalBSplineSurface(int type, int parameterStart, int lineCount, int transformation, bool hidden, bool subordinate, int form)
        : base(type, parameterStart, lineCount, transformation, hidden, subordinate, form)
    {
    }

    public override void WriteFields(Dictionary<string, int> blockIds)
    {
        base.WriteFields(blockIds);
        // Upper indices are written, one less than the point counts, matching the +1 applied in
        // ReadFields.
        WriteValue(points.GetLength(0) - 1, ',');
        WriteValue(points.GetLength(1) - 1, ',');
        WriteValue(degreeU, ',');
        WriteValue(degreeV, ',');
        WriteValue(closedU, ',');
        WriteValue(closedV, ',');
        // These three zeros fill the slots ReadFields reads as polynomial and the two periodic
        // flags.
        WriteValue(0, ',');
        WriteValue(0, ',');
        WriteValue(0, ',');
        int count;
        for (count = 0; count < knotsU.Length; count++)
        {
            WriteValue(knotsU[count], ',');
        }
        for (count = 0; count < knotsV.Length; count++)
        {
            WriteValue(knotsV[count], ',');
        }
        int kf;
        // Weights are written with v in the outer loop and u in the inner, the order ReadFields
        // reads them back.
        for (kf = 0; kf < points.GetLength(1); kf++)
        {
            for (count = 0; count < points.GetLength(0); count++)
            {
                WriteValue(points[count, kf].W, ',');
            }
        }
        for (kf = 0; kf < points.GetLength(1); kf++)
        {
            for (count = 0; count < points.GetLength(0); count++)
            {
                Point3D P;
                // Coordinates are written as Euclid gives them, while ReadFields multiplies read
                // coordinates by the weight.
                P = points[count, kf].Euclid;
                WriteValue(P.X, ',');
                WriteValue(P.Y, ',');
                WriteValue(P.Z, ',');
            }
        }
        WriteValue(uStart, ',');
        WriteValue(uEnd, ',');
        WriteValue(vStart, ',');
        WriteValue(vEnd, ';');
    }
    internal override void ReadFields(string data, List<IgesEntity> objects)
    {
        string[] elemLines;
        elemLines = IgesEntity.SplitFields(data);
        int countU;
        // Field 0 is not read here; fields 1 and 2 hold upper indices, so one is added to get the
        // counts.
        countU = ReadIGES.ParseIntegerField(elemLines[1]) + 1;
        int countV;
        countV = ReadIGES.ParseIntegerField(elemLines[2]) + 1;
        degreeU = ReadIGES.ParseIntegerField(elemLines[3]);
        degreeV = ReadIGES.ParseIntegerField(elemLines[4]);
        if (countU < 1 || countV < 1 || degreeU < 0 || degreeV < 0)
        {
            throw new FormatException("Invalid B-spline surface parameters.");
        }
        long requiredFields;
        // Ten header fields, both knot vectors, four values per control point (weight and X, Y, Z)
        // and four range values; a 4 by 4 grid of degree 3 needs 10 + 8 + 8 + 64 + 4 = 94. The sum
        // is taken in long so large counts cannot overflow it, and it is checked before any knot
        // or point field is indexed.
        requiredFields = 10L + ((long)countU + degreeU + 1) + ((long)countV + degreeV + 1) + 4L * countU * countV + 4L;
        if (requiredFields > elemLines.Length)
        {
            throw new FormatException("B-spline surface parameter data is incomplete.");
        }
        points = new Point4D[countU, countV];
        // Any nonzero integer becomes true.
        closedU = System.Convert.ToBoolean(ReadIGES.ParseIntegerField(elemLines[5]));
        closedV = System.Convert.ToBoolean(ReadIGES.ParseIntegerField(elemLines[6]));
        polynomial = ReadIGES.ParseIntegerField(elemLines[7]);
        periodicU = System.Convert.ToBoolean(ReadIGES.ParseIntegerField(elemLines[8]));
        periodicV = System.Convert.ToBoolean(ReadIGES.ParseIntegerField(elemLines[9]));
        // Each knot vector has count + degree + 1 values.
        knotsU = new double[points.GetLength(0) + degreeU + 1];
        knotsV = new double[points.GetLength(1) + degreeV + 1];
        int kcmode;
        kcmode = 10;
        int i;
        for (i = 0; i < knotsU.Length; ++i)
        {
            knotsU[i] = devDept.Geometry.Utility.DoubleParse(elemLines[kcmode++]);
        }
        for (i = 0; i < knotsV.Length; ++i)
        {
            knotsV[i] = devDept.Geometry.Utility.DoubleParse(elemLines[kcmode++]);
        }
        for (i = 0; i < points.GetLength(1); ++i)
        {
            for (int k = 0; k < points.GetLength(0); ++k)
            {
                // All weights come before all coordinates, so this first pass creates each point
                // and sets only W.
                points[k, i] = new Point4D();
                points[k, i].W = devDept.Geometry.Utility.DoubleParse(elemLines[kcmode++]);
            }
        }

        int j;
        for (j = 0; j < points.GetLength(1); ++j)
        {
            for (int k = 0; k < points.GetLength(0); ++k)
            {
                double w;
                w = points[k, j].W;
                // Multiplying by the weight stores the point in homogeneous form.
                points[k, j].X = devDept.Geometry.Utility.DoubleParse(elemLines[kcmode++]) * w;
                points[k, j].Y = devDept.Geometry.Utility.DoubleParse(elemLines[kcmode++]) * w;
                points[k, j].Z = devDept.Geometry.Utility.DoubleParse(elemLines[kcmode++]) * w;
            }
        }
        uStart = devDept.Geometry.Utility.DoubleParse(elemLines[kcmode++]);
        uEnd = devDept.Geometry.Utility.DoubleParse(elemLines[kcmode++]);
        vStart = devDept.Geometry.Utility.DoubleParse(elemLines[kcmode++]);
        vEnd = devDept.Geometry.Utility.DoubleParse(elemLines[kcmode++]);
    }
    internal override Entity CreateEntity(List<IgesEntity> wpath, Dictionary<string, Block> readStruct, bool modifier)
    {
        // A knot vector that fails IsValid is clamped in place: the first degree + 1 knots take
        // the first value and the last degree + 1 take the last. For degree 2, [0,1,2,3,4,5,6]
        // becomes [0,0,0,3,6,6,6].
        if (!KnotVectorExtender.IsValid(knotsU, degreeU))
        {
            for (int b = 1; b < degreeU + 1; b++)
            {
                knotsU[b] = knotsU[0];
            }
            int l;
            l = knotsU.Length;
            for (int i = 1; i < degreeU + 1; ++i)
            {
                knotsU[l - 1 - i] = knotsU[l - 1];
            }
        }
        if (!KnotVectorExtender.IsValid(knotsV, degreeV))
        {
            for (int b = 1; b < degreeV + 1; b++)
            {
                knotsV[b] = knotsV[0];
            }
            int l;
            l = knotsV.Length;
            for (int i = 1; i < degreeV + 1; ++i)
            {
                knotsV[l - 1 - i] = knotsV[l - 1];
            }
        }
        devDept.Velsadex.Entities.Surface surface;
        surface = new devDept.Velsadex.Entities.Surface(degreeU, knotsU, degreeV, knotsV, points);
        if (TransformationPointer != -1)
        {
            Placement placement;
            // The transformation pointer is halved to index wpath, and that placement's
            // transformation is applied to the new surface.
            placement = wpath[TransformationPointer / 2] as Placement;
            surface.TransformBy(placement.ToTransformation());
        }
        return surface;
    }
}
