using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.Serialization;
using System.Drawing;
using devDept.Geometry;
using devDept.Graphics;

namespace devDept.Velsadex.Entities
{
    /// <summary>
    /// The Mesh entity represents triangulated or quadrilateral meshes.
    /// </summary>
    [Serializable]
    public partial class Mesh : Entity, IFace, IFaceSelectable, ISelectableEntity
    {
        private TextureMappingData textureMapping;

        protected internal EntityGraphicsData drawEdgesData = new EntityGraphicsData();
        protected internal EntityGraphicsData drawSelectedData = new EntityGraphicsData();

        /// <summary>
        /// Nature decides which triangle and vertex types the builders create and which normal
        /// layout BuildBox uses.
        /// </summary>
        internal natureType Nature;
        internal IndexTriangle[] TriangleIndices;
        private Vector3D[] CachedNormals;
        private PointF[] textureCoords;
        private normalAveragingType normalAveraging = normalAveragingType.AveragedByAngle;
        /// <summary>
        /// 30 degrees expressed in radians, about 0.5236.
        /// </summary>
        private double creaseAngle = 30 * Math.PI / 180;

        private edgeStyleType edgeStyle = edgeStyleType.Sharp;
        private IndexLine[] CachedEdges;

        private FaceCollection Faces2;
        private bool isDirty;
        private readonly List<ViewportLayout.SelectionInfoSubItems> selectionInfoSubItems = new List<ViewportLayout.SelectionInfoSubItems>();
        private selectionFilterType selectionFilter = selectionFilterType.Entity;

        internal static string ProfileErrorMessage = "";

        #region Constructors
        /// <summary>
        /// Constructs a Mesh out of the specified Nature.
        /// </summary>
        public Mesh()
            : base(entityNatureType.Unknown)
        {
            // The parameterless constructor keeps the entity nature Unknown and only sets the mesh
            // nature to Plain.
            Nature = natureType.Plain;
        }

        /// <summary>
        /// Constructs a Mesh with the specified number of vertices and triangles. Use to improve performances and to optimize memory allocation.
        /// The triangles array will be initialized empty, and then will have to be filled by the user.
        /// </summary>
        public Mesh(int numVertices, int numTriangles, natureType meshNature) : base(entityNatureType.Polygon)
        {
            // Both arrays are allocated with null entries, and the caller has to fill every slot
            // before the mesh is used.
            this.vertices = new Point3D[numVertices];
            this.TriangleIndices = new IndexTriangle[numTriangles];
            this.Nature = meshNature;

            // Plain and Smooth natures map to a Polygon entity. Every other nature maps to
            // RichPolygon. The single-argument constructor uses the same rule.
            switch (this.Nature)
            {
                case natureType.Plain:
                case natureType.Smooth:
                    entityNature = entityNatureType.Polygon;
                    break;

                default:
                    entityNature = entityNatureType.RichPolygon;
                    break;
            }
        }

        /// <summary>
        /// Constructs a Mesh out of the specified nature.
        /// </summary>
        /// <param name="meshNature">Type of mesh (i.e. which type of triangle).</param>
        public Mesh(natureType meshNature) : base(entityNatureType.Polygon)
        {
            this.Nature = meshNature;

            switch (this.Nature)
            {
                case natureType.Plain:
                case natureType.Smooth:
                    entityNature = entityNatureType.Polygon;
                    break;
                default:                
                    entityNature = entityNatureType.RichPolygon;
                    break;
            }
        }

        /// <summary>
        /// Constructs a Mesh out of the specified nature.
        /// </summary>
        /// <param name="meshNature">Type of mesh (i.e. which type of triangle).</param>
        /// <param name="edgeStyle">Determines wether to always append also non sharp edges to the mesh.</param>
        public Mesh(natureType meshNature, edgeStyleType edgeStyle)
            : base(entityNatureType.Polygon)
        {
            ApplyNatureAndEdgeStyle(meshNature, edgeStyle);
        }

        /// <summary>
        /// Constructs a Mesh assigning the vertices and triangles passed in input.
        /// </summary>
        /// <param name="vertices">List of mesh vertex coordinates.</param>
        /// <param name="triangles">List of mesh triangles. (Zero base vertex index).</param>
        public Mesh(IList<Point3D> vertices, IList<IndexTriangle> triangles)
            : base(entityNatureType.Polygon)
        {
            this.vertices = new Point3D[vertices.Count];
            vertices.CopyTo(this.vertices, 0);
            this.TriangleIndices = new IndexTriangle[triangles.Count];
            triangles.CopyTo(this.TriangleIndices, 0);

            // The mesh nature is worked out from the supplied data rather than passed in.
            DetectNature();
        }

        /// <summary>
        /// Copy constructor.
        /// </summary>        
        protected Mesh(Mesh another) : base(another) 
        {
            this.Nature = another.Nature;
                        
            // A Solid.Portion shares its vertices with the parent solid, so only other meshes get
            // their own deep copy of the vertex array.
            if (!(another is Solid.Portion)) // portion takes vertices from the parent solid
            {
                this.vertices = new Point3D[another.vertices.Length];
                for (int i = 0; i < another.vertices.Length; i++)
                    this.vertices[i] = (Point3D)another.vertices[i].Clone();
            }

            // Normals, texture coordinates, edges and the averaging settings are copied only when
            // the source has triangles. A source without triangles leaves them at their defaults.
            if (another.TriangleIndices != null)
            {
                this.TriangleIndices = new IndexTriangle[another.TriangleIndices.Length];
                for (int i = 0; i < another.TriangleIndices.Length; i++)
                    this.TriangleIndices[i] = (IndexTriangle)another.TriangleIndices[i].Clone();

                this.normalAveraging = another.normalAveraging;
                this.creaseAngle = another.creaseAngle;

                if (another.CachedNormals != null)
                {
                    this.CachedNormals = new Vector3D[another.CachedNormals.Length];
                    for (int i = 0; i < another.CachedNormals.Length; i++)
                        this.CachedNormals[i] = (Vector3D) another.CachedNormals[i].Clone();
                }

                if (another.textureCoords != null)
                {
                    // PointF is a struct, so assigning each element copies it by value and needs
                    // no Clone.
                    this.textureCoords = new PointF[another.textureCoords.Length];
                    for (int i = 0; i < another.textureCoords.Length; i++)
                        this.textureCoords[i] = another.textureCoords[i];
                }

                this.edgeStyle = another.edgeStyle;
                if(another.CachedEdges != null)
                {
                    this.CachedEdges = new IndexLine[another.CachedEdges.Length];
                    for (int i = 0; i < another.CachedEdges.Length; i++)
                        this.CachedEdges[i] = (IndexLine)another.CachedEdges[i].Clone();
                }
            }

            this.LightWeight = another.LightWeight;

            // The texture mapping is cloned so the copy never shares mapping data with the source.
            if (another.GetTextureMappingData() != null)
                this.SetTextureMappingData((TextureMappingData)another.GetTextureMappingData().Clone());
        }

        public Mesh(SerializationInfo info, StreamingContext ctxt)
            : base(info, ctxt)
        {
            Nature = (natureType)info.GetValue("nature", typeof(natureType));
            vertices = (Point3D[])info.GetValue("vertices", typeof(Point3D[]));
            Min = (Point3D)info.GetValue("Min", typeof(Point3D));
            Max = (Point3D)info.GetValue("Max", typeof(Point3D));

            // When a bounding box was stored, the mesh only needs compiling, not regenerating,
            // after loading.
            if (Min != null && Max != null)
            {
                UpdateBoundingBoxSphere();
                RegenMode = regenType.CompileOnly;
            }
            TriangleIndices = (IndexTriangle[])info.GetValue("triangles", typeof(IndexTriangle[]));
            normalAveraging = (normalAveragingType)info.GetValue("normalAveraging", typeof(normalAveragingType));
            // The stored value is read back into creaseAngle as is, with no unit conversion.
            creaseAngle = info.GetDouble("maxAngleDegrees");
            CachedNormals = (Vector3D[])info.GetValue("normals", typeof(Vector3D[]));

            edgeStyle = (edgeStyleType)info.GetValue("edgeStyle", typeof(edgeStyleType));
            CachedEdges = (IndexLine[])info.GetValue("edges", typeof(IndexLine[]));
            textureCoords = (PointF[])info.GetValue("uvs", typeof(PointF[]));

            LightWeight = info.GetBoolean("LightWeight");
        }
        #endregion

        #region CreateBox

        /// <summary>
        /// Alias for BuildBox() when called with no parameters. Same as CreateBox(width, depth, height, 0).
        /// </summary>
        /// <param name="width">Box width along X</param>
        /// <param name="depth">Box depth along Y.</param>
        /// <param name="height">Box height along Z.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static Mesh CreateBox(double width, double depth, double height)
        {
            return CreateBox<Mesh>(width, depth, height, Mesh.natureType.Plain);
        }

        /// <summary>
        /// Alias for BuildBox() when called with no parameters. Same as CreateBox(width, depth, height, 0).
        /// </summary>
        /// <param name="width">Box width along X</param>
        /// <param name="depth">Box depth along Y.</param>
        /// <param name="height">Box height along Z.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static T CreateBox<T>(double width, double depth, double height) where T : Mesh, new()
        {
            return CreateBox<T>(width, depth, height, Mesh.natureType.Plain);
        }

        /// <summary>
        /// Alias for BuildBox().
        /// </summary>
        /// <param name="width">Box width along X</param>
        /// <param name="depth">Box depth along Y.</param>
        /// <param name="height">Box height along Z.</param>
        /// <param name="meshNature">Mesh type</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static Mesh CreateBox(double width, double depth, double height, Mesh.natureType meshNature)
        {
            return CreateBox<Mesh>(width, depth, height, meshNature, edgeStyleType.Sharp);
        }

        /// <summary>
        /// Alias for BuildBox().
        /// </summary>
        /// <param name="width">Box width along X</param>
        /// <param name="depth">Box depth along Y.</param>
        /// <param name="height">Box height along Z.</param>
        /// <param name="meshNature">Mesh type</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static T CreateBox<T>(double width, double depth, double height, Mesh.natureType meshNature) where T : Mesh, new()
        {
            return CreateBox<T>(width, depth, height, meshNature, edgeStyleType.Sharp);
        }

        /// <summary>
        /// Alias for BuildBox().
        /// </summary>
        /// <param name="width">Box width along X</param>
        /// <param name="depth">Box depth along Y.</param>
        /// <param name="height">Box height along Z.</param>
        /// <param name="meshNature">Mesh type</param>
        /// <param name="edgeStyle">Specifies whether to always append non sharp edges to the mesh.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static Mesh CreateBox(double width, double depth, double height, Mesh.natureType meshNature, edgeStyleType edgeStyle)
        {
            return CreateBox<Mesh>(width, depth, height, meshNature, edgeStyle);
        }

        /// <summary>
        /// Alias for BuildBox().
        /// </summary>
        /// <param name="width">Box width along X</param>
        /// <param name="depth">Box depth along Y.</param>
        /// <param name="height">Box height along Z.</param>
        /// <param name="meshNature">Mesh type</param>
        /// <param name="edgeStyle">Specifies whether to always append non sharp edges to the mesh.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static T CreateBox<T>(double width, double depth, double height, Mesh.natureType meshNature, edgeStyleType edgeStyle) where T : Mesh, new()
        {
            T mesh = new T();
            mesh.ApplyNatureAndEdgeStyle(meshNature, edgeStyle);
            if (!mesh.BuildBox(width, depth, height))
                throw new Exception(Environment.StackTrace);
            return mesh;
        }

        private bool BuildBox(double a, double b, double c)
        {
            // Zero, negative or near-zero sizes produce no box. With 1e-9 as the limit, a width of
            // 0 or -1 is rejected.
            if (a < 1e-9 || b < 1e-9 || c < 1e-9)
                return false;

            // Vertex numbering: 0 to 3 are the bottom face (z = 0), counter-clockwise seen from +Z
            // starting at the origin. 4 to 7 lie directly above them at z = c. The triangle and
            // edge tables below depend on this order.
            vertices = new Point3D[8];

            vertices[0] = UtilityEx.CreateVertex(Nature, 0, 0, 0);
            vertices[1] = UtilityEx.CreateVertex(Nature, a, 0, 0);
            vertices[2] = UtilityEx.CreateVertex(Nature, a, b, 0);
            vertices[3] = UtilityEx.CreateVertex(Nature, 0, b, 0);
            vertices[4] = UtilityEx.CreateVertex(Nature, 0, 0, c);
            vertices[5] = UtilityEx.CreateVertex(Nature, a, 0, c);
            vertices[6] = UtilityEx.CreateVertex(Nature, a, b, c);
            vertices[7] = UtilityEx.CreateVertex(Nature, 0, b, c);

            switch (Nature)
            {
                // Plain natures store one normal per triangle, so there are 12 normals for 12
                // triangles, two per face.
                case natureType.Plain:
                case natureType.ColorPlain:
                case natureType.MulticolorPlain:
                case natureType.RichPlain:
                    CachedNormals = new Vector3D[12];
                    CachedNormals[0] = new Vector3D(0, 0, -1);
                    CachedNormals[1] = new Vector3D(0, 0, -1);
                    CachedNormals[2] = new Vector3D(0, -1, 0);
                    CachedNormals[3] = new Vector3D(0, -1, 0);
                    CachedNormals[4] = new Vector3D(1, 0, 0);
                    CachedNormals[5] = new Vector3D(1, 0, 0);
                    CachedNormals[6] = new Vector3D(0, 1, 0);
                    CachedNormals[7] = new Vector3D(0, 1, 0);
                    CachedNormals[8] = new Vector3D(-1, 0, 0);
                    CachedNormals[9] = new Vector3D(-1, 0, 0);
                    CachedNormals[10] = new Vector3D(0, 0, 1);
                    CachedNormals[11] = new Vector3D(0, 0, 1);

                    TriangleIndices = new IndexTriangle[12];
                    // Each triangle winds counter-clockwise seen from outside. For example, 3, 2,
                    // 1 on the bottom gives a cross product along -Z, which matches its normal.
                    TriangleIndices[0] = UtilityEx.CreateTriangle(Nature, 3, 2, 1);
                    TriangleIndices[1] = UtilityEx.CreateTriangle(Nature, 3, 1, 0);
                    TriangleIndices[2] = UtilityEx.CreateTriangle(Nature, 0, 1, 5);
                    TriangleIndices[3] = UtilityEx.CreateTriangle(Nature, 0, 5, 4);
                    TriangleIndices[4] = UtilityEx.CreateTriangle(Nature, 1, 2, 6);
                    TriangleIndices[5] = UtilityEx.CreateTriangle(Nature, 1, 6, 5);
                    TriangleIndices[6] = UtilityEx.CreateTriangle(Nature, 2, 3, 7);
                    TriangleIndices[7] = UtilityEx.CreateTriangle(Nature, 2, 7, 6);
                    TriangleIndices[8] = UtilityEx.CreateTriangle(Nature, 3, 0, 4);
                    TriangleIndices[9] = UtilityEx.CreateTriangle(Nature, 3, 4, 7);
                    TriangleIndices[10] = UtilityEx.CreateTriangle(Nature, 4, 5, 6);
                    TriangleIndices[11] = UtilityEx.CreateTriangle(Nature, 4, 6, 7);
                    break;
                // The other natures share one normal per face (6 in all). The last three arguments
                // index into that array for each corner, so triangles 0 and 1 both use normal 0,
                // which is -Z.
                default:
                    CachedNormals = new Vector3D[6];
                    CachedNormals[0] = new Vector3D(0, 0, -1);
                    CachedNormals[1] = new Vector3D(0, -1, 0);
                    CachedNormals[2] = new Vector3D(1, 0, 0);
                    CachedNormals[3] = new Vector3D(0, 1, 0);
                    CachedNormals[4] = new Vector3D(-1, 0, 0);
                    CachedNormals[5] = new Vector3D(0, 0, 1);

                    TriangleIndices = new IndexTriangle[12];
                    TriangleIndices[0] = UtilityEx.CreateTriangle(Nature, 3, 2, 1, 0, 0, 0);
                    TriangleIndices[1] = UtilityEx.CreateTriangle(Nature, 3, 1, 0, 0, 0, 0);
                    TriangleIndices[2] = UtilityEx.CreateTriangle(Nature, 0, 1, 5, 1, 1, 1);
                    TriangleIndices[3] = UtilityEx.CreateTriangle(Nature, 0, 5, 4, 1, 1, 1);
                    TriangleIndices[4] = UtilityEx.CreateTriangle(Nature, 1, 2, 6, 2, 2, 2);
                    TriangleIndices[5] = UtilityEx.CreateTriangle(Nature, 1, 6, 5, 2, 2, 2);
                    TriangleIndices[6] = UtilityEx.CreateTriangle(Nature, 2, 3, 7, 3, 3, 3);
                    TriangleIndices[7] = UtilityEx.CreateTriangle(Nature, 2, 7, 6, 3, 3, 3);
                    TriangleIndices[8] = UtilityEx.CreateTriangle(Nature, 3, 0, 4, 4, 4, 4);
                    TriangleIndices[9] = UtilityEx.CreateTriangle(Nature, 3, 4, 7, 4, 4, 4);
                    TriangleIndices[10] = UtilityEx.CreateTriangle(Nature, 4, 5, 6, 5, 5, 5);
                    TriangleIndices[11] = UtilityEx.CreateTriangle(Nature, 4, 6, 7, 5, 5, 5);
                    break;
            }

            // Edge lines are built only for the Sharp style. Otherwise CachedEdges is left as it
            // was.
            if (edgeStyle == edgeStyleType.Sharp)
            {
                CachedEdges = new IndexLine[12];

                // Bottom loop first, then the top loop, then the four vertical edges that join
                // vertex i to vertex i + 4.
                CachedEdges[0] = new IndexLine(0, 1);
                CachedEdges[1] = new IndexLine(1, 2);
                CachedEdges[2] = new IndexLine(2, 3);
                CachedEdges[3] = new IndexLine(3, 0);

                CachedEdges[4] = new IndexLine(4, 5);
                CachedEdges[5] = new IndexLine(5, 6);
                CachedEdges[6] = new IndexLine(6, 7);
                CachedEdges[7] = new IndexLine(7, 4);

                CachedEdges[8] = new IndexLine(0, 4);
                CachedEdges[9] = new IndexLine(1, 5);
                CachedEdges[10] = new IndexLine(2, 6);
                CachedEdges[11] = new IndexLine(3, 7);
            }

            // The bounding box is refreshed after the geometry is replaced, and the mesh then only
            // needs compiling.
            UpdateBoundingBox(null);
            RegenMode = regenType.CompileOnly;
            return true;
        }
        #endregion

        #region CreateCone
        /// <summary>
        /// Alias for BuildCone() that generates Plain Meshes with Smooth normal averaging. If baseRadius != topRadius then normal averaging is forced to Plain.
        /// Base is placed at the origin, and the cylinder axis is oriented along the Z.
        /// </summary>
        /// <param name="baseRadius">Base radius.</param>
        /// <param name="topRadius">Top radius.(use if smaller than 1e-9)</param>
        /// <param name="height">Height.</param>
        /// <param name="slices">Subdivisions along the Y axes.</param>
        /// <returns>If successful returns a Mesh entity, otherwise an exception is thrown.</returns>
        public static Mesh CreateCone(double baseRadius, double topRadius, double height, int slices)
        {
            return CreateCone<Mesh>(baseRadius, topRadius, height, slices);
        }

        /// <summary>
        /// Alias for BuildCone() that generates Plain Meshes with Smooth normal averaging. If baseRadius != topRadius then normal averaging is forced to Plain.
        /// Base is placed at the origin, and the cylinder axis is oriented along the Z.
        /// </summary>
        /// <param name="baseRadius">Base radius.</param>
        /// <param name="topRadius">Top radius.(use if smaller than 1e-9)</param>
        /// <param name="height">Height.</param>
        /// <param name="slices">Subdivisions along the Y axes.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static T CreateCone<T>(double baseRadius, double topRadius, double height, int slices) where T : Mesh, new()
        {
            // Without an explicit nature, a cone from height and slices is Smooth, while the
            // endpoint overloads default to Plain.
            return CreateCone<T>(baseRadius, topRadius, height, slices, Mesh.natureType.Smooth);
        }

        /// <summary>
        /// Alias for BuildCone() that forces necessary normal averaging depending on the specified type. If baseRadius != topRadius then MeshType is forced to Plain or QuadColor.
        /// Base is placed at the origin, and the cylinder axis is oriented along the Z.
        /// </summary>
        /// <param name="baseRadius">Base radius.</param>
        /// <param name="topRadius">Top radius.</param>
        /// <param name="height">Height with radius topRadius.(use if smaller than 1e-9)</param>
        /// <param name="slices">Subdivisions along the Y axes.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static Mesh CreateCone(double baseRadius, double topRadius, double height, int slices, Mesh.natureType meshNature)
        {
            return CreateCone<Mesh>(baseRadius, topRadius, height, slices, meshNature, edgeStyleType.Sharp);
        }

        /// <summary>
        /// Alias for BuildCone() that forces necessary normal averaging depending on the specified type. If baseRadius != topRadius then MeshType is forced to Plain or QuadColor.
        /// Base is placed at the origin, and the cylinder axis is oriented along the Z.
        /// </summary>
        /// <param name="baseRadius">Base radius.</param>
        /// <param name="topRadius">Top radius.</param>
        /// <param name="height">Height with radius topRadius.(use if smaller than 1e-9)</param>
        /// <param name="slices">Subdivisions along the Y axes.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static T CreateCone<T>(double baseRadius, double topRadius, double height, int slices, Mesh.natureType meshNature) where T : Mesh, new()
        {
            return CreateCone<T>(baseRadius, topRadius, height, slices, meshNature, edgeStyleType.Sharp);
        }

        /// <summary>
        /// Alias for BuildCone() that forces necessary normal averaging depending on the specified type. If baseRadius != topRadius then MeshType is forced to Plain or QuadColor.
        /// Base is placed at the origin, and the cylinder axis is oriented along the Z.
        /// </summary>
        /// <param name="baseRadius">Base radius.</param>
        /// <param name="topRadius">Top radius.</param>
        /// <param name="height">Height with radius topRadius.(use if smaller than 1e-9)</param>
        /// <param name="slices">Number of triangles along Y.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <param name="edgeStyle">Specifies whether to always append non sharp edges to the mesh.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static Mesh CreateCone(double baseRadius, double topRadius, double height, int slices, Mesh.natureType meshNature, edgeStyleType edgeStyle)
        {
            return CreateCone<Mesh>(baseRadius, topRadius, height, slices, meshNature, edgeStyle);
        }

        /// <summary>
        /// Alias for BuildCone() that forces necessary normal averaging depending on the specified type. If baseRadius != topRadius then MeshType is forced to Plain or QuadColor.
        /// Base is placed at the origin, and the cylinder axis is oriented along the Z.
        /// </summary>
        /// <param name="baseRadius">Base radius.</param>
        /// <param name="topRadius">Top radius.</param>
        /// <param name="height">Height with radius topRadius.(use if smaller than 1e-9)</param>
        /// <param name="slices">Number of triangles along Y.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <param name="edgeStyle">Specifies whether to always append non sharp edges to the mesh.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static T CreateCone<T>(double baseRadius, double topRadius, double height, int slices, Mesh.natureType meshNature, edgeStyleType edgeStyle) where T : Mesh, new()
        {
            T mesh = new T();
            mesh.ApplyNatureAndEdgeStyle(meshNature, edgeStyle);
            if (!mesh.BuildCone(baseRadius, topRadius, height, slices))
                throw new System.Exception(System.Environment.StackTrace);
            return mesh;
        }

        /// <summary>
        /// Alias for BuildCone() that allows to specify start and end points. Use this overload if you need to draw a cone in any directions.
        /// If baseRadius != topRadius then normal averaging is forced to Plain.
        /// </summary>
        /// <param name="baseRadius">Radius corresponding to point1.</param>
        /// <param name="topRadius">Radius corresponding to point2.</param>
        /// <param name="point1">Start point.</param>
        /// <param name="point2">End point.</param>
        /// <param name="slices">Subdivisions along the Y axes.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static Mesh CreateCone(double baseRadius, double topRadius, Point3D point1, Point3D point2, int slices)
        {
            return CreateCone<Mesh>(baseRadius, topRadius, point1, point2, slices, Mesh.natureType.Plain);
        }

        /// <summary>
        /// Alias for BuildCone() that allows to specify start and end points. Use this overload if you need to draw a cone in any directions.
        /// If baseRadius != topRadius then normal averaging is forced to Plain.
        /// </summary>
        /// <param name="baseRadius">Radius corresponding to point1.</param>
        /// <param name="topRadius">Radius corresponding to point2.</param>
        /// <param name="point1">Start point.</param>
        /// <param name="point2">End point.</param>
        /// <param name="slices">Subdivisions along the Y axes.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static T CreateCone<T>(double baseRadius, double topRadius, Point3D point1, Point3D point2, int slices) where T : Mesh, new()
        {
            return CreateCone<T>(baseRadius, topRadius, point1, point2, slices, Mesh.natureType.Plain);
        }

        /// <summary>
        /// Alias for BuildCone() that allows to specify start and end points. Use this overload if you need to draw a cone in any directions.
        /// If baseRadius != topRadius then MeshType is forced to Plain or QuadColor.
        /// </summary>
        /// <param name="baseRadius">Radius corresponding to point1.</param>
        /// <param name="topRadius">Radius corresponding to point2.</param>
        /// <param name="point1">Start point.</param>
        /// <param name="point2">End point.</param>
        /// <param name="slices">Subdivisions along the Y axes.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static Mesh CreateCone(double baseRadius, double topRadius, Point3D point1, Point3D point2, int slices, Mesh.natureType meshNature)
        {
            return CreateCone<Mesh>(baseRadius, topRadius, point1, point2, slices, meshNature, edgeStyleType.Sharp);
        }

        /// <summary>
        /// Alias for BuildCone() that allows to specify start and end points. Use this overload if you need to draw a cone in any directions.
        /// If baseRadius != topRadius then MeshType is forced to Plain or QuadColor.
        /// </summary>
        /// <param name="baseRadius">Radius corresponding to point1.</param>
        /// <param name="topRadius">Radius corresponding to point2.</param>
        /// <param name="point1">Start point.</param>
        /// <param name="point2">End point.</param>
        /// <param name="slices">Subdivisions along the Y axes.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static T CreateCone<T>(double baseRadius, double topRadius, Point3D point1, Point3D point2, int slices, Mesh.natureType meshNature) where T : Mesh, new()
        {
            return CreateCone<T>(baseRadius, topRadius, point1, point2, slices, meshNature, edgeStyleType.Sharp);
        }

        /// <summary>
        /// Alias for BuildCone() that allows to specify start and end points. Use this overload if you need to draw a cone in any directions.
        /// If baseRadius != topRadius then MeshType is forced to Plain or QuadColor. 
        /// </summary>
        /// <param name="baseRadius">Base radius.</param>
        /// <param name="topRadius">Top radius.</param>
        /// <param name="point1">Start point.</param>
        /// <param name="point2">End point.</param>
        /// <param name="slices">Subdivisions along the Y axes.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <param name="edgeStyle">Specifies whether to always append non sharp edges to the mesh.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static Mesh CreateCone(double baseRadius, double topRadius, Point3D point1, Point3D point2, int slices, Mesh.natureType meshNature, edgeStyleType edgeStyle)
        {
            return CreateCone<Mesh>(baseRadius, topRadius, point1, point2, slices, meshNature, edgeStyle);
        }

        /// <summary>
        /// Alias for BuildCone() that allows to specify start and end points. Use this overload if you need to draw a cone in any directions.
        /// If baseRadius != topRadius then MeshType is forced to Plain or QuadColor. 
        /// </summary>
        /// <param name="baseRadius">Base radius.</param>
        /// <param name="topRadius">Top radius.</param>        
        /// <param name="point1">Start point.</param>
        /// <param name="point2">End point.</param>
        /// <param name="slices">Subdivisions along the Y axes.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <param name="edgeStyle">Specifies whether to always append non sharp edges to the mesh.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static T CreateCone<T>(double baseRadius, double topRadius, Point3D point1, Point3D point2, int slices, Mesh.natureType meshNature, edgeStyleType edgeStyle) where T : Mesh, new()
        {
            // The cone is built along +Z from the origin with height |point2 - point1|. If the two
            // points coincide, the height falls below 1e-9 and an exception is thrown.
            Vector3D d = Vector3D.Subtract(point2, point1);            
            
            // Reorients
            T mesh = new T();
            mesh.ApplyNatureAndEdgeStyle(meshNature, edgeStyle);
            if (!mesh.BuildCone(baseRadius, topRadius, d.Length, slices))
                throw new System.Exception(System.Environment.StackTrace);
            // The combined orientation and rotation move the Z-aligned cone so that its base sits
            // at point1 and its axis runs along d.
            mesh.TransformBy(Utility.GetOrientationTransformation(point1, d) * new Rotation(Math.PI / 2, Vector3D.AxisY));
            
            return mesh;
        }

        private bool BuildCone(double baseRadius, double topRadius, double height, int slices)
        {
            // One radius may be near zero, which gives a pointed cone, but not both. Fewer than 3
            // slices cannot close a loop.
            if ((baseRadius < 1e-9 && topRadius < 1e-9) || height < 1e-9 || slices < 3)
                return false;

            // Plain natures get flat normals: BuildCone calls UpdateNormals after building. The
            // other natures get smooth normals from CreateCone.
            bool forceSmooth = true;
            switch (Nature)
            {
                case natureType.Plain:
                case natureType.ColorPlain:
                case natureType.MulticolorPlain:
                case natureType.RichPlain:
                    forceSmooth = false;
                    break;
            }

            // Lateral
            int edgeIndicesCount;
            int edgeLoopsCount;
            // CreateCone fills the vertices, triangles and normals and reports how many edge
            // entries and boundary loops the caller should build.
            UtilityEx.CreateCone(Nature, baseRadius, topRadius, height, slices, forceSmooth, out edgeIndicesCount, out edgeLoopsCount, out vertices, out TriangleIndices, out CachedNormals);

            if (edgeStyle == edgeStyleType.Sharp)
            {
                // The edge array is sized by the count from CreateCone, and the loops below fill
                // it.
                CachedEdges = new IndexLine[edgeIndicesCount];

                // bottom
                int editeCount = 0;
                // The bottom loop uses vertices 0 to slices - 1, and its last edge closes back to
                // 0. With slices = 4 it gives (0,1), (1,2), (2,3), (3,0).
                for (int i = 0; i < slices; i++)
                {
                    if (i + 1 < slices)
                        CachedEdges[editeCount++] = new IndexLine(i, i + 1);
                    else
                        CachedEdges[editeCount++] = new IndexLine(i, 0);
                }

                // top
                if (edgeLoopsCount == 2)
                {
                    for (int i = slices; i < (slices * 2); i++)
                    {
                        if (i + 1 < (slices * 2))
                            CachedEdges[editeCount++] = new IndexLine(i, i + 1);
                        else
                            CachedEdges[editeCount++] = new IndexLine(i, slices);
                    }
                }
            }

            // Runs after the edges are built and before the bounding box update.
            if (!forceSmooth)
                UpdateNormals();

            UpdateBoundingBox(null);
            RegenMode = regenType.CompileOnly;
            return true;
        }
        #endregion

        #region DiscretizeSketch
        /// <summary>
        /// Alias for BuildPlanar(plane, points, null, meshNature).
        /// </summary>        
        public static Mesh CreatePlanar(Plane sketchPlane, IList<Point2D> outer, natureType meshNature)
        {
            return CreatePlanar<Mesh>(sketchPlane, outer, null, meshNature);
        }

        /// <summary>
        /// Alias for BuildPlanar(plane, points, null, meshNature).
        /// </summary>        
        public static T CreatePlanar<T>(Plane sketchPlane, IList<Point2D> outer, natureType meshNature) where T : Mesh, new()
        {
            return CreatePlanar<T>(sketchPlane, outer, null, meshNature);
        }

        /// <summary>
        /// Same as other overload but allow to specify inner point lists too.
        /// </summary>
        public static Mesh CreatePlanar(Plane sketchPlane, IList<Point2D> outer, IList<IList<Point2D>> inners, natureType meshNature)
        {
            return BuildPlanar<Point2D, Mesh>(sketchPlane, outer, inners, meshNature);
        }

        /// <summary>
        /// Same as other overload but allow to specify inner point lists too.
        /// </summary>
        public static T CreatePlanar<T>(Plane sketchPlane, IList<Point2D> outer, IList<IList<Point2D>> inners, natureType meshNature) where T : Mesh, new()
        {
            return BuildPlanar<Point2D, T>(sketchPlane, outer, inners, meshNature);
        }

        /// <summary>
        /// Alias for BuildPlanar(null, points, null, meshNature).
        /// </summary>        
        public static Mesh CreatePlanar(IList<Point3D> outer, natureType meshNature)
        {
            return CreatePlanar<Mesh>(outer, null, meshNature);
        }

        /// <summary>
        /// Alias for BuildPlanar(null, points, null, meshNature).
        /// </summary>        
        public static T CreatePlanar<T>(IList<Point3D> outer, natureType meshNature) where T : Mesh, new()
        {
            return CreatePlanar<T>(outer, null, meshNature);
        }

        /// <summary>
        /// Same as other overload but allow to specify inner point lists too.
        /// </summary>
        public static Mesh CreatePlanar(IList<Point3D> outer, IList<IList<Point3D>> inners, natureType meshNature)
        {
            return BuildPlanar<Point3D, Mesh>(null, outer, inners, meshNature);
        }

        /// <summary>
        /// Same as other overload but allow to specify inner point lists too.
        /// </summary>
        public static T CreatePlanar<T>(IList<Point3D> outer, IList<IList<Point3D>> inners, natureType meshNature) where T : Mesh, new()
        {
            return BuildPlanar<Point3D, T>(null, outer, inners, meshNature);
        }

        /// <summary>
        /// Considers all input as single piece (assuming that it is all on the same plane).
        /// Inner boundaries can be defined by invoking AddInnerLoop method and a linear discretization will be performed with the specified tolerance.<br></br>
        /// Planar discretization ignores the nature, and births the mesh with Nature= Plain or QuadRobust.
        /// </summary>
        [Obsolete("Use Region.ConvertToMesh() instead.")]
        public static Mesh CreatePlanar(ICurve outer, double tolerance, natureType meshNature)
        {
            return CreatePlanar<Mesh>(outer, null, tolerance, meshNature);
        }

        /// <summary>
        /// Considers all input as single piece (assuming that it is all on the same plane).
        /// Inner boundaries can be defined by invoking AddInnerLoop method and a linear discretization will be performed with the specified tolerance.<br></br>
        /// Planar discretization ignores the nature, and births the mesh with Nature= Plain or QuadRobust.
        /// </summary>
        [Obsolete("Use Region.ConvertToMesh() instead.")]
        public static T CreatePlanar<T>(ICurve outer, double tolerance, natureType meshNature) where T : Mesh, new()
        {
            return CreatePlanar<T>(outer, null, tolerance, meshNature);
        }

        /// <summary>
        /// Considers all input as single piece (assuming that it is all on the same plane).
        /// Inner boundaries can be defined by invoking AddInnerLoop method and a linear discretization will be performed with the specified tolerance.<br></br>
        /// Planar discretization ignores the nature, and births the mesh with Nature= Plain or QuadRobust.
        /// </summary>
        [Obsolete("Use Region.ConvertToMesh() instead.")]
        public static Mesh CreatePlanar(ICurve outer, IList<ICurve> inners, double tolerance, natureType meshNature)
        {                                    
            IList<Point3D> outerList;
            IList<IList<Point3D>> innersList;
            // The curves are turned into point lists with the given tolerance before the
            // point-based overload triangulates them.
            UtilityEx.Discretize(outer, inners, tolerance, out outerList, out innersList, true);

            return Mesh.CreatePlanar(outerList, innersList, meshNature);
        }

        /// <summary>
        /// Considers all input as single piece (assuming that it is all on the same plane).
        /// Inner boundaries can be defined by invoking AddInnerLoop method and a linear discretization will be performed with the specified tolerance.<br></br>
        /// Planar discretization ignores the nature, and births the mesh with Nature= Plain or QuadRobust.
        /// </summary>
        [Obsolete("Use Region.ConvertToMesh() instead.")]
        public static T CreatePlanar<T>(ICurve outer, IList<ICurve> inners, double tolerance, natureType meshNature) where T : Mesh, new()
        {
            IList<Point3D> outerList;
            IList<IList<Point3D>> innersList;
            UtilityEx.Discretize(outer, inners, tolerance, out outerList, out innersList, true);

            return Mesh.CreatePlanar<T>(outerList, innersList, meshNature);
        }

        internal static M BuildPlanar<T, M>(Plane sketchPlane, IList<T> outer, IList<IList<T>> inners, natureType meshNature)
            where T : Point2D
            where M : Mesh, new()
        {
            IList<Point2D> outerList;
            IList<IList<Point2D>> innersList;
            // outerList and innersList come back as 2D points in the plane's coordinates.
            Plane sketchPlaneFinal = ResolvePlane(sketchPlane, outer, inners, out outerList, out innersList);

            // If no plane can be resolved, this returns null (the default for M) instead of
            // throwing.
            if (sketchPlaneFinal == null)
                return default(M);

            Mesh mesh = new M();
            mesh.ApplyNatureAndEdgeStyle(meshNature, edgeStyleType.Sharp);
            mesh.RegenMode = regenType.RegenAndCompile;

            Point2D[] vertices;
            IndexTriangle[] triangles;

            // Triangulation works in the plane's 2D coordinates, so holes are cut before anything
            // is lifted to 3D.
            UtilityEx.Triangulate(outerList, innersList, false, out vertices, out triangles);
            mesh.ExecutePlaneMesh(vertices, triangles);
            
            // Mesh to 3D transformation
            Entity.TransformPoints3D(sketchPlaneFinal, (IList<Point3D>)mesh.vertices, mesh.vertices.Length);

            return (M)mesh;
        }

        /// <summary>
        /// Resolves the sketch plane and returns the loops as 2D lists, without duplicate points,
        /// in that plane. It returns null, with both lists null, when no plane is found.
        /// </summary>
        internal static Plane ResolvePlane<T>(Plane sketchPlane, IList<T> outer, IList<IList<T>> inners, out IList<Point2D> outerList, out IList<IList<Point2D>> innersList) where T : Point2D
        {
            outerList = null;
            innersList = null;

            // Only an exact Point3D element type counts as 3D input. Those points are projected
            // onto the plane.
            bool projecting = typeof(T) == typeof(Point3D);

            Plane finalSketchPlane;

            if (projecting && sketchPlane == null)
            {
                // With 3D input and no plane given, the plane is fitted to the outer contour.
                finalSketchPlane = Utility.GetContourPlane((IList<Point3D>)outer);
            }
            else
            {
                finalSketchPlane = sketchPlane;
            }

            // Duplicates are removed before projection, so repeated points never reach the
            // triangulator.
            outer = Utility.RemoveDuplicates(outer);

            if (inners != null)
            {
                for (int i = 0; i < inners.Count; i++)
                    inners[i] = (IList<T>)Utility.RemoveDuplicates(inners[i]);
            }

            if (finalSketchPlane != null) // to avoid return if error in GetContourPlane()
            {
                if (projecting)
                    ProjectToPlane((IList<Point3D>)outer, (IList<IList<Point3D>>)inners, finalSketchPlane, out outerList, out innersList);
                else // we could use outer/inners instead of outerList/innersList
                {
                    // With 2D input the lists are passed on unchanged, already de-duplicated.
                    outerList = (IList<Point2D>)outer;
                    innersList = (IList<IList<Point2D>>)inners;
                }
            }

            return finalSketchPlane;
        }
        #endregion

        #region CreateCylinder

        /// <summary>
        /// Alias for BuildCone() that forces necessary normal averaging depending on the specified type. If baseRadius != topRadius then MeshType is forced to Plain or QuadColor. <br>
        /// Base is placed at the origin, and the cylinder axis is oriented along the Z.</br>
        /// </summary>
        /// <param name="radius">Base radius.</param>
        /// <param name="height">Height.</param>
        /// <param name="slices">Subdivisions.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static Mesh CreateCylinder(double radius, double height, int slices)
        {
            // A cylinder is a cone whose two radii are equal.
            return CreateCone<Mesh>(radius, radius, height, slices);
        }

        /// <summary>
        /// Alias for BuildCone() that forces necessary normal averaging depending on the specified type. If baseRadius != topRadius then MeshType is forced to Plain or QuadColor. <br>
        /// Base is placed at the origin, and the cylinder axis is oriented along the Z.</br>
        /// </summary>
        /// <param name="radius">Base radius.</param>
        /// <param name="height">Height.</param>
        /// <param name="slices">Subdivisions.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static T CreateCylinder<T>(double radius, double height, int slices) where T : Mesh, new()
        {
            return CreateCone<T>(radius, radius, height, slices);
        }

        /// <summary>
        /// Alias for BuildCone() that forces necessary normal averaging depending on the specified type. If baseRadius != topRadius then MeshType is forced to Plain or QuadColor. <br>
        /// Base is placed at the origin, and the cylinder axis is oriented along the Z.</br>
        /// </summary>
        /// <param name="radius">Base radius.</param>
        /// <param name="height">Height.</param>
        /// <param name="slices">Subdivisions.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static Mesh CreateCylinder(double radius, double height, int slices, Mesh.natureType meshNature)
        {
            return CreateCone<Mesh>(radius, radius, height, slices, meshNature, edgeStyleType.Sharp);
        }

        /// <summary>
        /// Alias for BuildCone() that forces necessary normal averaging depending on the specified type. If baseRadius != topRadius then MeshType is forced to Plain or QuadColor. <br>
        /// Base is placed at the origin, and the cylinder axis is oriented along the Z.</br>
        /// </summary>
        /// <param name="radius">Base radius.</param>
        /// <param name="height">Height.</param>
        /// <param name="slices">Subdivisions.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static T CreateCylinder<T>(double radius, double height, int slices, Mesh.natureType meshNature) where T : Mesh, new()
        {
            return CreateCone<T>(radius, radius, height, slices, meshNature, edgeStyleType.Sharp);
        }

        /// <summary>
        /// Alias for BuildCone() that forces necessary normal averaging depending on the specified type. If baseRadius != topRadius then MeshType is forced to Plain or QuadColor. <br>
        /// Base is placed at the origin, and the cylinder axis is oriented along the Z.</br>
        /// </summary>
        /// <param name="radius">Base radius.</param>
        /// <param name="height">Height.</param>
        /// <param name="slices">Subdivisions.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <param name="edgeStyle">Specifies whether to always append non sharp edges to the mesh.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static Mesh CreateCylinder(double radius, double height, int slices, Mesh.natureType meshNature, edgeStyleType edgeStyle)
        {
            return CreateCone<Mesh>(radius, radius, height, slices, meshNature, edgeStyle);
        }

        /// <summary>
        /// Alias for BuildCone() that forces necessary normal averaging depending on the specified type. If baseRadius != topRadius then MeshType is forced to Plain or QuadColor. <br>
        /// Base is placed at the origin, and the cylinder axis is oriented along the Z</br>
        /// </summary>
        /// <param name="radius">Base radius.</param>
        /// <param name="height">Height.</param>
        /// <param name="slices">Subdivisions.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <param name="edgeStyle">Specifies whether to always append non sharp edges to the mesh.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown</returns>
        public static T CreateCylinder<T>(double radius, double height, int slices, Mesh.natureType meshNature, edgeStyleType edgeStyle) where T : Mesh, new()
        {
            return CreateCone<T>(radius, radius, height, slices, meshNature, edgeStyle);
        }

        /// <summary>
        /// Alias for BuildCone() that allows to specify start and end points. Use this overload if you need to draw a cylinder in any directions.
        /// If baseRadius != topRadius then MeshType is forced to Plain or QuadColor.
        /// </summary>
        /// <param name="radius">Base radius.</param>
        /// <param name="point1">Start point.</param>
        /// <param name="point2">End point.</param>
        /// <param name="slices">Subdivisions.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown</returns>
        public static Mesh CreateCylinder(double radius, Point3D point1, Point3D point2, int slices)
        {
            // This endpoint overload defaults to the Plain nature, where CreateCylinder(radius,
            // height, slices) uses Smooth by way of CreateCone.
            return CreateCone<Mesh>(radius, radius, point1, point2, slices, natureType.Plain);
        }

        /// <summary>
        /// Alias for BuildCone() that allows to specify start and end points. Use this overload if you need to draw a cylinder in any directions.
        /// If baseRadius != topRadius then MeshType is forced to Plain or QuadColor.
        /// </summary>
        /// <param name="radius">Base radius.</param>
        /// <param name="point1">Start point.</param>
        /// <param name="point2">End point.</param>
        /// <param name="slices">Subdivisions.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown</returns>
        public static T CreateCylinder<T>(double radius, Point3D point1, Point3D point2, int slices) where T : Mesh, new()
        {
            return CreateCone<T>(radius, radius, point1, point2, slices, natureType.Plain);
        }

        /// <summary>
        /// Alias for BuildCone() that allows to specify start and end points. Use this overload if you need to draw a cylinder in any directions.
        /// If baseRadius != topRadius then MeshType is forced to Plain or QuadColor.
        /// </summary>
        /// <param name="radius">Base radius.</param>
        /// <param name="point1">Start point.</param>
        /// <param name="point2">End point.</param>
        /// <param name="slices">Subdivisions.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static Mesh CreateCylinder(double radius, Point3D point1, Point3D point2, int slices, Mesh.natureType meshNature)
        {
            return CreateCone<Mesh>(radius, radius, point1, point2, slices, meshNature, edgeStyleType.Sharp);
        }

        /// <summary>
        /// Alias for BuildCone() that allows to specify start and end points. Use this overload if you need to draw a cylinder in any directions.
        /// If baseRadius != topRadius then MeshType is forced to Plain or QuadColor.
        /// </summary>
        /// <param name="radius">Base radius.</param>
        /// <param name="point1">Start point.</param>
        /// <param name="point2">End point.</param>
        /// <param name="slices">Subdivisions.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static T CreateCylinder<T>(double radius, Point3D point1, Point3D point2, int slices, Mesh.natureType meshNature) where T : Mesh, new()
        {
            return CreateCone<T>(radius, radius, point1, point2, slices, meshNature, edgeStyleType.Sharp);
        }

        /// <summary>
        /// Alias for BuildCone() that allows to specify start and end points. Use this overload if you need to draw a cylinder in any directions.
        /// If baseRadius != topRadius then MeshType is forced to Plain or QuadColor.
        /// </summary>
        /// <param name="radius">Base radius.</param>
        /// <param name="point1">Start point.</param>
        /// <param name="point2">End point.</param>
        /// <param name="slices">Subdivisions.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <param name="edgeStyle">Specifies whether to always append non sharp edges to the mesh.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static Mesh CreateCylinder(double radius, Point3D point1, Point3D point2, int slices, Mesh.natureType meshNature, edgeStyleType edgeStyle)
        {
            return CreateCone<Mesh>(radius, radius, point1, point2, slices, meshNature, edgeStyle);
        }

        /// <summary>
        /// Alias for BuildCone() that allows to specify start and end points. Use this overload if you need to draw a cylinder in any directions.
        /// If baseRadius != topRadius then MeshType is forced to Plain or QuadColor.
        /// </summary>
        /// <param name="radius">Base radius.</param>
        /// <param name="point1">Start point.</param>
        /// <param name="point2">End point.</param>
        /// <param name="slices">Subdivisions.</param>
        /// <param name="meshNature">Mesh type.</param>
        /// <param name="edgeStyle">Specifies whether to always append non sharp edges to the mesh.</param>
        /// <returns>If successful returns a Mesh entity, otherwise exception is thrown.</returns>
        public static T CreateCylinder<T>(double radius, Point3D point1, Point3D point2, int slices, Mesh.natureType meshNature, edgeStyleType edgeStyle) where T : Mesh, new()
        {
            return CreateCone<T>(radius, radius, point1, point2, slices, meshNature, edgeStyle);
        }
        #endregion

        #region CreateExtruded

        internal static Mesh CreateExtruded(IList<Point3D> profile, Vector3D lastViewVector, bool addIndicatorLines, natureType nature)
        {
            // Passes no inner profiles, so the extrusion has only the outer profile.
            return CreateFromProfile<Mesh>(profile, null, lastViewVector, addIndicatorLines, nature);
        }
        #endregion
    }
}
