/*
 * Holds a STEP entity with one reference to a product definition and resolves it in stages. The
 * constructor runs the first stage, which parses the referenced id from the value text; later
 * ResolveValue calls look the id up in the shared entity table and mark the entity resolved once a
 * ProductDefinitionEntity is found.
 */
using System;
using devDept.Velsadex.Translators;

internal sealed class StepLinkEntity : StepTranslator.StepEntity
{
    #region Fields
    
    /// <summary>
    /// Stays null until a lookup in the Parsed stage finds an entity of the expected type.
    /// </summary>
    internal StepTranslator.ProductDefinitionEntity targetEntity = null;
    
    /// <summary>
    /// -1 until parsed; an id text that does not parse gives 0, since Int32.TryParse writes 0 on
    /// failure.
    /// </summary>
    int referenceId;
    #endregion

    #region Constructor

    internal StepLinkEntity(int a, string b, string c, System.Collections.Hashtable d)
        : base(a, b, c, d)
    {
        // Attributes:
        this.referenceId = -1;

        // Entities:
        this.targetEntity = null;

        this.ResolveValue();
    }

    #endregion

    #region Methods

    internal override void ResolveValue()
    {
        // Works like StepVoidShell: each call moves one stage forward, and a target that is
        // missing or of another type keeps the entity in Parsed so it can be resolved later.
        this.solved = false;
        switch (this.State)
        {
            case ParseState.Unparsed:
                string text = this.valueStr;
                String parameter = String.Empty;
                Int32 answer = -1;

                // Two cvk calls each fetch a parameter, and each is trimmed with its first
                // character dropped, e.g. a STEP reference "#42" becomes "42".
                StepTextParser.cvk(ref text, ref parameter);
                parameter = parameter.Trim();
                parameter = parameter.Remove(0, 1);

                StepTextParser.cvk(ref text, ref parameter);

                parameter = parameter.Trim();
                parameter = parameter.Remove(0, 1);
                Int32.TryParse(parameter, out answer);
                this.referenceId = answer;

                this.solved = false;

                this.State = ParseState.Parsed;
                break;
            case ParseState.Parsed:

                // A missing target or one of another type leaves the state Parsed and solved
                // false, so the next call tries the lookup again.
                this.targetEntity =
                this.FindEntity(this.referenceId, this.stepListHTable) as StepTranslator.ProductDefinitionEntity;

                if (this.targetEntity != null)
                {
                    this.solved = true;
                    this.State = ParseState.Resolved;
                }
                break;
            case ParseState.Resolved:
                this.solved = true;
                break;
        }
    }
    #endregion
}
