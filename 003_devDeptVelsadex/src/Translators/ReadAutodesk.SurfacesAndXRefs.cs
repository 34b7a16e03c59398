/*
 * Turns solid B-rep entities from a Teigha database into Velsadex trimmed surfaces, and turns a
 * drawing already loaded by this reader into an external-reference block. ConvertEntity walks each
 * complex, shell and face of the B-rep. ExtractFaceCurves builds one trimming boundary per face
 * loop, and ConvertBoundedSurface picks a per-kind converter that builds the base surface and
 * trims it with those boundaries. CreateXRef adds the prefix "blockName|" to the names of layers,
 * blocks, text styles and line types, and rewrites references through RenameTable and the Replace
 * helpers. It then copies the tables into the viewport layout, moves the entities into a new block
 * and empties the reader's own collections.
 */
using System;
using System.Text;
using System.Collections.Generic;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using Teigha.Geometry;
using Line = devDept.Velsadex.Entities.Line;
using Plane = devDept.Geometry.Plane;
using Surface = devDept.Velsadex.Entities.Surface;

namespace devDept.Velsadex.Translators
{
    public partial class ReadAutodesk : ReadFileAsyncWithBlocksAndLayers
    {
        /// <summary>
        /// If true, dimension entities are exploded in component entities.
        /// </summary>
        ///<include file='ReadAutodesk.xml' path='docs/doc[@for="ReadAutodesk.ExploreDimensions"]/*' />
        public bool ExplodeDimensions { get { return explodeDimensionsFlag; } set { explodeDimensionsFlag = value; } }

        /// <summary>
        /// The result depends on how many faces convert: null when none do, the surface itself when
        /// exactly one does, and otherwise a BlockReference at the origin with unit scale and zero
        /// rotation. That reference points to a new block registered in data.importedBlocks. Entity
        /// attributes are applied only to the object returned; surfaces inside a block take their
        /// color from the parent.
        /// </summary>
        Entity ConvertEntity(Teigha.DatabaseServices.Entity entity, ReadEntityData data)
        {
            long handle = GetEntityHandle(entity); // for errorLog
            // The block name comes from the entity handle, so handle 42 gives "Velsadex_Block42"
            // and distinct handles give distinct names.
            string blockName = "Velsadex_" + "Block" + handle;
            BlockEx block = new BlockEx();
            // The brep is disposed when the using block ends. When transformed is true, the
            // transformation is applied to every converted surface, so the surfaces end up where
            // the entity is.
            using (Teigha.BoundaryRepresentation.Brep brep = ExtractBrep(entity, out bool transformed, out Transformation transformation))
            {
                int complexIndex = 0;
                foreach (Teigha.BoundaryRepresentation.Complex complex in brep.Complexes)
                {
                    // The three nested try blocks contain failures. An exception in one face is
                    // logged with its face index and the next face is tried. An exception while
                    // enumerating a shell or complex skips only the rest of that shell or complex.
                    try
                    {
                        int shellIndex = 0;
                        foreach (Teigha.BoundaryRepresentation.Shell shell in complex.Shells)
                        {
                            try
                            {
                                int faceIndex = 0;
                                foreach (Teigha.BoundaryRepresentation.Face face in shell.Faces)
                                {
                                    try
                                    {
                                        List<ICurve> boundaries = new List<ICurve>();
                                        // Each loop of the face adds one curve to boundaries, and
                                        // these curves trim the untrimmed base surface built next.
                                        ExtractFaceCurves(face, boundaries, Simplify, errorLog, handle);
                                        Teigha.Geometry.Surface faceSurface = face.Surface;
                                        Surface[] surfaces = null;
                                        // Only bounded external surfaces are converted. Any other
                                        // face surface type is logged and adds nothing to the
                                        // block.
                                        if (faceSurface is ExternalBoundedSurface)
                                        {
                                            surfaces = ConvertBoundedSurface(faceSurface, boundaries, face.IsOrientToSurface);
                                        }
                                        else
                                        {
                                            errorLog.AppendLine(string.Format("GetBrepByIndex() Face{0}.Face{1} : Unsupported surface type", handle, faceIndex));
                                        }
                                        if (surfaces != null)
                                        {
                                            // ColorMethod byParent makes each surface take its
                                            // color from whatever owns it, either the block
                                            // reference or the entity attributes applied below.
                                            foreach (Surface surface in surfaces)
                                            {
                                                if (transformed)
                                                    surface.TransformBy(transformation);
                                                surface.ColorMethod = colorMethodType.byParent;
                                            }
                                            block.Entities.AddRange(surfaces);
                                        }
                                    }
                                    catch (Exception)
                                    {
                                        errorLog.AppendLine(string.Format("GetBrepByIndex() MDesign.Brep{0}.Face{1} : BoundBlock - Exception", handle, faceIndex));
                                    }
                                    // The counters advance after the catch, so logged indices stay
                                    // equal to the position in the enumeration even after a
                                    // failure.
                                    faceIndex++;
                                }
                            }
                            catch (Exception)
                            {
                                errorLog.AppendLine(string.Format("GetBrepByIndex() MDesign.Brep{0}.Shell{1} : BoundBlock - Exception", handle, shellIndex));
                            }
                            shellIndex++;
                        }
                    }
                    catch (Exception)
                    {
                        errorLog.AppendLine(string.Format("GetBrepByIndex() MDesign.Brep{0}.Complex{1} : BoundBlock - Exception", handle, complexIndex));
                    }
                    complexIndex++;
                }

                // When two or more surfaces were produced, they stay grouped in the block and the
                // returned reference carries the entity attributes instead of the individual
                // surfaces.
                if (block.Entities.Count > 1)
                {
                    data.importedBlocks.Add(blockName, block);
                    BlockReference blockReference = new BlockReference(0, 0, 0, blockName, 1, 1, 1, 0);
                    ApplyEntityAttributes(blockReference, entity, data);
                    return blockReference;
                }
                else if (block.Entities.Count == 1)
                {
                    ApplyEntityAttributes(block.Entities[0], entity, data);
                    return block.Entities[0];
                }
            }
            return null;
        }

        /// <summary>
        /// Control points are stored in homogeneous form: a point (x, y, z) with weight w becomes
        /// (x·w, y·w, z·w, w). When the definition has no weights, every w is 1 and the surface is
        /// non-rational. Knot vectors are copied unchanged, and GetSurface trims the result with
        /// the face boundaries without reversing it.
        /// </summary>
        Surface[] ConvertNurbsSurface(Teigha.Geometry.Surface surface, List<ICurve> boundaries)
        {
            NurbSurfaceDefinition definition = ((NurbSurface)surface).GetDefinition();
            Point4D[,] ctrlPointsH = new Point4D[definition.NumberOfControlPointsInU, definition.NumberOfControlPointsInV];
            int column = 0;
            int row = 0;
            // The flat control point list is read with V varying fastest. After the last column
            // (column > NumV − 2), column wraps to −1 so the increment below brings it to 0 on the
            // next row. With 2×3 points, for example, indices 0–2 fill row 0 and indices 3–5 fill
            // row 1.
            for (int count = definition.NumberOfControlPointsInU * definition.NumberOfControlPointsInV, index = 0; index < count; index++)
            {
                Point3d pt = definition.ControlPoints[index];
                double w = definition.Weights.Count > 0 ? definition.Weights[index] : 1;
                ctrlPointsH[row, column] = new Point4D(pt.X * w, pt.Y * w, pt.Z * w, w);

                if (column > definition.NumberOfControlPointsInV - 2)
                {
                    column = -1;
                    row++;
                }
                column++;
            }

            double[] knotU = new double[definition.UKnots.Count];
            for (int m = 0; m < definition.UKnots.Count; m++)
            {
                knotU[m] = definition.UKnots[m];
            }

            double[] knotV = new double[definition.VKnots.Count];
            for (int m = 0; m < definition.VKnots.Count; m++)
            {
                knotV[m] = definition.VKnots[m];
            }

            var nurbs = new NurbsSurf(definition.DegreeInU, knotU, definition.DegreeInV, knotV, ctrlPointsH, 0);
            return nurbs.GetSurface(boundaries.ToArray(), false);
        }

        /// <summary>
        /// The checks run in a fixed order: plane, cylinder, cone, sphere, torus, elliptical
        /// cylinder, elliptical cone, then a NURBS base surface, and the first match wins. An
        /// unsupported base surface is logged and null is returned, which ConvertEntity treats as
        /// nothing to add. The elliptical branches build their surfaces from the height interval
        /// alone, without the boundary loops.
        /// </summary>
        Surface[] ConvertBoundedSurface(Teigha.Geometry.Surface surface, List<ICurve> boundaries, bool orientToSurface)
        {
            ExternalBoundedSurface bounded = (ExternalBoundedSurface)surface;
            if (bounded == null)
                return null;

            if (bounded.IsPlane)
            {
                return ConvertPlanarSurface(((ExternalBoundedSurface)surface).BaseSurface, boundaries);
            }
            else if (bounded.IsCylinder)
            {
                return ConvertCylinder(((ExternalBoundedSurface)surface).BaseSurface, boundaries, orientToSurface);
            }
            else if (bounded.IsCone)
            {
                return ConvertCone(((ExternalBoundedSurface)surface).BaseSurface, boundaries, orientToSurface);
            }
            else if (bounded.IsSphere)
            {
                return ConvertSphere(((ExternalBoundedSurface)surface).BaseSurface, boundaries, orientToSurface);
            }
            else if (bounded.IsTorus)
            {
                return ConvertTorus(((ExternalBoundedSurface)surface).BaseSurface, boundaries, orientToSurface);
            }
            else if (bounded.IsEllipCylinder)
            {
                EllipticalCylinder cylinder = (EllipticalCylinder)bounded.BaseSurface;
                Plane plane = new Plane(new Point3D(cylinder.Origin.ToArray()), new Vector3D(cylinder.MajorAxis.ToArray()), new Vector3D(cylinder.MinorAxis.ToArray()));
                // The full ellipse is extruded by the height length along the plane's Z axis and
                // then shifted by the lower bound. A height interval of [2, 5] gives an extrusion
                // of 3 followed by a shift of 2, so the surface spans 2 to 5 along the axis.
                Surface[] surfaces = new Ellipse(plane, Point2D.Origin, cylinder.MajorRadius, cylinder.MinorRadius).ExtrudeAsSurface(plane.AxisZ * cylinder.Height.Length);
                foreach (Surface extruded in surfaces)
                    extruded.Translate(plane.AxisZ * cylinder.Height.LowerBound);

                return surfaces;
            }
            else if (bounded.IsEllipCone)
            {
                EllipticalCone cone = (EllipticalCone)bounded.BaseSurface;
                Plane plane = new Plane(new Point3D(cone.BaseCenter.ToArray()), new Vector3D(cone.MajorAxis.ToArray()), new Vector3D(cone.MinorAxis.ToArray()));
                Ellipse baseEllipse = new Ellipse(plane, Point2D.Origin, cone.MajorRadius, cone.MinorRadius);
                // The top curve is the base ellipse offset by tan(halfAngle) times the height
                // length; a half angle of π/4 with height length 3 gives an offset of 3. The base
                // is then moved to the lower bound of the height and the top to the upper bound,
                // and a ruled surface joins them.
                double offset = System.Math.Tan(cone.HalfAngle) * cone.Height.Length;
                Curve topCurve = (Curve)baseEllipse.Offset(offset, plane.AxisZ);
                baseEllipse.Translate(plane.AxisZ * cone.Height.LowerBound);
                topCurve.Translate(plane.AxisZ * cone.Height.UpperBound);

                return new Surface[] { Surface.Ruled(baseEllipse, topCurve) };
            }
            else if (bounded.BaseSurface is Teigha.Geometry.NurbSurface)
            {
                return ConvertNurbsSurface(bounded.BaseSurface, boundaries);
            }
            else
            {
                errorLog.AppendLine(string.Format("Unsupported base surface: {0}", bounded.BaseSurface));
                return null;
            }
        }

        /// <summary>
        /// reversed is true exactly when IsOuterNormal and orientToSurface differ. For example, an
        /// outer normal on a face not oriented to its surface gives reversed. The cone, sphere and
        /// cylinder converters use the same rule.
        /// </summary>
        Surface[] ConvertTorus(Teigha.Geometry.Surface surface, List<ICurve> boundaries, bool orientToSurface)
        {
            Teigha.Geometry.Torus torus = (Teigha.Geometry.Torus)surface;
            bool reversed = !(torus.IsOuterNormal == orientToSurface);
            var nurbs = new ToroidalSurf(new Point3D(torus.Center.ToArray()), new Vector3D(torus.AxisOfSymmetry.ToArray()), new Vector3D(torus.ReferenceAxis.ToArray()), torus.MajorRadius, torus.MinorRadius, 0);
            return nurbs.GetSurface(boundaries.ToArray(), reversed);
        }

        /// <summary>
        /// The plane through the base center is spanned by the reference axis and axis × reference,
        /// so apexDistance is the signed distance of the apex from the base plane. The axis is
        /// negated when that distance and the half angle have the same sign. For example, distance
        /// 4 with half angle 0.3 flips the axis, while distance 4 with half angle −0.3 keeps it, as
        /// does a zero value.
        /// </summary>
        Surface[] ConvertCone(Teigha.Geometry.Surface surface, List<ICurve> boundaries, bool orientToSurface)
        {
            Teigha.Geometry.Cone cone = (Teigha.Geometry.Cone)surface;
            Plane plane;
            Vector3D axis, referenceAxis;
            bool reversed = !(cone.IsOuterNormal == orientToSurface);
            axis = new Vector3D(cone.AxisOfSymmetry.ToArray());
            referenceAxis = new Vector3D(cone.ReferenceAxis.ToArray());
            Point3D baseCenter = new Point3D(cone.BaseCenter.ToArray());
            plane = new Plane(baseCenter, referenceAxis, Vector3D.Cross(axis, referenceAxis));
            var apexDistance = plane.DistanceTo(new Point3D(cone.Apex.ToArray()));
            var halfAngle = cone.HalfAngle;
            if ((apexDistance > 0 && halfAngle > 0) || (apexDistance < 0 && halfAngle < 0))
            {
                axis.Negate();
            }
            ConicalSurf conical = new ConicalSurf(baseCenter, axis, referenceAxis, cone.BaseRadius, halfAngle, 0);
            return conical.GetSurface(boundaries.ToArray(), reversed);
        }

        Surface[] ConvertSphere(Teigha.Geometry.Surface surface, List<ICurve> boundaries, bool orientToSurface)
        {
            var sphere = (Teigha.Geometry.Sphere)surface;
            bool reversed = !(sphere.IsOuterNormal == orientToSurface);
            // SphericalSurf always receives a non-negative radius; the sign of the Teigha radius
            // is discarded.
            var nurbs = new SphericalSurf(new Point3D(sphere.Center.ToArray()), new Vector3D(sphere.NorthAxis.ToArray()), new Vector3D(sphere.ReferenceAxis.ToArray()), System.Math.Abs(sphere.Radius), 0);
            return nurbs.GetSurface(boundaries.ToArray(), reversed);
        }

        /// <summary>
        /// The frame comes from the Teigha plane's coordinate system, with the normal taken as X ×
        /// Y. The outer loop is swapped to index 0 of the caller's list in place; when it is
        /// already first, the swap changes nothing. An empty list makes boundaries[0] throw, and
        /// ConvertEntity's per-face catch logs that.
        /// </summary>
        Surface[] ConvertPlanarSurface(Teigha.Geometry.Surface surface, List<ICurve> boundaries)
        {
            // Set the outer loop as first in the list
            int outerIndex;
            Vector3D xAxis, yAxis, normal;

            CoordinateSystem3d coordinateSystem = ((Teigha.Geometry.Plane)surface).GetCoordinateSystem();
            outerIndex = UtilityEx.GetOuterIndex(boundaries, 1);

            var first = boundaries[0];
            boundaries[0] = boundaries[outerIndex];
            boundaries[outerIndex] = first;
            Vector3d axis = coordinateSystem.Xaxis;
            xAxis = new Vector3D(axis.ToArray());
            axis = coordinateSystem.Yaxis;
            yAxis = new Vector3D(axis.ToArray());
            normal = Vector3D.Cross(xAxis, yAxis);
            var planarSurf = new PlanarSurf(new Point3D(coordinateSystem.Origin.ToArray()), normal, xAxis, 0);
            return planarSurf.GetSurface(boundaries.ToArray(), false);
        }

        /// <summary>
        /// The cylinder is built as an unbounded surface from origin, axis, reference axis and
        /// radius. Its extent comes entirely from trimming with the boundaries.
        /// </summary>
        Surface[] ConvertCylinder(Teigha.Geometry.Surface surface, List<ICurve> boundaries, bool orientToSurface)
        {
            var cylinder = (Teigha.Geometry.Cylinder)surface;
            bool reversed = !(cylinder.IsOuterNormal == orientToSurface);
            Vector3D axis, referenceAxis;
            axis = new Vector3D(cylinder.AxisOfSymmetry.ToArray());
            referenceAxis = new Vector3D(cylinder.ReferenceAxis.ToArray());
            Point3D origin = new Point3D(cylinder.Origin.ToArray());
            var surf = new CylindricalSurf(origin, axis, referenceAxis, cylinder.Radius, 0);
            return surf.GetSurface(boundaries.ToArray(), reversed);
        }

        /// <summary>
        /// Each loop of the face yields at most one boundary: the single curve when the loop
        /// converts to one edge, a CompositeCurve when it converts to several, and nothing when no
        /// edge converts. Any exception outside a loop is swallowed, so boundaries may be partly
        /// filled on return.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough]
        static void ExtractFaceCurves(Teigha.BoundaryRepresentation.Face face, IList<ICurve> boundaries, bool simplify, StringBuilder log, long handle)
        {
            try
            {
                Curve3d edgeCurve;
                List<ICurve> loopCurves;
                NurbCurve3d nurbCurve;
                EllipticalArc3d ellipticalArc3d;
                EllipticalArc ellipticalArc;
                Point3d point;
                double[] coordinates;

                foreach (Teigha.BoundaryRepresentation.BoundaryLoop loop in face.Loops)
                {
                    loopCurves = new List<ICurve>();
                    try
                    {
                        Teigha.BoundaryRepresentation.LoopEdgeEnumerator edges = loop.GetEdgesStartingFrom(null).GetEnumerator();
                        while (edges.MoveNext())
                        {
                            // An edge whose direction opposes the loop is reversed after
                            // conversion, so the curves of each loop follow the loop direction
                            // head to tail.
                            bool orientedToLoop = edges.IsEdgeOrientToLoop;
                            Teigha.BoundaryRepresentation.Edge edge = edges.Current;
                            edgeCurve = edge.Curve;
                            if (edgeCurve is EllipticalArc3d)
                            {
                                ellipticalArc3d = (EllipticalArc3d)edgeCurve;
                                var arcCs = ellipticalArc3d.GetPlane().GetCoordinateSystem();
                                var plane = new Plane(new Point3D(arcCs.Origin.ToArray()), new Vector3D(arcCs.Xaxis.ToArray()), new Vector3D(arcCs.Yaxis.ToArray()));
                                ellipticalArc = new EllipticalArc(plane, new Point3D(ellipticalArc3d.Center.ToArray()), ellipticalArc3d.MajorRadius, ellipticalArc3d.MinorRadius, ellipticalArc3d.StartAngle, ellipticalArc3d.EndAngle);
                                ICurve curve = ellipticalArc;
                                // With simplify on, an elliptical arc that is a circle is replaced
                                // by an Arc in the same plane with radius RadiusX and the same
                                // parameter domain, placed at the plane origin.
                                if (simplify && ellipticalArc.IsCircle)
                                    curve = new Arc(ellipticalArc.Plane, Point2D.Origin, ellipticalArc.RadiusX, ellipticalArc.Domain.Low, ellipticalArc.Domain.High);
                                if (!orientedToLoop)
                                    curve.Reverse();

                                loopCurves.Add(curve);
                            }
                            else if (edgeCurve is LineSegment3d)
                            {
                                // A line is built from the edge's own vertices, so it spans
                                // exactly the edge rather than the underlying curve.
                                var startPoint = new Point3D(edge.Vertex1.Point.ToArray());
                                Line line = new Line(startPoint, new Point3D(edge.Vertex2.Point.ToArray()));

                                if (!orientedToLoop)
                                    line.Reverse();

                                loopCurves.Add(line);
                            }
                            else if (edgeCurve is NurbCurve3d)
                            {
                                nurbCurve = (NurbCurve3d)edgeCurve;
                                bool rational = nurbCurve.IsRational;
                                int knotCount = nurbCurve.NumberOfKnots;
                                // Weights from a rational curve are folded into homogeneous points
                                // as (x·w, y·w, z·w, w); a non-rational curve uses weight 1.
                                Point4D[] controlPoints = new Point4D[nurbCurve.NumberOfControlPoints];
                                for (int p = 0; p < controlPoints.Length; p++)
                                {
                                    point = nurbCurve.ControlPointAt(p);
                                    coordinates = point.ToArray();
                                    double weight = rational ? nurbCurve.GetWeightAt(p) : 1;
                                    controlPoints[p] = new Point4D(coordinates[0] * weight, coordinates[1] * weight, coordinates[2] * weight, weight);
                                }
                                double[] knots = new double[knotCount];
                                for (int r = 0; r < knotCount; r++)
                                {
                                    knots[r] = nurbCurve.KnotAt(r);
                                }
                                Curve nurbs = new Curve(nurbCurve.Degree, knots, controlPoints, true);
                                ICurve curve = nurbs;
                                if (simplify)
                                {
                                    // Promote may return a simpler curve type; when it returns
                                    // null, the NURBS curve is kept.
                                    ICurve promoted = nurbs.Promote();
                                    if (promoted != null)
                                        curve = promoted;
                                }
                                // An edge may use only part of its NURBS curve. When both ends
                                // exist, SubCurve cuts the curve between the edge's start and end
                                // points; if that fails, the whole curve is kept.
                                if (edgeCurve.HasStartPoint && edgeCurve.HasEndPoint)
                                {
                                    ICurve scToBeReplaced = curve;
                                    ICurve subCurve;
                                    var subCurveStartPoint = new Point3D(edgeCurve.StartPoint.ToArray());
                                    var subCurveEndPoint = new Point3D(edgeCurve.EndPoint.ToArray());
                                    if (scToBeReplaced.SubCurve(subCurveStartPoint, subCurveEndPoint, out subCurve))
                                        curve = subCurve;
                                }

                                if (!orientedToLoop)
                                    curve.Reverse();

                                loopCurves.Add(curve);
                            }
                            else
                            {
                                log.AppendLine(string.Format("GetBrepByIndex() Face{0}.BoundBlock() - Unsupported edge type {1}", handle, edgeCurve));
                            }
                        }
                    }
                    catch (Exception)
                    {
                    }

                    // An exception while walking a loop's edges is swallowed above, so the curves
                    // converted before it still form this loop's boundary.
                    if (loopCurves.Count == 1)
                    {
                        boundaries.Add(loopCurves[0]);
                    }
                    else if (loopCurves.Count > 1)
                    {
                        boundaries.Add(new CompositeCurve(loopCurves, false));
                    }
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Creates an <see cref="XRef"/> out of the current instance.
        /// "Block Tables" are merged in the viewport layout, but grouped in a Block.
        /// A viewport layout shouldn't contain a block with the same name passed to this method or an exception is thrown.
        /// </summary>
        /// <param name="blockName">The name for the block that will be inserted in the <see cref="Viewport.Blocks"/> collection.</param>
        /// <param name="basePoint">The insertion point of the block.</param>
        /// <param name="viewportLayout"><see cref="ViewportLayout"/> where Xref custom entities will be added to.</param>
        /// <param name="exportFileName">If Xref is saved to disk for external reference or embedding specify the file name.</param>
        /// <param name="exportMode">The mode of the block to be created.</param>
        /// <returns>The <see cref="XRef"/> created.</returns>
        ///<include file='ReadAutodesk.xml' path='docs/doc[@for="ReadAutodesk.CreateXRef"]/*' />
        public BlockReference CreateXRef(string blockName, Point3D basePoint, ViewportLayout viewportLayout, string exportFileName = null, WriteAutodesk.blockExportType exportMode = WriteAutodesk.blockExportType.ExternalReference)
        {
            // Both checks run before any state changes, so throwing here leaves the reader and the
            // viewport layout untouched.
            if (viewportLayout.Blocks.ContainsKey(blockName))
                throw new VelsadexException("A block with the same name already exists.");

            if (exportMode == WriteAutodesk.blockExportType.Undefine)
                throw new VelsadexException("Undefined is an invalid exportMode for this scope.");

            LayerEx layer;

            BlockEx xref = new BlockEx();
            // xref.ds receives exportFileName, or the reader's FileName when none is given, and
            // xref.dr receives the export mode.
            if (string.IsNullOrEmpty(exportFileName))
                xref.ds = FileName;
            else
                xref.ds = exportFileName;

            xref.dr = exportMode;

            // Prepend block name to layer names
            const string separator = "|";
            var xrefPrefix = blockName + separator;
            // Every layer except "Defpoints" gets the prefix blockName + "|". With blockName
            // "Site", layer "Walls" becomes "Site|Walls". A layer with no XRefName gets
            // di("Site"), while an existing XRefName "Base" becomes di("Site|Base"), so prefixes
            // build up for nested references.
            for (int i = 0; i < Layers.Count; i++)
            {
                layer = (LayerEx)Layers[i];
                if (layer.Name != "Defpoints")
                {
                    if (string.IsNullOrEmpty(layer.XRefName))
                        layer.di(blockName);
                    else
                        layer.di(xrefPrefix + layer.XRefName);

                    layer.Name = xrefPrefix + layer.Name;
                }
            }

            // Prepend block name to block names specified by block references
            var blockNameMap = new Dictionary<string, string>();
            // The map pairs each old block name with its prefixed name, e.g. "Door" → "Site|Door".
            // ReplaceBlockNames rewrites references in Entities and hands back the renamed block
            // dictionary through ref, which then replaces Blocks; layout entities are adjusted
            // with the same map.
            foreach (KeyValuePair<string, Block> pair in Blocks)
            {
                string prefixedName = xrefPrefix + pair.Key;
                blockNameMap.Add(pair.Key, prefixedName);
            }

            var renamedBlocks = Blocks;
            EntityList.ReplaceBlockNames(blockNameMap, Entities, ref renamedBlocks);
            Blocks = renamedBlocks;

            foreach (KeyValuePair<string, Entity[]> layout in Layouts)
            {
                EntityList.AdjustBlockReferenceBockNames(blockNameMap, layout.Value);
            }

            // Set the owner of each block
            foreach (KeyValuePair<string, Block> pair in Blocks)
            {
                // Every block must be a BlockEx, or an exception is thrown after the layers and
                // block names have already been renamed. Each block's XRefName follows the same
                // rule as the layers: blockName when empty, otherwise the prefix plus the existing
                // name.
                if (!(pair.Value is BlockEx))
                    throw new VelsadexException("Invalid Block type in list. Corrupted Xref?");

                BlockEx block = (BlockEx)pair.Value;
                if (string.IsNullOrEmpty(block.XRefName))
                    block.du(blockName);
                else
                    block.du(xrefPrefix + block.XRefName);
            }

            Dictionary<string, string> nameMap;

            // Text styles and line types are moved into new case-insensitive tables whose keys
            // carry the prefix, and these replace the caches. The name map returned with each
            // table updates references in model entities, layouts and blocks. This must happen
            // before the Fill calls so the viewport receives the prefixed names.
            textStyleCache = RenameTable(TextStyles, blockName, xrefPrefix, out nameMap);
            UpdateTextStyleReferences(nameMap);

            lineTypeCache = RenameTable(LineTypes, blockName, xrefPrefix, out nameMap);
            UpdateLineTypeReferences(nameMap);

            // At this point nameMap holds the line type map from the call above. Every non-empty
            // layer line type name must be one of its keys, or the indexer throws
            // KeyNotFoundException.
            foreach (Layer l2 in Layers)
            {
                if (!string.IsNullOrEmpty(l2.LineTypeName))
                    l2.LineTypeName = nameMap[l2.LineTypeName];
            }

            // Layers, blocks, text styles and line types are copied into the viewport layout only
            // after all renaming is done.
            FillLayers(viewportLayout);
            FillBlocks(viewportLayout);

            FillTextStyles(viewportLayout);
            FillLineTypes(viewportLayout);

            // The top-level entities become the contents of the new block. The block's base point
            // is the reader's BasePoint, separate from the basePoint argument used for the
            // insertion.
            xref.Entities.AddRange(Entities);

            xref.BasePoint = BasePoint;
            viewportLayout.Blocks.Add(blockName, xref);
            // Afterwards Entities is null and the layers, text style cache and blocks are empty,
            // so a loaded drawing can be turned into a reference only once.
            Entities = null;

            Layers.Clear();
            textStyleCache.Clear();
            Blocks.Clear();

            // The reference is placed at basePoint, the insertion point.
            return new BlockReference(new Translation(basePoint.X, basePoint.Y, basePoint.Z), blockName);
        }

        /// <summary>
        /// The same style map is applied to the model entities, to each layout and to the entities
        /// of each block.
        /// </summary>
        void UpdateTextStyleReferences(Dictionary<string, string> nameMap)
        {
            ReplaceTextStyleNames(nameMap, Entities);
            foreach (KeyValuePair<string, Entity[]> layout in Layouts)
                ReplaceTextStyleNames(nameMap, layout.Value);

            foreach (KeyValuePair<string, Block> block in Blocks)
                ReplaceTextStyleNames(nameMap, block.Value.Entities);
        }

        /// <summary>
        /// The same line type map is applied to the model entities, to each layout and to the
        /// entities of each block; each name lookup must succeed, as ReplaceLineTypeNames requires.
        /// </summary>
        void UpdateLineTypeReferences(Dictionary<string, string> nameMap)
        {
            ReplaceLineTypeNames(nameMap, Entities);
            foreach (KeyValuePair<string, Entity[]> layout in Layouts)
                ReplaceLineTypeNames(nameMap, layout.Value);

            foreach (KeyValuePair<string, Block> block in Blocks)
                ReplaceLineTypeNames(nameMap, block.Value.Entities);
        }

        /// <summary>
        /// Each key gets the prefix, e.g. "Standard" → "Site|Standard", in a new case-insensitive
        /// table. The old-to-new pairs go into nameMap, and each item's XRefName becomes blockName
        /// when empty, otherwise the prefix plus the existing name.
        /// </summary>
        Dictionary<string, T> RenameTable<T>(Dictionary<string, T> table, string blockName, string prefix, out Dictionary<string, string> nameMap) where T : class
        {
            Dictionary<string, T> renamed = new Dictionary<string, T>(StringComparer.OrdinalIgnoreCase);
            nameMap = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            string newName;

            // Prepend block name to component names
            foreach (KeyValuePair<string, T> pair in table)
            {
                newName = prefix + pair.Key;
                renamed.Add(newName, pair.Value);
                nameMap.Add(pair.Key, newName);

                // Both dictionaries receive the entry before this type check, so an item that is
                // not XRefNamed throws after its key is already recorded.
                if (!(pair.Value is XRefNamed))
                    throw new VelsadexException("Invalid type in components list. Corrupted Xref?");

                XRefNamed named = (XRefNamed)pair.Value;
                if (string.IsNullOrEmpty(named.XRefName))
                    ((IXRefSettable)named).SetXRefName(blockName);
                else
                    ((IXRefSettable)named).SetXRefName(prefix + named.XRefName);
            }

            return renamed;
        }

        /// <summary>
        /// Only Text entities and the attribute references of BlockReferences are changed. A style
        /// that is empty or absent from the map stays as it is. Block contents are not visited
        /// here, so callers pass each block's entity list separately.
        /// </summary>
        internal static void ReplaceTextStyleNames(Dictionary<string, string> nameMap, IList<Entity> entities)
        {
            foreach (Entity entity in entities)
            {
                if (entity is Text)
                {
                    Text text = (Text)entity;
                    if (!string.IsNullOrEmpty(text.Style) && nameMap.ContainsKey(text.Style))
                        text.Style = nameMap[text.Style];

                }
                else if (entity is BlockReference)
                {
                    BlockReference blockReference = (BlockReference)entity;
                    foreach (KeyValuePair<string, AttributeReference> attribute in blockReference.Attributes)
                    {
                        if (!string.IsNullOrEmpty(attribute.Value.Style) && nameMap.ContainsKey(attribute.Value.Style))
                            attribute.Value.Style = nameMap[attribute.Value.Style];
                    }
                }
            }
        }

        /// <summary>
        /// The lookup uses the indexer directly, so any non-empty line type name missing from the
        /// map throws KeyNotFoundException; entities with an empty name are left alone.
        /// </summary>
        internal static void ReplaceLineTypeNames(Dictionary<string, string> nameMap, IList<Entity> entities)
        {
            foreach (Entity entity in entities)
            {
                if (!string.IsNullOrEmpty(entity.LineTypeName))
                    entity.LineTypeName = nameMap[entity.LineTypeName];
            }
        }

        /// <summary>
        /// Set the camera on a <see cref="Viewport"/> according to the current active viewport referenced in the file header if exists.
        /// </summary>
        /// <param name="viewport">The viewport to work on.</param>
        ///<include file='ReadAutodesk.xml' path='docs/doc[@for="ReadAutodesk.SetView"]/*' />
        public bool SetView(Viewport viewport)
        {
            // The result of ApplyTo on the saved view is returned as is, using the viewport's
            // camera and size.
            return savedView.ApplyTo(viewport.Camera, viewport.Size);
        }

        internal sealed partial class EntityAttributes
        {
            private Teigha.DatabaseServices.Entity ownedEntity;

            private bool isHidden;

            private string textValue;

            private Teigha.DatabaseServices.LineWeight lineWeight;

            private Teigha.Colors.Color color;

            private string styleName;

            private double scale;

            private Teigha.DatabaseServices.ResultBuffer resultBuffer;
        }
    }
}
