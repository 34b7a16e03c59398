/*
 * Represents a STEP entity whose value is a parenthesized list of references to other entities,
 * resolved in stages by repeated calls to ResolveValue. The first call, made by the constructor,
 * parses the referenced ids. A later call looks the ids up in the shared entity table and moves to
 * Resolved once at least one is found.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using StepTranslator;

sealed class EntityReference : StepEntity
{
    List<int> referenceIds;

    internal List<StepEntity> Entities;

    // Constructors
    public EntityReference(int id, string kind, string paramValue, Hashtable hTable) : base(id, kind, paramValue, hTable)
    {
        this.referenceIds = null;
        ResolveValue();
    }

    /// <summary>
    /// Hands back the list itself, which stays null until the ListParsed stage has run.
    /// </summary>
    internal void GetEntities(ref List<StepEntity> uvList)
    {
        uvList = this.Entities;
    }

    internal override void ResolveValue()
    {
        this.solved = false;

        switch (this.State)
        {
            case ParseState.Unresolved:
                string valueStrTmp = base.valueStr;
                int indexOf = valueStrTmp.IndexOf("(");
                int lastIndexOf = valueStrTmp.IndexOf(")");
                this.referenceIds = new List<int>();
                string sourceString = valueStrTmp.Substring(indexOf + 1, lastIndexOf - indexOf - 1);
                string str = "";
                int itemId = -1;
                while (sourceString.Length > 0)
                {
                    StepTextParser.NextToken(ref sourceString, ref str);
                    str = str.Trim();
                    // Each token is trimmed and its first character dropped, so a token of #12
                    // yields id 12. A token that does not parse is kept as -1, so list positions
                    // are preserved.
                    str = str.Remove(0, 1);
                    if (int.TryParse(str, out itemId))
                    {
                        this.referenceIds.Add(itemId);
                    }
                    else
                    {
                        this.referenceIds.Add(-1);
                    }
                }
                this.solved = false;
                this.State = ParseState.ListParsed; // First list to be resolved
                break;
            case ParseState.ListParsed:
                this.Entities = new List<StepEntity>();
                for (int i = 0; i < this.referenceIds.Count; i++)
                {
                    itemId = this.referenceIds[i];
                    StepEntity item = FindEntity(itemId, base.stepListHTable);
                    if (item != null) this.Entities.Add(item);
                }
                // When no referenced entity is found, the state stays ListParsed and the lookup is
                // retried on the next call.
                this.solved = (this.Entities.Count > 0);
                if (this.solved)
                {
                    this.State = ParseState.Resolved; // other lists
                }
                break;
            case ParseState.Resolved:
                this.solved = true;
                break;
        } 
    }
}
