/*
 * Turns parsed STEP entities, held in a Hashtable keyed by integer id, into named StepBlock
 * objects, and writes block records back out. A block can hold B-rep solids, faceted breps and
 * loose surfaces. ConvertEntities walks every table entry. ConvertEntityBlocks handles the single
 * entry k for one product id. Both wrap each face in a StepSurface and pass it to BuildTrimLoops
 * or BuildPointLoops, which fill its loops and the per-solid edge and vertex tables. Each finished
 * block goes through Register, which renames it on a name collision, and is then checked against
 * nameTable, where a repeated name throws. On output, WriteClosedShell writes face records, then a
 * Closed_Shell record, before the Manifold_Solid_BREP record that names it.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Collections;
using devDept.Geometry;

namespace StepTranslator {
	/// <summary>
	/// A block owns its lists; converters fill them through the internal fields, and callers read
	/// them through the public properties, which return the same list objects rather than copies.
	/// </summary>
	public class StepBlock : StepEntity {

		/// <summary>
		/// Set from pID only in ConvertEntityBlocks; blocks built by ConvertEntities keep the
		/// default 0, which then shows up in ToString.
		/// </summary>
		public int ProductID;

		/// <summary>
		/// Lists are created up front so converters can call Add without null checks; units start
		/// as meters and radians, and every converter path that adds a block overwrites them with
		/// the caller's lt and at.
		/// </summary>
		public StepBlock() {
			SurfaceList = new List<StepSurface>();
			BlockRefList = new List<StepBlockRef>();
			BlockList = new List<StepBlock>();
			BrepList = new List<solidData>();
			FacetedBrepList = new List<FaceBrep>();

			// All three channels at -1 is the value that remains when no source colour is copied;
			// the no-geometry placeholder in ConvertEntityBlocks re-creates the same triple.
			ColorValues = new double[3];
			ColorValues[0] = -1;
			ColorValues[1] = -1;
			ColorValues[2] = -1;
			this.IsReference = false;
			LinearUnits = linearUnitsType.Meters;
			AngularUnits = angularUnitsType.Radians;
		}
		/// <summary>
		/// Holds surfaces whose bound does not lead to a StepLoop (added by BuildTrimLoops through
		/// AddSurface) and the loose point surfaces of shell models; WriteClosedShell writes only
		/// this list.
		/// </summary>
		internal List<StepSurface> SurfaceList;
		public List<StepSurface> Surfaces {
			get {return SurfaceList;}
		}
		private bool isReference;
		public bool IsReference {
			get { return isReference;}
			set { isReference = value;}
		}
		internal List<StepBlockRef> BlockRefList;
		public List<StepBlockRef> blockRefs {
			get { return BlockRefList;}
		}
		internal List<StepBlock> BlockList;
		public List<StepBlock> ListOfBlock {
			get { return BlockList;}
		}
		/// <summary>
		/// One solidData per converted shell or face set; each solidData carries its own edge and
		/// vertex de-duplication tables.
		/// </summary>
		internal List<solidData> BrepList;
		public List<solidData> ListOfBREP {
			get { return BrepList;}
		}
		/// <summary>
		/// Faceted breps built from poly loops by BuildPointLoops; these carry point loops instead
		/// of trimmed curve loops.
		/// </summary>
		internal List<FaceBrep> FacetedBrepList;
		public List<FaceBrep> ListOfFacetedBrep {
			get {return FacetedBrepList;}
		}
		internal List<solidData> SolidDataList;
		/// <summary>
		/// Set true whenever a solid with voids contributes to the block, even if that solid turns
		/// out to have no faces.
		/// </summary>
		internal bool IsSolid;
		internal StepTextParser Formatter;
		internal linearUnitsType LinearUnits;
		internal angularUnitsType AngularUnits;
		private string name;
		public string Name {
			get { return name;}
			set { name = value;}
		}
		private string layer;
		public string Layer {
			get { return layer;}
			set { layer = value;}
		}
		/// <summary>
		/// The four type checks are separate ifs, not else-ifs, so every branch whose type matches
		/// an entry runs for it. Each produced block is renamed if needed by Register against
		/// hashtable2, then its name is added to nameTable mapped to the source entity id; a name
		/// already in nameTable throws. Surface-model and face-brep entries with no faces add
		/// nothing, a solid with voids always adds a block, and a shell model adds one only when
		/// its list of models is non-empty.
		/// </summary>
		internal static void ConvertEntities( Hashtable table, ref List<StepBlock> blocksList, linearUnitsType lt, angularUnitsType at,
			ref Dictionary<string, int> nameTable, ref Hashtable hashtable2) {
			foreach (int k in table.Keys) {
				// Values that are not StepEntity become null here, and none of the type checks
				// below match them.
				StepEntity value = table[k] as StepEntity; StepBlock block;
				StepBlock rref;

				if (value is StepSurfaceModel) {
					StepSurfaceModel mSolid = (value as StepSurfaceModel);
					StepEntityList cShell = mSolid.fdf;
					if (cShell != null) {
						FaceBound[] faceSet;
						cShell.GetItems( out faceSet);
						// An empty face set skips the whole entry, so no name is registered for
						// it.
						if (faceSet.Length > 0) {
							block = new StepBlock();
							solidData brepObj = new solidData();
							foreach (FaceBound face in faceSet) {
								StepSurface surface = new StepSurface(face);
								brepObj.listOfSurface.Add(surface);
								// All faces of this shell share brepObj, so an edge or vertex id
								// seen on one face is stored only once in its tables.
								BuildTrimLoops(face, surface, brepObj, block);
							}
							block.BrepList.Add(brepObj);
							block.Name = mSolid.Label;
							// Register may append a suffix to the name before the nameTable check,
							// so nameTable records the final, possibly renamed, name.
							block.Register(hashtable2);
							if (!nameTable.ContainsKey(block.Name)) {
								nameTable.Add(block.Name, mSolid.Id);
							} else {
								throw new Exception("User defined Error: There are copied entities." +
									" The translator checks for unique names as there is no unique ID in STEP.");
							}
							// Colour is copied only when the source has one; otherwise the -1
							// defaults stay. The layer is handled independently of colour.
							if (mSolid.HasColor) {
								block.ColorValues[0] = mSolid.ColorValues[0];
								block.ColorValues[1] = mSolid.ColorValues[1];
								block.ColorValues[2] = mSolid.ColorValues[2];
								block.ColorName = mSolid.ColorName;
							} if (mSolid.contextRef != null) {
								block.Layer = mSolid.contextRef.LayerName;
							}
							block.LinearUnits = lt;
							block.AngularUnits = at;
							blocksList.Add(block);
						}
					}
				}
				// Face breps use the reference items of the shell and build point loops, not trim
				// loops; the name is registered before the faceted brep is attached.
				if (value is FaceBrep) {
					FaceBrep fBase = (value as FaceBrep);
					StepEntityList fmSolid = fBase.shell;
					if (fmSolid != null) {
						StepReferenceEntity[] faceSet;
						fmSolid.GetOtherItems( out faceSet);
						if (faceSet.Length > 0) {
							rref = new StepBlock();
							FaceBrep fbBrp = new FaceBrep();
							foreach (StepReferenceEntity fedSurface in faceSet) {
								StepSurface faceSurface = new StepSurface(fedSurface);
								fbBrp.listOfSurface.Add(faceSurface);
								BuildPointLoops(fedSurface, faceSurface, fbBrp);
							}
							rref.Name = fBase.Label;
							rref.Register(hashtable2);
							if (!nameTable.ContainsKey(rref.Name)) {
								nameTable.Add(rref.Name, fBase.Id);
							} else {
								throw new Exception("User defined Error: There are copied entities." +
									" The translator checks for unique names as there is no unique ID in STEP.");
							}
							rref.FacetedBrepList.Add(fbBrp);
							if (fBase.HasColor) {
								rref.ColorValues[0] = fBase.ColorValues[0];
								rref.ColorValues[1] = fBase.ColorValues[1];
								rref.ColorValues[2] = fBase.ColorValues[2];
								rref.ColorName = fBase.ColorName;
							} if (fBase.contextRef != null) {
								rref.Layer = fBase.contextRef.LayerName;
							}
							rref.LinearUnits = lt;
							rref.AngularUnits = at;
							blocksList.Add(rref);
						}
					}
				}
				// The block is created before any faces are read, so it is added at the end even
				// when the outer shell is missing or empty. In that case colour, layer and units
				// are not copied, and units stay at meters and radians.
				if (value is StepSolidWithVoids) {
					StepSolidWithVoids mWV = value as StepSolidWithVoids;
					block = new StepBlock();
					block.IsSolid = true;
					StepEntityList outerShell = mWV.OuterShell;
					List<StepVoidShell> innerSh = mWV.Voids;
					solidData SDo = new solidData();
					if (outerShell != null) {
						FaceBound[] faceSet;
						outerShell.GetItems( out faceSet);
						if (faceSet.Length > 0) {
							foreach (FaceBound faceSetElement in faceSet) {
								StepSurface surfaceO = new StepSurface(faceSetElement);
								SDo.listOfSurface.Add(surfaceO);
								BuildTrimLoops(faceSetElement, surfaceO, SDo, block);

								// Besides the shared surface list, outer faces are also kept in
								// SDo.outer. Each curve appends both its endpoints, so a vertex
								// shared by two curves appears twice in getlistofpoints.
								SDo.outer.getlistofSurafces.Add(surfaceO);
								foreach (StepCurve stepCurve in surfaceO.listOfCurves) {

									SDo.outer.getlistofCurves.Add(stepCurve);
									SDo.outer.getlistofpoints.Add(stepCurve.StartPoint);
									SDo.outer.getlistofpoints.Add(stepCurve.EndPoint);
								}
							}
							if (mWV.HasColor) {
								block.ColorValues[0] = mWV.ColorValues[0];
								block.ColorValues[1] = mWV.ColorValues[1];
								block.ColorValues[2] = mWV.ColorValues[2];
								block.ColorName = mWV.ColorName;
							} if (mWV.contextRef != null) {
								block.Layer = mWV.contextRef.LayerName;
							}
							block.LinearUnits = lt;
							block.AngularUnits = at;
						}
					}
					// Each void becomes a Shell in SDo.inners, but its faces also go into
					// SDo.listOfSurface and share the same de-duplication tables as the outer
					// shell.
					if (innerSh.Count > 0) {
						foreach (StepVoidShell voidSh in innerSh) {
							StepEntityList voidShell = voidSh.targetEntity;
							if (voidShell != null) {
								Shell Sh = new Shell();
								FaceBound[] faceSetI;
								voidShell.GetItems( out faceSetI);
								if (faceSetI.Length > 0) {
									foreach (FaceBound faceSetIElement in faceSetI) {
										StepSurface surfaceI = new StepSurface(faceSetIElement);
										SDo.listOfSurface.Add(surfaceI);
										BuildTrimLoops(faceSetIElement, surfaceI, SDo, block);
										Sh.getlistofSurafces.Add(surfaceI);
										foreach (StepCurve stepCurve in surfaceI.listOfCurves) {
											Sh.getlistofCurves.Add(stepCurve);
											Sh.getlistofpoints.Add(stepCurve.StartPoint);
											Sh.getlistofpoints.Add(stepCurve.EndPoint);
										}
									}
									// Only voids with at least one face are recorded in inners.
									SDo.inners.Add(Sh);
								}
							}
						}
					}
					block.BrepList.Add(SDo);
					block.Name = mWV.Label;
					block.Register(hashtable2);
					if (!nameTable.ContainsKey(block.Name)) {
						nameTable.Add(block.Name, mWV.Id);
					} else {
						throw new Exception("User defined Error: There are copied entities." +
							" The translator checks for unique names as there is no unique ID in STEP.");
					}
					blocksList.Add(block);
				}
				// Each referenced entity list is read two ways. If it holds face bounds, they
				// become one solidData. Otherwise, its reference items become loose surfaces in
				// block.Surfaces, taking the model's colour per surface rather than on the block.
				if (value is StepShellModel) {
					StepShellModel gs = value as StepShellModel;
					if (gs != null) {
						block = new StepBlock();
						List<StepShellBasedSurfaceModel> gPList = gs.bes;
						if (gPList.Count > 0) {
							foreach (StepShellBasedSurfaceModel mPnt in gPList) {
								if (mPnt != null) {
									List<StepEntityList> itemLists = mPnt.ReferencedEntities;
									if (itemLists != null && itemLists.Count > 0) {
										foreach (StepEntityList itemList in itemLists) {
											if (itemList != null) {
												FaceBound[] poCarPt;
												itemList.GetItems( out poCarPt);
												StepReferenceEntity[] fSet;
												itemList.GetOtherItems( out fSet);
												// The else-if below is reached exactly when this
												// list holds no face bounds.
												if (poCarPt.Length > 0) {
													solidData psD = new solidData();
													foreach (FaceBound po in poCarPt) {
														StepSurface pointSurface = new StepSurface(po);
														psD.listOfSurface.Add(pointSurface);
														BuildTrimLoops(po, pointSurface, psD, block);
													}
													block.BrepList.Add(psD);
												} else if (poCarPt.Length == 0) {
													foreach (StepReferenceEntity fedSurface in fSet) {
														StepSurface point = new StepSurface(fedSurface);
														if (mPnt.HasColor) {
															point.ColorValues[0] = mPnt.ColorValues[0];
															point.ColorValues[1] = mPnt.ColorValues[1];
															point.ColorValues[2] = mPnt.ColorValues[2];
															point.ColorName = mPnt.ColorName;
														} block.Surfaces.Add(point);
													}
												}
											}
										}
									}
								}
							}
							block.Name = gs.Label;
							block.Register(hashtable2);
							if (!nameTable.ContainsKey(block.Name)) {
								nameTable.Add(block.Name, gs.Id);
							} else {
								throw new Exception("User defined Error: There are copied entities." +
									" The translator checks for unique names as there is no unique ID in STEP.");
							}
							block.LinearUnits = lt;
							block.AngularUnits = at;
							blocksList.Add(block);
						}
					}
				}
			}
		}
		/// <summary>
		/// Handles the single entry k as product pID. Every block made here is named block_name and
		/// goes through the same Register and nameTable checks as in ConvertEntities.
		/// processedBlocks and pendingBlocks are local, so merging of blocks under one product id
		/// happens only within this call. Entries of any type other than the four tested produce
		/// nothing.
		/// </summary>
		internal static void ConvertEntityBlocks(Hashtable table, ref List<StepBlock> blocksList, ref List<StepEntity> Compositelist, ref List<RepMapEntry> repMapList, int k, int pID, string block_name, linearUnitsType lt, angularUnitsType at, ref Dictionary<string, int> nameTable, ref Hashtable hashtable3) {
			StepEntity value = table[k] as StepEntity;
			Hashtable processedBlocks = new Hashtable();
			Hashtable pendingBlocks = new Hashtable();
			// A pending entry is resolved in order: its surface model first; otherwise its list of
			// shell-based models; otherwise the repMapList entries that point back to it. If none
			// of those yield faces, it falls back to an empty placeholder block.
			if (value is PendingReferenceEntity) {
				PendingReferenceEntity pending = value as PendingReferenceEntity;
				if (pending != null) {
					StepSurfaceModel bgt = pending.surfaceEntity;
					StepShellBasedSurfaceModel curveEntity = pending.shellSurfaceModel;
					List<StepShellBasedSurfaceModel> relatedCurves = pending.shellSurfaceModels;
					if (bgt != null) {
						StepBlock mBREP = new StepBlock();
						mBREP.Name = block_name;
						mBREP.Register(hashtable3);
						if (!nameTable.ContainsKey(mBREP.Name)) {
							nameTable.Add(mBREP.Name, pending.Id);
						} else {
							throw new Exception("User defined Error: There are copied entities." +
								" The translator checks for unique names as there is no unique ID in STEP.");
						}
						StepEntityList bgtShS = bgt.fdf;
						solidData gdVD = new solidData();
						if (bgtShS != null) {
							FaceBound[] faceSet;
							bgtShS.GetItems( out faceSet);
							if (faceSet.Length > 0) {
								foreach (FaceBound face in faceSet) {
									StepSurface stepSurfaceO = new StepSurface(face);
									gdVD.listOfSurface.Add(stepSurfaceO);
									// Every face of the model shares gdVD, so edges and vertices
									// shared between faces are stored once.
									BuildTrimLoops(face, stepSurfaceO, gdVD, mBREP);
								}
								if (bgt.HasColor) {
									mBREP.ColorValues[0] = bgt.ColorValues[0];
									mBREP.ColorValues[1] = bgt.ColorValues[1];
									mBREP.ColorValues[2] = bgt.ColorValues[2];
									mBREP.ColorName = bgt.ColorName;
								} if (bgt.contextRef != null) {
									mBREP.Layer = bgt.contextRef.LayerName;
								}
								mBREP.BrepList.Add(gdVD);
								mBREP.ProductID = pID;
								mBREP.LinearUnits = lt;
								mBREP.AngularUnits = at;
								blocksList.Add(mBREP);
								return;
							}
						}
					} else {
						// Faces from every list of every shell-based model are merged into one
						// solidData. The name is mapped to the id of the pending entry's single
						// shellSurfaceModel, not to pending.Id.
						if (relatedCurves.Count != 0) {
							StepBlock gSOLS = new StepBlock();
							solidData gSOLD = new solidData();
							foreach (StepShellBasedSurfaceModel relatedCurve in relatedCurves) {
								List<StepEntityList> product = relatedCurve.ReferencedEntities;
								if (product != null && product.Count > 0) {
									foreach (StepEntityList pro in product) {
										if (pro != null) {
											FaceBound[] faceSetPo;
											pro.GetItems( out faceSetPo);
											if (faceSetPo.Length > 0) {
												foreach (FaceBound PolyFasSet in faceSetPo) {
													StepSurface PolyFace = new StepSurface(PolyFasSet);
													gSOLD.listOfSurface.Add(PolyFace);
													BuildTrimLoops(PolyFasSet, PolyFace, gSOLD, gSOLS);
												}
											}
										}
									}
								}
							}
							gSOLS.BrepList.Add(gSOLD);
							gSOLS.Name = block_name;
							gSOLS.Register(hashtable3);
							if (!nameTable.ContainsKey(gSOLS.Name)) {
								nameTable.Add(gSOLS.Name, curveEntity.Id);
							} else {
								throw new Exception("User defined Error: There are copied entities." +
									" The translator checks for unique names as there is no unique ID in STEP.");
							}

							gSOLS.ProductID = pID;
							gSOLS.LinearUnits = lt;
							gSOLS.AngularUnits = at;
							blocksList.Add(gSOLS);
							return;
						}
						// Stays true unless some matching map entry below produces faces, and only
						// then is the placeholder block skipped.
						bool noGeometry = true;
						// Only entries whose CurveRef has the pending id are used. For each one,
						// the first non-null of SurfaceRef, ShellSurfaceModelRef and LineRef
						// decides the branch.
						foreach (RepMapEntry entry in repMapList) {
							if (entry != null) {
								PendingReferenceEntity mapped = entry.CurveRef;
								if (mapped != null && mapped.Id == pending.Id) {
									StepRepresentation representation = entry.SurfaceRef;
									StepShellBasedSurfaceModel curveSet = entry.ShellSurfaceModelRef;
									StepShellModel shellModel = entry.LineRef;
									if (representation != null) {
										// eqz is reset here and then receives each surface model
										// of this representation that contributed faces.
										representation.eqz = new List<StepEntity>();
										StepBlock mWVsb = new StepBlock();
										bool OnreferenceAF = false;
										// pendingBlocks is filled only by the shell-model branch
										// below. If an earlier matching entry was a shell model
										// for this product, the representation's geometry is
										// merged into that block, which is already in blocksList.
										// Re-registering it finds block_name taken, so Register
										// renames it; for example "P" becomes "P_inc" plus the
										// next counter value.
										if (pendingBlocks.Contains(pID)) {
											mWVsb = (StepBlock)pendingBlocks[pID];
											OnreferenceAF = true;
										}
										mWVsb.Name = block_name;
										mWVsb.Register(hashtable3);
										if (!nameTable.ContainsKey(mWVsb.Name)) {
											nameTable.Add(mWVsb.Name, pending.Id);
										} else {
											throw new Exception("User defined Error: There are copied entities." +
												" The translator checks for unique names as there is no unique ID in STEP.");
										}
										List<StepSurfaceModel> ClosedShellSet = representation.SurfaceModels;
										List<StepSolidWithVoids> solidList = representation.SolidsWithVoids;
										// Every non-null surface model adds a solidData, even one
										// with no faces. When several models carry a colour, the
										// last one processed sets the block colour.
										if (ClosedShellSet.Count > 0) {
											foreach (StepSurfaceModel shellsh in ClosedShellSet) {
												if (shellsh != null) {
													StepEntityList shellFaces = shellsh.fdf;
													solidData outerSol = new solidData();
													if (shellFaces != null) {
														FaceBound[] shellFace;
														shellFaces.GetItems( out shellFace);
														if (shellFace.Length > 0) {
															foreach (FaceBound Face in shellFace) {
																StepSurface StepShellFaceSurface = new StepSurface(Face);
																outerSol.listOfSurface.Add(StepShellFaceSurface);
																BuildTrimLoops(Face, StepShellFaceSurface, outerSol, mWVsb);
															}
															if (shellsh.HasColor) {
																mWVsb.ColorValues[0] = shellsh.ColorValues[0];
																mWVsb.ColorValues[1] = shellsh.ColorValues[1];
																mWVsb.ColorValues[2] = shellsh.ColorValues[2];
																mWVsb.ColorName = shellsh.ColorName;
															} if (shellsh.contextRef != null) {
																mWVsb.Layer = shellsh.contextRef.LayerName;
															}
															noGeometry = false;
															representation.eqz.Add(shellsh);
														}
													}
													mWVsb.BrepList.Add(outerSol);
												}
											}
										}
										// Same outer-shell and void handling as in
										// ConvertEntities, but every solid of the representation
										// lands in the one block mWVsb.
										if (solidList.Count > 0) {
											foreach (StepSolidWithVoids solid in solidList) {
												StepEntityList clSh = solid.OuterShell;
												mWVsb.IsSolid = true;
												List<StepVoidShell> shelList = solid.Voids;
												solidData advFace = new solidData();
												if (clSh != null) {
													FaceBound[] shelFaceSet;
													clSh.GetItems( out shelFaceSet);
													if (shelFaceSet.Length > 0) {
														foreach (FaceBound shellface in shelFaceSet) {
															StepSurface stepshellFaceSurface = new StepSurface(shellface);
															advFace.listOfSurface.Add(stepshellFaceSurface);
															BuildTrimLoops(shellface, stepshellFaceSurface, advFace, mWVsb);

															advFace.outer.getlistofSurafces.Add(stepshellFaceSurface);
															foreach (StepCurve curve in stepshellFaceSurface.listOfCurves) {
																advFace.outer.getlistofCurves.Add(curve);
																advFace.outer.getlistofpoints.Add(curve.StartPoint);
																advFace.outer.getlistofpoints.Add(curve.EndPoint);
															}
														}
														if (solid.HasColor) {
															mWVsb.ColorValues[0] = solid.ColorValues[0];
															mWVsb.ColorValues[1] = solid.ColorValues[1];
															mWVsb.ColorValues[2] = solid.ColorValues[2];
															mWVsb.ColorName = solid.ColorName;
														} if (solid.contextRef != null) {
															mWVsb.Layer = solid.contextRef.LayerName;
														}
														noGeometry = false;
													}
												}
												if (shelList.Count > 0) {
													foreach (StepVoidShell shell in shelList) {
														StepEntityList shellshell = shell.targetEntity;
														if (shellshell != null) {
															Shell SSShell = new Shell();
															FaceBound[] voidFaceSet;
															shellshell.GetItems( out voidFaceSet);
															if (voidFaceSet.Length > 0) {
																foreach (FaceBound shellFace in voidFaceSet) {
																	StepSurface intForace = new StepSurface(shellFace);
																	SSShell.getlistofSurafces.Add(intForace);
																	advFace.listOfSurface.Add(intForace);
																	BuildTrimLoops(shellFace, intForace, advFace, mWVsb);
																	foreach (StepCurve curve in intForace.listOfCurves) {
																		SSShell.getlistofCurves.Add(curve);
																		SSShell.getlistofpoints.Add(curve.StartPoint);
																		SSShell.getlistofpoints.Add(curve.EndPoint);
																	}
																}
																advFace.inners.Add(SSShell);
															}
														}
													}
												}
												mWVsb.BrepList.Add(advFace);
											}
										}
										mWVsb.ProductID = pID;
										mWVsb.LinearUnits = lt;
										mWVsb.AngularUnits = at;
										// A block taken over from pendingBlocks is already in
										// blocksList, so only a new block is added.
										if (!OnreferenceAF) {
											blocksList.Add(mWVsb);
										}
										// Storing by key replaces any earlier representation entry
										// for the same product in this call.
										processedBlocks[pID] = mWVsb;
									} else if (curveSet != null) {
										StepBlock sdDef = new StepBlock();
										sdDef.Name = block_name;
										sdDef.Register(hashtable3);
										if (!nameTable.ContainsKey(sdDef.Name)) {
											nameTable.Add(sdDef.Name, pending.Id);
										} else {
											throw new Exception("User defined Error: There are copied entities." +
												" The translator checks for unique names as there is no unique ID in STEP.");
										}
										// Face bounds from all referenced lists are merged into
										// shapeDef; the block is added only when
										// ReferencedEntities is non-empty.
										List<StepEntityList> poCARPTsdv = curveSet.ReferencedEntities;
										solidData shapeDef = new solidData();
										if (poCARPTsdv != null && poCARPTsdv.Count > 0) {
											foreach (StepEntityList po in poCARPTsdv) {
												if (po != null) {
													FaceBound[] vertexSetCI;
													po.GetItems( out vertexSetCI);
													if (vertexSetCI.Length > 0) {
														foreach (FaceBound PolyFasSet in vertexSetCI) {
															StepSurface PolyFace = new StepSurface(PolyFasSet);
															shapeDef.listOfSurface.Add(PolyFace);
															BuildTrimLoops(PolyFasSet, PolyFace, shapeDef, sdDef);
														}
														noGeometry = false;
													}
												}
											}
											sdDef.BrepList.Add(shapeDef);
											sdDef.Name = block_name;
											sdDef.Register(hashtable3);
											if (!nameTable.ContainsKey(sdDef.Name)) {
												nameTable.Add(sdDef.Name, curveSet.Id);
											} else {
												throw new Exception("User defined Error: There are copied entities." +
													" The translator checks for unique names as there is no unique ID in STEP.");
											}
											sdDef.LinearUnits = lt;
											sdDef.AngularUnits = at;
											blocksList.Add(sdDef);
										}
									} else if (shellModel != null) {
										// processedBlocks is filled only by the representation
										// branch above. If an earlier matching entry in this loop
										// was a representation for this product, the shell-model
										// geometry is added to that block instead of a new one.
										StepBlock sdDefR = new StepBlock();
										bool onReference = false;
										if (processedBlocks.Contains(pID)) {
											sdDefR = (StepBlock)processedBlocks[pID];
											onReference = true;
										}
										sdDefR.Name = block_name;
										sdDefR.Register(hashtable3);
										if (!nameTable.ContainsKey(sdDefR.Name)) {
											nameTable.Add(sdDefR.Name, pending.Id);
										} else {
											throw new Exception("User defined Error: There are copied entities." +
												" The translator checks for unique names as there is no unique ID in STEP.");
										}
										List<StepShellBasedSurfaceModel> part_DF_List = shellModel.bes;
										if (part_DF_List.Count > 0) {
											foreach (StepShellBasedSurfaceModel part_DF in part_DF_List) {
												if (part_DF != null) {
													List<StepEntityList> shapeDefList = part_DF.ReferencedEntities;
													if (shapeDefList != null && shapeDefList.Count > 0) {
														foreach (StepEntityList shapeItem in shapeDefList) {
															if (shapeItem != null) {
																FaceBound[] boundSet;
																shapeItem.GetItems( out boundSet);
																StepReferenceEntity[] referenceSet;
																shapeItem.GetOtherItems( out referenceSet);
																// Lists with face bounds become a trimmed solidData;
																// lists without them become a faceted brep built
																// from their reference items.
																if (boundSet.Length > 0) {
																	solidData shapeSolid = new solidData();
																	foreach (FaceBound P in boundSet) {
																		StepSurface PS = new StepSurface(P);
																		shapeSolid.listOfSurface.Add(PS);
																		BuildTrimLoops(P, PS, shapeSolid, sdDefR);
																	}
																	noGeometry = false;
																	sdDefR.BrepList.Add(shapeSolid);
																} else if (boundSet.Length == 0) {
																	FaceBrep fbBrp = new FaceBrep();
																	foreach (StepReferenceEntity fedSurface in referenceSet) {
																		StepSurface surface = new StepSurface(fedSurface);
																		fbBrp.listOfSurface.Add(surface);
																		BuildPointLoops(fedSurface, surface, fbBrp);
																	}
																	sdDefR.FacetedBrepList.Add(fbBrp);
																	noGeometry = false;
																}
															}
														}
													}
												}
												// Unlike the other branches, this copies colour from
												// any part whose ColorValues array is non-null,
												// without a HasColor test, and the last such part
												// wins.
												if (part_DF != null && part_DF.ColorValues != null) {
													sdDefR.ColorValues[0] = part_DF.ColorValues[0];
													sdDefR.ColorValues[1] = part_DF.ColorValues[1];
													sdDefR.ColorValues[2] = part_DF.ColorValues[2];
													sdDefR.ColorName = part_DF.ColorName;
												}
											}
										}
										sdDefR.ProductID = pID;
										sdDefR.LinearUnits = lt;
										sdDefR.AngularUnits = at;
										// This replaces any earlier shell-model entry for this
										// product stored in this call.
										pendingBlocks[pID] = sdDefR;
										if (!onReference) {
											blocksList.Add(sdDefR);
										}
									}
								}
							}
						}
						// The placeholder keeps the product visible under its name with no
						// geometry; "NOT AVAILABLE" marks both its colour name and its layer.
						if (noGeometry) {
							StepBlock emptyBlock = new StepBlock();
							emptyBlock.Name = block_name;
							emptyBlock.Register(hashtable3);
							if (!nameTable.ContainsKey(emptyBlock.Name)) {
								nameTable.Add(emptyBlock.Name, pending.Id);
							} else {
								throw new Exception("User defined Error: There are copied entities." +
									" The translator checks for unique names as there is no unique ID in STEP.");
							}
							emptyBlock.ProductID = pID;
							emptyBlock.ColorValues = new double[3];
							emptyBlock.ColorValues[0] = -1;
							emptyBlock.ColorValues[1] = -1;
							emptyBlock.ColorValues[2] = -1;
							emptyBlock.ColorName = "NOT AVAILABLE";
							emptyBlock.Layer = "NOT AVAILABLE";
							emptyBlock.LinearUnits = lt;
							emptyBlock.AngularUnits = at;
							blocksList.Add(emptyBlock);
							return;
						}
					}
				}
			} else if (value is StepRepresentation) {
				StepRepresentation shpR = value as StepRepresentation;
				if (shpR != null) {
					StepBlock shaeRepres = new StepBlock();
					List<StepSurfaceModel> surfaceModelList = shpR.SurfaceModels;
					List<AxisPlacementEntity> placementList = shpR.erj;
					List<StepSolidWithVoids> solidList = shpR.SolidsWithVoids;
					List<FaceBrep> faceBrepList = shpR.FaceBreps;
					if (surfaceModelList.Count > 0) {
						foreach (StepSurfaceModel surfaceModel in surfaceModelList) {
							solidData polyLoopSolid = new solidData();
							if (surfaceModel != null) {
								// The first surface model stores shaeRepres in pendingBlocks under
								// pID, and later iterations fetch that same object back, so all
								// surface models feed one block.
								if (pendingBlocks.Contains(pID)) {
									shaeRepres = (StepBlock)pendingBlocks[pID];
								} else {
									pendingBlocks.Add(pID, shaeRepres);
								}
								StepEntityList poCarPt = surfaceModel.fdf;
								if (poCarPt != null) {
									FaceBound[] vertexSetCI;
									poCarPt.GetItems( out vertexSetCI);
									if (vertexSetCI.Length > 0) {
										foreach (FaceBound shapeSet in vertexSetCI) {
											StepSurface shapSurface = new StepSurface(shapeSet);
											polyLoopSolid.listOfSurface.Add(shapSurface);
											BuildTrimLoops(shapeSet, shapSurface, polyLoopSolid, shaeRepres);
										}
										if (surfaceModel.HasColor) {
											shaeRepres.ColorValues[0] = surfaceModel.ColorValues[0];
											shaeRepres.ColorValues[1] = surfaceModel.ColorValues[1];
											shaeRepres.ColorValues[2] = surfaceModel.ColorValues[2];
											shaeRepres.ColorName = surfaceModel.ColorName;
										} if (surfaceModel.contextRef != null) {
											shaeRepres.Layer = surfaceModel.contextRef.LayerName;
										}
									}
								}
							}
							// A solidData is added for every surface model, including null or
							// faceless ones.
							shaeRepres.BrepList.Add(polyLoopSolid);
						}
						shaeRepres.Name = block_name;
						shaeRepres.Register(hashtable3);
						if (!nameTable.ContainsKey(shaeRepres.Name)) {
							nameTable.Add(shaeRepres.Name, shpR.Id);
						} else {
							throw new Exception("User defined Error: There are copied entities." +
								" The translator checks for unique names as there is no unique ID in STEP.");
						}
						shaeRepres.ProductID = pID;
						shaeRepres.LinearUnits = lt;
						shaeRepres.AngularUnits = at;
						blocksList.Add(shaeRepres);
					}
					// Each placement is followed from its Axis to a linked representation and then
					// to that representation's surface model; its faces become one more solidData
					// in this same block.
					if (placementList.Count > 0) {
						foreach (AxisPlacementEntity placement in placementList) {
							if (placement != null) {
								LinkTarget axis = placement.Axis;
								if (axis != null) {
									StepRepresentation linked = axis.gie;
									if (linked != null) {
										StepSurfaceModel linkedModel = linked.erb;
										if (linkedModel != null) {
											StepEntityList linkedFaces = linkedModel.fdf;
											if (linkedFaces != null) {
												FaceBound[] cS;
												linkedFaces.GetItems( out cS);
												if (cS.Length > 0) {
													solidData sssolid = new solidData();
													foreach (FaceBound cp in cS) {
														StepSurface CP = new StepSurface(cp);
														sssolid.listOfSurface.Add(CP);
														BuildTrimLoops(cp, CP, sssolid, shaeRepres);
													}
													if (linkedModel.HasColor) {
														shaeRepres.ColorValues[0] = linkedModel.ColorValues[0];
														shaeRepres.ColorValues[1] = linkedModel.ColorValues[1];
														shaeRepres.ColorValues[2] = linkedModel.ColorValues[2];
														shaeRepres.ColorName = linkedModel.ColorName;
													} if (linkedModel.contextRef != null) {
														shaeRepres.Layer = linkedModel.contextRef.LayerName;
													}
													shaeRepres.BrepList.Add(sssolid);
												}
											}
										}
									}
								}
							}
						}
						// Skipped when the surface-model branch above already added this block
						// object.
						if (!blocksList.Contains(shaeRepres)) {
							shaeRepres.Name = block_name;
							shaeRepres.Register(hashtable3);
							if (!nameTable.ContainsKey(shaeRepres.Name)) {
								nameTable.Add(shaeRepres.Name, shpR.Id);
							} else {
								throw new Exception("User defined Error: There are copied entities." +
									" The translator checks for unique names as there is no unique ID in STEP.");
							}
							shaeRepres.ProductID = pID;
							shaeRepres.LinearUnits = lt;
							shaeRepres.AngularUnits = at;
							blocksList.Add(shaeRepres);
						}
					}
					if (solidList.Count > 0) {
						foreach (StepSolidWithVoids af in solidList) {
							if (af != null) {
								solidData advFace = new solidData();
								bool OnreferenceAF = false;
								// pendingBlocks can only hold this product if the surface-model
								// branch above ran, so only then is the existing block taken from
								// it.
								if (pendingBlocks.Contains(pID)) {
									shaeRepres = (StepBlock)pendingBlocks[pID];
									OnreferenceAF = true;
								}
								// IsSolid is set before the outer shell is read, so a solid with
								// no faces still marks the block as solid.
								StepEntityList clSh = af.OuterShell;
								shaeRepres.IsSolid = true;
								List<StepVoidShell> shelList = af.Voids;
								if (clSh != null) {
									FaceBound[] shelFaceSet;
									clSh.GetItems( out shelFaceSet);
									if (shelFaceSet.Length > 0) {
										foreach (FaceBound shellface in shelFaceSet) {
											StepSurface stepshellFaceSurface = new StepSurface(shellface);
											advFace.listOfSurface.Add(stepshellFaceSurface);
											BuildTrimLoops(shellface, stepshellFaceSurface, advFace, shaeRepres);

											advFace.outer.getlistofSurafces.Add(stepshellFaceSurface);
											foreach (StepCurve curve in stepshellFaceSurface.listOfCurves) {
												advFace.outer.getlistofCurves.Add(curve);
												advFace.outer.getlistofpoints.Add(curve.StartPoint);
												advFace.outer.getlistofpoints.Add(curve.EndPoint);
											}
										}
										if (af.HasColor) {
											shaeRepres.ColorValues[0] = af.ColorValues[0];
											shaeRepres.ColorValues[1] = af.ColorValues[1];
											shaeRepres.ColorValues[2] = af.ColorValues[2];
											shaeRepres.ColorName = af.ColorName;
										} if (af.contextRef != null) {
											shaeRepres.Layer = af.contextRef.LayerName;
										}
									}
								}
								if (shelList.Count > 0) {
									foreach (StepVoidShell shell in shelList) {
										StepEntityList shellshell = shell.targetEntity;
										if (shellshell != null) {
											Shell SSShell = new Shell();
											FaceBound[] voidFaceSet;
											shellshell.GetItems( out voidFaceSet);
											if (voidFaceSet.Length > 0) {
												foreach (FaceBound shellFace in voidFaceSet) {
													StepSurface intForace = new StepSurface(shellFace);
													advFace.listOfSurface.Add(intForace);
													BuildTrimLoops(shellFace, intForace, advFace, shaeRepres);
													SSShell.getlistofSurafces.Add(intForace);
													foreach (StepCurve curve in intForace.listOfCurves) {
														SSShell.getlistofCurves.Add(curve);
														SSShell.getlistofpoints.Add(curve.StartPoint);
														SSShell.getlistofpoints.Add(curve.EndPoint);
													}
												}
												advFace.inners.Add(SSShell);
											}
										}
									}
								}
								shaeRepres.BrepList.Add(advFace);
								// When OnreferenceAF is true the block was added at the
								// surface-model step, so this check already prevents a second add;
								// the inner test only matters otherwise.
								if (!blocksList.Contains(shaeRepres)) {
									shaeRepres.Name = block_name;
									shaeRepres.Register(hashtable3);
									if (!nameTable.ContainsKey(shaeRepres.Name)) {
										nameTable.Add(shaeRepres.Name, shpR.Id);
									} else {
										throw new Exception("User defined Error: There are copied entities." +
											" The translator checks for unique names as there is no unique ID in STEP.");
									}
									shaeRepres.ProductID = pID;
									shaeRepres.LinearUnits = lt;
									shaeRepres.AngularUnits = at;
									if (!OnreferenceAF) {
										blocksList.Add(shaeRepres);
									}
								}
								// processedBlocks is keyed by product id; a later solid in the
								// list replaces the entry with the same block.
								processedBlocks[pID] = shaeRepres;
							}
						}
					}
					// Each face brep becomes one FaceBrep in FacetedBrepList, added even when its
					// shell has no items. Colour and layer come from the last face brep that has
					// them.
					if (faceBrepList.Count > 0) {
						foreach (FaceBrep faceBrep in faceBrepList) {
							if (faceBrep != null) {
								FaceBrep blockBRep = new FaceBrep();
								StepEntityList msolid = faceBrep.shell;
								if (msolid != null) {
									StepReferenceEntity[] faceSet;
									msolid.GetOtherItems( out faceSet);
									if (faceSet.Length > 0) {
										foreach (StepReferenceEntity face in faceSet) {
											StepSurface fbSurface = new StepSurface(face);
											blockBRep.listOfSurface.Add(fbSurface);
											BuildPointLoops(face, fbSurface, blockBRep);
										}
										if (faceBrep.HasColor) {
											shaeRepres.ColorValues[0] = faceBrep.ColorValues[0];
											shaeRepres.ColorValues[1] = faceBrep.ColorValues[1];
											shaeRepres.ColorValues[2] = faceBrep.ColorValues[2];
											shaeRepres.ColorName = faceBrep.ColorName;
										} if (faceBrep.contextRef != null) {
											shaeRepres.Layer = faceBrep.contextRef.LayerName;
										}
										shpR.eqz.Add(faceBrep);
									}
								}
								shaeRepres.FacetedBrepList.Add(blockBRep);
							}
						}
						if (!blocksList.Contains(shaeRepres)) {
							shaeRepres.Name = block_name;
							shaeRepres.Register(hashtable3);
							if (!nameTable.ContainsKey(shaeRepres.Name)) {
								nameTable.Add(shaeRepres.Name, shpR.Id);
							} else {
								throw new Exception("User defined Error: There are copied entities." +
									" The translator checks for unique names as there is no unique ID in STEP.");
							}
							shaeRepres.ProductID = pID;
							shaeRepres.LinearUnits = lt;
							shaeRepres.AngularUnits = at;
							blocksList.Add(shaeRepres);
						}
						return;
					}
				}
			} else if (value is StepShellModel) {
				StepShellModel sh_Df = (value as StepShellModel);
				if (sh_Df != null) {
					StepBlock shPDef = new StepBlock();
					solidData shDef = new solidData();
					List<StepShellBasedSurfaceModel> poOLoop = sh_Df.bes;
					if (poOLoop.Count > 0) {
						foreach (StepShellBasedSurfaceModel shellItem in poOLoop) {
							if (shellItem != null) {
								List<StepEntityList> poCarPt = shellItem.ReferencedEntities;
								if (poCarPt != null && poCarPt.Count > 0) {
									foreach (StepEntityList po in poCarPt) {
										if (po != null) {
											FaceBound[] carPointSetCI;
											po.GetItems( out carPointSetCI);
											if (carPointSetCI.Length > 0) {
												foreach (FaceBound shapeSet in carPointSetCI) {
													StepSurface shapSurface = new StepSurface(shapeSet);
													shDef.listOfSurface.Add(shapSurface);
													BuildTrimLoops(shapeSet, shapSurface, shDef, shPDef);
												}
											}
										}
									}
								}
							}
						}
						shPDef.BrepList.Add(shDef);
						shPDef.Name = block_name;
						shPDef.Register(hashtable3);
						if (!nameTable.ContainsKey(shPDef.Name)) {
							nameTable.Add(shPDef.Name, sh_Df.Id);
						} else {
							throw new Exception("User defined Error: There are copied entities." +
								" The translator checks for unique names as there is no unique ID in STEP.");
						}
						shPDef.ProductID = pID;
						shPDef.LinearUnits = lt;
						shPDef.AngularUnits = at;
						blocksList.Add(shPDef);
						return;
					}
				}
			} else if (value is StepBrepSet) {
				StepBrepSet fcBrep = value as StepBrepSet;
				if (fcBrep != null) {
					List<FaceBrep> faceBrepList = fcBrep.bdr;
					if (faceBrepList.Count > 0) {
						StepBlock fface = new StepBlock();
						foreach (FaceBrep fBrep in faceBrepList) {
							if (fBrep != null) {
								FaceBrep fbBrp = new FaceBrep();
								StepEntityList msolid = fBrep.shell;
								if (msolid != null) {
									StepReferenceEntity[] faceSet;
									msolid.GetOtherItems( out faceSet);
									if (faceSet.Length > 0) {
										foreach (StepReferenceEntity face in faceSet) {
											StepSurface surface = new StepSurface(face);
											fbBrp.listOfSurface.Add(surface);
											BuildPointLoops(face, surface, fbBrp);
										}
										if (fBrep.HasColor) {
											fface.ColorValues[0] = fBrep.ColorValues[0];
											fface.ColorValues[1] = fBrep.ColorValues[1];
											fface.ColorValues[2] = fBrep.ColorValues[2];
											fface.ColorName = fBrep.ColorName;
										} if (fBrep.contextRef != null) {
											fface.Layer = fBrep.contextRef.LayerName;
										}
									}
								}
								fface.FacetedBrepList.Add(fbBrp);
							}
						}
						fface.Name = block_name;
						fface.Register(hashtable3);
						if (!nameTable.ContainsKey(fface.Name)) {
							nameTable.Add(fface.Name, fcBrep.Id);
						} else {
							throw new Exception("User defined Error: There are copied entities." +
								" The translator checks for unique names as there is no unique ID in STEP.");
						}
						fface.LinearUnits = lt;
						fface.AngularUnits = at;
						fface.ProductID = pID;
						blocksList.Add(fface);
					}
				}
			}
		}
		/// <summary>
		/// Walks the face's bound entries in order and appends one curve list per entry to
		/// trimLoops, so trimLoops[i] always matches fqx[i]. For a StepLoop bound, each oriented
		/// edge becomes a new StepCurve that is added to the face and the loop. If that curve's id
		/// is new to sld, it is also added to the solid's tables. A bound that is not a StepLoop
		/// puts the whole surface into ownerBlock.Surfaces and leaves an empty loop. For example,
		/// with fqx = [4-edge loop, other], trimLoops = [4 curves, empty].
		/// </summary>
		static void BuildTrimLoops(FaceBound partF, StepSurface STF, solidData sld, StepBlock ownerBlock) {
			STF.trimLoops = new List<List<StepCurve>>();
			for (int i = 0; i < partF.fqx.Count; i++) {
				List<StepCurve> lc = new List<StepCurve>();
				StepLoop aL;
				List<bool> bool_Lst = new List<bool>();
				// Each bound entry is cast to OrientedEdgeEntity, and that entity's target is what
				// is tested as a loop.
				aL = (partF.fqx[i] as OrientedEdgeEntity).targetEntity as StepLoop;
				if (aL != null) {
					StepEdge[] lSe;
					aL.GetOrientedEdges(out lSe, ref bool_Lst);
					foreach (StepEdge eFD in lSe) {
						StepCurve sTCV = new StepCurve(eFD);
						STF.oedgeIDs.Add(sTCV.ID);
						STF.listOfCurves.Add(sTCV);
						sTCV.pointIDs.Add(sTCV.StartPoint.ID);
						sTCV.pointIDs.Add(sTCV.EndPoint.ID);
						// Points are checked only for curves not seen before. If faces A and B
						// share edge 17 with vertices 5 and 9, A adds 17, 5 and 9 to the tables. B
						// still gets its own StepCurve in its loop and curve list, but the tables
						// do not change.
						if (IsNewCurve(sTCV.ID, sld)) {
							sld.getuniqueEdge_CurveTbl().Add(sTCV.ID, sTCV);
							sld.listOfCurveID.Add(sTCV.ID);
							if (IsNewPoint(sTCV.StartPoint.ID, sld)) {
								sld.listOfPoint.Add(sTCV.StartPoint.ID);
								sld.getuniqueVertex_PointTbl().Add(sTCV.StartPoint.ID, sTCV.StartPoint);
							} if (IsNewPoint(sTCV.EndPoint.ID, sld)) {
								sld.listOfPoint.Add(sTCV.EndPoint.ID);
								sld.getuniqueVertex_PointTbl().Add(sTCV.EndPoint.ID, sTCV.EndPoint);
							}
						} lc.Add(sTCV);
					}
				} else {
					ownerBlock.AddSurface(STF);
				} STF.trimLoops.Add(lc);
			}
		}
		/// <summary>
		/// Each reference is read as an oriented edge whose target may be a Poly_Loop. Its points
		/// are appended in order to one point loop and to s.PointIDs. A target that is not a
		/// Poly_Loop yields an empty loop, so ptLoops[i] still matches references[i]. Points are
		/// not de-duplicated, so a point shared by several faces appears in each.
		/// </summary>
		static void BuildPointLoops(StepReferenceEntity pFSrc, StepSurface s, FaceBrep faceBrep) {
			s.ptLoops = new List<List<CartesianPoint>>();
			for (int i = 0; i < pFSrc.references.Count; i++) {
				OrientedEdgeEntity aLoper = pFSrc.references[i] as OrientedEdgeEntity;
				List<CartesianPoint> cp = new List<CartesianPoint>();
				Poly_Loop polyS = aLoper.targetEntity as Poly_Loop;
				if (polyS != null) {
					CartesianPoint[] cPR;
					polyS.GetPoints(out cPR);
					foreach (CartesianPoint cH in cPR) {
						cp.Add(cH);
						s.PointIDs.Add(cH.Id);
					}
				}
				s.ptLoops.Add(cp);
			}
		}
		/// <summary>
		/// The empty-list case returns the same result as the Contains test below. Contains is a
		/// linear scan, so checking every edge of a shell grows quadratically with its edge count.
		/// </summary>
		static bool IsNewCurve(int ID, solidData src) {
			if (src.listOfCurveID.Count == 0) {
				return true;
			} else if (src.listOfCurveID.Contains(ID)) {
				return false;
			} else {
				return true;
			}
		}
		/// <summary>
		/// Same lookup as IsNewCurve, applied to the solid's vertex id list.
		/// </summary>
		static bool IsNewPoint(int ID, solidData src) {
			if (src.listOfPoint.Count == 0) {
				return true;
			} else if (src.listOfPoint.Contains(ID)) {
				return false;
			} else {
				return true;
			}
		}
		void AddSurface(StepSurface srcInfo) {
			SurfaceList.Add(srcInfo);
		}
		/// <summary>
		/// The loop runs exactly once, so this writes one Closed_Shell with its face records, then
		/// one Manifold_Solid_BREP naming it. For BlockName "Part" and shell id 42, the appended
		/// text is " ('Part.42',#42,$)". BREP_BLOCKsrRef ends as the last record id, and each id is
		/// also appended to ssrsBlocksRefEl.
		/// </summary>
		internal void WriteNamedRecords(string BlockName, ref List<int> ssrsBlocksRefEl, ref int BREP_BLOCKsrRef) {
			int ssCpBk;
			string hLiteral;
			List<int> shellIds = new List<int>();
			int recordId;
			// Records are written to this writer in call order, so the shell and face records are
			// written before the BREP record that refers to them.
			StreamWriter SFromBufs = ReportWriter.bsm();
			int BlockIDEMP, shellId;
			for (BlockIDEMP = 1, ssCpBk = 0; ssCpBk < BlockIDEMP; ssCpBk++) {
				shellId = 0;
				this.WriteClosedShell(ref shellId);
				shellIds.Add(shellId);
			}
			string MB_BRPtxt, Mgstr_spc;
			foreach (int srcBlk in shellIds) {
				hLiteral = string.Empty;
				// Returns the new record id and sets hLiteral to the start of the record text, to
				// which the arguments are appended.
				recordId = ReportWriter.bsh("Manifold_Solid_BREP", ref hLiteral);
				MB_BRPtxt = BlockName;
				// The record text is "BlockName.shellId" followed by the reference to the shell.
				Mgstr_spc = String.Format(" ('{0}.{1}',#{2},$)", MB_BRPtxt, srcBlk, srcBlk);
				hLiteral += Mgstr_spc;
				SFromBufs.WriteLine(hLiteral);
				BREP_BLOCKsrRef = recordId;
				ssrsBlocksRefEl.Add(recordId);
			}
		}
		/// <summary>
		/// Writes the populated closed shell, then one empty closed shell, then a BREP record. Its
		/// label uses the populated shell's id, but its reference points at the empty shell. For
		/// example, shells 42 and 43 with BlockName "Part" give " (        'Part.42',#43,$)".
		/// </summary>
		internal void WriteNamedSurfaceRecords(string BlockName, ref List<int> recordIds, ref int lastRecordId) {
			int bdsr, desiLV3;
			string hLiteral;
			List<int> shellIds = new List<int>();
			List<int> emptyShellIds = new List<int>();
			int recordId;
			StreamWriter SFromBufs = ReportWriter.bsm();
			int BlockIDEMP, shellId;
			for (BlockIDEMP = 1, bdsr = 0; bdsr < BlockIDEMP; bdsr++) {
				shellId = 0;
				this.WriteClosedShell(ref shellId);
				shellIds.Add(shellId);
			}
			int bdsr1, emptyShellId;
			for (bdsr1 = 1, desiLV3 = 0; desiLV3 < bdsr1; desiLV3++) {
				emptyShellId = 0;
				this.WriteEmptyClosedShell(ref emptyShellId);
				emptyShellIds.Add(emptyShellId);
			}
			string MB_BRPtxt, Mgstr_spc;
			foreach (int srcBlk in shellIds) {
				hLiteral = string.Empty;
				recordId = ReportWriter.bsh("Manifold_Solid_BREP", ref hLiteral);
				MB_BRPtxt = BlockName;
				Mgstr_spc = String.Format(" (        '{0}.{1}',#{2},$)", MB_BRPtxt, srcBlk, emptyShellIds[0]);
				hLiteral += Mgstr_spc;
				SFromBufs.WriteLine(hLiteral);
				lastRecordId = recordId;
				recordIds.Add(recordId);
			}
		}
		/// <summary>
		/// The id list always holds a single 0, so the appended text is always " ('$', (#0))"
		/// followed by RecordEnd.
		/// </summary>
		void WriteEmptyClosedShell(ref int shellId)
		{
			List<int> ids = new List<int>();
			string hLiteral = string.Empty;
			shellId = ReportWriter.bsh("Closed_Shell", ref hLiteral);
			int bdsr, desiLV3;
			for (bdsr = 1, desiLV3 = 0; desiLV3 < bdsr; desiLV3++) {
				ids.Add(0);
			}
			string shellText = String.Format(" ('$', (#{0}))", ids[0]);
			hLiteral += shellText;
			hLiteral += StepTextParser.RecordEnd;
			ReportWriter.bsm().WriteLine(hLiteral);
		}
		/// <summary>
		/// Each surface in Surfaces writes its face record first and returns that record's id
		/// through a. The collected ids then form the Closed_Shell's list, and the shell's own
		/// record id comes back through compGenIDCntr. Only SurfaceList is written; BrepList and
		/// FacetedBrepList are not read here.
		/// </summary>
		void WriteClosedShell(ref int compGenIDCntr) {
			string PresStringMCNTN;
			List<int> surrsIDs = new List<int>();
			List<StepSurface> sfssl = Surfaces;
			int a = 0;
			foreach (StepSurface R in sfssl) {
				R.WriteFaceRecord(ref a);
				surrsIDs.Add(a);
			}
			PresStringMCNTN = string.Empty;
			compGenIDCntr = ReportWriter.bsh("Closed_Shell", ref PresStringMCNTN);
			string t;
			t = string.Empty;
			StepTextParser.FormatIdList(surrsIDs, ref t);
			PresStringMCNTN += t;
			PresStringMCNTN += StepTextParser.RecordEnd;
			ReportWriter.bsm().WriteLine(PresStringMCNTN);
		}
		/// <summary>
		/// A taken or blank name is changed once by MakeUniqueName and tried again; if it still
		/// collides or stays blank, this throws. For example, a second "Bolt" becomes "Bolt_inc3"
		/// when the counter was at 2. Name must not be null, since Hashtable.Contains rejects a
		/// null key.
		/// </summary>
		void Register(Hashtable table) {
			if (!table.Contains(Name) && (!Name.Trim().Equals(string.Empty))) {
				table.Add(Name, this);
			} else {
				MakeUniqueName();
				if (!(table.Contains(Name)) && (!Name.Trim().Equals(string.Empty))) {
					table.Add(Name, this);
				} else {
					throw new Exception("Internal Error: erroneous STEP Translation.");
				}
			}
		}
		/// <summary>
		/// Static, so it is shared by all blocks and keeps rising across conversions in the same
		/// process; suffixes are unique within that process, not per file.
		/// </summary>
		static int nameCounter;
		/// <summary>
		/// Pre-increments the shared counter, so the first call returns 1.
		/// </summary>
		internal int NextId() {
			nameCounter++;
			return nameCounter;
		}
		/// <summary>
		/// Non-blank names get "_inc" plus the shared counter. A blank name is appended to, not
		/// replaced, so a name of spaces keeps them before the default text, and its number comes
		/// from StepModelLoader.instanceCounter, which this method also advances.
		/// </summary>
		void MakeUniqueName() {
			int decrementedNmae;
			if (!Name.Trim().Equals(string.Empty)) {
				decrementedNmae = NextId();
				Name += "_inc" + decrementedNmae.ToString();
			} else {
				decrementedNmae = ++StepModelLoader.instanceCounter;
				Name += "Default-Test_STP_Block_UNDEF" + decrementedNmae.ToString();
			}
		}
		/// <summary>
		/// For example, a block with ProductID 7 named "Bolt" prints as "7 - Bolt".
		/// </summary>
		public override string ToString() {
			return String.Format("{0} - {1}", ProductID, Name);
		}
	}

}
