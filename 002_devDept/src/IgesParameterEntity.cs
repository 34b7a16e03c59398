/*
 * Holds a list of values that is written as one parameter record and read back as strings, and can
 * turn that list into a Layer named by its second value.
 */
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using System;
using System.Collections.Generic;
using System.Drawing;

internal class IgesParameterEntity : IgesEntity
{
	public IgesParameterEntity(object[] values) : base(StringLookup.fiz(1484020406), colorMethodType.byEntity, 0, Color.Black)
	{
		this.Values = values;
		this.eru = 406;
		this.erv = StringLookup.fiz(1484092542);
	}

	internal IgesParameterEntity(int first, int second, int third, int fourth, bool firstFlag, bool secondFlag, int fifth) : base(first, second, third, fourth, firstFlag, secondFlag, fifth)
	{
	}

	public override void WriteFields(Dictionary<string, int> map)
	{
		base.WriteFields(map);
		// The count is written first, then every value but the last followed by ',' and the last
		// one followed by ';'. The last-index read needs at least one value, and a value that is
		// neither string nor double must be a boxed int or the cast throws.
		this.AddParameter(this.Values.Length, ',');
		for (int i = 0; i < this.Values.Length - 1; i++)
		{
			if (this.Values[i] is string)
			{
				this.AddParameter((string)this.Values[i], ',');
			}
			else if (this.Values[i] is double)
			{
				this.AddParameter((double)this.Values[i], ',');
			}
			else
			{
				this.AddParameter((int)this.Values[i], ',');
			}
		}
		int last = this.Values.Length - 1;
		if (this.Values[last] is string)
		{
			this.AddParameter((string)this.Values[last], ';');
			return;
		}
		if (this.Values[last] is double)
		{
			this.AddParameter((double)this.Values[last], ';');
			return;
		}
		this.AddParameter((int)this.Values[last], ';');
	}

	internal override void ParseFields(string line, List<IgesEntity> entities)
	{
		string[] array = line.TrimEnd(new char[]
		{
			';'
		}).Split(new char[]
		{
			','
		});
		int count = ReadIGES.ParseIntegerField(array[1]);
		this.Values = new string[count];
		for (int i = 0; i < count; i++)
		{
			// Each value is the text after the first 'H', so '5HLAYER' gives 'LAYER'; a token
			// without 'H' gets IndexOf -1 and is kept whole.
			int index = array[2 + i].IndexOf('H');
			this.Values[i] = array[2 + i].Substring(index + 1);
		}
	}

	internal Layer BuildLayer(List<IgesEntity> entities, double scale)
	{
		Layer result;
		if (this.Values == null)
		{
			result = null;
		}
		else if (this.erp < 0 && entities[-this.erp / 2] is ColorDefinition)
		{
			ColorDefinition colorDefinition = (ColorDefinition)entities[-this.erp / 2];
			result = new Layer((string)this.Values[1], colorDefinition.chg(), true);
		}
		else
		{
			result = new Layer((string)this.Values[1]);
		}
		return result;
	}

	protected object[] Values;
}
