/*
 * Holds the id of another STEP entity. On ResolveValue it looks that id up, keeps the entity as
 * Target only if it is a StepLinkTarget, and resolves it.
 */
using StepTranslator;
using System.Collections;

internal sealed class StepDeferredLink : StepEntity
{
  internal StepLinkTarget Target;
  private int targetId = -1;

  internal StepDeferredLink(StepRecord a, Hashtable b)
    : base(a.asl, a.ask, string.Empty, b)
  {
    // The target id comes from ass(0, 0) on the record.
    this.targetId = a.ass(0, 0);
  }

  internal override void ResolveValue()
  {
    StepEntity stepEntity = this.FindEntity(this.targetId, this.stepListHTable);
    if (stepEntity == null)
      return;
    this.Target = stepEntity as StepLinkTarget;
    if (this.Target == null)
      return;
    this.Target.ResolveValue();
  }
}
