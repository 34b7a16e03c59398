/*
 * Reads and writes an IGES face (entity type 510), which joins one underlying surface to its
 * boundary loops. On export, AssignIds builds the IGES entity matching the face's surface class
 * and one loop entity per face loop, keeping their pointers in surfaceId and LoopIndices.
 * WriteText then writes the surface pointer, the loop count, a fixed 1 and the loop pointers, so
 * AssignIds must come first. On import, ReadText fills the same fields, and BuildSurface resolves
 * surfaceId to one of the known surface entity classes and converts it into an AnalyticSurf tagged
 * with this entity's ern.
 */
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Geometry;
using System;
using System.Collections.Generic;
using System.Drawing;

internal sealed class IgesFaceSurface : IgesEntity
{
	// Fields
	private Solid3D.Face face;
	/// <summary>
	/// Pointers to the loop entities, one per face loop, in the face's loop order.
	/// </summary>
	public int[] LoopIndices;
	private int owner;
	private int surfaceId;

	// Methods
	public IgesFaceSurface(Solid3D.Face face, int owner) : base(StringLookup.fiz(1484092852), colorMethodType.byEntity, 0, Color.Black)
	{
		this.face = face;
		this.owner = owner;
		this.eru = 510;
		this.erv = StringLookup.fiz(1484005841);
	}
	internal IgesFaceSurface(int a, int b) : base(a, 0, 0, 0, true, false, b) {}
	/// <summary>
	/// The type tests run in order, and anything unmatched goes to the last branch, which casts to
	/// NurbsSurf. The face's surface must therefore be one of the listed classes or a NurbsSurf.
	/// </summary>
	public override void AssignIds(ref int identStart)
	{
		AnalyticSurf surface = this.face.Surface;
		IgesEntity body = null;
		if (surface is SphericalSurf)
		{
			body = new SphereDefinition((SphericalSurf) surface);
		}
		else if (surface is ToroidalSurf)
		{
			body = new TorusDefinition((ToroidalSurf) surface);
		}
		else if (surface is ConicalSurf)
		{
			body = new ConeDefinition((ConicalSurf) surface);
		}
		else if (surface is CylindricalSurf)
		{
			body = new CylinderDefinition((CylindricalSurf) surface);
		}
		else if (surface is TabulatedSurf)
		{
			body = new EntityFactory((TabulatedSurf) surface);
		}
		else if (surface is RevolvedSurf)
		{
			body = new RevolutionSurfaceEntity((RevolvedSurf) surface);
		}
		else if (surface is PlanarSurf)
		{
			body = new PlanarSurfaceEntity((PlanarSurf) surface);
		}
		else
		{
			body = new RationalBSplineSurface((NurbsSurf) surface);
		}
		body.AssignIds(ref identStart);
		// The surface pointer is taken after the body's AssignIds and before its sequence number
		// is assigned, the same pattern the loops follow below.
		this.surfaceId = identStart;
		body.AssignSequenceNumber(ref identStart);
		body.esg(StringLookup.fiz(1484013241));
		base.ery.Add(body);
		int length = this.face.Loops.Length;
		this.LoopIndices = new int[length];
		for (int i = 0; i < length; i++)
		{
			Solid3D.Loop loop = this.face.Loops[i];
			LoopEntity loopEntity = new LoopEntity(this.owner, loop);
			// Negating both operands leaves the XOR unchanged, so this is true when face and loop
			// sense differ. For example, face true and loop false flips every edge's sense and
			// reverses the edge order, so the loop runs the other way.
			if (!this.face.Sense ^ !loop.Sense)
			{
				for (int j = 0; j < loopEntity.edges.Length; j++)
				{
					loopEntity.edges[j].Sense = !loopEntity.edges[j].Sense;
				}
				Array.Reverse(loopEntity.edges);
			}
			// Loop entities get no AssignIds call here; each pointer is the current identStart
			// just before that loop's sequence number is assigned.
			this.LoopIndices[i] = identStart;
			loopEntity.AssignSequenceNumber(ref identStart);
			loopEntity.esg(StringLookup.fiz(1484013241));
			base.ery.Add(loopEntity);
		}
	}
	public override void WriteText(Dictionary<string, int> blockIds)
	{
		base.WriteText(blockIds);
		base.AddParameter(this.surfaceId, ',');
		int length = this.face.Loops.Length;
		base.AddParameter(length, ',');
		// Third parameter, which IGES 510 uses as the outer-loop flag; every face is written with
		// it set to 1.
		base.AddParameter(1, ',');
		for (int i = 0; i < (length - 1); i++)
		{
			base.AddParameter(this.LoopIndices[i], ',');
		}
		// The last loop pointer ends with ';' to close the record.
		base.AddParameter(this.LoopIndices[length - 1], ';');
	}

	internal override void ReadText(string text, List<IgesEntity> entities)
	{
		string[] parameters = IgesEntity.SplitParameters(text);
		this.surfaceId = ReadIGES.ParseIntegerField(parameters[1]);
		base.ResolvePointer(this.surfaceId, entities);
		int count = ReadIGES.ParseIntegerField(parameters[2]);
		// The loop count is clamped to the fields after the first four, so a short record cannot
		// index past the array.
		count = Math.Max(0, Math.Min(count, parameters.Length - 4));
		this.LoopIndices = new int[count];
		// The outer-loop flag is parsed but not kept.
		ReadIGES.ParseIntegerField(parameters[3]);
		for (int i = 0; i < count; i++)
		{
			this.LoopIndices[i] = ReadIGES.ParseIntegerField(parameters[4 + i]);
		}
	}
	internal AnalyticSurf BuildSurface(List<IgesEntity> entities, Dictionary<string, Block> blocks, ICurve[] curves, bool flag)
	{
		AnalyticSurf trimSurf = null;
		// The surface pointer is a two-line directory sequence number, so halving it gives the
		// list index. Negative or out-of-range pointers return null.
		int index = this.surfaceId / 2;
		if (this.surfaceId < 0 || index >= entities.Count)
		{
			return null;
		}
		if (entities[index] is RationalBSplineSurface)
		{
			// NURBS, revolved, ruled and tabulated surfaces are built on their own. Planar and
			// analytic definitions further down also receive the face's curves.
			trimSurf = ((Surface)(((RationalBSplineSurface)entities[index]).BuildEntity(entities, blocks, flag))).ToAnalyticSurf();
		}
		else if (entities[index] is RevolutionSurfaceEntity)
		{
			trimSurf = (entities[index] as RevolutionSurfaceEntity).CreateRevolvedSurface(entities, blocks, flag);
		}
		else if (entities[index] is RuledSurfaceEntity)
		{
			trimSurf = ((Surface)((RuledSurfaceEntity)entities[index]).BuildSurface(entities, blocks, flag)).ToAnalyticSurf();
		}
		else if (entities[index] is EntityFactory)
		{
			trimSurf = (entities[index] as EntityFactory).fci(entities, blocks, flag);
		}
		else if (entities[index] is PlanarSurfaceEntity)
		{
			trimSurf = (entities[index] as PlanarSurfaceEntity).ToPlanarSurface(entities, curves);
		}
		else if (entities[index] is CylinderDefinition)
		{
			trimSurf = (entities[index] as CylinderDefinition).ecl(entities, curves);
		}
		else if (entities[index] is ConeDefinition)
		{
			trimSurf = (entities[index] as ConeDefinition).ezq(entities, curves);
		}
		else if (entities[index] is TorusDefinition)
		{
			trimSurf = (entities[index] as TorusDefinition).aqd(entities, curves);
		}
		else if (entities[index] is SphereDefinition)
		{
			trimSurf = (entities[index] as SphereDefinition).aoe(entities, curves);
		}
		else if (entities[index] is OffsetSurface)
		{
			trimSurf = (entities[index] as OffsetSurface).ckq(entities, curves);
		}
		// If the entity at the pointer is none of the listed classes, trimSurf stays null and is
		// returned as such.
		if (trimSurf != null)
		{
			trimSurf.Index = this.ern;
		}
		return trimSurf;
	}
}
