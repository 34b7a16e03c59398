/*
 * Converts Teigha drawing objects into this library's entities. Polyface and polygon meshes become
 * triangle meshes, block references become inserts with their attributes, and aligned, rotated,
 * ordinate, radial and diametric dimensions and leaders become the matching dimension entities.
 * Each dimension and leader converter first calls TryExplodeDimension; when ExplodeDimensions is
 * set, it returns a block reference from ExplodeToBlockReference instead. Feature control frames
 * and multileaders are exploded that way whatever the setting. Otherwise, style values come from a
 * DimStyleTableRecord that is disposed as soon as it has been read, then text overrides are
 * applied, and ApplyEntityAttributes runs last. Arrowhead names map to arrowheadType in both
 * directions through ParseArrowheadType and ArrowheadTypeToName.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Text;
using System.Xml.Schema;

using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Geometry;
using devDept.Graphics;
using Teigha.DatabaseServices;
using Teigha.Geometry;

using Entity = devDept.Velsadex.Entities.Entity;
using Plane = devDept.Geometry.Plane;
using Point3D = devDept.Geometry.Point3D;
using Vector3D = devDept.Geometry.Vector3D;


namespace devDept.Velsadex.Translators
{
    /// <summary>
    /// DXF file translator using <a href="http://www.opendesign.com/dwgteigha">Teigha</a> for .NET
    /// </summary>
    public partial class ReadAutodesk : ReadFileAsyncWithBlocksAndLayers
    {
        /// <summary>
        /// Builds a triangle mesh from a polyface mesh by walking its sub-objects once, collecting
        /// vertex positions in order and turning each face record into one or two triangles. Face
        /// indices are 1-based and may be negative, so Math.Abs is taken and 1 is subtracted; a
        /// zero index marks an unused corner.
        /// </summary>
        private Mesh ConvertPolyFaceMesh(PolyFaceMesh e)
        {
	        // The capacity comes from the reported vertex count, but the list still grows if more
	        // vertex records turn up.
	        List<Point3D> vertexList = new List<Point3D>(e.NumVertices); // avoid list resize
            List<IndexTriangle> facesList = new List<IndexTriangle>();
            								
            foreach (ObjectId indexId in e)
            {
                using (Teigha.DatabaseServices.DBObject entity = indexId.GetObject(OpenMode.ForRead, false, true))
                {
                    if (entity is PolyFaceMeshVertex pVertex)
                    {
                        vertexList.Add(new Point3D(pVertex.Position.ToArray()));
                    }
                    else if (entity is FaceRecord fRecord)
                    {
                        int v0 = fRecord.GetVertexAt(0);
                        int v1 = fRecord.GetVertexAt(1);
                        int v2 = fRecord.GetVertexAt(2);
                        int v3 = fRecord.GetVertexAt(3);

                        // A face needs at least three used corners, so a zero in any of the first
                        // three is skipped entirely.
                        if (v0 == 0 || v1 == 0 || v2 == 0)
                            continue;

                        // The first triangle needs three distinct corners, whatever their signs.
                        // For example, v0=1, v1=-2, v2=3 gives the triangle (0,1,2).
                        if (Math.Abs(v0) != Math.Abs(v1) && Math.Abs(v0) != Math.Abs(v2) && Math.Abs(v1) != Math.Abs(v2))  //Triangle
                        {
                            facesList.Add(new SmoothTriangle(Math.Abs(v0) - 1, Math.Abs(v1) - 1, Math.Abs(v2) - 1));
                        }

                        // The fourth corner, when used and distinct from v0 and v2, closes a quad
                        // with a second triangle over the diagonal v0-v2. For example, the face
                        // 1,2,3,4 yields (0,1,2) and (0,2,3).
                        if (v2 != v3 && v3 != 0 && Math.Abs(v0) != Math.Abs(v2) && Math.Abs(v0) != Math.Abs(v3) && Math.Abs(v2) != Math.Abs(v3))  //Quad
                        {
                            facesList.Add(new SmoothTriangle(Math.Abs(v0) - 1, Math.Abs(v2) - 1, Math.Abs(v3) - 1));
                        }
                    }
                }
            }

            // Out-of-range triangles are dropped only here, once the vertex list is complete. An
            // index pointing past the last vertex record would otherwise reach the mesh.
            facesList.RemoveAll(t => !AreValidVertexIndices(vertexList.Count, t.V1, t.V2, t.V3));

            Mesh mesh = new Mesh { Triangles = facesList.ToArray(), Vertices = vertexList.ToArray(), RegenMode = regenType.CompileOnly };

            return mesh;
        }

        /// <summary>
        /// Triangulates an M by N polygon mesh grid whose vertices arrive row by row, with nSize
        /// vertices per row, so grid cell (i, j) is vertex j + nSize * i.
        /// </summary>
        private Entity ConvertPolygonMesh(Teigha.DatabaseServices.Entity e, ReadEntityData data)
        {
            PolygonMesh poly = e as PolygonMesh;

            int mSize = poly.MSize;
            int nSize = poly.NSize;

            var mesh = new Mesh();

            // A closed direction gets one extra row or column of cells, which wraps back to index
            // 0 through the modulo below. With mSize=3 and M closed, i runs 0..2, and at i=2 iAct
            // becomes 0, joining the last row to the first. With M open, i only runs 0..1.
            int mactual = mSize;
            int nActual = nSize;
            if (poly.IsMClosed)
                mactual++;
            if (poly.IsNClosed)
                nActual++;

            List<IndexTriangle> triangles = new List<IndexTriangle>();

            List<Point3D> ptList = new List<Point3D>();

			foreach (ObjectId id in poly)
            {
                using (PolygonMeshVertex vertex = (PolygonMeshVertex)id.GetObject(OpenMode.ForRead, false, true))
                {
                    ptList.Add(new Point3D(vertex.Position.ToArray()));
                }
            }

            mesh.Vertices = ptList.ToArray();

            int vertexCount = ptList.Count;
            // Each grid cell is split into two triangles along its diagonal from (i, j) to (i+1,
            // j+1). Any triangle with an index outside the read vertices is left out instead of
            // failing.
            for (int i = 0; i < mactual - 1; i++)
            {
                for (int j = 0; j < nActual - 1; j++)
                {
                    int iAct = (i + 1) % mSize;
                    int jAct = (j + 1) % nSize;

                    if (AreValidVertexIndices(vertexCount, j + nSize * i, jAct + nSize * i, jAct + nSize * iAct))
                        triangles.Add(new IndexTriangle(j + nSize * i, jAct + nSize * i, jAct + nSize * iAct));
                    if (AreValidVertexIndices(vertexCount, j + nSize * i, jAct + nSize * iAct, j + nSize * iAct))
                        triangles.Add(new IndexTriangle(j + nSize * i, jAct + nSize * iAct, j + nSize * iAct));
                }
            }

            mesh.Triangles = triangles.ToArray();

            ApplyEntityAttributes(mesh, poly, data);

			return mesh;
        }

        /// <summary>
        /// Creates an insert for a block reference. Its block name is the xref prefix plus the name
        /// with its anonymous prefix removed, then remapped through the duplicated-names table when
        /// an earlier rename exists.
        /// </summary>
        Entity ConvertBlockReference(Teigha.DatabaseServices.Entity e, ReadEntityData data)
        {
            Teigha.DatabaseServices.BlockReference br = e as Teigha.DatabaseServices.BlockReference;

            string blockName;
            // Any exception while resolving the name makes the whole reference convert to null.
            try {
                blockName = data.xrefPrefix + StripAnonymousPrefix(br.Name);

                if (data.duplicatedBlockNamesConversionTable.ContainsKey(blockName))
                {
                    blockName = data.duplicatedBlockNamesConversionTable[blockName];
                }
            }
            catch (Exception)
            {
                return null;
            }

            double[] p = br.Position.ToArray();
            devDept.Velsadex.Entities.BlockReference insert = new devDept.Velsadex.Entities.BlockReference(p[0], p[1], p[2], blockName,
                                                         br.ScaleFactors.X, br.ScaleFactors.Y, br.ScaleFactors.Z, br.Rotation);

            double[] normalVec = br.Normal.ToArray();
            // When the normal is not exactly +Z, the insert is reoriented from the XY plane to the
            // plane built from the normal.
            if (normalVec[2] != 1.0)
            {
                // from entity 2 world
                Plane from = Plane.XY;
                Plane to = PlaneFromNormal(normalVec);
                Transformation move2Origin = new Transformation();
                move2Origin.Translation(-p[0], -p[1], -p[2]);
                Transformation rotation = new Transformation();
                rotation.Rotation(from.AxisX, from.AxisY, from.AxisZ, to.AxisX, to.AxisY, to.AxisZ);
                Transformation backTranslate = new Transformation();
                backTranslate.Translation(p[0], p[1], p[2]);
      
                // The composed transform moves to the origin, rotates, and moves back, so the
                // rotation pivots on the insertion point rather than on the world origin.
                insert.TransformBy(backTranslate * rotation * move2Origin);
            }

            ApplyEntityAttributes(insert, br, data);

            // Attributes.
            foreach (ObjectId objId in br.AttributeCollection)
            {
                using (Teigha.DatabaseServices.AttributeReference attRef = (Teigha.DatabaseServices.AttributeReference)objId.GetObject(OpenMode.ForRead, false, true))
                {
                    AttributeReference ar = ConvertAttribRef(attRef, data);
                    // The attribute's width factor is multiplied by |Y/X| and its height divided
                    // by |Y|. For example, with scales X=2 and Y=4, a width factor of 1 becomes 2
                    // and a height of 8 becomes 2.
                    ar.WidthFactor = ar.WidthFactor * Math.Abs(br.ScaleFactors.Y / br.ScaleFactors.X);
                    ar.Height = ar.Height / Math.Abs(value: br.ScaleFactors.Y);
                    
                    string k = attRef.Tag;
                    // Tags are dictionary keys, so a repeated tag gets a generated unique key
                    // instead of making Add throw.
                    if (insert.Attributes.ContainsKey(attRef.Tag))
                        k = this.GenerateUniqueAttributeTag(insert.Attributes, k);
                    insert.Attributes.Add(k, ar);
                }
            }

            return insert;
        }

        /// <summary>
        /// True only when all three indices lie in [0, vertexCount). A negative index or one equal
        /// to the count fails.
        /// </summary>
        private static bool AreValidVertexIndices(int vertexCount, int a, int b, int c)
        {
            return a >= 0 && a < vertexCount && b >= 0 && b < vertexCount && c >= 0 && c < vertexCount;
        }

        /// <summary>
        /// Appends a resource-string separator and the first counter, starting at 1, whose key is
        /// not yet taken. If tag+separator+1 exists, the loop tries 2, and so on.
        /// </summary>
        private string GenerateUniqueAttributeTag(AttributeReferenceDictionary attributes, string attributeTag)
        {
            int i = 1;
            string a = attributeTag + ResourceStrings.GetString(417744689);
            while (attributes.ContainsKey(a + i))
            {
                i++;
            }
            return a + i;
        }

        /// <summary>
        /// The plane from the normal is turned toward the definition points by RotatePlaneToward,
        /// so no extra rotation flag is passed on.
        /// </summary>
        Entity ConvertAlignedDimension(Teigha.DatabaseServices.Entity e, ReadEntityData data)
        {
            AlignedDimension alignedDim = e as AlignedDimension;

            if (TryExplodeDimension(data, out Entity convertedBlock, alignedDim))
            {
                return convertedBlock;
            }

            Point3D x1Pt = new Point3D(alignedDim.XLine1Point.ToArray());
            Point3D x2Pt = new Point3D(alignedDim.XLine2Point.ToArray());
            Point3D dimArcPt = new Point3D(alignedDim.DimLinePoint.ToArray());

            Plane plane = PlaneFromNormal(alignedDim.Normal.ToArray());
            RotatePlaneToward(plane, x1Pt, x2Pt, dimArcPt);

            return CreateLinearDimension(alignedDim, plane, x1Pt, x2Pt, dimArcPt, data, false);
        }

        /// <summary>
        /// The dimension's Rotation angle turns the plane about its own Z axis through the world
        /// origin, and is skipped when it is equal to zero within tolerance.
        /// </summary>
        Entity ConvertRotatedDimension(Teigha.DatabaseServices.Entity e, ReadEntityData data)
        {
            RotatedDimension rotDim = e as RotatedDimension;
            if (TryExplodeDimension(data, out Entity convertedBlock, rotDim))
            {
                return convertedBlock;
            }

            Point3D x1Pt = new Point3D(rotDim.XLine1Point.ToArray());
            Point3D x2Pt = new Point3D(rotDim.XLine2Point.ToArray());
            Point3D dimArcPt = new Point3D(rotDim.DimLinePoint.ToArray());

            Plane plane = PlaneFromNormal(rotDim.Normal.ToArray());
            double rot = rotDim.Rotation;

            bool rotPlane = false;
            if (!devDept.Geometry.Utility.AreEqual(rot, 0))
            {
                plane.Rotate(rot, plane.AxisZ, Point3D.Origin);
                rotPlane = true;
            }
            
            return CreateLinearDimension(rotDim, plane, x1Pt, x2Pt, dimArcPt, data, rotPlane);
        }

        /// <summary>
        /// When ExplodeDimensions is on, it always reports success with the block from
        /// ExplodeToBlockReference. Otherwise it outputs null and returns false, so the caller goes
        /// on with a native conversion.
        /// </summary>
        bool TryExplodeDimension(ReadEntityData data, out Entity convertedBlock, Teigha.DatabaseServices.Entity entity)
        {
            if (ExplodeDimensions)
            {
                ExplodeToBlockReference(data, out convertedBlock, entity, ResourceStrings.GetString(417744697), blockSourceType.Exploded);
                return true;
            }

            convertedBlock = null;
            return false;
        }

        /// <summary>
        /// Method used both by ConvertAlignedDimension and ConvertRotatedDimension
        /// </summary>
        Entity CreateLinearDimension(Teigha.DatabaseServices.Dimension dim, Plane plane, Point3D x1Pt, Point3D x2Pt, Point3D dimArcPt, ReadEntityData data, bool rotPlane)
        {
            // This must run before TextPosition is read, because a default position that is still
            // all zeros is regenerated here.
            RecomputeDefaultTextPosition(dim);

            Point3D textPosPoint = new Point3D(dim.TextPosition.ToArray());

            // Places the dimension line point at the text's position along the plane's X while
            // taking the dimension line's level along Y.
            Point3D arcOfsetPnt = ComputeDimensionLinePoint(plane, x2Pt, dimArcPt, textPosPoint);
            LinearDim linDim = new LinearDim(plane, x1Pt, x2Pt, arcOfsetPnt, dim.Dimtxt);

            using (DimStyleTableRecord fallbackStyle = DimensionStyler.GetDimensionStyleDataFromDimension(linDim, dim))
            {
                linDim.ExtLineOffset = fallbackStyle.Dimexo;
                linDim.ExtLineExt = fallbackStyle.Dimexe;
                linDim.ShowExtLine1 = !fallbackStyle.Dimse1;
                linDim.ShowExtLine2 = !fallbackStyle.Dimse2;

                // With separate arrowheads enabled, each end takes its own block name; otherwise
                // both ends share the single arrowhead block.
                if (dim.Dimsah)
                {
                    linDim.LeftArrowhead = ParseArrowheadType(fallbackStyle.Dimblk1s);
                    linDim.RightArrowhead = ParseArrowheadType(fallbackStyle.Dimblk2s);
                }
                else
                {
                    linDim.RightArrowhead = linDim.LeftArrowhead = ParseArrowheadType(fallbackStyle.Dimblks);
                }

                linDim.LinearScale = fallbackStyle.Dimlfac;
                // The tolerance mode is derived from the combination of the tolerance and limits
                // flags, and the upper and lower values follow from the same style.
                linDim.ToleranceMode = DimensionStyler.GetDimTol(fallbackStyle.Dimtol, fallbackStyle.Dimlim);
                linDim.UpperValue = fallbackStyle.Dimtp;
                linDim.LowerValue = fallbackStyle.Dimtm;
            }

            // Text overrides come after the style values, and entity attributes are applied last,
            // as in every converter here.
            ApplyDimensionTextOverrides(linDim, dim.Prefix, dim.DimensionText, dim.Suffix);
            ApplyEntityAttributes(linDim, dim, data);

            return linDim;  
        }

        /// <summary>
        /// Builds an ordinate dimension whose reference plane comes from the entity's own
        /// coordinate system. The plane is turned by the negated horizontal rotation about the
        /// defining point and then moved so that its origin is the dimension's origin.
        /// </summary>
        Entity ConvertOrdinateDimension(Teigha.DatabaseServices.Entity e, ReadEntityData data)
        {           
            OrdinateDimension ordinateDimension = e as OrdinateDimension;

            if (TryExplodeDimension(data, out Entity convertedBlock, ordinateDimension))
            {
                return convertedBlock;
            }

            Point3D origin = new Point3D(ordinateDimension.Origin.ToArray());
            Point3D defPoint = new Point3D(ordinateDimension.DefiningPoint.ToArray());
            RecomputeDefaultTextPosition(ordinateDimension);

            Point3D textPos = new Point3D(ordinateDimension.TextPosition.ToArray());

            Teigha.Geometry.CoordinateSystem3d cs = ordinateDimension.GetPlane().GetCoordinateSystem();

            Plane refPlane = new Plane(new Point3D(cs.Origin.ToArray()), new Vector3D(cs.Xaxis.ToArray()), new Vector3D(cs.Yaxis.ToArray()));

            if (ordinateDimension.HorizontalRotation != 0.0)
            {
                refPlane.Rotate(-ordinateDimension.HorizontalRotation, refPlane.AxisZ, defPoint);
            }
            // The origin is set only after the rotation, so the rotation cannot shift the
            // measurement origin.
            refPlane.Origin = origin;

            // UsingXAxis selects which plane axis the ordinate value is measured along.
            OrdinateDim ordDim = new OrdinateDim(refPlane, defPoint, textPos, ordinateDimension.UsingXAxis, ordinateDimension.Dimtxt);

            using (DimStyleTableRecord fallbackStyle = DimensionStyler.GetDimensionStyleDataFromDimension(ordDim, ordinateDimension))
            {
                ordDim.ExtLineOffset = fallbackStyle.Dimexo;
                ordDim.LinearScale = fallbackStyle.Dimlfac;
            }
            
            ApplyDimensionTextOverrides(ordDim, ordinateDimension.Prefix, ordinateDimension.DimensionText, ordinateDimension.Suffix);
            ApplyEntityAttributes(ordDim, ordinateDimension, data);

            return ordDim;
        }

        /// <summary>
        /// Always exploded into a block reference, independently of ExplodeDimensions.
        /// </summary>
        Entity ConvertFeatureControlFrame(Teigha.DatabaseServices.Entity e, ReadEntityData data)
        {
            FeatureControlFrame frame = e as FeatureControlFrame;

            ExplodeToBlockReference(data, out Entity convertedBlock, frame, ResourceStrings.GetString(417744681), blockSourceType.Exploded);

            return convertedBlock;
        }

        /// <summary>
        /// Always exploded into a block reference, independently of ExplodeDimensions.
        /// </summary>
        Entity ConvertMLeader(Teigha.DatabaseServices.Entity e, ReadEntityData data)
        {
            MLeader mleader = e as MLeader;

            ExplodeToBlockReference(data, out Entity convertedBlock, mleader, ResourceStrings.GetString(417744707), blockSourceType.Exploded);

            return convertedBlock;
        }

        /// <summary>
        /// Converts a leader onto the plane of its attached MText or block reference when there is
        /// one, and otherwise onto the leader's own plane.
        /// </summary>
        Entity ConvertLeader(Teigha.DatabaseServices.Entity e, ReadEntityData data)
        {
            Teigha.DatabaseServices.Leader cadLeader = e as Teigha.DatabaseServices.Leader;

	        if (ExplodeDimensions)
	        {
		        if (TryExplodeDimension(data, out Entity convertedBlock, cadLeader))
			        return convertedBlock;
	        }
            

            // Computing Plane where Leader is
            Teigha.Geometry.Plane leaderPlane = e.GetPlane();
            if (!cadLeader.Annotation.IsNull)
            {
                using (DBObject annotation = cadLeader.Annotation.GetObject(OpenMode.ForRead))
                {
                    if (annotation is Teigha.DatabaseServices.MText mText)
                    {
                        leaderPlane = mText.GetPlane();
                    }
                    else if (annotation is Teigha.DatabaseServices.BlockReference br)
                    {
                        leaderPlane = br.GetPlane();
                    }
                }
            }
            Teigha.Geometry.CoordinateSystem3d cs = leaderPlane.GetCoordinateSystem();
            Plane cmPlane = new Plane(new Point3D(cs.Origin.ToArray()), new Vector3D(cs.Xaxis.ToArray()), new Vector3D(cs.Yaxis.ToArray()));

            // Computing vertices
            List<Point3D> points = new List<Point3D>();
            int vNum = cadLeader.NumVertices;
            // At least two vertices are required; fewer raises an exception instead of returning
            // null.
            if (vNum < 2)
                throw new Exception(ResourceStrings.GetString(417744753));

            for (int i = 0; i < vNum; i++)
            {
                points.Add(new Point3D(cadLeader.VertexAt(i).ToArray()));
            }

            arrowheadType type;
            // The arrowhead comes from the leader block name in the style data, and size and scale
            // come from the leader itself.
            using (DimStyleTableRecord fallbackStyle = cadLeader.GetDimstyleData())
            {
                type = ParseArrowheadType(fallbackStyle.Dimldrblks);
            }

            var leader = new devDept.Velsadex.Entities.Leader(cmPlane, points.ToArray(), cadLeader.HasHookLine, type, cadLeader.Dimasz, cadLeader.Dimscale)
            {
                ShowArrowHead = cadLeader.HasArrowHead
            };

            ApplyEntityAttributes(leader, cadLeader, data);

            return leader;
        }

        /// <summary>
        /// Upper-cases the block name and matches it against three known names. Anything unmatched,
        /// including an empty name, becomes ClosedFilled.
        /// </summary>
        private static arrowheadType ParseArrowheadType(string arrowheadName)
        {
            string name = arrowheadName.ToUpper();

            if (name == ResourceStrings.GetString(417744002)) return arrowheadType.Oblique;
            if (name == ResourceStrings.GetString(417744049)) return arrowheadType.Open;
            if (name == ResourceStrings.GetString(417744059)) return arrowheadType.Dot;

            return arrowheadType.ClosedFilled;
        }

        /// <summary>
        /// The inverse of ParseArrowheadType for Oblique, Open and Dot. Every other value returns a
        /// separate fourth name.
        /// </summary>
        internal static string ArrowheadTypeToName(arrowheadType arrowType)
        {
            switch (arrowType)
            {
                case arrowheadType.Oblique:
                    return ResourceStrings.GetString(417744002);
                case arrowheadType.Open:
                    return ResourceStrings.GetString(417744049);
                case arrowheadType.Dot:
                    return ResourceStrings.GetString(417744059);
                default:
                    return ResourceStrings.GetString(417744041);
            }
        }

        #region Utility Methods
        /// <summary>
        /// Finds the point on the line through pt1 along the plane's Y axis that has the same Y
        /// level as point, then shifts point along Y by the Y component of pt2 minus that
        /// projection. With a unit AxisY=(0,1,0), pt1=(10,0,0), pt2=(0,5,0) and point=(4,8,0), the
        /// projection is (10,8,0), the shift is -3, and the result is (4,5,0).
        /// </summary>
        static Point3D ComputeDimensionLinePoint(devDept.Geometry.Plane refPlane, Point3D pt1, Point3D pt2, Point3D point)
        {
            Segment3D axis = new Segment3D(pt1, pt1 + refPlane.AxisY);
            
            Point3D projPt = point.ProjectTo(axis);

            return point + Vector3D.Dot(Vector3D.Subtract(pt2, projPt), refPlane.AxisY) * refPlane.AxisY;
        }

        /// <summary>
        /// Regenerates the dimension block only when the default text position is used and all its
        /// coordinates equal zero within tolerance; callers read TextPosition right after this
        /// call.
        /// </summary>
        void RecomputeDefaultTextPosition(Teigha.DatabaseServices.Dimension dimension)
        {
            if (dimension.UsingDefaultTextPosition)
            {
                double[] tpData = dimension.TextPosition.ToArray();

                if (Array.TrueForAll(tpData, d => devDept.Geometry.Utility.AreEqual(d, 0)))
                {
                    dimension.RecomputeDimensionBlock(true);
                }
            }
        }

        /// <summary>
        /// Builds a radial dimension on a circle centered at Center, with its radius measured to
        /// the chord point.
        /// </summary>
        Entity ConvertRadialDimension(Teigha.DatabaseServices.Entity e, ReadEntityData data)
        {
            RadialDimension radialDim = e as RadialDimension;

            if (TryExplodeDimension(data, out Entity convertedBlock, radialDim))
            {
                return convertedBlock;
            }

            Point3D center = new Point3D(radialDim.Center.ToArray());
            Point3D chord = new Point3D(radialDim.ChordPoint.ToArray());
        

            RecomputeDefaultTextPosition(radialDim);


            Point3D textPosPoint = new Point3D(radialDim.TextPosition.ToArray());

            Plane plane = PlaneFromNormal(radialDim.Normal.ToArray());

            double radius = Point3D.Distance(center, chord);
            // A radius below 1e-12 is logged with the entity handle, and the entity converts to
            // null instead of producing a degenerate circle.
            if (radius < 1e-12)
            {
                errorLog.AppendLine(string.Format(ResourceStrings.GetString(417744069), GetEntityHandle(e)));
                return null;
            }

            RadialDim rdDim = new RadialDim(new devDept.Velsadex.Entities.Circle(plane, center, radius), textPosPoint, radialDim.Dimtxt);

            using (DimStyleTableRecord fallbackStyle = DimensionStyler.GetDimensionStyleDataFromDimension(rdDim, radialDim))
            {
                // Only the second arrowhead block name is used, as a radial dimension has a single
                // arrowhead.
                rdDim.Arrowhead = ParseArrowheadType(fallbackStyle.Dimblk2s);

                rdDim.LinearScale = fallbackStyle.Dimlfac;
            }
            rdDim.ShowCenterMark = radialDim.CenterMarkType != DimensionCenterMarkType.None;
            rdDim.CenterMarkSize = radialDim.Dimcen;

            // Any Dimtmove value other than 2 sets TrimLeader.
            rdDim.TrimLeader = radialDim.Dimtmove != 2;

            ApplyDimensionTextOverrides(rdDim, radialDim.Prefix, radialDim.DimensionText, radialDim.Suffix);
            ApplyEntityAttributes(rdDim, radialDim, data);

            return rdDim;
        }

        /// <summary>
        /// Builds a diametric dimension whose center is the midpoint of the two chord points. For
        /// example, chord (0,0,0) and far chord (10,0,0) give the center (5,0,0) and the radius 5.
        /// </summary>
        Entity ConvertDiametricDimension(Teigha.DatabaseServices.Entity e, ReadEntityData data)
        {
            DiametricDimension diamDim = e as DiametricDimension;

            if (TryExplodeDimension(data, out Entity convertedBlock, diamDim))
            {
                return convertedBlock;
            }

            Point3D chordPoint = new Point3D(diamDim.ChordPoint.ToArray());
            Point3D farChordPoint = new Point3D(diamDim.FarChordPoint.ToArray());
            RecomputeDefaultTextPosition(diamDim);
            Point3D textPosPoint = new Point3D(diamDim.TextPosition.ToArray());

            Point3D center = (chordPoint + farChordPoint) / 2.0;
            Plane plane = PlaneFromNormal(diamDim.Normal.ToArray());

            double radius = Point3D.Distance(center, chordPoint);
            // A degenerate diameter is logged with the entity handle and skipped by returning
            // null, as for radial dimensions.
            if (radius < 1e-12)
            {
                errorLog.AppendLine(
                    string.Format(ResourceStrings.GetString(417743901), GetEntityHandle(e)));
                return null;
            }

            DiametricDim diamLinDim = new DiametricDim(new devDept.Velsadex.Entities.Circle(plane, center, radius), textPosPoint, diamDim.Dimtxt);

            using (DimStyleTableRecord fallbackStyle = DimensionStyler.GetDimensionStyleDataFromDimension(diamLinDim, diamDim))
            {
                // The left arrowhead takes the second block name and the right one takes the
                // first.
                diamLinDim.LeftArrowhead = ParseArrowheadType(fallbackStyle.Dimblk2s);
                diamLinDim.RightArrowhead = ParseArrowheadType(fallbackStyle.Dimblk1s);
                diamLinDim.LinearScale = fallbackStyle.Dimlfac;
            }

            diamLinDim.ShowCenterMark = diamDim.CenterMarkType != DimensionCenterMarkType.None;
            diamLinDim.CenterMarkSize = diamDim.Dimcen;

            ApplyDimensionTextOverrides(diamLinDim, diamDim.Prefix, diamDim.DimensionText, diamDim.Suffix);
            ApplyEntityAttributes(diamLinDim, diamDim, data);

            return diamLinDim;
        }
        #endregion
    }
}
