/*
 * Converts drawing-database entities into Velsadex entities. Angular dimensions become AngularDim
 * objects, four-corner Solid entities become a triangulated Mesh or a Line, and entities read as a
 * boundary representation become NURBS surfaces, grouped under a new block when there are several.
 * Each creator builds the geometry first and then calls ApplyEntityAttributes, which wraps the
 * source entity in EntityAttributes and copies layer, line weight, colour, linetype and extended
 * data through ApplyCommonProperties. Dimension prefix, text and suffix pass through
 * ApplyDimensionTextOverrides, which strips inline formatting with ParseTextFormatting and
 * replaces %% control codes with SanitizeText. State shared across calls lives in ReadEntityData
 * (testLayer, importedBlocks, importedLinetypes) and in the errorLog field.
 */
using System;
using System.Text;

using System.Collections.Generic;
using devDept.Graphics;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using Teigha.DatabaseServices;
using Teigha.Geometry;
using Teigha.BoundaryRepresentation;
using System.Linq;
using devDept.Velsadex.Translators;

using Ent = devDept.Velsadex.Entities;
using Entity = devDept.Velsadex.Entities.Entity;
using Line = devDept.Velsadex.Entities.Line;
using Mesh = devDept.Velsadex.Entities.Mesh;
using Dimension = devDept.Velsadex.Entities.Dimension;
using Plane = devDept.Geometry.Plane;
using Solid = Teigha.DatabaseServices.Solid;
using Brep = Teigha.BoundaryRepresentation.Brep;
using Face = Teigha.BoundaryRepresentation.Face;


namespace devDept.Velsadex.Translators
{
    /// <summary>
    /// Translator for reading files.
    /// </summary>
    public partial class ReadAutodesk : ReadFileAsyncWithBlocksAndLayers
    {
        #region Methods

        #region Autodesk Methods

        #region Get Entity

        /// <summary>
        /// Builds an AngularDim from a three-point angular dimension: its centre, the two
        /// extension-line points and the text position, on the plane of the dimension's own
        /// coordinate system.
        /// </summary>
        Entity CreateAngularDimension(Teigha.DatabaseServices.Entity e, ReadEntityData data)
        {
            // Precondition: e is a Point3AngularDimension, since the members below are read from
            // the cast result directly.
            Point3AngularDimension at3D = e as Point3AngularDimension;

            Entity ret;
            // When TryExplodeDimension reports success, its output entity is returned in place of
            // a native AngularDim, and this method applies no attributes.
            if (TryExplodeDimension(data, out ret, at3D)) return ret;

            var center = new Point3D(at3D.CenterPoint.ToArray());
            var z1 = new Point3D(at3D.XLine1Point.ToArray());
            var z2 = new Point3D(at3D.XLine2Point.ToArray());
            // Must run before TextPosition is read on the next line, so the text point reflects
            // the default placement rather than the stored value.
            RecomputeDefaultTextPosition(at3D);
            var text = new Point3D(at3D.TextPosition.ToArray());
            // The AngularDim plane takes its origin, X axis and Y axis from this coordinate
            // system. The text height comes from Dimtxt.
            var cs = at3D.GetPlane().GetCoordinateSystem();

            var ang3d = new AngularDim(new Plane(new Point3D(cs.Origin.ToArray()), new Vector3D(cs.Xaxis.ToArray()), new Vector3D(cs.Yaxis.ToArray())), center, z1, z2, text, at3D.Dimtxt);

            // Only the linear scale factor Dimlfac is copied from the style, and the style object
            // is disposed when the using block ends.
            using (var dimStyle = DimensionStyler.GetDimStyle(ang3d, at3D))
                ((Dimension)ang3d).LinearScale = dimStyle.Dimlfac;

            // Empty prefix, text or suffix strings leave the dimension's matching property
            // untouched.
            ApplyDimensionTextOverrides(ang3d, at3D.Prefix, at3D.DimensionText, at3D.Suffix);
            ApplyEntityAttributes(ang3d, at3D, data);
            return ang3d;
        }

        /// <summary>
        /// Builds an AngularDim from a two-line angular dimension; the text position is recomputed
        /// before it is read so the Velsadex text lands where the default placement would put it.
        /// </summary>
        Entity CreateLineAngularDimension(Teigha.DatabaseServices.Entity e, ReadEntityData data)
        {
            LineAngularDimension2 at2D = e as LineAngularDimension2;

            Entity ret;
            if (TryExplodeDimension(data, out ret, at2D)) return ret;

            var arc = new Point3D(at2D.ArcPoint.ToArray());
            var x1st = new Point3D(at2D.XLine1Start.ToArray());
            var x1end = new Point3D(at2D.XLine1End.ToArray());
            var x2st = new Point3D(at2D.XLine2Start.ToArray());
            var x2end = new Point3D(at2D.XLine2End.ToArray());
            RecomputeDefaultTextPosition(at2D);
            var text = new Point3D(at2D.TextPosition.ToArray());
            var cs = at2D.GetPlane().GetCoordinateSystem();
            var pl = new Plane(new Point3D(cs.Origin.ToArray()), new Vector3D(cs.Xaxis.ToArray()), new Vector3D(cs.Yaxis.ToArray()));
            // Each extension line is rebuilt from its start and end points and passed to
            // AngularDim together with the arc point.
            var line1 = new Line(x1st, x1end);
            var line2 = new Line(x2st, x2end);
            var ang2d = new AngularDim(pl, line1, line2, arc, text, at2D.Dimtxt);

            using (var dimStyle = DimensionStyler.GetDimStyle(ang2d, at2D))
                ((Dimension)ang2d).LinearScale = dimStyle.Dimlfac;

            ApplyDimensionTextOverrides(ang2d, at2D.Prefix, at2D.DimensionText, at2D.Suffix);
            ApplyEntityAttributes(ang2d, at2D, data);
            return ang2d;
        }

        /// <summary>
        /// Converts a four-corner Solid into a Mesh of two triangles, or into a Line when its
        /// corners reduce to two distinct points. GetPointAt returns the corners in the Solid's
        /// storage order. The default triangles (0,1,3) and (0,3,2) below treat 0-1-3-2 as the
        /// outline.
        /// </summary>
        Entity CreateSolidMesh(Teigha.DatabaseServices.Entity e, ReadEntityData data, StringBuilder log)
        {
            // Precondition: e is a Solid, since its corners and normal are read from the cast
            // result directly.
            Solid solid = e as Solid;

            var ret = new Mesh();
            // Every Solid yields four corners here, even when some of them coincide.
            ret.Vertices = new Point3D[4];
            for (short i = 0; i < 4; i++)
                ret.Vertices[i] = new Point3D(solid.GetPointAt(i).ToArray());

            Point3D[] DuplPts;
            // DuplPts receives the distinct corners, not the repeated ones. It is only filled when
            // at least one corner repeats.
            if (RemoveDuplicatePoints(ret.Vertices, out DuplPts))
            {
                // Only exactly two distinct corners become a Line. With three distinct corners, or
                // one, the code continues with all four original vertices, so coincident corners
                // may give degenerate triangles.
                if (DuplPts.Length == 2)
                {
                    // The message goes to the errorLog field, not to the log parameter, and
                    // carries the entity handle.
                    errorLog.AppendLine(String.Format(ResourceStrings.GetString(417743973), GetEntityHandle(e)));
                    var line = new Line(DuplPts[0], DuplPts[1]);
                    ApplyEntityAttributes(line, solid, data);
                    return line;
                }
            }

            /********   Validity check for planar 4-pts   *********/
            var pl0 = new Plane(ret.Vertices[0], new Vector3D(solid.Normal.X, solid.Normal.Y, solid.Normal.Z));
            var vertCount = ret.Vertices.Length;
            var pts = ret.Vertices; // these are valid points in all cases

            bool planar = true;
            // pl0 passes through the first corner with the Solid's stored normal. When that normal
            // is not along world Z, Align3D moves the corners from pl0 into the XY plane so the 2D
            // segment and triangle tests see the true shape. The flag planar only records this
            // choice; it is not a geometric check.
            if (!Vector3D.AreParallel(pl0.AxisZ, Vector3D.AxisZ))
            {
                planar = false;
                var L2W = new Align3D(pl0, Plane.XY);
                pts = new Point3D[vertCount];
                for (int i = 0; i < vertCount; i++)
                    pts[i] = L2W * ret.Vertices[i];
            }

            // In the storage order, 0-2 and 1-3 are normally opposite outline edges, so a crossing
            // means a bow tie. Example: corners (0,0),(1,0),(1,1),(0,1) cross at (0.5,0.5). That
            // point is added as vertex 4, giving triangles (0,1,4) and (2,3,4).
            var ln1 = new Segment2D(pts[0], pts[2]);
            var ln2 = new Segment2D(pts[1], pts[3]);
            if (Segment2D.Intersection(ln1, ln2, out Point2D ptx))
            {
                // This fallback value is kept if mapping the crossing back to 3D throws, because
                // the exception is swallowed.
                var ptxz = new Point3D(ln2.P0.X, ln2.P0.Y, 0);
                // In the Z-aligned case the crossing takes the first corner's Z. Otherwise
                // pl0.PointAt maps the 2D point from pl0's frame back to world coordinates.
                try { ptxz = planar ? new Point3D(ptx.X, ptx.Y, ret.Vertices[0].Z) : pl0.PointAt(ptx); } catch (Exception) { }
                ret.Vertices = new Point3D[] { ret.Vertices[0], ret.Vertices[1], ret.Vertices[2], ret.Vertices[3], ptxz };
                ret.Triangles = new IndexTriangle[] { new IndexTriangle(0, 1, 4), new IndexTriangle(2, 3, 4) };
            }
            else
            {
                // Second bow-tie shape: when edges 0-1 and 2-3 cross, the mesh becomes triangles
                // (0,2,4) and (1,3,4) around the crossing.
                var ln11 = new Segment2D(pts[0], pts[1]);
                var ln22 = new Segment2D(pts[2], pts[3]);
                if (Segment2D.Intersection(ln11, ln22, out Point2D ptx2))
                {
                    // Same mapping as the first bow-tie case, but without the fallback.
                    var ptxz = planar ? new Point3D(ptx2.X, ptx2.Y, ret.Vertices[0].Z) : pl0.PointAt(ptx2);
                    ret.Vertices = new Point3D[] { ret.Vertices[0], ret.Vertices[1], ret.Vertices[2], ret.Vertices[3], ptxz };
                    ret.Triangles = new IndexTriangle[] { new IndexTriangle(0, 2, 4), new IndexTriangle(1, 3, 4) };
                }
                else
                {
                    // Set when any corner, including the triangles' own corners, lies inside
                    // either default triangle as judged by Utility.PointInTriangle. This switches
                    // the split to the other diagonal, triangles (1,3,2) and (0,1,2).
                    bool ptsInPlsantage = false;
                    foreach (var testPt in pts)
                        if (Utility.PointInTriangle(testPt.X, testPt.Y, pts[0].X, pts[0].Y, pts[1].X, pts[1].Y, pts[3].X, pts[3].Y) ||
                            Utility.PointInTriangle(testPt.X, testPt.Y, pts[0].X, pts[0].Y, pts[3].X, pts[3].Y, pts[2].X, pts[2].Y))
                        { ptsInPlsantage = true;  break; }

                    // Default split along the 0-3 diagonal. For corners (0,0),(1,0),(0,1),(1,1) it
                    // gives triangles (0,0),(1,0),(1,1) and (0,0),(1,1),(0,1).
                    if (!ptsInPlsantage)
                    { ret.Triangles = new IndexTriangle[] { new IndexTriangle(0, 1, 3), new IndexTriangle(0, 3, 2) }; }
                    else
                    { ret.Triangles = new IndexTriangle[] { new IndexTriangle(1, 3, 2), new IndexTriangle(0, 1, 2) }; }
                }
            }

            ApplyEntityAttributes(ret, solid, data);

            return ret;
        }

        /// <summary>
        /// Converts every face of the entity's boundary representation into NURBS surfaces. It
        /// returns a single surface directly, several surfaces as a reference to a new block, and
        /// null when no face converts.
        /// </summary>
        Entity ConvertBrepToEntity(Teigha.DatabaseServices.Entity e, ReadEntityData data)
        {
            // The name is chosen against data.importedBlocks so the new block cannot replace an
            // existing one. It is only registered when more than one surface results.
            var blockName = UtilityEx.GetUnusedBlockName(ResourceStrings.GetString(417744231), data.importedBlocks);
            BlockEx block = new BlockEx();

            bool hasTransformation;
            devDept.Geometry.Transformation transf;
            // The Brep is disposed at the end of the using block, after all faces have been read.
            using (var brep = ExtractBrep(e, out hasTransformation, out transf))
            {
                foreach (var complex in brep.Complexes)
                {
                    foreach (var shell in complex.Shells)
                    {
                        foreach (Face face in shell.Faces)
                        {
                            List<ICurve> loops = new List<ICurve>();
                            // Collects the face's boundary loops as curves. Problems are written
                            // to errorLog with the entity handle.
                            ExtractFaceCurves(face, loops, Simplify, errorLog, GetEntityHandle(e));

                            // When the first loop is not closed, all loops are discarded and the
                            // face is converted from its surface with no loops. Reading loops[0]
                            // needs at least one loop from ExtractFaceCurves.
                            if (!loops[0].IsClosed) loops = new List<ICurve>();
                            var surfNurb = face.GetSurfaceAsNurb();
                            Ent.Surface[] surf = ConvertNurbsSurface(surfNurb, loops);

                            if (surf != null)
                            {
                                foreach (var s in surf)
                                {
                                    // Surfaces are moved by the Brep placement matrix, when one is
                                    // present.
                                    if (hasTransformation)
                                        s.TransformBy(transf);
                                }

                                block.Entities.AddRange(surf);
                            }
                        }
                    }
                }

                // For several surfaces, the block is registered and a reference at the origin with
                // unit scale and zero rotation is returned, so the block content keeps its
                // placement.
                if (block.Entities.Count > 1)
                {
                    data.importedBlocks.Add(blockName, block);

                    var blRef = new Ent.BlockReference(0, 0, 0, blockName, 1, 1, 1, 0);
                    ApplyEntityAttributes(blRef, e, data);
                    return blRef;
                }
                else if (block.Entities.Count == 1)
                {
                    // A single surface is returned directly, and the unregistered block and its
                    // name are dropped.
                    ApplyEntityAttributes(block.Entities[0], e, data);
                    return block.Entities[0];
                }
            }

            // Reached when no face produced a surface.
            return null;
        }

        /// <summary>
        /// Opens a Brep on the entity and copies its placement matrix, if any, into an Velsadex
        /// Transformation. The caller owns the returned Brep and must dispose it.
        /// </summary>
        static Brep ExtractBrep(Teigha.DatabaseServices.Entity e, out bool hasTransformation, out devDept.Geometry.Transformation transf)
        {

            Teigha.BoundaryRepresentation.Brep brep = new Teigha.BoundaryRepresentation.Brep(e);
            transf = null;
            Teigha.Geometry.Matrix3d m;
            hasTransformation = brep.HasTransformation(out m);
            if (hasTransformation)
            {
                transf = new devDept.Geometry.Transformation();
                // Element (row, col) maps to the same (row, col), so the matrix is copied without
                // transposing.
                for (int col = 0; col < 4; col++)
                    for (int row = 0; row < 4; row++)
                        transf[row, col] = m.get_ElementAt(row, col);
            }

            return brep;
        }

        #endregion

        #region Read Entity

        /// <summary>
        /// Wraps the source entity in EntityAttributes and forwards to ApplyCommonProperties. Every
        /// creator here calls it after the geometry is complete.
        /// </summary>
        internal void ApplyEntityAttributes(Ent::IEntity e, Teigha.DatabaseServices.Entity acadEnt, ReadEntityData data)
        {
            var attributes = new EntityAttributes(acadEnt);
            ApplyCommonProperties(e, attributes, data);
        }

        /// <summary>
        /// Copies visibility, layer, line weight, colour, line type and extended data from the
        /// drawing entity onto the Velsadex entity.
        /// </summary>
        internal void ApplyCommonProperties(Ent::IEntity e, EntityAttributes attributes, ReadEntityData data)
        {
            e.Visible = attributes.IsVisible();
            // The shared testLayer is renamed to serve as a lookup key for IndexOf. This relies on
            // Layers matching by name, and it is not thread-safe across readers that share data.
            data.testLayer.Name = attributes.GetLayer();

            // A layer name not found in Layers gives a negative index, which falls back to index
            // 0.
            e.LayerIndex = Layers.IndexOf(data.testLayer);
            if (e.LayerIndex < 0) e.LayerIndex = 0;

            #region Lineweight
            // For ByLayer the layer's weight is copied, but LineWeightMethod is left as it was.
            if (attributes.GetLineWeight() == LineWeight.ByLayer)
                e.LineWeight = Layers[e.LayerIndex].LineWeight;
            else
            {
                e.LineWeightMethod = colorMethodType.byEntity;
                // Any other value is converted by WriteAutodesk.GetNotDefaultEnumValue and marked
                // as set on the entity.
                e.LineWeight = WriteAutodesk.GetNotDefaultEnumValue(attributes.GetLineWeight());
            }
            #endregion

            #region Color
            if (attributes.GetColor().IsByBlock) e.ColorMethod = colorMethodType.byParent;
            else if (attributes.GetColor().IsByLayer) e.ColorMethod = colorMethodType.byLayer;
            else
            {
                e.ColorMethod = colorMethodType.byEntity;

                var c = attributes.GetColor();
                // The three-argument FromArgb sets alpha to 255, so the colour is always opaque.
                e.Color = System.Drawing.Color.FromArgb(c.Red, c.Green, c.Blue);
            }
            #endregion

            #region Linetype
            // Keyword checks are case-insensitive, but the lookup in importedLinetypes uses the
            // name as stored. An unknown name leaves LineTypeMethod and LineTypeName unchanged.
            string ltU = attributes.GetLinetype().ToUpper();
            if (ltU == "BYLAYER") e.LineTypeMethod = colorMethodType.byLayer;
            else if (ltU == "BYBLOCK") e.LineTypeMethod = colorMethodType.byParent;
            else if (ltU == "CONTINUOUS")
            {
                e.LineTypeMethod = colorMethodType.byEntity;
                // CONTINUOUS is stored as a by-entity setting with no pattern name.
                e.LineTypeName = null;
            }
            else if (data.importedLinetypes.ContainsKey(attributes.GetLinetype()))
            {
                e.LineTypeMethod = colorMethodType.byEntity;
                e.LineTypeName = attributes.GetLinetype();
            }

            // The scale is copied in every case, even when the linetype is inherited.
            e.LineTypeScale = (float)attributes.GetLinetypeScale();
            #endregion

            if (attributes.GetXData() != null)
            {
                // Only the values returned for the empty application name are read. Each one
                // becomes a pair of its type code and value, in order.
                var val = attributes.GetXDataForApplication(string.Empty);
                var xData = new List<KeyValuePair<short, object>>();
                e.XData = xData;

                foreach (var i in val)
                    xData.Add(new KeyValuePair<short, object>(i.TypeCode, i.Value));

                // An empty result is stored as null rather than as an empty list.
                if (xData.Count == 0)
                    e.XData = null;
            }
        }

        /// <summary>
        /// Keeps the first occurrence of each point, compared with Point3D ==, and reports whether
        /// anything was removed. Example: [A, B, A, B] gives [A, B] and true, while four distinct
        /// points give false and a null filteredPoints. thePoints must hold at least one element.
        /// </summary>
        bool RemoveDuplicatePoints(Point3D[] thePoints, out Point3D[] filteredPoints)
        {
            filteredPoints = null;

            var list = new List<Point3D>(2) { thePoints[0] };
            for (int i = 1; i < thePoints.Length; i++)
            {
                // Counts matches against the points kept so far; only a count of zero matters.
                int pointExist = 0;
                for (int j = 0; j < list.Count; j++)
                {
                    if (thePoints[i] == list[j])
                        pointExist++;
                }

                if (pointExist == 0)
                    list.Add(thePoints[i]);
            }

            if (list.Count == thePoints.Length)
                return false;
            else
            {
                filteredPoints = list.ToArray();
                return true;
            }
        }

        #endregion

        #region Dimension Read overrides

        /// <summary>
        /// Applies prefix, override text and suffix. The strings must not be null, since their
        /// Length is read.
        /// </summary>
        internal static void ApplyDimensionTextOverrides(Dimension dim, string prefix, string dimtext, string suffix)
        {
            if (prefix.Length > 0)
                dim.TextPrefix = SanitizeText(prefix);

            if (dimtext.Length > 0)
            {
                List<string> allLines;
                double[] lineWeights;

                // ParseTextFormatting adds exactly one string, so allLines[0] is the whole text
                // with its formatting codes removed.
                ParseTextFormatting(dimtext, out allLines, out lineWeights);
                if (allLines != null && allLines.Count > 0)
                    dimtext = allLines[0];
                // Only a positive first width is used, since -1 marks a paragraph with no width
                // code. Example: "\W0.8;ABC" sets WidthFactor to 0.8 and TextOverride to "ABC".
                if (lineWeights != null && lineWeights.Length > 0 && lineWeights[0] > 0)
                    dim.WidthFactor = lineWeights[0];
                dim.TextOverride = SanitizeText(dimtext);
            }
            if (suffix.Length > 0)
                dim.TextSuffix = SanitizeText(suffix);
        }

        /// <summary>
        /// Replaces %% control codes. c, p and d in either case, and %%%, become resource strings,
        /// while u, o, l and U are removed. Then only the first remaining %% is checked for a
        /// three-digit code.
        /// </summary>
        internal static string SanitizeText(string addText)
        {
            if (addText.Contains("%%c")) addText = addText.Replace("%%c", ResourceStrings.GetString(417744345));
            if (addText.Contains("%%C")) addText = addText.Replace("%%C", ResourceStrings.GetString(417744345));
            if (addText.Contains("%%p")) addText = addText.Replace("%%p", ResourceStrings.GetString(417744381));
            if (addText.Contains("%%P")) addText = addText.Replace("%%P", ResourceStrings.GetString(417744381));
            if (addText.Contains("%%d")) addText = addText.Replace("%%d", ResourceStrings.GetString(417744145));
            if (addText.Contains("%%D")) addText = addText.Replace("%%D", ResourceStrings.GetString(417744145));
            if (addText.Contains("%%%")) addText = addText.Replace("%%%", ResourceStrings.GetString(417744181));

            if (addText.Contains("%%u")) addText = addText.Replace("%%u", string.Empty);
            if (addText.Contains("%%o")) addText = addText.Replace("%%o", string.Empty);
            if (addText.Contains("%%l")) addText = addText.Replace("%%l", string.Empty);

            if (addText.Contains("%%U")) addText = addText.Replace("%%U", string.Empty);
            int inx = addText.IndexOf("%%");
            // Needs at least three characters after the %% pair. Example: "A%%131B" finds %% at 1,
            // reads "131" and replaces every "%%131" with a resource string. Numbers other than
            // 131 and 223 are left as they are.
            if (inx != -1 && addText.Length > inx + 4)
            {
                string result = addText.Substring(inx + 2, 3);
                int res;
                if (int.TryParse(result, out res))
                {
                    switch (res)
                    {
                        case 131:
                            addText = addText.Replace("%%" + result, ResourceStrings.GetString(417744206));
                            break;
                        case 223:
                            addText = addText.Replace("%%" + result, ResourceStrings.GetString(417744246));
                            break;
                    }
                }
            }

            return addText;
        }

        /// <summary>
        /// Strips inline formatting codes from text and collects one width value per paragraph.
        /// Braces are dropped but their content is kept. \F, \H, \W, \T, \C, \S, \Q, \A and \p drop
        /// everything up to the next ';'. \L, \l, \O and \o drop just their two characters. \P
        /// stays in the text as written and counts a paragraph.
        /// </summary>
        internal static void ParseTextFormatting(string items, out List<string> resultString, out double[] weights)
        {
            resultString = new List<string>();
            var ss = string.Empty;
            int i;
            // True while skipping the body of a code that ends at ';'.
            var deco = false;
            // Counts paragraphs since the last \W, starting at 1 for the text before any code.
            var paraCnt = 1;
            var wVals = new List<double>();
            var first = true;
            for (i = 0; i < items.Length; i++)
            {
                var item = items[i];
                switch (item)
                {
                    case '{':
                    case '}':
                        continue;
                    case '\\':
                        {
                            if (i < items.Length - 1)
                            {
                                switch (items[i + 1])
                                {
                                    case 'F':
                                    case 'f':
                                        deco = true;
                                        break;
                                    case 'H':
                                        deco = true;
                                        break;
                                    case 'W':
                                        {
                                            deco = true;
                                            var next = i + 2;
                                            if (next < items.Length)
                                            {
                                                // The value runs up to the next ';'. A trailing 'x'
                                                // is dropped and values above 10 are capped at 10.
                                                // Example: "\W1.5x;" stores 1.5.
                                                var newVal = items.Substring(next, items.IndexOf(';', next) - next);

                                                // Before a new width is stored, the paragraphs since
                                                // the previous \W, less the one this code applies
                                                // to, are filled with the previous width. Example:
                                                // "\W2;A\PB\PC\W3;D" gives [2, 2, 3]. The two \P
                                                // codes raise paraCnt to 2, so the second \W adds
                                                // one copy of 2 and then 3.
                                                if (!first)
                                                {
                                                    paraCnt--;
                                                    AppendRepeatedLast(wVals, paraCnt);
                                                }
                                                paraCnt = 0;
                                                first = false;
                                                if (newVal[newVal.Length - 1] == 'x')
                                                    newVal = newVal.Substring(0, newVal.Length - 1);
                                                var dVal = Utility.DoubleParse(newVal);
                                                //Fonts may contain larger numbers which must be scaled to fit TextObject.WidthFactor
                                                wVals.Add(dVal > 10 ? 10 : dVal);
                                            }
                                        }
                                        break;
                                    case 'T':
                                        deco = true;
                                        break;
                                    case 'C':
                                        deco = true;
                                        break;
                                    case 'S':
                                        deco = true;
                                        break;
                                    case 'Q':
                                        deco = true;
                                        break;
                                    case 'A':
                                        deco = true;
                                        break;
                                    case 'L':
                                    case 'l':
                                        i++;
                                        continue;
                                    case 'O':
                                    case 'o':
                                        i++;
                                        continue;
                                    case 'P':
                                        // deco stays false, so the backslash and the P are both
                                        // appended as ordinary characters.
                                        first = false;
                                        paraCnt++;
                                        break;
                                    case 'p':
                                        {
                                            // After an escaped backslash, this backslash is
                                            // skipped and the following p is kept as text.
                                            if (i != 0 && items[i - 1] == '\\')
                                                continue;

                                            // Otherwise the index moves to just before the next
                                            // ';', and that ';' ends the skip because deco is set.
                                            var wordLen = items.IndexOf(';', i) - (i + 1);
                                            i = i + wordLen;
                                            deco = true;
                                            continue;
                                        }
                                }
                            }
                        }
                        break;
                    case ';':
                        if (deco)
                        {
                            deco = false;
                            continue;
                        }
                        break;

                }

                if (!deco)
                {
                    // A '~' becomes a resource string, after trailing backslashes are trimmed from
                    // the text built so far.
                    if (items[i] == '~')
                        ss = ss.TrimEnd(new[] { '\\' }) + ResourceStrings.GetString(417744255);
                    else
                        ss = ss + items[i];
                }
            }

            // Pads the last paragraphs. Without any \W code the list holds -1 once per paragraph,
            // so "A\PB" gives [-1, -1].
            AppendRepeatedLast(wVals, paraCnt);
            resultString.Add(ss);

            if (wVals.Count > 0)
                weights = wVals.ToArray();
            else
                weights = null;
        }

        /// <summary>
        /// Returns true when checkStr appears at index. The remaining length must exceed checkStr's
        /// length, so a match ending exactly at the end of items returns false. Example: "abc" at
        /// index 1 with "bc" gives false.
        /// </summary>
        static bool StartsWithAt(int index, string items, string checkStr)
        {
            if (items.Length - index <= checkStr.Length)
                return false;

            for (int j = 0; j < checkStr.Length; j++)
            {
                if (items[index + j] != checkStr[j])
                    return false;
            }

            return true;
        }

        /// <summary>
        /// Adds paraCnt copies of the last width, or of -1 when no width exists yet. A zero or
        /// negative count adds nothing.
        /// </summary>
        static void AppendRepeatedLast(List<double> wVals, int paraCnt)
        {
            if (paraCnt > 0)
            {
                var valToStore = -1d;
                if (wVals.Count > 0)
                    valToStore = wVals.Last();

                for (var i2 = 0; i2 < paraCnt; i2++)
                    wVals.Add(valToStore);
            }

        }

        #endregion

        #region HVIL/support Functions

        /// <summary>
        /// Rotates referencePlane about its own Z axis by the XY angle of the vector from a to o,
        /// normalised into 0 to 2π. Angles strictly between 3π/4 and 7π/4 get an extra half turn.
        /// Example: a to o pointing along -Y gives -π/2, normalised to 3π/2, so the plane turns by
        /// 5π/2, the same as π/2.
        /// </summary>
        static void RotatePlaneToward(Plane referencePlane, Point3D a, Point3D o, Point3D b)
        {
            var rotAngle = Vector3D.Subtract(o, a).AngleInXY;

            if (rotAngle < 0)
            {
                // Adds whole turns until the angle is no longer negative.
                rotAngle += Math.Ceiling(-rotAngle / (2 * Math.PI)) * 2 * Math.PI;
            }
            if (rotAngle > 2 * Math.PI)
            {
                rotAngle -= Math.Floor(rotAngle / (2 * Math.PI)) * 2 * Math.PI;
            }

            if (rotAngle > 3 * Math.PI / 4 && rotAngle < 7 * Math.PI / 4)
            {
                referencePlane.Rotate(rotAngle + Math.PI, referencePlane.AxisZ, referencePlane.Origin);
            }
            else if (rotAngle != 0)
                referencePlane.Rotate(rotAngle, referencePlane.AxisZ, referencePlane.Origin);
        }

        /// <summary>
        /// Derives a normal and an X direction from the given vector with Transformation.AutocadOCS
        /// and builds a plane at the world origin from them.
        /// </summary>
        internal static Plane PlaneFromNormal(double[] cntr)
        {
            Vector3D normal, xAx;
            devDept.Geometry.Transformation.AutocadOCS(new Vector3D(cntr), out normal, out xAx);

            return new Plane(Point3D.Origin, normal, xAx);
        }
        #endregion
        #endregion

        #endregion
    }
}
