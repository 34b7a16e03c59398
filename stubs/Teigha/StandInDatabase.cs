// Stand-in for the Teigha DWG/DXF library (hand-written part): a small in-memory drawing database
// (object ids, symbol tables, block records, lines, circles, texts, colours, points) so that
// 003's reader can walk a drawing built here. It reads and writes no real DWG or DXF file:
// Database.ReadDwgFile accepts only the stand-in token written by Database.SaveAs(Stream) in the
// same process, and refuses anything else.
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace Teigha.DatabaseServices
{
    public partial struct ObjectId
    {
        internal DBObject target;

        internal ObjectId(DBObject target) { this.target = target; }

        /// <summary>The id of no object.</summary>
        public static ObjectId Null { get { return new ObjectId(); } }

        public bool IsNull { get { return target == null; } }

        /// <summary>The object this id stands for (the open mode is not checked).</summary>
        public DBObject GetObject(object mode, bool openErased, bool forceOpenOnLockedLayer) { return GetObject(mode); }

        public DBObject GetObject(object mode)
        {
            if (target == null) throw new InvalidOperationException("Teigha stand-in: the null object id cannot be opened.");
            return target;
        }

        public DBObject Open(object mode) { return GetObject(mode); }

        public override bool Equals(object o) { return o is ObjectId && ReferenceEquals(((ObjectId)o).target, target); }
        public override int GetHashCode() { return target == null ? 0 : target.GetHashCode(); }
        public static bool operator ==(ObjectId a, ObjectId b) { return a.Equals(b); }
        public static bool operator !=(ObjectId a, ObjectId b) { return !a.Equals(b); }
    }

    public partial class DBObject
    {
        private ObjectId id;

        /// <summary>The id of this object (the null id until it is added to a table or record).</summary>
        public ObjectId ObjectId { get { return id; } }
        public ObjectId Id { get { return id; } }

        internal ObjectId Register() { if (id.IsNull) id = new ObjectId(this); return id; }

        /// <summary>Changes an object opened for read to open for write (open modes are not kept here).</summary>
        public void UpgradeOpen() { }
    }

    public partial class SymbolTableRecord
    {
        public string Name { get; set; }
    }

    public partial class SymbolTable
    {
        /// <summary>Adds a record and gives back its id.</summary>
        public ObjectId Add(SymbolTableRecord record)
        {
            var id = record.Register();
            ids.Add(id);
            return id;
        }

        public bool Has(string name)
        {
            foreach (var id in ids) if (string.Equals(((SymbolTableRecord)id.target).Name, name, StringComparison.OrdinalIgnoreCase)) return true;
            return false;
        }

        public ObjectId this[string name]
        {
            get
            {
                foreach (var id in ids) if (string.Equals(((SymbolTableRecord)id.target).Name, name, StringComparison.OrdinalIgnoreCase)) return id;
                throw new KeyNotFoundException(name);
            }
        }
    }

    public partial class BlockTableRecord
    {
        /// <summary>Adds an entity to this block record and gives back its id.</summary>
        public ObjectId AppendEntity(Entity entity)
        {
            var id = entity.Register();
            ids.Add(id);
            return id;
        }
    }

    public partial class LayerTableRecord
    {
        public Teigha.Colors.Color Color { get; set; } = Teigha.Colors.Color.FromRgb(255, 255, 255);
        public ObjectId LinetypeObjectId { get; set; }
    }

    public partial class TextStyleTableRecord
    {
        public FontDescriptor Font { get; set; } = new FontDescriptor();
        public string FileName { get; set; } = string.Empty;
    }

    /// <summary>The typeface of a text style.</summary>
    public partial class FontDescriptor
    {
        public FontDescriptor() { }
        public FontDescriptor(string typeFace, bool bold, bool italic) { TypeFace = typeFace; Bold = bold; Italic = italic; }
        public string TypeFace { get; set; } = string.Empty;
        public bool Bold { get; set; }
        public bool Italic { get; set; }
    }

    public partial class Entity
    {
        public Teigha.Geometry.Extents3d GeometricExtents { get { return ComputeExtents(); } }

        protected virtual Teigha.Geometry.Extents3d ComputeExtents() { return new Teigha.Geometry.Extents3d(); }

        public ResultBuffer XData { get; set; }

        public ResultBuffer GetXDataForApplication(string applicationName) { return XData; }
    }

    public partial class Line
    {
        public Line(Teigha.Geometry.Point3d start, Teigha.Geometry.Point3d end) { StartPoint = start; EndPoint = end; }
        public Teigha.Geometry.Point3d StartPoint { get; set; } = new Teigha.Geometry.Point3d(0, 0, 0);
        public Teigha.Geometry.Point3d EndPoint { get; set; } = new Teigha.Geometry.Point3d(0, 0, 0);
        public Teigha.Geometry.Vector3d Normal { get; set; } = new Teigha.Geometry.Vector3d(0, 0, 1);

        protected override Teigha.Geometry.Extents3d ComputeExtents() { return Teigha.Geometry.Extents3d.Of(StartPoint, EndPoint); }
    }

    public partial class Circle
    {
        public Circle(Teigha.Geometry.Point3d center, Teigha.Geometry.Vector3d normal, double radius) { Center = center; Normal = normal; Radius = radius; }
        public Teigha.Geometry.Point3d Center { get; set; } = new Teigha.Geometry.Point3d(0, 0, 0);
        public Teigha.Geometry.Vector3d Normal { get; set; } = new Teigha.Geometry.Vector3d(0, 0, 1);

        protected override Teigha.Geometry.Extents3d ComputeExtents()
        {
            return Teigha.Geometry.Extents3d.Of(new Teigha.Geometry.Point3d(Center.X - Radius, Center.Y - Radius, Center.Z), new Teigha.Geometry.Point3d(Center.X + Radius, Center.Y + Radius, Center.Z));
        }
    }

    public partial class DBText
    {
        public Teigha.Geometry.Point3d Position { get; set; } = new Teigha.Geometry.Point3d(0, 0, 0);
        public Teigha.Geometry.Vector3d Normal { get; set; } = new Teigha.Geometry.Vector3d(0, 0, 1);
        public double Rotation { get; set; }
        public bool IsMirroredInX { get; set; }
        public bool IsMirroredInY { get; set; }

        protected override Teigha.Geometry.Extents3d ComputeExtents() { return Teigha.Geometry.Extents3d.Of(Position, Position); }
    }

    public partial class DwgStreamWrapper
    {
        private readonly Stream stream;
        public DwgStreamWrapper(Stream stream) { this.stream = stream; }
        /// <summary>The wrapped stream (the real library hands out a native handle).</summary>
        public object UnmanagedObject { get { return stream; } }
    }

    public partial class Database
    {
        private const string Token = "TEIGHA-STAND-IN-DRAWING ";
        private static readonly Dictionary<string, Database> saved = new Dictionary<string, Database>();

        /// <summary>
        /// A database. With buildDefaultDrawing it holds the tables, the layer "0", the line type
        /// "Continuous", the text style "Standard" and the model-space block record "*Model_Space".
        /// </summary>
        public Database(bool buildDefaultDrawing, bool noDocument)
        {
            BlockTableId = new BlockTable().Register();
            LayerTableId = new LayerTable().Register();
            LinetypeTableId = new LinetypeTable().Register();
            TextStyleTableId = new TextStyleTable().Register();
            ViewportTableId = new ViewportTable().Register();
            if (!buildDefaultDrawing) return;
            var continuous = ((LinetypeTable)LinetypeTableId.GetObject(null)).Add(new LinetypeTableRecord { Name = "Continuous" });
            ((LayerTable)LayerTableId.GetObject(null)).Add(new LayerTableRecord { Name = "0", LinetypeObjectId = continuous });
            ((TextStyleTable)TextStyleTableId.GetObject(null)).Add(new TextStyleTableRecord { Name = "Standard", XScale = 1 });
            ((BlockTable)BlockTableId.GetObject(null)).Add(new BlockTableRecord { Name = "*Model_Space" });
        }

        public ObjectId BlockTableId { get; private set; }
        public ObjectId LayerTableId { get; private set; }
        public ObjectId LinetypeTableId { get; private set; }
        public ObjectId TextStyleTableId { get; private set; }
        public ObjectId ViewportTableId { get; private set; }
        public ObjectId CurrentViewportTableRecordId { get; set; }
        public Teigha.Geometry.Point3d Insbase { get; set; } = new Teigha.Geometry.Point3d(0, 0, 0);
        public int Attmode { get; set; } = 1;
        public UnitsValue Insunits { get; set; }
        public DwgVersion OriginalFileVersion { get; set; }

        /// <summary>The block table record of a block table entry, by name.</summary>
        public BlockTableRecord BlockRecord(string name) { return (BlockTableRecord)((BlockTable)BlockTableId.GetObject(null))[name].GetObject(null); }

        /// <summary>
        /// Stand-in only: writes a token naming this database to the stream, for ReadDwgFile in
        /// the same process. It is not a DWG file.
        /// </summary>
        public void SaveAs(Stream stream)
        {
            string key = Guid.NewGuid().ToString("N");
            lock (saved) saved[key] = this;
            var bytes = Encoding.ASCII.GetBytes(Token + key);
            stream.Write(bytes, 0, bytes.Length);
        }

        /// <summary>
        /// Takes over the content of a database saved by SaveAs(Stream); anything else (a real
        /// DWG or DXF file) is refused.
        /// </summary>
        public void ReadDwgFile(object unmanagedObject, bool allowCPConversion, string password, AuditInfo info, bool p4)
        {
            var stream = unmanagedObject as Stream;
            string text = string.Empty;
            if (stream != null)
            {
                var buffer = new MemoryStream();
                stream.CopyTo(buffer);
                text = Encoding.ASCII.GetString(buffer.ToArray());
            }
            Database source = null;
            if (text.StartsWith(Token))
                lock (saved) saved.TryGetValue(text.Substring(Token.Length), out source);
            if (source == null)
                throw new NotSupportedException("The Teigha stand-in reads no DWG or DXF file.");
            BlockTableId = source.BlockTableId; LayerTableId = source.LayerTableId; LinetypeTableId = source.LinetypeTableId;
            TextStyleTableId = source.TextStyleTableId; ViewportTableId = source.ViewportTableId;
            CurrentViewportTableRecordId = source.CurrentViewportTableRecordId; Insbase = source.Insbase;
            Attmode = source.Attmode; Insunits = source.Insunits; OriginalFileVersion = source.OriginalFileVersion; Ltscale = source.Ltscale;
        }
    }

    public enum UnitsValue { Undefined = 0, Inches = 1, Feet = 2, Millimeters = 4, Centimeters = 5, Meters = 6 }

    public enum DwgVersion { Unknown = 0, AC1015 = 23, AC1018 = 25, AC1021 = 27, AC1024 = 29, AC1027 = 31, AC1032 = 33 }
}

namespace Teigha.Geometry
{
    public partial class Point3d
    {
        public Point3d(double x, double y, double z) { X = x; Y = y; Z = z; }
        public Point3d(double[] xyz) { X = xyz[0]; Y = xyz[1]; Z = xyz.Length > 2 ? xyz[2] : 0; }
        public double[] ToArray() { return new[] { X, Y, Z }; }
    }

    public partial class Vector3d
    {
        public Vector3d(double x, double y, double z) { X = x; Y = y; Z = z; }
        public double X;
        public double Y;
        public double Z;
        public double Length { get { return Math.Sqrt(X * X + Y * Y + Z * Z); } }
        public double[] ToArray() { return new[] { X, Y, Z }; }
    }

    public partial class Extents3d
    {
        public Point3d MinPoint { get; set; } = new Point3d(0, 0, 0);
        public Point3d MaxPoint { get; set; } = new Point3d(0, 0, 0);

        internal static Extents3d Of(Point3d a, Point3d b)
        {
            return new Extents3d
            {
                MinPoint = new Point3d(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Min(a.Z, b.Z)),
                MaxPoint = new Point3d(Math.Max(a.X, b.X), Math.Max(a.Y, b.Y), Math.Max(a.Z, b.Z)),
            };
        }
    }
}

namespace Teigha.Colors
{
    public partial class Color
    {
        public static Color FromRgb(byte r, byte g, byte b) { return new Color { Red = r, Green = g, Blue = b }; }
    }
}
