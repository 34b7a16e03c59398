/*
 * Tree node pairing a topology vertex with an optional face, an id, a depth and single parent and
 * child links. Each field has a plain get and set pair, and these setters do not update the face
 * owner.
 */
using devDept.Velsadex.Entities;
using devDept.Geometry;

internal sealed class TopoNode
{
  internal int Id;
  internal int Depth;
  internal TopoVertex Entity;
  internal TopoFace Loop;
  internal TopoNode Parent;
  internal TopoNode Child;

  public TopoNode(TopoVertex a)
  {
    this.Entity = a;
  }

  public TopoNode(TopoVertex a, TopoFace b)
  {
    this.Entity = a;
    this.Loop = b;
    // The second constructor claims an unowned face by setting its Owner to this node; a face that
    // already has an owner keeps it.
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

  public TopoVertex GetEntity()
  {
    return this.Entity;
  }

  public void SetEntity(TopoVertex a)
  {
    this.Entity = a;
  }

  public TopoFace GetLoop()
  {
    return this.Loop;
  }

  public void SetLoop(TopoFace a)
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
    // Formats as "(id) - " followed by the vertex's dsc, so id 3 gives "(3) - " then that value.
    return string.Format("({0}) - {1}", (object) this.Id, (object) this.Entity.dsc);
  }
}
