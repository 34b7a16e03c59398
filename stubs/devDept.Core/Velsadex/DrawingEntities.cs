// Stand-in (hand-written part) for the missing base library of 002_devDept: layers, lines,
// circles and texts keep what they are built with, so that a reader (003's ReadAutodesk) can be
// seen to make them; the translators' bases take their file, stream, entities and layers. No
// tessellation, drawing or curve evaluation is rebuilt here.
using System;
using System.Collections.Generic;
using devDept.Geometry;

namespace devDept.Velsadex
{
    public partial class Layer
    {
        public Layer(string name) { Name = name; Visible = true; Color = System.Drawing.Color.White; }

        public Layer(string name, System.Drawing.Color color, string lineTypeName, float lineWeight, bool visible, bool locked)
        {
            Name = name; Color = color; LineTypeName = lineTypeName; LineWeight = lineWeight; Visible = visible; Locked = locked;
        }

        public Layer(Layer another)
        {
            Name = another.Name; Color = another.Color; LineTypeName = another.LineTypeName; LineWeight = another.LineWeight;
            Visible = another.Visible; Locked = another.Locked; MaterialName = another.MaterialName;
        }

        /// <summary>Layers are the same layer when their names are (ignoring case).</summary>
        public override bool Equals(object obj)
        {
            var other = obj as Layer;
            return other != null && string.Equals(other.Name, Name, StringComparison.OrdinalIgnoreCase);
        }

        public override int GetHashCode() { return Name == null ? 0 : Name.ToUpperInvariant().GetHashCode(); }
    }
}

namespace devDept.Velsadex.Entities
{
    public partial class Line
    {
        public Line(Point3D start, Point3D end) { StartPoint = start; EndPoint = end; Vertices = new[] { start, end }; }
        public Line(double x1, double y1, double x2, double y2) : this(new Point3D(x1, y1, 0), new Point3D(x2, y2, 0)) { }
        public Line(double x1, double y1, double z1, double x2, double y2, double z2) : this(new Point3D(x1, y1, z1), new Point3D(x2, y2, z2)) { }
    }

    public partial class Circle
    {
        public Circle(Plane plane, Point3D center, double radius) { Plane = plane; Center = center; Radius = radius; }
        public Circle(Plane plane, double radius) : this(plane, plane.Origin, radius) { }
        public Plane Plane { get; set; }
        public double Radius { get; set; }
    }

    public partial class Text
    {
        public Text(Plane plane, Point3D insertionPoint, string textString, double height, object alignment, string styleName)
        {
            Plane = plane; InsertionPoint = insertionPoint; TextString = textString; Height = height; Alignment = alignment; Style = styleName;
            WidthFactor = 1;
        }

        public Point3D InsertionPoint { get; set; }
    }
}

namespace devDept.Velsadex.Translators
{
    /// <summary>
    /// Stand-in for the missing value converters of the DWG writer/reader. They see the drawing
    /// library's values only by type name (this library does not reference it): a line weight in
    /// hundredths of a millimetre gives millimetres (0 for by-layer/by-block/default); a file
    /// version gives NoVersion and drawing units give NoUnit, since the real mappings are lost.
    /// Anything else gives the "does nothing" value.
    /// </summary>
    internal static class AutodeskValueConversions
    {
        public static object Convert(object value)
        {
            string typeName = value == null ? string.Empty : value.GetType().Name;
            switch (typeName)
            {
                case "LineWeight":
                    return Math.Max(0, System.Convert.ToInt32(value)) / 100f;
                case "DwgVersion":
                    return WriteAutodesk.versionType.NoVersion;
                case "UnitsValue":
                    return linearUnitsType.NoUnit;
                default:
                    return global::Nothing.Value;
            }
        }
    }
}

namespace devDept.Velsadex.Translators
{
    public partial class WriteFileAsync
    {
        /// <summary>A writer of the viewport's entities, layers and blocks to a stream.</summary>
        public WriteFileAsync(ViewportLayout viewportLayout, System.IO.Stream stream)
        {
            Stream = stream;
            entities = new System.Collections.Generic.List<Entities.Entity>(viewportLayout.Entities);
            layersToSave = new LayerListWithMapping();
            layersToSave.AddRange(viewportLayout.Layers);
            blocks = viewportLayout.Blocks;
        }

        /// <summary>A writer of the viewport's entities, layers and blocks to a file it makes and closes itself.</summary>
        public WriteFileAsync(ViewportLayout viewportLayout, string fileName) : this(viewportLayout, (System.IO.Stream)null)
        {
            FileName = fileName;
            writeFileCloseStream = true;
        }

        /// <summary>A writer of the given entities, layers and blocks to a file it makes and closes itself.</summary>
        public WriteFileAsync(IList<Entities.Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, string fileName) : this(entList, layerList, blockDict, (System.IO.Stream)null)
        {
            FileName = fileName;
            writeFileCloseStream = true;
        }

        /// <summary>A writer of the given entities, layers and blocks to a stream.</summary>
        public WriteFileAsync(IList<Entities.Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, System.IO.Stream stream)
        {
            Stream = stream;
            entities = new List<Entities.Entity>(entList);
            layersToSave = new LayerListWithMapping();
            layersToSave.AddRange(layerList);
            blocks = blockDict;
        }

        /// <summary>The angular tolerance passed to the entities' tessellation.</summary>
        public double Angle;

        private System.IO.TextWriter textWriter;
        private System.IO.BinaryWriter binaryWriter;

        public void SetWriter(System.IO.TextWriter writer) { textWriter = writer; }
        public void SetWriter(System.IO.StreamWriter writer) { textWriter = writer; }
        public void SetWriter(System.IO.BinaryWriter writer) { binaryWriter = writer; }

        /// <summary>Flushes the writer; closes it too when the writer made the file itself.</summary>
        public void CloseStream()
        {
            textWriter?.Flush();
            binaryWriter?.Flush();
            if (writeFileCloseStream)
            {
                textWriter?.Close();
                binaryWriter?.Close();
            }
        }
    }

    public partial class WriteFileAsyncWithAttributes
    {
        /// <summary>A writer of the viewport's entities, layers and blocks, in its default units, to a file it makes and closes itself.</summary>
        public WriteFileAsyncWithAttributes(ViewportLayout viewportLayout, string fileName) : this(viewportLayout, (System.IO.Stream)null)
        {
            FileName = fileName;
            writeFileCloseStream = true;
        }

        /// <summary>A writer of the viewport's entities, layers and blocks, in its default units, to a stream.</summary>
        public WriteFileAsyncWithAttributes(ViewportLayout viewportLayout, System.IO.Stream stream)
            : this(viewportLayout.Entities, viewportLayout.Layers, viewportLayout.Blocks, stream, ViewportLayout.defaultLinearUnits) { }

        /// <summary>A writer of the given entities, layers and blocks to a file it makes and closes itself.</summary>
        public WriteFileAsyncWithAttributes(IList<Entities.Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, string fileName, linearUnitsType units)
            : this(entList, layerList, blockDict, (System.IO.Stream)null, units)
        {
            FileName = fileName;
            writeFileCloseStream = true;
        }

        /// <summary>A writer of the given entities, layers and blocks to a stream.</summary>
        public WriteFileAsyncWithAttributes(IList<Entities.Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, System.IO.Stream stream, linearUnitsType units)
        {
            Stream = stream;
            entities.AddRange(entList);
            layersToSave.AddRange(layerList);
            blocks = blockDict;
            this.units = units;
        }

        /// <summary>The box around the entities' boxes (the origin when there is none).</summary>
        public void ComputeBoundingBox(out Point3D boundingBoxMin, out Point3D boundingBoxMax)
        {
            var corners = new List<Point3D>();
            foreach (var entity in entities)
                corners.AddRange(new[] { entity.BoxMin, entity.BoxMax });
            corners.RemoveAll(p => p == null);
            Utility.ComputeBoundingBox(corners.Count > 0 ? corners : new List<Point3D> { Point3D.Origin }, out boundingBoxMin, out boundingBoxMax);
        }
    }

    public partial class ReadFileAsync
    {
        /// <summary>A reader of the named file: it opens the file, and closes it when done; Path is the file's folder.</summary>
        public ReadFileAsync(string fileName) : this(System.IO.File.OpenRead(fileName))
        {
            Path = System.IO.Path.GetDirectoryName(fileName);
            readFileCloseStream = true;
        }

        protected internal virtual void CloseStream()
        {
            if (readFileCloseStream)
                Stream.Close();
        }
    }
}
