/*
 * Reads a record that holds a label and two entity references, then links the references to
 * PointEntity objects through three stages. The constructor runs the first stage, and each later
 * ResolveValue call advances at most one stage. solved is true only once both endpoints have been
 * found.
 */
using devDept.Velsadex;
using devDept.Geometry;
using StepTranslator;
using System;
using System.Collections;
using System.Collections.Generic;

internal sealed class StepEdgeEntity : StepEntity
{
	internal StepEdgeEntity(int id, string name, string value, Hashtable table) : base(id, name, value, table)
	{
		this.startId = -1;
		this.endId = -1;
		this.startEntity = null;
		this.endEntity = null;
		this.SetLabel(string.Empty);
		this.ResolveValue();
	}

	public string GetLabel()
	{
		return this.label;
	}

	public void SetLabel(string value)
	{
		this.label = value;
	}

	internal override void ResolveValue()
	{
		this.solved = false;
		switch (this.State)
		{
		case ParseState.Initial:
		{
			string remaining = this.valueStr;
			string text = string.Empty;
			int num = -1;
			// The first string argument is read and dropped; the second one becomes the label.
			StepTextParser.ReadStringArgument(ref remaining, ref text);
			string name = string.Empty;
			StepTextParser.ReadStringArgument(ref remaining, ref name);
			this.SetLabel(name);
			StepTextParser.cvk(ref remaining, ref text);
			text = text.Trim();
			// Remove(0, 1) drops the leading '#' of a reference, so ' #12' becomes 12. If parsing
			// fails, TryParse sets num to 0, not -1.
			text = text.Remove(0, 1);
			int.TryParse(text, out num);
			this.startId = num;
			StepTextParser.cvk(ref remaining, ref text);
			text = text.Trim();
			text = text.Remove(0, 1);
			int.TryParse(text, out num);
			this.endId = num;
			this.solved = false;
			this.State = ParseState.Parsed;
			break;
		}
		case ParseState.Parsed:
		{
			this.startEntity = (this.FindEntity(this.startId, this.stepListHTable) as PointEntity);
			this.endEntity = (this.FindEntity(this.endId, this.stepListHTable) as PointEntity);
			// If either lookup fails, the state stays Parsed so that a later call can retry.
			if (this.startEntity != null && this.endEntity != null)
			{
				this.solved = true;
				this.State = ParseState.Resolved;
				return;
			}
			break;
		}
		case ParseState.Resolved:
			this.solved = true;
			break;
		}
	}

	private int startId;

	private int endId;

	internal PointEntity startEntity;

	internal PointEntity endEntity;

	private string label;
}
