/*
 * Reads and writes an IGES composite curve (entity type 102), an ordered list of pointers to
 * member curves. On export, AssignIds creates child IGES entities for each curve and records one
 * pointer per curve in CurveIndices. WriteText then emits the curve count followed by those
 * pointers, so AssignIds must run first. On import, ReadText fills CurveIndices from the parameter
 * text, and BuildEntity turns each valid pointer into a curve before sorting and orienting the
 * result.
 */
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using System;
using System.Collections.Generic;
using System.Drawing;

internal sealed class IgesCompositeCurve : IgesEntity
{
	// Fields
	protected int[] CurveIndices;
	/// <summary>
	/// Source curves used only on the export path; null for entities created by the reader
	/// constructor.
	/// </summary>
	private List<ICurve> curves;

	// Methods
	public IgesCompositeCurve(List<ICurve> curves, colorMethodType colorMethod, int colorNumber, Color color, bool visible) : base(StringLookup.fiz(1484092852), colorMethod, colorNumber, color)
	{
		this.curves = curves;
		this.eru = 102;
		this.erv = StringLookup.fiz(1484020615);
	}
	internal IgesCompositeCurve(int a, int b, int c, int d, bool e, bool g, int i) : base(a, b, c, d, e, g, i) {}
	public int[] GetCurveIndices()
	{
		return this.CurveIndices;
	}

	internal override void ReadText(string text, List<IgesEntity> entities)
	{
		string[] array = text.TrimEnd(new char[] { ';' }).Split(new char[] { ',' });
		// Parameter 1 holds the pointer count, clamped to the fields that follow it. For example,
		// "102,5,1,3;" splits into four fields, so the count becomes min(5, 2) = 2.
		int count = ReadIGES.ParseIntegerField(array[1]);
		count = Math.Max(0, Math.Min(count, array.Length - 2));
		this.CurveIndices = new int[count];
		for (int i = 0; i < count; i++)
		{
			this.CurveIndices[i] = ReadIGES.ParseIntegerField(array[2 + i]);
			// Each pointer is passed to ResolvePointer as soon as it is read.
			base.ResolvePointer(this.CurveIndices[i], entities);
		}
	}
	public override void WriteText(Dictionary<string, int> blockIds)
	{
		base.WriteText(blockIds);
		base.AddParameter(this.curves.Count, ',');
		// All but the last pointer end with ',' and the last ends with ';', which closes the
		// parameter record.
		for (int i = 0; i < this.CurveIndices.Length - 1; i++)
		{
			base.AddParameter(this.CurveIndices[i], ',');
		}
		base.AddParameter(this.CurveIndices[this.CurveIndices.Length - 1], ';');
	}

	public override void AssignIds(ref int identStart)
	{
		base.AssignIds(ref identStart);
		this.CurveIndices = new int[this.curves.Count];
		for (int i = 0; i < this.curves.Count; i++)
		{
			// One curve entity can yield several IGES children. CurveIndices[i] is overwritten for
			// each child, so it ends as the identStart taken after the last child's AssignIds and
			// before its sequence number.
			foreach (IgesEntity child in ((Entity)this.curves[i]).__na8980738c67fc0ecfd0969ad())
			{
				child.AssignIds(ref identStart);
				this.CurveIndices[i] = identStart;
				child.AssignSequenceNumber(ref identStart);
				child.esg(StringLookup.fiz(1484013241));
				base.ery.Add(child);
			}
		}
	}
	internal override Entity BuildEntity(List<IgesEntity> entities, Dictionary<string, Block> blocks, bool flag)
	{
		CompositeCurve compositeCurve = new CompositeCurve();
		int[] array = this.CurveIndices;
		for (int i = 0; i < array.Length; i++)
		{
			int num = array[i];
			// Pointers are directory sequence numbers and each directory entry spans two lines, so
			// halving gives the list index (pointer 7 gives entities[3]). Negative or out-of-range
			// pointers are skipped.
			if (num < 0 || num / 2 >= entities.Count)
			{
				continue;
			}
			Entity curve = entities[num / 2].BuildEntity(entities, blocks, flag);
			// Member entities that build to null are dropped, so the composite can hold fewer
			// curves than CurveIndices.
			if (curve != null)
			{
				compositeCurve.CurveList.Add((ICurve)curve);
			}
		}
		compositeCurve.SortAndOrient();
		return compositeCurve;
	}
}
