/*
 * Reads an IGES group entity (type 402, written 0x192). It acts only on form 15 (0xf): for that
 * form it reads member pointers and calls esg(true) on each member found in the entity list; any
 * other form is ignored.
 */
using devDept.Velsadex.Translators;
using System;
using System.Collections.Generic;

internal sealed class IgesGroupEntity : IgesEntity
{
	// Methods
	internal IgesGroupEntity(int a, int b, int c, int d, bool e, bool g, int i) : base(a, b, c, d, e, g, i)
	{
		this.eru = 0x192;
		this.erv = StringLookup.fiz(1484020461);
	}
	internal override void ReadText(string text, List<IgesEntity> entities)
	{
		string[] array = text.TrimEnd(new char[] { ';' }).Split(new char[] { ',' });
		int form = this.esa;
		if (form != 0xf)
		{
			return;
		}
		int count = ReadIGES.ParseIntegerField(array[1]);
		// The member count is clamped to the fields after it. Members whose halved pointer falls
		// outside the list, or whose pointer is negative, are skipped.
		count = Math.Max(0, Math.Min(count, array.Length - 2));
		int[] members = new int[count];
		for (int i = 0; i < count; i++)
		{
			members[i] = ReadIGES.ParseIntegerField(array[2 + i]);
			if (members[i] < 0 || members[i] / 2 >= entities.Count)
			{
				continue;
			}
			entities[members[i] / 2].esg(true);
		}
	}
}
