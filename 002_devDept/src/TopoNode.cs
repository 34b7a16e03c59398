using devDept.Velsadex.Entities;
using devDept.Geometry;

internal sealed class TopoNode
{
  internal int Id;
  internal int Depth;
  internal Entity2 Entity;
  internal Edge2 Loop;
  internal TopoNode Parent;
  internal TopoNode Child;

  public TopoNode(Entity2 a)
  {
    this.Entity = a;
  }

  public TopoNode(Entity2 a, Edge2 b)
  {
    this.Entity = a;
    this.Loop = b;
    if (b == null || b.Owner != null)
      return;
    b.Owner = this;
  }

  public int GetId()
  {
    return this.Id;
  }

  public void SetId(int a)
  {
    this.Id = a;
  }

  public int GetDepth()
  {
    return this.Depth;
  }

  public void SetDepth(int a)
  {
    this.Depth = a;
  }

  public Entity2 GetEntity()
  {
    return this.Entity;
  }

  public void SetEntity(Entity2 a)
  {
    this.Entity = a;
  }

  public Edge2 GetLoop()
  {
    return this.Loop;
  }

  public void SetLoop(Edge2 a)
  {
    this.Loop = a;
  }

  public TopoNode GetParent()
  {
    return this.Parent;
  }

  public void SetParent(TopoNode a)
  {
    this.Parent = a;
  }

  public TopoNode GetChild()
  {
    return this.Child;
  }

  public void SetChild(TopoNode a)
  {
    this.Child = a;
  }

  public override string ToString()
  {
    return string.Format("({0}) - {1}", (object) this.Id, (object) this.Entity.dsc);
  }
}
