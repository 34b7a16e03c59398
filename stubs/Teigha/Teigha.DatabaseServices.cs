// Stand-in for the Teigha DWG/DXF library (written from its callers in 003_devDeptVelsadex): the
// types and members 003 calls. A CAD system's library: it reads and writes no real DWG or DXF file.
using System;
using System.Collections;
using System.Collections.Generic;
using Teigha.DatabaseServices;
using Teigha.Geometry;

namespace Teigha.DatabaseServices
{
    public partial class AlignedDimension : Dimension
    {
        public dynamic XLine1Point = global::Nothing.Value;
        public dynamic XLine2Point = global::Nothing.Value;
        public dynamic DimLinePoint = global::Nothing.Value;
        public dynamic Normal = global::Nothing.Value;
    }

    public partial class Arc : Curve
    {
        public Arc() { }
        public Arc(dynamic origin, dynamic radius, dynamic t0, dynamic t1) {  }
        public void TransformBy(global::Teigha.Geometry.Matrix3d transform) { }
        public dynamic Normal = global::Nothing.Value;
        public double EndAngle;
        public double StartAngle;
        public double Radius;
        public dynamic Center = global::Nothing.Value;
        public int Thickness;
    }

    public enum AttachmentPoint
    {
        TopLeft = 1,
        TopCenter = 2,
        TopRight = 3,
        MiddleLeft = 4,
        MiddleCenter = 5,
        MiddleRight = 6,
        BottomLeft = 7,
        BottomCenter = 8,
        BottomRight = 9,
        BaseLeft = 10,
        BaseCenter = 11,
        BaseRight = 12,
        BaseAlign = 13,
        BottomAlign = 14,
        MiddleAlign = 15,
        TopAlign = 16,
        BaseFit = 17,
        BottomFit = 18,
        MiddleFit = 19,
        TopFit = 20,
        BaseMid = 21,
        BottomMid = 22,
        MiddleMid = 23,
        TopMid = 24,
    }

    public partial class AttributeCollection : global::System.Collections.Generic.List<ObjectId>
    {
        /// <summary>
        /// Ignores the attribute, then appends a new default ObjectId and returns it. The library
        /// instead adds the given attribute to the block reference and returns that attribute's own
        /// id.
        /// </summary>
        public ObjectId AppendAttribute(AttributeReference attribute) { var id = new ObjectId(); Add(id); return id; }
    }

    public partial class AttributeDefinition : DBText
    {
        public dynamic Position = global::Nothing.Value;
        public dynamic Tag = global::Nothing.Value;
        public string TextString;
        public dynamic Prompt = global::Nothing.Value;
        public double Height;
        public dynamic Invisible = global::Nothing.Value;
        public dynamic Constant = global::Nothing.Value;
        public dynamic Verifiable = global::Nothing.Value;
        public dynamic Preset = global::Nothing.Value;
        public dynamic IsMirroredInX = global::Nothing.Value;
        public dynamic IsMirroredInY = global::Nothing.Value;
        public double WidthFactor;
        public global::Teigha.DatabaseServices.AttachmentPoint Justify;
        public void TransformBy(global::Teigha.Geometry.Matrix3d transform) { }
        public dynamic TextStyleId = global::Nothing.Value;
        public dynamic Normal = global::Nothing.Value;
        public dynamic Rotation = global::Nothing.Value;
        public global::Teigha.Geometry.Point3d AlignmentPoint;
        public string TextStyleName;
    }

    public partial class AttributeReference : DBText
    {
        /// <summary>
        /// Ignores the database and sets nothing. The library copies the database's current
        /// defaults, such as layer and linetype, onto the object. Every other SetDatabaseDefaults
        /// in this stub is empty in the same way.
        /// </summary>
        public void SetDatabaseDefaults(object database) { }
        public string Tag;
        public dynamic TextString = global::Nothing.Value;
        public double Height;
        public dynamic Invisible = global::Nothing.Value;
        public dynamic IsMirroredInX = global::Nothing.Value;
        public dynamic IsMirroredInY = global::Nothing.Value;
        public double WidthFactor;
        public dynamic Justify = global::Nothing.Value;
        /// <summary>
        /// Does nothing in this stub, so position, height and rotation stay unchanged. In the
        /// library TransformBy applies the matrix to the entity's geometry. The other TransformBy
        /// methods here are empty too.
        /// </summary>
        public void TransformBy(global::Teigha.Geometry.Matrix3d transform) { }
        public dynamic TextStyleId = global::Nothing.Value;
        public dynamic IsConstant = global::Nothing.Value;
        public dynamic IsVerifiable = global::Nothing.Value;
        public dynamic IsPreset = global::Nothing.Value;
    }

    public partial class AuditInfo : IDisposable
    {
        public void Dispose() { }
        public bool FixErrors;
    }

    public partial class BlockReference : Entity
    {
        public BlockReference() { }
        /// <summary>
        /// Both constructors ignore their arguments, so Position and BlockTableRecord keep their
        /// initial values and AttributeCollection stays null. The library stores the given position
        /// and block id and provides a collection.
        /// </summary>
        public BlockReference(global::Teigha.Geometry.Point3d position, dynamic objectId) {  }
        public BlockReference(dynamic origin, object blockId) {  }
        public global::Teigha.Geometry.Scale3d ScaleFactors;
        public void TransformBy(global::Teigha.Geometry.Matrix3d mat) { }
        public dynamic BlockTableRecord = global::Nothing.Value;
        public AttributeCollection AttributeCollection;
        public string Name;
        public dynamic Position = global::Nothing.Value;
        public double Rotation;
        public dynamic Normal = global::Nothing.Value;
        /// <summary>
        /// Gives null here, because Plane is a class in this stub. The library returns the plane
        /// the entity lies in.
        /// </summary>
        public global::Teigha.Geometry.Plane GetPlane() {  return default(global::Teigha.Geometry.Plane); }
    }

    public partial class BlockTable : SymbolTable
    {
    }

    public partial class BlockTableRecord : SymbolTableRecord, IEnumerable<ObjectId>
    {
        public global::Teigha.Geometry.Point3d Origin;
        public dynamic Comments = global::Nothing.Value;
        public dynamic Units = global::Nothing.Value;
        public bool IsAnonymous;
        public dynamic XrefStatus = global::Nothing.Value;
        public string PathName;
        /// <summary>
        /// Gives null for either argument. The library returns the database the xref is loaded
        /// from.
        /// </summary>
        public global::Teigha.DatabaseServices.Database GetXrefDatabase(bool includeUnresolved) {  return default(global::Teigha.DatabaseServices.Database); }
        public dynamic IsResolved = global::Nothing.Value;
        public global::Teigha.DatabaseServices.ObjectId LayoutId;
        protected readonly List<ObjectId> ids = new List<ObjectId>();
        /// <summary>
        /// Enumerates ids, which nothing in this stub ever fills, so iterating a record yields
        /// nothing. The library yields the ids of the entities the record holds. The tables,
        /// polylines and meshes enumerate empty lists in the same way.
        /// </summary>
        public IEnumerator<ObjectId> GetEnumerator() { return ids.GetEnumerator(); } global::System.Collections.IEnumerator global::System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public partial class Body : Entity
    {
    }

    public partial class BulgeVertex
    {
        public BulgeVertex() { }
        public BulgeVertex(global::Teigha.Geometry.Point2d vertex, int bulge) {  }
        public dynamic Vertex = global::Nothing.Value;
        public dynamic Bulge = global::Nothing.Value;
    }

    public partial class Circle : Curve
    {
        public void TransformBy(global::Teigha.Geometry.Matrix3d transform) { }
        public double Radius;
        public int Thickness;
    }

    public partial class CopyModules
    {
        public partial class ModuleCopier
        {
        }
    }

    public partial class Curve : Entity
    {
        public bool Closed;
    }

    public partial class DBDictionary : DBObject
    {
        /// <summary>
        /// Stores nothing and returns a default ObjectId. The library adds the image definition
        /// under the given key and returns its id.
        /// </summary>
        public global::Teigha.DatabaseServices.ObjectId SetAt(string fileName, global::Teigha.DatabaseServices.RasterImageDef imgDef) {  return default(global::Teigha.DatabaseServices.ObjectId); }
    }

    public partial class DBObject : IDisposable
    {
        /// <summary>
        /// Empty here. In the library, Dispose releases the native object the wrapper holds.
        /// </summary>
        public void Dispose() { }
    }

    public partial class DBObjectCollection : List<DBObject>, IDisposable
    {
        public void Dispose() { }
    }

    public partial class DBPoint : Entity
    {
        public DBPoint() { }
        public DBPoint(global::Teigha.Geometry.Point3d position) {  }
        public dynamic Color { get; set; } = global::Nothing.Value;
        public dynamic Position = global::Nothing.Value;
    }

    public partial class DBText : Entity
    {
        public string TextString;
        public double WidthFactor;
        public double Height;
        public global::Teigha.DatabaseServices.AttachmentPoint Justify { get; set; } = global::Teigha.DatabaseServices.AttachmentPoint.BaseLeft;
        public void TransformBy(global::Teigha.Geometry.Matrix3d transform) { }
        public dynamic TextStyleId = global::Nothing.Value;
        public global::Teigha.Geometry.Point3d AlignmentPoint { get; set; } = new global::Teigha.Geometry.Point3d(0, 0, 0);
        public string TextStyleName;
    }

    public partial class Database : IDisposable
    {
        public void Dispose() { }
        /// <summary>
        /// ReloadXrefs and Audit both do nothing in this stub. The library reloads the given xrefs
        /// and checks the database, repairing errors when FixErrors is set.
        /// </summary>
        public void ReloadXrefs(global::Teigha.DatabaseServices.ObjectIdCollection ids) { }
        public void Audit(global::Teigha.DatabaseServices.AuditInfo ainfo) { }
        public double Ltscale;
    }

    public partial class DiametricDimension : Dimension
    {
        public void SetDatabaseDefaults(object database) { }
        public global::Teigha.Geometry.Point3d ChordPoint;
        public global::Teigha.Geometry.Point3d FarChordPoint;
        public int LeaderLength;
        public global::Teigha.Geometry.Point3d TextPosition;
        public dynamic Dimcen = global::Nothing.Value;
        public string DimensionText;
        public dynamic Normal = global::Nothing.Value;
        public dynamic Dimtxt = global::Nothing.Value;
        public dynamic CenterMarkType = global::Nothing.Value;
        public string Prefix;
        public string Suffix;
    }

    public partial class DimStyleTableRecord : SymbolTableRecord
    {
        public global::Teigha.DatabaseServices.ObjectId Dimblk1;
        public string Dimblk1s;
        public dynamic Dimexo = global::Nothing.Value;
        public dynamic Dimexe = global::Nothing.Value;
        public bool Dimse1;
        public bool Dimse2;
        public string Dimblk2s;
        public string Dimblks;
        public dynamic Dimlfac = global::Nothing.Value;
        public dynamic Dimtol = global::Nothing.Value;
        public dynamic Dimlim = global::Nothing.Value;
        public dynamic Dimtp = global::Nothing.Value;
        public dynamic Dimtm = global::Nothing.Value;
        public string Dimldrblks;
    }

    public partial class Dimension : Entity
    {
        public dynamic TextPosition = global::Nothing.Value;
        public dynamic Dimtxt = global::Nothing.Value;
        public bool Dimsah;
        public string Prefix;
        public string DimensionText;
        public string Suffix;
        public bool UsingDefaultTextPosition;
        public void RecomputeDimensionBlock(bool forceUpdate) { }
    }

    public partial class DwgStreamWrapper
    {
        public void Dispose() { }
    }

    public partial class Ellipse : Curve
    {
        public Ellipse() { }
        public Ellipse(dynamic origin, global::Teigha.Geometry.Vector3d unitNormal, global::Teigha.Geometry.Vector3d major, double ratio, double startAngle, double endAngle) {  }
        public Ellipse(dynamic origin, global::Teigha.Geometry.Vector3d unitNormal, global::Teigha.Geometry.Vector3d major, double ratio, int startAngle, double endAngle) {  }
        public void TransformBy(global::Teigha.Geometry.Matrix3d transform) { }
        public global::Teigha.Geometry.Vector3d Normal;
        public global::Teigha.Geometry.Vector3d MajorAxis;
        public global::Teigha.Geometry.Vector3d MinorAxis;
        public double EndParam;
        public double StartParam;
        public double MajorRadius;
        public double MinorRadius;
        public dynamic Center = global::Nothing.Value;
    }

    public partial class Entity : DBObject
    {
        public string Layer;
        public dynamic Handle = global::Nothing.Value;
        public dynamic ConvertToSurfaces(int p0) {  return global::Nothing.Value; }
        public global::Teigha.Geometry.Plane GetPlane() {  return default(global::Teigha.Geometry.Plane); }
        /// <summary>
        /// Adds nothing, so the collection comes back as it was passed. The library appends the
        /// simpler entities this one breaks into. Hatch.Explode and ProxyEntity.ExplodeGeometry
        /// behave the same way here.
        /// </summary>
        public void ExplodeGeometry(global::Teigha.DatabaseServices.DBObjectCollection eS) { }
        public dynamic LineTypeScale { get; set; } = global::Nothing.Value;
        public dynamic LineTypeMethod { get; set; } = global::Nothing.Value;
        public dynamic LineWeightMethod { get; set; } = global::Nothing.Value;
        public bool Visible { get; set; }
        public global::Teigha.Colors.Color Color { get; set; }
        public string Linetype;
        public double LinetypeScale;
        public LineWeight LineWeight { get; set; } = LineWeight.ByLayer;
    }

    public partial class ExtrudedSurface : Surface
    {
        public global::Teigha.DatabaseServices.Entity SweepEntity;
        public dynamic SweepVec = global::Nothing.Value;
        public int TaperAngle;
    }

    public partial class Face : Entity
    {
        public Face() { }
        public Face(global::Teigha.Geometry.Point3d point0, global::Teigha.Geometry.Point3d point1, global::Teigha.Geometry.Point3d point2, global::Teigha.Geometry.Point3d point3, bool edge0Visible, bool edge1Visible, bool edge2Visible, bool edge3Visible) {  }
        public dynamic GetVertexAt(short i) {  return global::Nothing.Value; }
        public bool IsEdgeVisibleAt(int index) {  return default(bool); }
    }

    public partial class FaceRecord : Vertex
    {
        public int GetVertexAt(int index) {  return default(int); }
    }

    public partial class FeatureControlFrame : Entity
    {
    }

    public enum FlowDirection
    {
        BottomToTop,
    }

    public partial class Hatch : Entity
    {
        public void SetDatabaseDefaults(object database) { }
        public bool Associative;
        /// <summary>
        /// Ignores both arguments, so PatternName is not set. The library sets the hatch pattern to
        /// the named one.
        /// </summary>
        public void SetHatchPattern(object preDefined, string patternName) { }
        public double PatternScale;
        public double PatternAngle;
        public dynamic Color { get; set; } = global::Nothing.Value;
        /// <summary>
        /// Discards the loop, so NumberOfLoops stays 0 and GetLoopAt returns null for any index.
        /// The library keeps the appended loops in order.
        /// </summary>
        public void AppendLoop(global::Teigha.DatabaseServices.HatchLoop hl) { }
        public void TransformBy(global::Teigha.Geometry.Matrix3d transform) { }
        public string PatternName;
        public void Explode(global::Teigha.DatabaseServices.DBObjectCollection eS) { }
        public dynamic Id = global::Nothing.Value;
        public dynamic GetPlane() {  return global::Nothing.Value; }
        public int NumberOfLoops;
        public global::Teigha.DatabaseServices.HatchLoop GetLoopAt(int i) {  return default(global::Teigha.DatabaseServices.HatchLoop); }
        public HatchStyle HatchStyle;
    }

    public partial class HatchLoop
    {
        public HatchLoop() { }
        public dynamic Curves = global::Nothing.Value;
        public HatchLoop(object loopType) {  }
        public dynamic Polyline = global::Nothing.Value;
        public dynamic LoopType = global::Nothing.Value;
    }

    public enum HatchLoopTypes
    {
        Default,
        External,
        Polyline,
    }

    public enum HatchPatternType
    {
        PreDefined,
    }

    public enum HatchStyle
    {
        Normal,
    }

    public enum ImageDisplayOptions
    {
        Show,
        ShowWhenNotAligned,
        Transparency,
    }

    public partial class Int32Collection : List<int>
    {
    }

    public partial class LayerTable : SymbolTable
    {
    }

    public partial class LayerTableRecord : SymbolTableRecord
    {
        public bool IsDependent;
        public bool IsOff;
        public bool IsFrozen;
        public LineWeight LineWeight { get; set; } = LineWeight.ByLineWeightDefault;
        public bool IsLocked;
    }

    public partial class Layout : DBObject
    {
        public string LayoutName;
    }

    public partial class Leader : Curve
    {
        public void SetDatabaseDefaults(object database) { }
        /// <summary>
        /// Ignores the point, so NumVertices stays 0. The library appends it as the leader's last
        /// vertex. Polyline3d.AppendVertex is likewise empty.
        /// </summary>
        public void AppendVertex(global::Teigha.Geometry.Point3d vertex) { }
        public dynamic DimensionStyle = global::Nothing.Value;
        public global::Teigha.DatabaseServices.ObjectId Dimldrblk;
        public void TransformBy(global::Teigha.Geometry.Matrix3d transform) { }
        public dynamic Dimscale = global::Nothing.Value;
        public dynamic Dimasz = global::Nothing.Value;
        public dynamic Annotation = global::Nothing.Value;
        public int NumVertices;
        public dynamic VertexAt(int i) {  return global::Nothing.Value; }
        public global::Teigha.DatabaseServices.DimStyleTableRecord GetDimstyleData() {  return default(global::Teigha.DatabaseServices.DimStyleTableRecord); }
        public dynamic HasHookLine = global::Nothing.Value;
        public dynamic HasArrowHead = global::Nothing.Value;
    }

    public partial class Line : Curve
    {
        public int Thickness;
    }

    public partial class LineAngularDimension2 : Dimension
    {
        public dynamic ArcPoint = global::Nothing.Value;
        public dynamic XLine1Start = global::Nothing.Value;
        public dynamic XLine1End = global::Nothing.Value;
        public dynamic XLine2Start = global::Nothing.Value;
        public dynamic XLine2End = global::Nothing.Value;
        public dynamic TextPosition = global::Nothing.Value;
        public dynamic GetPlane() {  return global::Nothing.Value; }
        public dynamic Dimtxt = global::Nothing.Value;
        public string Prefix;
        public string DimensionText;
        public string Suffix;
    }

    /// <summary>
    /// Holds only some of the library's values. The library also names weights such as
    /// LineWeight005 and LineWeight211; cast from an int here, they have no name.
    /// </summary>
    public enum LineWeight
    {
        ByLineWeightDefault = -3,
        ByBlock = -2,
        ByLayer = -1,
        LineWeight000 = 0,
        LineWeight013 = 13,
        LineWeight025 = 25,
        LineWeight050 = 50,
        LineWeight100 = 100,
    }

    public partial class LinetypeTable : SymbolTable
    {
    }

    public partial class LinetypeTableRecord : SymbolTableRecord
    {
        public int NumDashes;
        public double PatternLength;
        public double DashLengthAt(int i) {  return default(double); }
        public string AsciiDescription;
    }

    public partial class LoftedSurface : Surface
    {
    }

    public partial class MInsertBlock : BlockReference
    {
        public int Rows;
        public int Columns;
        public dynamic Normal = global::Nothing.Value;
        public double ColumnSpacing;
        public double RowSpacing;
    }

    public partial class MLeader : Entity
    {
    }

    public partial class MText : Entity
    {
        public string Contents;
        public double TextHeight;
        public dynamic Location = global::Nothing.Value;
        public double LineSpaceDistance;
        public dynamic Attachment = global::Nothing.Value;
        public double Rotation;
        public dynamic Normal = global::Nothing.Value;
        public string TextStyleName;
        public dynamic Width = global::Nothing.Value;
        public void TransformBy(global::Teigha.Geometry.Matrix3d transform) { }
        public dynamic TextStyleId = global::Nothing.Value;
        public global::Teigha.Geometry.Plane GetPlane() {  return default(global::Teigha.Geometry.Plane); }
        public FlowDirection FlowDirection;
    }

    public partial class Mline : Entity
    {
    }

    public partial class NurbSurface : Surface
    {
        public static dynamic createNurbSurface(global::Teigha.Geometry.NurbSurface nurbSurf, global::Teigha.Geometry.NurbCurve3d[][] edgeCurves, global::Teigha.Geometry.Point3dCollection pointOnSurface, global::Teigha.Geometry.NurbCurve2d[][] trimCurves, bool p4) {  return global::Nothing.Value; }
    }

    public partial struct ObjectId
    {
    }

    public partial class ObjectIdCollection : List<ObjectId>
    {
    }

    public partial class Ole2Frame : Entity
    {
        public dynamic Position3d = global::Nothing.Value;
        public dynamic WcsWidth = global::Nothing.Value;
        public dynamic WcsHeight = global::Nothing.Value;
    }

    public enum OpenMode
    {
        ForRead,
        ForWrite,
    }

    public partial class OrdinateDimension : Dimension
    {
        public void SetDatabaseDefaults(object database) { }
        public dynamic UsingXAxis = global::Nothing.Value;
        public global::Teigha.Geometry.Point3d Origin;
        public global::Teigha.Geometry.Point3d DefiningPoint;
        public global::Teigha.Geometry.Point3d LeaderEndPoint;
        public global::Teigha.Geometry.Point3d TextPosition;
        public string DimensionText;
        public dynamic Dimexo = global::Nothing.Value;
        public double HorizontalRotation;
        public dynamic GetPlane() {  return global::Nothing.Value; }
        public dynamic Dimtxt = global::Nothing.Value;
        public string Prefix;
        public string Suffix;
    }

    public partial class Point3AngularDimension : Dimension
    {
        public void SetDatabaseDefaults(object database) { }
        public global::Teigha.Geometry.Point3d CenterPoint;
        public global::Teigha.Geometry.Point3d XLine1Point;
        public global::Teigha.Geometry.Point3d XLine2Point;
        public global::Teigha.Geometry.Point3d ArcPoint;
        public global::Teigha.Geometry.Point3d TextPosition;
        public string DimensionText;
        public dynamic Dimexo = global::Nothing.Value;
        public dynamic Dimexe = global::Nothing.Value;
        public dynamic GetPlane() {  return global::Nothing.Value; }
        public dynamic Dimtxt = global::Nothing.Value;
        public string Prefix;
        public string Suffix;
    }

    public enum Poly3dType
    {
        SimplePoly,
        QuadSplinePoly,
        CubicSplinePoly,
    }

    public partial class PolyFaceMesh : Entity, IEnumerable<ObjectId>
    {
        public dynamic NumVertices = global::Nothing.Value;
        protected readonly List<ObjectId> ids = new List<ObjectId>();
        public IEnumerator<ObjectId> GetEnumerator() { return ids.GetEnumerator(); } global::System.Collections.IEnumerator global::System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public partial class PolyFaceMeshVertex : Vertex
    {
        public dynamic Position = global::Nothing.Value;
    }

    public partial class PolygonMesh : Entity, IEnumerable<ObjectId>
    {
        public int MSize;
        public int NSize;
        public bool IsMClosed;
        public bool IsNClosed;
        protected readonly List<ObjectId> ids = new List<ObjectId>();
        public IEnumerator<ObjectId> GetEnumerator() { return ids.GetEnumerator(); } global::System.Collections.IEnumerator global::System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public partial class PolygonMeshVertex : Vertex
    {
        public dynamic Position = global::Nothing.Value;
    }

    public partial class Polyline : Curve
    {
        public Polyline() { }
        public Polyline(int vertices) {  }
        /// <summary>
        /// Ignores all arguments, so NumberOfVertices stays 0. The library inserts the point at the
        /// index with the given bulge and widths.
        /// </summary>
        public void AddVertexAt(int index, global::Teigha.Geometry.Point2d point, int bulge, int startWidth, int endWidth) { }
        public void SetBulgeAt(int i, double bulge) { }
        public void TransformBy(global::Teigha.Geometry.Matrix3d transform) { }
        public global::Teigha.Geometry.Vector3d Normal;
        public double Elevation;
        public double ConstantWidth;
        public int NumberOfVertices;
        /// <summary>
        /// Returns 0 for every index, and GetPoint2dAt returns null. The library returns the stored
        /// bulge as a double and the vertex's point.
        /// </summary>
        public int GetBulgeAt(int k) {  return default(int); }
        public int Thickness;
        public global::Teigha.Geometry.Point2d GetPoint2dAt(int index) {  return default(global::Teigha.Geometry.Point2d); }
        public void Dispose() { }
    }

    public partial class Polyline2d : Curve, IEnumerable<ObjectId>
    {
        public dynamic Normal = global::Nothing.Value;
        public double Elevation;
        public bool Closed;
        public int Thickness;
        public double ConstantWidth;
        protected readonly List<ObjectId> ids = new List<ObjectId>();
        public IEnumerator<ObjectId> GetEnumerator() { return ids.GetEnumerator(); } global::System.Collections.IEnumerator global::System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public partial class Polyline3d : Curve, IEnumerable<ObjectId>
    {
        public global::Teigha.DatabaseServices.Poly3dType PolyType;
        public void AppendVertex(global::Teigha.DatabaseServices.PolylineVertex3d node) { }
        public bool Closed;
        protected readonly List<ObjectId> ids = new List<ObjectId>();
        public IEnumerator<ObjectId> GetEnumerator() { return ids.GetEnumerator(); } global::System.Collections.IEnumerator global::System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public partial class PolylineVertex3d : Vertex
    {
        public global::Teigha.Geometry.Point3d Position;
    }

    public partial class ProxyEntity : Entity
    {
        public void ExplodeGeometry(global::Teigha.DatabaseServices.DBObjectCollection eS) { }
        public dynamic Id = global::Nothing.Value;
    }

    public partial class RadialDimension : Dimension
    {
        public void SetDatabaseDefaults(object database) { }
        public dynamic Center = global::Nothing.Value;
        public global::Teigha.Geometry.Point3d ChordPoint;
        public int LeaderLength;
        public global::Teigha.Geometry.Point3d TextPosition;
        public dynamic Dimcen = global::Nothing.Value;
        public string DimensionText;
        public dynamic Normal = global::Nothing.Value;
        public dynamic Dimtxt = global::Nothing.Value;
        public dynamic CenterMarkType = global::Nothing.Value;
        public int Dimtmove;
        public string Prefix;
        public string Suffix;
    }

    public partial class RasterImage : Entity
    {
        public string Path;
        public global::Teigha.Geometry.CoordinateSystem3d Orientation;
        public void SetDatabaseDefaults(object database) { }
        public global::Teigha.DatabaseServices.ObjectId ImageDefId;
        public dynamic DisplayOptions = global::Nothing.Value;
    }

    public partial class RasterImageDef : DBObject
    {
        public string SourceFileName;
        public void SetImage(object unmanagedObject, global::System.IntPtr zero, bool p2) { }
    }

    public partial class Ray : Curve
    {
    }

    public partial class Region : Entity
    {
    }

    public partial class ResultBuffer : global::System.Collections.Generic.List<TypedValue>, IDisposable
    {
        public void Dispose() { }
    }

    public partial class RotatedDimension : Dimension
    {
        public void SetDatabaseDefaults(object database) { }
        public int Rotation;
        public global::Teigha.Geometry.Point3d XLine1Point;
        public global::Teigha.Geometry.Point3d XLine2Point;
        public global::Teigha.Geometry.Point3d DimLinePoint;
        public global::Teigha.Geometry.Point3d TextPosition;
        public dynamic DimensionText = global::Nothing.Value;
        public dynamic Dimexo = global::Nothing.Value;
        public dynamic Dimexe = global::Nothing.Value;
        public dynamic Dimse1 = global::Nothing.Value;
        public dynamic Dimse2 = global::Nothing.Value;
        public dynamic Dimtol = global::Nothing.Value;
        public dynamic Dimlim = global::Nothing.Value;
        public dynamic Dimtp = global::Nothing.Value;
        public dynamic Dimtm = global::Nothing.Value;
        public dynamic Normal = global::Nothing.Value;
    }

    public partial class Solid : Entity
    {
        public dynamic GetPointAt(short i) {  return global::Nothing.Value; }
        public dynamic Normal = global::Nothing.Value;
    }

    public partial class Solid3d : Entity
    {
    }

    public partial class Spline : Curve
    {
        public Spline() { }
        /// <summary>
        /// Ignores every argument, so Degree stays 0 and no control points are kept. The library
        /// builds the spline from them.
        /// </summary>
        public Spline(object degree, object isRational, bool isClosed, bool isPeriodic, global::Teigha.Geometry.Point3dCollection controlPoints, global::Teigha.Geometry.DoubleCollection knots, global::Teigha.Geometry.DoubleCollection controlWeights, double controlPointTolerance, double knotTolerance) {  }
        public dynamic NumControlPoints = global::Nothing.Value;
        public bool IsRational;
        public global::Teigha.Geometry.Point3d GetControlPointAt(int i) {  return default(global::Teigha.Geometry.Point3d); }
        public dynamic NurbsData = global::Nothing.Value;
        public int Degree;
    }

    public partial class SubDMesh : Entity
    {
        public dynamic FaceArray = global::Nothing.Value;
        public global::Teigha.Geometry.Point3dCollection Vertices;
        public global::Teigha.DatabaseServices.Int32Collection EdgeArray;
    }

    public partial class Surface : Entity
    {
    }

    public partial class SymbolTable : DBObject, IEnumerable<ObjectId>
    {
        protected readonly List<ObjectId> ids = new List<ObjectId>();
        public IEnumerator<ObjectId> GetEnumerator() { return ids.GetEnumerator(); } global::System.Collections.IEnumerator global::System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public partial class SymbolTableRecord : DBObject
    {
    }

    public partial class Table : Entity
    {
    }

    public partial class TextStyleTable : SymbolTable
    {
    }

    public partial class TextStyleTableRecord : SymbolTableRecord
    {
        public double XScale;
    }

    public partial struct TypedValue
    {
        public short TypeCode;
        public object Value;
        public TypedValue(short typeCode, object value) { TypeCode = typeCode; Value = value; }
    }

    public partial class Vertex : Entity
    {
    }

    public partial class Vertex2d : Vertex
    {
        public global::Teigha.Geometry.Point3d Position;
        public int Bulge;
    }

    public partial class ViewportTable : SymbolTable
    {
    }

    public partial class ViewportTableRecord : SymbolTableRecord
    {
        public dynamic ViewDirection = global::Nothing.Value;
        public dynamic Target = global::Nothing.Value;
        public dynamic CenterPoint = global::Nothing.Value;
        public bool PerspectiveEnabled;
        public float Width;
        public float Height;
    }

    public partial class Xline : Curve
    {
        public global::Teigha.Geometry.Point3d BasePoint;
        public global::Teigha.Geometry.Vector3d UnitDir;
    }

    public enum arrowheadType
    {
        Oblique,
        Open,
        Dot,
        ClosedFilled,
    }

}
