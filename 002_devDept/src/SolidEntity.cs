/*
 * Reads and writes an IGES entity of type 514 whose parameters are a face count followed by one
 * (face pointer, flag) pair per face. WriteParameters emits the count and pairs, ending the last
 * flag with a semicolon; ReadParameters parses them back, clamping the count to the pairs actually
 * present; BuildEntity has ModelRecord.bfb collect faces, edges and vertices and assembles them
 * into a Solid3D.
 */
using System;
using System.Collections.Generic;

using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Geometry;

/// <summary>
/// <b>Completes</b> an entity with following parameters:
/// NumberOfPlanarSurfEnclosed - The number of surfaces bounding entity
/// BoundarySense - Indicator of interior or exterior location of bounded entity for each surface
/// </summary>
internal sealed class SolidEntity : IgesEntity
{
    /// <summary>
    /// Parallel arrays: faceFlags[i] belongs to faceIndices[i], so both must have the same length.
    /// </summary>
    public int[] faceIndices;
    public bool[] faceFlags;

    /// <summary>
    /// Initializes this IGES entity.
    /// </summary>
    internal SolidEntity(int[] faces, bool[] reversed)
        : base(StringLookup.fiz(1484092852), devDept.Velsadex.Entities.colorMethodType.byEntity, 0, System.Drawing.Color.Black)
    {
        faceIndices = faces;
        faceFlags = reversed;

        this.eru = 514;
        this.erv = "TrimmedSurface";
    }
    
    internal SolidEntity(int id, int lineFontPattern, int level, int colorNumber, bool visible, bool blanked, int defColor)
        : base(id, lineFontPattern, level, colorNumber, visible, blanked, defColor)
    {
    }

    public override void WriteParameters(Dictionary<string, int> p1)
    {
        base.WriteParameters(p1);

        // Output is the count, then index and flag per face, with ';' only after the last flag; at
        // least one face is needed, since the last pair is written outside the loop.
        int PD = faceIndices.Length;
        AddParameter(PD, ',');

        for (int i = 0; i < PD - 1; i++)
        {
            AddParameter(faceIndices[i], ',');
            AddParameter(faceFlags[i], ',');
        }

        AddParameter(faceIndices[PD - 1], ',');
        AddParameter(faceFlags[PD - 1], ';');
    }

    internal override void ReadParameters(string parameters, List<IgesEntity> p2)
    {
        String[] param = IgesEntity.SplitParameters(parameters);

        // The declared count is clamped to 0..available, where available is the number of whole
        // pairs after the type and count fields; e.g. 7 fields leave (7-2)/2 = 2 pairs, so a
        // declared 3 is read as 2 and a declared -1 as 0.
        int PD = ReadIGES.ParseIntegerField(param[1]);
        int available = Math.Max(0, (param.Length - 2) / 2);
        if (PD < 0)
            PD = 0;
        else if (PD > available)
            PD = available;
        faceIndices = new int[PD];
        faceFlags = new bool[PD];

         for (int i = 0; i < PD; i++)
        {
             faceIndices[i] = ReadIGES.ParseIntegerField(param[2 + i * 2]);
             // Only the integer 1 maps to true; any other value gives false.
             faceFlags[i] = ReadIGES.ParseIntegerField(param[3 + i * 2]) == 1 ? true : false;
        }
    }

    internal override Entity BuildEntity(List<IgesEntity> list, Dictionary<string, Block> p1, bool isBlock)
    {
        Solid3D.Face[] faces = null;
        List<Point3D> vList = new List<Point3D>();
        List<Solid3D.Edge> bList = new List<Solid3D.Edge>();
        Dictionary<KeyValuePair<int, int>, int> Edges2FacesDir = new Dictionary<KeyValuePair<int, int>, int>();
        Dictionary<KeyValuePair<int, int>, int> facesIndexDirecDict = new Dictionary<KeyValuePair<int, int>, int>();
        
        // bfb fills vList, bList and both dictionaries while building the faces, so it must run
        // before the Solid3D is made from those lists.
        faces = ModelRecord.bfb(list, p1, isBlock, this, facesIndexDirecDict, bList, 0, Edges2FacesDir, vList);

        Solid3D solid = new Solid3D(vList.ToArray(), bList.ToArray(), faces, false);
        // UtilityEx.mhd is applied to the finished solid before it is returned.
        UtilityEx.mhd(solid);

        return solid;
    }
}
