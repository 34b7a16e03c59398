/*
 * Parses a STEP entity whose value holds a delimited list of references followed by an owner id,
 * and resolves it in two passes through ResolveValue. The constructor runs the first pass, which
 * fills refIds, the three slots and ownerId and moves State to Parsed. A later call looks those
 * ids up in stepListHTable and sets State to Resolved once a surface model or the owner is found.
 * Once Resolved, further calls only set solved.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using StepTranslator;

internal sealed class PendingReferenceEntity : StepEntity
{
    private List<int> refIds;
    private int firstRefId;
    private int secondRefId;
    private int thirdRefId;
    internal StepEntity resolvedEntity;
    internal StepShellBasedSurfaceModel shellSurfaceModel;
    internal StepSurfaceModel surfaceEntity;
    internal List<StepShellBasedSurfaceModel> shellSurfaceModels;
    internal int ownerId;

    internal PendingReferenceEntity(int id, string name, string value, Hashtable entities) : base(id, name, value, entities)
    {
        // -1 marks an unset slot or owner; the three slots are filled only when the list holds
        // exactly one or three references.
        firstRefId = -1;
        secondRefId = -1;
        thirdRefId = -1;
        resolvedEntity = null;
        shellSurfaceModel = null;
        ownerId = -1;
        shellSurfaceModels = new List<StepShellBasedSurfaceModel>();
        ResolveValue();
    }

    internal override void ResolveValue()
    {
        solved = false;
        switch (State)
        {
            case ParseState.Unparsed:
                string text = valueStr;
                int open = text.IndexOf(StringLookup.fiz(1484106139));
                int close = text.IndexOf(StringLookup.fiz(1484106115));
                refIds = new List<int>();
                // The list is the text strictly between the first occurrence of each delimiter.
                string list = text.Substring(open + 1, close - open - 1);
                string token = string.Empty;
                int id = -1;
                while (list.Length > 0)
                {
                    StepTextParser.cvk(ref list, ref token);
                    token = token.Trim();
                    // Each trimmed token loses its first character before parsing, so " x12"
                    // becomes "12"; a token that fails to parse adds 0, the value TryParse assigns
                    // on failure.
                    token = token.Remove(0, 1);
                    int.TryParse(token, out id);
                    refIds.Add(id);
                }
                // Lists of two, or more than three, references leave all three slots at -1.
                switch (refIds.Count)
                {
                    case 1:
                        firstRefId = refIds[0];
                        break;
                    case 3:
                        firstRefId = refIds[0];
                        secondRefId = refIds[1];
                        thirdRefId = refIds[2];
                        break;
                }
                // The owner id is whatever follows the separator after the closing delimiter,
                // trimmed; if it fails to parse, ownerId becomes 0.
                text = text.Remove(0, close + 1);
                int separator = text.IndexOf(StringLookup.fiz(1484065352));
                text = text.Remove(0, separator + 1);
                text = text.Trim();
                int.TryParse(text, out ownerId);
                solved = false;
                State = ParseState.Parsed;
                return;

            case ParseState.Parsed:
                if (refIds.Count > 0)
                {
                    // surfaceEntity comes from the first reference, falling back to the second
                    // when the first is not a StepSurfaceModel.
                    surfaceEntity = (object)FindEntity(refIds[0], stepListHTable) as StepSurfaceModel;
                    if (surfaceEntity == null && refIds.Count > 1)
                    {
                        surfaceEntity = (object)FindEntity(refIds[1], stepListHTable) as StepSurfaceModel;
                    }
                    shellSurfaceModel = (object)FindEntity(refIds[0], stepListHTable) as StepShellBasedSurfaceModel;
                }
                // This loop overwrites shellSurfaceModel, so afterwards it holds the lookup for the last
                // reference, which may be null.
                for (int i = 0; i < refIds.Count; i++)
                {
                    shellSurfaceModel = (object)FindEntity(refIds[i], stepListHTable) as StepShellBasedSurfaceModel;
                    if (shellSurfaceModel != null)
                    {
                        shellSurfaceModels.Add(shellSurfaceModel);
                    }
                }
                // Any surface match resolves the entity even when the owner lookup below finds
                // nothing.
                if (surfaceEntity != null || shellSurfaceModel != null || shellSurfaceModels.Count > 0)
                {
                    solved = true;
                    State = ParseState.Resolved;
                }
                resolvedEntity = FindEntity(ownerId, stepListHTable);
                if (refIds.Count > 0 && resolvedEntity != null)
                {
                    solved = true;
                    State = ParseState.Resolved;
                    return;
                }
                // Reaching here leaves State as Parsed and solved false, so the next call repeats
                // the lookups.
                break;

            case ParseState.Resolved:
                solved = true;
                break;
        }
    }
}
