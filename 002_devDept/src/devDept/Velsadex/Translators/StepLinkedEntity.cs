/*
 * Resolves a STEP entity's single reference through a small state machine in which each
 * ResolveValue call advances at most one step. In idRetrieval it parses the referenced id from
 * valueStr. In linkSet it looks that id up in stepListHTable and keeps it in one of three
 * reference fields, chosen by exact type. The solve state marks the entity solved, so ResolveValue
 * must be called repeatedly to get there.
 */
using System;
using System.Collections.Generic;
using StepTranslator;
namespace devDept.Velsadex.Translators
{
    using devDept.Velsadex.Entities;
    internal sealed class StepLinkedEntity : StepTranslator.StepEntity
    {
        int linkId;
        internal PointEntity firstRef;
        internal StepEdgeEntity secondRef;
        internal StepLinkEntity thirdRef;
        internal StepLinkedEntity(int id, string name, string value, System.Collections.Hashtable table) : base(id, name, value, table)
        {
            // linkId stays -1 and every reference stays null until the parsing steps fill them.
            linkId = -1;
            firstRef = null;
            secondRef = null;
            thirdRef = null;
            // Runs one step, starting from whatever State the base constructor left.
            ResolveValue();
        }
        internal override void ResolveValue()
        {
            // Cleared on every call; only the solve step sets it to true.
            solved = false;
            string token;
            StepTranslator.StepEntity entity;
            string text;
            ParseState state = State;
            switch (state)
            {
                // Any state other than the three handled here does nothing.
                default:
                    {
                        return;
                    }

                case ParseState.idRetrieval:
                    {
                        text = valueStr;
                        token = string.Empty;
                        int firstId = -1;
                        int secondId = -1;
                        // The string argument read first is overwritten by cvk, so only the
                        // following token is parsed as the id.
                        StepTextParser.ReadStringArgument(ref text, ref token);
                        StepTextParser.cvk(ref text, ref token);
                        token = token.Trim();
                        // Trimming and then dropping the leading character turns a token such as "
                        // #12" into "12", which parses to 12.
                        token = token.Remove(0, 1);
                        int.TryParse(token, out firstId);
                        linkId = firstId;
                        // A failed TryParse also yields 0, so in that case the next token is tried
                        // as the id instead.
                        if (linkId == 0)
                        {
                            StepTextParser.cvk(ref text, ref token);
                            // The token is trimmed and its leading character dropped before
                            // parsing.
                            token = token.Trim();
                            token = token.Remove(0, 1);
                            int.TryParse(token, out secondId);
                            linkId = secondId;
                        }

                        solved = false;
                        // The id is only stored at this point; the lookup happens on the next
                        // call.
                        State = ParseState.linkSet;
                        return;
                    }

                case ParseState.linkSet:
                    {
                        // FindEntity is called again inside each branch, and each branch keeps the
                        // result in its own field.
                        entity = this.FindEntity(linkId, this.stepListHTable);
                        if (entity.GetType() == typeof(PointEntity))
                        {
                            firstRef = this.FindEntity(linkId, this.stepListHTable) as PointEntity;
                            secondRef = null;
                            State = ParseState.solve;
                            return;
                        }

                        if (entity.GetType() == typeof(StepLinkEntity))
                        {
                            thirdRef = this.FindEntity(linkId, this.stepListHTable) as StepLinkEntity;
                            firstRef = null;
                            secondRef = null;
                            State = ParseState.solve;
                            return;
                        }

                        if (entity.GetType() == typeof(StepEdgeEntity))
                        {
                            secondRef = this.FindEntity(linkId, this.stepListHTable) as StepEdgeEntity;
                            firstRef = null;
                            State = ParseState.solve;
                            return;
                        }

                        // An unmatched type keeps State at linkSet, so every later call repeats
                        // the lookup.
                        break;
                    }

                case ParseState.solve:
                    {
                        // Only this state reports the entity as solved.
                        solved = true;
                        break;
                    }
            }
        }
    }
}
