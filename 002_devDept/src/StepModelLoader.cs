/*
 * Loads a STEP file into a table of entities and then derives curves, surfaces, solids, point
 * clouds and a block hierarchy from that table when asked. LoadWorkUnit must run first. It reads
 * the file, resolves references between entities, attaches entity groups, checks the header and
 * reads units from the root entity's context. Most get accessors scan the entities table once and
 * cache the result in a list field, which stays null until first use. ResolveBlocks builds blocks
 * through getBlocks and links them with placed references from representation relations or axis
 * placements. It then picks a designated top block, expands its children and prunes empty blocks.
 * The blockTable, blockIds and partNames lookups are shared state that these steps read and update
 * in turn.
 */
using devDept.Velsadex;
using devDept.Geometry;
using devDept.Graphics;

using StepTranslator;
using devDept.Velsadex.Translators;

using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.ComponentModel;

/// <summary>
/// Core model manager.
/// </summary>
internal sealed class StepModelLoader
{
    #region Data Members

    /// <summary>
    /// Header of step.
    /// </summary>
    private List<string> headerLines = null;
    /// <summary>
    /// LIst of Step Curves.
    /// </summary>
    private List<StepCurve> curveList;
    private List<StepSurface> surfaceList;
    private List<StepEntity> circleCurves;
    private List<UnitEntity> units;
    private List<StepBlock> blockList;
    private List<StepPointCloud> pointClouds;
    /// <summary>
    /// Null until getNurbsCurvesList builds it. It then holds one inner list per composite curve,
    /// and later calls reuse it.
    /// </summary>
    private List<List<StepCurve>> nurbsCurves = null;
    /// <summary>
    /// List of bounded curves.
    /// </summary>
    private List<BoundedCurve> boundedCurves = null;

    /// <summary>
    /// Created fresh by Translate. ResolveBlocks sets its IsReversedOrder flag, and
    /// AddRelationBlockRefs reads that flag to choose which side of a relation is the parent.
    /// </summary>
    private StepFileReader reader;
    /// <summary>
    /// Maps an int key to a parsed entity. Translate fills it, and every Collect and Build method
    /// in this class enumerates it. A Hashtable does not keep insertion order, so lists built from
    /// it follow its enumeration order, not file order.
    /// </summary>
    private Hashtable entities;
    private Hashtable referenceTable;
    private Hashtable labelTable;
    private StepEntity rootEntity = null;
    /// <summary>
    /// Created empty by the constructor, appended to by getBlocks, and passed by reference into
    /// StepBlock.ConvertEntityBlocks.
    /// </summary>
    private List<RepMapEntry> repMapEntries;
    private List<StepEntity> pendingReferences;
    /// <summary>
    /// Receives every StepBlockRef that AddRelationBlockRefs or AddAxisBlockRefs creates, alongside
    /// the copy added to the parent block's own list.
    /// </summary>
    private List<StepBlockRef> blockReferences;
    private List<ProductEntity> products;
    private List<ProductDefinitionEntity> productDefinitions;
    private List<PointEntity> pointEntities;
    private List<StepLinkEntity> linkEntities;
    private List<StepLinkedEntity> linkedEntities;
    private List<ShapeLinkEntity> shapeLinks;
    private List<StepSurfaceModel> surfaceModels;
    private List<StepSolidWithVoids> solidsWithVoids;
    private List<FaceBrep> faceBreps;
    private List<AxisPlacementEntity> axisPlacements;
    /// <summary>
    /// Assigned only through SetSolids. While it is non-null, getSolids copies it to the caller and
    /// skips scanning the entity table.
    /// </summary>
    private List<solidData> solidList;
    /// <summary>
    /// Entity groups from the last successful Translate. getNurbsRTPs returns this list, and it is
    /// null before Translate has succeeded.
    /// </summary>
    internal List<EntityGroup> loadedItems;
    /// <summary>
    /// Appended to by CollectAssemblyShapes. GetPartName, HasReversedRelations and IsEndEntity read
    /// it.
    /// </summary>
    private List<AssemblyShapeEntity> assemblyShapes;
    /// <summary>
    /// Maps a block name to its StepBlock. It is filled by the StepBlock conversion calls and
    /// searched by name or product id. PruneBlocks and RemoveEmptyReferences remove the names of
    /// dropped blocks from it.
    /// </summary>
    private Hashtable blockTable;
    /// <summary>
    /// Maps each registered part name to the first StepBlockRef that claimed it. RegisterPartName
    /// uses it to keep part names unique across all references.
    /// </summary>
    private Dictionary<string, StepBlockRef> partNames;
    /// <summary>
    /// Static, so it is shared by every loader. Each constructor call resets it to zero.
    /// </summary>
    public static int instanceCounter;
    /// <summary>
    /// Maps a block name to the shape id it was built from. AddRelationBlockRefs and
    /// AddAxisBlockRefs look up each block here by name. RemoveUnusedBlockIds drops the names that
    /// no longer appear in blockTable.
    /// </summary>
    private Dictionary<string, int> blockIds;
    private linearUnitsType linearUnits;
    private angularUnitsType angularUnits;
    private ProductInfo productInfo;
    /// <summary>
    /// Conversion factors written by ApplyAngularUnit and ApplyLinearUnit. They stay 1.0 when no
    /// root units are read.
    /// </summary>
    public double angleScale = 1.0;
    public double lengthScale = 1.0;

    /// <summary>
    /// Reset to empty by Translate. The reader, CheckHeader and ReadRootUnits may set it, and a
    /// later write replaces an earlier one.
    /// </summary>
    string statusMessage = string.Empty;

    #endregion

    #region Constructor(s) & Destructor

    /// <summary>
    /// Default constructor.
    /// </summary>
    public StepModelLoader()
    {
        // The cache lists start null so that each accessor builds its list on first call. The
        // lists and tables that get passed by reference into the conversion calls start empty
        // instead.
        reader = null;
        entities = null;
        referenceTable = null;
        labelTable = null;
        curveList = null;
        surfaceList = null;
        units = null;
        blockList = null;
        circleCurves = null;
        pointClouds = null;
        pendingReferences = new List<StepEntity>();
        repMapEntries = new List<RepMapEntry>();
        blockReferences = new List<StepBlockRef>();
        products = null;
        productDefinitions = null;
        pointEntities = null;
        linkEntities = null;
        linkedEntities = null;
        shapeLinks = null;
        loadedItems = null;
        instanceCounter = 0;
        blockTable = new Hashtable();
        partNames = new Dictionary<string, StepBlockRef>();
        instanceCounter = 0;
        assemblyShapes = new List<AssemblyShapeEntity>();
        blockIds = new Dictionary<string, int>();
    }

    // Explicit static constructor to tell C# compiler
    // not to mark type as beforefieldinit
    static StepModelLoader()
    {
    }

    #endregion

    #region Data Access Methods

    /// <summary>
    /// Gets the number of BREP Face in the solid.
    /// </summary>
    /// <returns></returns>
    public int GetFaceBrepCount()
    {
        // faceBreps is assigned only in getBlocks and ResolveBlocks, so one of those must run
        // before this count is read.
        return faceBreps.Count;
    }

    public linearUnitsType GetLinearUnits()
    {
        return linearUnits;
    }

    public void SetLinearUnits(linearUnitsType unit)
    {
        linearUnits = unit;
    }

    public angularUnitsType GetAngularUnits()
    {
        return angularUnits;
    }

    public void SetAngularUnits(angularUnitsType unit)
    {
        angularUnits = unit;
    }

    public ProductInfo GetProductInfo()
    {
        return productInfo;
    }

    public void SetProductInfo(ProductInfo info)
    {
        productInfo = info;
    }

    /// <summary>
    /// Translates the Step entity included in the work to vertieces, nurbsCurves and bRep.
    /// </summary>
    /// <param name="work">work fed.</param>
    /// <param name="worker">Background worker.</param>
    /// <param name="e">Background worker DoWork event.</param>
    /// <returns>True if successful, otherwise False.</returns>
    public bool LoadWorkUnit(WorkUnit work, BackgroundWorker worker, DoWorkEventArgs e)
    {
        // All loading happens in Translate. The result is false when the reader fails, and in that
        // case the entity table stays empty.
        return this.Translate(work, worker, e);
    }

    private void InitProductInfo(List<ProductInfoItem> items)
    {
        // Wraps the product items from the file header. ReadRootUnits later writes PartName into
        // this object, so it has to exist before that call.
        ProductInfo info = new ProductInfo(items);
        SetProductInfo(info);
    }

    public void getCurvesList(ref List<StepCurve> curves)
    {
        // Built once from the entity table, with one StepCurve per StepEdge. It therefore needs
        // Translate to have filled the table.
        if (curveList == null)
            BuildCurves();
        curves = curveList;
    }

    public void getNurbsCurvesList(ref List<List<StepCurve>> curves)
    {
        // Built lazily, like the other caches, with one inner list per StepCompositeCurve.
        if (nurbsCurves == null)
            BuildNurbsCurves();

        curves = nurbsCurves;
    }

    public void getBoundedCurvesList(ref List<BoundedCurve> curves)
    {
        // Holds the BoundedCurve entities themselves, not converted copies.
        if (boundedCurves == null)
            BuildBoundedCurves();
        curves = boundedCurves;
    }

    /// <summary>
    /// When solids are cached, they are appended to the caller's list. Otherwise one entry is
    /// appended per surface model, including models without a shell.
    /// </summary>
    public void getSolids(List<solidData> solids_result)
    {
        // A list stored with SetSolids takes priority over the table, and its entries are appended
        // to whatever the caller's list already holds.
        if (solidList != null)
        {
            solids_result.AddRange(solidList);
            return;
        }

        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent is StepSurfaceModel)
            {
                StepSurfaceModel surfaceModel = ent as StepSurfaceModel;
                // One solidData per surface model is added at the end, whatever its shell holds.
                // The number of entries added therefore equals the number of surface models in the
                // table.
                solidData data = new solidData();

                StepEntityList shell = surfaceModel.Shell;
                if (shell != null)
                {
                    FaceBound[] listOfFaces;
                    // Null faces in the returned array are skipped below, and an empty array adds
                    // nothing to the solid.
                    shell.GetItems(out listOfFaces);
                    if (listOfFaces.Length != 0)
                    {
                        foreach (FaceBound face in listOfFaces)
                        {
                            StepSurface surf = new StepSurface();

                            if (face != null)
                            {
                                // The surface's runtime type selects the SurfaceGeomType through
                                // this chain of type tests. The tests run in order and the first
                                // match wins. Any type not listed becomes Unknown.
                                StepEntity surfTmp = face.Surface;
                                if (surfTmp is CylinderEntity)
                                {
                                    surf.SurfaceType = SurfaceGeomType.Plane;
                                }
                                else if (surfTmp is StepRadiusPlacement)
                                {
                                    surf.SurfaceType = SurfaceGeomType.Cylinder;
                                }
                                else if (surfTmp is BSplineSurface)
                                {
                                    surf.SurfaceType = SurfaceGeomType.Nurbs;
                                }
                                else if (surfTmp is Cone2)
                                {
                                    surf.SurfaceType = SurfaceGeomType.Cone;
                                }
                                else if (surfTmp is AxisEntity)
                                {
                                    surf.SurfaceType = SurfaceGeomType.Sphere;
                                }
                                else if (surfTmp is StepTorus)
                                {
                                    surf.SurfaceType = SurfaceGeomType.Torus;
                                }
                                else if (surfTmp is StepTranslator.BoundedSurface)
                                    surf.SurfaceType = SurfaceGeomType.Bounded;
                                else if (surfTmp is StepTranslator.SurfaceOfLinearExtrusion)
                                    surf.SurfaceType = SurfaceGeomType.SurfaceOfLinearExtrusion;
                                else if (surfTmp is StepTranslator.SurfaceOfRevolution)
                                    surf.SurfaceType = SurfaceGeomType.SurfaceOfRevolution;
                                else
                                {
                                    surf.SurfaceType = SurfaceGeomType.Unknown;
                                }

                                // The surface is added to the solid before its edges are filled
                                // in. addCurvesAndVertex then completes this same object.
                                data.listOfSurface.Add(surf);

                                // Edges and vertices are deduplicated per solid, so faces in the
                                // same surface model share curve and vertex table entries.
                                addCurvesAndVertex(face, surf, data);
                            }
                        }
                    }
                }
                solids_result.Add(data);
            }
        }
    }

    private void addCurvesAndVertex(FaceBound face, StepSurface surf, solidData data)
    {
        // trimLoops is replaced, and each bound adds exactly one loop, even an empty one. As a
        // result trimLoops[i] always corresponds to face.Bounds[i].
        surf.trimLoops = new List<List<StepCurve>>();
        for (int lpIdx = 0; lpIdx < face.Bounds.Count; lpIdx++)
        {
            List<StepCurve> loop = new List<StepCurve>();
            StepLoop aLoop = null;
            List<bool> orients = new List<bool>();
            // The bound's target must be a StepLoop to contribute edges. Any other target leaves
            // this loop empty.
            aLoop = (face.Bounds[lpIdx] as OrientedEdgeEntity).targetEntity as StepLoop;
            if (aLoop != null)
            {
                StepEdge[] edges;
                // Fills edges, through the out argument, and orients with one orientation flag per
                // edge.
                aLoop.GetOrientedEdges(out edges, ref orients);

                foreach (StepEdge edge in edges)
                {
                    // Each edge gets a new StepCurve. Its ID is recorded on the surface and in the
                    // loop even when another face already used it, so shared edges appear in both
                    // faces' oedgeIDs.
                    StepCurve curve = new StepCurve(edge);

                    surf.oedgeIDs.Add(curve.ID);

                    curve.pointIDs.Add(curve.StartPoint.ID);
                    curve.pointIDs.Add(curve.EndPoint.ID);

                    // Only the first curve with a given ID enters the solid's tables. For example,
                    // if two faces share edge id 7, both list 7, but only the first face's curve
                    // is stored.
                    if (AddCurveIDAsUnique(curve.ID, data))
                    {
                        data.getuniqueEdge_CurveTbl().Add(curve.ID, curve);

                        data.listOfCurveID.Add(curve.ID);

                        // Vertices are checked only for curves that are new to this solid. A
                        // duplicate curve's end points were already registered with its first
                        // occurrence.
                        if (AddVertexAsUnique(curve.StartPoint.ID, data))
                        {
                            data.listOfPoint.Add(curve.StartPoint.ID);
                            data.getuniqueVertex_PointTbl().Add(curve.StartPoint.ID, curve.StartPoint);
                        }

                        if (AddVertexAsUnique(curve.EndPoint.ID, data))
                        {
                            data.listOfPoint.Add(curve.EndPoint.ID);
                            data.getuniqueVertex_PointTbl().Add(curve.EndPoint.ID, curve.EndPoint);
                        }
                    }

                    loop.Add(curve);
                }

            }

            surf.trimLoops.Add(loop);
        }
    }

    /// <summary>
    /// Returns true when curveID is not yet in the solid's curve list; despite the name, the caller
    /// does the adding. The lookup is a linear scan, so building a solid with n edges costs about n
    /// squared comparisons.
    /// </summary>
    private bool AddCurveIDAsUnique(int curveID, solidData data)
    {
        if (data.listOfCurveID.Count == 0)
            return true;
        foreach (int id in data.listOfCurveID)
        {
            if (id == curveID)
            {
                return false;
            }
        }

        return true;
    }

    /// <summary>
    /// Returns true when vertexID is not yet in the solid's point list, using the same linear scan
    /// as the curve check.
    /// </summary>
    private bool AddVertexAsUnique(int vertexID, solidData data)
    {
        if (data.listOfPoint.Count == 0)
            return true;

        foreach (int id in data.listOfPoint)
        {
            if (id == vertexID)
            {
                return false;
            }
        }

        return true;
    }

    public void SetSolids(List<solidData> data)
    {
        // Passing null makes getSolids scan the entity table again on its next call.
        solidList = data;
    }

    private void BuildNurbsCurves()
    {
        // Each composite curve collects its own segments into a fresh list, so segments are
        // grouped per composite curve.
        nurbsCurves = new List<List<StepCurve>>();
        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent is StepCompositeCurve)
            {
                List<StepCurve> crv = new List<StepCurve>();
                (ent as StepCompositeCurve).CollectCurves(ref crv);
                nurbsCurves.Add(crv);
            }
        }
    }

    private void BuildBoundedCurves()
    {
        // Every entity of type BoundedCurve, including its subtypes, is included as it stands.
        boundedCurves = new List<BoundedCurve>();
        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent is BoundedCurve)
            {
                BoundedCurve crv = ent as BoundedCurve;
                boundedCurves.Add(crv);
            }
        }
    }

    public void getCircleCurves(ref List<StepEntity> curves)
    {
        // Unlike the other accessors, this list is rebuilt on every call. It gathers
        // EntityReference and EllipseEntity entities in table enumeration order.
        circleCurves = new List<StepEntity>();

        StepEntity entity;

        foreach (int idx in entities.Keys)
        {
            entity = entities[idx] as StepEntity;

            if (entity is EntityReference)
            {
                EntityReference circle = entity as EntityReference;
                circleCurves.Add(circle);

            }
            else if (entity is EllipseEntity)
            {
                EllipseEntity ell = entity as EllipseEntity;
                circleCurves.Add(ell);

            }
        }
        curves = circleCurves;
    }

    public void getPointCloud(ref List<StepPointCloud> points)
    {
        if (pointClouds == null)
            BuildPointClouds();

        points = pointClouds;
    }

    private void BuildPointClouds()
    {
        // The cloud building is left entirely to StepPointCloud.BuildClouds, which reads the whole
        // entity table.
        pointClouds = new List<StepPointCloud>();
        StepPointCloud.BuildClouds(entities, ref pointClouds);
    }

    public void getSurfacesList(ref List<StepSurface> surfaces)
    {
        // Each FaceBound or StepReferenceEntity in the table becomes one StepSurface.
        if (surfaceList == null)
            BuildSurfaces();

        surfaces = surfaceList;
    }

    public void getBlocks(ref List<StepBlock> blocks)
    {
        // Collection and building run only while blockList is null. When neither branch below
        // builds blocks, blockList stays null, the caller receives null, and a later call repeats
        // the whole collection.
        if (blockList == null)
        {
            products = new List<ProductEntity>();
            productDefinitions = new List<ProductDefinitionEntity>();
            pointEntities = new List<PointEntity>();
            linkEntities = new List<StepLinkEntity>();
            linkedEntities = new List<StepLinkedEntity>();
            shapeLinks = new List<ShapeLinkEntity>();
            surfaceModels = new List<StepSurfaceModel>();
            solidsWithVoids = new List<StepSolidWithVoids>();
            faceBreps = new List<FaceBrep>();
            axisPlacements = new List<AxisPlacementEntity>();

            this.CollectSurfaceModels(ref surfaceModels);
            this.CollectSolidsWithVoids(ref solidsWithVoids);
            this.CollectFaceBreps(ref faceBreps);
            this.CollectPendingReferences(ref pendingReferences);
            this.CollectRepMapEntries(ref repMapEntries);
            this.CollectProducts(ref products);
            this.CollectProductDefinitions(ref productDefinitions);
            this.CollectPointEntities(ref pointEntities);
            this.CollectLinkEntities(ref linkEntities);
            this.CollectLinkedEntities(ref linkedEntities);
            this.CollectShapeLinks(ref shapeLinks);
            this.CollectAxisPlacements(ref axisPlacements);

            List<RepresentationRelation> decRepsent_items = new List<RepresentationRelation>();
            this.CollectRepresentationRelations(ref decRepsent_items);
            // Representation relations or axis placements signal an assembly, so blocks are built
            // per product. Otherwise any solid geometry is converted from the whole table in one
            // pass.
            if (decRepsent_items.Count > 0 || axisPlacements.Count > 0)
            {
                // With relations present but no pending references and no axis placements, no
                // blocks are built on this path.
                if (pendingReferences.Count > 0 || axisPlacements.Count > 0)
                    this.BuildBlocksFromProducts(products);
            }
            else
            {
                if (surfaceModels.Count > 0 || solidsWithVoids.Count > 0 || faceBreps.Count > 0)
                {
                    blockList = new List<StepBlock>();
                    // ConvertEntities also fills blockIds and blockTable, which the reference and
                    // naming steps rely on later.
                    StepBlock.ConvertEntities(entities, ref blockList, GetLinearUnits(), GetAngularUnits(), ref blockIds, ref blockTable);
                }
            }
        }

        blocks = blockList;
    }

    /// <summary>
    /// Links each product to its shape by joining lists on ids. The first route runs product,
    /// product definition, PointEntity, linked entity by firstRef, then shape link. The second
    /// route goes from the definition through a link entity and a linked entity by thirdRef. Each
    /// matching shape link yields one ConvertEntityBlocks call. The loops are nested, so the cost
    /// grows with the product of the list sizes.
    /// </summary>
    private void BuildBlocksFromProducts(List<ProductEntity> pds)
    {
        blockList = new List<StepBlock>();
        foreach (ProductEntity pd in pds)
        {
            foreach (ProductDefinitionEntity pdf in productDefinitions)
            {
                if (pdf != null && pd.Id == pdf.Product.Id)
                {
                    foreach (PointEntity pdfos in pointEntities)
                    {
                        if (pdfos != null && pdf.Id == pdfos.Definition.Id)
                        {
                            foreach (StepLinkedEntity pdsafeot in linkedEntities)
                            {
                                if (pdsafeot != null && pdsafeot.firstRef != null && pdfos.Id == pdsafeot.firstRef.Id)
                                {
                                    foreach (ShapeLinkEntity pcipe in shapeLinks)
                                    {
                                        if (pcipe != null && pcipe.Link != null && pdsafeot.Id == pcipe.Link.Id)
                                        {
                                            // The shape id comes from the first non-null of
                                            // Representation, PendingShape, ShellModel and
                                            // BrepSet. It stays -1 when all are null, and
                                            // ConvertEntityBlocks is still called with that value.
                                            int ShappID = -1;
                                            // The unit stays at the enum's default unless the
                                            // shape's context declares a linear unit. Angular
                                            // units are always passed as degrees on this path.
                                            linearUnitsType lengthUnit = default(linearUnitsType);
                                            if (pcipe.Representation != null)
                                            {
                                                ShappID = pcipe.Representation.Id;
                                                this.GetContextLengthUnit(ref pcipe.Representation.ContextEntity, ref lengthUnit);
                                            }
                                            else if (pcipe.PendingShape != null)
                                            {
                                                ShappID = pcipe.PendingShape.Id;
                                                this.GetContextLengthUnit(ref pcipe.PendingShape.resolvedEntity, ref lengthUnit);
                                            }
                                            else if (pcipe.ShellModel != null)
                                            {
                                                ShappID = pcipe.ShellModel.Id;
                                                this.GetContextLengthUnit(ref pcipe.ShellModel.ContextEntity, ref lengthUnit);
                                            }
                                            else if (pcipe.BrepSet != null)
                                            {
                                                ShappID = pcipe.BrepSet.Id;
                                                this.GetContextLengthUnit(ref pcipe.BrepSet.ContextEntity, ref lengthUnit);
                                            }

                                            StepBlock.ConvertEntityBlocks(entities, ref blockList, ref pendingReferences, ref repMapEntries, ShappID, pd.Id, pd.Label, lengthUnit, angularUnitsType.Degrees, ref blockIds, ref blockTable);
                                        }
                                    }

                                }
                            }
                        }
                    }

                    // This second route ends the same way, but it does not check the BrepSet link.
                    foreach (StepLinkEntity bsn in linkEntities)
                    {
                        if (bsn != null && pdf.Id == bsn.targetEntity.Id)
                        {
                            foreach (StepLinkedEntity bsnsafeot in linkedEntities)
                            {
                                if (bsnsafeot != null && bsnsafeot.thirdRef != null && bsn.Id == bsnsafeot.thirdRef.Id)
                                {
                                    foreach (ShapeLinkEntity pcipe in shapeLinks)
                                    {
                                        if (pcipe != null && pcipe.Link != null && bsnsafeot.Id == pcipe.Link.Id)
                                        {
                                            int ShappID = -1;
                                            linearUnitsType lengthUnit = default(linearUnitsType);
                                            if (pcipe.Representation != null)
                                            {
                                                ShappID = pcipe.Representation.Id;
                                                this.GetContextLengthUnit(ref pcipe.Representation.ContextEntity, ref lengthUnit);
                                            }
                                            else if (pcipe.PendingShape != null)
                                            {
                                                ShappID = pcipe.PendingShape.Id;
                                                this.GetContextLengthUnit(ref pcipe.PendingShape.resolvedEntity, ref lengthUnit);
                                            }
                                            else if (pcipe.ShellModel != null)
                                            {
                                                ShappID = pcipe.ShellModel.Id;
                                                this.GetContextLengthUnit(ref pcipe.ShellModel.ContextEntity, ref lengthUnit);
                                            }

                                            StepBlock.ConvertEntityBlocks(entities, ref blockList, ref pendingReferences, ref repMapEntries, ShappID, pd.Id, pd.Label, lengthUnit, angularUnitsType.Degrees, ref blockIds, ref blockTable);
                                        }
                                    }

                                }
                            }
                        }
                    }

                }
            }
        }

    }

    private void GetContextLengthUnit(ref StepEntity input, ref linearUnitsType lengthUnit)
    {
        // The input is searched only when it is a ChildContainer. Each RepresentationContext child
        // lists its units, and every linear unit found overwrites the previous one. If two
        // contexts each declare a length unit, the second one is used.
        ChildContainer nms = input as ChildContainer;
        if (nms != null)
        {
            List<StepEntity> contexts = nms.Children;
            if (contexts.Count > 0)
            {
                foreach (StepEntity item in contexts)
                {
                    RepresentationContext conc;
                    conc = item as RepresentationContext;
                    List<UnitEntity> conreps;
                    if (conc != null)
                    {
                        conreps = new List<UnitEntity>();
                        conc.GetUnits(ref conreps);
                        if (conreps.Count > 0)
                            foreach (UnitEntity unit in conreps)
                            {
                                if (unit.IsLinear())//linear
                                    lengthUnit = unit.GetLinearUnitType();
                            }
                    }
                }
            }
        }
    }

    public void ResolveBlocks(ref StepBlock block, ref List<StepBlock> shapes)
    {
        // Collects relations, products, solid geometry, axis placements and assembly shapes, then
        // takes one of three paths. With relations, references come from the relations and a top
        // block is expanded. With axis placements and more than one product, references come from
        // the placements. With only solid geometry, the blocks are just pruned. When none of these
        // applies, block and shapes are left unchanged.
        List<RepresentationRelation> decRepsent_items;
        List<AxisPlacementEntity> faceList;
        List<ProductEntity> PartViewDefinitionStepEntities = new List<ProductEntity>();
        decRepsent_items = new List<RepresentationRelation>();
        faceList = new List<AxisPlacementEntity>();
        // These fields are replaced with fresh lists here. getBlocks collects into them again only
        // when blockList is still null.
        surfaceModels = new List<StepSurfaceModel>();
        solidsWithVoids = new List<StepSolidWithVoids>();
        faceBreps = new List<FaceBrep>();

        faceList = new List<AxisPlacementEntity>();

        List<ShapeLinkEntity> pshaps;
        StepBlockRef blockref = new StepBlockRef();

        this.CollectRepresentationRelations(ref decRepsent_items);
        this.CollectProducts(ref PartViewDefinitionStepEntities);
        this.CollectSurfaceModels(ref surfaceModels);
        this.CollectSolidsWithVoids(ref solidsWithVoids);
        this.CollectFaceBreps(ref faceBreps);
        this.CollectAxisPlacements(ref faceList);
        // Appends to the assemblyShapes field that GetPartName and HasReversedRelations read
        // later.
        this.CollectAssemblyShapes();

        if (decRepsent_items.Count > 0)
        {
            if (assemblyShapes != null && assemblyShapes.Count > 0)
            {
                pshaps = new List<ShapeLinkEntity>();
                this.FindShapeLinks(ref pshaps);
                // The reversed-order flag must be set before AddRelationBlockRefs reads it.
                // Without assembly shapes the reader keeps whatever flag value it already had.
                reader.IsReversedOrder = this.HasReversedRelations(decRepsent_items, pshaps);
            }

            this.getBlocks(ref shapes);
            this.AddRelationBlockRefs(ref decRepsent_items, ref shapes, ref blockReferences, ref shapeLinks);
            // The designated name picked here tells ExpandBlockRef which block becomes the
            // returned top block.
            this.SetDesignatedBlock(ref blockref, ref shapes, ref decRepsent_items);
            this.ExpandBlockRef(ref block, ref blockref, ref shapes);
            // Pruning removes names from blockTable, and RemoveUnusedBlockIds then drops the same
            // names from blockIds so the two maps agree.
            PruneBlocks(ref shapes, ref blockTable);

            RemoveUnusedBlockIds();
        }
        else if (faceList.Count > 0 && PartViewDefinitionStepEntities.Count > 1)
        {
            this.getBlocks(ref shapes);
            this.AddAxisBlockRefs(ref shapes, ref blockReferences, ref shapeLinks);
            this.SetDesignatedBlock(ref blockref, ref shapes, ref faceList);
            this.ExpandBlockRef(ref block, ref blockref, ref shapes);
            PruneBlocks(ref shapes, ref blockTable);
            RemoveUnusedBlockIds();
        }
        else if (surfaceModels.Count > 0 || solidsWithVoids.Count > 0 || faceBreps.Count > 0)
        {
            this.getBlocks(ref shapes);
            // On this path the relation list is empty, so no references are added and the blocks
            // are only pruned.
            this.AddRelationBlockRefs(ref decRepsent_items, ref shapes, ref blockReferences, ref shapeLinks);
            PruneBlocks(ref shapes, ref blockTable);
            RemoveUnusedBlockIds();
        }
    }

    private bool HasReversedRelations(List<RepresentationRelation> decRepsent_items, List<ShapeLinkEntity> pshaps)
    {
        // Looks at the first assembly shape whose secondRef start entity is not also some assembly
        // shape's end entity, and finds that entity's shape id. The first relation that names the
        // id decides the result: position 1 gives true and position 0 gives false. For relation
        // ids [12, 40], a shape id of 40 gives true and 12 gives false. A relation without exactly
        // two related ids throws.
        PointEntity fc;
        int faceID = 0;
        bool has_nurbs = false;

        if (assemblyShapes != null)
        {
            foreach (AssemblyShapeEntity shap in assemblyShapes)
            {
                StepLinkedEntity prvwdef = shap.Link;
                if (prvwdef != null)
                {
                    StepEdgeEntity pvdefos = prvwdef.secondRef;
                    if (pvdefos != null)
                    {
                        fc = pvdefos.startEntity;
                        if (fc != null && !this.IsEndEntity(fc.Id))
                        {
                            // FindShapeId returns -1 when no shape link matches, and the relation
                            // scan then looks for -1.
                            faceID = this.FindShapeId(pshaps, fc.Id);
                            foreach (RepresentationRelation dercit in decRepsent_items)
                            {
                                if (dercit.RelatedIds != null && dercit.RelatedIds.Count == 2)
                                {
                                    if (dercit.RelatedIds[1] == faceID)
                                    {
                                        has_nurbs = true;
                                        break;
                                    }
                                    else if (dercit.RelatedIds[0] == faceID)
                                        break;
                                    else continue;
                                }
                                else
                                    throw new Exception("ToDO - review suspect code");
                            }
                            // Only the first qualifying assembly shape is examined. The outer loop
                            // ends here whatever the relations showed.
                            break;
                        }
                    }
                }
            }
        }

        return has_nurbs;
    }

    private int FindShapeId(List<ShapeLinkEntity> pshaps, int brofaceID)
    {
        // Returns the PendingShape id of the first shape link that leads to brofaceID. It follows
        // Link.firstRef, or Usage.Occurrence.Link.firstRef when Link is null, and returns -1 when
        // no link matches.
        int ShappedID = -1;
        try
        {
            foreach (ShapeLinkEntity pshap in pshaps)
            {
                if (pshap.Link != null)
                {
                    if (pshap.Link.firstRef == null || pshap.Link.firstRef.Id != brofaceID)
                        continue;
                    ShappedID = pshap.PendingShape.Id;
                    break;
                }
                else if (pshap.Usage != null)
                {
                    if (pshap.Usage.Occurrence == null || pshap.Usage.Occurrence.Link == null || pshap.Usage.Occurrence.Link.firstRef == null || pshap.Usage.Occurrence.Link.firstRef.Id != brofaceID)
                        continue;
                    ShappedID = pshap.PendingShape.Id;
                    break;
                }
            }

        }
        catch (Exception e)
        {
            throw e;
        }

        return ShappedID;
    }

    private bool IsEndEntity(int acFaceId)
    {
        // True when acFaceId equals the end entity of any assembly shape's secondRef.
        // HasReversedRelations uses this to skip end entities when it looks for a start.
        bool isNURBS = false;

        if (assemblyShapes != null)
        {
            foreach (AssemblyShapeEntity prvw in assemblyShapes)
            {
                StepLinkedEntity prvDef = prvw.Link;
                if (prvDef != null)
                {
                    StepEdgeEntity pvdefos = prvDef.secondRef;
                    if (pvdefos != null)
                    {
                        PointEntity acf = pvdefos.endEntity;
                        if (acf != null)
                            if (acFaceId == acf.Id)
                            {
                                isNURBS = true;
                                break;
                            }
                    }
                }
            }
        }

        return isNURBS;
    }

    private void RemoveUnusedBlockIds()
    {
        // Names are gathered first and removed afterwards, because removing keys from a Dictionary
        // while enumerating it throws InvalidOperationException.
        List<string> names = new List<string>();
        foreach (string name in blockIds.Keys)
        {
            if (blockTable.Contains(name))
                continue;
            names.Add(name);
        }

        if (names.Count > 0)
        {
            foreach (string name in names)
            {
                blockIds.Remove(name);
            }
        }
    }

    public static void PruneBlocks(ref List<StepBlock> shapes, ref Hashtable shapeList)
    {
        // A null or empty list is left as it is. Otherwise, blocks without content are dropped and
        // their names removed from shapeList. When anything was dropped, references to the missing
        // names are then cleaned up, which can drop parent blocks in turn.
        if (shapes != null && shapes.Count > 0)
        {
            bool hasChanged = false;

            List<StepBlock> cleanShapes = new List<StepBlock>();

            foreach (StepBlock shape in shapes)
            {
                if (HasContent(shape))
                {
                    cleanShapes.Add(shape);
                }
                else
                {
                    shapeList.Remove(shape.Name);
                    hasChanged = true;
                }
            }

            if (hasChanged)
                RemoveEmptyReferences(ref cleanShapes, ref shapeList);

            // The caller's variable now refers to the filtered list, not the list it passed in.
            shapes = cleanShapes;
        }
    }

    public static bool HasContent(StepBlock pproduct)
    {
        bool keep = false;

        // A block counts as having content when it has references, BREPs, faceted BREPs or
        // surfaces. A non-null SolidDataList also counts, even when it is empty.
        if (pproduct.blockRefs.Count > 0 || pproduct.ListOfBREP.Count > 0 || pproduct.ListOfFacetedBrep.Count > 0 || pproduct.Surfaces.Count > 0 || pproduct.SolidDataList != null)
        {
            keep = true;
        }
        else
        {
            keep = false;
        }

        return keep;
    }

    private static void RemoveEmptyReferences(ref List<StepBlock> shapes, ref Hashtable shapeList)
    {
        // Removes references whose target name is no longer in shapeList. A block left without
        // content is then removed from both the list and the table, and the pass repeats. For a
        // chain A to B to C with C pruned, the first pass removes B, the second removes A if A has
        // nothing else, and the third finds nothing and stops.
        List<StepBlock> cleanShapes = new List<StepBlock>();
        List<StepBlockRef> crefs;

        foreach (StepBlock pproduct in shapes)
        {
            // Blocks without references are not rechecked here, because PruneBlocks already kept
            // them for their other content.
            if (pproduct.blockRefs != null && pproduct.blockRefs.Count > 0)
            {
                // Stale references are gathered before removal, because a List cannot be changed
                // while a foreach enumerates it.
                crefs = new List<StepBlockRef>();
                foreach (StepBlockRef cr in pproduct.blockRefs)
                {
                    if (!shapeList.Contains(cr.GetName()))
                        crefs.Add(cr);
                }

                if (crefs.Count > 0)
                {
                    foreach (StepBlockRef cr in crefs)
                    {
                        pproduct.blockRefs.Remove(cr);
                    }
                }

                if (!HasContent(pproduct))
                    cleanShapes.Add(pproduct);

            }
        }

        if (cleanShapes.Count > 0)
        {
            foreach (StepBlock shape in cleanShapes)
            {
                shapes.Remove(shape);
                shapeList.Remove(shape.Name);
            }

            // Each recursive call follows a pass that removed at least one block, so the recursion
            // ends once a pass removes none.
            RemoveEmptyReferences(ref shapes, ref shapeList);
        }
    }

    public void ExpandBlockRef(ref StepBlock parentBlock, ref StepBlockRef cr, ref List<StepBlock> shapes)
    {
        // The block whose name matches cr.GetName() becomes the parent. When none matches,
        // parentBlock stays whatever the caller passed in.
        StepBlock cchild;
        foreach (StepBlock shape in shapes)
        {
            if (shape.Name == cr.GetName())
            {
                parentBlock = shape;
                parentBlock.ColorValues = shape.ColorValues;
                break;
            }
        }

        List<StepBlockRef> blockrefs = parentBlock.blockRefs;
        // Each reference whose name matches a block adds a new StepBlock built from that block's
        // references, surfaces, BREPs and colors. A name is added to the parent only once, but a
        // child with references is always expanded further.
        foreach (StepBlockRef c in blockrefs)
        {
            foreach (StepBlock shape in shapes)
            {
                if (c.GetName() == shape.Name)
                {
                    cchild = new StepBlock();
                    cchild.BlockRefList = shape.blockRefs;

                    cchild.SurfaceList = shape.Surfaces;
                    cchild.Name = shape.Name;
                    cchild.BrepList = shape.BrepList;
                    cchild.ColorValues = shape.ColorValues;

                    if (checkIfUnique(parentBlock.BlockList, cchild.Name))
                    {
                        parentBlock.BlockList.Add(cchild);
                    }
                    if (cchild.blockRefs.Count > 0)
                    {
                        ExpandNestedBlocks(cchild, shapes);
                    }
                }

            }
        }
    }

    public void ExpandNestedBlocks(StepBlock parentBlock, List<StepBlock> shapes)
    {
        // Adds each referenced block and its own referenced blocks as nested StepBlocks. It
        // recurses from the grandchild level, so deeper levels are covered too. The recursion ends
        // only when it reaches blocks that have no references.
        StepBlock childBlock;
        foreach (StepBlockRef cr in parentBlock.blockRefs)
        {
            foreach (StepBlock shape in shapes)
            {
                if (cr.GetName() == shape.Name)
                {
                    childBlock = new StepBlock();
                    childBlock.BlockRefList = shape.blockRefs;

                    childBlock.SurfaceList = shape.Surfaces;
                    childBlock.Name = shape.Name;
                    childBlock.BrepList = shape.BrepList;
                    childBlock.ColorValues = shape.ColorValues;

                    // The uniqueness test uses the block name, so two references to the same block
                    // add a single child.
                    if (checkIfUnique(parentBlock.BlockList, childBlock.Name))
                    {
                        parentBlock.BlockList.Add(childBlock);
                    }

                    foreach (StepBlockRef grandCr in childBlock.blockRefs)
                    {
                        foreach (StepBlock shape2 in shapes)
                        {
                            if (grandCr.GetName() == shape2.Name)
                            {
                                StepBlock grandChildBlock = new StepBlock();
                                grandChildBlock.BlockRefList = shape2.blockRefs;
                                grandChildBlock.SurfaceList = shape2.Surfaces;
                                grandChildBlock.Name = shape2.Name;
                                grandChildBlock.BrepList = shape2.BrepList;
                                grandChildBlock.ColorValues = shape2.ColorValues;

                                if (checkIfUnique(childBlock.BlockList, grandChildBlock.Name))
                                {
                                    childBlock.BlockList.Add(grandChildBlock);
                                }

                                if (grandChildBlock.blockRefs.Count > 0)
                                {
                                    ExpandNestedBlocks(grandChildBlock, shapes);
                                }

                            }
                        }
                    }

                }
            }
        }
    }

    private bool checkIfUnique(List<StepBlock> sproducts, string name)
    {
        // A linear scan by name. It returns false as soon as a block with this name is already in
        // the list.
        foreach (StepBlock p in sproducts)
        {
            if (p.Name == name)
                return false;
        }
        return true;
    }

    private void SetDesignatedBlock(ref StepBlockRef cr, ref List<StepBlock> shapes, ref List<RepresentationRelation> decRepsent_items)
    {
        // With relations present, the name comes from a block in blockTable that is not marked as
        // a reference. Every qualifying block overwrites the previous one, so when several qualify
        // the choice follows Hashtable enumeration order. Without relations, the last block in
        // shapes wins. With neither, DesBlockName is not set.
        if (decRepsent_items.Count > 0)
        {
            foreach (string name in blockTable.Keys)
            {
                StepBlock prod = blockTable[name] as StepBlock;
                if (!prod.IsReference)
                    cr.DesBlockName = prod.Name;
            }
        }
        else
        {
            foreach (StepBlock prod in shapes)
            {
                cr.DesBlockName = prod.Name;
            }
        }
    }

    private void SetDesignatedBlock(ref StepBlockRef cr, ref List<StepBlock> shapes, ref List<AxisPlacementEntity> faceList)
    {
        // Uses the same selection as the relation overload, but keyed on whether axis placements
        // exist.
        if (faceList.Count > 0)
        {
            foreach (string name in blockTable.Keys)
            {
                StepBlock prod = blockTable[name] as StepBlock;
                if (!prod.IsReference)
                    cr.DesBlockName = prod.Name;
            }
        }
        else
        {
            foreach (StepBlock prod in shapes)
            {
                cr.DesBlockName = prod.Name;
            }
        }
    }

    private void AddAxisBlockRefs(ref List<StepBlock> shapes, ref List<StepBlockRef> relations, ref List<ShapeLinkEntity> pshaps)
    {
        // For each shape link whose representation has items, every block whose blockIds entry
        // equals the representation id gets one reference per item. The foreach casts each item to
        // AxisPlacementEntity. A block name missing from blockIds makes the indexer throw
        // KeyNotFoundException.
        StepBlockRef cr;

        foreach (ShapeLinkEntity nAUO in pshaps)
        {
            StepRepresentation nauo = nAUO.Representation;
            if (nauo != null && nauo.Items.Count > 0)
            {
                foreach (StepBlock shape in shapes)
                {
                    if (blockIds[shape.Name] == nauo.Id)
                    {
                        foreach (AxisPlacementEntity cgop in nauo.Items)
                        {
                            cr = new StepBlockRef();
                            LinkTarget nauoch = cgop.Axis;
                            StepRepresentation cgorel = nauoch.Representation;
                            int DproductID = -1;
                            // The child block is the one whose product owns the representation
                            // linked by the placement's Axis. FindBlockName also returns that
                            // product's id.
                            cr.DesBlockName = this.FindBlockName(cgorel.Id, ref pshaps, ref DproductID);
                            cr.DesBlockID = cgorel.Id;
                            cr.ProductID = DproductID;
                            cr.PartName = cgorel.Label;

                            // An empty label falls back to the target block name, and the name
                            // is then registered.
                            if (cr.PartName.Trim() == string.Empty)
                            {
                                cr.PartName = cr.DesBlockName;
                            }

                            // RegisterPartName may append a numeric suffix when the name is taken,
                            // and it throws when no unique name results.
                            cr.PartName = this.RegisterPartName(ref cr);

                            // Source placement from the item's RefDirection and target placement
                            // from the axis link's Placement. Both go to SetData as location, axis
                            // direction and reference direction.
                            double[] tr = cgop.RefDirection.location.Coordinates;
                            double[] i0r = cgop.RefDirection.axis.Components;
                            double[] j0r = cgop.RefDirection.refDirection.Components;

                            double[] tt = nauoch.Placement.Location.Coordinates;
                            double[] i0t = nauoch.Placement.AxisDirection.Components;
                            double[] j0t = nauoch.Placement.RefAxisDirection.Components;


                            cr.SetData(tr, i0r, j0r, tt, i0t, j0t);
                            shape.BlockRefList.Add(cr);
                            relations.Add(cr);
                            StepBlock prod = null;
                            prod = blockTable[cr.DesBlockName] as StepBlock;
                            // Marking the target as a reference keeps SetDesignatedBlock from
                            // choosing it as the top block.
                            if (prod != null && !prod.IsReference)
                            {
                                prod.IsReference = true;
                            }
                        }
                    }
                }
            }
        }
    }

    /// <summary>
    /// Adds one placed reference per relation to the block whose shape id is the parent side of
    /// that relation. In normal order the parent is related id 0 and the child is id 1. In reversed
    /// order the sides swap, and source and target placements are passed to SetData the other way
    /// round. Every child that is found is marked as a reference, so SetDesignatedBlock later skips
    /// it when picking the top block. Any exception, such as a block name missing from blockIds,
    /// ends the pass and is passed on to the caller.
    /// </summary>
    private void AddRelationBlockRefs(ref List<RepresentationRelation> decRepsent_items, ref List<StepBlock> shapes, ref List<StepBlockRef> relations, ref List<ShapeLinkEntity> pshaps)
    {
        StepBlockRef cr, cr2;
        try
        {
            if (!reader.IsReversedOrder)
            {
                foreach (RepresentationRelation decRepent in decRepsent_items)
                {
                    foreach (StepBlock shape in shapes)
                    {
                        int shapeID = blockIds[shape.Name];//the shape ID
                        if (decRepent.RelatedIds[0] == shapeID)
                        {
                            cr = new StepBlockRef();
                            int DproductID = -1;
                            cr.DesBlockName = this.FindBlockName(decRepent.RelatedIds[1], ref pshaps, ref DproductID);
                            cr.DesBlockID = decRepent.RelatedIds[1];
                            // In normal order the reference carries the parent block's product id.
                            // The reversed branch below uses the child's product id from
                            // FindBlockName instead.
                            cr.ProductID = shape.ProductID;
                            // The part name is the label of the assembly shape tied to this
                            // relation. It is empty when none is tied, which leads to the fallback
                            // that follows.
                            cr.PartName = this.GetPartName(decRepent.Id);
                            if (cr.PartName.Trim() == string.Empty)
                            {
                                cr.PartName = cr.DesBlockName;
                            }

                            cr.PartName = this.RegisterPartName(ref cr);

                            double[] tr = decRepent.Transformation.Source.Location.Coordinates;
                            double[] i0r = decRepent.Transformation.Source.AxisDirection.Components;
                            double[] j0r = decRepent.Transformation.Source.RefAxisDirection.Components;

                            double[] tt = decRepent.Transformation.Target.Location.Coordinates;
                            double[] i0t = decRepent.Transformation.Target.AxisDirection.Components;
                            double[] j0t = decRepent.Transformation.Target.RefAxisDirection.Components;


                            cr.SetData(tr, i0r, j0r, tt, i0t, j0t);
                            shape.BlockRefList.Add(cr);
                            relations.Add(cr);
                            StepBlock prod = null;
                            prod = blockTable[cr.DesBlockName] as StepBlock;
                            if (prod != null)
                            {
                                // The reference takes its length and angle units from the target
                                // block, so its placement is read in the child's units.
                                cr.angleUnit = prod.AngularUnits;
                                cr.lengthUnit = prod.LinearUnits;
                                if (!prod.IsReference)
                                    prod.IsReference = true;

                            }
                        }
                    }
                }
            }

            // A separate test, not an else. The flag does not change between the two tests, so
            // only one of the two passes adds references.
            if (reader.IsReversedOrder)
            {
                foreach (RepresentationRelation decRepent in decRepsent_items)
                {
                    foreach (StepBlock shape in shapes)
                    {
                        int shapeID = blockIds[shape.Name];//the shape ID
                        if (decRepent.RelatedIds[1] == shapeID)
                        {
                            cr2 = new StepBlockRef();
                            int DproductID = -1;
                            cr2.DesBlockName = this.FindBlockName(decRepent.RelatedIds[0], ref pshaps, ref DproductID);
                            cr2.DesBlockID = decRepent.RelatedIds[0];
                            cr2.ProductID = DproductID;
                            cr2.PartName = this.GetPartName(decRepent.Id);
                            if (cr2.PartName.Trim() == string.Empty)
                            {
                                cr2.PartName = cr2.DesBlockName;
                            }

                            cr2.PartName = this.RegisterPartName(ref cr2);

                            double[] tr = decRepent.Transformation.Source.Location.Coordinates;
                            double[] i0r = decRepent.Transformation.Source.AxisDirection.Components;
                            double[] j0r = decRepent.Transformation.Source.RefAxisDirection.Components;

                            double[] tt = decRepent.Transformation.Target.Location.Coordinates;
                            double[] i0t = decRepent.Transformation.Target.AxisDirection.Components;
                            double[] j0t = decRepent.Transformation.Target.RefAxisDirection.Components;


                            // In this order the target placement is passed first and the source
                            // second, because the child sits at related id 0.
                            cr2.SetData(tt, i0t, j0t, tr, i0r, j0r);
                            shape.BlockRefList.Add(cr2);
                            relations.Add(cr2);
                            StepBlock prod = null;
                            prod = blockTable[cr2.DesBlockName] as StepBlock;
                            if (prod != null)
                            {
                                cr2.angleUnit = prod.AngularUnits;
                                cr2.lengthUnit = prod.LinearUnits;
                                if (!prod.IsReference)
                                    prod.IsReference = true;
                            }
                        }
                    }
                }
            }
        }
        catch (Exception)
        {
            throw;
        }
    }

    private string GetRepresentationType(RepresentationRelation pshaperep_rep_reln, ref List<ShapeLinkEntity> pshaps)
    {
        // Returns the product label reached through the shape link whose PendingShape id equals
        // the relation's first related entity. There is no break, so the last matching link wins.
        // The result is "unknown" when no link matches.
        string reptype = "unknown";
        int shapeID = pshaperep_rep_reln.RelatedEntities[0].Id;
        foreach (ShapeLinkEntity pshape in pshaps)
        {
            PendingReferenceEntity pshapedef = pshape.PendingShape;
            if (pshapedef != null && pshapedef.Id == shapeID)
            {
                StepLinkedEntity pdsh = pshape.Link;
                if (pdsh != null)
                {
                    PointEntity pds = pdsh.firstRef;
                    if (pds != null)
                    {
                        ProductDefinitionEntity pd = pds.Definition;
                        if (pd != null)
                        {
                            ProductEntity pdformation = pd.Product;
                            if (pdformation != null)
                            {
                                reptype = pdformation.Label;
                            }
                        }
                    }
                }
            }

        }

        return reptype;
    }

    private string FindBlockName(int shapeID, ref List<ShapeLinkEntity> pshaps, ref int productID)
    {
        // For each shape link, the first non-null of PendingShape, Representation, ShellModel and
        // BrepSet is compared with shapeID. A link with both a PendingShape and a Representation
        // is therefore matched only on the PendingShape id. The product is reached through
        // Link.firstRef, or through Link.thirdRef when firstRef is null.
        string reptype = "unknown";
        int retrievedShapeID = shapeID;
        foreach (ShapeLinkEntity pshape in pshaps)
        {
            StepRepresentation nauo = pshape.Representation;
            PendingReferenceEntity pshapedef = pshape.PendingShape;
            StepShellModel brepdef = pshape.ShellModel;
            StepBrepSet cwrepdef = pshape.BrepSet;

            if (pshapedef != null)
            {
                if (pshapedef.Id == retrievedShapeID)
                {
                    StepLinkedEntity pdsh = pshape.Link;
                    if (pdsh != null)
                    {
                        PointEntity pds = pdsh.firstRef;
                        StepLinkEntity n_ispds = pdsh.thirdRef;

                        if (pds != null)
                        {
                            ProductDefinitionEntity pd = pds.Definition;
                            if (pd != null)
                            {
                                ProductEntity pdformation = pd.Product;
                                if (pdformation != null)
                                {
                                    // productID and the name are overwritten by every matching
                                    // link, so the last match wins. The result is "unknown" when
                                    // nothing matches, and empty when the product has no block in
                                    // blockTable.
                                    productID = pdformation.Id;
                                    reptype = this.GetBlockNameByProduct(productID);
                                }
                            }
                        }
                        else if (n_ispds != null)
                        {
                            ProductDefinitionEntity n_ispd = n_ispds.targetEntity;
                            if (n_ispd != null)
                            {
                                ProductEntity pdformation = n_ispd.Product;
                                if (pdformation != null)
                                {
                                    productID = pdformation.Id;
                                    reptype = this.GetBlockNameByProduct(productID);
                                }
                            }
                        }
                    }
                }
            }
            else if (nauo != null)
            {
                if (nauo.Id == retrievedShapeID)
                {
                    StepLinkedEntity nauosh = pshape.Link;
                    if (nauosh != null)
                    {
                        PointEntity pds = nauosh.firstRef;
                        StepLinkEntity n_ispds = nauosh.thirdRef;

                        if (pds != null)
                        {
                            ProductDefinitionEntity pd = pds.Definition;
                            if (pd != null)
                            {
                                ProductEntity pdformation = pd.Product;
                                if (pdformation != null)
                                {
                                    productID = pdformation.Id;
                                    reptype = this.GetBlockNameByProduct(productID);
                                }
                            }
                        }
                        else if (n_ispds != null)
                        {
                            ProductDefinitionEntity n_ispd = n_ispds.targetEntity;
                            if (n_ispd != null)
                            {
                                ProductEntity pdformation = n_ispd.Product;
                                if (pdformation != null)
                                {
                                    productID = pdformation.Id;
                                    reptype = this.GetBlockNameByProduct(productID);
                                }
                            }
                        }
                    }
                }
            }
            else if (brepdef != null)
            {
                if (brepdef.Id == retrievedShapeID)
                {
                    StepLinkedEntity brepsh = pshape.Link;
                    if (brepsh != null)
                    {
                        PointEntity pds = brepsh.firstRef;
                        StepLinkEntity n_ispds = brepsh.thirdRef;

                        if (pds != null)
                        {
                            ProductDefinitionEntity pd = pds.Definition;
                            if (pd != null)
                            {
                                ProductEntity pdformation = pd.Product;
                                if (pdformation != null)
                                {
                                    productID = pdformation.Id;
                                    reptype = this.GetBlockNameByProduct(productID);
                                }
                            }
                        }
                        else if (n_ispds != null)
                        {
                            ProductDefinitionEntity n_ispd = n_ispds.targetEntity;
                            if (n_ispd != null)
                            {
                                ProductEntity pdformation = n_ispd.Product;
                                if (pdformation != null)
                                {
                                    productID = pdformation.Id;
                                    reptype = this.GetBlockNameByProduct(productID);
                                }
                            }
                        }
                    }
                }
            }
            else if (cwrepdef != null)
            {
                if (cwrepdef.Id == retrievedShapeID)
                {
                    StepLinkedEntity cwrepsh = pshape.Link;
                    if (cwrepsh != null)
                    {
                        PointEntity pds = cwrepsh.firstRef;
                        StepLinkEntity n_ispds = cwrepsh.thirdRef;

                        if (pds != null)
                        {
                            ProductDefinitionEntity pd = pds.Definition;
                            if (pd != null)
                            {
                                ProductEntity pdformation = pd.Product;
                                if (pdformation != null)
                                {
                                    productID = pdformation.Id;
                                    reptype = this.GetBlockNameByProduct(productID);
                                }
                            }
                        }
                        else if (n_ispds != null)
                        {
                            ProductDefinitionEntity n_ispd = n_ispds.targetEntity;
                            if (n_ispd != null)
                            {
                                ProductEntity pdformation = n_ispd.Product;
                                if (pdformation != null)
                                {
                                    productID = pdformation.Id;
                                    reptype = this.GetBlockNameByProduct(productID);
                                }
                            }
                        }
                    }
                }
            }

        }
        return reptype;
    }

    private string GetBlockNameByProduct(int productID)
    {
        // Returns the name of the first block in blockTable enumeration order whose ProductID
        // matches, or an empty string when no block matches.
        StepBlock shp;
        string reptype = string.Empty;
        foreach (string name in blockTable.Keys)
        {
            shp = blockTable[name] as StepBlock;
            if (shp != null && shp.ProductID == productID)
            {
                reptype = shp.Name;
                break;
            }
        }

        return reptype;
    }

    private void CollectPendingReferences(ref List<StepEntity> shape_entities)
    {
        // Like the other Collect methods, this one appends to the caller's list without clearing
        // it, in table enumeration order.
        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent != null && ent is PendingReferenceEntity)
            {
                shape_entities.Add(ent);
            }
        }

    }

    /// <summary>
    /// Collects every StepSurfaceModel, including its subtypes, from the table.
    /// </summary>
    private void CollectSurfaceModels(ref List<StepSurfaceModel> sshapes)
    {
        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent != null)
            {
                if (ent is StepSurfaceModel)
                {
                    StepSurfaceModel pdsNbrep = ent as StepSurfaceModel;
                    if (pdsNbrep != null)
                    {
                        sshapes.Add(pdsNbrep);
                    }
                }
            }
        }
    }

    /// <summary>
    /// Collects every StepSolidWithVoids entity, including its subtypes.
    /// </summary>
    private void CollectSolidsWithVoids(ref List<StepSolidWithVoids> shapes)
    {
        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent != null)
            {
                if (ent is StepSolidWithVoids)
                {
                    StepSolidWithVoids nShellB = ent as StepSolidWithVoids;
                    if (nShellB != null)
                    {
                        shapes.Add(nShellB);
                    }
                }
            }
        }
    }

    /// <summary>
    /// Collects every FaceBrep entity, including its subtypes.
    /// </summary>
    private void CollectFaceBreps(ref List<FaceBrep> shapes)
    {
        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent != null)
            {
                if (ent is FaceBrep)
                {
                    FaceBrep brepWithVoids = ent as FaceBrep;
                    if (brepWithVoids != null)
                    {
                        shapes.Add(brepWithVoids);
                    }
                }
            }
        }
    }

    /// <summary>
    /// Gathers both representations and shell models into one untyped list.
    /// </summary>
    private void CollectRepresentations(ref List<StepEntity> cConcreps)
    {
        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent != null)
            {
                if (ent is StepRepresentation || ent is StepShellModel)
                {
                    cConcreps.Add(ent);
                }
            }
        }
    }

    /// <summary>
    /// Gathers only StepRepresentation entities, kept under their base type.
    /// </summary>
    private void CollectStepRepresentations(ref List<StepEntity> dcGeocrv)
    {
        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent != null)
            {
                if (ent is StepRepresentation)
                {
                    StepRepresentation deccosrv = ent as StepRepresentation;
                    if (deccosrv != null)
                    {
                        dcGeocrv.Add(deccosrv);
                    }
                }
            }
        }

    }

    /// <summary>
    /// Collects every RepMapEntry into the list that is later passed by reference to
    /// ConvertEntityBlocks.
    /// </summary>
    private void CollectRepMapEntries(ref List<RepMapEntry> facesets)
    {
        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent != null)
            {
                if (ent is RepMapEntry)
                {
                    RepMapEntry pFace = ent as RepMapEntry;
                    if (pFace != null)
                    {
                        facesets.Add(pFace);
                    }
                }
            }
        }
    }

    /// <summary>
    /// Collects the products that BuildBlocksFromProducts walks and that ResolveBlocks counts to
    /// choose the axis path.
    /// </summary>
    private void CollectProducts(ref List<ProductEntity> formation)
    {
        foreach (int idx in entities.Keys)
        {
            ProductEntity p_a = entities[idx] as ProductEntity;
            if (p_a != null)
            {
                if (p_a != null)
                {
                    formation.Add(p_a);
                }
            }
        }
    }

    /// <summary>
    /// Collects every AxisPlacementEntity. A non-empty result sends getBlocks and ResolveBlocks
    /// down the assembly paths.
    /// </summary>
    private void CollectAxisPlacements(ref List<AxisPlacementEntity> placements)
    {
        foreach (int idx in entities.Keys)
        {
            AxisPlacementEntity placement = entities[idx] as AxisPlacementEntity;
            if (placement != null)
            {
                placements.Add(placement);
            }
        }
    }

    /// <summary>
    /// Collects every ShapeLinkEntity, the final join step in BuildBlocksFromProducts.
    /// </summary>
    private void CollectShapeLinks(ref List<ShapeLinkEntity> pshaps)
    {
        foreach (int idx in entities.Keys)
        {
            ShapeLinkEntity PShape_d_BReln = entities[idx] as ShapeLinkEntity;
            if (PShape_d_BReln != null)
            {
                pshaps.Add(PShape_d_BReln);
            }
        }
    }

    /// <summary>
    /// Collects the linked entities whose firstRef and thirdRef connect definitions to shape links.
    /// </summary>
    private void CollectLinkedEntities(ref List<StepLinkedEntity> pshapedrs)
    {
        foreach (int idx in entities.Keys)
        {
            StepLinkedEntity pshapedr = entities[idx] as StepLinkedEntity;
            if (pshapedr != null)
            {
                pshapedrs.Add(pshapedr);
            }
        }
    }

    /// <summary>
    /// Collects the link entities whose targetEntity is a product definition.
    /// </summary>
    private void CollectLinkEntities(ref List<StepLinkEntity> pdsNoShape)
    {
        foreach (int idx in entities.Keys)
        {
            StepLinkEntity pdsNoSh = entities[idx] as StepLinkEntity;
            if (pdsNoSh != null)
            {
                pdsNoShape.Add(pdsNoSh);
            }
        }
    }

    /// <summary>
    /// Collects the PointEntity objects whose Definition field joins them to product definitions.
    /// </summary>
    private void CollectPointEntities(ref List<PointEntity> pdsOfShapes)
    {
        foreach (int idx in entities.Keys)
        {
            PointEntity pdsOfShape = entities[idx] as PointEntity;
            if (pdsOfShape != null)
            {
                pdsOfShapes.Add(pdsOfShape);
            }
        }
    }

    /// <summary>
    /// Collects every ProductDefinitionEntity, matched to products through its Product field.
    /// </summary>
    private void CollectProductDefinitions(ref List<ProductDefinitionEntity> shapedefs)
    {
        foreach (int idx in entities.Keys)
        {
            ProductDefinitionEntity pds = entities[idx] as ProductDefinitionEntity;
            if (pds != null)
            {
                shapedefs.Add(pds);
            }
        }
    }

    /// <summary>
    /// Collects every RepresentationRelation. A non-empty result selects the relation path in
    /// getBlocks and ResolveBlocks.
    /// </summary>
    private void CollectRepresentationRelations(ref List<RepresentationRelation> _pshaperep_rep_reln)
    {
        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent != null && ent is RepresentationRelation)
            {
                RepresentationRelation d_ = ent as RepresentationRelation;
                if (d_ != null)
                {
                    _pshaperep_rep_reln.Add(d_);
                }
            }
        }
    }

    private int GetBlockCount()
    {
        // When no blocks exist yet, the whole table is converted at once, whatever the assembly
        // structure.
        if (blockList == null)
            BuildBlocks();

        return blockList.Count;

    }

    private void GetBlockSurfaces(int idx, ref List<StepSurface> surfaces)
    {
        // Only the upper bound is checked. An index at or past the end, or a null block, leaves
        // surfaces unchanged, while a negative index makes the list indexer throw.
        if (idx < blockList.Count)
        {
            StepBlock item = blockList[idx];
            if (item != null)
            {
                surfaces = item.Surfaces;
            }
        }
    }

    public string GetStatusMessage()
    {
        return statusMessage;
    }

    public void getNurbsRTPs(ref List<EntityGroup> rtps)
    {
        // Returns the cached groups themselves, which are null before a successful Translate.
        rtps = loadedItems;
    }

    #endregion

    #region Methods Acting on Model

    /// <summary>
    /// Translate a Step file to an internal representation.
    /// </summary>
    /// <param name="work">A structure containing the file path and the units of measure.</param>
    /// <param name="worker">The backgroundWorker object.</param>
    /// <param name="e">Additional argument of the backgroundWorker Thread.</param>
    /// <returns>False if translation failed.</returns>
    private bool Translate(WorkUnit work, BackgroundWorker worker, DoWorkEventArgs e)
    {
        EntityGroup nurbsRTP;
        List<StepEntity> erepofprods;

        bool buildStatus = false;
        statusMessage = "";

        // Each call creates a new reader and new tables. The lazily built caches such as curveList
        // are not reset, so after a second Translate they still hold results from the earlier
        // table.
        reader = new StepFileReader();
        entities = new Hashtable();
        referenceTable = new Hashtable();
        labelTable = new Hashtable();
        // The reader fills the entity, reference and label tables and may write statusMessage. On
        // failure none of the later steps run and the method returns false.
        if (reader.Read(work, worker, e, ref entities, ref statusMessage, ref referenceTable, ref labelTable))
        {
            this.InitProductInfo(reader.GetProductItems());

            // References are resolved before the groups, header and root units are processed.
            ResolveEntities();

            loadedItems = new List<EntityGroup>();
            foreach (StepEntity ent in reader.GetEntityGroups())
            {
                nurbsRTP = ent as EntityGroup;
                if (nurbsRTP != null)
                {
                    erepofprods = nurbsRTP.Entities;
                    if (erepofprods != null)
                    {
                        // Every member of a group points back to its group; shell-based surface models
                        // also take their display style from it.
                        foreach (StepEntity cpmprod in erepofprods)
                        {
                            cpmprod.SetContextRecord(nurbsRTP);

                            if (cpmprod is StepShellBasedSurfaceModel)
                                (cpmprod as StepShellBasedSurfaceModel).SetStyle(nurbsRTP);
                        }

                    }
                }

                // Only the items that are EntityGroup instances are kept in loadedItems.
                if (nurbsRTP != null)
                {
                    loadedItems.Add(nurbsRTP);
                }

            }

            // A warning set here is overwritten if ReadRootUnits later finds no usable root
            // entity.
            this.CheckHeader(reader.GetHeaderLines());

            rootEntity = reader.RootEntity;

            this.ReadRootUnits();

            // Success only reflects the read. It stays true even when a header or unit warning was
            // set.
            buildStatus = true;
        }

        return buildStatus;
    }

    private void CheckHeader(List<string> pdf)
    {
        // Only the last header line is checked for the end marker. A null last line skips the
        // check. String.Contains compares ordinally and is case-sensitive, so the line must use
        // the marker's exact case.
        if (pdf != null)
        {
            if (pdf.Count > 0)
            {
                headerLines = pdf;
                string desc = headerLines[headerLines.Count - 1];
                if (desc != null && !desc.Contains("end-iso-10303-21"))
                {
                    statusMessage = "maybe a corrupted file";
                }
            }
        }
    }

    private void ReadRootUnits()
    {
        ChildContainer container;
        // The root can be one of four types. The first non-null in order, representation, shell
        // model, pending reference, then BREP set, supplies the part name and the context that
        // holds the units. GetProductInfo must already be set, which Translate does first.
        StepBrepSet prdPrDef = rootEntity as StepBrepSet;
        StepRepresentation pTempAsInSt = rootEntity as StepRepresentation;
        StepShellModel pvdef = rootEntity as StepShellModel;
        PendingReferenceEntity pdsh = rootEntity as PendingReferenceEntity;

        if (pTempAsInSt != null || pvdef != null || pdsh != null || prdPrDef != null)
        {
            container = null;
            if (pTempAsInSt != null)
            {
                GetProductInfo().PartName = pTempAsInSt.Label;
                container = pTempAsInSt.ContextEntity as ChildContainer;
            }
            else if (pvdef != null)
            {
                GetProductInfo().PartName = pvdef.Label;
                container = pvdef.ContextEntity as ChildContainer;
            }
            else if (pdsh != null)
            {
                GetProductInfo().PartName = pdsh.Label;
                container = pdsh.resolvedEntity as ChildContainer;
            }
            else if (prdPrDef != null)
            {
                GetProductInfo().PartName = prdPrDef.Label;
                container = prdPrDef.ContextEntity as ChildContainer;
            }

            // A context that is not a ChildContainer leaves units and scales at their defaults,
            // with both scales at 1.0.
            if (container == null)
                return;

            // The units are read from the third child of the context when there are more than two
            // children, otherwise from the second. A context with fewer than two children is
            // skipped.
            List<StepEntity> contexts = container.Children;
            if (contexts != null)
            {
                if (contexts.Count > 2)
                    this.ReadContextUnits(contexts[2]);
                else if (contexts.Count > 1)
                    this.ReadContextUnits(contexts[1]);
            }
        }
        else
        {
            // Any other root type leaves the units unread and sets the status message from the
            // string lookup.
            statusMessage = StringLookup.GetString(1484115945);
        }
    }

    private void ReadContextUnits(StepEntity context)
    {
        if (context != null)
        {
            // Only a RepresentationContext supplies units. The units field is replaced and then
            // applied at once.
            RepresentationContext bs = context as RepresentationContext;
            if (bs != null)
            {
                units = new List<UnitEntity>();
                bs.GetUnits(ref units);
                this.ApplyUnits();
            }
        }
    }

    private void ApplyUnits()
    {
        // The last linear unit and the last angular unit in the list are used, and IsLinear is
        // tested first. The same value variable passes from the linear conversion into the angular
        // one. Both units must be present, because the Apply methods call into them without a null
        // check.
        double value = 1.0;
        UnitEntity linearUnit = null;
        UnitEntity angularUnit = null;

        for (int i = 0; i < units.Count; i++)
        {
            if (units[i].IsLinear())//linear
            {
                linearUnit = units[i];
            }
            else if (units[i].IsAngular())//angular
            {
                angularUnit = units[i];
            }
        }

        this.ApplyLinearUnit(linearUnit, ref value);
        this.ApplyAngularUnit(angularUnit, ref value);
    }

    /// <summary>
    /// The factor produced by the angular conversion is stored in angleScale.
    /// </summary>
    private void ApplyAngularUnit(UnitEntity unit, ref double scale)
    {
        this.SetAngularUnits(unit.ToAngularUnits(ref scale));
        angleScale = scale;
    }

    /// <summary>
    /// The factor produced by the linear conversion is stored in lengthScale.
    /// </summary>
    private void ApplyLinearUnit(UnitEntity unit, ref double scale)
    {
        this.SetLinearUnits(unit.ToLinearUnits(ref scale));
        lengthScale = scale;
    }

    /// <summary>
    /// Resolves the references of every entity, complex entities last.
    /// </summary>
    private void ResolveEntities()
    {
        // Every StepEntity is resolved in the first pass. Complex entities are then resolved again
        // after all the others, so a complex entity can see its parts already resolved. An entity
        // that is both types is resolved in both passes.
        try
        {
            List<int> comp = new List<int>();
            foreach (int i in entities.Keys)
            {
                StepEntity ent = entities[i] as StepEntity;
                ComplexEntity cent = entities[i] as ComplexEntity;

                if (ent != null)
                {
                    ent.ResolveValue();
                }

                if (cent != null)
                {
                    comp.Add(i);
                }

            }

            foreach (int i in comp)
            {
                ComplexEntity cent = entities[i] as ComplexEntity;

                if (cent != null)
                {
                    cent.ResolveValue();
                }
            }
        }
        catch (Exception)
        {
            // The exception is rethrown unchanged, keeping its stack trace.
            throw;
        }

    }

    private void BuildSurfaces()
    {
        surfaceList = new List<StepSurface>();
        StepEntity ent;
        foreach (int idx in entities.Keys)
        {
            ent = entities[idx] as StepEntity;
            if (ent is FaceBound)
            {
                StepSurface surf = new StepSurface(ent as FaceBound);
                surfaceList.Add(surf);
            }
            else if (ent is StepReferenceEntity)
            {
                StepSurface surf = new StepSurface(ent as StepReferenceEntity);
                surfaceList.Add(surf);
            }
        }
    }

    private void BuildBlocks()
    {
        // Converts the whole table with the root units, filling blockIds and blockTable as a side
        // effect.
        blockList = new List<StepBlock>();
        StepBlock.ConvertEntities(entities, ref blockList, GetLinearUnits(), GetAngularUnits(), ref blockIds, ref blockTable);
    }

    /// <summary>
    /// Populate link list of curvss.
    /// </summary>
    private void BuildCurves()
    {
        // Each StepEdge becomes one StepCurve. Unlike addCurvesAndVertex, no deduplication is done
        // here.
        curveList = new List<StepCurve>();
        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent is StepEdge)
            {
                StepCurve crv = new StepCurve(ent as StepEdge);
                curveList.Add(crv);
            }
        }
    }

    private string GetPartName(int relationId)
    {
        // Returns the label of secondRef for the first assembly shape tied to this relation id, or
        // an empty string otherwise. It depends on CollectAssemblyShapes having run, which
        // ResolveBlocks does before any relation references are made.
        string name = string.Empty;
        foreach (AssemblyShapeEntity pshape in assemblyShapes)
        {
            RepresentationRelation relation = pshape.Relation;
            if (relation != null && relation.Id == relationId)
            {
                StepLinkedEntity shapdr = pshape.Link;
                if (shapdr != null && shapdr.secondRef != null)
                {
                    name = shapdr.secondRef.GetLabel();
                    break;
                }
            }
        }

        return name;
    }

    private void CollectAssemblyShapes()
    {
        // Appends to the field, not to a local list, and does not clear it before appending.
        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent != null && ent is AssemblyShapeEntity)
            {
                AssemblyShapeEntity npsh = ent as AssemblyShapeEntity;
                if (npsh != null)
                {
                    assemblyShapes.Add(npsh);
                }
            }
        }
    }

    private void FindShapeLinks(ref List<ShapeLinkEntity> pshaps)
    {
        // Collects the same entities as CollectShapeLinks, here for the reversed-order check.
        foreach (int idx in entities.Keys)
        {
            StepEntity ent = entities[idx] as StepEntity;
            if (ent != null && ent is ShapeLinkEntity)
            {
                ShapeLinkEntity pshap = ent as ShapeLinkEntity;
                if (pshap != null)
                {
                    pshaps.Add(pshap);
                }
            }
        }
    }

    internal string RegisterPartName(ref StepBlockRef cr)
    {
        // A new, non-blank name is registered as it is. Otherwise one suffix is tried through
        // MakePartNameUnique. If Bolt is taken and the first holder's NextIndex returns 2, the
        // name becomes Bolt-2. A blank name, or a suffixed name that is also taken, reaches the
        // throw.
        string name = string.Empty;
        if (!partNames.ContainsKey(cr.PartName) && cr.PartName.Trim() != string.Empty)
        {
            partNames.Add(cr.PartName, cr);
            name = cr.PartName;
        }
        else
        {
            this.MakePartNameUnique(ref cr);
            if (!partNames.ContainsKey(cr.PartName) && cr.PartName.Trim() != string.Empty)
            {
                partNames.Add(cr.PartName, cr);
                name = cr.PartName;
            }
            else
                throw new Exception("debug here");
        }

        return name;
    }

    internal void MakePartNameUnique(ref StepBlockRef cr)
    {
        // Only names already in partNames reach the lookup, and blank names skip it, so the
        // indexer finds the key. The suffix comes from the first reference that registered the
        // name.
        string retrievedPartName = cr.PartName;
        int id = -1;
        if (retrievedPartName.Trim() != string.Empty)
        {
            StepBlockRef item = partNames[retrievedPartName];
            if (item != null)
            {
                id = item.NextIndex();
                cr.PartName = retrievedPartName + "-" + id.ToString();
            }
        }
    }

    #endregion
}
