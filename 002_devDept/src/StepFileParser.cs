/*
 * Turns a text file of numbered entity instances into entity objects. ParseFile reads all lines,
 * and ReadStatement joins them into semicolon-ended statements with marked comments cut out.
 * Header statements are kept until a marker statement switches to data mode; after that, each
 * statement of the form "#id = NAME(params)" has its id taken by TryParseId and its name and
 * parameters split by SplitEntity. ParseEntityLine then tries a name-based factory, a product-info
 * collector and a record-based builder, in that order; all entity constructors share entityTable,
 * and a few kinds also set primaryEntity or join the owner and deferred lists. ParseFile must run
 * before the getters and the record builder, which read its tables, and the rest of the file holds
 * a two-reference entity resolved over passes, a record with fixed slots, a matrix entity kept as
 * twelve numbers, and a reader of four 16-bit values.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.ComponentModel;
using System.IO;
using System.Text;
using StepTranslator;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Geometry;

internal sealed class StepFileParser
{
	/// <summary>
	/// Statements seen before data mode starts, including the statement that starts it;
	/// TakeHeaderLines trims that tail before handing the list out.
	/// </summary>
	private List<string> headerLines;

	/// <summary>
	/// Handed to every entity constructor and returned through ParseFile; a new table replaces it
	/// at the start of each ParseFile call.
	/// </summary>
	private Hashtable entityTable;

	private Hashtable secondaryTable;

	private Hashtable tertiaryTable;

	/// <summary>
	/// Filled by TryAddProductItem for ten fixed names; lines taken here never reach the
	/// record-based builder.
	/// </summary>
	private List<ProductInfoItem> productItems;

	/// <summary>
	/// Set by the factory for four kinds: two overwrite it every time and two fill it only while it
	/// is null, so it ends as the last overwriting kind seen, or else the first of the other two.
	/// </summary>
	internal StepEntity primaryEntity;

	/// <summary>
	/// Filled by ProcessRecord for one record kind; such entities get no children linked there.
	/// </summary>
	private List<StepEntity> ownerEntities;

	private List<StepEntity> deferredEntities;

	internal bool isReady;

	/// <summary>
	/// Searched for inside parameter text rather than compared with names; UpdateKeys may swap all
	/// three keys.
	/// </summary>
	private string boundedCurveKey = StringLookup.fiz(1484110541);

	private string boundedSurfaceKey = StringLookup.fiz(1484110585);

	private string complexKey = StringLookup.fiz(1484110487);

	/// <summary>
	/// Only the lists are made here; the three tables exist only once ParseFile has started, and
	/// CreateRecordEntity reads entityTable directly.
	/// </summary>
	public StepFileParser()
	{
		this.isReady = true;
		this.headerLines = new List<string>();
		this.productItems = new List<ProductInfoItem>();
		this.ownerEntities = new List<StepEntity>();
		this.deferredEntities = new List<StepEntity>();
	}

	/// <summary>
	/// Stops at the first handler that accepts the line. The name is upper-cased and passed through
	/// cvk first, so every comparison sees the same form; for example, "LINE('',#3,#4)" gives name
	/// "LINE" and parameters "'',#3,#4".
	/// </summary>
	private void ParseEntityLine(int id, string line)
	{
		string name = string.Empty;
		string parameters = string.Empty;
		this.SplitEntity(line, ref name, ref parameters);
		name = name.ToUpper();
		StepTextParser.cvk(ref name);
		if (!this.TryCreateSimpleEntity(id, name, parameters, this.entityTable) && !this.TryAddProductItem(id, name, line))
		{
			this.TryCreateComplexEntity(id, name, line);
		}
	}

	/// <summary>
	/// Feeds the whole line, not the split parameters, into a StepRecord through ass. Any other
	/// name returns false, so ParseEntityLine goes on to the record builder.
	/// </summary>
	private bool TryAddProductItem(int id, string name, string line)
	{
		ProductInfoItem item = null;
		if (name == StringLookup.fiz(1484110513) || name == StringLookup.fiz(1484110508) || name == StringLookup.fiz(1484105043) || name == StringLookup.fiz(1484105036) || name == StringLookup.fiz(1484105080) || name == StringLookup.fiz(1484104982) || name == StringLookup.fiz(1484105011) || name == StringLookup.fiz(1484105183) || name == StringLookup.fiz(1484105163) || name == StringLookup.fiz(1484105107))
		{
			StepRecord record = new StepRecord(name);
			record.ass(line);
			item = new ProductInfoItem(record);
		}
		if (item == null)
		{
			return false;
		}
		else
		{
			this.productItems.Add(item);
			return true;
		}
	}

	/// <summary>
	/// Builds the first class whose test matches. The new object is kept nowhere here except
	/// primaryEntity, and the result only reports whether a match was found. The three substring
	/// tests sit between name tests, so a name tested later whose parameters hold one of those keys
	/// goes to the substring branch instead.
	/// </summary>
	private bool TryCreateSimpleEntity(int id, string name, string parameters, Hashtable table)
	{
		// Runs before each dispatch so the substring keys follow the current cvi value.
		this.UpdateKeys();
		StepEntity entity = null;
		if (name == StringLookup.fiz(1484105124))
		{
			entity = new StepTranslator.CartesianPoint(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104786))
		{
			entity = new StepTranslator.StepDirection(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104770))
		{
			entity = new StepTranslator.StepVector(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104817))
		{
			entity = new AxisDirectionEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104826))
		{
			entity = new StepTranslator.StepAxis2Placement3D(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104733))
		{
			entity = new sq(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104756))
		{
			entity = new StepTranslator.StepAxis1Placement(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104738))
		{
			entity = new CompositeCurve2(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104913))
		{
			entity = new ConeEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104903))
		{
			entity = new CurveEntity2(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104948))
		{
			entity = new StepPlaneDefinition(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104932))
		{
			entity = new ArcEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104836))
		{
			entity = new BSplineSurface(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104870))
		{
			entity = new StepTranslator.StepEdge(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105553))
		{
			entity = new EdgeVertex(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105538))
		{
			entity = new FaceBound(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105598))
		{
			// Two names share this class and differ only in the last argument; StepEntityList
			// below follows the same pattern.
			entity = new OrientedEdgeEntity(id, name, parameters, table, false);
		}
		else if (name == StringLookup.fiz(1484105577))
		{
			entity = new OrientedEdgeEntity(id, name, parameters, table, true);
		}
		else if (name == StringLookup.fiz(1484105478))
		{
			entity = new StepTranslator.StepLoop(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105526))
		{
			entity = new StepTranslator.Polyline(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105511))
		{
			entity = new StepTranslator.Poly_Loop(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105687))
		{
			entity = new StepReferenceEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105664))
		{
			entity = new StepTranslator.Offset_Surface(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105727))
		{
			entity = new StepTranslator.Seam_Curve(id, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105710))
		{
			entity = new StepTranslator.FaceBrep(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105627))
		{
			// Overwrites any earlier primaryEntity.
			entity = new StepBrepSet(id, name, parameters, table);
			this.primaryEntity = entity;
		}
		else if (name == StringLookup.fiz(1484105635))
		{
			entity = new StepTranslator.StepOrientedEdge(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105311))
		{
			entity = new CylinderEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105283))
		{
			entity = new StepRadiusPlacement(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105317))
		{
			entity = new Cone2(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105235))
		{
			entity = new AxisEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105227))
		{
			entity = new StepTranslator.StepTorus(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105248))
		{
			entity = new StepDegenerateTorus(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105410))
		{
			entity = new StepRepresentation(id, name, parameters, table);
			this.primaryEntity = entity;
		}
		else if (name == StringLookup.fiz(1484105365))
		{
			entity = new StepSurfaceModel(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105359))
		{
			entity = new StepSolidWithVoids(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105381))
		{
			entity = new StepVoidShell(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104025))
		{
			entity = new StepShellModel(id, name, parameters, table);
			// Filled only when no earlier kind has set it.
			if (this.primaryEntity == null)
			{
				this.primaryEntity = entity;
			}
		}
		else if (name == StringLookup.fiz(1484104045))
		{
			entity = new StepShellBasedSurfaceModel(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484103949))
		{
			entity = new StepEntityList(id, name, parameters, table, false);
		}
		else if (name == StringLookup.fiz(1484103998))
		{
			entity = new StepEntityList(id, name, parameters, table, true);
		}
		else if (name == StringLookup.fiz(1484103977))
		{
			entity = new RepMapEntry(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104177))
		{
			entity = new jw(id, name, parameters, table);
		}
		else if (parameters.Contains(this.complexKey))
		{
			// When the parameters also hold this second substring, nothing is built, so false is
			// returned and ParseEntityLine tries the other handlers.
			if (!parameters.Contains(StringLookup.fiz(1484104068)))
			{
				entity = new acp(id, name, parameters, table);
			}
		}
		else if (name == StringLookup.fiz(1484104073))
		{
			entity = new th(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104107))
		{
			entity = new StepReferencePair(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484103793))
		{
			entity = new StepLinkedEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484103702))
		{
			entity = new PendingReferenceEntity(id, name, parameters, table);
			if (this.primaryEntity == null)
			{
				this.primaryEntity = entity;
			}
		}
		else if (name == StringLookup.fiz(1484103691))
		{
			entity = new PointEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484103714))
		{
			entity = new StepEdgeEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484103881) || name == StringLookup.fiz(1484103808))
		{
			entity = new PointerEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484103853))
		{
			entity = new StepReferenceEntity3(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104519))
		{
			entity = new StepLinkEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104464))
		{
			entity = new ye(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104507))
		{
			entity = new ys(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104662))
		{
			entity = new ResolvedStepEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104643))
		{
			entity = new StepEntity2(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484105090))
		{
			entity = new EntityReference(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104689))
		{
			entity = new ReferencingStepEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104685))
		{
			entity = new StepCompositeCurve(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104603))
		{
			entity = new zp(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104284))
		{
			entity = new StepCurveItem(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104306))
		{
			entity = new StepQuasiUniformCurve(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104212))
		{
			entity = new ControlPointGridEntity(id, name, parameters, table);
		}
		else if (parameters.Contains(this.boundedCurveKey))
		{
			// Reached for any name that matched none of the names tested above and whose
			// parameters hold this key; this constructor takes no name.
			entity = new StepTranslator.BoundedCurve(id, parameters, table);
		}
		else if (parameters.Contains(this.boundedSurfaceKey))
		{
			entity = new StepTranslator.BoundedSurface(id, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104200))
		{
			entity = new StepTranslator.Surface_Curve(id, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104228))
		{
			entity = new StepLoopEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104415))
		{
			entity = new Curve3D(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104386))
		{
			entity = new StepTranslator.StepDefRep(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104428))
		{
			entity = new StepTranslator.SurfaceOfLinearExtrusion(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104334))
		{
			entity = new StepTranslator.SurfaceOfRevolution(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484104354))
		{
			entity = new StepTranslator.Trimmed_Curve(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484107102))
		{
			entity = new AxisPlacementEntity(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484107080))
		{
			entity = new LinkTarget(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484107107))
		{
			entity = new StepOuterBoundFace(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484107015))
		{
			// This name and the next one both build the same class.
			entity = new StepCurveLoopGroup(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484107064))
		{
			entity = new StepCurveLoopGroup(id, name, parameters, table);
		}
		else if (name == StringLookup.fiz(1484107223))
		{
			entity = new hz(id, name, parameters, table);
		}
		if (entity == null)
		{
			return false;
		}
		else
		{
			return true;
		}
	}

	/// <summary>
	/// An empty name covers statements with nothing but spaces before the first parenthesis, and
	/// statements with no parenthesis at all. These are read through asr into a record of a fixed
	/// kind, which SetSurfaceKind then replaces. Any other name becomes the record kind and is read
	/// through ass. Both paths store the id in asl before building.
	/// </summary>
	private bool TryCreateComplexEntity(int id, string name, string line)
	{
		bool flag = false;
		if (name == string.Empty)
		{
			StepRecord record = new StepRecord(StringLookup.fiz(1484107246));
			record.asl = id;
			record.asr(line);
			this.SetSurfaceKind(record);
			if (this.TryCreateRecordEntity(record))
			{
				flag = true;
			}
		}
		else
		{
			StepRecord record = new StepRecord(name);
			record.asl = id;
			record.ass(line);
			if (this.TryCreateRecordEntity(record))
			{
				flag = true;
			}
		}
		return flag;
	}

	/// <summary>
	/// Picks one of two kinds: the first when any child's kind contains a given substring, the
	/// second otherwise. ProcessRecord then links every child for the first kind, and only the
	/// children of other kinds for the second.
	/// </summary>
	private void SetSurfaceKind(StepRecord record)
	{
		bool flag = false;
		foreach (StepRecord item in record.Children)
		{
			if (!item.ask.Contains(StringLookup.fiz(1484107167)))
			{
				continue;
			}
			flag = true;
			break;
		}
		if (flag)
		{
			record.ask = StringLookup.fiz(1484107150);
		}
		else
		{
			record.ask = StringLookup.fiz(1484107186);
		}
	}

	/// <summary>
	/// Returns false only when no class matches the record kind; ProcessRecord runs only for an
	/// entity that was built.
	/// </summary>
	private bool TryCreateRecordEntity(StepRecord record)
	{
		StepEntity entity;
		entity = this.CreateRecordEntity(record);
		if (entity == null)
		{
			return false;
		}
		else
		{
			this.ProcessRecord(record, entity);
			return true;
		}
	}

	/// <summary>
	/// Gives the entity its record's id, then acts by kind: two kinds link child entities, two
	/// others only queue the entity, and any other kind gets no further step.
	/// </summary>
	private void ProcessRecord(StepRecord record, StepEntity entity)
	{
		entity.Id = record.asl;
		string kind = record.ask;
		if (kind == StringLookup.fiz(1484107186))
		{
			this.LinkChildren(record, entity);
		}
		else if (kind == StringLookup.fiz(1484107150))
		{
			this.LinkAllChildren(record, entity);
		}
		else if (kind == StringLookup.fiz(1484106833))
		{
			this.ownerEntities.Add(entity);
		}
		else if (kind == StringLookup.fiz(1484106775))
		{
			this.deferredEntities.Add(entity);
		}
	}

	/// <summary>
	/// Builds an entity for each child record and skips children of unknown kind. Each child takes
	/// its style from its own record but takes the parent's id, so all parts of one instance share
	/// a number.
	/// </summary>
	private void LinkAllChildren(StepRecord record, StepEntity entity)
	{
		foreach (StepRecord child in record.Children)
		{
			StepEntity childEntity = this.CreateRecordEntity(child);
			if (childEntity != null)
			{
				childEntity.ApplyStyle(child);
				childEntity.Id = record.asl;
				entity.LinkReference(childEntity);
			}
		}
	}

	private void LinkChildren(StepRecord record, StepEntity entity)
	{
		foreach (StepRecord child in record.Children)
		{
			// Children of the container kind itself are skipped; all other children are handled as
			// in LinkAllChildren.
			if (child.ask != StringLookup.fiz(1484107186))
			{
				StepEntity childEntity = this.CreateRecordEntity(child);
				if (childEntity != null)
				{
					childEntity.ApplyStyle(child);
					childEntity.Id = record.asl;
					entity.LinkReference(childEntity);
				}
			}
		}
	}

	/// <summary>
	/// Maps a record kind to a class and returns null for any other kind.
	/// </summary>
	private StepEntity CreateRecordEntity(StepRecord record)
	{
		string kind = record.ask;
		StepEntity entity = null;
		if (kind == StringLookup.fiz(1484107150))
		{
			entity = new acx(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484106803))
		{
			entity = new vu(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107167))
		{
			entity = new adt(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484106797))
		{
			entity = new dd(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484106963))
		{
			entity = new adm(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484106981))
		{
			entity = new bp(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484106886))
		{
			entity = new StepLinkedEntity2(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484106914))
		{
			entity = new nc(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107587))
		{
			entity = new au(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107623))
		{
			entity = new StepRealList(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107547))
		{
			entity = new nj(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107568))
		{
			entity = new ja(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107740))
		{
			entity = new nx(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107186))
		{
			entity = new ChildContainer(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107765))
		{
			entity = new lu(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484106833))
		{
			entity = new OwnerRecord(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107666))
		{
			entity = new DirectionEntity3(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107661))
		{
			entity = new hq(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107711))
		{
			entity = new wb(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107689))
		{
			entity = new zg(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107381))
		{
			entity = new hy(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107368))
		{
			entity = new StepLinkTarget(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107270))
		{
			entity = new StepDeferredLink(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107300))
		{
			entity = new StepReferenceEntity4(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107487))
		{
			entity = new zi(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107505))
		{
			entity = new aai(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484107421))
		{
			entity = new ll(record, this.entityTable);
		}
		else if (kind == StringLookup.fiz(1484106775))
		{
			entity = new EntityGroup(record, this.entityTable);
		}
		return entity;
	}

	/// <summary>
	/// name gets the trimmed text before the first '('. parameters gets the trimmed rest, with the
	/// last ')' and anything after it removed; with no ')' that rest is kept whole, and with no '('
	/// both outputs keep the caller's values. For example, "LINE ( #1,#2 ) x" gives "LINE" and
	/// "#1,#2 ".
	/// </summary>
	private void SplitEntity(string line, ref string name, ref string parameters)
	{
		int num = line.IndexOf('(');
		if (num > -1)
		{
			name = line.Substring(0, num);
			name = name.Trim();
			parameters = line.Substring(num + 1);
			parameters = parameters.Trim();
			if (parameters.IndexOf(')') > -1)
			{
				while (parameters.Length > 0)
				{
					if (parameters[parameters.Length - 1] == ')')
					{
						parameters = parameters.Remove(parameters.Length - 1, 1);
						return;
					}
					parameters = parameters.Remove(parameters.Length - 1, 1);
				}
			}
		}
	}

	/// <summary>
	/// Reads an instance number: for "#12 = LINE(...)" id becomes 12 and line becomes " LINE(...)".
	/// On any failure id is 0, line is unchanged and false is returned.
	/// </summary>
	private bool TryParseId(ref string line, ref int id)
	{
		id = 0;
		string rest;
		rest = line;
		bool flag = false;
		if (rest.Length > 0 && rest[0] == '#')
		{
			rest = rest.Remove(0, 1);
			int num = rest.IndexOf('=');
			if (num > -1)
			{
				string str = rest.Substring(0, num).Trim();
				rest = rest.Remove(0, num + 1);
				if (int.TryParse(str, out id))
				{
					line = rest;
					flag = true;
				}
			}
		}
		return flag;
	}

	/// <summary>
	/// Builds one statement from the line list starting at lineIndex, joining trimmed lines until a
	/// semicolon ends it. lineIndex is left on the line after the last one used, or on the last one
	/// when more text follows the semicolon there (the line then holds that text). If the list runs out
	/// first, whatever was gathered is returned without a terminator.
	/// </summary>
	private string ReadStatement(StringCollection lines, ref int lineIndex)
	{
		string str;
		int num;
		string str1 = string.Empty;
		string rest = string.Empty;
		while (lineIndex < lines.Count)
		{
			str = lines[lineIndex].Trim();
			num = str.IndexOf(';');
			// Covers a line with no semicolon, and a line whose semicolon is its first character.
			// After joining, a leading semicolon lies past position 0 when text was gathered
			// before it, and then ends the statement; a lone ';' with nothing gathered is kept as
			// the start of the statement and reading goes on.
			if (num <= 0)
			{
				str1 = string.Concat(str1, str);
				int num2 = str1.IndexOf(';');
				if (num2 > 0)
				{
					rest = str1.Substring(num2 + 1).Trim();
					str1 = str1.Remove(num2);
					break;
				}
				else
				{
					lineIndex++;
				}
			}
			else
			{
				// When the line holds a given substring and the character before its first
				// semicolon is neither ')' nor a space, that semicolon counts as text. Every
				// semicolon in the line becomes a space, and the whole line ends the statement
				// with nothing kept for the next call.
				if (str.Contains(StringLookup.fiz(1484065352)) && str[num - 1] != ')' && str[num - 1] != ' ')
				{
					str = str.Replace(';', ' ');
					str1 = string.Concat(str1, str);
					break;
				}
				else
				{
					// Otherwise the text after the first semicolon is saved in rest, to begin the
					// next statement.
					rest = str.Substring(num + 1).Trim();
					str = str.Remove(num);
					str1 = string.Concat(str1, str);
					break;
				}
			}
		}
		// Cuts every span from a start marker through the first end marker after it, or through
		// the end of the statement when none follows (a semicolon in the comment ended it). The +2
		// in the removal length means the end marker is taken as two characters long. Each pass
		// searches again from the beginning, so repeated spans are removed one at a time.
		int num3 = str1.IndexOf(StringLookup.fiz(1484107407));
		int num4 = str1.IndexOf(StringLookup.fiz(1484107446), num3 + 1);
		while (num3 != -1)
		{
			if (num4 == -1)
			{
				// The semicolon fell inside this comment, so the text kept for the next call starts
				// after the comment's end marker, or is dropped when the line holds none.
				int num5 = rest.IndexOf(StringLookup.fiz(1484107446));
				rest = num5 == -1 ? string.Empty : rest.Substring(num5 + StringLookup.fiz(1484107446).Length).Trim();
			}
			str1 = num4 == -1 ? str1.Remove(num3) : str1.Remove(num3, num4 - num3 + 2);
			num3 = str1.IndexOf(StringLookup.fiz(1484107407));
			num4 = str1.IndexOf(StringLookup.fiz(1484107446), num3 + 1);
		}
		// Steps past the line that ended the statement, unless text follows its semicolon: that
		// text stays as the line, so the next call reads the next statement from it.
		if (rest.Length > 0)
		{
			// Writes into the caller's collection, so the line list changes as parsing goes on.
			lines[lineIndex] = rest;
		}
		else
		{
			lineIndex++;
		}
		return str1;
	}

	/// <summary>
	/// Decodes as ASCII, so bytes above 127 become '?'. An exception is written to the work unit's
	/// error log, and the lines read so far are returned; the stream is closed through CloseStream
	/// in every case.
	/// </summary>
	private StringCollection ReadLines(ReadFileAsync readFile)
	{
		StringCollection lines = new StringCollection();
		try
		{
			TextReader reader = new StreamReader(readFile.Stream, Encoding.ASCII);
			string line;
			while ((line = reader.ReadLine()) != null)
			{
				lines.Add(line);
			}
		}
		catch (Exception ex)
		{
			readFile.errorLog.AppendLine(ex.Message);
			readFile.errorLog.AppendLine();
		}
		finally
		{
			readFile.CloseStream();
		}
		return lines;
	}

	/// <summary>
	/// Steps through statements in three phases: header mode collects statements until one equals a
	/// fixed marker, data mode dispatches each statement that has an id, and a second marker ends
	/// data mode, after which statements are ignored. The tables are recreated on each call, but
	/// the lists and primaryEntity carry over. On cancellation it returns false without filling the
	/// ref outputs; otherwise it fills them and returns true only when entityTable is not empty.
	/// </summary>
	internal bool ParseFile(WorkUnit workUnit, BackgroundWorker worker, DoWorkEventArgs e, ref Hashtable entities, ref string text, ref Hashtable secondary, ref Hashtable tertiary)
	{
		this.entityTable = new Hashtable();
		this.secondaryTable = new Hashtable();
		this.tertiaryTable = new Hashtable();
		StringCollection lines = this.ReadLines((ReadFileAsync)workUnit);
		if (lines == null)
		{
			return false;
		}
		string statement;
		bool inData;
		bool inHeader = true;
		inData = false;
		int index = 0;
		int id = -1;
		while (index < lines.Count)
		{
			statement = this.ReadStatement(lines, ref index);
			if (inData)
			{
				if (this.TryParseId(ref statement, ref id))
				{
					this.ParseEntityLine(id, statement);
				}
				// Checked after the id test, so a statement without an id can still end data mode
				// here.
				if (statement == StringLookup.fiz(1484107449))
				{
					inData = false;
				}
			}
			else if (inHeader)
			{
				this.headerLines.Add(statement);
			}
			// Tested after the header add, so the statement that starts data mode is the last
			// entry stored in headerLines.
			if (statement == StringLookup.fiz(1484107436))
			{
				inData = true;
				inHeader = false;
			}
			// Progress is the share of lines consumed; the index can stay the same across calls
			// when one line holds several statements.
			workUnit.UpdateProgress(index, lines.Count, ((ReadFileAsync)workUnit).ReadingText, worker, false);
			if (worker != null && worker.CancellationPending)
			{
				e.Cancel = true;
				return false;
			}
		}
		workUnit.UpdateProgress(100, 100, ((ReadFileAsync)workUnit).ReadingText, worker, false);
		entities = this.entityTable;
		secondary = this.secondaryTable;
		tertiary = this.tertiaryTable;
		if (entities.Count > 0)
		{
			return true;
		}
		else
		{
			return false;
		}
	}

	/// <summary>
	/// Drops up to two entries from the end; when data mode was reached, the last of these is the
	/// statement that started it. The same list is returned, so each further call removes two more
	/// entries.
	/// </summary>
	internal List<string> TakeHeaderLines()
	{
		if (this.headerLines.Count > 0)
		{
			this.headerLines.RemoveAt(this.headerLines.Count - 1);
		}
		if (this.headerLines.Count > 0)
		{
			this.headerLines.RemoveAt(this.headerLines.Count - 1);
		}
		return this.headerLines;
	}

	/// <summary>
	/// Returns the live list, so changes made by the caller show up here.
	/// </summary>
	internal List<StepEntity> GetDeferredEntities()
	{
		return this.deferredEntities;
	}

	internal List<ProductInfoItem> GetParsedEntities()
	{
		return this.productItems;
	}

	/// <summary>
	/// Once cvi reads true, the three keys take their second values; nothing here sets them back.
	/// </summary>
	private void UpdateKeys()
	{
		if (StepTextParser.cvi)
		{
			this.boundedCurveKey = StringLookup.fiz(1484106065);
			this.boundedSurfaceKey = StringLookup.fiz(1484106052);
			this.complexKey = StringLookup.fiz(1484106059);
		}
	}
}

/// <summary>
/// Holds two instance numbers read from its parameters and, on a later pass, the entities they
/// point to. Resolution counts as done only when the first id finds a StepLinkedEntity and the
/// second finds a PendingReferenceEntity.
/// </summary>
internal sealed class StepReferencePair : StepEntity
{
	private int firstId;

	private int secondId;

	internal StepLinkedEntity curveRef;

	internal PendingReferenceEntity loopRef;

	internal StepRepresentation surfaceRef;

	internal StepReferenceEntity3 boundRef;

	internal StepShellModel faceRef;

	internal StepBrepSet brepRef;

	internal StepReferencePair(int id, string name, string parameters, System.Collections.Hashtable table) : base(id, name, parameters, table)
	{
		this.firstId = -1;
		this.secondId = -1;
		this.curveRef = null;
		this.loopRef = null;
		this.faceRef = null;
		this.brepRef = null;
		// The constructor runs one ResolveValue pass; the lookups happen on later passes.
		this.ResolveValue();
	}

	internal override void ResolveValue()
	{
		this.solved = false;
		ParseState state = this.State;
		switch (state)
		{
			case ParseState.Initial:
			{
				string value = this.valueStr;
				string token = string.Empty;
				int num = -1;
				// Each cvk call takes the next token from value, and the token's first character
				// is dropped, so "#7" gives 7. A failed parse leaves 0, not -1, because TryParse
				// sets its output either way, and an empty token makes Remove throw.
				StepTextParser.cvk(ref value, ref token);
				token = token.Trim();
				token = token.Remove(0, 1);
				int.TryParse(token, out num);
				this.firstId = num;
				StepTextParser.cvk(ref value, ref token);
				token = token.Trim();
				token = token.Remove(0, 1);
				int.TryParse(token, out num);
				this.secondId = num;
				this.solved = false;
				this.State = ParseState.Linking;
				return;
			}

			case ParseState.Linking:
			{
				// The first id is tried as a StepLinkedEntity, and only when it is something else
				// as a StepReferenceEntity3.
				StepEntity stepEntity = this.FindEntity(this.firstId, this.stepListHTable);
				this.curveRef = (stepEntity as StepLinkedEntity);
				if (this.curveRef == null && stepEntity != null)
				{
					this.boundRef = (stepEntity as StepReferenceEntity3);
				}
				// The second id is cast to four types; any field whose type does not match stays
				// null.
				this.surfaceRef = (this.FindEntity(this.secondId, this.stepListHTable) as StepRepresentation);
				this.faceRef = (this.FindEntity(this.secondId, this.stepListHTable) as StepShellModel);
				this.loopRef = (this.FindEntity(this.secondId, this.stepListHTable) as PendingReferenceEntity);
				this.brepRef = (this.FindEntity(this.secondId, this.stepListHTable) as StepBrepSet);
				// State stays Linking with solved false, so a later call repeats every lookup.
				if (this.loopRef == null || this.curveRef == null)
				{
					return;
				}
				else
				{
					this.solved = true;
					this.State = ParseState.Solved;
					return;
				}
			}

			case ParseState.Solved:
			{
				this.solved = true;
				return;
			}

			default:
			{
				return;
			}
		}
	}
}

/// <summary>
/// Fixed-size storage with four boundary nodes, two curve entries and two face entries.
/// </summary>
public sealed class Record : ExtraEntity, EdgeLink
{
	internal int identifier;

	internal ExtraEntry[] curveArray;

	internal Node2[] boundaryArray;

	internal LinkEntry[] faceArray;
	internal int itemCount;

	public Record()
	{
		this.boundaryArray = new Node2[4];
		this.itemCount = 0;
		this.curveArray = new ExtraEntry[2];
		this.faceArray = new LinkEntry[2];
	}

	/// <summary>
	/// Uses identifier as the hash, so identifier must not change while the object is a key in a
	/// hashed collection.
	/// </summary>
	public override int GetHashCode()
	{
		return this.identifier;
	}

    [System.Runtime.CompilerServices.SpecialName]
    public int FirstBoundaryKey()
	{
		// Reads dsc from the first boundary node, so that slot must be filled before the call.
		return this.boundaryArray[0].dsc;
	}

    [System.Runtime.CompilerServices.SpecialName]
    public int SecondBoundaryKey()
	{
		return this.boundaryArray[1].dsc;
	}

    [System.Runtime.CompilerServices.SpecialName]
    public int ItemCount()
	{
		return this.itemCount;
	}

	/// <summary>
	/// Valid indices are 0 to 3; any other index throws IndexOutOfRangeException.
	/// </summary>
	public Node2 GetBoundary(int index)
	{
		return this.boundaryArray[index];
	}

	/// <summary>
	/// index is 0 or 1. A face whose EntityId is -1 is returned as null.
	/// </summary>
	public EntityBase GetValidLoop(int index)
	{
		if (this.faceArray[index].Face.EntityId != -1)
		{
			return this.faceArray[index].Face;
		}
		else
		{
			return null;
		}
	}
	public override string ToString()
	{
		return string.Format(StringLookup.fiz(1484123325), this.identifier);
	}
}

/// <summary>
/// Holds a 4x4 matrix and moves it between a Transformation and a parameter list of twelve numbers,
/// which are the top three rows in row order.
/// </summary>
internal sealed class Placement : IgesEntity
{
	private double[,] matrix;

	/// <summary>
	/// Copies all sixteen values, so later changes to transform do not reach this entity.
	/// </summary>
	internal Placement(devDept.Geometry.Transformation transform) : base(StringLookup.fiz(1484092852), colorMethodType.byEntity, 0, System.Drawing.Color.Black)
	{
		this.matrix = new double[4, 4];
		for (int i = 0; i < 4; i++)
		{
			for (int j = 0; j < 4; j++)
			{
				this.matrix[i, j] = transform.Matrix[i, j];
			}
		}
		this.eru = 124;
		this.erv = StringLookup.fiz(1484014885);
	}

	/// <summary>
	/// Stores the given array itself, so later changes to it show through, unlike the
	/// Transformation constructor.
	/// </summary>
	public Placement(double[,] matrix) : base(StringLookup.fiz(1484092852), colorMethodType.byEntity, 0, System.Drawing.Color.Black)
	{
		this.matrix = matrix;
		this.eru = 124;
		this.erv = StringLookup.fiz(1484014885);
	}

	/// <summary>
	/// Leaves matrix unset until ReadMatrix fills it.
	/// </summary>
	internal Placement(int dirEntry, int strings, int parent, int color, bool independent, bool blank, int responsive) : base(dirEntry, strings, parent, color, independent, blank, responsive)
	{
	}

	/// <summary>
	/// After the base output, writes the twelve values of rows 0 to 2, each followed by a comma
	/// except the last, which takes ';'. Row 3 is not written; ReadMatrix restores it as 0, 0, 0,
	/// 1.
	/// </summary>
	public override void WriteMatrix(Dictionary<string, int> blockIds)
	{
		base.WriteMatrix(blockIds);
		this.AddParameter(this.matrix[0, 0], ',');
		this.AddParameter(this.matrix[0, 1], ',');
		this.AddParameter(this.matrix[0, 2], ',');
		this.AddParameter(this.matrix[0, 3], ',');
		this.AddParameter(this.matrix[1, 0], ',');
		this.AddParameter(this.matrix[1, 1], ',');
		this.AddParameter(this.matrix[1, 2], ',');
		this.AddParameter(this.matrix[1, 3], ',');
		this.AddParameter(this.matrix[2, 0], ',');
		this.AddParameter(this.matrix[2, 1], ',');
		this.AddParameter(this.matrix[2, 2], ',');
		this.AddParameter(this.matrix[2, 3], ';');
	}
	/// <summary>
	/// Takes items 1 to 12 of the split list in row order and skips item 0; a list with fewer than
	/// 13 items throws IndexOutOfRangeException. The new array starts at zero, so only [3,3] needs
	/// setting.
	/// </summary>
	internal override void ReadMatrix(string parameters, List<IgesEntity> entities)
	{
		string[] strArrays = IgesEntity.SplitParameters(parameters);
		this.matrix = new double[4, 4];
		this.matrix[0, 0] = Utility.DoubleParse(strArrays[1]);
		this.matrix[0, 1] = Utility.DoubleParse(strArrays[2]);
		this.matrix[0, 2] = Utility.DoubleParse(strArrays[3]);
		this.matrix[0, 3] = Utility.DoubleParse(strArrays[4]);
		this.matrix[1, 0] = Utility.DoubleParse(strArrays[5]);
		this.matrix[1, 1] = Utility.DoubleParse(strArrays[6]);
		this.matrix[1, 2] = Utility.DoubleParse(strArrays[7]);
		this.matrix[1, 3] = Utility.DoubleParse(strArrays[8]);
		this.matrix[2, 0] = Utility.DoubleParse(strArrays[9]);
		this.matrix[2, 1] = Utility.DoubleParse(strArrays[10]);
		this.matrix[2, 2] = Utility.DoubleParse(strArrays[11]);
		this.matrix[2, 3] = Utility.DoubleParse(strArrays[12]);
		this.matrix[3, 3] = 1;
	}
	/// <summary>
	/// Copies element by element, so the result never holds this.matrix itself.
	/// </summary>
	internal devDept.Geometry.Transformation ToTransformation()
	{
		devDept.Geometry.Transformation transformation = new devDept.Geometry.Transformation();
		for (int i = 0; i < 4; i++)
		{
			for (int j = 0; j < 4; j++)
			{
				transformation.Matrix[i, j] = this.matrix[i, j];
			}
		}
		return transformation;
	}
	/// <summary>
	/// Returns a copy with the 3x3 part divided by the X scale factor, which is also given back in
	/// scale; translation is left as is. For a uniform scale of 2, scale is 2 and a diagonal of 2
	/// becomes 1. A factor within 0.000001 of 1 leaves the values untouched. The same X factor is
	/// used for all three rows.
	/// </summary>
	public Placement UnscaledCopy(out double scale)
	{
		devDept.Geometry.Transformation transformation = new devDept.Geometry.Transformation(this.matrix);
		devDept.Geometry.Transformation transformation1 = (devDept.Geometry.Transformation)transformation.Clone();
		scale = transformation.ScaleFactorX;
		if (Utility.Compare(0.000001, scale, 1) != 0)
		{
			transformation1[0, 0] = transformation1[0, 0] / scale;
			transformation1[0, 1] = transformation1[0, 1] / scale;
			transformation1[0, 2] = transformation1[0, 2] / scale;
			transformation1[1, 0] = transformation1[1, 0] / scale;
			transformation1[1, 1] = transformation1[1, 1] / scale;
			transformation1[1, 2] = transformation1[1, 2] / scale;
			transformation1[2, 0] = transformation1[2, 0] / scale;
			transformation1[2, 1] = transformation1[2, 1] / scale;
			transformation1[2, 2] = transformation1[2, 2] / scale;
		}
		return new Placement(transformation1);
	}
}

internal sealed class RgbNirField : ReadOperation
{
	public RgbNirField()
	{
	}

	/// <summary>
	/// Reads exactly eight bytes as four 16-bit values at offsets 0, 2, 4 and 6, in the byte order
	/// BitConverter uses on this machine. A stream that ends before eight bytes throws
	/// EndOfStreamException.
	/// </summary>
	public override void Visit(BinaryBuffer data)
	{
		// A new buffer is made on each call, and all four slots come from the same eight bytes
		// read at the stream's current position.
		byte[] buffer = new byte[8];
		if (ReadFully(this.stream, buffer, 8) != 8)
		{
			throw new EndOfStreamException();
		}
		else
		{
			data.axj[0] = BitConverter.ToUInt16(buffer, 0);
			data.axj[1] = BitConverter.ToUInt16(buffer, 2);
			data.axj[2] = BitConverter.ToUInt16(buffer, 4);
			data.axj[3] = BitConverter.ToUInt16(buffer, 6);
			return;
		}
	}
}
