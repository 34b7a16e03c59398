using System.Collections.Generic;

namespace devDept.Velsadex.Entities
{
	public partial class Solid3D
	{
		// Members of Face that its callers use but that no file of the part holds; written from
		// those callers.
		public partial class Face
		{
			/// <summary>Renumbers the edges of the face's loops through the map (old index to new).</summary>
			internal void RenumberEdges(Dictionary<int, int> edgeMap, double tolerance)
			{
				UpdateEdgeIndices(edgeMap, tolerance);
			}

			/// <summary>Replaces edge index oldIndex with newIndex in the face's loops.</summary>
			internal void RenumberEdges(int oldIndex, int newIndex)
			{
				UpdateEdgeIndices(new Dictionary<int, int> { { oldIndex, newIndex } }, 0);
			}

			/// <summary>Renumbers the edges of the face's loops through the map (old index to new).</summary>
			internal void UpdateEdgeIndices(Dictionary<int, int> edgeMap, double tolerance)
			{
				if (Loops == null)
					return;

				foreach (Loop loop in Loops)
				{
					if (loop == null || loop.Segments == null)
						continue;

					for (int i = 0; i < loop.Segments.Length; i++)
					{
						if (edgeMap.TryGetValue(loop.Segments[i].CurveIndex, out int newIndex))
							loop.Segments[i].CurveIndex = newIndex;
					}
				}
			}

			/// <summary>
			/// Matching the coplanar edges of two faces is a CAD kernel's work and is not rebuilt
			/// here: no edge is matched.
			/// </summary>
			internal bool MatchCoplanarEdges(Face other, Edge[] edges, Edge[] otherEdges, double tolerance, ref Dictionary<int, int> edgeMap)
			{
				return false;
			}

			/// <summary>Whether two planar faces lie on one plane (as IsOppositePlanar tells).</summary>
			internal bool intersectsFace(Face other, out bool opposite)
			{
				return IsOppositePlanar(other, out opposite);
			}
		}
	}
}
