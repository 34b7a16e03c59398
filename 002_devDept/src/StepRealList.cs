/*
 * Reads the record's first parameter as a list of reals into values at construction.
 */
using StepTranslator;
using System.Collections;
using System.Collections.Generic;

internal sealed class StepRealList : StepEntity
{
  private List<double> values = new List<double>();

  internal StepRealList(StepRecord a, Hashtable b)
    : base(a.asl, a.ask, string.Empty, b)
  {
    a.GetRealList(0, ref this.values);
  }
}
