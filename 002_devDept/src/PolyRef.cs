/*
 * A doubly linked node holding an index and a ClipperLib integer point.
 */
using System;




using devDept.Velsadex;
using ClipperLib;

internal sealed class PolyRef {
	internal int Index;
	internal IntPoint Point;
	internal PolyRef Previous;
	internal PolyRef Next;
	public PolyRef() { }
}
