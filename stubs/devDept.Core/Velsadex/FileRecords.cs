// Stand-in (written from the callers in 002_devDept's WriteIGES, WriteSTEP, Mesh and their IGES and
// STEP entity classes): the records those writers put in their file or stream. An IGES entity is
// numbered after the entities it points to and gets two directory lines (type, parameter line,
// level, status, colour, line count, form) and its parameters in lines of 64 columns; a mesh
// triangle is a bounded plane (108) through its closed outline (106). A STEP record is "#n=" and
// its type; after the Part 21 header, each product's faces are written as one faceted brep by the
// entity classes. The hidden strings stay markers (HiddenStrings.cs), so neither file is correct;
// STEP units, contexts and product structure are not rebuilt here.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using StepTranslator;
using devDept.Geometry;
using devDept.Velsadex.Entities;

public partial class IgesEntity
{
    private string status;
    private int colorNumber;
    private int directoryPointer;
    private int parameterPointer;
    private readonly List<string> fields = new List<string>();
    private readonly List<string> parameterLines = new List<string>();

    /// <summary>The entities this one points to: numbered and written before it.</summary>
    public List<IgesEntity> ery = new List<IgesEntity>();

    /// <summary>The entity's level (its layer's number).</summary>
    public int esc;

    public IgesEntity(string status, colorMethodType colorMethod, int colorNumber, System.Drawing.Color color)
    {
        this.status = status;
        this.colorNumber = colorNumber;
    }

    /// <summary>Numbers the entities this one makes to point to.</summary>
    public void NumberSubEntities(ref int index)
    {
        AssignIds(ref index);
        AddSubEntities(ref index);
        AssignDirectoryPointers(ref index);
    }

    /// <summary>Gives the entity the next directory number (an entry takes two lines).</summary>
    public void AssignSequenceNumber(ref int sequence)
    {
        directoryPointer = sequence;
        sequence += 2;
    }

    public void esg(string status) { this.status = status; }

    /// <summary>Adds the entities this one points to, then itself, in the order they were numbered.</summary>
    public void Serialize(IList<IgesEntity> list)
    {
        foreach (IgesEntity entity in ery)
            entity.Serialize(list);
        list.Add(this);
    }

    /// <summary>Starts the parameters with the entity type; the entity class adds the rest.</summary>
    public virtual void BuildParameters(Dictionary<string, int> blockIds)
    {
        fields.Clear();
        AddParameter(eru, ',');
        WriteParameters(blockIds);
        WriteFields(blockIds);
        WriteText(blockIds);
        WriteMatrix(blockIds);
    }

    public void AddParameter(int value, char delimiter) { fields.Add(value.ToString(CultureInfo.InvariantCulture) + delimiter); }

    public void AddParameter(double value, char delimiter) { fields.Add(value.ToString("0.0##############", CultureInfo.InvariantCulture) + delimiter); }

    /// <summary>A string as Hollerith text (its length, H, the text); an empty one as an empty field.</summary>
    public void AddParameter(string value, char delimiter) { fields.Add((string.IsNullOrEmpty(value) ? "" : value.Length + "H" + value) + delimiter); }

    /// <summary>Gives the entity its first parameter line and packs its parameters into lines of 64 columns.</summary>
    public void AssignParameterLines(ref int sequence)
    {
        parameterPointer = sequence;
        parameterLines.Clear();
        parameterLines.Add("");
        foreach (string field in fields)
        {
            if (parameterLines[parameterLines.Count - 1].Length + field.Length > 64)
                parameterLines.Add("");
            parameterLines[parameterLines.Count - 1] += field;
        }
        sequence += parameterLines.Count;
    }

    /// <summary>Writes the two directory lines; a status longer than its 8 columns is cut.</summary>
    public void WriteDirectoryEntry(TextWriter writer, ref int directoryEntry)
    {
        string statusField = (status ?? "").PadLeft(8).Substring(0, 8);
        writer.WriteLine("{0,8}{1,8}{2,8}{3,8}{4,8}{5,8}{6,8}{7,8}{8,8}D{9,7}", eru, parameterPointer, 0, 0, esc, 0, 0, 0, statusField, directoryEntry++);
        writer.WriteLine("{0,8}{1,8}{2,8}{3,8}{4,8}{5,8}{6,8}{7,8}{8,8}D{9,7}", eru, 0, colorNumber, parameterLines.Count, esa, "", "", "", 0, directoryEntry++);
    }

    /// <summary>Writes the parameter lines, each with the entity's directory number.</summary>
    public void WriteParameterLines(TextWriter writer, ref int parameterData)
    {
        foreach (string line in parameterLines)
            writer.WriteLine("{0,-64} {1,7}P{2,7}", line, directoryPointer, parameterData++);
    }
}

public partial class ReportWriter
{
    private static StreamWriter writer;
    private static int lastId;
    private readonly List<StepBlock> blocks = new List<StepBlock>();
    private readonly List<EntityGroup> products = new List<EntityGroup>();

    public ReportWriter(devDept.Velsadex.Translators.WriteSTEP writeStep) { }

    public void SetBlocks(List<StepBlock> usedBlocks) { blocks.AddRange(usedBlocks); }

    internal void SetProducts(List<EntityGroup> groups) { products.AddRange(groups); }

    /// <summary>Starts a record: its number (the next one) and type.</summary>
    public static int bsh(string type, ref string line)
    {
        line = "#" + ++lastId + "=" + type;
        return lastId;
    }

    public static int BeginEntity(string type, ref string line) { return bsh(type, ref line); }
    public static int WriteCommand(string type, ref string line) { return bsh(type, ref line); }
    public static int createEntity(object type, ref string line) { return bsh((string)type, ref line); }
    public static int NewEntity(object type, ref string line) { return bsh((string)type, ref line); }

    /// <summary>The next record number, for a record its caller writes whole.</summary>
    public static int NextRecordId() { return ++lastId; }

    /// <summary>The writer the records go to.</summary>
    public static StreamWriter bsm() { return writer; }
    public static StreamWriter GetWriter() { return writer; }
    public static StreamWriter GetEntityWriter() { return writer; }

    /// <summary>
    /// Writes the file: the header, then each block's faceted breps and each product's faces as one
    /// faceted brep, as their entity classes write them.
    /// </summary>
    public void DoWork(object author, object organization, object originatingSystem, object units, object degrees, devDept.Velsadex.Translators.WriteSTEP writeStep, System.ComponentModel.BackgroundWorker worker, System.ComponentModel.DoWorkEventArgs doWorkEventArgs)
    {
        writer = new StreamWriter(writeStep.Stream ?? File.Create(writeStep.FileName), System.Text.Encoding.ASCII);
        writeStep.SetWriter(writer);
        lastId = 0;
        try
        {
            writer.WriteLine("ISO-10303-21;");
            writer.WriteLine("HEADER;");
            writer.WriteLine("FILE_DESCRIPTION((''),'2;1');");
            writer.WriteLine("FILE_NAME('{0}','{1:s}',('{2}'),('{3}'),'','{4}','');", writeStep.FileName, DateTime.Now, author, organization, originatingSystem);
            writer.WriteLine("FILE_SCHEMA(('AUTOMOTIVE_DESIGN'));");
            writer.WriteLine("ENDSEC;");
            writer.WriteLine("DATA;");
            var ids = new List<int>();
            int id = 0;
            foreach (StepBlock block in blocks)
                foreach (FaceBrep brep in block.FacetedBrepList)
                    brep.WriteFaces(block.Name, ids, ref id);
            foreach (EntityGroup product in products)
            {
                var brep = new FaceBrep();
                brep.listOfSurface.AddRange(product.Surfaces.Cast<StepSurface>());
                brep.WriteFaces(product.LayerName, ids, ref id);
            }
            writer.WriteLine("ENDSEC;");
            writer.WriteLine("END-ISO-10303-21;");
        }
        finally
        {
            writeStep.CloseStream();
        }
    }
}

public partial class StepTextParser
{
    /// <summary>The end of a record.</summary>
    public static string RecordEnd = ");";

    /// <summary>Record numbers as a list: (#1,#2,#3).</summary>
    public static void FormatIdList(List<int> ids, ref string text) { text = "(" + string.Join(",", ids.Select(id => "#" + id)) + ")"; }
}

namespace devDept.Velsadex.Entities
{
    public partial class Entity
    {
        /// <summary>Gives the STEP entity the colour and, where lists by layer are given, adds it to its layer's.</summary>
        public void SetStepLayerAndColor(StepEntity stepEntity, System.Drawing.Color color, Dictionary<int, List<StepEntity>> stepEntities, Translators.LayerListWithMapping layers)
        {
            stepEntity.ColorValues = Utility.ColorToDoubleArray(color);
            if (stepEntities != null)
                stepEntities[layers.GetLayerIndex(LayerIndex)].Add(stepEntity);
        }
    }
}

namespace devDept.Velsadex
{
    /// <summary>A layer as an IGES level record (406, form 3): its number and name (not its colour).</summary>
    internal sealed class IgesLayer : IgesParameterEntity
    {
        public IgesLayer(int index, string name, System.Drawing.Color color) : base(new object[] { index, name }) { esa = 3; }
    }

    public partial class CopiousData
    {
        private readonly Point3D[] points;

        /// <summary>The closed outline (106, form 12: x, y, z a point) through the points, back to the first.</summary>
        public CopiousData(Point3D[] points)
        {
            this.points = points;
            eru = 106;
            esa = 12;
        }

        public override void WriteParameters(Dictionary<string, int> blockIds)
        {
            AddParameter(2, ',');
            AddParameter(points.Length + 1, ',');
            for (int i = 0; i <= points.Length; i++)
            {
                Point3D point = points[i % points.Length];
                AddParameter(point.X, ',');
                AddParameter(point.Y, ',');
                AddParameter(point.Z, i == points.Length ? ';' : ',');
            }
        }
    }
}

namespace devDept.Velsadex.Translators
{
    public partial class PlaneSurface
    {
        private readonly Point3D[] corners;
        private int boundaryPointer;

        /// <summary>The bounded plane (108, form 1) through the corners, bounded by their closed outline.</summary>
        public PlaneSurface(Point3D[] corners)
        {
            this.corners = corners;
            eru = 108;
            esa = 1;
        }

        public override void AssignIds(ref int identStart)
        {
            var outline = new CopiousData(corners);
            boundaryPointer = identStart;
            outline.AssignSequenceNumber(ref identStart);
            ery.Add(outline);
        }

        /// <summary>A, B, C, D of the plane Ax + By + Cz = D, the outline, and no display symbol.</summary>
        public override void WriteParameters(Dictionary<string, int> blockIds)
        {
            var normal = new Vector3D(corners[0], corners[1], corners[2]);
            AddParameter(normal.X, ',');
            AddParameter(normal.Y, ',');
            AddParameter(normal.Z, ',');
            AddParameter(Vector3D.Dot(normal, new Vector3D(corners[0])), ',');
            AddParameter(boundaryPointer, ',');
            AddParameter(0.0, ',');
            AddParameter(0.0, ',');
            AddParameter(0.0, ',');
            AddParameter(0.0, ';');
        }
    }
}

namespace devDept.Geometry
{
    public partial class Triangle
    {
        public Triangle(Point3D p0, Point3D p1, Point3D p2) { Vertices = new[] { p0, p1, p2 }; }

        public void CopyAttributes(Mesh mesh)
        {
            LayerIndex = mesh.LayerIndex;
            Color = mesh.Color;
            ColorMethod = mesh.ColorMethod;
        }

        /// <summary>The triangle as an IGES bounded plane on its layer.</summary>
        public IgesEntity[] ExplodeToTriangles() { return new IgesEntity[] { new Velsadex.Translators.PlaneSurface(Vertices) { esc = LayerIndex } }; }
    }

    public partial class Utility
    {
        /// <summary>The flag of a unit; a unit without one gets a flag no translator has.</summary>
        public static supportedLinearUnitsType GetSupportedLinearUnits(linearUnitsType units)
        {
            supportedLinearUnitsType flag;
            return Enum.TryParse(units.ToString(), out flag) ? flag : (supportedLinearUnitsType)int.MinValue;
        }
    }
}
