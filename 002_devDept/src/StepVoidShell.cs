/*
 * Parses a STEP record that refers to one entity list and may carry the .NOT_KNOWN. value,
 * resolving the reference in stages: the constructor parses the id and the marker, and later
 * ResolveValue calls look the id up in the shared table until a StepEntityList is found, then
 * report it resolved. AttachEntity does nothing with its argument.
 */
using System;
using devDept.Velsadex.Translators;

internal sealed class StepVoidShell : StepTranslator.StepEntity
{
    #region Fields

    internal StepEntityList targetEntity = null;

    bool notKnown;
    int referenceId;
    #endregion

    #region Constructor

    internal StepVoidShell(int a, string b, string c, System.Collections.Hashtable d)
        : base(a, b, c, d)
    {
        this.referenceId = -1;
        this.targetEntity = null;

        this.notKnown = false;
        this.ResolveValue();
    }

    #endregion

    #region Methods

    internal override void ResolveValue()
    {
        this.solved = false;
        switch (this.State)
        {
            case ParseState.Unparsed:
                string text = this.valueStr;

                // While any '(' remains, the first character is removed, so everything up to the
                // last '(' goes; e.g. "('a',#5)" becomes "'a',#5)".
                while (text.IndexOf('(') > -1)
                {
                    text = text.Remove(0, 1);
                }

                // Every ')' is then removed wherever it sits, so the example becomes "'a',#5".
                while (text.IndexOf(')') > -1)
                {
                    text = text.Remove(text.IndexOf(')'), 1);
                }

                String parameter = String.Empty;

                // The second cvk call yields the second parameter; after trimming, its first
                // character is dropped, so "#5" gives 5.
                StepTextParser.cvk(ref text, ref parameter);
                StepTextParser.cvk(ref text, ref parameter);

                parameter = parameter.Trim();
                parameter = parameter.Remove(0, 1);
                // Unlike a bare TryParse, which leaves 0 on failure, an unparsable id is set back
                // to -1.
                if (!Int32.TryParse(parameter, out this.referenceId))
                {
                    this.referenceId = -1;
                }

                // The remaining text, as left by the cvk calls, must equal ".NOT_KNOWN." exactly
                // to set the flag.
                if (text == ".NOT_KNOWN.")
                {
                    this.notKnown = true;
                }
                else
                {
                    this.notKnown = false;
                }

                this.solved = false;

                this.State = ParseState.Parsed;
                break;
            case ParseState.Parsed:

                // A missing target or a target of another type leaves the state Parsed, so a later
                // call retries once the table holds it.
                this.targetEntity = this.FindEntity(this.referenceId, this.stepListHTable) as StepEntityList;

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

    #region OTHER OUTGOING REFERENCES

    internal void AttachEntity(StepTranslator.StepEntity hjf)
    {
    }

    #endregion
}
