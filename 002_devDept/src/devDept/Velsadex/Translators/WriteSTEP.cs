using devDept.Velsadex.Entities;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Text;
using devDept.Geometry;

namespace devDept.Velsadex.Translators
{
	/// <summary>
	/// Writes data to a 'AP214'.stp or .step file
	/// </summary>
	public class WriteSTEP : WriteFileAsyncWithAttributes
	{
		/// <summary>
		/// Constructor using Viewport objects
		/// </summary>
		/// <param name="viewportLayout">Viewport</param>
		/// <param name="fileName">Full path including extension of the file to be written</param>
		/// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        public WriteSTEP(ViewportLayout viewportLayout, string fileName, bool selectedOnly=false) : base(viewportLayout, fileName)
		{
            this.selectedOnly = selectedOnly;
        }

        /// <summary>
        /// Constructor using Viewport objects
        /// </summary>
        /// <param name="viewportLayout">Viewport</param>
        /// <param name="stream">Stream to be written</param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        public WriteSTEP(ViewportLayout viewportLayout, Stream stream, bool selectedOnly = false) : base(viewportLayout, stream)
        {
            this.selectedOnly = selectedOnly;
        }
        
		/// <summary>
        /// Constructor using Viewport objects
		/// </summary>
		/// <param name="viewportLayout">Viewport</param>
		/// <param name="fileName">Full path including extension of the file to be written</param>
		/// <param name="author">Name of the file solid modeler</param>
		/// <param name="organization">Organization of the modeler</param>
		/// <param name="originatingSystem">Originating system of the file</param>
		/// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        public WriteSTEP(ViewportLayout viewportLayout, string fileName, string author, string organization, string originatingSystem, bool selectedOnly=false) : base(viewportLayout, fileName)
		{
            this.selectedOnly = selectedOnly;
            this.author = author;
			this.organization = organization;
			this.originatingSystem = originatingSystem;
        }

        /// <summary>
        /// Constructor using Viewport objects
        /// </summary>
        /// <param name="viewportLayout">Viewport</param>
        /// <param name="stream">Stream to be written</param>
        /// <param name="author">Name of the file solid modeler</param>
        /// <param name="organization">Organization of the modeler</param>
        /// <param name="originatingSystem">Originating system of the file</param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        public WriteSTEP(ViewportLayout viewportLayout, Stream stream, string author, string organization, string originatingSystem, bool selectedOnly = false) : base(viewportLayout, stream)
        {
            this.selectedOnly = selectedOnly;
            this.author = author;
            this.organization = organization;
            this.originatingSystem = originatingSystem;
        }

        /// <summary>
        /// Constructor using raw entities / layers / blocks
        /// </summary>
        /// <param name="entList"></param>
        /// <param name="layerList"></param>
        /// <param name="blockDict"></param>
        /// <param name="fileName">Full path including extension of the file to be written</param>
        /// <param name="units">Geometry units</param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        public WriteSTEP(IList<Entities.Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, string fileName, Geometry.linearUnitsType units, bool selectedOnly = false)
            : base(entList, layerList, blockDict, fileName, units)
        {
            this.selectedOnly = selectedOnly;
        }

        /// <summary>
        /// Constructor using raw entities / layers / blocks
        /// </summary>
        /// <param name="entList"></param>
        /// <param name="layerList"></param>
        /// <param name="blockDict"></param>
        /// <param name="stream">Stream to be written</param>
        /// <param name="units">Geometry units</param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        public WriteSTEP(IList<Entities.Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, Stream stream, Geometry.linearUnitsType units, bool selectedOnly = false)
            : base(entList, layerList, blockDict, stream, units)
        {
            this.selectedOnly = selectedOnly;
        }

        /// <summary>
        /// Constructor using raw entities / layers / blocks
        /// </summary>
        /// <param name="entList"></param>
        /// <param name="layerList"></param>
        /// <param name="blockDict"></param>
        /// <param name="fileName">Full path including extension of the file to be written</param>
        /// <param name="units">Geometry units</param>
        /// <param name="author">Name of the file solid modeler</param>
        /// <param name="organization">Organization of the modeler</param>
        /// <param name="originatingSystem">Originating system of the file</param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        public WriteSTEP(IList<Entities.Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, string fileName, Geometry.linearUnitsType units, string author, string organization, string originatingSystem, bool selectedOnly = false)
            : base(entList, layerList, blockDict, fileName, units)
		{
            this.selectedOnly = selectedOnly;
            this.author = author;
			this.organization = organization;
			this.originatingSystem = originatingSystem;
        }

        /// <summary>
        /// Constructor using raw entities / layers / blocks
        /// </summary>
        /// <param name="entList"></param>
        /// <param name="layerList"></param>
        /// <param name="blockDict"></param>
        /// <param name="stream">Stream to be written</param>
        /// <param name="units">Geometry units</param>
        /// <param name="author">Name of the file solid modeler</param>
        /// <param name="organization">Organization of the modeler</param>
        /// <param name="originatingSystem">Originating system of the file</param>
        /// <param name="selectedOnly">Sets whether only selected entities should be exported</param>
        public WriteSTEP(IList<Entities.Entity> entList, IEnumerable<Layer> layerList, IDictionary<string, Block> blockDict, Stream stream, Geometry.linearUnitsType units, string author, string organization, string originatingSystem, bool selectedOnly = false)
            : base(entList, layerList, blockDict, stream, units)
        {
            this.selectedOnly = selectedOnly;
            this.author = author;
            this.organization = organization;
            this.originatingSystem = originatingSystem;
        }

        /// <summary>
        /// Metric and English
        /// </summary>
        public override supportedLinearUnitsType SupportedLinearUnitsType
		{
			get { return supportedLinearUnitsType.Metric | supportedLinearUnitsType.English; }
		}

        #region Worker Section
        /// <summary>
        /// Units are checked before any output: only values whose linear-unit family is Metric or
        /// English pass, and anything else throws before the stream is touched.
        /// </summary>
        protected internal override void DoWork(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
		{
			devDept.Geometry.UtilityEx.IsDefinedAtRuntime();

			if (!SupportedLinearUnitsType.HasFlag(Geometry.Utility.GetSupportedLinearUnits(units)))
				throw new VelsadexException($"{units} is not supported by {GetType().Name}.");

            Do(worker, doWorkEventArgs);
		}

		/// <summary>
		/// There are two output layouts. If any entity references a block, the model is written as
		/// a block hierarchy. Otherwise entities are grouped per layer and each non-empty layer
		/// becomes one product.
		/// </summary>
		private void Do(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
		{
			var step = new ReportWriter(this);

			List<StepTranslator.StepBlock> rstepBlocks = new List<StepTranslator.StepBlock>();
			Dictionary<string, int> usedBlocks = new Dictionary<string, int>();

			var referencedBlocks = UtilityEx.GetReferencedBlocksNames(entities, blocks);
			// An empty result means the model has no block references, so the per-layer product
			// path below is taken.
			if (referencedBlocks.Count > 0)
			{
				foreach (KeyValuePair<string, Block> pair in blocks)
				{
					if (referencedBlocks.Contains(pair.Key))
					{
						Block b = pair.Value;
						StepTranslator.StepBlock stepBlock = new StepTranslator.StepBlock();
						stepBlock.Name = pair.Key;
						// A block with NoUnits inherits the export units, so every StepBlock
						// carries a concrete unit that nested conversion factors can be computed
						// from.
						stepBlock.LinearUnits = b.Units != Geometry.linearUnitsType.NoUnits ? b.Units : units;
						// The block colour comes from its first entity only. An empty block keeps
						// the default ColorValues of StepBlock.
						if (b.Entities.Count > 0)
							stepBlock.ColorValues = Geometry.Utility.ColorToDoubleArray(b.Entities[0].Color);

						AddToBlock(stepBlock, b.Entities, layersToSave, units, blocks, errorLog, usedBlocks);
						rstepBlocks.Add(stepBlock);
					}
				}

				// When the whole model is a single reference to a block whose base point is the
				// origin, that block itself serves as the root, and no extra wrapper block is
				// created.
				bool firstEntityIsEntireModel = false;
				if (entities.Count == 1 && entities[0] is Entities.BlockReference)
				{
					var blockRef = (Entities.BlockReference)entities[0];
					if (blocks[blockRef.BlockName].BasePoint == Point3D.Origin && (blockRef.Transformation == null || blockRef.Transformation.IsIdentity()) && (!selectedOnly || blockRef.Selected))
						firstEntityIsEntireModel = true;
				}

				if (firstEntityIsEntireModel)
				{
					var rtEnt = (Entities.BlockReference)entities[0];
					// The root block is marked as used so the filter below keeps it even though no
					// other block references it.
					usedBlocks.Add(rtEnt.BlockName, 1);
				}
				else
				{
					StepTranslator.StepBlock block = new StepTranslator.StepBlock();
					// The wrapper root gets a new GUID name so it cannot collide with any key in
					// the block dictionary.
					block.Name = System.Guid.NewGuid().ToString();
                    block.LinearUnits = units; 
                    AddToBlock(block, selectedOnly ? entities.Where(e => e.Selected) : entities, layersToSave, units, blocks, errorLog, usedBlocks);
					rstepBlocks.Add(block);
					// The wrapper is registered after AddToBlock, so the references it contains
					// have already been counted.
					usedBlocks.Add(block.Name, 1);
				}

                // Only blocks, and block refs that are used
                List<StepTranslator.StepBlock> usedBlocksList = new List<StepTranslator.StepBlock>();

				// Only blocks with a positive use count are written. A block reached only through
				// scaled references was inlined into its parent, so it gets no entry here and is
				// left out.
				foreach (var block in rstepBlocks)
				{
                    foreach (KeyValuePair<string, int> outer in usedBlocks)
                    {
                        if (outer.Key == block.Name && outer.Value > 0) { usedBlocksList.Add(block); break; }
                    }
                }

				step.SetBlocks(usedBlocksList);
			}
			else
			{
				var layerIdxBreps = new Dictionary<int, List<StepTranslator.StepEntity>>();
				// Each layer index gets an empty list up front, so ToStepEntities and the product
				// loop can index layerIdxBreps directly by layer position.
				for (int i = layersToSave.Count - 1; i >= 0; --i)
					layerIdxBreps.Add(i, new List<StepTranslator.StepEntity>());

				for (int i = 0; i < entities.Count; i++)
				{
					var ent = entities[i];

					//entities not belonging to a layer (not in lList), are handled by default.
					int lIdx = layersToSave.GetLayerIndex(ent.LayerIndex);

					// In this path only the selection flag filters entities. Layer and entity
					// visibility are not tested here.
					if (selectedOnly && !ent.Selected)
						continue;

					// Entities whose layer is not in layersToSave give a negative index and are
					// skipped.
					if (lIdx >= 0)
						ent.ToStepEntities(ViewportLayout.GetEntityColorMapped(ent, null, layersToSave), layerIdxBreps, layersToSave, units);
				}

				// The block list is empty in this path. It is still set so the writer receives a
				// non-null collection.
				step.SetBlocks(rstepBlocks);

				List<EntityGroup> rstepProducts = new List<EntityGroup>();
				// Products follow layer order, take the layer name, and layers that produced no
				// STEP entities are omitted.
				for (int i = 0; i < layersToSave.Count; ++i)
				{
					if (layerIdxBreps[i].Count > 0)
						rstepProducts.Add(new EntityGroup(layerIdxBreps[i], layersToSave[i].Name, string.Empty));
				}
				step.SetProducts(rstepProducts);
			}

            // Angles are always written in degrees, whatever the model setting.
            step.DoWork(author, organization, originatingSystem, units, Geometry.angularUnitsType.Degrees, this, worker, doWorkEventArgs);
		}
		#endregion

		#region Blocks utilities

		/// <summary>
		/// Inlines a block reference into the current block instead of writing it as a placement.
		/// Explode with the recursive flag also flattens references nested at any depth.
		/// </summary>
		private static void ADD(Entities.BlockReference ent, StepTranslator.StepBlock currentBlock, Dictionary<string, int> usedBlocks, IDictionary<string, Block> blocks, Geometry.linearUnitsType units, StringBuilder errorLog, LayerListWithMapping layersToSave)
		{
			// Use "Explode" so nested block references are exploded recursively.
			// "ent.Explode(blocks);" only explodes the first level of nested block references.
			var explodedEnts = ent.Explode(blocks, true);

			// copy ent data into worker data structure
			AddToBlock(currentBlock, explodedEnts, layersToSave, units, blocks, errorLog, usedBlocks);
		}

		/// <summary>
		/// Converts entities into the STEP structure of currentBlock. Block references become
		/// placements or are inlined, supported geometry becomes B-rep or faceted B-rep, and
		/// everything else only adds a line to errorLog. usedBlocks counts how often each block is
		/// placed.
		/// </summary>
		private static void AddToBlock(StepTranslator.StepBlock currentBlock, IEnumerable<Entities.Entity> explodedEnts, LayerListWithMapping layersToSave, Geometry.linearUnitsType units, IDictionary<string, Block> blocks, StringBuilder errorLog, Dictionary<string, int> usedBlocks)
		{
			foreach (var newEnt in explodedEnts)
			{
				if (newEnt is Entities.BlockReference)
				{
					var nestedBlockRef = (Entities.BlockReference)newEnt;
					// If nested block units are not 'None' a conversion might be needed.
					var unitsConversionLengthFactor = Geometry.Utility.GetLinearUnitsConversionFactor(currentBlock.LinearUnits, blocks[nestedBlockRef.BlockName].Units);

                    // The transformation is cloned so that multiplying in the unit scaling never
                    // alters the reference's own transformation.
                    var t = (Geometry.Transformation)nestedBlockRef.Transformation.Clone();
                    if (unitsConversionLengthFactor != 1.0)
                        t *= new Scaling(unitsConversionLengthFactor);

                    // Any scaling, whether from the reference itself or from a unit conversion,
                    // makes the reference be exploded inline. Only unscaled references are written
                    // as placements.
                    if (UtilityEx.HasScaling(t))
                        ADD(nestedBlockRef, currentBlock, usedBlocks, blocks, units, errorLog, layersToSave);
                    else
                    {
                        // Only blocks that are empty or hold solid geometry are written as references.
                        bool hasSolidContent = true;
                        var nestedEntities = blocks[nestedBlockRef.BlockName].Entities;
                        if (nestedEntities.Count > 0)
                        {
                            hasSolidContent = false;
                            foreach (var nestedEnt in nestedEntities)
                            {
                                if (nestedEnt is Entities.Mesh || nestedEnt is Entities.Solid || nestedEnt is Entities.Solid3D || nestedEnt is Entities.BlockReference)
                                {
                                    hasSolidContent = true;
                                    break;
                                }
                            }
                        }

                        if (hasSolidContent)
                        {
                            var stepBlockRef = nestedBlockRef.ToStepBlockRef(blocks, null, true);
                            // The placement records the nested block's own units, which may be
                            // NoUnits, rather than the converted ones.
                            stepBlockRef.lengthUnit = blocks[nestedBlockRef.BlockName].Units;
                            currentBlock.blockRefs.Add(stepBlockRef);

                            // This counter decides later which StepBlocks get written. A block
                            // placed twice ends with a count of 2.
                            if (usedBlocks.ContainsKey(nestedBlockRef.BlockName))
                                usedBlocks[nestedBlockRef.BlockName]++;
                            else
                                usedBlocks.Add(nestedBlockRef.BlockName, 1);
                        }
                    }
				}
				else
				{
					// Only the entity's own Color is exported. ByLayer and ByBlock resolution is
					// not applied, and each such entity adds one warning line.
					if (newEnt.ColorMethod != 0)
						errorLog.AppendLine("Found an entity with a color method assigned (aka ByLayer / ByBlock). These colors are ignored for now.");

                    if (newEnt is Entities.Solid3D)
						currentBlock.BrepList.Add(((Entities.Solid3D)newEnt).ConvertToStepSolid(newEnt.Color));
                    else if (newEnt is Entities.Mesh)
                        currentBlock.FacetedBrepList.Add((StepTranslator.FaceBrep) ((Entities.Mesh)newEnt).ToStepEntities( newEnt.Color, null, null, units)[0]);
                    else if (newEnt is Entities.Surface)
                    {
                        // A surface is first wrapped into a Solid3D so it can be written through
                        // the same B-rep path as solids.
                        var s3d = ((Entities.Surface)newEnt).ConvertToSolid3D(0);
                        currentBlock.BrepList.Add(s3d.ConvertToStepSolid(newEnt.Color));
                    }
					else if (newEnt is Entities.Solid)
						currentBlock.FacetedBrepList.Add((StepTranslator.FaceBrep)((Entities.Solid)newEnt).ToStepEntities(newEnt.Color, null, null, units)[0]);
					else
						errorLog.AppendLine("Found an entity of type " + newEnt.GetType() + " which is not supported. This entity will be ignored.");
				}
			}
		}
		#endregion
	}
}
