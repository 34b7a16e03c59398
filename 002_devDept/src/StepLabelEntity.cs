/*
 * Parses a STEP entity whose value yields an id number and a text. It resolves over repeated
 * ResolveValue calls: from Empty it parses the fields and moves to Identified, and from Identified
 * it becomes Solved once a text is present.
 */
using System;
using System.Collections;

internal sealed class StepLabelEntity : StepTranslator.StepEntity
{
	// Fields
	private int id;
	private string text;

	// Methods
	internal StepLabelEntity(int id, string name, string value, Hashtable entities) : base(id, name, value, entities)
	{
		this.id = -1;
		this.text = null;
		this.ResolveValue();
	}
	internal override void ResolveValue()
	{
		this.solved = false;
		switch (this.State)
		{
			case ParseState.Empty:
			{
				string input = this.valueStr;
				string field = string.Empty;
				int num = -1;
				// Three fields are read in order and each is trimmed with its first character
				// dropped. The first field is discarded, the second gives id and the third gives
				// text.
				StepTextParser.cvk(ref input, ref field);
				field = field.Trim();
				field = field.Remove(0, 1);
				StepTextParser.cvk(ref input, ref field);
				field = field.Trim();
				field = field.Remove(0, 1);
				// The return value is ignored; int.TryParse sets num to 0 on failure, so an
				// unreadable id becomes 0, not the -1 set in the constructor.
				int.TryParse(field, out num);
				this.id = num;
				StepTextParser.cvk(ref input, ref field);
				field = field.Trim();
				field = field.Remove(0, 1);
				this.text = field;
				this.solved = false;
				this.State = ParseState.Identified;
				break;
			}
			case ParseState.Identified:
			{
				if (this.text != null)
				{
					this.solved = true;
					this.State = ParseState.Solved;
				}
				break;
			}
			case ParseState.Solved:
			{
				this.solved = true;
				break;
			}
		}
	}
}
