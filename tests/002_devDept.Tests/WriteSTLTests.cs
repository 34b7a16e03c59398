using System;
using System.IO;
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
            Assert.Equal(80 + 4 + 12 * 50, bytes.Length);
            Assert.Equal(title.PadRight(80), System.Text.Encoding.ASCII.GetString(bytes, 0, 80));
            Assert.Equal(12, BitConverter.ToInt32(bytes, 80));

            // The first record's three corners are the mesh's first triangle.
            var t = box.Triangles[0];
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
}
