/*
 * Parses a STEP record with two entity references and resolves them into a LinkTarget and an axis
 * placement. The constructor's ResolveValue call only parses two numeric IDs and moves State to
 * da_trovare. Each later call looks both IDs up in the shared entity table until both are found
 * with the expected types.
 */
using StepTranslator;
using System.Collections;

sealed class AxisPlacementEntity : StepTranslator.StepEntity
{
    internal LinkTarget Axis = null;
    internal StepAxis2Placement3D RefDirection = null;
    /// <summary>
    /// IDs parsed from the first and second tokens. They are -1 when a token is not an integer and
    /// 0 until parsing runs.
    /// </summary>
    private int shellID = 0;
    private int axisID = 0;

    internal AxisPlacementEntity(int nCodice, string strRiga, string strComplx, Hashtable hshList) : base(nCodice, strRiga, strComplx, hshList)
    {
        ResolveValue();
    }

    internal override void ResolveValue()
    {
        solved = false;
        switch(State)
        {
            case ParseState.da_sistemare:
                string valStr = valueStr;

                int iCount = valStr.IndexOf('(');

                // Drops characters from the front while any '(' remains, so everything up to and
                // including the last '(' is cut off.
                while(iCount > -1) // Rimozione delle prime parentesi aperte
                {
                    valStr = valStr.Remove(0, 1);
                    iCount = valStr.IndexOf('(');
                }

                iCount = valStr.IndexOf(')');

                while(iCount > -1) // Rimozione di tutte le parentesi chiuse
                {
                    valStr = valStr.Remove(iCount, 1);
                    iCount = valStr.IndexOf(')');
                }

                string strData = string.Empty;

                StepTextParser.NextToken(ref valStr, ref strData);

                strData = strData.Trim();
                // Drops the leading reference character: a token " #12" trims to "#12" and becomes
                // "12", so shellID is 12.
                strData = strData.Remove(0, 1);

                int id;
                if(int.TryParse(strData, out id))
                {
                    shellID = id;
                }
                else
                {
                    shellID = -1;
                }

                StepTextParser.NextToken(ref valStr, ref strData);

                strData = strData.Trim();
                strData = strData.Remove(0, 1);

                if(int.TryParse(strData, out id))
                {
                    axisID = id;
                }
                else
                {
                    axisID = -1;
                }

                solved = false;
                State = ParseState.da_trovare;
                break;
            case ParseState.da_trovare:

                // The casts yield null when the found entity is missing or of another type; the
                // entity is marked resolved once both are found.
                Axis = this.FindEntity(shellID, stepListHTable) as LinkTarget;
                RefDirection = this.FindEntity(axisID, stepListHTable) as StepTranslator.StepAxis2Placement3D;

                // If either lookup fails, State stays da_trovare, so the next call retries.
                if(Axis != null && RefDirection != null)
                {
                    solved = true;
                    State = ParseState.risolto;
                }

                break;
            case ParseState.risolto:
                solved = true;
                break;
        }
    }
}
