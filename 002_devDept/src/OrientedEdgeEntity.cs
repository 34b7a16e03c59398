/*
 * Reads a STEP entity that references one other entity and carries a reversal flag, resolving the
 * reference over two ResolveValue calls. The constructor runs only the parsing pass, so a later
 * call must look up targetEntity in stepListHTable. sameSense comes from the constructor and is
 * separate from the parsed isReversed flag.
 */
using System;
using System.Collections.Generic;

internal sealed class OrientedEdgeEntity : StepTranslator.StepEntity
{
    private int referenceId;
    public bool isReversed;
    public StepTranslator.StepEntity targetEntity;
    private bool sameSense;

    public OrientedEdgeEntity(int id, string name, string value, System.Collections.Hashtable entityTable, bool sense)
        : base(id, name, value, entityTable)
    {
        this.referenceId = -1;
        this.isReversed = false;
        this.targetEntity = null;
        this.sameSense = sense;
        this.ResolveValue();
    }

    /// <summary>
    /// Unsolved parses the entity and moves to Parsed, Parsed moves to Solved only once the
    /// reference resolves, and Solved reports solved. solved stays false after any call that does
    /// not end in Solved.
    /// </summary>
    internal override void ResolveValue()
    {
        base.solved = false;
        switch (base.State)
        {
            default:
                return;

            case ParseState.Unsolved:
                {
                    string text = base.valueStr;
                    string token = string.Empty;
                    StepTextParser.cvk(ref text, ref token);
                    int id = 0;
                    token = token.Trim();
                    // Dropping the first character turns a token such as "#7" into 7. An
                    // unparseable token leaves referenceId at -1.
                    token = token.Remove(0, 1);
                    if (int.TryParse(token, out id))
                    {
                        this.referenceId = id;
                    }
                    else
                    {
                        this.referenceId = -1;
                    }
                    StepTextParser.cvk(ref text, ref token);
                    token = token.Trim();
                    // Only an exact match after trimming sets isReversed; any other token,
                    // including an empty one, clears it.
                    if (token == StringLookup.fiz(1484106403))
                    {
                        this.isReversed = true;
                    }
                    else
                    {
                        this.isReversed = false;
                    }
                    base.solved = false;
                    base.State = ParseState.Parsed;
                    return;
                }
            case ParseState.Parsed:
                {
                    this.targetEntity = base.FindEntity(this.referenceId, base.stepListHTable);
                    if (this.targetEntity != null)
                    {
                        base.solved = true;
                        base.State = ParseState.Solved;
                        return;
                    }
                    // An unresolved reference leaves the state at Parsed, so the next call repeats
                    // the lookup.
                    break;
                }
            case ParseState.Solved:
                base.solved = true;
                break;
        }
    }

    internal bool GetSameSense()
    {
        return this.sameSense;
    }

    internal void SetSameSense(bool value)
    {
        this.sameSense = value;
    }
}
