/*
 * Working state for building a Solid: a list of collected points, a list of IndexedTriple parts,
 * an index array sized bs.avi + 1, a counter starting at 0 and a Sentinel of -32767.
 */
using devDept.Velsadex.Entities;
using devDept.Geometry;
using System.Collections.Generic;

internal sealed class SolidBuildState
{
	public SolidBuildState()
	{
		this.Points = new List<Point3D>();
		this.Parts = new List<IndexedTriple>();
		this.Body = new Solid();
		this.Indices = new int[bs.avi + 1];
		this.Sentinel = -32767;
	}

	public List<Point3D> Points;

	public List<IndexedTriple> Parts;

	public Solid Body;

	public int[] Indices;

	public int Counter;

	public int Sentinel;
}
