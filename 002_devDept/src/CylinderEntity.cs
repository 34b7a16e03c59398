/*
 * Turns a step record's value text into a reference number and, on a later pass, into the axis
 * placement that number names, so the placement can be reported as an origin line. ResolveValue
 * works as a small state machine: in UNKNOWN it parses the text and moves to SOLVING, and in
 * SOLVING it retries the lookup on each call until it succeeds and the state becomes SOLVED. The
 * two public constructors skip parsing and set the placement directly.
 */
using System.Collections;
using System.Globalization;
using StepTranslator;

#region CylinderEntity
/// <summary>
/// Step entity that references an axis placement.
/// </summary>
internal sealed class CylinderEntity : StepEntity
{
    #region Constructor
    internal CylinderEntity(int num, string name, string valueString, Hashtable stepHTable)
        : base(num, name, valueString, stepHTable)
    {
        // -1 stands until parsing yields a number, and is kept when the token does not parse.
        placementId = -1;
        ResolveValue();
    }
    public CylinderEntity(double[] Loc, double[] Dir)
    {
        Placement = new StepAxis2Placement3D(Loc, Dir, null);
    }
    public CylinderEntity(double[] Loc, double[] Dir, double[] Dir2)
    {
        Placement = new StepAxis2Placement3D(Loc, Dir, Dir2);
    }
    #endregion
    #region Properties
    internal StepAxis2Placement3D Placement;
    private int placementId;
    #endregion
    #region Methods
    internal override void ResolveValue()
    {
        this.solved = false;
        switch (State)
        {
            case ParseState.UNKNOWN:
                string valueStr1;
                valueStr1 = this.valueStr;
                int idx;
                idx = valueStr1.IndexOf(StringLookup.Get(1484106139));
                // Drops characters from the front until the looked-up text no longer occurs
                // anywhere in the string, not only at its start.
                while (idx > -1)
                {
                    valueStr1 = valueStr1.Remove(0, 1);
                    idx = valueStr1.IndexOf(StringLookup.Get(1484106139));
                }
                idx = valueStr1.IndexOf(StringLookup.Get(1484106115));
                // Removes one character at each occurrence of the second looked-up text until none
                // is left.
                while (idx > -1)
                {
                    valueStr1 = valueStr1.Remove(idx, 1);
                    idx = valueStr1.IndexOf(StringLookup.Get(1484106115));
                }
                string token;
                token = string.Empty;
                StepTextParser.ReadToken(ref valueStr1, ref token);
                token = token.Trim();
                // The first character of the trimmed token is dropped before parsing, so only the
                // text after it has to be an integer.
                token = token.Remove(0, 1);
                int id;
                if (int.TryParse(token, out id))
                {
                    placementId = id;
                }
                else
                {
                    placementId = -1;
                }
                solved = false;
                State = ParseState.SOLVING;
                break;
            case ParseState.SOLVING:
                // If no placement is found, the state stays SOLVING and Placement stays null, so
                // the next call retries the lookup.
                Placement = FindEntity(placementId, stepListHTable) as StepAxis2Placement3D;
                if (Placement != null)
                {
                    solved = true;
                    State = ParseState.SOLVED;
                }
                break;
            case ParseState.SOLVED:
                solved = true;
                break;
        }
    }
    internal int ReportCount()
    {
        int modelRes;
        modelRes = 0;
        if (this != null)
        {
            string stepStr;
            stepStr = string.Empty;
            int loc;
            // Writing the placement returns its number, which is then printed as the origin's
            // point reference.
            loc = Placement.WriteAxis2Placement3D();
            string temp;
            temp = string.Format(CultureInfo.InvariantCulture, "Origin: Point{0} ", loc);
            // stepStr is filled through the ref argument, then the origin text is appended before
            // the whole line goes to the writer; the method returns what WriteCommand returned.
            modelRes = ReportWriter.WriteCommand("WriteOrigin", ref stepStr);
            stepStr = stepStr + temp;
            ReportWriter.GetWriter().WriteLine(stepStr);
        }
        return modelRes;
    }
    #endregion
}
#endregion
