/*
 * Reads an OBJ text stream into meshes and line entities, optionally with materials from a
 * companion material library. ReadSync runs the passes on one StreamReader, rewinding the stream
 * before each. Unless plain, getStreams first finds the library reference, and
 * tryGetMaterialStream and readMaterialFile fill _materials. DoOBJWork then collects vertices,
 * normals, texture coordinates, lines, groups and per-group face formats and counts. readFaces
 * triangulates the faces into FaceGroups split by group and material, and ObjectGroup.ToEntities
 * turns each FaceGroup into a Mesh. ObjectState keeps, for each group, the counts that negative
 * OBJ indices resolve against, and any exception ends up in errorLog before CloseStream runs.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using devDept.Graphics;

#pragma warning disable 1591 // Disable missing XML comment warnings

namespace devDept.Velsadex.Translators
{
    public partial class ReadOBJ
    {
        #region Fields

        /// <summary>
        /// When true, texture coordinates are counted but not stored, material lines are ignored
        /// and every face is built with isSmooth true. ReadSync also turns it on when no material
        /// library is found and no material was given to the constructor.
        /// </summary>
        private bool _plain;
        /// <summary>
        /// Copied into every ObjectGroup's EdgeStyle and passed to ToEntities.
        /// </summary>
        private Mesh.edgeStyleType _edgeStyle;
        /// <summary>
        /// Keys compare without case (see initGlobals). Entries come from the constructor, from
        /// readMaterialFile, and from readFaces, which adds a default Material for any unknown name
        /// it meets on a material-usage line.
        /// </summary>
        private Dictionary<string, Material> _materials;
        /// <summary>
        /// Either supplied by the caller or opened by tryGetMaterialStream. CloseStream closes it
        /// when readFileCloseStream is set.
        /// </summary>
        private Stream _matStream;
        /// <summary>
        /// Texture image streams keyed by file name. getRelativeImages looks here before it tries
        /// the file system.
        /// </summary>
        private Dictionary<string, Stream> _texturesStreams;
        /// <summary>
        /// Set in ReadSync when _materials already held an entry before parsing, which only the
        /// constructor that takes matName provides. In that case every material-usage line maps to
        /// that first material.
        /// </summary>
        private bool _hasMaterial;

        #endregion

        #region Nested types

        /// <summary>
        /// Holds an OBJ group or object together with its face sets.
        /// </summary>
        private sealed partial class ObjectGroup
        {
            /// <summary>
            /// Set to Polygon in plain mode and to RichPolygon otherwise, each time DoOBJWork
            /// creates a group.
            /// </summary>
            public entityNatureType Nature;
            public Mesh.edgeStyleType EdgeStyle;
            /// <summary>
            /// Holds this group's ObjectState, typed as object, so readers cast it back before use.
            /// </summary>
            public object State;
            /// <summary>
            /// ToEntities appends every mesh it builds here as well as returning it.
            /// </summary>
            public List<Mesh> Meshes;
            public List<FaceGroup> FaceGroups;

            public ObjectGroup()
            {
                Meshes = new List<Mesh>();
                FaceGroups = new List<FaceGroup>();
            }

            /// <summary>Adds a face set; a null or empty one is ignored.</summary>
            public void AddFaceGroup(FaceGroup faceGroup)
            {
                // Group and material switches close the current face set even when no face was
                // read into it, and this check keeps those empty sets out.
                if (faceGroup != null && faceGroup.Triangles.Count > 0)
                    FaceGroups.Add(faceGroup);
            }

            /// <summary>
            /// One mesh per face set, holding only the vertices its triangles use (renumbered), with
            /// the set's material name and colour.
            /// </summary>
            public IList<Entity> ToEntities(object owner, IList<Point3D> vertices, IList<Vector3D> normals, IList<PointF> textureCoords, Mesh.edgeStyleType edgeStyle, bool plain)
            {
                var result = new List<Entity>();
                foreach (var fg in FaceGroups)
                {
                    // Maps global vertex indices to local ones in first-use order. Example:
                    // triangles (5,9,2) and (9,2,7) give pts [v5,v9,v2,v7] and triangles (0,1,2)
                    // and (1,2,3).
                    var map = new Dictionary<int, int>();
                    var pts = new List<Point3D>();
                    var tris = new List<IndexTriangle>();
                    foreach (var t in fg.Triangles)
                    {
                        int[] v = { t.V1, t.V2, t.V3 };
                        for (int i = 0; i < 3; i++)
                        {
                            if (!map.TryGetValue(v[i], out int n))
                            {
                                n = pts.Count;
                                map[v[i]] = n;
                                pts.Add((Point3D)vertices[v[i]].Clone());
                            }
                            v[i] = n;
                        }
                        // The mesh triangles carry only the remapped vertex indices of the face
                        // set's triangles.
                        tris.Add(new IndexTriangle(v[0], v[1], v[2]));
                    }
                    var mesh = new Mesh(pts, tris);
                    mesh.MaterialName = fg.MaterialName;
                    mesh.Color = fg.Color;
                    Meshes.Add(mesh);
                    result.Add(mesh);
                }
                return result;
            }
        }

        /// <summary>
        /// Holds a set of faces sharing the same material.
        /// </summary>
        private sealed class FaceGroup
        {
            /// <summary>
            /// Face set material
            /// </summary>
            public string MaterialName;
            /// <summary>
            /// List of triangles
            /// </summary>
            public List<IndexTriangle> Triangles;
            /// <summary>
            /// All the triangle vertex indexes
            /// </summary>
            public HashSet<int> VertexIndices;
            /// <summary>
            /// All the triangle vertex normal indexes
            /// </summary>
            public HashSet<int> NormalIndices;
            /// <summary>
            /// All the triangle vertex TextureCoord indexes
            /// </summary>
            public HashSet<int> TextureIndices;
            /// <summary>
            /// Mesh Nature
            /// </summary>
            public Mesh.natureType NatureType;
            /// <summary>
            /// Face set color
            /// </summary>
            public Color Color;
            public object Tag;

            public FaceGroup(string materialName, int listCapacity)
            {
                MaterialName = materialName;
                // listCapacity is a face count from the first pass and only pre-sizes the list.
                Triangles = new List<IndexTriangle>(listCapacity);
                VertexIndices = new HashSet<int>();
                NormalIndices = new HashSet<int>();
                TextureIndices = new HashSet<int>();
                // Stays Beige unless readFaces copies in the diffuse colour of the active
                // material.
                Color = Color.Beige;
            }
        }

        /// <summary>
        /// Holds the parsing state of an OBJ group or object.
        /// </summary>
        private sealed partial class ObjectState : ICloneable
        {
            /// <summary>
            /// Matched with ordinal == against header names, so group names are case-sensitive,
            /// unlike material names.
            /// </summary>
            public readonly string Name;
            /// <summary>
            /// Counted during the first pass. The first face of the group, seen while this is still
            /// 0, fixes FaceKind for the whole group.
            /// </summary>
            public int FaceCount;
            /// <summary>
            /// Set by getTriangles for kind-4 faces when a vertex token has no normal part.
            /// </summary>
            public bool HasMissingNormals;
            public bool HasNormalIndices;
            public bool HasTextureIndices;
            /// <summary>
            /// Index of the current block. It starts at -1 and readFaces advances it with NextBlock
            /// each time the group's header is met again. The Get*Count methods clamp it, so before
            /// the first NextBlock they read block 0.
            /// </summary>
            private int _current = -1;
            /// <summary>
            /// Gets one entry per header line that selects this group during the first pass.
            /// </summary>
            private List<int> _vertexCounts = new List<int>();
            private List<int> _normalCounts = new List<int>();
            private List<int> _textureCoordCounts = new List<int>();
            /// <summary>
            /// OBJ face type
            /// <para>v1 or 0</para>
            /// <para>v1// or 1</para>
            /// <para>v1/vt1 or 2</para>
            /// <para>3 or 4 when three components are given</para>
            /// </summary>
            public int FaceKind = -1;

            public ObjectState(string name)
            {
                Name = name;
            }

            /// <summary>
            /// Copy constructor
            /// </summary>
            public ObjectState(ObjectState other)
            {
                // The count lists are copied into new lists, so a clone and its source record
                // blocks independently.
                Name = other.Name;
                FaceCount = other.FaceCount;
                HasNormalIndices = other.HasNormalIndices;
                HasTextureIndices = other.HasTextureIndices;
                FaceKind = other.FaceKind;
                HasMissingNormals = other.HasMissingNormals;
                _current = other._current;
                _vertexCounts = new List<int>(other._vertexCounts);
                _normalCounts = new List<int>(other._normalCounts);
                _textureCoordCounts = new List<int>(other._textureCoordCounts);
            }

            public object Clone()
            {
                // Returns a new ObjectState built by the copy constructor, boxed as object.
                return new ObjectState(this);
            }

            // Each block records how many vertices, normals and texture coordinates were read
            // before it began; negative OBJ indices count back from these.
            public void AddVertexCount(int count) { _vertexCounts.Add(count); }
            public void AddNormalCount(int count) { _normalCounts.Add(count); }
            public void AddTextureCoordCount(int count) { _textureCoordCounts.Add(count); }
            /// <summary>
            /// Called by readFaces once per header line that selects this group, mirroring the
            /// AddVertexCount calls of the first pass.
            /// </summary>
            public void NextBlock() { _current++; }
            /// <summary>
            /// Example: the group's header appeared after 10 vertices and again after 25, so the
            /// list is [10,25]. With _current at 1, index -1 resolves to 24. With _current still at
            /// -1, the clamp reads 10.
            /// </summary>
            public int GetVertexCount() { return _vertexCounts[Math.Max(0, Math.Min(_current, _vertexCounts.Count - 1))]; }
            public int GetNormalCount() { return _normalCounts[Math.Max(0, Math.Min(_current, _normalCounts.Count - 1))]; }
            public int GetTextureCoordCount() { return _textureCoordCounts[Math.Max(0, Math.Min(_current, _textureCoordCounts.Count - 1))]; }
        }

        #endregion

        #region Methods

        /// <summary/>
        private void initGlobals()
        {
            // Case-insensitive, so a library that defines "Steel" satisfies a material-usage line
            // that says "steel".
            _materials = new Dictionary<string, Material>(StringComparer.OrdinalIgnoreCase);
        }

        /// <summary>
        /// Adds only names the viewport layout lacks, so materials already there keep their
        /// definitions. Nothing is copied while Entities is null.
        /// </summary>
        private void fillViewportLayoutMaterial(ViewportLayout viewportLayout)
        {
            if (Entities != null)
            {
                foreach (var item in _materials)
                {
                    if (!viewportLayout.Materials.ContainsKey(item.Key))
                        viewportLayout.Materials[item.Key] = item.Value;
                }
            }
        }

        /// <summary/>
        protected internal override void DoWork(BackgroundWorker worker, DoWorkEventArgs evt)
        {
            UtilityEx.IsDefinedAtRuntime();

            // The whole parse runs synchronously on the worker's thread.
            ReadSync(worker, evt);
        }

        /// <summary/>
        private void ReadSync(BackgroundWorker worker, DoWorkEventArgs e)
        {
            try
            {
#pragma warning disable CA2000 // Dispose objects before losing scope
                // The reader is shared by every pass, and each pass rewinds Stream. It is not
                // disposed here; CloseStream in the finally block closes the underlying streams.
                TextReader file = new StreamReader(Stream, Encoding.ASCII);
#pragma warning restore CA2000 // Dispose objects before losing scope

                // Only a material given to the constructor can be present at this point.
                if (_materials.Count > 0)
                    _hasMaterial = true;

                if (!_plain)
                {
                    // When no library is found and no preset material exists, the reader falls
                    // back to plain mode, so faces are built without texture coordinates.
                    if (!getStreams(file, Path))
                    {
                        if (!_hasMaterial)
                            _plain = true;
                    }
                }
                // DoOBJWork rewinds the stream itself, so it works whether or not getStreams read
                // ahead.
                DoOBJWork(file, worker, e);
            }
            catch (Exception ex)
            {
                // Any parse, index or I/O exception ends the read. Its message goes to errorLog,
                // and Result is not set by DoOBJWork in that case.
                errorLog.AppendLine(ex.Message);
                errorLog.AppendLine();
            }
            finally
            {
                // Closes the material and texture streams (when readFileCloseStream is set) and
                // then the OBJ stream through the base class.
                CloseStream();
            }
        }

        // Get .MTL file from obj file
        private bool getStreams(TextReader reader, string objPath)
        {
            // Moving Position alone is not enough, because the StreamReader would keep returning
            // text it had already buffered. Discarding the buffer makes reading start again from
            // the top.
            Stream.Position = 0;
            ((StreamReader)reader).DiscardBufferedData();

            string line;

            while ((line = reader.ReadLine()) != null)
            {
                var words = line.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
                // A prefix test, so only the first token has to begin with the keyword.
                if (words.Length == 0 || !words[0].StartsWith(ResourceStrings.fiz(1484015927)))
                    continue;

                // only the first material library is used
                var filename = line.Substring(6).Trim(' ');

                // These prefixes are stripped repeatedly, in any order, until none matches. With
                // prefixes A and B, the name BAname loses B and then A.
                string[] remove = { ResourceStrings.fiz(1484015930), ResourceStrings.fiz(1484015916), ResourceStrings.fiz(1484016086), ResourceStrings.fiz(1484016089), ResourceStrings.fiz(1484090335) };

                bool isContinue = true;
                while (isContinue)
                {
                    isContinue = false;
                    for (int i = 0; i < remove.Length; i++)
                    {
                        if (filename.StartsWith(remove[i]))
                        {
                            // Remove that part from the filename and check again
                            filename = filename.Substring(remove[i].Length);
                            isContinue = true;
                            break;
                        }
                    }
                }

                var mtlFile = filename;
                // Relative names are joined to the reader's Path. Rooted names, or any name when
                // Path is empty, are used as given.
                if (!string.IsNullOrEmpty(objPath) && !System.IO.Path.IsPathRooted(filename))
                {
                    mtlFile = objPath + ResourceStrings.fiz(1484065055) + mtlFile;
                }

                bool fileExists;
                // first attempt: use given file, which might be in the same directory as obj file
                fileExists = tryGetMaterialStream(mtlFile);
                // The retry keeps only the file-name part of the reference and joins it to the OBJ
                // path.
                if (!fileExists)
                {
                    // second attempt: ignore path and try to find mtl file in obj file directory
                    mtlFile = objPath + ResourceStrings.fiz(1484065055) + System.IO.Path.GetFileName(filename);
                    fileExists = tryGetMaterialStream(mtlFile);
                }

                // Returns at the first matching line, so later library references are never looked
                // at.
                return fileExists;
            }

            // No library reference was found in the whole file.
            return false;
        }

        private void DoOBJWork(TextReader file, BackgroundWorker worker, DoWorkEventArgs e)
        {
            // Used as the total in the first progress report, so that report shows 0 percent.
            const int updateInterval = 100;

            var result = false;
            string totalLine;

            UpdateWorkerStatus(0, updateInterval, ReadingText, worker, e);
            // Rewinds again, because getStreams may have read part or all of the file.
            Stream.Position = 0;
            ((StreamReader)file).DiscardBufferedData();
            var entities = new List<Entity>();
            var groups = new List<ObjectGroup>();
            var faceCount = 0;
            // A default group receives any faces that come before the first group or object
            // header.
            var group = new ObjectGroup();
            group.Nature = _plain ? entityNatureType.Polygon : entityNatureType.RichPolygon;
            // The default state records no block counts until a nameless header adds some.
            var state = new ObjectState(ResourceStrings.fiz(1484016064));
            group.State = state;
            group.EdgeStyle = _edgeStyle;
            groups.Add(group);
            var vertices = new List<Point3D>();
            var normals = new List<Vector3D>();
            var textureCoords = new List<PointF>();
            var vertexCount = 0;
            var normalCount = 0;
            var textureCoordCount = 0;
            // Once any normal is found that is not unit length, it and every later normal are
            // normalized; earlier unit normals stay as read. Example: (0,0,2) becomes (0,0,1), and
            // a zero vector that cannot be normalized becomes AxisX.
            var areNormalsValid = false;

            // Count entities
            while ((totalLine = file.ReadLine()) != null)
            {
                var words = totalLine.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
                if (words.Length == 0)
                    continue;

                var s = words[0];

                // The keyword tests compare whole tokens, unlike the prefix test in getStreams.
                if (s == ResourceStrings.fiz(1484072645))
                {
                    // vertex
                    ++vertexCount;
                    double px = Utility.DoubleParse(words[1]);
                    double py = Utility.DoubleParse(words[2]);
                    double pz = Utility.DoubleParse(words[3]);
                    // Seven tokens mean a vertex with a colour. Each 0..1 component is scaled by
                    // 255 and rounded by Convert.ToInt32, so 0.5 gives 127.5, which rounds to 128.
                    if (words.Length == 7)
                    {
                        int red = Convert.ToInt32(Utility.DoubleParse(words[4]) * 255);
                        int green = Convert.ToInt32(Utility.DoubleParse(words[5]) * 255);
                        int blue = Convert.ToInt32(Utility.DoubleParse(words[6]) * 255);
                        vertices.Add(new PointRGB(px, py, pz, Color.FromArgb(red, green, blue)));
                        continue;
                    }
                    vertices.Add(new Point3D(px, py, pz));
                }
                else if (s == ResourceStrings.fiz(1484016112))
                {
                    // texture coordinate
                    ++textureCoordCount;
                    // Counted even in plain mode so that relative indices still line up, but not
                    // stored.
                    if (_plain)
                        continue;
                    PointF pt = default(PointF);
                    // A malformed coordinate is kept as (0,0) so the positions of later
                    // coordinates do not shift.
                    try
                    {
                        pt = new PointF((float)Utility.DoubleParse(words[1]), (float)Utility.DoubleParse(words[2]));
                    }
                    catch (Exception)
                    { }
                    textureCoords.Add(pt);
                }
                else if (s == ResourceStrings.fiz(1484016123))
                {
                    // vertex normal
                    ++normalCount;
                    var normal = new Vector3D(Utility.DoubleParse(words[1]), Utility.DoubleParse(words[2]), Utility.DoubleParse(words[3]));
                    if (areNormalsValid || !normal.IsUnit)
                    {
                        if (!normal.Normalize())
                            normal = Vector3D.AxisX;
                        areNormalsValid = true;
                    }
                    normals.Add(normal);
                }
                else if (s == ResourceStrings.fiz(1484072661) || s == ResourceStrings.fiz(1484117915))
                {
                    // group or object
                    if (words.Length > 1)
                    {
                        // A header naming a group that already exists adds another block of counts
                        // to that group instead of creating a new group. Both header keywords are
                        // handled alike.
                        var found = false;
                        foreach (var item in groups)
                        {
                            var itemState = (ObjectState)item.State;
                            if (itemState.Name == words[1])
                            {
                                found = true;
                                itemState.AddVertexCount(vertexCount);
                                itemState.AddNormalCount(normalCount);
                                itemState.AddTextureCoordCount(textureCoordCount);
                                break;
                            }
                        }
                        if (found)
                            continue;
                        group = new ObjectGroup();
                        group.Nature = _plain ? entityNatureType.Polygon : entityNatureType.RichPolygon;
                        state = new ObjectState(words[1]);
                        state.AddVertexCount(vertexCount);
                        state.AddNormalCount(normalCount);
                        state.AddTextureCoordCount(textureCoordCount);
                        group.State = state;
                        group.EdgeStyle = _edgeStyle;
                        groups.Add(group);
                        continue;
                    }
                    // A header with no name adds a block to the current state.
                    state.AddVertexCount(vertexCount);
                    state.AddNormalCount(normalCount);
                    state.AddTextureCoordCount(textureCoordCount);
                }
                else if (s == ResourceStrings.fiz(1484071096))
                {
                    // face
                    if (state.FaceCount == 0)
                    {
                        // Only the first token of the group's first face is examined. "7" gives
                        // kind 0, "7//" kind 1, "7/3" or "7/3/" kind 2, and "7/3/4" or "7//4" kind
                        // 4; the last case also sets HasTextureIndices.
                        var triangleWords = words[1].Split('/');
                        var isTextureEmpty = triangleWords.Length > 1 ? string.IsNullOrEmpty(triangleWords[1]) : false;
                        var isNormalEmpty = triangleWords.Length > 2 ? string.IsNullOrEmpty(triangleWords[2]) : false;
                        switch (triangleWords.Length)
                        {
                            case 1:
                                state.FaceKind = 0;
                                break;
                            case 2:
                                state.FaceKind = 2;
                                state.HasTextureIndices = true;
                                break;
                            case 3:
                                if (isTextureEmpty && isNormalEmpty)
                                    state.FaceKind = 1;
                                else if (isNormalEmpty)
                                {
                                    state.FaceKind = 2;
                                    state.HasTextureIndices = true;
                                }
                                else
                                {
                                    state.FaceKind = 4;
                                    state.HasTextureIndices = true;
                                    state.HasNormalIndices = true;
                                }
                                break;
                            default:
                                // A token with more than three slash-separated parts aborts the
                                // whole read through ReadSync's catch.
                                throw new VelsadexException(ResourceStrings.fiz(1484016106));
                        }
                    }
                    // The total over all groups later sizes the first face set and serves as the
                    // progress total.
                    state.FaceCount++;
                    faceCount++;
                }
                else if (s == ResourceStrings.fiz(1484016098))
                {
                    // line
                    if (words.Length == 3)
                    {
                        // Only positive 1-based indices are handled here, and they must refer to
                        // vertices already read, since the list holds only earlier vertices.
                        var prevIdx = int.Parse(words[1]) - 1;
                        var idx = int.Parse(words[2]) - 1;
                        entities.Add(new Line((Point3D)vertices[prevIdx].Clone(), (Point3D)vertices[idx].Clone()));
                    }
                    else
                    {
                        throw new VelsadexException(ResourceStrings.fiz(1484016106));
                    }
                }
            }

            // Second pass. It receives the state left over from the first pass, and entities are
            // built only if readFaces was not cancelled.
            if (readFaces(file, state, groups, vertices, normals, textureCoords, faceCount, worker, e))
            {
                for (var i = 0; i < groups.Count; i++)
                {
                    var item = groups[i];
                    entities.AddRange(item.ToEntities(null, vertices, normals, textureCoords, _edgeStyle, _plain));
                    // On cancellation the loop stops, but Entities is still set to what was
                    // converted so far and Result becomes true.
                    if (!UpdateWorkerStatus(i, groups.Count, LoadingEntitiesText, worker, e))
                        break;
                }
                Entities = entities.ToArray();
                result = true;
            }

            // Forces a final 100 percent report whether or not the read succeeded.
            UpdateProgress(100, 100, LoadingEntitiesText, worker, true);
            Result = result;
        }

        /// <summary/>
        public void FillMaterials(ViewportLayout viewportLayout)
        {
            // Add loaded material to the specified ViewportLayout
            foreach (var item in Materials)
            {
                // Unlike fillViewportLayoutMaterial, this runs even when Entities is null and uses
                // Add, which cannot overwrite a name.
                if (!viewportLayout.Materials.ContainsKey(item.Key))
                    viewportLayout.Materials.Add(item.Key, item.Value);
            }
        }

        private bool readFaces(TextReader file, ObjectState state, List<ObjectGroup> groups, List<Point3D> vertices, List<Vector3D> normals, List<PointF> textureCoords, int faceCount, BackgroundWorker worker, DoWorkEventArgs e)
        {
            // Rewinds for the second pass over the same reader.
            Stream.Position = 0;
            // Receives faces that appear before any header or material line. Its capacity is the
            // total face count.
            var faceGroup = new FaceGroup(null, faceCount);
            var readCount = 0;
            var coloredMaterial = string.Empty;
            // Starts on the default group, which DoOBJWork always puts first.
            var group = groups[0];
            var activeMaterial = string.Empty;

            if (groups.Count > 0)
            {
                string totalLine;
                while ((totalLine = file.ReadLine()) != null)
                {
                    var words = totalLine.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
                    if (words.Length == 0)
                        continue;

                    var s = words[0];

                    // A header closes the current face set into the current group. A named header
                    // then selects that group, advances its block so relative indices use the
                    // counts recorded for this occurrence, and opens a set that keeps the active
                    // material.
                    if (s == ResourceStrings.fiz(1484072661) || s == ResourceStrings.fiz(1484117915))
                    {
                        // group or object
                        group.AddFaceGroup(faceGroup);
                        faceGroup = null;
                        if (words.Length > 1)
                        {
                            foreach (var item in groups)
                            {
                                state = (ObjectState)item.State;
                                if (state.Name == words[1])
                                {
                                    state.NextBlock();
                                    group = item;
                                    coloredMaterial = string.Empty;
                                    faceGroup = new FaceGroup(activeMaterial, state.FaceCount);
                                    break;
                                }
                            }
                            continue;
                        }
                        // A nameless header stays on the current group, advances its block and
                        // opens a new set.
                        state.NextBlock();
                        coloredMaterial = string.Empty;
                        faceGroup = new FaceGroup(activeMaterial, state.FaceCount);
                    }
                    else if (s == ResourceStrings.fiz(1484071096))
                    {
                        // face, possibly continued on the following lines
                        var faceLine = totalLine;
                        // A backslash continues the face on the next line. The last character is
                        // dropped, the next line is appended after a separator string, and the
                        // loop repeats while a backslash remains.
                        while (faceLine.IndexOf('\\') > -1)
                        {
                            faceLine = faceLine.Substring(0, faceLine.Length - 1);
                            faceLine = faceLine + ResourceStrings.fiz(1484077285) + file.ReadLine();
                        }

                        if (_plain)
                            getTriangles(faceLine, vertices, faceGroup, true, state);
                        else
                        {
                            // The material's diffuse colour is copied once per face set.
                            // coloredMaterial remembers which material has already coloured the
                            // current set, and headers clear it so a new set gets coloured too.
                            if (!string.IsNullOrEmpty(activeMaterial) && activeMaterial != coloredMaterial)
                            {
                                Material mat;
                                _materials.TryGetValue(activeMaterial, out mat);
                                if (mat != null && faceGroup != null)
                                    faceGroup.Color = mat.Diffuse;     // Set face set color
                                coloredMaterial = activeMaterial;
                            }

                            // Smooth mode, chosen when the set's NatureType is Smooth or the file
                            // had no texture coordinates, builds SmoothTriangles without texture
                            // indices.
                            var smooth = faceGroup.NatureType == Mesh.natureType.Smooth || textureCoords.Count == 0;
                            getTriangles(faceLine, vertices, faceGroup, smooth, state);
                        }

                        // Reports progress after every face. A false return means cancellation and
                        // makes DoOBJWork skip building entities.
                        if (!UpdateWorkerStatus(++readCount, faceCount, LoadingText, worker, e))
                            return false;
                    }
                    else if (s == ResourceStrings.fiz(1484016055))
                    {
                        // material usage
                        if (!_plain)
                        {
                            // A material-usage line closes the current face set so that each set
                            // holds one material.
                            group.AddFaceGroup(faceGroup);
                            if (_hasMaterial)
                            {
                                // With a preset material, the name on the line is ignored and the
                                // first dictionary key is used.
                                activeMaterial = _materials.First().Key;
                            }
                            else if (words.Length > 1)
                            {
                                // An unknown name gets a default Material and an errorLog entry,
                                // so later lookups and FillMaterials still find it.
                                if (!_materials.TryGetValue(words[1], out var mat))
                                {
                                    _materials.Add(words[1], new Material());
                                    errorLog.AppendLine(ResourceStrings.fiz(1484016058) + words[1] + ResourceStrings.fiz(1484015711));
                                }

                                activeMaterial = words[1];
                            }

                            // Sized with the current group's face count from the first pass.
                            faceGroup = new FaceGroup(activeMaterial, state.FaceCount);
                            faceGroup.MaterialName = activeMaterial;
                        }
                    }
                }

                // Closes the last open face set after end of file.
                group.AddFaceGroup(faceGroup);
            }

            return true;
        }

        /// <summary/>
        private void getTriangles(string totalLine, IList<Point3D> vertices, FaceGroup faceGroup, bool isSmooth, ObjectState state)
        {
            // Every face in a group is parsed with the format fixed by the group's first face.
            var type = state.FaceKind;
            // TrimStart removes every leading 'f' character before the tokens are split on spaces.
            var words = totalLine.TrimStart('f').Trim().Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
            var vertexIndices = new List<int>(3);
            var vertexNormalIndices = new List<int>(3);
            var vertexTextureCoordIndices = new List<int>(3);

            // Normal and texture lists get one entry per token. checkVertexIndex may skip a
            // repeated vertex, so vertexIndices can end up shorter than the other two lists.
            for (var i = 0; i < words.Length; i++)
            {
                switch (type)
                {
                    case 0:
                    case 1:
                        checkVertexIndex(state, words[i], vertexIndices);
                        vertexTextureCoordIndices.Add(-1);
                        vertexNormalIndices.Add(-1);
                        break;
                    case 2:
                        {
                            var wordSplit = words[i].Split('/');
                            checkVertexIndex(state, wordSplit[0], vertexIndices);
                            if (!isSmooth)
                                checkTextureCoordIndex(state, wordSplit[1], vertexTextureCoordIndices);
                            else
                                vertexTextureCoordIndices.Add(-1);
                            vertexNormalIndices.Add(-1);
                        }
                        break;
                    case 3:
                        {
                            var wordSplit = words[i].Split('/');
                            checkVertexIndex(state, wordSplit[0], vertexIndices);
                            vertexTextureCoordIndices.Add(-1);
                            checkNormalIndex(state, wordSplit[2], vertexNormalIndices);
                        }
                        break;
                    case 4:
                        {
                            var wordSplit = words[i].Split('/');
                            checkVertexIndex(state, wordSplit[0], vertexIndices);
                            if (!isSmooth)
                            {
                                if (wordSplit.Length > 1)
                                {
                                    if (wordSplit[1] == string.Empty)
                                        checkTextureCoordIndex(state, ResourceStrings.fiz(1484015689), vertexTextureCoordIndices);
                                    else
                                        checkTextureCoordIndex(state, wordSplit[1], vertexTextureCoordIndices);
                                }
                                else
                                    vertexTextureCoordIndices.Add(0);
                            }
                            else
                            {
                                vertexTextureCoordIndices.Add(-1);
                            }
                            if (wordSplit.Length > 2)
                                checkNormalIndex(state, wordSplit[2], vertexNormalIndices);
                            else
                            {
                                state.HasMissingNormals = true;
                                vertexNormalIndices.Add(-1);
                            }
                        }
                        break;
                    default:
                        continue;
                }
            }

            // A face with fewer than three distinct vertices adds no triangle.
            if (vertexIndices.Count < 3)
                return;

            // The switch is on the token count, not on the count of distinct vertices.
            switch (words.Length)
            {
                case 0:
                case 1:
                case 2:
                    return;
                case 3:
                    {
                        var iT = createTriangle(vertexIndices[0], vertexIndices[1], vertexIndices[2], vertexNormalIndices[0], vertexNormalIndices[1], vertexNormalIndices[2], vertexTextureCoordIndices[0], vertexTextureCoordIndices[1], vertexTextureCoordIndices[2], isSmooth, faceGroup);
                        faceGroup.Triangles.Add(iT);
                        break;
                    }
                case 4:
                    {
                        // A quad is split along the 0-2 diagonal into (0,1,2) and (0,2,3).
                        var iT = createTriangle(vertexIndices[0], vertexIndices[1], vertexIndices[2], vertexNormalIndices[0], vertexNormalIndices[1], vertexNormalIndices[2], vertexTextureCoordIndices[0], vertexTextureCoordIndices[1], vertexTextureCoordIndices[2], isSmooth, faceGroup);
                        faceGroup.Triangles.Add(iT);

                        // A quad that repeats a vertex keeps only its first triangle.
                        if (vertexIndices.Count < 4) return;

                        iT = createTriangle(vertexIndices[0], vertexIndices[2], vertexIndices[3], vertexNormalIndices[0], vertexNormalIndices[2], vertexNormalIndices[3], vertexTextureCoordIndices[0], vertexTextureCoordIndices[2], vertexTextureCoordIndices[3], isSmooth, faceGroup);
                        faceGroup.Triangles.Add(iT);
                        break;
                    }
                default:
                    {
                        // Faces with five or more tokens are tessellated as general polygons.
                        var vertexPoints = new Point3D[vertexIndices.Count];
                        for (var i = 0; i < vertexIndices.Count; i++)
                            vertexPoints[i] = vertices[vertexIndices[i]];

                        // The OBJ file might contain concave polygons, so they are re-projected onto the XY plane before tessellation
                        Plane refPlane = Plane.XY, fittedPlane = Utility.FitPlane(vertexPoints);
                        var transf = new Transformation();
                        transf.Rotation(fittedPlane.Origin, fittedPlane.AxisX, fittedPlane.AxisY, fittedPlane.AxisZ, refPlane.Origin, refPlane.AxisX, refPlane.AxisY, refPlane.AxisZ);
                        // The polygon is closed by repeating its first point as the last one.
                        var reprojectedPolygon = new Point2D[vertexPoints.Length + 1]; // Duplicate first point at the end
                        for (var i = 0; i < vertexPoints.Length; i++)
                        {
                            var reprojectedVertexPoint = transf * vertexPoints[i];
                            reprojectedPolygon[i] = new Point2D(reprojectedVertexPoint.X, reprojectedVertexPoint.Y);
                        }
                        reprojectedPolygon[reprojectedPolygon.Length - 1] = (Point2D)reprojectedPolygon[0].Clone();
                        // Clockwise outlines are reversed before tessellation, and the orientation
                        // is restored in the block below.
                        var isReversed = Utility.IsOrientedClockwise(reprojectedPolygon);
                        if (isReversed)
                            Utility.ReverseArray(reprojectedPolygon);
                        try
                        {
                            // indexesMap maps positions in the simplified polygon back to the
                            // earlier ones. The remapped lists skip its last entry and append the
                            // first, so they end closed like the polygon.
                            reprojectedPolygon = Utility.RemoveDuplicates(reprojectedPolygon, out IList<int> indexesMap);
                            if (reprojectedPolygon.Length < 3) break; // Polygon has been simplified to a line

                            var remappedVertexIndices = new List<int>(indexesMap.Count);
                            var remappedVertexNormalIndices = new List<int>(indexesMap.Count);
                            var remappedVertexTextureCoordIndices = new List<int>(indexesMap.Count);
                            for (var i = 0; i < indexesMap.Count - 1; i++)
                            {
                                var value = indexesMap[i];
                                remappedVertexIndices.Add(vertexIndices[value]);
                                remappedVertexNormalIndices.Add(vertexNormalIndices[value]);
                                remappedVertexTextureCoordIndices.Add(vertexTextureCoordIndices[value]);
                            }
                            remappedVertexIndices.Add(vertexIndices[indexesMap[0]]);
                            remappedVertexNormalIndices.Add(vertexNormalIndices[indexesMap[0]]);
                            remappedVertexTextureCoordIndices.Add(vertexTextureCoordIndices[indexesMap[0]]);

                            var simplifiedPolyList = new List<Point2D>(reprojectedPolygon);
                            reprojectedPolygon = simplifiedPolyList.ToArray();

                            // Tessellates the 2D outline. The triangle indices refer to positions
                            // in reprojectedPolygon.
                            UtilityEx.Triangulate(reprojectedPolygon, null, false, out Point2D[] tessVertices, out IndexTriangle[] tessTriangles);

                            // If the tessellation added points, its indices would no longer match
                            // OBJ vertices, so the face is dropped.
                            if (tessVertices.Length > reprojectedPolygon.Length)
                                break; // Tessellation failed

                            // The index lists are reversed and V1 and V2 of every triangle are
                            // swapped, so the winding matches the file's original vertex order.
                            if (isReversed)
                            {
                                // Restore orientation
                                remappedVertexIndices.Reverse();
                                remappedVertexNormalIndices.Reverse();
                                remappedVertexTextureCoordIndices.Reverse();
                                for (var i = 0; i < tessTriangles.Length; i++)
                                {
                                    var iTri = (IndexLine)tessTriangles[i];
                                    var tmp = iTri.V1;
                                    iTri.V1 = iTri.V2;
                                    iTri.V2 = tmp;
                                }
                            }

                            for (var i = 0; i < tessTriangles.Length; i++)
                            {
                                var indexV1 = ((IndexLine)tessTriangles[i]).V1;
                                var indexV2 = ((IndexLine)tessTriangles[i]).V2;
                                var indexV3 = tessTriangles[i].V3;
                                // Each tessellated triangle's positions are translated back to OBJ
                                // vertex, normal and texture indices.
                                var iT = createTriangle(remappedVertexIndices[indexV1], remappedVertexIndices[indexV2], remappedVertexIndices[indexV3], remappedVertexNormalIndices[indexV1], remappedVertexNormalIndices[indexV2], remappedVertexNormalIndices[indexV3], remappedVertexTextureCoordIndices[indexV1], remappedVertexTextureCoordIndices[indexV2], remappedVertexTextureCoordIndices[indexV3], isSmooth, faceGroup);
                                faceGroup.Triangles.Add(iT);
                            }
                        }
                        catch (Exception)
                        { }
                        // An exception during tessellation is swallowed, and that face simply adds
                        // no triangles.
                        break;
                    }
            }
        }

        #endregion

        #region Other Methods

        /// <summary>
        /// A positive 1-based index becomes zero-based. A negative one counts back from the texture
        /// coordinates recorded for the current block. Example: with 12 recorded, -1 gives 11 and 3
        /// gives 2.
        /// </summary>
        private static void checkTextureCoordIndex(ObjectState state, string word, List<int> indexes)
        {
            var index = int.Parse(word);
            if (index < 0)
                index = state.GetTextureCoordCount() + index;
            else
                --index;
            indexes.Add(index);
        }

        /// <summary>
        /// Same rule, resolved against the normal count recorded for the current block.
        /// </summary>
        private static void checkNormalIndex(ObjectState state, string word, List<int> indexes)
        {
            var index = int.Parse(word);
            if (index < 0)
                index = state.GetNormalCount() + index;
            else
                --index;
            indexes.Add(index);
        }

        /// <summary>
        /// Resolved like the others, but a vertex repeated within the same face is added once. "1 2
        /// 2 3" gives [0,1,2].
        /// </summary>
        private static void checkVertexIndex(ObjectState state, string word, List<int> indexes)
        {
            var index = int.Parse(word);
            if (index < 0)
                index = state.GetVertexCount() + index;
            else
                --index;
            if (!indexes.Contains(index))
                indexes.Add(index);
        }

        /// <summary>
        /// Records the indices in the face set's index sets, including -1 placeholders for missing
        /// normals. Texture indices are recorded only for non-smooth triangles, which become
        /// RichSmoothTriangles and are returned as their SmoothTriangle base type.
        /// </summary>
        private SmoothTriangle createTriangle(int vertexIndex1, int vertexIndex2, int vertexIndex3, int normalIndex1, int normalIndex2, int normalIndex3, int textureCoordIndex1, int textureCoordIndex2, int textureCoordIndex3, bool smooth, FaceGroup faceGroup)
        {
            faceGroup.VertexIndices.Add(vertexIndex1);
            faceGroup.VertexIndices.Add(vertexIndex2);
            faceGroup.VertexIndices.Add(vertexIndex3);
            faceGroup.NormalIndices.Add(normalIndex1);
            faceGroup.NormalIndices.Add(normalIndex2);
            faceGroup.NormalIndices.Add(normalIndex3);

            SmoothTriangle smoothTriangle;
            if (smooth)
            {
                smoothTriangle = new SmoothTriangle(vertexIndex1, vertexIndex2, vertexIndex3, normalIndex1, normalIndex2, normalIndex3);
            }
            else
            {
                smoothTriangle = new RichSmoothTriangle(vertexIndex1, vertexIndex2, vertexIndex3, normalIndex1, normalIndex2, normalIndex3, textureCoordIndex1, textureCoordIndex2, textureCoordIndex3);
                faceGroup.TextureIndices.Add(textureCoordIndex1);
                faceGroup.TextureIndices.Add(textureCoordIndex2);
                faceGroup.TextureIndices.Add(textureCoordIndex3);
            }
            return smoothTriangle;
        }

        private bool tryGetMaterialStream(string filePath)
        {
            // A stream supplied by the caller wins over the path. The path is then used only to
            // locate texture images.
            if (_matStream == null)
            {
                if (!File.Exists(filePath))
                    return false;
                _matStream = File.Open(filePath, FileMode.Open, FileAccess.Read);
            }

            // Reads whatever _matStream currently holds.
            readMaterialFile(filePath);

            return true;
        }

        private void readMaterialFile(string filePath)
        {
            Material mat = null;
            string currentMaterial = null;

            string line;

            // Not disposed here; CloseStream closes _matStream.
            TextReader file = new StreamReader(_matStream);
            while ((line = file.ReadLine()) != null)
            {
                // Only leading tabs are removed; spaces are handled by the split.
                line = line.TrimStart('\t');

                var tokens = line.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
                if (tokens.Length == 0)
                    continue;

                // Each command updates mat, the material most recently started. The branch that
                // sets Shininess ignores its argument and always stores 0.25.
                var command = tokens[0];

                // A previously started material is stored only if its name is new, so the first
                // definition of a name, or a preset material, is never replaced.
                if (command == ResourceStrings.fiz(1484015728))
                {
                    // Assign the last material to the dictionary
                    if (currentMaterial != null && !_materials.ContainsKey(currentMaterial))
                        _materials.Add(currentMaterial, mat);

                    // Set material name
                    currentMaterial = tokens[1];
                    // Create a new material and set it as active
                    mat = new Material();
                }
                else if (command == ResourceStrings.fiz(1484015719))
                {
                    // shine
                    mat.Shininess = 0.25f;
                }
                else if (command == ResourceStrings.fiz(1484015726))
                {
                    // Diffuse Color, keeping a previously set alpha
                    var alpha = 255;
                    // Keeps an alpha set by an earlier opacity line. Example: opacity 0.5 stores
                    // alpha 127, and a later diffuse "1 0 0" yields red with alpha 127.
                    if (mat != null)
                    {
                        if (mat.Diffuse.A != 255)
                            alpha = mat.Diffuse.A;
                    }

                    // ParseColor adds alpha 1.0 for three components.
                    mat.Diffuse = Utility.FloatArrayToColor(ParseColor(tokens));
                    if (alpha != 255)
                        mat.Diffuse = Color.FromArgb(alpha, mat.Diffuse);
                }
                else if (command == ResourceStrings.fiz(1484015633))
                {
                    // Specular Color
                    mat.Specular = Utility.FloatArrayToColor(ParseColor(tokens));
                }
                else if (command == ResourceStrings.fiz(1484015640))
                {
                    // Ambient Color
                    mat.Ambient = Utility.FloatArrayToColor(ParseColor(tokens));
                }
                else if (command == ResourceStrings.fiz(1484092805))
                {
                    // Opacity/Transparency
                    var opacity = (float)Utility.DoubleParse(tokens[1]);
                    // The opacity is scaled by 255 and truncated by the byte cast, so 0.5 gives
                    // 127. RGB is unchanged.
                    mat.Diffuse = Color.FromArgb((byte)(opacity * 255), mat.Diffuse);
                }
                else if (command == ResourceStrings.fiz(1484015619) || command == ResourceStrings.fiz(1484015670))
                {
                    // Texture Image Color
                    mat.TextureImage = getRelativeImages(tokens, filePath);
                }
                else if (command == ResourceStrings.fiz(1484015653))
                {
                    // Alpha Map
                    mat.AlphaMapImage = getRelativeImages(tokens, filePath);
                }
                else if (command == ResourceStrings.fiz(1484015657) || command == ResourceStrings.fiz(1484015826))
                {
                    // Reflection Texture Map
                    Image texture = getRelativeImages(tokens, filePath);
                    // The reflection strength of 0.5 is set only when an image was found.
                    if (texture != null)
                    {
                        mat.EnvironmentMappingImage = texture;
                        mat.Environment = 0.5f;
                    }
                }
            }

            // Assign the last material to the dictionary
            if (currentMaterial != null && !_materials.ContainsKey(currentMaterial))
                _materials.Add(currentMaterial, mat);
        }

        private Image getRelativeImages(string[] pieces, string basePath)
        {
            // The tokens after the command are joined back together with a separator string, so
            // file names containing spaces survive the split.
            if (pieces.Length > 1)
            {
                string fullPath;
                var subPath = pieces[1];
                var i = 2;
                while (i < pieces.Length)
                    subPath = subPath + ResourceStrings.fiz(1484077285) + pieces[i++];

                if (_texturesStreams != null)
                {
                    // The provided dictionary takes precedence over the sibling directory.
                    var tmp = pieces[pieces.Length - 1].Split(new[] { ResourceStrings.fiz(1484065055), ResourceStrings.fiz(1484089654) }, StringSplitOptions.RemoveEmptyEntries);
                    // When a texture dictionary is supplied, the lookup key is the last part of
                    // the final token after splitting on the separator strings, which leaves only
                    // the file name.
                    if (tmp.Length != 0)
                        subPath = tmp[tmp.Length - 1].Trim();

                    // A name missing from the dictionary falls through to the file-system lookups
                    // below.
                    if (_texturesStreams.ContainsKey(subPath))
                        return new Bitmap(_texturesStreams[subPath]);
                }

                // Image paths resolve relative to the material file's directory. When a dictionary
                // was supplied, subPath has already been cut down to the file name.
                var imagePath = System.IO.Path.GetDirectoryName(basePath);
                fullPath = !string.IsNullOrEmpty(imagePath)
                    ? imagePath + ResourceStrings.fiz(1484065055) + subPath
                    : subPath;

                if (File.Exists(fullPath))
                    return new Bitmap(fullPath);

                // or maybe it's in sibling directory
                var dirFromFullPath = System.IO.Path.GetDirectoryName(fullPath);
                var filenameFromFullpath = System.IO.Path.GetFileName(fullPath);
                // A second candidate path joins the same directory and file name with a different
                // string.
                fullPath = dirFromFullPath + ResourceStrings.fiz(1484015811) + filenameFromFullpath;
                if (File.Exists(fullPath))
                    return new Bitmap(fullPath);
            }
            // Returned when the command has no argument or no image is found, and callers store
            // that null as it is.
            return null;
        }

        internal float[] ParseColor(string[] pieces)
        {
            // Four tokens mean the command plus RGB, and alpha defaults to 1.0; otherwise the
            // fifth token is alpha. Example: "x 1 0.5 0" gives [1, 0.5, 0, 1].
            if (pieces.Length == 4)
            {
                return new[] { (float)Utility.DoubleParse(pieces[1]), (float)Utility.DoubleParse(pieces[2]), (float)Utility.DoubleParse(pieces[3]), 1.0f };
            }

            return new[] { (float)Utility.DoubleParse(pieces[1]), (float)Utility.DoubleParse(pieces[2]), (float)Utility.DoubleParse(pieces[3]), (float)Utility.DoubleParse(pieces[4]) };
        }

        #endregion
    }
}

#pragma warning restore 1591
