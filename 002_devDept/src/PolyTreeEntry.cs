/*
 * Plain record for one polygon-tree node: index, hole and open flags, parent entry and start and
 * end references.
 */
using ClipperLib;
using devDept.Geometry;

internal sealed class PolyTreeEntry
{
  internal int Index;
  internal bool IsHole;
  internal bool IsOpen;
  internal PolyTreeEntry Parent;
  internal PolyRef Start;
  internal PolyRef End;
  internal PolyNode Node;

  public PolyTreeEntry()
  {
  }
}
