/*
 * Parses an IGES file (fixed 80-column records, with the section letter in column 73) into
 * entities, layers and blocks on a background worker. DoWork first counts the lines for progress
 * reporting. It then builds one IgesEntity for each two-line directory entry and hands each
 * parameter record to the entity its pointer names, so an entity's list index is its directory
 * sequence number divided by two. Layers come from parameter entities or, when there are none,
 * from entity levels; subfigure definitions become Blocks, and the remaining entities are
 * converted, with SetColorAndLayer choosing color and layer. HandleOverlappingBlocks then rekeys
 * blocks by name, and optional scaling divides by the global model space scale.
 */
using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Text;
using devDept.Velsadex.Entities;
using devDept.Geometry;

namespace devDept.Velsadex.Translators {

	/// <summary>
	/// Reads IGES files.
	/// <para>Beta version only supports a limited subset of the specification.</para>
	/// </summary>
	public class ReadIGES : ReadFileAsyncWithBlocksAndLayers {

		/// <summary>
		/// applyScaling decides whether DoWork divides every top-level entity by the model space
		/// scale read from the global section.
		/// </summary>
		public ReadIGES(string fileName, bool applyScaling = false) : base(fileName) {
			this.doApplyScaling = applyScaling;
		}

		public ReadIGES(Stream stream, bool applyScaling = false) : base(stream) {
			this.doApplyScaling = applyScaling;
		}

		/// <summary>
		/// Bit flags for the units the global-section unit flag can map to; Unitless is not among
		/// them, although it is the value Units keeps when no unit flag is read.
		/// </summary>
		public override Geometry.supportedLinearUnitsType SupportedLinearUnitsType {
			get {
				return Geometry.supportedLinearUnitsType.Inches | Geometry.supportedLinearUnitsType.Feet |
					Geometry.supportedLinearUnitsType.Miles | Geometry.supportedLinearUnitsType.Millimeters |
					Geometry.supportedLinearUnitsType.Centimeters | Geometry.supportedLinearUnitsType.Meters |
					Geometry.supportedLinearUnitsType.Kilometers | Geometry.supportedLinearUnitsType.Microinches |
					Geometry.supportedLinearUnitsType.Mils | Geometry.supportedLinearUnitsType.Microns;
			}
		}

		// Scaling factor expressed in "Units"
		public double ModelSpaceScale { get { return this.modelSpaceScale; } }

		/// <summary>
		/// Set only by the constructors and read once, after conversion, to decide whether to
		/// rescale.
		/// </summary>
		private bool doApplyScaling;
		/// <summary>
		/// Reset to 1.0 at the start of DoWork and overwritten from global item 12 when that item
		/// is present.
		/// </summary>
		private double modelSpaceScale;
		/// <summary>
		/// If <see langword="true"/> (default) allows entities to be simplified depending on their representation in IGES defintion.
		/// </summary>
		public bool Simplify { 
			get {
				return this.doSimplify;
			} 
			set {
				this.doSimplify = value;
			} 
		}

		/// <summary>
		/// Passed unchanged to every IgesEntity.Convert call, both for block members and for
		/// top-level entities.
		/// </summary>
		private bool doSimplify = true;

		/// <summary>
		/// Sets Result to false on cancellation or on any exception, whose message is added to
		/// errorLog; the stream is closed in every case.
		/// </summary>
		protected internal override void DoWork(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs) {

            Geometry.UtilityEx.IsDefinedAtRuntime();

			bool result = true;

			try {
				TextReader textReader = new StreamReader(Stream, Encoding.ASCII);

				int currentLine = 0;
				int lineCount = 0;

				// This first pass only counts lines, so progress can be reported as currentLine
				// out of lineCount.
				while (textReader.ReadLine() != null) {
					lineCount++;
				}

				// Rewinds the stream so that the parsing loop below starts again from the first
				// record.
				Stream.Position = 0;

				this.modelSpaceScale = 1.0;

				// Reads directory info
				List<Entities.Entity> parsedEntities = new List<Entities.Entity>();
				// Holds one item per directory entry, in file order, so a directory pointer p maps
				// to index p / 2: sequence numbers 1, 3, 5 give indices 0, 1, 2.
				List<IgesEntity> igesEntities = new List<IgesEntity>();

				Units = linearUnitsType.Unitless; // default units
				string currLine;
				char sectionType;
				StringBuilder globalSection = new StringBuilder();
				bool readGlobal = false;
				while ((currLine = textReader.ReadLine()) != null) {
					// Any record shorter than 80 characters is skipped entirely, and records whose
					// letter is neither G, D nor P fall through the switch unhandled.
					if (currLine.Length < 80)
						continue;

					sectionType = currLine[72];
					switch (sectionType) {
						case 'G': // global
							// Global records are joined on columns 1 to 72 with no separator, so a
							// value that wraps across records is rejoined.
							globalSection.Append(currLine, 0, 72);
							break;
						case 'D': { // directory entry

							// The global section is parsed only once, when the first directory
							// record arrives, because G records come before D records.
							if (!readGlobal) {
								// Splits on commas only, which also cuts apart any Hollerith
								// string (count, H, text) that contains a comma; the loop below
								// rejoins such pieces.
								List<string> globalList = new List<string>(globalSection.ToString().Split(new[] { ',' }));

								for (int cnt = 0; cnt < globalList.Count - 1; cnt++) {
									if (globalList[cnt].Contains("H")) {
										var strCnt = globalList[cnt].IndexOf('H');
										var currGlobal = ParseIntegerField(globalList[cnt].Substring(0, strCnt));
										// Rejoins pieces until the text after H reaches the
										// declared length; for example "3Ha" and "b" have 1
										// character after H, which is fewer than 3, so they become
										// "3Ha,b". The loop bound is re-read on each pass because
										// items are removed.
										while (globalList[cnt].Length - strCnt - 1 < currGlobal) {
											globalList[cnt] += "," + globalList[cnt + 1];
											globalList.RemoveAt(cnt + 1);
										}
									}
								}

								// Without enough global items, Units stays Unitless and the scale
								// stays 1.0.
								if (globalList.Count > 12) {
									// Replacing D with E lets Fortran-style doubles such as
									// "1.0D0" parse as "1.0E0".
									modelSpaceScale = Geometry.Utility.DoubleParse(globalList[12].Replace('D', 'E')); // %12
									
									switch (ParseIntegerField(globalList[13])) { // units flag %13
										case 1:
											Units = linearUnitsType.Inches; break;
										case 2:
											Units = linearUnitsType.Millimeters; break;
										case 4:
											Units = linearUnitsType.Feet; break;
										case 5:
											Units = linearUnitsType.Miles;
											break;
										case 6:
											Units = linearUnitsType.Meters;
											break;
										case 7:
											Units = linearUnitsType.Kilometers;
											break;
										case 8:
											Units = linearUnitsType.Mils;
											break;
										case 9:
											Units = linearUnitsType.Microns;
											break;
										case 10:
											Units = linearUnitsType.Centimeters;
											break;
										case 11:
											Units = linearUnitsType.Microinches;
											break;
									// Any unit flag not listed above selects USSurveyFeet.
									default:
										Units = linearUnitsType.USSurveyFeet;
										break;
									}
								}


								readGlobal = true;
							}


							// Columns 33 to 40 of the first directory line; an all-blank field
							// keeps -1.
							var parentEntityStr = currLine.Substring(32, 8);
							int nParent = -1;
							// An all-blank field keeps the default of -1 and is not passed to
							// ParseIntegerField.
							if (parentEntityStr.Trim().Length != 0)
								nParent = ParseIntegerField(parentEntityStr);

							var nColorStr = currLine.Substring(48, 8);
							int nColor = -1;
							// A blank field or a literal "0" leaves the value at -1; anything else
							// is parsed and may throw on non-numeric text.
							if (nColorStr.Trim().Length != 0 && nColorStr.Trim() != "0")
								nColor = ParseIntegerField(nColorStr);

							bool blank = false;
							int statusNumber;
							// A failed parse leaves statusNumber at 0, which marks the entity as
							// visible.
							int.TryParse(currLine.Substring(64, 2), out statusNumber);
							// Only a value of exactly 1 in columns 65 and 66 marks the entity as
							// blanked; any other value, or text that fails to parse, keeps it
							// shown.
							if (statusNumber == 1)
							{
								blank = true;
							}
							bool independent = false;

							int hierarchyType;
							int.TryParse(currLine.Substring(68, 2), out hierarchyType);


							// dir section
							int nDirEntry = ParseIntegerField(currLine.Substring(73, 7));

							// si legge la param line
							var parameterCurrline = textReader.ReadLine();
							// Directory entries are two records long; the second is consumed here,
							// so the main loop never sees it, and the counter is advanced to keep
							// progress accurate.
							currentLine++;
							int nStrings;
							int.TryParse(parameterCurrline.Substring(16, 8), out nStrings);

							int nResponsive;
							int.TryParse(parameterCurrline.Substring(32, 8), out nResponsive);

							var label = parameterCurrline.Substring(56, 8);
							// The entity type is read from columns 6 to 8 of the first directory
							// line and chooses the class constructed below.
							int parType = ParseIntegerField(currLine.Substring(5, 3));

							IgesEntity newEntity = null;

							switch (parType) {
								case 100:
									newEntity = new CircleEntity(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 102:
									newEntity = new IgesCompositeCurve(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 104:
									newEntity = new ConicEntity(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 106:
									newEntity = new CopiousData(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 108:
									newEntity = new PlaneSurface(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 110:
									newEntity = new CurveEntity(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 112:
									newEntity = new ParametricSplineCurve(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 114:
									newEntity = new TabulatedCylinderSurface(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 116:
									newEntity = new Point2(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 118:
									newEntity = new RuledSurfaceEntity(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 120:
									newEntity = new RevolutionSurfaceEntity(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 122:
									newEntity = new EntityFactory(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 124:
									newEntity = new Placement(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 126:
									newEntity = new RationalBSplineCurve(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 128:
									newEntity = new RationalBSplineSurface(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 140:
									newEntity = new OffsetSurface(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 141:
									newEntity = new BoundaryCurve(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 142:
									newEntity = new CurveOnSurface(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 143:
									newEntity = new BoundedSurface2(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 144:
									newEntity = new TrimmedSurface(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 212:
									newEntity = new GeneralNote(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 308: // subfigure definition
									newEntity = new SubfigureDefinition(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 314:
									newEntity = new ColorDefinition(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 402:
									newEntity = new IgesGroupEntity(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 406:
									newEntity = new IgesParameterEntity(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 408:
									// Subfigure instances and type 410 views are always created
									// as not independent.
									newEntity = new SubfigureInstance(nDirEntry, nStrings, nParent, nColor, false, blank, nResponsive);
									break;
								case 410:
									newEntity = new IgesViewEntity(nDirEntry, nStrings, nParent, nColor, false, blank, nResponsive);
									break;
								case 502:
									newEntity = new VertexList(nDirEntry, nResponsive);
									break;
								case 504:
									newEntity = new EdgeList(nDirEntry, nResponsive);
									break;
								case 508:
									newEntity = new LoopEntity(nDirEntry, nResponsive);
									break;
								case 510:
									newEntity = new IgesFaceSurface(nDirEntry, nResponsive);
									break;
								case 514:
									newEntity = new SolidEntity(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 186:
									newEntity = new ModelRecord(nDirEntry, nStrings, nParent, nColor, independent, blank, nResponsive);
									break;
								case 190:
									newEntity = new PlanarSurfaceEntity(nDirEntry, nResponsive);
									break;
								case 192:
									newEntity = new CylinderDefinition(nDirEntry, nResponsive);
									break;
								case 194:
									newEntity = new ConeDefinition(nDirEntry, nResponsive);
									break;
								case 196:
									newEntity = new SphereDefinition(nDirEntry, nResponsive);
									break;
								case 198:
									newEntity = new TorusDefinition(nDirEntry, nResponsive);
									break;
								case 123:
									newEntity = new DirectionEntity(nDirEntry, nResponsive);
									break;
								default:
									// Unmapped types still get a placeholder entry so that the
									// pointer-to-index rule (pointer / 2) stays valid for every
									// later entity.
									newEntity = new IgesEntity("Not Supported IGES entity (" + parType + ")", colorMethodType.byEntity, 0, Color.Black);	// se l'entità non è mappata
									break;
							}
							// The label from columns 57 to 64 of the second line is kept, and is
							// later paired with GetData in EntityData.
							newEntity.Label = label;
							igesEntities.Add(newEntity);
						}
							break;
						case 'P': { // parameter data
							// Columns 65 to 72 hold the directory pointer of the entity that owns
							// this parameter data.
							int nDir = ParseIntegerField(currLine.Substring(64, 8));

							// Decodes IGESEntity's params

							StringBuilder strB = new StringBuilder(1000);
							var firstSeg = currLine.Substring(0, 64).Trim();
							strB.Append(firstSeg);
							var semiColonIndex = firstSeg.LastIndexOf(';');
							// Only a semicolon at the very end of a trimmed segment ends the
							// record; one found elsewhere counts as no terminator.
							if (semiColonIndex != -1 && semiColonIndex != firstSeg.Length - 1)
								semiColonIndex = -1;


							// Appends further 64-column segments, trimmed and with no separator,
							// until one ends with a semicolon.
							while (semiColonIndex < 0) {
								currLine = textReader.ReadLine();
								currentLine++;

								var strSeg = currLine.Substring(0, 64).Trim();

								semiColonIndex = strSeg.LastIndexOf(';');

								if (semiColonIndex != -1 && semiColonIndex != strSeg.Length - 1)
									semiColonIndex = -1;

								strB.Append(strSeg);
							}

							// Example: parameter data with pointer 5 goes to index 2, the entity
							// built from directory records 5 and 6. Its directory entry must
							// already have been read.
							igesEntities[nDir / 2].ParseParams(strB.ToString(), igesEntities);
						}
							break;
					}
					// Progress is reported after each handled record; a cancellation stops the
					// read and leaves result false, so no conversion follows.
					if (!UpdateWorkerStatus(currentLine, lineCount, ReadingText, worker, doWorkEventArgs)) {
						result = false;
						break;
					}
					currentLine += 1;
				}

				if (result) {

					UpdateProgress(100, 100, ReadingText, worker, false);

					// Read layers
					for (int cnt = 0; cnt < igesEntities.Count; cnt++) {
						IgesEntity entity = igesEntities[cnt];
						if (entity is IgesParameterEntity && entity.EntityType == 3) {
							// BuildLayer may return null, and such entries are skipped.
							Layer newLayer = ((IgesParameterEntity)entity).BuildLayer(igesEntities,0.0);
							if (newLayer != null)
								Layers.Add(newLayer);
						}
					}

					// Read layers
					if (Layers.Count == 0) {
						// Fallback when no parameter entity produced a layer: one layer for each
						// distinct level of a visible drawable entity, colored after the first
						// entity found on that level.
						for (int cnt = 0; cnt < igesEntities.Count; cnt++) {
							IgesEntity abstractIGESEntity = igesEntities[cnt];
							if (abstractIGESEntity.Visible &&
								!(abstractIGESEntity is ColorDefinition) &&
								!(abstractIGESEntity is IgesParameterEntity) &&
								!(abstractIGESEntity is Placement) &&
								!(abstractIGESEntity is SubfigureDefinition)) {
								Color entColor;
								if (abstractIGESEntity.ColorDefinition < 0) {
									// A negative color value points to a ColorDefinition entry;
									// for example -7 gives index 7 / 2 = 3.
									entColor = ((ColorDefinition)igesEntities[-abstractIGESEntity.ColorDefinition / 2]).Color;
								}
								else {
									entColor = ParseColor(abstractIGESEntity.ColorDefinition);
								}

								// Blanked entities and level -1 add no layer; a layer is added
								// only when Layers.Contains finds no match for a Layer built from
								// the level name.
								if (!abstractIGESEntity.BlankStatus && abstractIGESEntity.Level != -1 && !Layers.Contains(new Layer(abstractIGESEntity.Level.ToString()))) {
									Layer newLayer = new Layer(
										abstractIGESEntity.Level.ToString(),
										entColor, true);
									Layers.Add(newLayer);
								}
							}
						}
					}

					// count of subfigure definitions
					int subfigureCount = 0;
					// The count of definitions is the total used for block-loading progress.
					foreach (var entity in igesEntities) {
						if (entity is SubfigureDefinition)
							subfigureCount++;
					}

					// load blocks
					for (int cnt = igesEntities.Count - 1; cnt > -1; cnt--) {
						// Definitions are handled from last to first; Blocks is passed to each
						// Convert call, so blocks added earlier in this loop are in it.
						IgesEntity entity = igesEntities[cnt];
						if (entity is SubfigureDefinition) {

							SubfigureDefinition subfigureDef =
							   (SubfigureDefinition)entity;

							Block block = new Block();

							block.BlockName = subfigureDef.GetName();

							for (int cntDir = 0; cntDir < subfigureDef.GetMemberIds().Count; cntDir++) {
								// Member ids are directory pointers, so they are mapped to list
								// indices in the same way (pointer / 2).
								IgesEntity blockEntity = igesEntities[subfigureDef.GetMemberIds()[cntDir] / 2];
								if (!blockEntity.BlankStatus) {
									Entities.Entity convertedEntity = blockEntity.Convert(igesEntities, Blocks, doSimplify);

									if (convertedEntity != null) {

										SetColorAndLayer(blockEntity, convertedEntity, igesEntities);

										convertedEntity.EntityData = blockEntity.GetData();
										convertedEntity.Visible = true;
										block.Units = Units;
										block.Entities.Add(convertedEntity);
									}
								}
							}

							// Blocks are keyed by GetData formatted with the invariant culture;
							// HandleOverlappingBlocks may later rekey them by BlockName.
							Blocks.Add(subfigureDef.GetData().ToString(CultureInfo.InvariantCulture), block);

							if (!UpdateWorkerStatus(Blocks.Count, subfigureCount, LoadingBlocksText, worker, doWorkEventArgs)) {
								result = false;
								break;
							}
						}
					}


					// Convert entities
					if (result) {
						// Converted pairs are collected first so that only independent, unblanked
						// entities are published in the next loop.
						List<Tuple<IgesEntity, Entities.Entity>> converted = new List<Tuple<IgesEntity, Entities.Entity>>(igesEntities.Count);

						for (int cnt = 0, n = igesEntities.Count; cnt < n; cnt++) {
							IgesEntity igesEntity = igesEntities[cnt];
							// Colors, parameter entities, placements and subfigure definitions are
							// not drawn as top-level geometry; subfigure members were already
							// converted into blocks.
							if (!(igesEntity is ColorDefinition) &&
								!(igesEntity is IgesParameterEntity) &&
								!(igesEntity is Placement) &&
								!(igesEntity is SubfigureDefinition)) {
								Entities.Entity entity = igesEntity.Convert(igesEntities, Blocks, doSimplify);

								if (entity == null)
									continue;

								SetColorAndLayer(igesEntity, entity, igesEntities);
								converted.Add(new Tuple<IgesEntity, Entities.Entity>(igesEntity, entity));
							}

							// Progress counts every index, skipped kinds included, so it runs over
							// the whole list.
							if (!UpdateWorkerStatus(cnt, n, LoadingEntitiesText, worker, doWorkEventArgs)) {
								result = false;
								break;
							}
						}

						foreach (var tuple in converted) {
							IgesEntity igesEnt = tuple.Item1;
							// Dependent entities are reached through their parents, and blanked
							// ones stay hidden, so neither is added at top level.
							if (!igesEnt.Dependent && !igesEnt.BlankStatus) {
								var parsedEnt = tuple.Item2;
								parsedEnt.EntityData = new KeyValuePair<int, string>(igesEnt.GetData(), igesEnt.Label);
								parsedEnt.Visible = true;
								parsedEntities.Add(parsedEnt);
							}
						}
					}

					// Merge overlapping blocks
					if (result) {
						// Runs before scaling and before Entities is set, and renames
						// BlockReference names in parsedEntities in place.
						HandleOverlappingBlocks(parsedEntities);

						// reduce as required
						if (doApplyScaling && modelSpaceScale != 1.0) {
							foreach (var entity in parsedEntities) {
								// Example: a model space scale of 2.0 gives a factor of 0.5 on all
								// three axes.
								var scale = 1.0 / modelSpaceScale;
								entity.Scale(scale, scale, scale);
							}
						}

						Entities = parsedEntities.ToArray();

						// get rid of numeric layer names
						foreach (Layer layer in Layers) {
							int layerIndex;
							// Purely numeric names such as "5" become "lev5"; entity layer indices
							// were already set, so renaming leaves them valid.
							if (Int32.TryParse(layer.Name, out layerIndex)) {
								layer.Name = "lev" + layerIndex;
							}
						}

	
					}
				}
			}
			catch (Exception ex) {
				result = false;

				errorLog.AppendLine(ex.Message);
			}
			finally {
				CloseStream();
			}

			// Set after finally, so the stream is already closed when Result is assigned.
			this.Result = result;
		}

		private void HandleOverlappingBlocks(IList<Entities.Entity> entities)
		{
			// If any two blocks share a BlockName, the blocks and references are left unchanged.
			if (HasDuplicateBlockDefinitions())
			{
				return;
			}

			// Rebuilds Blocks keyed by BlockName, ignoring case with the current culture, instead
			// of by the numeric key set in DoWork.
			var uniqueBlocks = new Dictionary<string, Block>(StringComparer.CurrentCultureIgnoreCase);
			foreach (var originalBlock in Blocks)
			{
				var block = originalBlock.Value;
				if (!string.IsNullOrEmpty(block.BlockName))
				{
					foreach (var entity in entities)
					{
						if (entity is Entities.BlockReference)
						{
							var br = (Entities.BlockReference)entity;
							// Top-level references that used the original key are redirected to
							// the block's name.
							if (br.BlockName == originalBlock.Key)
							{
								br.BlockName = block.BlockName;
							}
						}
					}

					foreach (var nestedBlockDef in Blocks)
					{
						var currBlock = nestedBlockDef.Value;
						// References inside the block itself are not visited; only references held
						// by other blocks are renamed.
						if (nestedBlockDef.Key == originalBlock.Key)
						{
							continue; // already handled
						}

						foreach (var nestedEnt in currBlock.Entities)
						{
							if (nestedEnt is Entities.BlockReference)
							{
								var nestedBr = (Entities.BlockReference)nestedEnt;
								if (nestedBr.BlockName == originalBlock.Key)
								{
									nestedBr.BlockName = block.BlockName;
								}
							}
						}
					}

					// Names that differ only in case pass the case-sensitive duplicate test; in
					// that case the first block keeps the name and later ones are dropped.
					if (!uniqueBlocks.ContainsKey(block.BlockName))
					{
						uniqueBlocks.Add(block.BlockName, originalBlock.Value);
					}
				}
				else
				{
					// A block with no name keeps its original key.
					uniqueBlocks.Add(originalBlock.Key, originalBlock.Value);
				}
			}

			Blocks = uniqueBlocks;
		}

		private bool HasDuplicateBlockDefinitions()
		{
			// Uses the default, case-sensitive string comparison, so "A" and "a" are not counted
			// as duplicates here.
			var definedSubfigures = new HashSet<string>();
			foreach (var block in Blocks)
			{
				if (definedSubfigures.Contains(block.Value.BlockName))
				{
					return true;
				}
				definedSubfigures.Add(block.Value.BlockName);
			}
			return false;
		}

		void SetColorAndLayer(IgesEntity igesEntity, Entities.Entity convertedEntity, List<IgesEntity> igesEntities) {
			convertedEntity.Visible = igesEntity.Visible;
			Color entColor = Color.Black;
			// Negative values index a ColorDefinition entry, positive values are ParseColor codes,
			// and 0 leaves black.
			if (igesEntity.ColorDefinition < 0) {
				entColor = ((ColorDefinition)igesEntities[-igesEntity.ColorDefinition / 2]).Color;
			}
			else if (igesEntity.ColorDefinition > 0) {
				entColor = ParseColor(igesEntity.ColorDefinition);
			}
			convertedEntity.Color = entColor;

			// then the layer
			int layerIndex = Layers.IndexOf(new Layer(igesEntity.Level.ToString()));
			if (layerIndex != -1)
				convertedEntity.LayerIndex = layerIndex;
			else if (igesEntity.Level > 0 && Layers.Count > igesEntity.Level - 1) { //Layerindex starts from 1
				var layerName = Layers[igesEntity.Level - 1].Name; // we take layer name by its index and not through its name
				layerIndex = Layers.IndexOf(new Layer(layerName));
				if (layerIndex != -1)
					convertedEntity.LayerIndex = layerIndex;
			}
			else
				convertedEntity.ColorMethod = colorMethodType.byEntity;

			Color currentLayerColor = Color.Black;
			if (Layers.Count > 0)
				currentLayerColor = Layers[convertedEntity.LayerIndex].Color;

			// Example: on a red layer, color code 2 gives Color.Red, which matches on R, G and B,
			// so the entity uses byLayer; alpha is not compared. This result replaces the byEntity
			// set above.
			if (igesEntity.ColorDefinition == 0 || (currentLayerColor.R == entColor.R && currentLayerColor.G == entColor.G && currentLayerColor.B == entColor.B)) {
				convertedEntity.ColorMethod = colorMethodType.byLayer;
			}
			else {
				convertedEntity.ColorMethod = colorMethodType.byEntity;
			}
		}

		static Color ParseColor(int colorCode) {
			Color res;

			// Codes 1 to 8 map to fixed colors; 0, negative values and any other code give black.
			switch (colorCode) {
				// Black
				case 1:
					res = Color.Black;
					break;
				// Red
				case 2:
					res = Color.Red;
					break;

				// Green
				case 3:
					res = Color.Green;
					break;

				// Blue
				case 4:
					res = Color.Blue;
					break;

				// Yellow
				case 5:
					res = Color.Yellow;
					break;


				// Magenta
				case 6:
					res = Color.Magenta;
					break;


				// Cyan
				case 7:
					res = Color.Cyan;
					break;

				// White
				case 8:
					res = Color.White;
					break;
				default:
					res = Color.Black;
					break;
			}
			return res;
		}

		internal static int ParseIntegerField(string value) {
			// Strips trailing periods and drops everything from the first semicolon on, so "12;"
			// gives 12 and "3." gives 3. Blank or non-numeric text makes Int32.Parse throw, and
			// DoWork catches that exception.
			value = value.TrimEnd(new char[] { '.' });
			if (value.Contains(";")) {
				value = value.Split(new[] { ';' })[0];
			}

			return Int32.Parse(value);
		}

	}
}
