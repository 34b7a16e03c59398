/*
 * STEP composite curve, resolved in stages by ResolveValue. The first call reads the member ids
 * and the closed flag from the record text. A later call looks those ids up in the shared table as
 * curve items. CollectCurves turns each item into a StepCurve, and WriteCurveIds writes each
 * curve's edge and then a COMPOSITE_CURVE record that lists their ids.
 */
using StepTranslator;
using System.Collections;
using System.Collections.Generic;

internal sealed class StepCompositeCurve : StepEntity
{
  private List<int> curveIds = (List<int>) null;
  private bool isClosed = false;
  internal List<StepCurveItem> Curves = (List<StepCurveItem>) null;

  internal StepCompositeCurve(int a, string b, string c, Hashtable d)
    : base(a, b, c, d)
  {
    this.ResolveValue();
  }

  public StepCompositeCurve(List<StepCurveItem> a, bool b)
  {
    this.Curves = a;
    this.isClosed = b;
  }

  internal void CollectCurves(ref List<StepCurve> a)
  {
    foreach (StepCurveItem a1 in this.Curves)
    {
      StepCurve stepCurve = this.ToStepCurve(a1);
      a.Add(stepCurve);
    }
  }

  /// <summary>
  /// Bounded curves and arcs go through SetCurve, trimmed curves are stored with their type, and
  /// any other kind gives an empty StepCurve.
  /// </summary>
  private StepCurve ToStepCurve(StepCurveItem a)
  {
    StepCurve stepCurve = new StepCurve();
    StepEntity fde = a.fde;
    if (fde is BoundedCurve)
    {
      BoundedCurve a1 = fde as BoundedCurve;
      stepCurve.SetCurve((StepEntity) a1);
    }
    else if (fde is ArcEntity)
    {
      ArcEntity a1 = fde as ArcEntity;
      stepCurve.SetCurve((StepEntity) a1);
    }
    else if (fde is Trimmed_Curve)
    {
      Trimmed_Curve trimmedCurve = fde as Trimmed_Curve;
      stepCurve.TrimmedCurve = trimmedCurve;
      stepCurve.CurveType = CurveGeomType.Trimmed_Curve;
    }
    return stepCurve;
  }

  internal override void ResolveValue()
  {
    // solved is cleared on entry and set again only by the later stages, so callers see true only
    // after the items are found.
    this.solved = false;
    switch (this.State)
    {
      case ParseState.hnh:
        string valueStr1 = this.valueStr;
        // Only the text between the first '(' and the first ')' is read as the id list. Each token
        // loses its first character before parsing, so "#12" gives 12; tokens that do not parse
        // are stored as -1.
        int startIndex1 = valueStr1.IndexOf("(");
        int num1 = valueStr1.IndexOf(")");
        this.curveIds = new List<int>();
        string str1 = valueStr1.Substring(startIndex1 + 1, num1 - startIndex1 - 1);
        string str2 = string.Empty;
        while (str1.Length > 0)
        {
          StepTextParser.cvk(ref str1, ref str2);
          string s = str2.Trim();
          string str3 = s.Remove(0, 1);
          int result;
          this.curveIds.Add(int.TryParse(str3, out result) ? result : -1);
        }
        // The first token after the next '.' past the list is compared with "T"; any other token
        // means open.
        string valueStr2 = valueStr1.Remove(0, num1 + 1);
        int str4 = valueStr2.IndexOf(".");
        string str5 = valueStr2.Remove(0, str4 + 1);
        string a1 = str5.Trim();
        StepTextParser.cvk(ref a1, ref str2);
        string a2 = str2.Trim();
        if (a2 == "T")
          this.isClosed = true;
        else
          this.isClosed = false;
        this.solved = false;
        this.State = ParseState.hni;
        break;
      case ParseState.hni:
        // An id that does not resolve to a StepCurveItem adds null through the 'as' cast.
        this.Curves = new List<StepCurveItem>();
        for (int index = 0; index < this.curveIds.Count; ++index)
        {
          int num2 = this.curveIds[index];
          StepCurveItem stepEntity = FindEntity(num2, this.stepListHTable) as StepCurveItem;
          this.Curves.Add(stepEntity);
        }
        // With no ids, State stays at hni and solved stays false, so the next call retries the
        // lookup.
        if (this.Curves.Count > 0)
        {
          this.solved = true;
          this.State = ParseState.hnj;
          break;
        }
        break;
      case ParseState.hnj:
        this.solved = true;
        break;
    }
  }

  internal static int WriteCurveIds(List<StepCurve> a)
  {
    List<int> intList = new List<int>();
    int iD = -1;
    foreach (StepCurve stepCurve in a)
    {
      iD = stepCurve.WriteEdge();
      intList.Add(iD);
    }
    string line = string.Empty;
    // The returned id is the composite record's own. The record always gets the label 'UNKNOWN'
    // and the flag .T., and its members are written before it.
    int entityId = ReportWriter.bsh("COMPOSITE_CURVE", ref line);
    string ids = string.Empty;
    StepTextParser.FormatIdList(intList, ref ids);
    line = line + ids + "'UNKNOWN',.T.";
    line = line + StepTextParser.RecordEnd;
    ReportWriter.bsm().WriteLine(line);
    return entityId;
  }
}
