/*
 * Holds a list of edge entries for IGES output and input. The constructor fills edges from a solid
 * loop's segments, and WriteParameters writes the count followed by five fields per entry.
 * ReadParameters parses the same layout back, including any extra pointer pairs.
 */
using System.Collections.Generic;

internal sealed class LoopEntity : IgesEntity
{
    public nz[] edges;

    public LoopEntity(int ptro, devDept.Velsadex.Entities.Solid3D.Loop inputLoop)
        : base(StringLookup.fiz(1484092852), devDept.Velsadex.Entities.colorMethodType.byEntity, 0, System.Drawing.Color.Black)
    {
        int amount = inputLoop.Segments.Length;
        edges = new nz[amount];

        for (int t = 0; t < amount; t++)
        {
            devDept.Velsadex.Entities.Solid3D.OrientedEdge i = inputLoop.Segments[t];
            // CurveIndex is stored plus one and ReadParameters subtracts one again, so CurveIndex
            // 0 is written as 1.
            edges[t] = new nz(0, ptro, i.CurveIndex + 1, i.Sense);
        }

        eru = 508;
        erv = StringLookup.fiz(1484005862);
    }

    internal LoopEntity(int entityIndex, int parameterIndex) : base(entityIndex, 0, 0, 0, true, false, parameterIndex) { }

    public override void WriteParameters(Dictionary<string, int> indexMap)
    {
        base.WriteParameters(indexMap);

        // edges must hold at least one entry. The last one is written after the loop so that its
        // final field carries the ';' terminator, and an empty array throws
        // IndexOutOfRangeException at edges[-1].
        int cAmount = edges.Length;
        AddParameter(cAmount, ',');

        int n;
        nz c;
        for (n = 0; n < (cAmount - 1); n++)
        {
            c = edges[n];
            AddParameter(c.Type, ',');
            AddParameter(c.EdgeListPointer, ',');
            AddParameter(c.EdgeIndex, ',');
            AddParameter(c.Sense, ',');
            // The trailing 0 is the count of extra pointer pairs that ReadParameters accepts; none
            // are written.
            AddParameter(0, ',');
        }

        c = edges[(cAmount - 1)];
        AddParameter(c.Type, ',');
        AddParameter(c.EdgeListPointer, ',');
        AddParameter(c.EdgeIndex, ',');
        AddParameter(c.Sense, ',');
        AddParameter(0, ';');
    }

    //IGES Reading
    internal override void ReadParameters(string param, List<IgesEntity> entities)
    {
        int t;
        string[] data = IgesEntity.SplitParameters(param);

        int amount = devDept.Velsadex.Translators.ReadIGES.ParseIntegerField(data[1]);
        this.edges = new nz[amount];

        // Fields start at data[2] and t moves through them. With two edges and no extra pairs, the
        // entries use data[2..6] and data[7..11].
        t = 2;
        for (int h = 0; h < amount; h++)
        {
            int numcurves, n;
            // Arguments are read in order: type, pointer, index minus one, and Sense. A Sense of 1
            // becomes true and any other value false.
            nz c = new nz(
                devDept.Velsadex.Translators.ReadIGES.ParseIntegerField(data[t++]),
                devDept.Velsadex.Translators.ReadIGES.ParseIntegerField(data[t++]), 
                (devDept.Velsadex.Translators.ReadIGES.ParseIntegerField(data[t++]) - 1), 
                (devDept.Velsadex.Translators.ReadIGES.ParseIntegerField(data[t++]) == 1)
            );

            // Each of the numcurves pairs takes two fields. The first is read and dropped, and the
            // second goes to ResolvePointer; neither is stored in the entry.
            numcurves = devDept.Velsadex.Translators.ReadIGES.ParseIntegerField(data[t++]);
            if (numcurves > 0)
            {
                for (n = 0; n < numcurves; n++)
                {
                    devDept.Velsadex.Translators.ReadIGES.ParseIntegerField(data[t++]);
                    int allin = devDept.Velsadex.Translators.ReadIGES.ParseIntegerField(data[t++]);
                    ResolvePointer(allin, entities);
                }
            }

            edges[h] = c;
        }
    }
}
