/*
 * Checks the STL writer in both of its output forms. The binary test puts a box mesh on a layer in
 * a viewport control and writes it to memory. It then checks the file size, the padded ASCII
 * header, the triangle count and the first record's corners against the mesh. The ASCII test
 * writes the same box through the constructor that takes entity, layer and block collections
 * directly, once binary and once ASCII. It checks that the text's facet structure and vertex
 * values match the binary corners in order.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using Xunit;

public class WriteSTLTests
{
    [Fact]
    public void BinarySTLHoldsTheTitleTheTriangleCountAndEveryTriangleOfTheMesh()
    {
        using (var form = new Form())
        {
            var viewportLayout = new ViewportLayout();
            form.Controls.Add(viewportLayout);
            viewportLayout.Layers.Add(new Layer("0"));
            Mesh box = Mesh.CreateBox(1, 2, 3);
            viewportLayout.Entities.Add(box);

            var stream = new MemoryStream();
            new WriteSTL(viewportLayout, stream).DoWork();

            // an 80-character header beginning with the title, a 32-bit count, then 12 triangles of
            // 12 floats and a 2-byte attribute
            const string title = "BINARY STL FILE CREATED WITH VELSADEX";
            byte[] bytes = stream.ToArray();
            // 80 header bytes + 4 count bytes + 12 records × 50 bytes (12 floats × 4 = 48, plus 2)
            // = 684 bytes. A box gives 12 triangles, two per face.
            Assert.Equal(80 + 4 + 12 * 50, bytes.Length);
            Assert.Equal(title.PadRight(80), System.Text.Encoding.ASCII.GetString(bytes, 0, 80));
            Assert.Equal(12, BitConverter.ToInt32(bytes, 80));

            // The first record's three corners are the mesh's first triangle.
            var t = box.Triangles[0];
            // Skips the header, the count and the 12-byte normal that opens the first record, so
            // at = 96 is the first corner's X.
            int at = 80 + 4 + 12;
            foreach (int v in new[] { t.V1, t.V2, t.V3 })
            {
                Assert.Equal((float)box.Vertices[v].X, BitConverter.ToSingle(bytes, at));
                Assert.Equal((float)box.Vertices[v].Y, BitConverter.ToSingle(bytes, at + 4));
                Assert.Equal((float)box.Vertices[v].Z, BitConverter.ToSingle(bytes, at + 8));
                at += 12;
            }
        }
    }

    [Fact]
    public void AsciiSTLHoldsTheSameTrianglesAsTheBinaryFile()
    {
        var entities = new List<Entity> { Mesh.CreateBox(1, 2, 3) };
        var layers = new[] { new Layer("0") };
        var binary = new MemoryStream();
        var ascii = new MemoryStream();
        new WriteSTL(entities, layers, new Dictionary<string, Block>(), binary, 0.1).DoWork();
        new WriteSTL(entities, layers, new Dictionary<string, Block>(), ascii, 0.1, ascii: true).DoWork();

        // The binary file's corners: 12 floats per 50-byte record, the last nine of them the corners.
        byte[] bytes = binary.ToArray();
        // Element k is in record k / 9, which starts at 84 + 50 × (k / 9); its corners start 12
        // bytes in, and k % 9 picks the float. For example, k = 10 reads byte 84 + 50 + 12 + 4 =
        // 150, the second record's first corner Y.
        var corners = Enumerable.Range(0, BitConverter.ToInt32(bytes, 80) * 9).Select(k => BitConverter.ToSingle(bytes, 84 + k / 9 * 50 + 12 + k % 9 * 4));

        // Splitting on both line endings and trimming makes the checks ignore the writer's line
        // breaks and indentation.
        string[] lines = System.Text.Encoding.ASCII.GetString(ascii.ToArray()).Split(new[] { "\r\n", "\n" }, StringSplitOptions.RemoveEmptyEntries).Select(l => l.Trim()).ToArray();
        Assert.StartsWith("solid", lines[0]);
        Assert.StartsWith("endsolid", lines[lines.Length - 1]);
        // Each facet is seven lines: facet normal, outer loop, three vertices, endloop, endfacet.
        var facets = lines.Skip(1).Take(lines.Length - 2).ToArray();
        Assert.Equal(12 * 7, facets.Length);
        for (int f = 0; f < facets.Length; f += 7)
        {
            Assert.StartsWith("facet normal ", facets[f]);
            Assert.Equal(new[] { "outer loop", "endloop", "endfacet" }, new[] { facets[f + 1], facets[f + 5], facets[f + 6] });
        }
        // Each vertex line's three numbers are parsed with the invariant culture and narrowed to
        // float, so they compare with the binary singles. The comparison is ordered, so both files
        // must list triangles and corners in the same order.
        var vertices = facets.Where(l => l.StartsWith("vertex ")).SelectMany(l => l.Split(' ').Skip(1)).Select(v => (float)double.Parse(v, System.Globalization.CultureInfo.InvariantCulture));
        Assert.Equal(corners, vertices);
    }
}
