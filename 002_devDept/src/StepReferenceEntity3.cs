/*
 * Resolves a reference to another STEP entity in stages, advancing at most one stage per
 * ResolveValue call. The first stage parses the target id from the value text, the next looks that
 * id up, and after that the entity counts as solved.
 */
using System;
using System.Collections;

sealed class StepReferenceEntity3 : StepTranslator.StepEntity
{
    private int referenceId;
    internal ResolvedStepEntity ReferencedEntity;

    #region Constructors
    internal StepReferenceEntity3(int id, string entityName, string value, Hashtable entities)
        : base(id, entityName, value, entities)
    {
        referenceId = -1;
        ReferencedEntity = null;
        ResolveValue();
    }
    #endregion

    #region Methods
    internal override void ResolveValue()
    {
        solved = false;
        switch (State)
        {
            case ParseState.Unparsed:
                string remaining = valueStr;
                string token = string.Empty;
                int id = -1;
                // Each token is trimmed and loses its first character, and only the second token's
                // remainder is parsed, so a token such as #42 yields 42; if parsing fails,
                // TryParse sets the id to 0.
                StepTextParser.ReadToken(ref remaining, ref token);
                token = token.Trim();
                token = token.Remove(0, 1);
                StepTextParser.ReadToken(ref remaining, ref token);
                token = token.Trim();
                token = token.Remove(0, 1);
                int.TryParse(token, out id);
                referenceId = id;
                solved = false;
                State = ParseState.Parsed;
                return;
            case ParseState.Parsed:
                // If the lookup finds nothing of type ResolvedStepEntity, the state stays Parsed
                // so a later call can retry.
                ReferencedEntity = FindEntity(referenceId, stepListHTable) as ResolvedStepEntity;
                if (ReferencedEntity != null)
                {
                    solved = true;
                    State = ParseState.Solved;
                }
                break;
            case ParseState.Solved:
                solved = true;
                break;
            default:
                return;
        }
    }
    #endregion
}
