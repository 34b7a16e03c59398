/*
 * STEP list of referenced entities, resolved in stages like the other STEP entities. The first
 * ResolveValue call, made by the constructor, parses the ids between the first parentheses. The
 * next call sorts the found entities into face bounds and other reference entities. GetItems and
 * GetOtherItems copy those lists into new arrays and need that second stage to have run.
 */
using StepTranslator;
using System.Collections;
using System.Collections.Generic;

internal sealed class StepEntityList : StepEntity
{
  private List<int> itemIds;
  private List<FaceBound> faceBounds;
  private List<StepReferenceEntity> otherItems;
  internal bool IsClosed;

  public StepEntityList(int a, string b, string c, Hashtable d, bool e)
    : base(a, b, c, d)
  {
    this.itemIds = (List<int>) null;
    this.IsClosed = e;
    this.ResolveValue();
  }

  public List<int> GetItemIds()
  {
    return this.itemIds;
  }

  internal void GetItems(out FaceBound[] a)
  {
    // faceBounds exists only after the second ResolveValue stage.
    int count = this.faceBounds.Count;
    a = new FaceBound[count];
    for (int index = 0; index < count; ++index)
    {
      FaceBound faceBound = this.faceBounds[index];
      a[index] = faceBound;
    }
  }

  internal void GetOtherItems(out StepReferenceEntity[] a)
  {
    int count = this.otherItems.Count;
    a = new StepReferenceEntity[count];
    for (int index = 0; index < count; ++index)
    {
      StepReferenceEntity item = this.otherItems[index];
      a[index] = item;
    }
  }

  internal override void ResolveValue()
  {
    this.solved = false;
    switch (this.State)
    {
      case ParseState.hnh:
        string valueStr1 = this.valueStr;
        int startIndex = valueStr1.IndexOf("(");
        int num1 = valueStr1.IndexOf(")");
        this.itemIds = new List<int>();
        string str1 = valueStr1.Substring(startIndex + 1, num1 - startIndex - 1);
        string a = string.Empty;
        while (str1.Length > 0)
        {
          StepTextParser.cvk(ref str1, ref a);
          a = a.Trim();
          // The first character of each token is dropped before parsing, and unparsable ids become
          // -1.
          string str2 = a.Remove(0, 1);
          int result;
          this.itemIds.Add(int.TryParse(str2, out result) ? result : -1);
        }
        this.solved = false;
        this.State = ParseState.hni;
        break;
      case ParseState.hni:
        this.faceBounds = new List<FaceBound>();
        this.otherItems = new List<StepReferenceEntity>();
        for (int index = 0; index < this.itemIds.Count; ++index)
        {
          int num2 = this.itemIds[index];
          // Each id is tried first as a FaceBound and then as a StepReferenceEntity; an id that
          // matches neither is dropped.
          FaceBound stepEntity = FindEntity(num2, this.stepListHTable) as FaceBound;
          if (stepEntity != null)
          {
            this.faceBounds.Add(stepEntity);
          }
          else
          {
            StepReferenceEntity otherEntity = FindEntity(num2, this.stepListHTable) as StepReferenceEntity;
            if (otherEntity != null)
              this.otherItems.Add(otherEntity);
          }
        }
        // Resolution counts as done only if at least one item was found; otherwise State stays at
        // hni for a retry.
        if (this.faceBounds.Count > 0 || this.otherItems.Count > 0)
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
}
