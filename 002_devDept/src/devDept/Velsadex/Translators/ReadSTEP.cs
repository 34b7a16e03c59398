/*
 * Converts a STEP model, parsed by StepModelLoader, into entities, block definitions and layers,
 * optionally adding the file's loose wires and points. DoWork runs on the background worker and
 * hands off to ReadSTEPHighRes, which picks one of three paths: an assembly whose root block
 * references other blocks, a flat list of blocks that each become a block or top-level solids, or
 * bare surfaces converted directly. Block and surface conversion is split into chunks and run with
 * Parallel.For through BlockConversionJob and SurfaceConversionJob. Blocks land in a concurrent
 * dictionary and surfaces in one result slot each. Solids are assembled by CreateSolid, which
 * renumbers the STEP edge and vertex ids into dense arrays and rewrites the face loops to match.
 * Exceptions are appended to errorLog, and Result is true only when the chosen path completed and
 * Entities was assigned.
 */
using System;
using System.Collections;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading.Tasks;
using devDept.Velsadex.Entities;
using devDept.Geometry;

namespace devDept.Velsadex.Translators
{
	#region ReadSTEP
	/// <summary>
	/// Reads .stp files.
	/// </summary>
	public partial class ReadSTEP : ReadFileAsyncWithBlocksAndLayers
	{
		#region Constructors

		/// <summary>
		/// The optional parameter <paramref name="includeWires"/> also imports wires and points.
		/// </summary>
		public ReadSTEP(Stream stream, bool includeWires = false) : base(stream)
		{
			// Copied into a readonly field, so the choice is fixed for the lifetime of this
			// reader.
			includeWiresAndPoints = includeWires;
		}

		/// <summary>
		/// The optional parameter <paramref name="includeWires"/> also imports wires and points.
		/// </summary>	
		public ReadSTEP(string fileName, bool includeWires = false) : base(fileName)
		{
			// Same as the stream constructor; the base class receives the file name and opens the
			// data itself.
			includeWiresAndPoints = includeWires;
		}
		#endregion

		/// <summary>Specifies the type of units supported by the translator.</summary>
		public override supportedLinearUnitsType SupportedLinearUnitsType => supportedLinearUnitsType.UnitsAndFeet;

		/// <summary>
		/// When true, ReadSTEPHighRes first collects the loader's circle curves, trimmed curves,
		/// composite curves and cartesian points as top-level entities, before any block is read.
		/// </summary>
		readonly bool includeWiresAndPoints;
		/// <summary>
		/// Defaults to true and is read by every curve and surface builder. It turns circular
		/// ellipses into circles and lets B-spline surfaces be promoted to simpler forms. When
		/// false, the raw NURBS and ellipse geometry is kept.
		/// </summary>
		bool simplify = true;

		/// <summary>
		/// If <b>true</b> objects are simplified to their analytic form (when possible), however it slows down the import.
		/// </summary>		
		public bool Simplify
		{
			get { return simplify; }
			set { simplify = value; }
		}

		/// <summary>
		/// Entry point the asynchronous base reader calls on its worker thread; all import work
		/// happens in ReadSTEPHighRes.
		/// </summary>
		protected internal override void DoWork(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
		{
            UtilityEx.IsDefinedAtRuntime();
			ReadSTEPHighRes(worker, doWorkEventArgs);
		}

		/// <summary>
		/// Sets Result to true only when the selected conversion path reported completion and
		/// Entities was assigned. A failed load, a stopped parallel pass or any exception leaves
		/// Result false. An exception's message is appended to errorLog.
		/// </summary>
		void ReadSTEPHighRes(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
		{
			bool bComplete = false;
			bool bResult = false;

			try
			{			
				// The counter is reached through the type, so it is static and shared by every
				// ReadSTEP. Resetting it makes the temporary ids assigned during this import start
				// again from zero.
				StepTranslator.StepEntity.nextTempId = 0;
				// Units stay Unitless until the loader has delivered data. They are then taken
				// from the root block in the assembly path, or from the loader in the other paths.
				Units = linearUnitsType.Unitless;

				// Top-level entities accumulate here and become Entities only at the end, and only
				// if bComplete is true.
				List<Entity> ent = new List<Entity>();
				
                StepModelLoader reader = new StepModelLoader();

				// When LoadWorkUnit returns false, nothing below runs and Result stays false.
				if (reader.LoadWorkUnit(this, worker, doWorkEventArgs))
				{
					if (includeWiresAndPoints)
					{
						List<StepTranslator.StepEntity> listFeature = new List<StepTranslator.StepEntity>();
						// The list is filled by reference. Each item either holds a list of
						// referenced entities or wraps a list of entities, and both kinds are
						// unwrapped below.
						reader.getCircleCurves(ref listFeature);

						foreach (StepTranslator.StepEntity sf in listFeature)
						{
							// ReferencingStepEntity and EntityReference expose their children
							// through different members, so they are handled separately. Items of
							// any other kind are skipped.
							if (sf is ReferencingStepEntity)
							{
                                ReferencingStepEntity data = (ReferencingStepEntity)sf;
								ReadFeature(data.referencedEntities, ent, reader.GetAngularUnits(), simplify, errorLog);
							}
							else if (sf is EntityReference)
							{
                                EntityReference data = (EntityReference)sf;
								ReadFeature(data.Entities, ent, reader.GetAngularUnits(), simplify, errorLog);
							}
						}
					}

					// ResolveBlocks fills stepBlock with the model's root. listStepBlock receives
					// every block definition from getBlocks.
					StepTranslator.StepBlock stepBlock = new StepTranslator.StepBlock();
					List<StepTranslator.StepBlock> listStepBlock = new List<StepTranslator.StepBlock>();
					reader.getBlocks(ref listStepBlock);

					reader.ResolveBlocks(ref stepBlock, ref listStepBlock);

                    // A root that references other blocks means the file is an assembly. Its
                    // definitions become named blocks, and a single reference to the root is the
                    // only top-level entity added here.
                    if (stepBlock.blockRefs.Count > 0)
                    {
                        Units = stepBlock.LinearUnits;

                        ConcurrentDictionary<string, Block> blocks = new ConcurrentDictionary<string, Block>();

                        // All definitions are converted first, so the root and the block
                        // references can later find any block by name.
                        bComplete = GenerateBlocksParallel(reader, listStepBlock, blocks, worker, doWorkEventArgs);

                        // The root is read on this thread into the same dictionary. ReadBlock uses
                        // TryAdd, so if a definition already holds the root's name, the entry
                        // added first is the one kept.
                        ReadBlock(stepBlock, reader.GetAngularUnits(), blocks);

                        // A plain snapshot of the concurrent dictionary, enumerated while entries
                        // are added to Blocks.
                        Dictionary<string, Block> dict = blocks.ToDictionary(el => el.Key, el => el.Value);

                        // One counter serves every name collision, so suffixes rise across
                        // different names. If "Part" and then "Bolt" both clash, they become
                        // "Part_1" and "Bolt_2". The order depends on how the dictionary
                        // enumerates.
                        int cnt = 1;
                        Dictionary<string, string> renamedBlocks = new Dictionary<string, string>();
                        foreach (KeyValuePair<string, Block> kvp in dict)
                        {
                            if (Blocks.ContainsKey(kvp.Key))
                            {
                                string oldName = kvp.Key;
                                string newName = oldName + "_" + cnt++;
                                Blocks.Add(newName, kvp.Value);
                                // Maps each original name to its suffixed name, so
                                // BlockReferenceAssembly can point references at the renamed
                                // definition.
                                renamedBlocks.Add(oldName, newName);
                            }
                            else
                                Blocks.Add(kvp.Key, kvp.Value);
                        }

                        // References are attached only after every definition is in Blocks,
                        // because each BlockReference is built against that dictionary.
                        foreach (StepTranslator.StepBlock block in listStepBlock)
                        {
                            ReadBlockRefs(block, Blocks, renamedBlocks);
                        }

                        // The whole assembly is shown through one reference to the root at the
                        // origin, with no rotation.
                        ent.Add(new BlockReference(0, 0, 0, stepBlock.Name, 0));
                    }
					else
					{
						// There is no assembly root, so the units come from the loader as a whole.
						Units = reader.GetLinearUnits();
						
						// getBlocks takes the list by reference. The surface-only branch below
						// runs only when getBlocks set it to null.
						if (listStepBlock != null)
						{
							foreach (StepTranslator.StepBlock block in listStepBlock)
							{
								// Layer names starting with the "KDNLayerProperty" prefix create
								// no layer, so those blocks keep their existing SortKey.
								if (block.Layer != null && !block.Layer.StartsWith("KDNLayerProperty"))
									LayersAssignment(block);
							}

							ConcurrentDictionary<string, Block> blocks = new ConcurrentDictionary<string, Block>();
							bComplete = GenerateBlocksParallel(reader, listStepBlock, blocks, worker, doWorkEventArgs);
							// Blocks is replaced wholesale by the converted definitions, so any
							// earlier content is discarded.
							Blocks = blocks.ToDictionary(el => el.Key, el => el.Value);

							// Each StepBlock---> separate block
							if (bComplete)
							foreach (StepTranslator.StepBlock block in listStepBlock)
							{
								// Only the first entity decides the outcome. If it is a Solid3D,
								// all of the block's entities move to the top level and the
								// definition is removed. Otherwise a reference to the block is
								// placed at the origin. Blocks with no entities add nothing and
								// stay in Blocks. Nothing is added at all when the parallel pass
								// did not complete.
								List<Entity> entlist = Blocks[block.Name].Entities;
								if (entlist.Count > 0)
								{
                                    if (entlist[0] is Solid3D)
                                    {
                                        ent.AddRange(entlist);
                                        Blocks.Remove(block.Name);
                                    }
                                    else
                                    {
                                        BlockReference blkRef = new BlockReference(0, 0, 0, block.Name, 0);
                                        ent.Add(blkRef);
                                    }
                                }
							}
						}
						// Read brep data directly.
						else
						{
							// Without blocks, every surface the loader knows is converted straight
							// into top-level entities.
							List<StepTranslator.StepSurface> listStepSurface = new List<StepTranslator.StepSurface>();
							reader.getSurfacesList(ref listStepSurface);

							foreach (StepTranslator.StepSurface surface in listStepSurface)
							{
								// Layers are resolved before conversion, because ReadSurface
								// copies each surface's SortKey into the LayerIndex of the
								// entities it creates.
								LayersAssignment(surface);
							}

							// ent is shared with the conversion, and the converted surfaces are
							// appended in the loader's surface order.
							bComplete = GenerateEntitiesParallel(listStepSurface, ent, reader.GetAngularUnits(), worker, doWorkEventArgs);
						}
					}

					if (bComplete)
					{
						// Product information is requested only after a successful conversion,
						// just before the entity array is published.
						reader.GetProductInfo();
						Entities = ent.ToArray();
						bResult = true;
					}
				}
			}
			catch (Exception e)
			{
                // An exception thrown inside Parallel.For reaches this point wrapped in an
                // AggregateException, so only that wrapper's message is logged.
                errorLog.AppendLine(e.Message);
            }

			Result = bResult;
		}

		/// <summary>
		/// Reads the features in list order, appending whatever each one produces to ent.
		/// </summary>
		void ReadFeature(List<StepTranslator.StepEntity> listFeature,
						 List<Entity> ent,
                         angularUnitsType angType,
                         bool simpl,
			             StringBuilder errorLog)
		{
			foreach (StepTranslator.StepEntity sf in listFeature)
			{
				ReadFeature(sf, angType, simpl, errorLog, ent);
			}
		}

		/// <summary>
		/// Turns one STEP entity into a Point, a trimmed curve, a CompositeCurve or a plain curve.
		/// An entity that yields null is dropped without being added, although the curve builders
		/// may log it. A colour found on the entity is applied by entity, and a layer is registered
		/// only when contextRef is set.
		/// </summary>
		void ReadFeature(StepTranslator.StepEntity sf, 
                         angularUnitsType angType,
                         bool simpl,
						 StringBuilder errorLog, 
                         List<Entity> ent)
		{
			Entity tempEntity = null;
			double[] fillColor = null;

			if (sf is StepTranslator.CartesianPoint)
			{
				StepTranslator.CartesianPoint cp = (StepTranslator.CartesianPoint)sf;
				// The point is drawn with size 4, and its colour, if any, is applied further down
				// like every other feature's colour.
				tempEntity = new Velsadex.Entities.Point(cp.Coordinates[0], cp.Coordinates[1], cp.Coordinates[2], 4f);

				if (cp.ColorValues != null)
					fillColor = cp.ColorValues;
			}
			else if (sf is StepTranslator.Trimmed_Curve)
			{
				StepTranslator.Trimmed_Curve tCurve = (StepTranslator.Trimmed_Curve)sf;

				// A trimmed curve goes through the angle-aware overload, so trim parameters given
				// in degrees are converted for circles and ellipses.
				tempEntity = (Entity)CreateCurve(new StepTranslator.StepCurve(tCurve), angType, simpl, errorLog);

				if (tempEntity != null)
				{
					if (tCurve.ColorValues != null)
						fillColor = tCurve.ColorValues;
				}
			}
			else if (sf is StepCompositeCurve)
			{
				StepCompositeCurve ccurve = (StepCompositeCurve)sf;

				List<ICurve> rs = new List<ICurve>();
				foreach (StepCurveItem comp in ccurve.Curves)
				{
					// Each segment is built from its parent curve. The ID is copied so the
					// resulting entity's EntityData carries the parent's id.
					ICurve ic = CreateCurve(new StepTranslator.StepCurve(comp.Parent_Curve) { ID = comp.Parent_Curve.Id }, angType, simpl, errorLog);

					if (ic != null)
					{
						bool sense = true;
						if (comp.Parent_Curve is StepTranslator.Trimmed_Curve)
						{
							sense = ((StepTranslator.Trimmed_Curve)comp.Parent_Curve).sense;
						}

						// The segment is reversed when "has .DISCONTINUOUS." equals sense. For
						// example, a continuous segment with sense false gives false^false = false
						// and is reversed. A continuous segment with sense true is kept. A
						// discontinuous segment with sense true is reversed. Parents that are not
						// trimmed curves count as sense true.
						if (!(comp.Transition.Contains(".DISCONTINUOUS.") ^ sense))
						{
							ic.Reverse();
						}
						rs.Add(ic);
					}
				}

				if (rs.Count > 0)
				{
					if (ccurve.ColorValues != null)
						fillColor = ccurve.ColorValues;

					// Only segments that could be built are joined. A segment that fails is left
					// out, and the composite simply skips it.
					tempEntity = new CompositeCurve(rs, false);
				}
			}
			else
			{
				// Other entities use the overload without angle units, which builds the underlying
				// geometry without applying any trimming.
				tempEntity = (Entity)CreateCurve(new StepTranslator.StepCurve(sf), simpl, errorLog);

				if (tempEntity != null)
				{
					if (sf.ColorValues != null)
						fillColor = sf.ColorValues;
				}
			}

			if (tempEntity != null)
			{
				// The entity's colour overrides the layer colour only when the STEP data carried
				// colour values.
				if (fillColor != null)
				{
					tempEntity.ColorMethod = colorMethodType.byEntity;
					tempEntity.Color = Utility.DoubleArrayToColor(fillColor);
				}
				// LayersAssignment registers the layer in Layers and stores its index on
				// sf.SortKey.
				if (sf.contextRef != null)
					LayersAssignment(sf);
				ent.Add(tempEntity);
			}
		}

		/// <summary>
		/// Sequential counterpart of GenerateBlocksParallel. It reports progress after each block
		/// and returns false as soon as UpdateWorkerStatus returns false, leaving the remaining
		/// blocks unread.
		/// </summary>
		bool GenerateBlocks(
			StepModelLoader reader,
			IList<StepTranslator.StepBlock> listStepBlock,
			ConcurrentDictionary<string, Block> result,
			BackgroundWorker worker,
			DoWorkEventArgs doWorkEventArgs)
		{
			int progressIndex;
			int cnt = listStepBlock.Count;
			for (progressIndex = 0; progressIndex < cnt; progressIndex++)
			{
				StepTranslator.StepBlock stepSurfaceData = listStepBlock[progressIndex];
				ReadBlock(stepSurfaceData, reader.GetAngularUnits(), result);
                if (!UpdateWorkerStatus(progressIndex, cnt, LoadingText, worker, doWorkEventArgs))
					return false;
			}

            // The bar is pushed to 100 percent only when every block was processed.
            UpdateProgress(100, 100, LoadingText, worker, false);

			return true;
		}

		/// <summary>
		/// Packs all shared state into one BlockConversionJob whose ConvertChunk serves as the body
		/// of a Parallel.For, with one iteration per chunk. An empty list returns true at once,
		/// without any progress update.
		/// </summary>
		bool GenerateBlocksParallel(
			StepModelLoader reader,
			IList<StepTranslator.StepBlock> listStepBlock,
			ConcurrentDictionary<string, Block> result,
			BackgroundWorker worker,
			DoWorkEventArgs doWorkEventArgs)
		{
			BlockConversionJob job = new BlockConversionJob();
			job.Owner = this;
			job.BlockList = listStepBlock;
			job.Loader = reader;
			job.Output = result;
			job.Worker = worker;
			job.WorkArgs = doWorkEventArgs;
			job.Succeeded = true;
			job.BlockCount = job.BlockList.Count;

			if (job.BlockCount == 0)
				return true;

			// GetCpuCount splits BlockCount into chunks and returns their number. ConvertChunk
			// treats ChunkLengths[chunk] as the chunk's first block index and ChunkCounts[chunk]
			// as its size.
			job.ChunkCount = UtilityEx.GetCpuCount(job.BlockCount, out job.ChunkLengths, out job.ChunkCounts);
			job.ChunkOffsets = new int[job.ChunkCount];

			// Parallel.For returns only when every chunk has finished, so the dictionary is
			// complete once this line completes.
			Parallel.For(0, job.ChunkCount, new Action<int, ParallelLoopState>(job.ConvertChunk));

			// Succeeded starts as true and is read only after the loop, for the final progress
			// update and the return value.
			if (job.Succeeded)
				UpdateProgress(100, 100, LoadingText, job.Worker, false);

			return job.Succeeded;
		}

		/// <summary>
		/// Builds one Block from a StepBlock in a fixed order: plain surfaces, then the surfaces of
		/// each faceted brep, then solids built from brep data, all given the block's colour. It is
		/// added with TryAdd so that parallel chunks can call it. When a name repeats, the first
		/// block added is kept.
		/// </summary>
		private void ReadBlock(StepTranslator.StepBlock sb, angularUnitsType angType, ConcurrentDictionary<string, Block> blockCollection)
		{
			Block blk = new Block();

			blk.Units = sb.LinearUnits;

			// The colour is computed once and shared by every surface and solid of the block.
			// Surfaces with their own colour override it inside ReadSurface.
			Color color = getColorFromStepBlock(sb);
			if (sb.Surfaces.Count > 0)
			{
		        List<Entity> entities = new List<Entity>();
				ReadSurfaces(sb.Surfaces, entities, angType, color);
				blk.Entities.AddRange(entities);
			}
			if (sb.FacetedBrepList.Count > 0)
			{
                List<Entity> entities = new List<Entity>();
				foreach (StepTranslator.FaceBrep faceBrep in sb.FacetedBrepList)
				{
					ReadSurfaces(faceBrep.listOfSurface, entities, angType, color);
				}

				blk.Entities.AddRange(entities);
			}
			if (sb.BrepList.Count > 0)
			{
				foreach (StepTranslator.solidData sdb in sb.BrepList)
				{
					// Brep records with an empty vertex table are skipped without producing a
					// solid.
					if (sdb.getuniqueVertex_PointTbl().Count > 0)
					{
						// CreateSolid returns null when any edge curve cannot be built, and such a
						// brep is dropped from the block.
						Solid3D solid = CreateSolid(sb, angType, sdb);

						if (solid != null)
						{
							solid.ColorMethod = colorMethodType.byEntity;
							solid.Color = color;
							// The solid takes the block's layer index and stores the block name as
							// EntityData.
							solid.LayerIndex = sb.SortKey;
							solid.EntityData = sb.Name;
							blk.Entities.Add(solid);
						}
					}
				}
			}

            blockCollection.TryAdd(sb.Name, blk);
		}

		/// <summary>
		/// Appends a BlockReference for each of the block's references to the block's own entity
		/// list, using the block's units. The block must already be in blocks; otherwise the
		/// indexer throws KeyNotFoundException.
		/// </summary>
		private void ReadBlockRefs(StepTranslator.StepBlock block, Dictionary<string, Block> blocks, Dictionary<string, string> renamedBlocks)
		{
			Block blk = blocks[block.Name];

			if (block.BlockRefList.Count > 0)
			{
				foreach (StepTranslator.StepBlockRef sbf in block.BlockRefList)
				{
					BlockReferenceAssembly(sbf, blk.Entities, blk.Units, blocks, renamedBlocks);
				}
			}
		}

		/// <summary>
		/// The value -1 in the first component means no colour, which gives Beige. Components in
		/// the range 0 to 1 are scaled by 255, truncated and clamped to 0 to 255. For example, 0.5
		/// gives 127 and 1.2 gives 306, which is clamped to 255.
		/// </summary>
		static Color getColorFromStepBlock(StepTranslator.StepBlock sb)
		{
			Color color = Color.Beige;
			if (sb.ColorValues[0] != -1)
			{
				int red = (int)(sb.ColorValues[0] * 255);
				int green = (int)(sb.ColorValues[1] * 255);
				int blue = (int)(sb.ColorValues[2] * 255);
				Utility.LimitRange(0, ref red, 255);
				Utility.LimitRange(0, ref green, 255);
				Utility.LimitRange(0, ref blue, 255);
				color = Color.FromArgb(red, green, blue);
			}
			return color;
		}

		/// <summary>
		/// Builds a B-rep solid in this order: faces from STEP curve ids, a dense edge array sorted
		/// by id, segment ids rewritten to edge indices, surfaces assigned, unused edges compacted
		/// away, a dense vertex array, edge endpoints rewritten to vertex indices, and edges
		/// oriented. Returns null as soon as any edge curve fails to build.
		/// </summary>
		Solid3D CreateSolid(StepTranslator.StepBlock sb, angularUnitsType angType, StepTranslator.solidData sdb)
		{
			List<StepTranslator.StepSurface> outerSurfaces;
			// The outer shell's surfaces are used first. If the shell is empty, the brep's own
			// surfaces are used, and if those are empty too, the whole block's surfaces.
			if (sdb.outer.getlistofSurafces.Count > 0 || sdb.Surfaces.Count > 0)
				outerSurfaces = sdb.outer.getlistofSurafces.Count > 0 ? sdb.outer.getlistofSurafces : sdb.Surfaces;
			else
				outerSurfaces = sb.Surfaces;

			Solid3D.Face[] faces = CreateFaces(outerSurfaces);

			Solid3D.Face[][] inners = new Solid3D.Face[sdb.inners.Count][];
			for (int i = 0; i < sdb.inners.Count; i++)
			{
				StepTranslator.Shell shell = sdb.inners[i];
				inners[i] = CreateFaces(shell.getlistofSurafces);
			}

			// The edge table maps STEP ids to curves. The ids are sorted so dense indices follow
			// ascending id. For example, ids 17, 4 and 9 become indices 2, 0 and 1.
			Solid3D.Edge[] edges = new Solid3D.Edge[sdb.getuniqueEdge_CurveTbl().Count];
			int index = 0;

			SortedDictionary<int, StepTranslator.StepCurve> sortedCurves = new SortedDictionary<int, StepTranslator.StepCurve>();
			foreach (DictionaryEntry entry in sdb.getuniqueEdge_CurveTbl())
			{
				sortedCurves.Add((int)entry.Key, (StepTranslator.StepCurve)entry.Value);
			}

			Dictionary<int, int> indexMap = new Dictionary<int, int>();
			foreach (KeyValuePair<int, StepTranslator.StepCurve> kvp in sortedCurves)
			{
				ICurve curve = CreateCurve(kvp.Value, angType, simplify, errorLog);
				// One curve that cannot be built abandons the whole solid, since faces would
				// otherwise point at missing edges.
				if (curve == null)
					return null;

				// The endpoints are still STEP vertex ids at this stage. They are rewritten to
				// dense vertex indices once the vertex array exists.
				edges[index] = new Solid3D.Edge(curve, kvp.Value.pointIDs[0], kvp.Value.pointIDs[1]);
				indexMap.Add(kvp.Key, index);
				index++;
			}

			// CreateFaces stored STEP curve ids in the segments, and this converts them to
			// positions in edges. A segment whose id is missing from the edge table makes the
			// dictionary throw.
			RemapCurveIndices(faces, indexMap);
			foreach (Solid3D.Face[] innerFaces in inners)
			{
				RemapCurveIndices(innerFaces, indexMap);
			}

			// Shell index 0 marks the outer shell, and inner shell i is tagged i + 1 on the edges
			// it uses.
			AssignSurfaces(0, outerSurfaces, faces, angType, edges);
			for (int i = 0; i < inners.Length; i++)
			{
				AssignSurfaces(i + 1, sdb.inners[i].getlistofSurafces, inners[i], angType, edges);
			}

			// Runs after AssignSurfaces, whose Parents entries are face indices and are unaffected
			// by compacting the edge array.
			RemoveUnusedEdges(faces, inners, ref edges);

			Point3D[] vertices = new Point3D[sdb.getuniqueVertex_PointTbl().Count];
			index = 0;

			SortedDictionary<int, StepTranslator.StepPoint> sortedPoints = new SortedDictionary<int, StepTranslator.StepPoint>();
			foreach (DictionaryEntry entry in sdb.getuniqueVertex_PointTbl())
			{
				sortedPoints.Add((int)entry.Key, (StepTranslator.StepPoint)entry.Value);
			}

			indexMap.Clear();
			// Starting from the extreme values lets the first vertex set both corners. The box
			// defines the repair tolerance below.
			Point3D min = Point3D.MaxValue;
			Point3D max = Point3D.MinValue;
			foreach (KeyValuePair<int, StepTranslator.StepPoint> kvp in sortedPoints)
			{
				Solid3D.Vertex vertex = new Solid3D.Vertex(kvp.Value.Coordinates);

				if (vertex.X < min.X)
					min.X = vertex.X;
				if (vertex.Y < min.Y)
					min.Y = vertex.Y;
				if (vertex.Z < min.Z)
					min.Z = vertex.Z;
				if (vertex.X > max.X)
					max.X = vertex.X;
				if (vertex.Y > max.Y)
					max.Y = vertex.Y;
				if (vertex.Z > max.Z)
					max.Z = vertex.Z;

				vertices[index] = vertex;
				indexMap.Add(kvp.Key, index);
				index++;
			}

			foreach (Solid3D.Edge edge in edges)
			{
				// Rewrites STEP vertex ids to positions in vertices, using the id-to-index map
				// built in the loop above.
				edge.StartPointIndex = indexMap[edge.StartPointIndex];
				edge.EndPointIndex = indexMap[edge.EndPointIndex];
			}

			// Needs dense vertex indices, which is why it runs only after the remapping above.
			OrientEdges(vertices, edges);

			Solid3D solid = new Solid3D(vertices, edges, faces, false) { Inners = inners };
			// The second repair pass uses 0.1 percent of the bounding box diagonal as its
			// tolerance. For example, a 100 × 100 × 100 box has a diagonal of about 173.2, which
			// gives 0.173.
			UtilityEx.RepairSolid(solid);
			UtilityEx.RepairSolid(solid, new Size3D(min, max).Diagonal * 0.001);
			UtilityEx.ValidateSolid(solid);

			return solid;
		}

		/// <summary>
		/// Drops edges that no face loop references and rewrites segment indices to match. For
		/// example, with 5 edges of which 0, 2 and 3 are used, newIndices is [0, -1, 1, 2, -1] and
		/// the result holds 3 edges. Every segment refers to a used edge, so -1 never reaches a
		/// segment.
		/// </summary>
		static void RemoveUnusedEdges(Solid3D.Face[] faces, Solid3D.Face[][] inners, ref Solid3D.Edge[] edges)
		{
			int count = edges.Length;
			int usedCount = 0;
			bool[] used = new bool[count];

			MarkUsedEdges(faces, used, ref usedCount);
			foreach (Solid3D.Face[] innerFaces in inners)
			{
				MarkUsedEdges(innerFaces, used, ref usedCount);
			}

			int[] newIndices = new int[count];
			int index = 0;
			for (int i = 0; i < count; i++)
			{
				if (used[i])
				{
					newIndices[i] = index;
					index++;
				}
				else
				{
					newIndices[i] = -1;
				}
			}

			Solid3D.Edge[] result = new Solid3D.Edge[usedCount];

			RemapCurveIndices(faces, newIndices);
			foreach (Solid3D.Face[] innerFaces in inners)
			{
				RemapCurveIndices(innerFaces, newIndices);
			}

			index = 0;
			for (int i = 0; i < count; i++)
			{
				if (used[i])
				{
					result[index] = edges[i];
					index++;
				}
			}

			edges = result;
		}

		/// <summary>
		/// Counts each distinct edge index once, however many loops share it, so usedCount matches
		/// the size of the compacted array.
		/// </summary>
		static void MarkUsedEdges(Solid3D.Face[] faces, bool[] used, ref int usedCount)
		{
			foreach (Solid3D.Face face in faces)
			{
				foreach (Solid3D.Loop loop in face.Loops)
				{
					for (int i = 0; i < loop.Segments.Length; i++)
					{
						int curveIndex = loop.Segments[i].CurveIndex;
						if (!used[curveIndex])
						{
							used[curveIndex] = true;
							usedCount = usedCount + 1;
						}
					}
				}
			}
		}

		/// <summary>
		/// Array overload for the dense old-to-new remap produced by RemoveUnusedEdges.
		/// </summary>
		static void RemapCurveIndices(Solid3D.Face[] faces, int[] newIndices)
		{
			foreach (Solid3D.Face face in faces)
			{
				foreach (Solid3D.Loop loop in face.Loops)
				{
					for (int i = 0; i < loop.Segments.Length; i++)
					{
						loop.Segments[i].CurveIndex = newIndices[loop.Segments[i].CurveIndex];
					}
				}
			}
		}

		/// <summary>
		/// Dictionary overload for STEP-id-to-index maps. An index missing from the map throws
		/// KeyNotFoundException.
		/// </summary>
		static void RemapCurveIndices(Solid3D.Face[] faces, Dictionary<int, int> indexMap)
		{
			foreach (Solid3D.Face face in faces)
			{
				foreach (Solid3D.Loop loop in face.Loops)
				{
					for (int i = 0; i < loop.Segments.Length; i++)
					{
						loop.Segments[i].CurveIndex = indexMap[loop.Segments[i].CurveIndex];
					}
				}
			}
		}

		/// <summary>
		/// Makes one Face per surface, whose loops hold OrientedEdges carrying STEP curve ids and
		/// orientations, not yet edge indices. Empty trim lists produce no loop, so outerIndex is
		/// shifted to keep pointing at the same list. For example, sizes [0, 3, 4] with outerIndex
		/// 2 give loops [L1, L2] and outerIndex 1.
		/// </summary>
		static Solid3D.Face[] CreateFaces(List<StepTranslator.StepSurface> surfaces)
		{
			int count = surfaces.Count;
			Solid3D.Face[] faces = new Solid3D.Face[count];

			for (int i = 0; i < count; i++)
			{
				StepTranslator.StepSurface surface = surfaces[i];
				Solid3D.Face face = new Solid3D.Face();

				// The value -1 in the first colour component means the face has no colour of its
				// own.
				if (surface.ColorValues[0] != -1)
					face.Color = Utility.DoubleArrayToColor(surface.ColorValues);

				face.Sense = surface.Sense;

				List<List<StepTranslator.StepCurve>> trimCurves = new List<List<StepTranslator.StepCurve>>();
				int outerIndex = surface.GetTrimCurves(ref trimCurves);

				int loopCount = trimCurves.Count;
				List<Solid3D.Loop> loops = new List<Solid3D.Loop>(loopCount);
				for (int j = 0; j < loopCount; j++)
				{
					if (trimCurves[j].Count == 0)
					{
						if (outerIndex >= j)
							outerIndex--;
					}
					else
					{
						Solid3D.OrientedEdge[] segments = new Solid3D.OrientedEdge[trimCurves[j].Count];
						for (int k = 0; k < trimCurves[j].Count; k++)
						{
							// Orientation is looked up with the original list index j, not the
							// loop's kept position, so it stays aligned with trimCurves.
							segments[k] = new Solid3D.OrientedEdge(trimCurves[j][k].ID, surface.curveOrientation[j][k]);
						}

						Solid3D.Loop loop = new Solid3D.Loop(segments, surface.faceBoundSense[j]);
						loops.Add(loop);
					}
				}

				// Moves the outer loop to the front. A negative or zero index leaves the order
				// unchanged.
				if (outerIndex > 0)
				{
					Solid3D.Loop tempLoop = loops[0];
					loops[0] = loops[outerIndex];
					loops[outerIndex] = tempLoop;
				}

				face.Loops = loops.ToArray();
				faces[i] = face;
			}

			return faces;
		}

		/// <summary>
		/// For each edge, compares the summed squared distances between the curve ends and the
		/// vertices, in the given order and swapped, and swaps the indices when the swapped match
		/// is closer. For example, a curve from (0,0,0) to (10,0,0) whose indices point to (10,0,0)
		/// then (0,0,0) gives 200 against 0, so the indices are swapped.
		/// </summary>
		static void OrientEdges(Point3D[] vertices, Solid3D.Edge[] edges)
		{
			for (int i = 0; i < edges.Length; i++)
			{
				Solid3D.Edge edge = edges[i];

				double startToStart = Point3D.DistanceSquared(edge.Curve.StartPoint, vertices[edge.StartPointIndex]);
				double endToEnd = Point3D.DistanceSquared(edge.Curve.EndPoint, vertices[edge.EndPointIndex]);
				double endToStart = Point3D.DistanceSquared(edge.Curve.EndPoint, vertices[edge.StartPointIndex]);
				double startToEnd = Point3D.DistanceSquared(edge.Curve.StartPoint, vertices[edge.EndPointIndex]);

				if (startToStart + endToEnd > endToStart + startToEnd)
					Utility.Swap(ref edge.StartPointIndex, ref edge.EndPointIndex);

				// The cast succeeds because CreateSolid filled the array with Solid3D.Vertex
				// instances.
				Solid3D.Vertex startVertex = (Solid3D.Vertex)vertices[edge.StartPointIndex];
				int[] parents = startVertex.Parents;
				if (parents == null)
				{
					// Each endpoint records the edge index once. A closed edge whose ends share
					// one vertex is not added twice, because the second check finds it.
					startVertex.Parents = new int[] { i };
				}
				else if (!parents.Contains(i))
				{
					int length = parents.Length;
					Array.Resize(ref startVertex.Parents, length + 1);
					startVertex.Parents[length] = i;
				}

				Solid3D.Vertex endVertex = (Solid3D.Vertex)vertices[edge.EndPointIndex];
				parents = endVertex.Parents;
				if (parents == null)
				{
					endVertex.Parents = new int[] { i };
				}
				else if (!parents.Contains(i))
				{
					int length = parents.Length;
					Array.Resize(ref endVertex.Parents, length + 1);
					endVertex.Parents[length] = i;
				}
			}
		}

		/// <summary>
		/// Sequential surface reader for blocks. A one-slot array reuses ReadSurface's slot-based
		/// output, null entries are skipped, and color serves as the fallback colour.
		/// </summary>
		void ReadSurfaces(IList<StepTranslator.StepSurface> listStepSurface, List<Entity> entCol, angularUnitsType angType, Color color)
		{
			int count = listStepSurface.Count;
			for (int i = 0; i < count; i++)
			{
				StepTranslator.StepSurface stepSurfaceData = listStepSurface[i];

				Entity[][] output = new Entity[1][];
				ReadSurface(output, 0, angType, stepSurfaceData, color);
				foreach (Entity currEnt in output[0])
				{
					if (currEnt != null)
					{
						entCol.Add(currEnt);
					}
				}
			}
		}

		/// <summary>
		/// For each face, collects its edge curves loop by loop, tags every edge with shellIndex,
		/// and builds the analytic surface from the joined loops. The parent recorded on an edge is
		/// the face's position i within this surface list, so inner shells number their faces from
		/// zero again. An edge holds at most two parents, and any later face overwrites the second.
		/// </summary>
		void AssignSurfaces(int shellIndex, IList<StepTranslator.StepSurface> surfaces, IList<Solid3D.Face> faces, angularUnitsType angType, Solid3D.Edge[] edges)
		{
			int count = surfaces.Count;
			for (int i = 0; i < count; i++)
			{
				StepTranslator.StepSurface surface = surfaces[i];
				Solid3D.Face face = faces[i];

				List<ICurve> loops = new List<ICurve>();
				for (int j = 0; j < face.Loops.Length; j++)
				{
					Solid3D.Loop loop = face.Loops[j];
					ICurve[] curves = new ICurve[loop.Segments.Length];

					for (int k = 0; k < loop.Segments.Length; k++)
					{
						Solid3D.OrientedEdge segment = loop.Segments[k];
						Solid3D.Edge edge = edges[segment.CurveIndex];
						edge.ShellIndex = shellIndex;
						curves[k] = edge.Curve;

						if (edge.Parents == null)
						{
							edge.Parents = new int[] { i };
						}
						else
						{
							Array.Resize(ref edge.Parents, 2);
							edge.Parents[1] = i;
						}
					}

					// A loop with several segments becomes a CompositeCurve, and a single segment
					// is passed as is. Empty loops contribute nothing.
					if (loop.Segments.Length > 1)
						loops.Add(new CompositeCurve(curves, false));
					else if (loop.Segments.Length == 1)
						loops.Add(curves[0]);
				}

				AnalyticSurf analyticSurf = CreateSurface(angType, surface, loops.ToArray());
				// When CreateSurface yields null, face.Surface keeps whatever value it already
				// had.
				if (analyticSurf != null)
					face.Surface = analyticSurf;
			}
		}

		/// <summary>
		/// Retrieves Surfaces present.
		/// </summary>
		/// <param name="listStepSurface"></param>
		/// <param name="entCol"></param>
		/// <param name="angType"></param>
		/// <param name="worker"></param>
		/// <param name="doWorkEventArgs"></param>
		bool GenerateEntities(IList<StepTranslator.StepSurface> listStepSurface, List<Entity> entCol, angularUnitsType angType, BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
		{
            // Converts the surfaces one at a time with Beige as the fallback colour. It reports
            // progress after each one and stops with false when UpdateWorkerStatus returns false.
            int progressIndex;
			int stepSurfaceDataCnt = listStepSurface.Count;
			for (progressIndex = 0; progressIndex < stepSurfaceDataCnt; progressIndex++)
			{
				StepTranslator.StepSurface stepSurfaceData = listStepSurface[progressIndex];

				Entity[][] output = new Entity[1][];
				ReadSurface(output, 0, angType, stepSurfaceData, Color.Beige);
				foreach (Entity currEnt in output[0])
				{
					if (currEnt != null)
					{
						entCol.Add(currEnt);
					}
				}

				if (!UpdateWorkerStatus(progressIndex, stepSurfaceDataCnt, LoadingText, worker, doWorkEventArgs))
					return false;
			}

            UpdateProgress(100, 100, LoadingText, worker, false);

			return true;
		}

		/// <summary>
		/// Each chunk writes only to Results[j] for its own indices, so no locking is needed.
		/// Concatenating the slots afterwards keeps the loader's order whatever the thread
		/// scheduling.
		/// </summary>
		bool GenerateEntitiesParallel(IList<StepTranslator.StepSurface> listStepSurface, List<Entity> entCol, angularUnitsType angType, BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
		{
			SurfaceConversionJob job = new SurfaceConversionJob();
			job.Owner = this;
			job.Surfaces = listStepSurface;
			job.AngularUnits = angType;
			job.Worker = worker;
			job.WorkArgs = doWorkEventArgs;
			job.Succeeded = true;
			job.SurfaceCount = job.Surfaces.Count;

			if (job.SurfaceCount == 0)
				return true;

			// Split like the block job: ChunkSizes holds each chunk's first surface index and
			// ChunkCounts its length.
			job.ChunkTotal = UtilityEx.GetCpuCount(job.SurfaceCount, out job.ChunkSizes, out job.ChunkCounts);
			job.ChunkIndices = new int[job.ChunkTotal];
			job.Results = new Entity[job.SurfaceCount][];

			Parallel.For(0, job.ChunkTotal, new Action<int, ParallelLoopState>(job.ConvertChunk));

			for (int i = 0; i < job.SurfaceCount; i++)
			{
				// ReadSurface assigns its slot on every path, using an empty array when nothing
				// was produced, so each slot handled by a chunk holds an array here.
				entCol.AddRange(job.Results[i]);
			}

			if (job.Succeeded)
				UpdateProgress(100, 100, LoadingText, job.Worker, false);

			return job.Succeeded;
		}

		/// <summary>
		/// Joins each trim-curve list into one loop, moves the outer loop to the front, then
		/// dispatches on the surface type to build trimmed surfaces. Each result gets its colour,
		/// layer and index data. The result array, or an empty array, is stored in
		/// entReturn[index], so parallel callers each write to a distinct slot.
		/// </summary>
		void ReadSurface(Entity[][] entReturn, int index, angularUnitsType angType, StepTranslator.StepSurface sd, Color partColor)
		{
			if (sd.SurfaceType != StepTranslator.SurfaceGeomType.Unknown)
			{
				Surface[] surfaceRes = null;

				// Assemble trim curves
				List<ICurve> loops = new List<ICurve>();

				List<List<StepTranslator.StepCurve>> listCurve = new List<List<StepTranslator.StepCurve>>();
				int trimSense = sd.GetTrimCurves(ref listCurve);

				for (int i = 0; i < listCurve.Count; i++)
				{
					// Curve orientations are indexed by the list position i. A list whose curves
					// all fail yields no loop.
					ICurve trimCurves = ReadSubLoops(listCurve[i], angType, sd.curveOrientation[i]);

					if (trimCurves != null)
						loops.Add(trimCurves);
				}

				// The index of the outer loop is used only when it refers to a loop that was kept.
				// The value -1 leaves the order unchanged.
				if (trimSense > -1 && trimSense < loops.Count)
					SwapFirstLoop(loops, trimSense);

				switch (sd.SurfaceType)
				{
					case StepTranslator.SurfaceGeomType.Nurbs:
						{
							surfaceRes = ReadBSplineSurfaceWithKnots(sd, loops.ToArray());
						}
						break;
					case StepTranslator.SurfaceGeomType.Bounded:
						{
							surfaceRes = ReadBSplineSurfaceWithMultiplicities(sd, loops.ToArray());
						}
						break;
					case StepTranslator.SurfaceGeomType.QuasiUniformSurface:
						{
							surfaceRes = ReadUniformBSplineSurface(sd, loops.ToArray());
						}
						break;
					case StepTranslator.SurfaceGeomType.Plane:
						{
							surfaceRes = ReadPlaneSurface(sd, loops.ToArray());
						}
						break;
					case StepTranslator.SurfaceGeomType.Cylinder:
						{
							surfaceRes = ReadCylindricalSurface(sd, loops.ToArray());
						}
						break;
					case StepTranslator.SurfaceGeomType.Cone:
						{
							surfaceRes = ReadConicalSurface(sd, loops.ToArray(), angType);
						}
						break;
					case StepTranslator.SurfaceGeomType.Torus:
						{
							surfaceRes = ReadToroidalSurface(sd, loops.ToArray());
						}
						break;
					case StepTranslator.SurfaceGeomType.Degenerate_Toridal_Surface:
						{
							surfaceRes = ReadDegeneratedToroidalSurface(sd, loops.ToArray());
						}
						break;
					case StepTranslator.SurfaceGeomType.Sphere:
						{
							surfaceRes = ReadSphericalSurface(sd, loops.ToArray());
						}
						break;
					case StepTranslator.SurfaceGeomType.SurfaceOfRevolution:
						{
							surfaceRes = ReadRevolvedSurface(sd, loops.ToArray(), angType);
						}
						break;
					case StepTranslator.SurfaceGeomType.SurfaceOfLinearExtrusion:
						{
							surfaceRes = ReadTabulatedSurface(sd, loops.ToArray(), angType);
						}
						break;
					case StepTranslator.SurfaceGeomType.Offset_Surface:
						{
							surfaceRes = ReadOffsetSurface(sd, loops.ToArray(), angType);
						}
						break;
					default:
						// An unhandled but known type is logged by index, and an empty array is
						// stored below.
						errorLog.AppendLine("Surface type not correct for :" + sd.Index);
						surfaceRes = null;
						break;
				}

				if (surfaceRes != null)
				{
					foreach (Surface curr in surfaceRes)
					{
						if (curr != null)
						{
							curr.EntityData = sd.Index;
							Color surfaceColor = partColor;
							// The surface's own colour overrides the part colour. It is scaled by
							// 255 and truncated, so 0.2, 0.4 and 0.6 give 51, 102 and 153.
							if (sd.ColorValues[0] != -1)
							{
								surfaceColor = Color.FromArgb((int)(sd.ColorValues[0] * 255),
															  (int)(sd.ColorValues[1] * 255),
															  (int)(sd.ColorValues[2] * 255));
							}
							curr.ColorMethod = colorMethodType.byEntity;
							curr.Color = surfaceColor;

							curr.EntityData = sd.Index;
							curr.LayerIndex = sd.SortKey;
							curr.FreeCache();
						}
					}

					// Copied element by element, keeping null entries. ReadSurfaces and
					// GenerateEntities skip them, while the parallel path appends each slot's
					// array as is.
					entReturn[index] = new Entity[surfaceRes.Length];

					for (int i = 0; i < surfaceRes.Length; i++)
						entReturn[index][i] = surfaceRes[i];
				}
				else
				{
					entReturn[index] = new Entity[0];
				}
			}
			else
			{
				entReturn[index] = new Entity[0];
			}
		}

		/// <summary>
		/// Swaps the outer loop into position 0. The caller has already checked that trimSense is
		/// within range.
		/// </summary>
		static void SwapFirstLoop(List<ICurve> loops, int trimSense)
		{
			if (loops.Count > 0)
			{
				ICurve tempCurve = loops[0];
				loops[0] = loops[trimSense];
				loops[trimSense] = tempCurve;
			}
		}

		/// <summary>
		/// Needs both a context reference and a layer name. Otherwise SortKey is left unchanged.
		/// </summary>
		void LayersAssignment(StepTranslator.StepEntity a)
		{
			if (a.contextRef != null && a.contextRef.LayerName != null)
				a.SortKey = AddFontLayer(a.contextRef.LayerName);
		}

		/// <summary>
		/// A block without a layer name keeps its current SortKey.
		/// </summary>
		void LayersAssignment(StepTranslator.StepBlock b)
		{
			if (b.Layer == null)
				return;
			
			b.SortKey = AddFontLayer(b.Layer);
		}

		/// <summary>
		/// Only the context reference is checked here, so a null LayerName is still passed on to
		/// create a layer.
		/// </summary>
		void LayersAssignment(StepTranslator.StepSurface sh)
		{
			if (sh.geometry.contextRef == null)
				return;

			sh.SortKey = AddFontLayer(sh.geometry.contextRef.LayerName);
		}

		/// <summary>
		/// Looks up an equal Layer with IndexOf, which depends on how Layer compares. If none is
		/// found, the new layer is appended and its position returned. For example, with two layers
		/// present, a new name gets index 2.
		/// </summary>
		int AddFontLayer(string Name)
		{
			Layer newLayer = new Layer(Name);
			int index = Layers.IndexOf(newLayer);
			if (index == -1)
			{
				index = Layers.Count;
				Layers.Add(newLayer);
			}
			return index;
		}

		/// <summary>
		/// Builds the untrimmed analytic surface used for solid faces and for offset bases. Some
		/// cases ignore trimCurves. An unknown type is logged and returns null.
		/// </summary>
		AnalyticSurf CreateSurface(angularUnitsType angType, StepTranslator.StepSurface sd, ICurve[] trimCurves)
		{
			AnalyticSurf surfaceRes = null;
			switch (sd.SurfaceType)
			{
				case StepTranslator.SurfaceGeomType.Nurbs:
					surfaceRes = ReadBSplineSurfaceWithKnotsAnalytic(sd);
					break;
				case StepTranslator.SurfaceGeomType.Bounded:
					surfaceRes = ReadBSplineSurfaceWithMultiplicitiesAnalytic(sd, trimCurves);
					break;
				case StepTranslator.SurfaceGeomType.QuasiUniformSurface:
					surfaceRes = ReadUniformBSplineSurfaceAnalytic(sd, trimCurves);
					break;
				case StepTranslator.SurfaceGeomType.Plane:
					surfaceRes = ReadPlaneSurfaceAnalytic(sd, trimCurves);
					break;
				case StepTranslator.SurfaceGeomType.Cylinder:
					surfaceRes = ReadCylindricalSurfaceAnalytic(sd, trimCurves);
					break;
				case StepTranslator.SurfaceGeomType.Cone:
					surfaceRes = ReadConicalSurfaceAnalytic(sd, trimCurves, angType);
					break;
				case StepTranslator.SurfaceGeomType.Torus:
					surfaceRes = ReadToroidalSurfaceAnalytic(sd, trimCurves);
					break;
				case StepTranslator.SurfaceGeomType.Degenerate_Toridal_Surface:
					surfaceRes = ReadDegeneratedToroidalSurfaceAnalytic(sd, trimCurves);
					break;
				case StepTranslator.SurfaceGeomType.Sphere:
					surfaceRes = ReadSphericalSurfaceAnalytic(sd, trimCurves);
					break;
				case StepTranslator.SurfaceGeomType.SurfaceOfRevolution:
					surfaceRes = ReadRevolvedSurfaceAnalytic(sd, angType);
					break;
				case StepTranslator.SurfaceGeomType.SurfaceOfLinearExtrusion:
					surfaceRes = ReadTabulatedSurfaceAnalytic(sd, trimCurves, angType);
					break;
				case StepTranslator.SurfaceGeomType.Offset_Surface:
					surfaceRes = ReadOffsetSurfaceAnalytic(sd, trimCurves, angType);
					break;
				default:
					errorLog.AppendLine("Surface type not correct for :" + sd.Index);
					break;
			}

			return surfaceRes;
		}

		Surface[] ReadSphericalSurface(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			double[] location = new double[3];
			double[] Axis = new double[3];
			double[] Ref_directionAxis = new double[3];
			double radius = 0;

			sd.GetSphereData(ref location, ref radius, ref Axis, ref Ref_directionAxis);

			// Passing the inverted Sense lets the surface builder flip the face when the STEP face
			// is reversed, which the sibling readers do the same way.
			return new SphericalSurf(
				new Point3D(location),
				new Vector3D(Axis),
				new Vector3D(Ref_directionAxis),
				radius, sd.Index).GetSurface(trimCurve, !sd.Sense);
		}

		SphericalSurf ReadSphericalSurfaceAnalytic(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			double[] location = new double[3];
			double[] Axis = new double[3];
			double[] Ref_directionAxis = new double[3];
			double radius = 0;

			sd.GetSphereData(ref location, ref radius, ref Axis, ref Ref_directionAxis);

			// The analytic sphere keeps the STEP frame and radius, and trimming and sense are
			// applied later through the face.
			return new SphericalSurf(
				new Point3D(location),
				new Vector3D(Axis),
				new Vector3D(Ref_directionAxis),
				radius, sd.Index);
		}

		Surface[] ReadToroidalSurface(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			double[] location = new double[3];
			double[] Axis = new double[3];
			double[] Ref_directionAxis = new double[3];
			double radius = 0;
			double minor_radius = 0;

			sd.GetTorusData(ref location, ref radius, ref minor_radius, ref Axis, ref Ref_directionAxis);

			return new ToroidalSurf(
				new Point3D(location),
				new Vector3D(Axis),
				new Vector3D(Ref_directionAxis),
				radius, minor_radius, sd.Index).GetSurface(trimCurve, !sd.Sense);
		}

		/// <summary>
		/// Looks through the pieces of the first trim curve for a planar piece whose plane contains
		/// the axis line from origin. The direction from the axis to that piece's start point is
		/// the candidate X axis, and the result is a rotation about axisHelper by its angle to
		/// axis. Returns null when no such piece or direction exists. The tolerance is 1e-6 of the
		/// control box diagonal, so a diagonal of 50 gives 5e-5.
		/// </summary>
		static Rotation FindOrigin(ICurve[] rc, Point3D origin, Vector3D axis, Vector3D axisHelper)
		{
			// Try find out real XAxis by projecting first curve inside a plane to the main Z axis.
			if (rc.Length != 0)
			{
				ICurve[] curves = rc[0].GetIndividualCurves();
				double diag = Surface.TotalControlBoundingBox(curves).Diagonal;
				double linTol = diag * 1e-6;

				foreach (ICurve ct in curves)
				{
					Plane pln;
					if (ct.IsPlanar(linTol, out pln))
					{
						Segment3D directLine = new Segment3D(origin, origin + axis * diag);

						if (directLine.IsInPlane(pln, linTol))
						{
							Vector3D newXAxis = new Vector3D(ct.StartPoint.ProjectTo(directLine), ct.StartPoint);
							if (!newXAxis.IsZero)
							{
								newXAxis.Normalize();
								return new Rotation(Vector3D.AngleBetween(axis, newXAxis), axisHelper, origin);
							}
						}
					}
				}
			}

			return null;
		}

		ToroidalSurf ReadToroidalSurfaceAnalytic(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			double[] location = new double[3];
			double[] Axis = new double[3];
			double[] Ref_directionAxis = new double[3];
			double radius = 0;
			double minor_radius = 0;

			sd.GetTorusData(ref location, ref radius, ref minor_radius, ref Axis, ref Ref_directionAxis);

			// Analytic torus built from the same STEP data as the trimmed version, without
			// trimming or sense.
			return new ToroidalSurf(
				new Point3D(location),
				new Vector3D(Axis),
				new Vector3D(Ref_directionAxis),
				radius, minor_radius, sd.Index);
		}

		Surface[] ReadDegeneratedToroidalSurface(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			double[] location = new double[3];
			double[] Axis = new double[3];
			double[] Ref_directionAxis = new double[3];
			double radius = 0;
			bool outer_early = false;
			double minor_radius = 0;

			// The degenerate data is read, but the same ToroidalSurf as a regular torus is built
			// from the radii, so the degenerate flag does not affect the geometry here.
			sd.GetDegeneratedTorusData(ref location, ref radius, ref minor_radius, ref Axis, ref Ref_directionAxis, ref outer_early);

			return new ToroidalSurf(
				new Point3D(location),
				new Vector3D(Axis),
				new Vector3D(Ref_directionAxis),
				radius, minor_radius, sd.Index).GetSurface(trimCurve, !sd.Sense);
		}

		ToroidalSurf ReadDegeneratedToroidalSurfaceAnalytic(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			double[] location = new double[3];
			double[] Axis = new double[3];
			double[] Ref_directionAxis = new double[3];
			double radius = 0;
			bool outer_early = false;
			double minor_radius = 0;

			sd.GetDegeneratedTorusData(ref location, ref radius, ref minor_radius, ref Axis, ref Ref_directionAxis, ref outer_early);

			return new ToroidalSurf(
				new Point3D(location),
				new Vector3D(Axis),
				new Vector3D(Ref_directionAxis),
				radius, minor_radius, sd.Index);
		}

		Surface[] ReadCylindricalSurface(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			Vector3D zAxis;
			double[] location = new double[3];
			double[] zDirection = new double[3];
			double[] Ref_directionAxis = new double[3];
			double radius = 0;

			sd.GetCylinderData(ref location, ref radius, ref zDirection, ref Ref_directionAxis);

			zAxis = new Vector3D(zDirection);

			// The second argument is Z × Ref, a direction 90 degrees from the STEP reference
			// direction. For example, Z = (0,0,1) and Ref = (1,0,0) give (0,1,0).
			return new CylindricalSurf(
				new Point3D(location),
				Vector3D.Cross(zAxis, new Vector3D(Ref_directionAxis)),
				zAxis,
				radius, sd.Index).GetSurface(trimCurve, !sd.Sense);
		}

		CylindricalSurf ReadCylindricalSurfaceAnalytic(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			Vector3D zAxis;
			double[] location = new double[3];
			double[] zDirection = new double[3];
			double[] Ref_directionAxis = new double[3];
			double radius = 0;

			sd.GetCylinderData(ref location, ref radius, ref zDirection, ref Ref_directionAxis);

			zAxis = new Vector3D(zDirection);

			// Uses the same frame construction as the trimmed cylinder above, so both versions
			// agree on where the angle parameter starts.
			return new CylindricalSurf(
				new Point3D(location),
				Vector3D.Cross(zAxis, new Vector3D(Ref_directionAxis)),
				zAxis,
				radius, sd.Index);
		}

		Surface[] ReadConicalSurface(StepTranslator.StepSurface sd, ICurve[] trimCurve, angularUnitsType angType)
		{
			double semi_angle = 0;
			double[] center = new double[3];
			double[] zDirection = new double[3];
			double[] Ref_directionAxis = new double[3];
			double radius = 0;

			sd.GetConeData(ref center, ref radius, ref zDirection, ref Ref_directionAxis, ref semi_angle);

			Vector3D zAxis = new Vector3D(zDirection);

			// The semi-angle is converted to radians only when the file uses degrees, so 30
			// becomes about 0.5236.
			return new ConicalSurf(
				new Point3D(center),
				Vector3D.Cross(zAxis, new Vector3D(Ref_directionAxis)),
				zAxis,
				radius,
				angType == angularUnitsType.Degrees ? Utility.DegToRad(semi_angle) : semi_angle,
				sd.Index).GetSurface(trimCurve, !sd.Sense);
		}

		ConicalSurf ReadConicalSurfaceAnalytic(StepTranslator.StepSurface sd, ICurve[] trimCurve, angularUnitsType angType)
		{
			double semi_angle = 0;
			double[] center = new double[3];
			double[] zDirection = new double[3];
			double[] Ref_directionAxis = new double[3];
			double radius = 0;

			sd.GetConeData(ref center, ref radius, ref zDirection, ref Ref_directionAxis, ref semi_angle);

			Vector3D zAxis = new Vector3D(zDirection);

			return new ConicalSurf(
				new Point3D(center),
				Vector3D.Cross(zAxis, new Vector3D(Ref_directionAxis)),
				zAxis,
				radius,
				angType == angularUnitsType.Degrees ? Utility.DegToRad(semi_angle) : semi_angle,
				sd.Index);
		}

		Surface[] ReadPlaneSurface(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			double[] location = new double[3];
			double[] xAxisDir = new double[3];
			double[] zAxisDir = new double[3];

			sd.GetPlaneData(ref location, ref xAxisDir, ref zAxisDir);

			List<ICurve> loops = new List<ICurve>();
			// Explicit polygon loops take priority over trim curves whenever the first one has
			// points. Each polygon is closed by repeating its first point, so 4 points give a
			// 5-point LinearPath.
			if (sd.ptLoops != null && sd.ptLoops.Count > 0 && sd.ptLoops[0].Count > 0)
			{
				for (int i = 0; i < sd.ptLoops.Count; i++)
				{
					int count = sd.ptLoops[i].Count;
					Point3D[] points = new Point3D[count + 1];
					for (int j = 0; j < count; j++)
					{
						points[j] = new Point3D(sd.ptLoops[i][j].Coordinates);
					}
					points[count] = (Point3D)points[0].Clone();

					LinearPath loop = new LinearPath(points);
					loops.Add(loop);
				}
			}
			else
			{
				loops.AddRange(trimCurve);
			}

			// PlanarSurf takes the normal before the X direction, the reverse of the order in
			// which GetPlaneData returns them.
			return new PlanarSurf(
				new Point3D(location),
				new Vector3D(zAxisDir),
				new Vector3D(xAxisDir),
				sd.Index).GetSurface(loops.ToArray(), !sd.Sense);
		}

		PlanarSurf ReadPlaneSurfaceAnalytic(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			double[] location = new double[3];
			double[] xAxisDir = new double[3];
			double[] zAxisDir = new double[3];

			sd.GetPlaneData(ref location, ref xAxisDir, ref zAxisDir);

			return new PlanarSurf(
				new Point3D(location),
				new Vector3D(zAxisDir),
				new Vector3D(xAxisDir),
				sd.Index);
		}

		/// <summary>
		/// Extrudes the swept curve along the given direction over a range padded around the bounds
		/// the trim curves need, then trims it. With a unit direction, param [2, 12] and length
		/// 0.1, the extrusion is 1.1 × 10 = 11 long and is moved by 2 − 0.5 = 1.5, covering 1.5 to
		/// 12.5. Returns null when the bounds cannot be computed.
		/// </summary>
		Surface[] ReadTabulatedSurface(StepTranslator.StepSurface sd, ICurve[] trimCurve, angularUnitsType angType)
		{
			ICurve swepCurve = null;
			double[] Extrusiondirection;
			double length;

			StepTranslator.StepCurve extrusionCurveData = null;
			Extrusiondirection = new double[3];
			double extrusionDepth = -1;

			sd.GetExtrusionSurfaceData(ref extrusionCurveData, ref extrusionDepth, ref Extrusiondirection);
			swepCurve = CreateCurve(extrusionCurveData, angType);
			Surface[] surfaceRes = null;
			if (swepCurve != null)
			{
				Vector3D extrusionDirection = new Vector3D(Extrusiondirection);

				Interval param;
				Vector3D motion;
				if (!PlanarSurf.GetExtrusionBounds(trimCurve, swepCurve.GetNurbsForm(), extrusionDirection, out param, out motion, out length))
					return null;

				Surface sextrusion = swepCurve.ExtrudeAsSurface((1 + length) * extrusionDirection * param.Length)[0];
				sextrusion.Translate(extrusionDirection * (param.Low - length * param.Length / 2.0));
				surfaceRes = Surface.DropLoops(sextrusion, trimCurve);
			}
			return surfaceRes;
		}

		/// <summary>
		/// Sends trimmed curves to the angle-aware builder, so their trim parameters are honoured.
		/// Every other curve goes to the plain geometry builder.
		/// </summary>
		ICurve CreateCurve(StepTranslator.StepCurve a, angularUnitsType b)
		{
			ICurve temp;
			if (a.CurveTypeData is StepTranslator.Trimmed_Curve)
				temp = CreateCurve(a, b, simplify, errorLog);
			else
				temp = CreateCurve(a, simplify, errorLog);
			return temp;
		}

		TabulatedSurf ReadTabulatedSurfaceAnalytic(StepTranslator.StepSurface sd, ICurve[] trimCurve, angularUnitsType angType)
		{
			ICurve swepCurve = null;
			double[] Extrusiondirection;
			StepTranslator.StepCurve extrusionCurveData = null;
			Extrusiondirection = new double[3];
			double extrusionDepth = -1;

			sd.GetExtrusionSurfaceData(ref extrusionCurveData, ref extrusionDepth, ref Extrusiondirection);

			swepCurve = CreateCurve(extrusionCurveData, angType);
			if (swepCurve != null)
			{
				Vector3D extrusionDirection = new Vector3D(Extrusiondirection);
				
				// The analytic form keeps only the curve and direction. The extent comes later
				// from the face's trim loops.
				return new TabulatedSurf(
						swepCurve, 
						extrusionDirection, 
						sd.Index);
			}

			return null;
		}

		Surface[] ReadRevolvedSurface(StepTranslator.StepSurface sd, ICurve[] trimCurve, angularUnitsType angType)
		{
			ICurve sectionCurve = null;
			double[] center;
			double[] axis;

			StepTranslator.StepCurve surfCrvData = null;
			center = new double[3];
			axis = new double[3];

			sd.GetSurfaceOfRevolutionData(ref surfCrvData, ref center, ref axis);
			sectionCurve = CreateCurve(surfCrvData, angType);
			Surface[] surfaceRes = null;
			if (sectionCurve != null)
			{
				// Revolves the section a full turn, 0 to 2π, about the axis through center. A
				// reversed sense flips U before the trim loops are dropped onto the surface.
				var surf = sectionCurve.RevolveAsSurface(0.0, Math.PI * 2.0, new Vector3D(axis), new Point3D(center))[0];
				surf.EntityData = sd.Index;
				if (!sd.Sense)
					surf.ReverseU();
				surfaceRes = Surface.DropLoops(surf, trimCurve);
			}
			return surfaceRes;
		}

		RevolvedSurf ReadRevolvedSurfaceAnalytic(StepTranslator.StepSurface sd, angularUnitsType angType)
		{
			ICurve sectionCurve = null;
			Point3D center;
			Vector3D axis;

			StepTranslator.StepCurve surfCrvData = null;
			center = new Point3D();
			axis = new Vector3D();

			double[] centerData = new double[3];
			double[] axisData = new double[3];

			sd.GetSurfaceOfRevolutionData(ref surfCrvData, ref centerData, ref axisData);

			center = new Point3D(centerData);
			axis = new Vector3D(axisData);

			sectionCurve = CreateCurve(surfCrvData, angType);
			if (sectionCurve != null)
			{
				Point3D pointA = sectionCurve.StartPoint;
				Segment3D segment = new Segment3D(center, center + axis);
				// The profile vector runs from the axis to the section's start point. With center
				// at the origin, a unit axis (0,0,1) and a start of (5,0,0.5), the projection is
				// (0,0,0.5) and the profile is (5,0,0).
				Vector3D profile = new Vector3D(pointA.ProjectTo(segment), pointA);
				return new RevolvedSurf(center, axis, profile, sectionCurve, 0) { Index = sd.Index };
			}

			return null;
		}

		Surface[] ReadBSplineSurfaceWithKnots(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			int DegreeU = 0;
			int DegreeV = 0;			
			List<double> lsKnotU1 = new List<double>();
			List<double> lsKnotV1 = new List<double>();
			List<List<StepTranslator.StepPoint>> cp = new List<List<StepTranslator.StepPoint>>();

			sd.GetNurbsData(ref DegreeU, ref DegreeV, ref lsKnotU1, ref lsKnotV1, ref cp);

			// The control grid is indexed as [u, v] from cp[u][v], and all four stored coordinates
			// are copied unchanged. cp must contain at least one row.
			Point4D[,] contrPoints = new Point4D[cp.Count, cp[0].Count];
			for (int i = 0; i < contrPoints.GetLength(1); i++)
			{
				for (int j = 0; j < contrPoints.GetLength(0); j++)
				{
					StepTranslator.StepPoint pc = cp[j][i];
					contrPoints[j, i] = new Point4D(pc.Coordinates[0], pc.Coordinates[1], pc.Coordinates[2], pc.Coordinates[3]);
				}
			}

			Surface surface = new Surface(DegreeU, lsKnotU1.ToArray(), DegreeV, lsKnotV1.ToArray(), contrPoints);
			if (simplify)
			{
				// Promote may fail and return null, in which case the original B-spline is kept.
				Surface stmp = surface.Promote();
				if (stmp != null)
					surface = stmp;
			}

			if (!sd.Sense)
				surface.ReverseU();

			return Surface.DropLoops(surface, trimCurve);
		}

		AnalyticSurf ReadBSplineSurfaceWithKnotsAnalytic(StepTranslator.StepSurface sd)
		{
			int DegreeU = 0;
			int DegreeV = 0;
			List<double> lsKnotU1 = new List<double>();
			List<double> lsKnotV1 = new List<double>();
			List<List<StepTranslator.StepPoint>> cp = new List<List<StepTranslator.StepPoint>>();

			sd.GetNurbsData(ref DegreeU, ref DegreeV, ref lsKnotU1, ref lsKnotV1, ref cp);

			Point4D[,] contrPoints = new Point4D[cp.Count, cp[0].Count];
			for (int i = 0; i < contrPoints.GetLength(1); i++)
			{
				for (int j = 0; j < contrPoints.GetLength(0); j++)
				{
					StepTranslator.StepPoint pc = cp[j][i];
					contrPoints[j, i] = new Point4D(pc.Coordinates[0], pc.Coordinates[1], pc.Coordinates[2], pc.Coordinates[3]);
				}
			}

			Surface surface = new Surface(DegreeU, lsKnotU1.ToArray(), DegreeV, lsKnotV1.ToArray(), contrPoints);
			// Rebuilds the data as a NurbsSurf so the face gets an analytic surface. When simplify
			// is set, its untrimmed surface is promoted and, on success, turned back into an
			// analytic form.
			AnalyticSurf nurbsSurface = new NurbsSurf(surface.DegreeU, surface.KnotVectorU, surface.DegreeV, surface.KnotVectorV, surface.ControlPoints, 0);

			if (simplify)
			{
				Surface stmp = nurbsSurface.GetUntrimmed(null, true, false).Promote();
				if (stmp != null)
					nurbsSurface = stmp.Analytic();
			}

			nurbsSurface.Index = sd.Index;

			return nurbsSurface;
		}

		Surface[] ReadUniformBSplineSurface(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			Point4D[,] contrPoints;
			int DegreeU = 0;
			int DegreeV = 0;
			List<List<StepTranslator.StepPoint>> cp = new List<List<StepTranslator.StepPoint>>();

			sd.GetQuasiUniformData(ref DegreeU, ref DegreeV, ref cp);
			contrPoints = new Point4D[cp.Count, cp[0].Count];
			for (int i = 0; i < contrPoints.GetLength(1); i++)
			{
				for (int j = 0; j < contrPoints.GetLength(0); j++)
				{
					StepTranslator.StepPoint pc = cp[j][i];
					contrPoints[j, i] = new Point4D(pc.Coordinates[0], pc.Coordinates[1], pc.Coordinates[2], pc.Coordinates[3]);
				}
			}

			// Quasi-uniform data carries no knots, so both knot vectors are generated from the
			// degree and the control point count in each direction.
			Surface surface = new Surface(
				DegreeU,
				NurbsBase.UniformKnotVector(DegreeU, contrPoints.GetLength(0)),
				DegreeV,
				NurbsBase.UniformKnotVector(DegreeV, contrPoints.GetLength(1)),
				contrPoints);

			if (simplify)
			{
				Surface stmp = surface.Promote();
				if (stmp != null)
					surface = stmp;
			}

			if (!sd.Sense)
				surface.ReverseU();

			return Surface.DropLoops(surface, trimCurve);
		}

		AnalyticSurf ReadUniformBSplineSurfaceAnalytic(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			Point4D[,] contrPoints;
			int DegreeU = 0;
			int DegreeV = 0;
			List<List<StepTranslator.StepPoint>> cp = new List<List<StepTranslator.StepPoint>>();

			sd.GetQuasiUniformData(ref DegreeU, ref DegreeV, ref cp);
			contrPoints = new Point4D[cp.Count, cp[0].Count];
			for (int i = 0; i < contrPoints.GetLength(1); i++)
			{
				for (int j = 0; j < contrPoints.GetLength(0); j++)
				{
					StepTranslator.StepPoint pc = cp[j][i];
					contrPoints[j, i] = new Point4D(pc.Coordinates[0], pc.Coordinates[1], pc.Coordinates[2], pc.Coordinates[3]);
				}
			}

			// Same generated knots as the trimmed reader, wrapped directly as a NurbsSurf instead
			// of a Surface.
			AnalyticSurf nurbsSurface = new NurbsSurf(
				DegreeU,
				NurbsBase.UniformKnotVector(DegreeU, contrPoints.GetLength(0)),
				DegreeV,
				NurbsBase.UniformKnotVector(DegreeV, contrPoints.GetLength(1)),
				contrPoints, 0);

			if (simplify)
			{
				Surface stmp = nurbsSurface.GetUntrimmed(null, true, false).Promote();
				if (stmp != null)
					nurbsSurface = stmp.Analytic();
			}

			nurbsSurface.Index = sd.Index;

			return nurbsSurface;
		}

		Surface[] ReadBSplineSurfaceWithMultiplicities(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			Point4D[,] contrPoints;
			int DegreeU = 0;
			int DegreeV = 0;
			List<double> UmultKnots = new List<double>();
			List<double> VmultKnots = new List<double>();
			List<List<StepTranslator.StepPoint>> cp = new List<List<StepTranslator.StepPoint>>();

			sd.GetNurbsData(ref DegreeU, ref DegreeV, ref UmultKnots, ref VmultKnots, ref cp);

			contrPoints = new Point4D[cp.Count, cp[0].Count];
			int nuPoints = contrPoints.GetLength(0);
			int nvPoints = contrPoints.GetLength(1);

			for (int i = 0; i < nvPoints; i++)
			{
				for (int j = 0; j < nuPoints; j++)
				{
					StepTranslator.StepPoint pc = cp[j][i];
					double weight = pc.Coordinates[3];
					// The Cartesian coordinates are multiplied by the weight. For example, (2, 4,
					// 6) with weight 0.5 becomes (1, 2, 3, 0.5).
					contrPoints[j, i] = new Point4D(
							pc.Coordinates[0] * weight,
							pc.Coordinates[1] * weight,
							pc.Coordinates[2] * weight,
							weight);
				}
			}

			Surface surface;
			// Only the U knot list is tested. When it is empty, uniform vectors are generated for
			// both directions and the V knots are not used.
			if (UmultKnots.Count == 0)
			{
				surface = new Surface(
					DegreeU,
					NurbsBase.UniformKnotVector(DegreeU, nuPoints),
					DegreeV,
					NurbsBase.UniformKnotVector(DegreeV, nvPoints),
					contrPoints);
			}
			else
			{
				surface = new Surface(DegreeU, UmultKnots.ToArray(), DegreeV, VmultKnots.ToArray(), contrPoints);
			}

			if (simplify)
			{
				Surface stmp = surface.Promote();
				if (stmp != null)
					surface = stmp;
			}

			if (!sd.Sense)
				surface.ReverseU();

			return Surface.DropLoops(surface, trimCurve);
		}

		AnalyticSurf ReadBSplineSurfaceWithMultiplicitiesAnalytic(StepTranslator.StepSurface sd, ICurve[] trimCurve)
		{
			Point4D[,] contrPoints;
			int DegreeU = 0;
			int DegreeV = 0;
			List<double> UmultKnots = new List<double>();
			List<double> VmultKnots = new List<double>();
			List<List<StepTranslator.StepPoint>> cp = new List<List<StepTranslator.StepPoint>>();

			sd.GetNurbsData(ref DegreeU, ref DegreeV, ref UmultKnots, ref VmultKnots, ref cp);

			contrPoints = new Point4D[cp.Count, cp[0].Count];
			int nuPoints = contrPoints.GetLength(0);
			int nvPoints = contrPoints.GetLength(1);

			for (int i = 0; i < nvPoints; i++)
			{
				for (int j = 0; j < nuPoints; j++)
				{
					StepTranslator.StepPoint pc = cp[j][i];
					double weight = pc.Coordinates[3];
					contrPoints[j, i] = new Point4D(
							pc.Coordinates[0] * weight,
							pc.Coordinates[1] * weight,
							pc.Coordinates[2] * weight,
							weight);
				}
			}

			// Uses the same weighting and knot choice as ReadBSplineSurfaceWithMultiplicities,
			// then applies the analytic simplification used by the other NURBS readers.
			AnalyticSurf nurbsSurface;
			if (UmultKnots.Count == 0)
			{
				nurbsSurface = new NurbsSurf(
					DegreeU,
					NurbsBase.UniformKnotVector(DegreeU, nuPoints),
					DegreeV,
					NurbsBase.UniformKnotVector(DegreeV, nvPoints),
					contrPoints, 0);
			}
			else
			{
				Surface surface = new Surface(DegreeU, UmultKnots.ToArray(), DegreeV, VmultKnots.ToArray(), contrPoints);
				nurbsSurface = new NurbsSurf(surface.DegreeU, surface.KnotVectorU, surface.DegreeV, surface.KnotVectorV, surface.ControlPoints, 0);
			}

			if (simplify)
			{
				Surface stmp = nurbsSurface.GetUntrimmed(null, true, false).Promote();
				if (stmp != null)
					nurbsSurface = stmp.Analytic();
			}

			nurbsSurface.Index = sd.Index;

			return nurbsSurface;
		}

		Surface[] ReadOffsetSurface(StepTranslator.StepSurface sd, ICurve[] trimCurve, angularUnitsType angType)
		{
			StepTranslator.StepSurface offsetSurface = new StepTranslator.StepSurface();
			double surfaceOffset = 0;

			// Get Dimensions of the base surface
			sd.GetOffsetSurfaceData(ref offsetSurface, ref surfaceOffset);

			Entity[][] output = new Entity[1][];
			// The base surface is read through ReadSurface, and its first result is offset. The
			// base must produce at least one surface, or the indexing throws.
			ReadSurface(output, 0, angType, offsetSurface, Color.Beige);
			Surface Surf = (Surface)output[0][0];

			// Both offset readers use 0.1 percent of the base control box diagonal as the offset
			// tolerance.
			double trimTolerance = Surf.ControlBoundingBox().Diagonal * 0.001;
			Surface offSurf;
			Surf.Offset(surfaceOffset, trimTolerance, out offSurf);

			if (!sd.Sense)
				offSurf.ReverseU();

			return Surface.DropLoops(offSurf, trimCurve);
		}

		NurbsSurf ReadOffsetSurfaceAnalytic(StepTranslator.StepSurface sd, ICurve[] trimCurve, angularUnitsType angType)
		{
			StepTranslator.StepSurface offsetSurface = new StepTranslator.StepSurface();
			double surfaceOffset = 0;

			// Get Dimensions of the base surface
			sd.GetOffsetSurfaceData(ref offsetSurface, ref surfaceOffset);

			// The base is built with CreateSurface and untrimmed. The offset's sign is passed to
			// GetUntrimmed as a flag and its magnitude to Offset below.
			Surface Surf = (Surface)CreateSurface(angType, offsetSurface, trimCurve).GetUntrimmed(trimCurve, surfaceOffset > 0, false);

			double trimTolerance = Surf.ControlBoundingBox().Diagonal * 0.001;
			Surface offSurf = Surf.Offset(Math.Abs(surfaceOffset), trimTolerance) as Surface;
			return new NurbsSurf(offSurf.DegreeU, offSurf.KnotVectorU, offSurf.DegreeV, offSurf.KnotVectorV, offSurf.ControlPoints, 0) { Index = sd.Index };
		}

		/// <summary>
		/// Builds each curve, reverses those whose orientation is false, and joins the rest with
		/// SmartAdd. Curves that fail are skipped, and orientations stays aligned through the index
		/// i.
		/// </summary>
		ICurve ReadSubLoops(List<StepTranslator.StepCurve> list, angularUnitsType b, IList<bool> orientations)
		{
			List<ICurve> rs = new List<ICurve>();
			for (int i = 0; i < list.Count; i++)
			{
				ICurve curve = CreateCurve(list[i], b, simplify, errorLog);
				if (curve != null)
				{
					if (!orientations[i])
						curve.Reverse();
					rs.Add(curve);
				}
			}
			return UtilityEx.SmartAdd(rs, false);
		}

		/// <summary>
		/// Resolves the STEP wrappers (trimmed, bounded, spline, intersection, surface and seam
		/// curves, and bare points) around the plain geometry, then applies any trim. Trims are
		/// given either as points, or as parameters converted to the curve's own parameter space.
		/// </summary>
		static ICurve CreateCurve(StepTranslator.StepCurve curve, angularUnitsType angType, bool simplify, StringBuilder errorLog)
		{
			ICurve temp = null;
			ICurve tempCurve;
			switch (curve.CurveType)
			{
				// Entity is Trimmed Curve. 
				// It can be created even if we don't know what type it is.
				case StepTranslator.CurveGeomType.Trimmed_Curve:

					double[] parm1 = new double[3];
					double[] parm2 = new double[3];
					double dPnt1 = 0, dPnt2 = 0;
					bool isSenseAgreement = false;

					StepTranslator.StepCurve crv = new StepTranslator.StepCurve();
					
					// Check if we have cartesian points
					if (curve.isTrimmedCurveCarteisian())
					{
						// Get curve data trimmed
						curve.GetTrimmedCurveData(ref crv, ref parm1, ref parm2, ref isSenseAgreement);

						// Create Curve
						temp = CreateCurve(crv, simplify, errorLog);
						
						// Get new curve from edges
						if (temp.SubCurve(new Point3D(parm1), new Point3D(parm2), out tempCurve))
						{
							((Entity)tempCurve).EntityData = ((Entity)temp).EntityData;
							temp = tempCurve;
						}
					}
					else
					{
						// Get curve data trimmed
						curve.GetTrimmedCurveData(ref crv, ref dPnt1, ref dPnt2, ref isSenseAgreement);

						// Create Curve
						temp = CreateCurve(crv, simplify, errorLog);

						// A base curve whose type data is CurveEntity2 yields no curve at all.
						if (crv.CurveTypeData is CurveEntity2)
							return null;

						bool bCircOrElip = temp is Circle || temp is Ellipse;

						if (bCircOrElip && angType == angularUnitsType.Degrees)
						{
							dPnt1 = Utility.DegToRad(dPnt1);
							dPnt2 = Utility.DegToRad(dPnt2);
						}
						else if (!bCircOrElip && !(temp is Curve))
						{
							dPnt1 *= temp.Length();
							dPnt2 *= temp.Length();
						}

						{
							if (temp is Ellipse)
							{
								Ellipse e = (Ellipse)temp;
								// An ellipse becomes an EllipticalArc from the two parameters
								// directly, keeping the id of the original.
								temp = new EllipticalArc(e.Plane, e.Plane.Origin, e.RadiusX, e.RadiusY, dPnt1, dPnt2, true)
								{
									EntityData = e.EntityData
								};
							}
							else if (temp.SubCurve(dPnt1, dPnt2, out tempCurve))
							{
								((Entity)tempCurve).EntityData = ((Entity)temp).EntityData;
								temp = tempCurve;
							}
						}
					}

					break;
				// Entity is B spline Curve
				case StepTranslator.CurveGeomType.BoundedCurve:
					temp = CreateCurve(curve, simplify, errorLog);

					// Check if it has a the starting and ending point defined.
					// If start point is present so is the end point present
					if (curve.StartPoint != null)
					{
						Point3D startPoint;
						Point3D endPoint;

						// The start and end points are swapped according to edgeSense, so the
						// sub-curve runs in the edge's direction.
						GetStartAndEndPoints(curve, out startPoint, out endPoint);

						if (temp.SubCurve(startPoint, endPoint, out tempCurve))
						{
							((Entity)tempCurve).EntityData = ((Entity)temp).EntityData;
							temp = tempCurve;
						}
					}

					break;
				// Entity is B spline Curve
				case StepTranslator.CurveGeomType.Spline:

					temp = CreateCurve(curve, simplify, errorLog);

					if (curve.StartPoint != null)
					{
						Point3D startPoint;
						Point3D endPoint;

						GetStartAndEndPoints(curve, out startPoint, out endPoint);

						if (temp.SubCurve(startPoint, endPoint, out tempCurve))
						{
							((Entity)tempCurve).EntityData = ((Entity)temp).EntityData;
							temp = tempCurve;
						}
					}

					break;
				case StepTranslator.CurveGeomType.InterSectionCurve:
					StepTranslator.StepCurve inter = new StepTranslator.StepCurve();
					// The intersection curve is rebuilt from its first curve data without any
					// trim.
					curve.GetIntersectionCurveData(inter);
					temp = CreateCurve(inter, simplify, errorLog);
					break;
				case StepTranslator.CurveGeomType.Surface_Curve:
					{
						StepTranslator.StepCurve surfaceCurve = new StepTranslator.StepCurve();
						List<StepTranslator.StepEntity> associatedGeometry = new List<StepTranslator.StepEntity>();
						curve.GetSurfaceCurveData(ref surfaceCurve, ref associatedGeometry);
						temp = CreateCurve(surfaceCurve, simplify, errorLog);

						if (curve.StartPoint != null)
						{
							Point3D startPoint;
							Point3D endPoint;
							GetStartAndEndPoints(curve, out startPoint, out endPoint);

							if (temp is Ellipse)
							{
								// Ellipses go through CreateSubEllipse, which handles arcs whose
								// start parameter is larger than their end parameter.
								if (CreateSubEllipse((Ellipse)temp, startPoint, endPoint, out tempCurve))
								{
									((Entity)tempCurve).EntityData = ((Entity)temp).EntityData;
									temp = tempCurve;
								}
							}
							else if (temp.SubCurve(startPoint, endPoint, out tempCurve))
							{
								((Entity)tempCurve).EntityData = ((Entity)temp).EntityData;
								temp = tempCurve;
							}
						}
					}
					break;
				// Not described in the ISO spec
				case StepTranslator.CurveGeomType.Seam_Curve:
					List<StepTranslator.StepEntity> seamAssocGeom = new List<StepTranslator.StepEntity>();
					// GetSeamCurveData replaces the curve argument itself, and the replacement is
					// built without trimming.
					curve.GetSeamCurveData(ref curve, ref seamAssocGeom);
					temp = CreateCurve(curve, simplify, errorLog);
					break;
				case StepTranslator.CurveGeomType.Unknown:
					if (curve.CurveTypeData is StepTranslator.CartesianPoint)
					{
						temp = new Velsadex.Entities.Point(new Point3D(((StepTranslator.CartesianPoint)curve.CurveTypeData).Coordinates));
					}
					else
						errorLog.AppendLine("Curve is null" + curve.ID);
					break;
				// default case executes when the Type of the curve is anything the Above mentioned.
				default:
					temp = CreateCurve(curve, simplify, errorLog);
					if (temp != null)
					{
						if (curve.StartPoint != null)
						{
							if (temp is Circle)
							{
								Point3D startPoint;
								Point3D endPoint;

								GetStartAndEndPoints(curve, out startPoint, out endPoint);
								Circle initialCircle = (Circle)temp;
								double startAngle;
								double sweepAngle;
								GetMeasure(temp, startPoint, endPoint, out startAngle, out sweepAngle);

								// Both checks are made, once with the start shifted by 2π, so a
								// start and end parameter that Utility.AreEqual treats as equal on
								// either side of the seam keep a full circle. Otherwise an Arc
								// spanning the two values from GetMeasure is built.
								if (!Utility.AreEqual(startAngle, sweepAngle, 2 * Math.PI) && !Utility.AreEqual(startAngle + 2 * Math.PI, sweepAngle, 2 * Math.PI))
								{
									temp = new Arc(
										initialCircle.Plane,
										initialCircle.Center,
										initialCircle.Radius,
										startAngle,
										sweepAngle) { EntityData = curve.ID };
								}
								else
								{
									Circle cir = new Circle(initialCircle.Plane, initialCircle.Center, initialCircle.Radius);
									// The full circle is rotated by startAngle so that its
									// parameter origin falls on the given start point.
									cir.Rotate(startAngle, cir.Plane.AxisZ, cir.Plane.Origin);
									cir.EntityData = curve.ID;
									temp = cir;
								}
							}
							else if (temp is Ellipse)
							{
								Point3D startPoint;
								Point3D endPoint;

								GetStartAndEndPoints(curve, out startPoint, out endPoint);
								Ellipse initialEllipse = (Ellipse)temp;
								double startAngle;
								double sweepAngle;
								GetMeasure(temp, startPoint, endPoint, out startAngle, out sweepAngle);

								// An ellipse whose endpoints coincide is left as the full ellipse,
								// without the rotation applied to circles.
								if (!Utility.AreEqual(startAngle, sweepAngle, 2 * Math.PI) && !Utility.AreEqual(startAngle + 2 * Math.PI, sweepAngle, 2 * Math.PI))
								{
									temp = new EllipticalArc(
										initialEllipse.Plane,
										initialEllipse.Center,
										initialEllipse.RadiusX,
										initialEllipse.RadiusY,
										startAngle,
										sweepAngle) { EntityData = curve.ID };
								}
							}
						}
					}
					break;
			}

			return temp;
		}

		/// <summary>
		/// Finds the parameters of the points on the ellipse closest to start and end. When both
		/// are strictly inside (0, 2π) and the start parameter is larger than the end, a copy
		/// rotated by π is used instead. For example, 4.0 and 1.0 become about 0.86 and 4.14 on the
		/// copy. It returns true whatever SubCurve reports.
		/// </summary>
		private static bool CreateSubEllipse(Ellipse ellipse, Point3D start, Point3D end, out ICurve curve)
		{
			double par0, par1;

			ellipse.ClosestPointTo(start, out par0);
			ellipse.ClosestPointTo(end, out par1);

			if (Utility.Compare(par0, 0.0) != 0 && Utility.Compare(par0, 2 * Math.PI) != 0 && Utility.Compare(par1, 0.0) != 0 && Utility.Compare(par1, 2 * Math.PI) != 0 && par0 > par1)
			{
				Ellipse mirror = (Ellipse)ellipse.Clone();
				mirror.Rotate(Math.PI, ellipse.Plane.AxisZ, ellipse.Plane.Origin);

				mirror.ClosestPointTo(start, out par0);
				mirror.ClosestPointTo(end, out par1);

				mirror.SubCurve(par0, par1, out curve);
			}
			else
			{
				ellipse.SubCurve(par0, par1, out curve);
			}

			return true;
		}

		/// <summary>
		/// When edgeSense is false, the STEP start point becomes the end point and vice versa.
		/// </summary>
		private static void GetStartAndEndPoints(StepTranslator.StepCurve curve, out Point3D sPoint, out Point3D ePoint)
		{
			if (curve.edgeSense)
			{
				sPoint = new Point3D(curve.StartPoint.Coordinates);
				ePoint = new Point3D(curve.EndPoint.Coordinates);
			}
			else
			{
				ePoint = new Point3D(curve.StartPoint.Coordinates);
				sPoint = new Point3D(curve.EndPoint.Coordinates);
			}
		}

		/// <summary>
		/// Builds the plain geometry without any trimming and tags it with the curve's ID. Types
		/// not handled here yield null. Unknown types are also logged.
		/// </summary>
		static ICurve CreateCurve(StepTranslator.StepCurve crvData, bool simplify, StringBuilder errorLog)
		{
			double[] center;
			double[] xVector;
			double[] zAxis;
			double[] planeNormal;
			double radius = 0;
			double radiusY = 0;
			int degree = 0;
			List<double> kntVector = new List<double>();
			List<StepTranslator.StepPoint> ctrPnts = new List<StepTranslator.StepPoint>();
			Point4D[] splinePoints;
			ICurve newCurve = null;

			center = new double[3];
			xVector = new double[3];
			zAxis = new double[3];
			planeNormal = new double[3];

			switch (crvData.CurveType)
			{
				case StepTranslator.CurveGeomType.Circle:
					crvData.GetCircleData(ref center, ref radius, ref zAxis, ref xVector, ref planeNormal);

					var centerPt = new Point3D(center);
					newCurve = new Circle(CreatePlane(centerPt, zAxis, xVector, planeNormal), centerPt, radius);
					break;
				case StepTranslator.CurveGeomType.Ellipse:
					crvData.GetEllipseData(ref center, ref radius, ref radiusY, ref zAxis, ref xVector, ref planeNormal);

					var centerPt1 = new Point3D(center);

					Ellipse ell = new Ellipse(CreatePlane(centerPt1, zAxis, xVector, planeNormal), centerPt1, radius, radiusY);
					newCurve = ell;

					// When simplify is set, an ellipse with equal radii is replaced by a circle on
					// the same plane.
					if (simplify && ell.IsCircle)
						newCurve = new Circle(ell.Plane, Point2D.Origin, ell.RadiusX);

					break;
				case StepTranslator.CurveGeomType.Line:
					double[] plc = new double[3];
					if (crvData.StartPoint != null && crvData.EndPoint != null)
					{
						double[] ep = new double[3];
						crvData.GetLineData(ref plc, ref ep);
						newCurve = new Line(new Point3D(plc), new Point3D(ep));
					}
					else
					{
						double lvectormag = 0;
						double[] Lvector = new double[3];
						crvData.GetLineData(ref plc, ref lvectormag, ref Lvector);
						Point3D pnt = new Point3D(plc);
						// The end point is the start plus direction × magnitude, so (1,0,0) with
						// (0,1,0) and 5 gives (1,5,0).
						newCurve = new Line(pnt, pnt + (new Vector3D(Lvector) * lvectormag));
					}
					break;
				case StepTranslator.CurveGeomType.Polyline:
					List<StepTranslator.CartesianPoint> cp = new List<StepTranslator.CartesianPoint>();
					crvData.GetPolyLineData(ref cp);
					Point3D[] polyline = new Point3D[cp.Count];
					for (int i = 0; i < cp.Count; i++)
					{
						polyline[i] = new Point3D(cp[i].Coordinates);
					}
					newCurve = new LinearPath(polyline);
					break;
				case StepTranslator.CurveGeomType.Spline:
					crvData.GetSplineData(ref degree, ref kntVector, ref ctrPnts);
					splinePoints = new Point4D[ctrPnts.Count];
					for (int i = 0; i < ctrPnts.Count; i++)
					{
						splinePoints[i] = new Point4D(ctrPnts[i].Coordinates[0], ctrPnts[i].Coordinates[1], ctrPnts[i].Coordinates[2], ctrPnts[i].Coordinates[3]);
					}
					// A knot list of 2 × (degree + 1) values whose entry at degree + 1 equals its
					// first entry is replaced by a uniform vector. For example, degree 3 with 8
					// knots where the fifth equals the first.
					if (kntVector.Count == (2 * (degree + 1)) && kntVector[degree + 1] == kntVector[0])
					{
						newCurve = new Curve(degree, NurbsBase.UniformKnotVector(degree, ctrPnts.Count), splinePoints, true);
					}
					else
						newCurve = new Curve(degree, kntVector.ToArray(), splinePoints, true);
					break;
				case StepTranslator.CurveGeomType.BoundedCurve:
					crvData.GetSplineData(ref degree, ref kntVector, ref ctrPnts);
					splinePoints = new Point4D[ctrPnts.Count];

					for (int i = 0; i < ctrPnts.Count; i++)
					{
						// As for bounded surfaces, the coordinates are premultiplied by the
						// weight. An empty knot list falls back to a uniform vector.
						double weight = ctrPnts[i].Coordinates[3];
						splinePoints[i] = new Point4D(
								ctrPnts[i].Coordinates[0] * weight,
								ctrPnts[i].Coordinates[1] * weight,
								ctrPnts[i].Coordinates[2] * weight,
								weight);
					}

					if (kntVector.Count > 0)
						newCurve = new Curve(degree, kntVector.ToArray(), splinePoints, true);
					else
						newCurve = new Curve(degree, NurbsBase.UniformKnotVector(degree, ctrPnts.Count), splinePoints, true);

					break;
				case StepTranslator.CurveGeomType.QuasiUniformCurve:
					crvData.GetQuasiUniformData(ref degree, ref ctrPnts);
					splinePoints = new Point4D[ctrPnts.Count];
					for (int i = 0; i < ctrPnts.Count; i++)
					{
						// Only three coordinates are passed, so these control points take the
						// Point4D default weight.
						splinePoints[i] = new Point4D(ctrPnts[i].Coordinates[0], ctrPnts[i].Coordinates[1], ctrPnts[i].Coordinates[2]);
					}
					newCurve = new Curve(degree, NurbsBase.UniformKnotVector(degree, ctrPnts.Count), splinePoints, true);
					break;
				case StepTranslator.CurveGeomType.Parabola:
					{
						double focalDistance = 0;

						crvData.GetParabolaData(ref center, ref zAxis, ref xVector, ref focalDistance);
					}
					break;
				case StepTranslator.CurveGeomType.Hyperbola:
					{
						double semiMajorAxis = 0;
						double semiMinorAxis = 0;

						crvData.GetHyperbolaData(ref center, ref zAxis, ref xVector, ref semiMajorAxis, ref semiMinorAxis);
					}
					break;
				case StepTranslator.CurveGeomType.Unknown:
					errorLog.AppendLine("Curve Geometry type incorrect." + crvData.ID);
					break;
			}

			if (newCurve != null)
				((Entity)newCurve).EntityData = crvData.ID;

			return newCurve;
		}

		/// <summary>
		/// Returns the closest-point parameters of the two points, adjusted so that the end exceeds
		/// the start. A start near 2π becomes 0, an end near 0 becomes 2π, and a start above the
		/// end adds 2π to the end. For example, 5.5 and 0.5 give 5.5 and about 6.78.
		/// </summary>
		private static void GetMeasure(ICurve temp, Point3D sPoint, Point3D ePoint, out double startAngle, out double sweepAngle)
		{
			temp.ClosestPointTo(sPoint, out startAngle);
			temp.ClosestPointTo(ePoint, out sweepAngle);

			if (Utility.AreEqual(startAngle, 2 * Math.PI, 2 * Math.PI))
				startAngle = 0;
			if (Utility.AreEqual(sweepAngle, 0.0, 2 * Math.PI))
				sweepAngle = 2 * Math.PI;

			if (startAngle > sweepAngle)
				sweepAngle = sweepAngle + 2 * Math.PI;
		}

		/// <summary>
		/// A zero axis means the STEP entity gave only a normal, so the plane is built from it
		/// alone. Otherwise the axis and reference direction fix the in-plane orientation.
		/// </summary>
		static Plane CreatePlane(Point3D location, double[] axis, double[] axisRef, double[] normal)
		{
			Vector3D vecAxis = new Vector3D(axis);
			Plane plane;
			if (vecAxis.IsZero)
			{
				Vector3D vecNormal = new Vector3D(normal);
				plane = new Plane(location, vecNormal);
			}
			else
			{
				plane = new Plane(location, vecAxis, new Vector3D(axisRef));
			}

			return plane;
		}

		/// <summary>
		/// Adds a reference to the named block, placed by a transformation between two frames. In
		/// each frame the second vector acts as X, the first as Z, and their cross product Z × X as
		/// Y. The reference stays at identity when GetData leaves Coords null.
		/// </summary>
		void BlockReferenceAssembly(StepTranslator.StepBlockRef instance, IList<Entity> blockEntities, linearUnitsType blockUnits, Dictionary<string, Block> blocks, Dictionary<string, string> renamedBlocks)
		{
			Transformation t;

			double[] Coords = new double[3],
					xlocation = new double[3], xAxisOry = new double[3], xAxisOriz = new double[3],
					Ylocation = new double[3], YaxisOriy = new double[3], yAxisOriz = new double[3];
			string blockRefName = null;

			instance.GetData(ref blockRefName,
							  ref Ylocation,
							  ref YaxisOriy,
							  ref yAxisOriz,
							  ref Coords,
							  ref xAxisOry,
							  ref xAxisOriz);

			t = new Identity();
			if (Coords != null)
			{
				// First we align the X vectors
				Point3D xf = new Point3D(Coords);

				Vector3D xv = new Vector3D(xAxisOry);
				Vector3D xu = new Vector3D(xAxisOriz);

				// Now target
				Point3D xfP = new Point3D(Ylocation);
				Vector3D xvP = new Vector3D(YaxisOriy);
				Vector3D xuP = new Vector3D(yAxisOriz);

				t = new Transformation();
				t.Rotation(xf, xu, Vector3D.Cross(xv, xu), xv,
				xfP, xuP, Vector3D.Cross(xvP, xuP), xvP);
			}

			// The name is redirected when that definition was given a suffix to avoid a clash in
			// Blocks.
			string newBlockRefName = instance.blockName;
			if (renamedBlocks.ContainsKey(instance.blockName))
				newBlockRefName = renamedBlocks[instance.blockName];

			BlockReference bref = new BlockReference(t, newBlockRefName, blockUnits, blocks);
			// An empty part name is stored as null, so EntityData is left unset.
			bref.EntityData = instance.PartName != string.Empty ? instance.PartName : null;

			blockEntities.Add(bref);
		}

		private sealed partial class BlockConversionJob
		{
			/// <summary>
			/// GenerateBlocksParallel allocates ChunkOffsets with one entry per chunk. ConvertChunk
			/// reads ChunkLengths as each chunk's first block index and ChunkCounts as its length.
			/// </summary>
			public int[] ChunkOffsets;
			public int[] ChunkLengths;
			public IList<StepTranslator.StepBlock> BlockList;
			public StepModelLoader Loader;
			public ConcurrentDictionary<string, Block> Output;
			public int ChunkCount;
			public int BlockCount;
			public BackgroundWorker Worker;
			public DoWorkEventArgs WorkArgs;
			public bool Succeeded;
			public int[] ChunkCounts;
			public ReadSTEP Owner;

			// Body of the parallel loop (lost; written from its caller): reads the blocks of one
			// chunk into Output.
			public void ConvertChunk(int chunk, ParallelLoopState state)
			{
				// For example, with ChunkLengths[c] = 8, ChunkCounts[c] = 4 and BlockCount = 10,
				// this chunk reads blocks 8 and 9.
				for (int j = ChunkLengths[chunk]; j < ChunkLengths[chunk] + ChunkCounts[chunk] && j < BlockCount; j++)
					Owner.ReadBlock(BlockList[j], default(angularUnitsType), Output);
			}
		}

		private sealed partial class SurfaceConversionJob
		{
			/// <summary>
			/// Results has one slot per surface. ChunkSizes holds each chunk's first index, and
			/// ChunkCounts its length.
			/// </summary>
			public int[] ChunkIndices;
			public int[] ChunkSizes;
			public IList<StepTranslator.StepSurface> Surfaces;
			public Entity[][] Results;
			public angularUnitsType AngularUnits;
			public int ChunkTotal;
			public int SurfaceCount;
			public BackgroundWorker Worker;
			public DoWorkEventArgs WorkArgs;
			public bool Succeeded;
			public int[] ChunkCounts;
			public ReadSTEP Owner;

			// Body of the parallel loop (lost; written from its caller): reads the surfaces of
			// one chunk into their result slots.
			public void ConvertChunk(int chunk, ParallelLoopState state)
			{
				// Each j writes only to Results[j], so chunks never touch each other's output, and
				// the caller reads the slots in order once Parallel.For has returned.
				for (int j = ChunkSizes[chunk]; j < ChunkSizes[chunk] + ChunkCounts[chunk] && j < SurfaceCount; j++)
					Owner.ReadSurface(Results, j, AngularUnits, Surfaces[j], Color.Beige);
			}
		}
	}
	#endregion
}
