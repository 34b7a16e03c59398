using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using devDept.Geometry;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using Xunit;

public class TranslatorTests : IDisposable
{
    private readonly string path = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"));

    public void Dispose()
    {
        File.Delete(path);
    }

    [Fact]
    public void WriteSTLGivenAViewportAndAFileNameWritesAStandardBinarySTLFile()
    {
        using (var form = new Form())
        {
            var viewportLayout = new ViewportLayout();
            form.Controls.Add(viewportLayout);
            viewportLayout.Layers.Add(new Layer("0"));
            viewportLayout.Entities.Add(Mesh.CreateSphere(1, 8, 4, Mesh.natureType.Plain));

            new WriteSTL(viewportLayout, path).DoWork();
        }

        // Read back as an STL reader does: 80-byte header, triangle count, 50 bytes per triangle.
        byte[] bytes = File.ReadAllBytes(path);
        int count = BitConverter.ToInt32(bytes, 80);
        Assert.Equal(48, count);
        Assert.Equal(80 + 4 + 50 * count, bytes.Length);
        // The first triangle's first corner is the sphere's south pole.
        Assert.Equal(-1f, BitConverter.ToSingle(bytes, 84 + 12 + 8));
    }

    [Fact]
    public void WriteSTLGivenEntitiesAndAFileNameWritesOnlyTheEntitiesOfVisibleLayers()
    {
        Mesh shown = Mesh.CreateBox(1, 1, 1);
        Mesh hidden = Mesh.CreateBox(2, 2, 2);
        hidden.LayerIndex = 1;
        var layers = new[] { new Layer("0"), new Layer("hidden") { Visible = false } };

        new WriteSTL(new List<Entity> { shown, hidden }, layers, new Dictionary<string, Block>(), path).DoWork();

        byte[] bytes = File.ReadAllBytes(path);
        Assert.Equal(12, BitConverter.ToInt32(bytes, 80));
        Assert.Equal(80 + 4 + 12 * 50, bytes.Length);
    }

    [Fact]
    public void WriteIGESAndWriteSTEPWriteTheTrianglesOfAMesh()
    {
        var box = new List<Entity> { Mesh.CreateBox(10, 20, 30) };
        var layers = new[] { new Layer("0") };

        new WriteIGES(box, layers, new Dictionary<string, Block>(), path, linearUnitsType.Millimeters).DoWork();
        // The far corner is in a triangle's outline (106); the top triangles lie on the plane z = 30 (108).
        string iges = File.ReadAllText(path);
        Assert.Contains("10.0,20.0,30.0", iges);
        Assert.Contains("108,0.0,0.0,1.0,30.0,", iges);

        using (var stream = new MemoryStream())
        {
            new WriteSTEP(box, layers, new Dictionary<string, Block>(), stream, linearUnitsType.Millimeters).DoWork();
            // STEP writes coordinates through hidden formats only; its shell lists the 12 triangles' faces.
            Assert.Matches(@"=[^=]*\(#\d+(,#\d+){11}\)", System.Text.Encoding.ASCII.GetString(stream.ToArray()));
        }
    }

    [Fact]
    public void WriteOBJWritesTheVerticesAndFacesOfTheMesh()
    {
        Mesh box = Mesh.CreateBox(1, 2, 3);
        var stream = new MemoryStream();

        new WriteOBJ(new List<Entity> { box }, new[] { new Layer("0") }, new Dictionary<string, Block>(), new Dictionary<string, devDept.Graphics.Material>(), stream).DoWork();

        string[] lines = System.Text.Encoding.ASCII.GetString(stream.ToArray()).Split(new[] { "\r\n", "\n" }, StringSplitOptions.None);
        var c = System.Globalization.CultureInfo.InvariantCulture;
        Assert.Equal(box.Vertices.Select(p => string.Format(c, "v {0:R} {1:R} {2:R}", p.X, p.Y, p.Z)), lines.Where(l => l.StartsWith("v ")));
        // Each face line gives a triangle's three vertex numbers, counted from 1.
        Assert.Equal(box.Triangles.Select(t => new[] { t.V1 + 1, t.V2 + 1, t.V3 + 1 }),
            lines.Where(l => l.StartsWith("f ")).Select(l => l.Split(' ').Skip(1).Select(v => int.Parse(v.Split('/')[0])).ToArray()));
    }

    [Fact]
    public void ReadOBJGivenAFileNameReadsTheFileAndClosesIt()
    {
        File.WriteAllText(path, "v 0 0 0\nv 1 0 0\nv 0 1 0\nf 1 2 3\n");

        var reader = new ReadOBJ(path);
        reader.DoWork();

        // OBJ keywords are hidden strings, so no entity comes out; but the file was read without error.
        Assert.Equal(string.Empty, reader.errorLog.ToString());
        Assert.True(reader.Result);
        using (File.Open(path, FileMode.Open, FileAccess.ReadWrite, FileShare.None)) { }
    }

    // Hands out at most three bytes a call, as a network or buffered stream may while more follows.
    private sealed class TrickleStream : MemoryStream
    {
        public TrickleStream(byte[] data) : base(data) { }
        public override int Read(byte[] buffer, int offset, int count) { return base.Read(buffer, offset, Math.Min(count, 3)); }
    }

    // Visits one point field of a LAS point with the reader class of that field.
    private static void VisitField(BinaryBuffer buffer, Stream stream, string readerClass, params object[] args)
    {
        object reader = Activator.CreateInstance(typeof(ReadLAS).Assembly.GetType(readerClass), args);
        reader.GetType().GetMethod("SetStream").Invoke(reader, new object[] { stream });
        reader.GetType().GetMethod("Visit").Invoke(reader, new object[] { buffer });
    }

    [Fact]
    public void FixedLengthReaderReadsAllItsBytesFromAStreamThatDeliversThemInPieces()
    {
        var buffer = new BinaryBuffer { axq = new byte[8] };
        VisitField(buffer, new TrickleStream(new byte[] { 1, 2, 3, 4, 5, 6, 7, 8 }), "FixedLengthReader", 8u);
        Assert.Equal(new byte[] { 1, 2, 3, 4, 5, 6, 7, 8 }, buffer.axq);
    }

    [Fact]
    public void TriangleReaderReadsItsSixBytesFromAStreamThatDeliversThemInPieces()
    {
        var values = new ushort[3];
        VisitField(new BinaryBuffer { Values = values }, new TrickleStream(new byte[] { 1, 0, 2, 0, 3, 0 }), "TriangleReader");
        Assert.Equal(new ushort[] { 1, 2, 3 }, values);
    }

    [Fact]
    public void StepFileParserDropsACommentCutShortByASemicolonAndKeepsTheStatementBeforeIt()
    {
        // A header statement, then a comment (its start and end markers are hidden strings) holding a semicolon.
        string line = "FILE_NAME('a.stp') " + StringLookup.fiz(1484107407) + " rev. 2; " + StringLookup.fiz(1484107446);
        var step = new ReadSTEP(new MemoryStream(System.Text.Encoding.ASCII.GetBytes(line + "\n")));
        Type parserType = typeof(ReadSTEP).Assembly.GetType("StepFileParser");
        object parser = Activator.CreateInstance(parserType, true);
        var flags = System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic;

        // No data section, so no entity comes out; but the header statement is read.
        Assert.False((bool)parserType.GetMethod("ParseFile", flags).Invoke(parser, new object[] { step, null, null, null, null, null, null }));
        Assert.Equal(new[] { "FILE_NAME('a.stp') " }, (List<string>)parserType.GetField("headerLines", flags).GetValue(parser));
    }

    [Fact]
    public void StepFileParserReadsEveryStatementOfALineThatHoldsSeveral()
    {
        var step = new ReadSTEP(new MemoryStream(System.Text.Encoding.ASCII.GetBytes("FILE_DESCRIPTION(('')); FILE_NAME('a.stp');\n")));
        Type parserType = typeof(ReadSTEP).Assembly.GetType("StepFileParser");
        object parser = Activator.CreateInstance(parserType, true);
        var flags = System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic;

        parserType.GetMethod("ParseFile", flags).Invoke(parser, new object[] { step, null, null, null, null, null, null });
        Assert.Equal(new[] { "FILE_DESCRIPTION((''))", "FILE_NAME('a.stp')" }, (List<string>)parserType.GetField("headerLines", flags).GetValue(parser));
    }
}
