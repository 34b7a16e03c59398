/*
 * Converts the blocks and entities of a Teigha drawing database into Velsadex entities and blocks,
 * and reads the drawing's current view. ReadBlockTable walks the block table, sets aside the
 * records it treats as model space and layouts, renames clashing block names, and passes every
 * other record to ReadBlock. ReadBlock fills a BlockEx either from the record's own entities or,
 * for an external reference, by reloading and reading the referenced drawing and merging its
 * blocks, text styles and line patterns into the shared ReadEntityData. ReadEntity turns one
 * Teigha entity into zero or more entities by testing its type. Progress goes through
 * UpdateWorkerStatus; when it reports false, cancelledFlag is set and the loops return early, and
 * conversion failures are written to errorLog instead of being thrown.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using devDept.Graphics;
using Teigha.DatabaseServices;
using Teigha.Geometry;
using System.Drawing;
using System.IO;
using System.ComponentModel;
using devDept.Velsadex;

namespace devDept.Velsadex.Translators
{
    public partial class ReadAutodesk : ReadFileAsyncWithBlocksAndLayers
    {
        /// <summary>
        /// The folders searched for an unresolved xref's file; the getter hands back the live
        /// list, not a copy.
        /// </summary>
        public List<string> SearchFolders
        {
            get { return searchFolders; }
        }

        private void LoadCurrentView(Teigha.DatabaseServices.Database database)
        {
            // With no current viewport record, savedView is left exactly as it was.
            if (database.CurrentViewportTableRecordId == ObjectId.Null)
                return;

            using (ViewportTableRecord viewport = (ViewportTableRecord)database.CurrentViewportTableRecordId.GetObject(OpenMode.ForRead, false, true))
            {
                savedView.ViewDirection = new Vector3D(viewport.ViewDirection.ToArray());
                // The direction is normalized before AutocadOCS so the derived axes are computed
                // from a unit vector.
                savedView.ViewDirection.Normalize();

                Vector3D xAxis, yAxis;
                Transformation.AutocadOCS(savedView.ViewDirection, out xAxis, out yAxis);

                Point3D target = new Point3D(viewport.Target.ToArray());
                // The viewport's CenterPoint is a 2D offset in the view plane, so it is mapped
                // back to 3D through the OCS x and y axes and added to Target. For example,
                // CenterPoint (10, 5) moves the target 10 units along xAxis and 5 along yAxis.
                savedView.Target = target + viewport.CenterPoint.X * xAxis + viewport.CenterPoint.Y * yAxis;
                savedView.UpDirection = new Vector3D(((Point2D)yAxis).ToArray());
                savedView.Projection = viewport.PerspectiveEnabled ? projectionType.Perspective : projectionType.Orthographic;
                savedView.ViewSize = new SizeF((float)viewport.Width, (float)viewport.Height);
            }
        }

        /// <summary>
        /// Builds a named TextStyleEx from a text style record; the Bold and Italic font flags are
        /// OR-ed onto Regular, so both flags give Bold | Italic.
        /// </summary>
        private TextStyleEx CreateTextStyle(TextStyleTableRecord record, string name)
        {
            System.Drawing.FontStyle style = System.Drawing.FontStyle.Regular;

            if (record.Font.Bold)
                style |= System.Drawing.FontStyle.Bold;

            if (record.Font.Italic)
                style |= System.Drawing.FontStyle.Italic;

            // The record's FileName is passed only when the typeface is null or empty; otherwise
            // that argument is null and the typeface is used.
            TextStyleEx textStyle = new TextStyleEx(record.Font.TypeFace, style, record.XScale, string.IsNullOrEmpty(record.Font.TypeFace) ? record.FileName : null);
            textStyle.SetName(name);
            return textStyle;
        }

        /// <summary>
        /// Reads every block record into data.importedBlocks, storing the model space id through
        /// the ref parameter and collecting layout ids, unless SkipLayouts is set. It returns as
        /// soon as cancelledFlag is set or the progress update reports cancellation.
        /// </summary>
        private void ReadBlockTable(Teigha.DatabaseServices.Database database, BlockTable blockTable, ref ObjectId modelSpaceId, List<ObjectId> layoutIds, ReadEntityData data, Dictionary<string, string> unresolvedXrefs, BackgroundWorker worker, DoWorkEventArgs e)
        {
            int count = 0;

            // Records are counted only for the top-level drawing; inside an external reference
            // (non-empty xrefPrefix) total stays 0, so the count == total break below never fires
            // and the loop runs to the end of the table.
            if (string.IsNullOrEmpty(data.xrefPrefix))
            {
                foreach (ObjectId id in blockTable)
                    count++;
            }

            int total = count;
            count = 0;

            foreach (ObjectId id in blockTable)
            {
                using (BlockTableRecord record = (BlockTableRecord)id.GetObject(OpenMode.ForRead, false, true))
                {
                    count++;

                    string name = StripAnonymousPrefix(record.Name);

                    // The model space record is not read as a block; its id is only handed back so
                    // the caller can read it separately.
                    if (name.ToUpper() == ResourceStrings.GetString(417745247))
                    {
                        modelSpaceId = id;
                        continue;
                    }

                    if (!SkipLayouts && name.ToUpper().StartsWith(ResourceStrings.GetString(417745225)))
                    {
                        layoutIds.Add(id);
                        continue;
                    }

                    string fullName = data.xrefPrefix + name;
                    string blockName = name;

                    // A name already imported is either skipped, when an earlier pass has already
                    // renamed it, or given an unused name. The unused name is built from fullName,
                    // and Substring removes the first xrefPrefix.Length characters so ReadBlock
                    // can prepend the prefix again. For example, a 4-character prefix and a
                    // 10-character unused name leave the last 6 characters as blockName.
                    if (data.importedBlocks.ContainsKey(fullName))
                    {
                        if (data.duplicatedBlockNamesConversionTable.ContainsKey(fullName))
                            continue;

                        blockName = UtilityEx.GetUnusedBlockName<BlockEx>(fullName, data.importedBlocks).Substring(data.xrefPrefix.Length);
                        // The conversion table maps the clashing prefixed name to the new
                        // unprefixed one and is passed into nested ReadEntities calls, so blocks
                        // from a referenced drawing share it.
                        data.duplicatedBlockNamesConversionTable.Add(fullName, blockName);
                    }

                    ReadBlock(database, record, blockName, data, unresolvedXrefs, worker, e);

                    if (cancelledFlag)
                        return;

                    if (!UpdateWorkerStatus(count, total, LoadingBlocksText, worker, e))
                    {
                        cancelledFlag = true;
                        return;
                    }

                    // Once the last counted record is done the loop stops without asking the
                    // enumerator for more.
                    if (count == total)
                        break;
                }
            }

            // Reports 100% at the end, including when the loop finished without a break.
            UpdateWorkerStatus(total, total, LoadingBlocksText, worker, e);
        }

        /// <summary>
        /// When the name starts with the resource-string marker, exactly one character is dropped
        /// from the front, whatever that marker's length. Other names are returned unchanged.
        /// </summary>
        internal static string StripAnonymousPrefix(string name)
        {
            if (name.StartsWith(ResourceStrings.GetString(417745275)))
                return name.Substring(1, name.Length - 1);

            return name;
        }

        /// <summary>
        /// Reads the entities of one block record into the caller's list and widens the min/max
        /// bounds with each entity's extents. Rays and Xlines are left out of the bounds, and
        /// progress is reported for each entity.
        /// </summary>
        private void ReadBlockEntities(BlockTableRecord record, List<devDept.Velsadex.Entities.Entity> entities, Point3D min, Point3D max, ReadEntityData data, BackgroundWorker worker, DoWorkEventArgs e)
        {
            int count = 0;

            if (string.IsNullOrEmpty(data.xrefPrefix))
            {
                foreach (ObjectId id in record)
                    count++;
            }

            int total = count;
            count = 0;

            foreach (ObjectId id in record)
            {
                using (Teigha.DatabaseServices.Entity acadEnt = (Teigha.DatabaseServices.Entity)id.GetObject(OpenMode.ForWrite, false, true))
                {
                    // Entities on layers outside LayersToLoad are skipped before the count is
                    // incremented, so they do not advance the progress bar; a null LayersToLoad
                    // loads every layer.
                    if (LayersToLoad != null && !LayersToLoad.Contains(acadEnt.Layer))
                        continue;

                    try
                    {
                        if (!(acadEnt is Teigha.DatabaseServices.Ray) && !(acadEnt is Teigha.DatabaseServices.Xline))
                        {
                            Extents3d extents = acadEnt.GeometricExtents;
                            devDept.Geometry.Utility.UpdateMinMaxSlow(new Point3D(extents.MinPoint.ToArray()), min, max);
                            devDept.Geometry.Utility.UpdateMinMaxQuick(new Point3D(extents.MaxPoint.ToArray()), min, max);
                        }
                    }
                    catch (Teigha.Runtime.Exception ex)
                    {
                        // Two specific Teigha error messages from the extents lookup skip the
                        // entity entirely, without converting it and without a progress update.
                        // Any other Teigha exception propagates to the caller.
                        if (ex.Message == ResourceStrings.GetString(417745251) || ex.Message == ResourceStrings.GetString(417744542))
                            continue;

                        throw;
                    }

                    // ReadEntity runs its own layer filter and catches its own exceptions, so a
                    // failure here is logged rather than stopping the loop.
                    IEnumerable<devDept.Velsadex.Entities.Entity> ents = ReadEntity(acadEnt, data);
                    if (ents != null)
                        entities.AddRange(ents);
                }

                if (!UpdateWorkerStatus(++count, total, LoadingEntitiesText, worker, e))
                {
                    cancelledFlag = true;
                    return;
                }
            }

            UpdateWorkerStatus(total, total, LoadingEntitiesText, worker, e);
        }

        /// <summary>
        /// Builds a BlockEx from one record and, if it qualifies, registers it in
        /// data.importedBlocks under xrefPrefix + name. The early returns (already loaded, xrefs
        /// skipped, cancelled) leave the block unregistered.
        /// </summary>
        private void ReadBlock(Teigha.DatabaseServices.Database database, BlockTableRecord record, string name, ReadEntityData data, Dictionary<string, string> unresolvedXrefs, BackgroundWorker worker, DoWorkEventArgs e)
        {
            string fullName = data.xrefPrefix + name;

            BlockEx block = new BlockEx(new Point3D(record.Origin.ToArray()));
            block.Description = record.Comments;
            block.Units = WriteAutodesk.ConvertUnits(record.Units);

            if (record.IsAnonymous)
                block.BlockSource = blockSourceType.Anonymous;

            // The Teigha xref status alone decides whether the block is exported as a plain block
            // or as an external reference.
            block.exportMode = record.XrefStatus == XrefStatus.NotAnXref ? WriteAutodesk.blockExportType.Block : WriteAutodesk.blockExportType.ExternalReference;

            if (block.ExportMode == WriteAutodesk.blockExportType.ExternalReference)
            {
                // Referenced files are deduplicated by file name only. A second reference whose
                // path has the same file name, even in a different folder, is not read again, and
                // when SkipExternalReferences is set no xref is read at all.
                if (loadedFileNames.Contains(System.IO.Path.GetFileName(record.PathName)) || SkipExternalReferences)
                    return;

                loadedFileNames.Add(System.IO.Path.GetFileName(record.PathName));

                ObjectIdCollection ids = new ObjectIdCollection();
                ids.Add(record.Id);
                // The xref is reloaded first from its stored path; only if that fails does the
                // search below try other folders.
                database.ReloadXrefs(ids);

                if (record.XrefStatus != XrefStatus.Resolved && SearchFolders != null)
                {
                    string fileName = System.IO.Path.GetFileName(record.PathName);
                    // The record was opened for read; writing its path needs it open for write.
                    record.UpgradeOpen();

                    // Each search folder is tried in order with the original file name, and the
                    // first one that resolves wins. If none resolves, PathName stays at the last
                    // folder tried, and that path is what goes into unresolvedXrefs below.
                    for (int i = 0; i < SearchFolders.Count; i++)
                    {
                        record.PathName = System.IO.Path.Combine(SearchFolders[i], fileName);
                        database.ReloadXrefs(ids);

                        if (record.XrefStatus == XrefStatus.Resolved)
                            break;
                    }
                }

                if (record.XrefStatus == XrefStatus.Resolved)
                {
                    // The referenced drawing is read recursively with ReadEntities. Every block
                    // name from it gets prefix, so nested references accumulate one prefix per
                    // level.
                    Teigha.DatabaseServices.Database xrefDatabase = record.GetXrefDatabase(true);
                    string prefix = fullName + ResourceStrings.GetString(417744564);

                    Dictionary<string, BlockEx> xrefBlocks;
                    Dictionary<string, TextStyle> xrefTextStyles;
                    Dictionary<string, LinePattern> xrefLinePatterns;
                    Point3D xrefMin, xrefMax;

                    IEnumerable<devDept.Velsadex.Entities.Entity> ents = ReadEntities(prefix, data.duplicatedBlockNamesConversionTable, xrefDatabase, unresolvedXrefs, out xrefBlocks, out xrefTextStyles, out xrefLinePatterns, out xrefMin, out xrefMax, worker, e);

                    if (cancelledFlag)
                        return;

                    block.Entities.AddRange(ents);
                    block.xrefPath = record.PathName;

                    // For a nested xref the block's xref name is the current prefix with its last
                    // character removed, which drops the trailing separator the caller appended.
                    if (!string.IsNullOrEmpty(data.xrefPrefix))
                        block.SetXRefName(data.xrefPrefix.Substring(0, data.xrefPrefix.Length - 1));

                    // Blocks from the referenced drawing are merged with first-wins semantics. A
                    // name already in importedBlocks keeps its existing block, and its xref name
                    // is not changed.
                    foreach (KeyValuePair<string, BlockEx> pair in xrefBlocks)
                    {
                        if (data.importedBlocks.ContainsKey(pair.Key))
                            continue;

                        data.importedBlocks.Add(pair.Key, pair.Value);

                        // A block with no xref name of its own belongs to this reference; one that
                        // already has a name came from a deeper reference, so this level's prefix
                        // is prepended to it.
                        if (string.IsNullOrEmpty(pair.Value.XRefName))
                            pair.Value.SetXRefName(fullName);
                        else
                            pair.Value.SetXRefName(prefix + pair.Value.XRefName);
                    }

                    CopyMissingEntries<TextStyle>(xrefTextStyles, data.importedTextStyles);
                    CopyMissingEntries<LinePattern>(xrefLinePatterns, data.importedLinetypes);
                }
                else if (!unresolvedXrefs.ContainsKey(fullName))
                {
                    unresolvedXrefs.Add(fullName, record.PathName);
                }
            }
            else
            {
                // currentBlock is swapped so ReadEntityById appends into this block. It is then
                // restored so the caller's current block is not left pointing at this one.
                Block previousBlock = data.currentBlock;
                data.currentBlock = block;

                foreach (ObjectId id in record)
                    ReadEntityById(id, data);

                data.currentBlock = previousBlock;
            }

            block.IsResolved = record.IsResolved;

            // Plain blocks are always registered; external references only when resolved. A null
            // or empty name or one already present is not added, so the first block under a name
            // stays.
            if (block.ExportMode == WriteAutodesk.blockExportType.Block || block.IsResolved)
            {
                if (!string.IsNullOrEmpty(fullName) && !data.importedBlocks.ContainsKey(fullName))
                    data.importedBlocks.Add(fullName, block);
            }
        }

        /// <summary>
        /// Converts one entity and appends the results to data.currentBlock, which must be set by
        /// the caller, as ReadBlock does.
        /// </summary>
        private void ReadEntityById(ObjectId id, ReadEntityData data)
        {
            using (Teigha.DatabaseServices.Entity acadEnt = (Teigha.DatabaseServices.Entity)id.GetObject(OpenMode.ForRead, false, true))
            {
                IEnumerable<devDept.Velsadex.Entities.Entity> ents = ReadEntity(acadEnt, data);
                if (ents != null)
                    data.currentBlock.Entities.AddRange(ents);
            }
        }

        /// <summary>
        /// The OLE frame becomes an XY-aligned plane whose origin is the lower-left corner of its
        /// position rectangle, sized by the frame's world-space width and height.
        /// </summary>
        private devDept.Velsadex.Entities.Entity ReadOle2Frame(Teigha.DatabaseServices.Entity acadEnt, ReadEntityData data)
        {
            var ole2Entity = acadEnt as Teigha.DatabaseServices.Ole2Frame;
            var rect = ole2Entity.Position3d;
            var p = devDept.Geometry.Plane.XY;
            p.Origin = new devDept.Geometry.Point3D(rect.LowerLeft.X,rect.LowerLeft.Y, rect.LowerLeft.Z);
            return new Ole2Frame(p, ole2Entity.WcsWidth, ole2Entity.WcsHeight);
        }

        private devDept.Velsadex.Entities.Entity ReadTable(Teigha.DatabaseServices.Entity acadEnt, ReadEntityData data)
        {
            Teigha.DatabaseServices.Table acadTable = (Teigha.DatabaseServices.Table)acadEnt;
            // The table is converted as the block reference it derives from, and that reference is
            // wrapped in a Table entity.
            return new devDept.Velsadex.Entities.Table((devDept.Velsadex.Entities.BlockReference)ConvertBlockReference(acadEnt, data));
        }

        /// <summary>
        /// The handle value is what ReadEntity and AddEntitiesWithData store in EntityData to link
        /// each result back to its source entity.
        /// </summary>
        private static long GetEntityHandle(Teigha.DatabaseServices.Entity acadEnt)
        {
            return acadEnt.Handle.Value;
        }

        /// <summary>
        /// Results come back through the ref parameters: a tapered extrusion fills ents with
        /// surfaces, and any other extrusion sets ent to a single mesh. ReadEntity reads whichever
        /// one is set.
        /// </summary>
        private void ReadExtrudedSurface(Teigha.DatabaseServices.Entity acadEnt, ReadEntityData data, ref List<devDept.Velsadex.Entities.Entity> ents, ref devDept.Velsadex.Entities.Entity ent)
        {
            Teigha.DatabaseServices.ExtrudedSurface s = (Teigha.DatabaseServices.ExtrudedSurface)acadEnt;

            // The sweep profile is converted with ReadEntity and its first result is used as a
            // curve. An empty result makes First throw, which ReadEntity's catch then logs.
            devDept.Velsadex.Entities.ICurve d = (devDept.Velsadex.Entities.ICurve)ReadEntity(s.SweepEntity, data).First();
            Vector3D v = new Vector3D(s.SweepVec.X, s.SweepVec.Y, s.SweepVec.Z);
            Point3D min = new Point3D(acadEnt.GeometricExtents.MinPoint.X, acadEnt.GeometricExtents.MinPoint.Y, acadEnt.GeometricExtents.MinPoint.Z);
            Point3D max = new Point3D(acadEnt.GeometricExtents.MaxPoint.X, acadEnt.GeometricExtents.MaxPoint.Y, acadEnt.GeometricExtents.MaxPoint.Z);
            // The chord tolerance is 0.1% of the bounding-box diagonal. For example, extents from
            // (0,0,0) to (3,4,0) give a diagonal of 5 and a tolerance of 0.005.
            double chordTol = new devDept.Geometry.Size3D(min, max).Diagonal * 0.001;

            // Only a strictly positive taper angle takes the surface path; zero and negative
            // angles produce a mesh.
            if (s.TaperAngle > 0)
            {
                ents = new List<devDept.Velsadex.Entities.Entity>(d.ExtrudeAsSurface(v, s.TaperAngle, chordTol));
            }
            else
            {
                ent = d.ExtrudeAsMesh(v, chordTol, devDept.Velsadex.Entities.Mesh.natureType.Smooth);
            }
        }

        #region MText

        /// <summary>
        /// Builds a MultilineText from the first parsed line, with inline formatting removed, while
        /// Contents keeps the raw, unparsed string. It returns null when the resulting text is
        /// blank, so ReadEntity adds nothing.
        /// </summary>
        private devDept.Velsadex.Entities.Entity ReadMultilineText(Teigha.DatabaseServices.Entity acadEnt, ReadEntityData data)
        {
            Teigha.DatabaseServices.MText acadText = (Teigha.DatabaseServices.MText)acadEnt;
            var s = acadText.Contents;

            double textHeight = acadText.TextHeight;
            double[] location = acadText.Location.ToArray();

            List<string> lines;
            double[] wf;
            ParseTextFormatting(s, out lines, out wf);
            lines[0] = RemoveInlineFormatting(lines[0]);

            double lineSpacing = acadText.LineSpaceDistance;
            devDept.Velsadex.Entities.Text.alignmentType alignment = WriteAutodesk.ConvertAttachment(acadText.Attachment);
            double rotation = acadText.Rotation;
            Point3D loc = new Point3D(location);

            // Bottom-to-top flow is shown as a further quarter turn, so a rotation of 0 becomes
            // π/2.
            if (acadText.FlowDirection == Teigha.DatabaseServices.FlowDirection.BottomToTop)
                rotation += Math.PI / 2;

            // The text plane is derived from the entity normal and then rotated about its Z axis
            // through the origin by the final rotation.
            devDept.Geometry.Plane p = PlaneFromNormal(acadText.Normal.ToArray());
            p.Rotate(rotation, Vector3D.AxisZ, Point3D.Origin);

            // One particular style name is mapped to an empty string; every other name is passed
            // through unchanged.
            string styleName = acadText.TextStyleName == ResourceStrings.GetString(417744411) ? string.Empty : acadText.TextStyleName;

            devDept.Velsadex.Entities.MultilineText res = new devDept.Velsadex.Entities.MultilineText(p, loc, SanitizeText(lines[0]), acadText.Width, textHeight, lineSpacing, alignment, styleName);
            res.Contents = acadText.Contents;

            if (wf != null)
                res.WidthFactors = wf;

            ApplyEntityAttributes(res, acadText, data);

            if (res.TextString.Trim().Length > 0)
                return res;

            return null;
        }

        #endregion

        /// <summary>
        /// Loads the raster file and places it as an unlit Picture. A file missing at both
        /// candidate paths returns null without logging, and a load failure is logged with the
        /// entity handle.
        /// </summary>
        private devDept.Velsadex.Entities.Entity ReadRasterImage(Teigha.DatabaseServices.Entity acadEnt, ReadEntityData data, StringBuilder log)
        {
            Teigha.DatabaseServices.RasterImage rasterImage = acadEnt as Teigha.DatabaseServices.RasterImage;
            System.Drawing.Image image = null;

            try
            {
                string path = rasterImage.Path;

                if (!File.Exists(rasterImage.Path))
                {
                    // As a fallback only the file name is tried, which File.Exists resolves
                    // against the current working directory.
                    path = System.IO.Path.GetFileName(rasterImage.Path);

                    if (!File.Exists(path))
                        return null;
                }

                image = System.Drawing.Image.FromFile(path);
            }
            catch (System.Exception ex)
            {
                errorLog.AppendLine(string.Format(ResourceStrings.GetString(417744393), GetEntityHandle(acadEnt), ex.Message));
                return null;
            }

            CoordinateSystem3d orientation = rasterImage.Orientation;

            devDept.Geometry.Plane plane = new devDept.Geometry.Plane(Point3D.Origin, new Vector3D(orientation.Xaxis.ToArray()), new Vector3D(orientation.Yaxis.ToArray()));
            Point3D origin = new Point3D(orientation.Origin.ToArray());

            // The picture's width and height are the lengths of the orientation axes. For example,
            // an X axis of length 200 and a Y axis of length 100 give a 200 by 100 picture.
            devDept.Velsadex.Entities.Picture picture = new devDept.Velsadex.Entities.Picture(plane, origin, orientation.Xaxis.Length, orientation.Yaxis.Length, image);
            picture.Lighted = false;

            ApplyEntityAttributes(picture, rasterImage, data);
            return picture;
        }

        /// <summary>
        /// Stamps every entity with the source handle, overwriting any EntityData already set, and
        /// appends them to list. A null or empty input leaves list unchanged, and the same list is
        /// returned.
        /// </summary>
        private static IEnumerable<devDept.Velsadex.Entities.Entity> AddEntitiesWithData(Teigha.DatabaseServices.Entity acadEnt, List<devDept.Velsadex.Entities.Entity> list, IList<devDept.Velsadex.Entities.Entity> entities)
        {
            if (entities != null && entities.Count > 0)
            {
                foreach (devDept.Velsadex.Entities.Entity current in entities)
                    current.EntityData = GetEntityHandle(acadEnt);

                list.AddRange(entities);
            }

            return list;
        }

        /// <summary>
        /// Triangulates a subdivision mesh from its face array, where each face is stored as a
        /// vertex count followed by that many vertex indices.
        /// </summary>
        private devDept.Velsadex.Entities.Entity ReadSubDMesh(Teigha.DatabaseServices.Entity acadEnt, ReadEntityData data)
        {
            Teigha.DatabaseServices.SubDMesh subDMesh = (Teigha.DatabaseServices.SubDMesh)acadEnt;

            int[] faces = subDMesh.FaceArray.ToArray();
            Point3dCollection vertices = subDMesh.Vertices;
            Int32Collection edges = subDMesh.EdgeArray;

            Point3D[] points = new Point3D[vertices.Count];
            for (int i = 0; i < vertices.Count; i++)
            {
                Point3d vertex = vertices[i];
                points[i] = new Point3D(vertex.X, vertex.Y, vertex.Z);
            }

            // Edges come as consecutive index pairs, so 6 values give 3 lines.
            IndexLine[] edgeLines = new IndexLine[edges.Count / 2];
            int edgeIndex = 0;
            for (int i = 0; i < edges.Count; i += 2)
                edgeLines[edgeIndex++] = new IndexLine(edges[i], edges[i + 1]);

            List<IndexTriangle> triangles = new List<IndexTriangle>();
            int[] indices;
            int position = 0;

            // The first face's vertex count picks the branch for the whole array; counts other
            // than 3 and 4 are logged and give no entity.
            switch (faces[0])
            {
                case 3:
                    indices = new int[3];
                    while (position < faces.Length)
                    {
                        int count = faces[position];
                        for (int j = 0; j < count; j++)
                            indices[j] = faces[position + 1 + j];

                        triangles.Add(new IndexTriangle(indices[0], indices[1], indices[2]));
                        position += count + 1;
                    }
                    break;

                // Each quad is split along its 0–2 diagonal. For example, faces [4,0,1,2,3] give
                // triangles (0,1,2) and (0,2,3), and position advances by 5 to the next face.
                case 4:
                    indices = new int[4];
                    while (position < faces.Length)
                    {
                        int count = faces[position];
                        for (int j = 0; j < count; j++)
                            indices[j] = faces[position + 1 + j];

                        triangles.Add(new IndexTriangle(indices[0], indices[1], indices[2]));
                        triangles.Add(new IndexTriangle(indices[0], indices[2], indices[3]));
                        position += count + 1;
                    }
                    break;

                default:
                    errorLog.AppendLine(string.Format(ResourceStrings.GetString(417744448), faces[0]));
                    return null;
            }

            devDept.Velsadex.Entities.Mesh mesh = new devDept.Velsadex.Entities.Mesh((IList<Point3D>)points, (IList<IndexTriangle>)triangles.ToArray());
            ApplyEntityAttributes(mesh, acadEnt, data);
            return mesh;
        }

        /// <summary>
        /// Converts one Teigha entity by testing its type in order; the first matching test wins.
        /// Every result is tagged with the source handle unless the converter already set
        /// EntityData. Any exception is logged with the type and handle, and whatever the list
        /// holds so far is returned.
        /// </summary>
        protected virtual IEnumerable<devDept.Velsadex.Entities.Entity> ReadEntity(Teigha.DatabaseServices.Entity acadEnt, ReadEntityData data)
        {
            var list = new List<devDept.Velsadex.Entities.Entity>();
            List<devDept.Velsadex.Entities.Entity> hatchEntities = null;
            devDept.Velsadex.Entities.Entity ent = null;

            // Entities on layers outside LayersToLoad give an empty list; a null LayersToLoad
            // loads all layers.
            if (LayersToLoad != null && !LayersToLoad.Contains(acadEnt.Layer))
                return list;

            #region ReadEntityData

            try
            {
                if (acadEnt is Teigha.DatabaseServices.DBPoint)
                {
                    ent = ReadPoint(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Line)
                {
                    ent = ReadLine(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Xline)
                {
                    ent = ReadXline(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Arc)
                {
                    ent = ReadArc(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Circle)
                {
                    ent = ReadCircle(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Ellipse)
                {
                    ent = ReadEllipse(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.AttributeDefinition)
                {
                    // AttributeDefinition is tested before DBText, which it derives from, so
                    // attribute definitions are not read as plain text.
                    ent = ReadAttributeDefinition(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.DBText)
                {
                    ent = ReadText(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.MText)
                {
                    ent = ReadMultilineText(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Leader)
                {
                    ent = ConvertLeader(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.MLeader)
                {
                    ent = ConvertMLeader(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.FeatureControlFrame)
                {
                    ent = ConvertFeatureControlFrame(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Polyline)
                {
                    ent = ReadPolyline(acadEnt, 2, data, null);
                }
                else if (acadEnt is Teigha.DatabaseServices.Polyline2d)
                {
                    ent = ReadPolyline(acadEnt, 3, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Polyline3d)
                {
                    ent = ReadPolyline3d(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Spline)
                {
                    ent = ReadSpline(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Face)
                {
                    ent = ReadFace(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.PolyFaceMesh)
                {
                    ent = ReadPolyFaceMesh(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.PolygonMesh)
                {
                    ent = ConvertPolygonMesh(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.MInsertBlock)
                {
                    // Multiple inserts and multilines return at once through AddEntitiesWithData,
                    // which overwrites EntityData on each result.
                    return AddEntitiesWithData(acadEnt, list, CreateMInsertCopies(acadEnt, data));
                }
                else if (acadEnt is Teigha.DatabaseServices.Table)
                {
                    // Table is tested before BlockReference, which it derives from, so tables get
                    // their own wrapper.
                    ent = ReadTable(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.BlockReference)
                {
                    ent = ConvertBlockReference(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.RotatedDimension)
                {
                    ent = ConvertRotatedDimension(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.AlignedDimension)
                {
                    ent = ConvertAlignedDimension(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.OrdinateDimension)
                {
                    ent = ConvertOrdinateDimension(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.RadialDimension)
                {
                    ent = ConvertRadialDimension(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.DiametricDimension)
                {
                    ent = ConvertDiametricDimension(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Point3AngularDimension)
                {
                    ent = CreateAngularDimension(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.LineAngularDimension2)
                {
                    ent = CreateLineAngularDimension(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Solid)
                {
                    ent = CreateSolidMesh(acadEnt, data, errorLog);
                }
                else if (acadEnt is Teigha.DatabaseServices.Solid3d)
                {
                    ent = ConvertEntity(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.NurbSurface)
                {
                    ent = ConvertEntity(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.LoftedSurface)
                {
                    ent = ConvertBrepToEntity(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Region)
                {
                    ent = ConvertBrepToBlock(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Mline)
                {
                    return AddEntitiesWithData(acadEnt, list, ReadMLine(acadEnt, data));
                }
                else if (acadEnt is Teigha.DatabaseServices.Hatch)
                {
                    if (!data.skipHatches)
                        hatchEntities = ExplodeHatch(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.ProxyEntity)
                {
                    if (!data.skipProxies)
                        ent = ExplodeProxyEntity(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.SubDMesh)
                {
                    ent = ReadSubDMesh(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.RasterImage)
                {
                    ent = ReadRasterImage(acadEnt, data, errorLog);
                }
                else if (acadEnt is Teigha.DatabaseServices.Body)
                {
                    ent = ConvertEntity(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.ExtrudedSurface)
                {
                    // hatchEntities is reused as the list output for tapered extrusions, so the
                    // list branch below picks up their surfaces.
                    ReadExtrudedSurface(acadEnt, data, ref hatchEntities, ref ent);
                }
                else if (acadEnt is Teigha.DatabaseServices.Surface)
                {
                    ent = ConvertEntity(acadEnt, data);
                }
                else if (acadEnt is Teigha.DatabaseServices.Ole2Frame)
                {
                    if (!data.skipOleObjects)
                        ent = ReadOle2Frame(acadEnt, data);
                }
                else
                {
                    // Unrecognised types are only logged, with their type and handle, and give an
                    // empty list.
                    errorLog.AppendLine(string.Format(ResourceStrings.GetString(417744572), acadEnt.GetType(), GetEntityHandle(acadEnt)));
                }

                #endregion

                // A single entity takes priority; the list from a hatch or tapered extrusion is
                // used only when ent is null.
                if (ent != null)
                {
                    if (ent.EntityData == null)
                        ent.EntityData = GetEntityHandle(acadEnt);

                    list.Add(ent);
                }
                else if (hatchEntities != null)
                {
                    foreach (devDept.Velsadex.Entities.Entity current in hatchEntities)
                    {
                        if (current.EntityData == null)
                            current.EntityData = GetEntityHandle(acadEnt);

                        list.Add(current);
                    }
                }
            }
            catch (System.Exception ex)
            {
                errorLog.AppendLine(string.Format(ResourceStrings.GetString(417744625), acadEnt.GetType(), GetEntityHandle(acadEnt)));
                errorLog.AppendLine(ex.Message);
            }

            return list;
        }
    }
}
