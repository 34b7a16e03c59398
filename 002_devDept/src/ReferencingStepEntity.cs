/*
 * A step entity whose value lists references to other entities by id, resolved over repeated
 * ResolveValue calls. The first call parses ids from the text between two delimiters and moves to
 * ResolveEntities. The next call looks each id up in stepListHTable and marks the entity solved
 * once the list is non-empty. The list constructor instead copies ready entities and parses
 * nothing.
 */
using System.Collections.Generic;

sealed class ReferencingStepEntity : StepTranslator.StepEntity
{
    List<int> indices;
    internal List<StepTranslator.StepEntity> referencedEntities;

    public ReferencingStepEntity(int StepId, string Keyword, string ValueStr, System.Collections.Hashtable stepListHTable )
        : base(StepId, Keyword, ValueStr, stepListHTable)
    {
        indices = null;
        ResolveValue();
    }

    public ReferencingStepEntity(List<StepTranslator.StepEntity> entityCollection)
        : base()
    {
        referencedEntities = new List<StepTranslator.StepEntity>();
        foreach (StepTranslator.StepEntity item in entityCollection)
        {
            referencedEntities.Add(item);
        }
    }

    /// <summary>
    /// Hands back the list itself, not a copy; for an entity built from text it stays null until
    /// resolution has run.
    /// </summary>
    internal void GetEntities(ref List<StepTranslator.StepEntity> ReturnValue)
    {
        ReturnValue = referencedEntities;
    }

    internal override void ResolveValue()
    {
        solved = false;
        int i, idx, step_id_number, k; switch (State)
        {
            case ParseState.ReadIndices:
                string tmpValue = this.valueStr;

                int index_open = tmpValue.IndexOf(StringLookup.Get(1484106139));
                int index_close = tmpValue.IndexOf(StringLookup.Get(1484106115));
                this.indices = new List<int>();

                string values2 = tmpValue.Substring(index_open + 1, index_close - index_open - 1);
                string valOut = string.Empty;

                idx = -1;
                while (values2.Length > 0)
                {
                    StepTextParser.SplitNext(ref values2, ref valOut);
                    
                    valOut = valOut.Trim();
                    // Each trimmed item loses its first character before parsing, so "x12" gives
                    // 12; anything unparsable becomes -1.
                    valOut = valOut.Remove(0, 1);

                    if (System.Int32.TryParse(valOut, out idx))
                    {
                        step_id_number = idx;
                    }
                    else
                    {
                        step_id_number = -1;
                    }

                    indices.Add(step_id_number);
                }

                // solved stays false, so the caller runs this again to look the ids up.
                solved = false;
                State = ParseState.ResolveEntities;
                return;


            case ParseState.ResolveEntities:

                referencedEntities = new List<StepTranslator.StepEntity>();

                for (i = 0; i < indices.Count; i++)
                {
                    k = indices[i];

                    StepTranslator.StepEntity entityOut = this.FindEntity(k, this.stepListHTable);

                    referencedEntities.Add(entityOut);
                } 

                // An empty id list leaves the state at ResolveEntities and solved false.
                if (referencedEntities.Count > 0)
                {
                    this.solved = true;
                    this.State = ParseState.Resolved;
                    return;
                }

                break;

            case ParseState.Resolved:

                this.solved = true;
                break;
        }
    }
}
