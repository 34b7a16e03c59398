/*
 * Converts Teigha drawing entities (arrays of inserted blocks, boundary representations, hatches,
 * proxy entities, points, lines, xlines, arcs, circles and ellipses) into Velsadex entities, as
 * part of the ReadAutodesk reader. Compound objects are exploded into a DBObjectCollection, and
 * each child is read back through ReadEntity or the polyline readers. The results are then wrapped
 * in a new BlockEx, which is registered in data.importedBlocks and referenced by a BlockReference.
 * Simple primitives become one entity each, and ApplyEntityAttributes copies the source's
 * attributes onto it. Each Teigha object created here is disposed once it has been read.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using devDept.Geometry;

using Entity = Teigha.DatabaseServices.Entity;

namespace devDept.Velsadex.Translators
{
    public partial class ReadAutodesk : ReadFileAsyncWithBlocksAndLayers
    {
		/// <summary>Reads an MInsert block as a grid of block references, one for each row and column.</summary>
		/// <param name="e">Current entity.</param>
		private IList<Entities.Entity> CreateMInsertCopies(Entity e, ReadEntityData data)
        {
            Teigha.DatabaseServices.MInsertBlock b = (Teigha.DatabaseServices.MInsertBlock)e;
            int i, j;
            
            // here we compute the x,y offsets
            IList<Entities.Entity> eList = new List<Entities.Entity>(b.Rows * b.Columns);
            // Spacing is applied along the in-plane axes of the plane built from the entity's
            // normal, not along world X and Y, so the grid follows tilted inserts.
            Plane planeRef = PlaneFromNormal(b.Normal.ToArray());
            
            // This single converted reference is the template for every cell. It is never added to
            // the list itself, so cell (0,0) is an untranslated clone of it.
            Entities.Entity blockReference = ConvertBlockReference(e, data);
            Vector3D offsetX = new Vector3D((planeRef.AxisX * b.ColumnSpacing).ToArray());
            Vector3D offsetY = new Vector3D((planeRef.AxisY * b.RowSpacing).ToArray());

            Entities.Entity enClone;

            Vector3D totalOffset;
            for (i = 0; i < b.Rows; i++)
            {
                for (j = 0; j < b.Columns; j++)
                {
                    enClone = (Entities.Entity)blockReference.Clone();
                    // Row index scales the Y step and column index scales the X step. For example,
                    // with RowSpacing 5 and ColumnSpacing 10, the cell at i = 1, j = 2 is shifted
                    // by 5·AxisY + 20·AxisX.
                    totalOffset = new Vector3D((offsetY * i + offsetX * j).ToArray());

                    enClone.Translate(totalOffset);

                    eList.Add(enClone);
                }
            }
            return eList;
        }

        /// <summary>Reads the BrepFaces that make up a Brep.  These  are returned as a block.</summary>
        /// <param name="e">Current entity.</param>
        private Entities.Entity ConvertBrepToBlock(Entity e, ReadEntityData data)
        {
            // The name is only registered when more than one region results; a single region is
            // returned on its own without a block.
            string blockName = UtilityEx.GetUnusedBlockName<BlockEx>(ResourceStrings.GetString(417744798), data.importedBlocks);
            BlockEx block = new BlockEx();
            bool transform;
            Transformation brepTransform;

            // ExtractBrep reports whether the brep's geometry still needs brepTransform applied.
            // The using block disposes the brep after all faces are read.
            using (Teigha.BoundaryRepresentation.Brep brep = ExtractBrep(e, out transform, out brepTransform))
            {
                // This outer catch swallows failures while walking complexes and shells. Regions
                // collected before the failure are kept and still processed below.
                try
                {
                    foreach (Teigha.BoundaryRepresentation.Complex complex in brep.Complexes)
                        foreach (Teigha.BoundaryRepresentation.Shell cs in complex.Shells)
                        {
                            foreach (Teigha.BoundaryRepresentation.Face f in cs.Faces)
                            {
                                // A face that fails to convert is skipped silently, and the
                                // remaining faces are still read.
                                try
                                {
                                    List<Entities.ICurve> entList = new List<Entities.ICurve>();
                                    // Each entry of entList is one loop of the face, read as a
                                    // curve.
                                    ExtractFaceCurves(f, entList, false, errorLog, GetEntityHandle(e));
                                    for (int ip = 0; ip < entList.Count; ip++)
                                    {
                                        // Each loop is broken into its individual curves, sorted
                                        // and oriented end to end, and then joined back into a
                                        // single curve with SmartAdd.
                                        Entities.ICurve[] ent = entList[ip].GetIndividualCurves();
                                        UtilityEx.SortAndOrient(ent, false, true, 0);
                                        entList[ip] = UtilityEx.SmartAdd(ent, false);
                                    }

                                    // When the face's orientation flag is set, every loop is
                                    // reversed before the region is built.
                                    if (f.IsOrientToSurface)
                                    {
                                        foreach (Entities.ICurve curve in entList)
                                            curve.Reverse();
                                    }
                                    
                                    block.Entities.Add(new Entities.Region(entList));
                                }
                                catch { }
                            }
                        }
                }
                catch { }

                // The transform is applied after all regions exist, so each region is moved
                // exactly once.
                if (transform)
                {
                    foreach (Entities.Entity ent in block.Entities)
                        ent.TransformBy(brepTransform);
                }

                // Three outcomes: several regions are wrapped in a block referenced at the origin
                // with unit scale; exactly one region is returned directly with the source's
                // attributes; no regions leads to null.
                if (block.Entities.Count > 1)
                {
                    data.importedBlocks.Add(blockName, block);
                    Entities.BlockReference br = new Entities.BlockReference(0, 0, 0, blockName, 1, 1, 1, 0);
                    ApplyEntityAttributes(br, e, data);
                    
                    return br;
                }
                else if (block.Entities.Count == 1)
                {
                    ApplyEntityAttributes(block.Entities[0], e, data);
                    return block.Entities[0];
                }
            }

            return null;
        }

        /// <summary>Explodes the entity geometry into a new block and returns a reference to it.</summary>
        /// <param name="data">Reading data.</param>
        /// <param name="entity">The resulting block reference.</param>
        /// <param name="source">Current entity.</param>
        /// <param name="blockName">Base name of the new block.</param>
        /// <param name="blockSource">Source type of the new block.</param>
        private void ExplodeToBlockReference(ReadEntityData data, out Entities.Entity entity, Entity source, string blockName, blockSourceType blockSource)
        {
            Teigha.DatabaseServices.DBObjectCollection eS = new Teigha.DatabaseServices.DBObjectCollection();

            try
            {
                // ExplodeGeometry fills eS with new objects. ReadExplodedEntities disposes each
                // child, and the finally block disposes the collection even if reading throws.
                source.ExplodeGeometry(eS);

                List<Entities.Entity> result = ReadExplodedEntities(eS, data);

                // The requested base name is adjusted to one that is not yet used in
                // data.importedBlocks, so repeated explosions of the same kind do not collide.
                string name = UtilityEx.GetUnusedBlockName<BlockEx>(blockName, data.importedBlocks);
                BlockEx blk = new BlockEx();
                blk.BlockSource = blockSource;
                blk.Entities.AddRange(result);
                data.importedBlocks.Add(name, blk);

                entity = new Entities.BlockReference(0, 0, 0, name, 0);
                // The reference is placed on the layer held in data.testLayer rather than on the
                // source entity's layer, and no other attributes are copied.
                entity.LayerIndex = Layers.IndexOf(data.testLayer);
            }
            finally
            {
                eS.Dispose();
            }
        }

        /// <summary>Reads the exploded entities, polylines included, and disposes them.</summary>
        /// <param name="objects">Exploded entities.</param>
        private List<Entities.Entity> ReadExplodedEntities(Teigha.DatabaseServices.DBObjectCollection objects, ReadEntityData data)
        {
            List<Entities.Entity> result = new List<Entities.Entity>();

            foreach (Teigha.DatabaseServices.DBObject obj in objects)
            {
                IEnumerable<Entities.Entity> read = null;

                // Polyline2d is tested before Polyline. Both are read with the value 2;
                // lightweight polylines get a null plane.
                if (obj is Teigha.DatabaseServices.Polyline2d)
                    read = new List<Entities.Entity>(new Entities.Entity[] { ReadPolyline2d((Teigha.DatabaseServices.Polyline2d)obj, 2, data) });
                else if (obj is Teigha.DatabaseServices.Polyline)
                    read = new List<Entities.Entity>(new Entities.Entity[] { ReadPolyline((Teigha.DatabaseServices.Polyline)obj, 2, data, null) });
                else
                    read = ReadEntity((Entity)obj, data);

                // Count() is used because ReadEntity returns an IEnumerable. A null or empty
                // result contributes nothing.
                if (read != null && read.Count() > 0)
                    result.AddRange(read);

                // Each child is disposed right after it is read, whether or not it produced any
                // entities.
                obj.Dispose();
            }

            return result;
        }

        /// <summary>Reads the exploded entities and disposes them.</summary>
        /// <param name="objects">Exploded entities.</param>
        private List<Entities.Entity> ReadEntityList(Teigha.DatabaseServices.DBObjectCollection objects, ReadEntityData data)
        {
            List<Entities.Entity> result = new List<Entities.Entity>();

            foreach (Teigha.DatabaseServices.DBObject obj in objects)
            {
                // Unlike ReadExplodedEntities, polylines are not special-cased here; every
                // exploded object goes through ReadEntity.
                List<Entities.Entity> read = (List<Entities.Entity>)ReadEntity((Entity)obj, data);

                if (read != null && read.Count > 0)
                    result.AddRange(read);

                obj.Dispose();
            }

            return result;
        }
		
		/// <summary>Reads the actual entity as a compositeCurve (Hatch).</summary>
        /// <param name="e">Current entity.</param>
        private List<Entities.Entity> ExplodeHatch(Entity e, ReadEntityData data)
        {
			Teigha.DatabaseServices.Hatch h = e as Teigha.DatabaseServices.Hatch;
            List<Entities.Entity> result = null;
			
            // handling solid hatches separately (solid hatches do not have geometry)
            if (h.PatternName == ResourceStrings.GetString(417746605))
                return ReadSolidHatch(h, data);


			#region Explode all entities

            // handling all hatches (including patterns) like in autocad by exploding entities
            Teigha.DatabaseServices.DBObjectCollection eS = new Teigha.DatabaseServices.DBObjectCollection();
            
			try
            {
                try
                {
				    // A Teigha exception during explosion makes the method return null. The
				    // finally block still disposes eS on that path.
				    h.Explode(eS);
                }
			    catch (Teigha.Runtime.Exception)
                {
                    return null;
                }

			    result = ReadEntityList(eS, data);
            }
            finally
            {
                eS.Dispose();
            }
            #endregion

            // Adding wrapping default block
            string bName = ResourceStrings.GetString(417744771) + h.Id.ToString();
            BlockEx b = new BlockEx();
            b.BlockSource = blockSourceType.Exploded;
            b.Entities.AddRange(result);
            data.importedBlocks.Add(bName, b);

            // The reference uses an identity transformation, because the exploded entities already
            // carry their final coordinates.
            Entities.BlockReference br = new Entities.BlockReference(new Identity(), bName);
            ApplyEntityAttributes(br, e, data);
            List<Entities.Entity> eList = new List<Entities.Entity>() { br };

            return eList;

        }

        /// <summary>Reads the SOLID hatch.</summary>
        /// <param name="hatch">Current entity.</param>
        protected List<Entities.Entity> ReadSolidHatch(Teigha.DatabaseServices.Hatch hatch, ReadEntityData data)
        {
            // All loop geometry is two-dimensional in the hatch's own plane. This plane, built
            // from the hatch's origin and axes, maps each 2D point into 3D world coordinates.
            Teigha.Geometry.CoordinateSystem3d coordSys = hatch.GetPlane().GetCoordinateSystem();
            Plane plane = new Plane(new Point3D(coordSys.Origin.ToArray()), new Vector3D(coordSys.Xaxis.ToArray()), new Vector3D(coordSys.Yaxis.ToArray()));
            List<Entities.ICurve> entList = new List<Entities.ICurve>();

            for (int i = 0; i< hatch.NumberOfLoops; ++i )
            {
                Teigha.DatabaseServices.HatchLoop hatchLoop = hatch.GetLoopAt(i);
                
                // Polyline loops and edge-based loops are handled separately. The LoopType flag is
                // tested with a bitwise AND because it can combine several values.
                if ((hatchLoop.LoopType & Teigha.DatabaseServices.HatchLoopTypes.Polyline) == Teigha.DatabaseServices.HatchLoopTypes.Polyline)
                {
                    // A temporary Polyline with room for one extra vertex is built so that
                    // ReadPolyline can read the loop. It is disposed in the finally block.
                    Teigha.DatabaseServices.Polyline pl = new Teigha.DatabaseServices.Polyline(hatchLoop.Polyline.Count + 1);
                    
					try
					{
						Teigha.DatabaseServices.BulgeVertex b = null;

						// Open polylines need to be closed
						for (int j = 0; j < hatchLoop.Polyline.Count; j++)
						{
							Teigha.DatabaseServices.BulgeVertex v = hatchLoop.Polyline[j];
							pl.AddVertexAt(j, v.Vertex, v.Bulge, 0, 0);

							// The first vertex and its bulge are remembered here so they can be
							// appended again after the last vertex.
							if (j == 0)
								b = new Teigha.DatabaseServices.BulgeVertex(new Teigha.Geometry.Point2d(v.Vertex.X, v.Vertex.Y), v.Bulge);
						}


						// For example, a loop of 4 vertices becomes a 5-vertex polyline whose last
						// vertex repeats the first one with its bulge. An empty loop leaves b
						// null, and nothing is appended.
						if (b != null)
							pl.AddVertexAt(hatchLoop.Polyline.Count, b.Vertex, b.Bulge, 0, 0);
						
						Entities.ICurve polylineCurve = ReadPolyline(pl, 2, data, plane) as Entities.ICurve;
						entList.Add(polylineCurve);
					}
					finally
					{
						pl.Dispose();
					}
                        
                    
                }
                else
                {
                    Teigha.Geometry.Curve2dCollection curveColl = hatch.GetLoopAt(i).Curves;
                    List<Entities.ICurve> curveList = new List<Entities.ICurve>();

                    for (int j = 0; j < curveColl.Count; j++)
                    {
						Teigha.Geometry.Curve2d cs = curveColl[j];
						
						try
						{
							// Each edge type is chosen by comparing its runtime type name with a
							// resource string, and the matching branch then casts the edge to the
							// corresponding Teigha curve type.
							string typeName = cs.GetType().Name;

							if (typeName == ResourceStrings.GetString(417744818))
							{
						            Teigha.Geometry.LineSegment2d line = (Teigha.Geometry.LineSegment2d)cs;

						    	    Point2D ls = new Point2D(line.StartPoint.X, line.StartPoint.Y);
						    	    Point2D le = new Point2D(line.EndPoint.X, line.EndPoint.Y);



						    	    // Both end points are mapped from hatch-plane coordinates to
						    	    // 3D through plane.PointAt.
						    	    curveList.Add(new Entities.Line(plane.PointAt(ls), plane.PointAt(le)));
							}
							else if (typeName == ResourceStrings.GetString(417744814))
							{
							        Teigha.Geometry.CircularArc2d arc = (Teigha.Geometry.CircularArc2d)cs;
						
						            Point2D c = new Point2D(arc.Center.X, arc.Center.Y);
						            Plane p = plane;
						            double arcStartAngle = arc.StartAngle;
									double arcEndAngle = arc.EndAngle;
						
						            // Orient plane if arc is clockwise
						            if (arc.IsClockWise)
						            {
						                p = new Plane(plane.Origin, plane.AxisX, -1 * plane.AxisY);
						                c = p.Project(plane.PointAt(c));
						            }
						
						
						            // Only a sweep that lies within 1e-12 of 2*PI becomes a
						            // full Circle; any other sweep stays an Arc.
						            if (Utility.AreEqual(arc.EndAngle - arc.StartAngle, 2 * Math.PI, 1e-12))
						            {
						                curveList.Add(new Entities.Circle(p, c, arc.Radius));
						            }
						            else
						            {
						            	curveList.Add(new Entities.Arc(p, c, arc.Radius, arcStartAngle, arcEndAngle));
						            }
							}
							else if (typeName == ResourceStrings.GetString(417744858))
							{
							        Teigha.Geometry.EllipticalArc2d ellipsearc = (Teigha.Geometry.EllipticalArc2d)cs;
						
						            Point2D center = new Point2D(ellipsearc.Center.X, ellipsearc.Center.Y);
						
						            Vector3D major = new Vector3D(ellipsearc.MajorAxis.X, ellipsearc.MajorAxis.Y);
						            Vector3D minor = new Vector3D(ellipsearc.MinorAxis.X, ellipsearc.MinorAxis.Y);
						            // The 2D axis directions are mapped into 3D as direction
						            // vectors: the plane's origin is subtracted from the mapped
						            // point, and the result is normalized so that it carries no
						            // length.
						            major = Vector3D.Subtract(plane.PointAt(major), plane.Origin);
						            minor = Vector3D.Subtract(plane.PointAt(minor), plane.Origin);
						            major.Normalize();
						            minor.Normalize();
						            Plane ellipsePlane = new Plane(plane.Origin, major, minor);

						            // The center is expressed in ellipsePlane's own coordinates, because the
						            // Ellipse and EllipticalArc constructors take it relative to
						            // that plane.
						            center = ellipsePlane.Project(plane.PointAt(center));
						
						            if (Utility.AreEqual(ellipsearc.EndAngle - ellipsearc.StartAngle, 2 * Math.PI, 1e-12))
						            {
						                curveList.Add(new Entities.Ellipse(ellipsePlane, center, ellipsearc.MajorRadius, ellipsearc.MinorRadius));
						            }
						            else
						            {
						                curveList.Add(new Entities.EllipticalArc(ellipsePlane, center, ellipsearc.MajorRadius, ellipsearc.MinorRadius, ellipsearc.StartAngle, ellipsearc.EndAngle));
						            }
							}
							else if (typeName == ResourceStrings.GetString(417744880))
							{
						            Teigha.Geometry.NurbCurve2d spline = (Teigha.Geometry.NurbCurve2d)cs;
						
						            Point4D[] controlPoints = new Point4D[spline.NumControlPoints];
						            // Rational control points are stored in homogeneous form, with
						            // each coordinate multiplied by its weight. For example, point
						            // (2, 4, 0) with weight 0.5 becomes (1, 2, 0, 0.5).
						            if (spline.IsRational)
						            {
						                for(int k = 0; k < controlPoints.Length; ++k)
						                {
						                    Teigha.Geometry.Point2d controlPoint = spline.GetControlPointAt(k);
						                    double weight = spline.GetWeightAt(k);

						                    Point3D cp = plane.PointAt(controlPoint.X, controlPoint.Y);

						                    controlPoints[k] = new Point4D(cp.X * weight, cp.Y * weight, cp.Z * weight, weight);
						                }
						            }
						            else
						            {
						                for (int k = 0; k < controlPoints.Length; ++k)
						                {
						                    Teigha.Geometry.Point2d controlPoint = spline.GetControlPointAt(k);

						                    Point3D cp = plane.PointAt(controlPoint.X, controlPoint.Y);

						                    controlPoints[k] = new Point4D(cp.X, cp.Y, cp.Z);
						                }

						            }

						            double[] knots = new double[spline.Knots.Count];
						            for(int k = 0; k < knots.Length; ++k)
						            {
						                knots[k] = spline.Knots[k];
						            }
						
						            List<double> kn; List<Point4D> cps;
						
						            // The raw knots and control points are passed through
						            // GetBrepKnotsAndControlPoints, and only its outputs kn and
						            // cps are used to build the curve.
						            GetBrepKnotsAndControlPoints(spline.Degree, knots, controlPoints, out kn, out cps); 

                                    Entities.Curve splineCurve;
                                    try
                                    {
                                        splineCurve = new Entities.Curve(spline.Degree, kn.ToArray(), cps.ToArray(), true);
                                    }
                                    catch (Exception)
                                    {
                                        // If the Curve constructor rejects the data, the whole
                                        // method returns null and discards all loops read so far.
                                        // The finally block below still disposes the edge.
                                        return null;
                                    }

                                    curveList.Add(splineCurve);
							}
						}
						finally
						{
							if (cs != null)
								cs.Dispose();
						}
                    }

					// The edges of one loop are joined into a CompositeCurve when there are
					// several. A single edge is used as it is, and a loop with no recognized edges
					// is dropped.
					if (curveList.Count > 1)
						entList.Add(new Entities.CompositeCurve(curveList));
                    else if (curveList.Count == 1)
                        entList.Add(curveList[0]);
                }
            }

            List<Entities.Entity> eList = null;
            // All loops together form a single HatchRegion. When no loop yields a curve, the
            // method returns null instead of an empty list.
            if (entList.Count > 0)
            {
                eList = new List<Entities.Entity>();
                Entities.Entity ent = new Entities.HatchRegion(entList);

                ApplyEntityAttributes(ent, hatch, data);
                eList.Add(ent);
            }

            return eList;
        }
        
        /// <summary>Reads the actual entity as an exploded block. This includes - Proxy entities (explosion).</summary>
        /// <param name="e">Current entity.</param>
        private Entities.Entity ExplodeProxyEntity(Entity e, ReadEntityData data)
        {
			Teigha.DatabaseServices.ProxyEntity r = e as Teigha.DatabaseServices.ProxyEntity;
            List<Entities.Entity> result = null;

            // exploding
            Teigha.DatabaseServices.DBObjectCollection eS = new Teigha.DatabaseServices.DBObjectCollection();
			
            try
            {
                try
                {
				    // A Teigha exception during explosion returns null, and eS is still disposed
				    // by the finally block.
				    r.ExplodeGeometry(eS);
                }
			    catch (Teigha.Runtime.Exception)
                {
                    return null;
                }
			
                // Polylines among the exploded pieces are read by the dedicated polyline readers
                // through ReadExplodedEntities.
                result = ReadExplodedEntities(eS, data);
            }
            finally
            {
                eS.Dispose();
            }


            // Adding wrapping default block
            string name = ResourceStrings.GetString(417744866) + r.Id.ToString();
            BlockEx blk = new BlockEx();
            blk.BlockSource = blockSourceType.Exploded;
            blk.Entities.AddRange(result);
            data.importedBlocks.Add(name, blk);
            Entities.BlockReference bref = new Entities.BlockReference(new Identity(), name);
            ApplyEntityAttributes(bref, e, data);

            return bref;
        }

        /// <summary>Reads the actual entity as a point. This includes - Points.</summary>
        /// <param name="e">Current entity.</param>
        private Entities.Entity ReadPoint(Entity e, ReadEntityData data)
        {
			Teigha.DatabaseServices.DBPoint p = e as Teigha.DatabaseServices.DBPoint;
			
			// The position is copied component by component into a new point.
			double[] pt = p.Position.ToArray();
            Entities.Point ep = new Entities.Point(pt[0], pt[1], pt[2]);
            ApplyEntityAttributes(ep, p, data);

            return ep;
        }
        /// <summary>Reads the actual entity as a line. This includes - Lines.</summary>
        /// <param name="e">Current entity.</param>
        private Entities.Entity ReadLine(Entity e, ReadEntityData data)
        {
			Teigha.DatabaseServices.Line l = (e is Teigha.DatabaseServices.Line) ? (Teigha.DatabaseServices.Line)e : null;
			
			double[] start = l.StartPoint.ToArray();
            double[] end = l.EndPoint.ToArray();
            Entities.Line eLine = new Entities.Line(start[0], start[1], start[2], end[0], end[1], end[2]);	
			
            // A line with zero thickness stays a plain Line. Otherwise it is extruded into a Plain
            // mesh along its normal. For example, thickness 2 with normal (0, 0, 1) extrudes by
            // (0, 0, 2).
            if (l.Thickness == 0)
            {
                ApplyEntityAttributes(eLine, l, data);
                return eLine;
            }
            else
            {
				Vector3D extrusion = new Vector3D(l.Normal.X, l.Normal.Y, l.Normal.Z);
                Entities.Entity thickLine = eLine.ExtrudeAsMesh(extrusion * l.Thickness, 0, devDept.Velsadex.Entities.Mesh.natureType.Plain);
                ApplyEntityAttributes(thickLine, l, data);
                return thickLine;
            }
		}
		/// <summary>Reads the actual entity as a xline. This includes - Xlines.</summary>
        /// <param name="e">Current entity.</param>
        private Entities.Entity ReadXline(Entity e, ReadEntityData data)
        {
			Teigha.DatabaseServices.Xline x = (e is Teigha.DatabaseServices.Xline) ? (Teigha.DatabaseServices.Xline)e : null;

            // The xline keeps the source's base point and unit direction unchanged.
            Xline ei = new Xline(new Point3D(x.BasePoint.ToArray()), new Vector3D(x.UnitDir.ToArray()));
            ApplyEntityAttributes(ei, x, data);
            
            return ei;
		}
        /// <summary>Reads the actual entity as a arc. This includes - Arcs.</summary>
        /// <param name="e">Current entity.</param>
        private Entities.Entity ReadArc(Entity e, ReadEntityData data)
        {
			Teigha.DatabaseServices.Arc a = e as Teigha.DatabaseServices.Arc;
			
			Entities.Arc eArc; Entities.Entity thickArc;
			
			Plane plane = PlaneFromNormal(a.Normal.ToArray());
            double endAngle = a.EndAngle;
            // FixEndAngle receives endAngle by reference and may adjust it against the start
            // angle. The adjusted value is used both for the sweep test and for the arc itself.
            Utility.FixEndAngle(a.StartAngle, ref endAngle);

            // Arcs with a radius or sweep of 1e-12 or less are treated as degenerate, and the
            // method returns null for them.
            if (a.Radius > 1e-12 && Math.Abs(endAngle - a.StartAngle) > 1e-12)
            {
				eArc = new Entities.Arc(plane, new Point3D(a.Center.X, a.Center.Y, a.Center.Z), a.Radius, a.StartAngle, endAngle);

                if (a.Thickness == 0)
                {
                    ApplyEntityAttributes(eArc, a, data);
                    return eArc;
                }
                else
                {
                    // A thick arc is extruded along its plane's Z axis scaled by the thickness,
                    // and only the first surface returned is kept.
                    thickArc = ((Entities.Circle)eArc).ExtrudeAsSurface(eArc.Plane.AxisZ * a.Thickness)[0];
                    ApplyEntityAttributes(thickArc, a, data);
                    return thickArc;
                }
            }

            return null;
		}
        /// <summary>Reads the actual entity as a circle. This includes - Circles.</summary>
        /// <param name="e">Current entity.</param>
        private Entities.Entity ReadCircle(Entity e, ReadEntityData data)
        {
			Teigha.DatabaseServices.Circle c = (e is Teigha.DatabaseServices.Circle) ? (Teigha.DatabaseServices.Circle)e : null;
			
			Entities.Circle eCir; Entities.Entity thickCir;
			
			Plane plane = PlaneFromNormal(c.Normal.ToArray());
            
            // A circle whose radius is 1e-12 or less produces null. A positive thickness turns the
            // circle into the first surface of its extrusion along the plane normal.
            if (c.Radius > 1e-12)
            {
                eCir = new Entities.Circle(plane, new Point3D(c.Center.ToArray()), c.Radius);
                if (c.Thickness == 0)
                {
                    ApplyEntityAttributes(eCir, c, data);
                    return eCir;
                }
                else
                {
                    thickCir = eCir.ExtrudeAsSurface(eCir.Plane.AxisZ * c.Thickness)[0];
                    ApplyEntityAttributes(thickCir, c, data);
                    return thickCir;
                }
            }

            return null;
        }
        /// <summary>Reads the actual entity as an ellipticalArc. This includes Ellipses and Arcs.</summary>
        /// <param name="e">Current entity.</param>
        private Entities.Entity ReadEllipse(Entity e, ReadEntityData data)
        {
			Teigha.DatabaseServices.Ellipse el = (e is Teigha.DatabaseServices.Ellipse) ? (Teigha.DatabaseServices.Ellipse)e : null;
			
			double endAngle;
			Teigha.Geometry.Vector3d vec;
			Entities.EllipticalArc eEllipse;
			Plane ocs;
			Vector3D zAxis = new Vector3D();
			Vector3D majorAxis;
			Vector3D minorAxis;
			Vector3D xAxis = new Vector3D();
													
			vec = el.Normal;
			
			Transformation.AutocadOCS(new Vector3D(vec.X, vec.Y, vec.Z), out zAxis, out xAxis);

			vec = el.MajorAxis;		
			majorAxis = new Vector3D(vec.X, vec.Y, vec.Z);

			vec = el.MinorAxis;		
			minorAxis = new Vector3D(vec.X, vec.Y, vec.Z);

			
			// The ellipse plane is spanned by the major and minor axes at the world origin. The
			// center is passed separately to the EllipticalArc constructor.
			ocs = new Plane(Point3D.Origin, majorAxis, minorAxis);
			
			endAngle = el.EndParam;
			// An end parameter below the start is wrapped forward by 2π. For example, start 5 and
			// end 1 give end ≈ 7.283, a sweep of about 2.283.
			if (endAngle < el.StartParam)
				endAngle = endAngle + 2*Math.PI;						

			// Either radius or the sweep at 1e-12 or below is treated as degenerate, and the
			// method returns null.
			if (el.MajorRadius > 1e-12 && el.MinorRadius > 1e-12 && Math.Abs(endAngle - el.StartParam) > 1e-12)
            {
				eEllipse = new Entities.EllipticalArc(ocs, new Point3D(el.Center.X, el.Center.Y, el.Center.Z), el.MajorRadius, el.MinorRadius, el.StartParam , endAngle);
                ApplyEntityAttributes(eEllipse, el, data);
                return eEllipse;
            }
			
			return null;
		}
	}
}
