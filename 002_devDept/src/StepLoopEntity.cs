/*
 * Reads a record holding one owner reference and a list of member references, then resolves them
 * to a StepEntity owner and Curve3D members. As in StepEdgeEntity, the constructor parses the text
 * and each later ResolveValue call advances at most one stage.
 */
using devDept.Geometry;
using StepTranslator;
using System;
using System.Collections;
using System.Collections.Generic;

internal sealed class StepLoopEntity : StepEntity
{
	internal StepLoopEntity(int id, string name, string value, Hashtable table) : base(id, name, value, table)
	{
		this.ownerId = -1;
		this.memberIds = null;
		this.ResolveValue();
	}

	internal override void ResolveValue()
	{
		this.solved = false;
		switch (this.State)
		{
		case ParseState.Initial:
		{
			string text = this.valueStr;
			string token = string.Empty;
			StepTextParser.cvk(ref text, ref token);
			token = token.Trim();
			token = token.Remove(0, 1);
			int number;
			if (int.TryParse(token, out number))
			{
				this.ownerId = number;
			}
			else
			{
				this.ownerId = -1;
			}
			int start = text.IndexOf(StringLookup.fiz(1484106139));
			int end = text.IndexOf(StringLookup.fiz(1484106115));
			this.memberIds = new List<int>();
			// The member list is the text between the two delimiters found above. Each item loses
			// its first character, and an item that does not parse becomes -1.
			string items = text.Substring(start + 1, end - start - 1);
			string item = string.Empty;
			while (items.Length > 0)
			{
				StepTextParser.cvk(ref items, ref item);
				item = item.Trim();
				item = item.Remove(0, 1);
				int memberId;
				if (int.TryParse(item, out number))
				{
					memberId = number;
				}
				else
				{
					memberId = -1;
				}
				this.memberIds.Add(memberId);
			}
			this.solved = false;
			this.State = ParseState.Parsed;
			break;
		}
		case ParseState.Parsed:
		{
			this.owner = this.FindEntity(this.ownerId, this.stepListHTable);
			// members is rebuilt on every call in this stage and keeps nulls for ids that are
			// missing or not Curve3D, so its positions match memberIds.
			this.members = new List<Curve3D>();
			for (int i = 0; i < this.memberIds.Count; i++)
			{
				int memberId = this.memberIds[i];
				Curve3D item = this.FindEntity(memberId, this.stepListHTable) as Curve3D;
				this.members.Add(item);
			}
			// Resolution needs the owner and at least one member curve; otherwise the state stays
			// Parsed so that a later call can retry.
			if (this.owner != null && this.members.Exists(m => m != null))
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

	private int ownerId;

	private List<int> memberIds;

	internal StepEntity owner;

	private List<Curve3D> members;
}
