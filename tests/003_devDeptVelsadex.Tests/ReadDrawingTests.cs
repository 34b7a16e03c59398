using System.IO;
using System.Linq;
using devDept.Geometry;
using devDept.Velsadex.Translators;
using Teigha.DatabaseServices;
using Xunit;
using TG = Teigha.Geometry;
using Ent = devDept.Velsadex.Entities;

// ReadAutodesk's own code (DoWork -> ReadFromStream -> ReadDatabase -> layers, text styles, block
// table, model-space entities) run on a drawing built in the Teigha stand-in's database.
public class ReadDrawingTests
{
    [Fact]
    public void ReadAutodeskMakesLayersALineACircleAndATextFromAStandInDrawing()
    {
        var db = new Database(true, true);

        // The reader finds the model space by a hidden name; the stand-in lookups give only a
        // marker for it, so the drawing's model-space record carries that same marker.
        BlockTableRecord modelSpace = db.BlockRecord("*Model_Space");
        modelSpace.Name = ResourceStrings.GetString(417745247);

        var layers = (LayerTable)db.LayerTableId.GetObject(null);
        var continuous = ((LinetypeTable)db.LinetypeTableId.GetObject(null))["Continuous"];
        layers.Add(new LayerTableRecord { Name = "Walls", Color = Teigha.Colors.Color.FromRgb(255, 0, 0), LinetypeObjectId = continuous });
        layers.Add(new LayerTableRecord { Name = "Notes", Color = Teigha.Colors.Color.FromRgb(0, 0, 255), LinetypeObjectId = continuous, IsOff = true });

        modelSpace.AppendEntity(new Line(new TG.Point3d(0, 0, 0), new TG.Point3d(10, 5, 0)) { Layer = "Walls", Visible = true, Color = Teigha.Colors.Color.FromRgb(1, 2, 3) });
        modelSpace.AppendEntity(new Circle(new TG.Point3d(3, 4, 0), new TG.Vector3d(0, 0, 1), 2.5) { Layer = "Walls", Visible = true, Color = Teigha.Colors.Color.FromRgb(1, 2, 3) });
        modelSpace.AppendEntity(new DBText { TextString = "Hall", Height = 0.5, Position = new TG.Point3d(1, 1, 0), Layer = "Notes", Visible = true, TextStyleName = "Standard", Color = Teigha.Colors.Color.FromRgb(1, 2, 3) });

        var file = new MemoryStream();
        db.SaveAs(file);
        file.Position = 0;

        var reader = new ReadAutodesk(file);
        reader.DoWork();

        Assert.True(reader.Result, reader.errorLog.ToString());

        // Layers: "0" from the default drawing, then the two added, with colour and visibility.
        Assert.Equal(new[] { "0", "Walls", "Notes" }, reader.Layers.Select(l => l.Name).ToArray());
        Assert.Equal(System.Drawing.Color.FromArgb(255, 0, 0).ToArgb(), reader.Layers[1].Color.ToArgb());
        Assert.True(reader.Layers[1].Visible);
        Assert.False(reader.Layers[2].Visible);   // the layer is off

        Assert.Equal(3, reader.Entities.Length);

        var line = Assert.IsType<Ent.Line>(reader.Entities[0]);
        AssertPoint(0, 0, 0, line.StartPoint);
        AssertPoint(10, 5, 0, line.EndPoint);
        Assert.Equal(1, line.LayerIndex);

        var circle = Assert.IsType<Ent.Circle>(reader.Entities[1]);
        AssertPoint(3, 4, 0, circle.Center);
        Assert.Equal(2.5, circle.Radius);
        Assert.Equal(1, circle.LayerIndex);
        Assert.Equal(System.Drawing.Color.FromArgb(1, 2, 3).ToArgb(), circle.Color.ToArgb());

        var text = Assert.IsType<Ent.Text>(reader.Entities[2]);
        Assert.Equal("Hall", text.TextString);
        Assert.Equal(0.5, text.Height);
        Assert.Equal(2, text.LayerIndex);
    }

    private static void AssertPoint(double x, double y, double z, Point3D p)
    {
        Assert.Equal(x, p.X, 9);
        Assert.Equal(y, p.Y, 9);
        Assert.Equal(z, p.Z, 9);
    }
}
