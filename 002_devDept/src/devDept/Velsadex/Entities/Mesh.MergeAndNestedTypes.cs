using System;
using System.Collections.Generic;
using System.Text;
using devDept.Geometry;
using devDept.Graphics;
using System.Drawing;
using System.Linq;

namespace devDept.Velsadex.Entities
{
	/// <summary>
	/// Represents a generic mesh entity
	/// </summary>
	public partial class Mesh : Entity, IFace, IFaceSelectable, ISelectableEntity
	{
		#region Enums
		/// <summary>
		/// Indicates the nature of the Mesh data
		/// </summary>
		public enum natureType
		{
			Undefined = 0,

			/// <summary>
			/// RenderMaterial (single) plain triangles
			/// </summary>
			Plain = 1,
			
			/// <summary>
			/// Per triangle color plain triangles
			/// </summary>
			ColorPlain = 2,

			/// <summary>
			/// Per point color plain triangles
			/// </summary>
			MulticolorPlain = 3,
			
			/// <summary>
			/// RichTriangles with material groups
			/// </summary>
			RichPlain = 4,

			/// <summary>
			/// RenderMaterial (single) with averaged normals at vertices
			/// </summary>
			Smooth = 5,

			/// <summary>
			/// Per face color smooth triangles
			/// </summary>
			ColorSmooth = 6,

			/// <summary>
			/// Per vertex color smooth triangles
			/// </summary>
			MulticolorSmooth = 7,

			/// <summary>
			/// Per vertex color smooth triangles with material groups
			/// </summary>
			RichSmooth = 8
		}

		/// <summary>
		/// Represents the type of lines shown together with the mesh
		/// </summary>
		public enum edgeStyleType
		{
			/// <summary>
			/// Edges not visible
			/// </summary>
			None = 0,

			/// <summary>
			/// Edges that separate coplanar faces are not visible
			/// </summary>
			Free = 1,

			/// <summary>
			/// All edges are shown
			/// </summary>
			Sharp = 2
		}

		/// <summary>
		/// Defined if normals are recomputed by Velsadex.
		/// </summary>
		public enum normalAveragingType
		{
			/// <summary>
			/// Averaged normals.
			/// </summary>
			Averaged = 0,

			/// <summary>
			/// Same as 'Averaged' but triggered only when the average by angle component in the regen pipeline is executed.
			/// </summary>
			AveragedByAngle = 1
		}
		#endregion

		#region Methods
		/// <summary>
		/// Injects points in the data structure.
		/// </summary>
		private void SetGeometry(Point2D[] pts, IndexTriangle[] tris)
		{
			vertices = new Point3D[pts.Length];

			for (int i = 0; i < vertices.Length; i++)
			{
				// Each 2D point is converted with z = 0 through the current Nature.
				vertices[i] = UtilityEx.Convert(Nature, pts[i].X, pts[i].Y, 0);
			}

			TriangleIndices = new IndexTriangle[tris.Length];
			for (int i = 0; i < tris.Length; i++)
			{
				IndexTriangle tr = tris[i];
				TriangleIndices[i] = UtilityEx.Convert(Nature, tr.V1, tr.V2, tr.V3);
				ApplyBeigeColor(Nature, TriangleIndices[i]);
			}

			// recompile
			RegenMode = regenType.RegenAndCompile;
		}

		/// <summary>
		/// Transforms all Points and Normals by plane.
		/// </summary>
		internal static void TransformPoints(Plane localPlane, IList<devDept.Geometry.Point3D> ptNor, int ptNorCount)
		{
			// One transformation from the plane's origin and axes is applied to every entry,
			// points and normals alike.
			Transformation t = new Transformation(localPlane.Origin, localPlane.AxisX, localPlane.AxisY, localPlane.AxisZ);

			// Only the first ptNorCount entries are transformed. A count of 0 leaves the list
			// untouched.
			if (ptNorCount > 0)
			{
				// The first entry's type decides the path for the whole range, so the range must
				// be all PointRGB or all plain points.
				if (ptNor[0] is PointRGB)
				{
					for (int i = 0; i < ptNorCount; i++)
					{
						ptNor[i] = (Point3D)(t * (PointRGB)ptNor[i]);
					}
				}
				else
				{
					for (int i = 0; i < ptNorCount; i++)
					{
						ptNor[i] = t * ptNor[i];
					}
				}
			}
		}

		/// <summary>
		/// Merges another mesh geometry with current one, maintaining per-point colors and UVs.
		/// </summary>
		/// <param name="mesh">mesh to merge with.</param>
		/// <param name="weldNow">Specifies if you want to call Weld after the merge.</param>
		/// <param name="recomputeEdges">Specifies if you want to call ComputeEdges after the merge. Recomputing edges affect performance, so it is recomended by efficiency reasons to only set this argument to true when necessary and false when the mesh geometry is constant in time. Default is 'true'.</param>
		/// <remarks>Destination and source meshes should be compatible: i.e. RichTriangles can only be merged with other RichTriangles, and so forth.</remarks>
		public void MergeWith(Mesh mesh, bool weldNow = true, bool recomputeEdges = true)
		{
			// Both meshes must have the same Nature, because the triangle-index branch below is
			// chosen from this mesh's first triangle and applied to every triangle of the source.
			if (Nature != mesh.Nature)
			{
				throw new VelsadexException(ResourceStrings.GetString(1484013007) + Nature + ResourceStrings.GetString(1484012951) + mesh.Nature + ResourceStrings.GetString(1484116814));
			}

			// note: vertices.Length could be != triangles.Length*3, since vertices may be repeated
			// (for Multicolor and for uv's containing different values)

			//
			// Update vertices
			//

			int prevVertexCount, prevNormalCount, mergeVertexCount, i1, i2, i3;

			prevVertexCount = vertices.Length;

			// get new size
			if (mesh is Solid.Portion)
			{
				// For a Solid.Portion only the first portionVertexCount entries of its vertex
				// array are merged, not the whole array.
				mergeVertexCount = ((Solid.Portion)mesh).portionVertexCount;
			}
			else
			{
				mergeVertexCount = mesh.vertices.Length;
			}

			// Source vertices go after the existing ones, so source vertex k becomes
			// prevVertexCount + k. Every V index copied below is shifted by this same offset.
			Array.Resize<Point3D>(ref vertices, 
				prevVertexCount + mergeVertexCount);

			// copy the vertices from the mesh being merged
			for (i1 = 0; i1 < mergeVertexCount; i1++)
			{
				vertices[i1 + prevVertexCount] = (Point3D)((Point2D)mesh.vertices[i1]).Clone();
			}

			//
			// Merge normals
			//

			prevNormalCount = 0; // update normals only if both have normals
			// Normals are merged only when both sides have them. Otherwise the cached normals are
			// dropped and prevNormalCount stays 0, so the N indices below are left unshifted.
			if (CachedNormals != null && mesh.Normals != null)
			{
				prevNormalCount = CachedNormals.Length;

				Array.Resize<Vector3D>(ref CachedNormals,
					prevNormalCount + mesh.CachedNormals.Length);

				for (i2 = 0; i2 < mesh.CachedNormals.Length; i2++)
				{
					CachedNormals[i2 + prevNormalCount] = (Vector3D)((Point2D)mesh.CachedNormals[i2]).Clone();
				}
			}
			else
			{
				CachedNormals = null;
			}
			var prevTrCount = TriangleIndices.Length;

			// The array is grown before the type branches so each one can write its triangles from
			// slot prevTrCount onward.
			Array.Resize<IndexTriangle>(ref TriangleIndices,
				prevTrCount + mesh.TriangleIndices.Length);

			//
			// Merge textures
			//

			var prevTxtrCount = 0; // update textures only if both have textures
			// Texture coordinates are merged only when both sides have a non-empty array.
			// Otherwise prevTxtrCount stays 0 and the T indices are copied unchanged.
			if (textureCoords != null && textureCoords.Length != 0 && mesh.textureCoords != null && mesh.textureCoords.Length != 0)
			{
				if (textureCoords == null)
				{
					textureCoords = new PointF[mesh.textureCoords.Length];
				}
				else
				{
					prevTxtrCount = textureCoords.Length;

					Array.Resize<PointF>(ref textureCoords,
						prevTxtrCount + mesh.textureCoords.Length);
				}

				for (i3 = 0; i3 < mesh.textureCoords.Length; i3++)
				{
					textureCoords[i3 + prevTxtrCount] = mesh.textureCoords[i3];
				}
			}

			// if the first Seccion has not been added through constructor or Add, add it now
			if (TriangleIndices.Length != 0 && TriangleIndices[0] == null)
			{
				TriangleIndices[0] = mesh.TriangleIndices[0];
			}

			if (TriangleIndices.Length != 0)
			{
				// The type checks run in this order, and the first match decides how every source
				// triangle is copied and offset.
				if (TriangleIndices[0] is RichTriangle)
				{
					for (int j = 0; j < mesh.TriangleIndices.Length; j++)
					{
						var rt = (RichTriangle)mesh.TriangleIndices[j].Clone();
						// With 100 existing vertices and 40 existing texture coordinates, source
						// triangle (0,1,2) with T (0,1,2) becomes V (100,101,102) and T
						// (40,41,42).
						rt.V1 += prevVertexCount;
						rt.V2 += prevVertexCount;
						rt.V3 += prevVertexCount;
						rt.T1 += prevTxtrCount;
						rt.T2 += prevTxtrCount;
						rt.T3 += prevTxtrCount;
						TriangleIndices[j + prevTrCount] = rt;
					}
				}
				else if (TriangleIndices[0] is RichSmoothTriangle)
				{
					for (int j = 0; j < mesh.TriangleIndices.Length; j++)
					{
						var rst = (RichSmoothTriangle)mesh.TriangleIndices[j].Clone();
						rst.V1 += prevVertexCount;
						rst.V2 += prevVertexCount;
						rst.V3 += prevVertexCount;
						// N indices move only when normals were appended above. Otherwise they
						// keep the source's values.
						if (prevNormalCount > 0)
						{
							rst.N1 += prevNormalCount;
							rst.N2 += prevNormalCount;
							rst.N3 += prevNormalCount;
						}
						rst.T1 += prevTxtrCount;
						rst.T2 += prevTxtrCount;
						rst.T3 += prevTxtrCount;
						TriangleIndices[j + prevTrCount] = rst;
					}
				}
				else if (TriangleIndices[0] is ColorTriangle)
				{
					for (int j = 0; j < mesh.TriangleIndices.Length; j++)
					{
						// Only the vertex indices of these triangles are offset.
						var ct = (IndexTriangle)mesh.TriangleIndices[j].Clone();
						ct.V1 += prevVertexCount;
						ct.V2 += prevVertexCount;
						ct.V3 += prevVertexCount;
						TriangleIndices[j + prevTrCount] = ct;
					}
				}
				else if (TriangleIndices[0] is ColorSmoothTriangle)
				{
					for (int j = 0; j < mesh.TriangleIndices.Length; j++)
					{
						var cst = (ColorSmoothTriangle)mesh.TriangleIndices[j].Clone();
						if (prevNormalCount > 0)
						{
							cst.N1 += prevNormalCount;
							cst.N2 += prevNormalCount;
							cst.N3 += prevNormalCount;
						}
						cst.V1 += prevVertexCount;
						cst.V2 += prevVertexCount;
						cst.V3 += prevVertexCount;
						TriangleIndices[j + prevTrCount] = cst;
					}
				}
				else if (TriangleIndices[0] is SmoothTriangle)
				{
					for (int j = 0; j < mesh.TriangleIndices.Length; j++)
					{
						var st = (SmoothTriangle)mesh.TriangleIndices[j].Clone();
						st.V1 += prevVertexCount;
						st.V2 += prevVertexCount;
						st.V3 += prevVertexCount;
						if (prevNormalCount > 0)
						{
							st.N1 += prevNormalCount;
							st.N2 += prevNormalCount;
							st.N3 += prevNormalCount;
						}
						TriangleIndices[j + prevTrCount] = st;
					}
				}
				else if (TriangleIndices[0] != null)
				{
					for (int j = 0; j < mesh.TriangleIndices.Length; j++)
					{
						var it = (IndexTriangle)mesh.TriangleIndices[j].Clone();
						it.V1 += prevVertexCount;
						it.V2 += prevVertexCount;
						it.V3 += prevVertexCount;
						TriangleIndices[j + prevTrCount] = it;
					}
				}
			}

			//
			// Merge edges if they exist and will not be recomputed
			//

			if (!recomputeEdges && CachedEdges != null && mesh.CachedEdges != null)
			{
				// Cached edges are appended only when edges won't be recomputed and both sides
				// have them. Their vertex indices get the same offset as the triangles.
				var prevLineCount = CachedEdges.Length;

				Array.Resize<IndexLine>(ref CachedEdges,
					prevLineCount + mesh.CachedEdges.Length);

				for (int i4 = 0; i4 < mesh.CachedEdges.Length; i4++)
				{
					CachedEdges[i4 + prevLineCount] = (IndexLine)mesh.CachedEdges[i4].Clone();
					CachedEdges[i4 + prevLineCount].V1 += prevVertexCount;
					CachedEdges[i4 + prevLineCount].V2 += prevVertexCount;
				}
			}

			// Weld vertices
			if (weldNow)
			{
				// Welding runs after all indices are remapped, so it sees the combined vertex and
				// triangle arrays.
				Weld();
			}

			if (Normals != null && Normals.Length != 0)
			{
				// To avoid the 'UpdateNormals' call in the regen
				RegenMode = regenType.CompileOnly;

				UpdateBoundingBox(null);
				if (recomputeEdges)
				{
					// Clearing these first makes ComputeEdges rebuild from the merged triangles.
					sharedEdges = null; // so that edges will be recomputed
					segments = null;
					ComputeEdges();
				}
				return;
			}

			// Without normals the mesh goes through a full regen, and Normals is cleared so it
			// gets rebuilt.
			RegenMode = regenType.RegenAndCompile;
			Normals = null;

			if (recomputeEdges)
			{
				Edges = null;
			}
		}

		/// <summary>
		/// Merges a quad with the mesh.
		/// </summary>
		/// <param name="quad">The quad.</param>
		/// <param name="weldNow">Specifies if you want to call Weld after the merge.</param>
		public virtual void MergeWith(Quad quad, bool weldNow)
		{
			//
			// update vertices
			//

			int prevVertexCount, prevTrCount;
			// A null vertex array counts as empty.
			prevVertexCount = vertices == null ? 0 : vertices.Length;
			Array.Resize<Point3D>(ref vertices, prevVertexCount + 4);
			// Exactly four vertices are copied. Array.Copy throws if quad.vertices holds fewer.
			Array.Copy(quad.vertices, 0, vertices, prevVertexCount, 4);

			//
			// update triangles
			//

			prevTrCount = TriangleIndices == null ? 0 : TriangleIndices.Length;
			Array.Resize<IndexTriangle>(ref TriangleIndices, prevTrCount + 2);

			// The quad is split along its 0-2 diagonal. With 10 existing vertices the triangles
			// are (10,11,12) and (10,12,13).
			var tr = new IndexTriangle(prevVertexCount, 1 + prevVertexCount, 2 + prevVertexCount);
			TriangleIndices[prevTrCount] = tr;

			tr = new IndexTriangle(prevVertexCount, 2 + prevVertexCount, 3 + prevVertexCount);
			TriangleIndices[prevTrCount + 1] = tr;

			// recompile
			RegenMode = regenType.RegenAndCompile;

			// Weld vertices
			if (weldNow)
			{
				Weld();
			}
		}

		/// <summary>
		/// Merges a quad with the mesh.
		/// </summary>
		/// <param name="quad">The quad.</param>
		public void MergeWith(Quad quad)
		{
			MergeWith(quad, true);
		}

		/// <summary>
		/// Merges a triangle with the mesh.
		/// </summary>
		/// <param name="triangle">The triangle.</param>
		/// <param name="weldNow">Specifies if you want to call Weld after the merge.</param>
		public virtual void MergeWith(Triangle triangle, bool weldNow)
		{
			//
			// update vertices
			//

			int prevVertexCount, prevTrCount;
			prevVertexCount = vertices == null ? 0 : vertices.Length;

			Array.Resize<Point3D>(ref vertices, prevVertexCount + 3);
			// Exactly three vertices are copied. Array.Copy throws if triangle.vertices holds
			// fewer.
			Array.Copy(triangle.vertices, 0, vertices, prevVertexCount, 3);

			//
			// update triangles
			//

			prevTrCount = TriangleIndices == null ? 0 : TriangleIndices.Length;

			Array.Resize<IndexTriangle>(ref this.TriangleIndices, prevTrCount + 1);
			// With 10 existing vertices the new triangle is (10,11,12).
			var tr = new IndexTriangle(prevVertexCount, 1 + prevVertexCount, 2 + prevVertexCount);
			TriangleIndices[prevTrCount] = tr;

			// recompile
			RegenMode = regenType.RegenAndCompile;

			// Weld vertices
			if (weldNow)
			{
				Weld();
			}
		}

		/// <summary>
		/// Merges a triangle with the mesh.
		/// </summary>
		/// <param name="triangle">The triangle.</param>
		public void MergeWith(Triangle triangle)
		{
			MergeWith(triangle, true);
		}

		/// <summary>
		/// Describes a loop vertex together with its shared edge.
		/// </summary>
		private sealed class LoopVertex : System.ICloneable
		{
			public devDept.Geometry.Point3D Vertex;
			public SharedEdge Edge;

			/// <summary>
			/// Initializes a new instance of the <see cref="LoopVertex"/> class.
			/// </summary>
			public LoopVertex(Point3D vertex, SharedEdge sharedEdge)
			{
				this.Vertex = vertex;
				this.Edge = sharedEdge;
			}

			/// <summary>
			/// Checks for matching vertices.
			/// </summary>
			/// <param name="ise">The other loop vertex.</param>
			/// <returns>true if the vertices match, false otherwise</returns>
			public bool HasSameVertex(LoopVertex ise)
			{
				// Equality looks at the vertex only. The shared edge plays no part.
				return Vertex == ise.Vertex;
			}

			public object Clone()
			{
				// The vertex is cloned but the same SharedEdge instance is kept.
				var ses = new LoopVertex((Point3D)((Point2D)Vertex).Clone(), Edge);
				return ses;
			}

			public override bool Equals(object obj)
			{
				if (!(obj is LoopVertex))
				{
					return false;
				}
				return HasSameVertex((LoopVertex)obj);
			}

			public static bool operator==(LoopVertex ise1, LoopVertex ise2)
			{
				// object.Equals handles nulls first: two nulls are equal, and one null is unequal.
				return object.Equals(ise1, ise2);
			}

			public static bool operator!=(LoopVertex ise1, LoopVertex ise2)
			{
				return !object.Equals(ise1, ise2);
			}
		}

        /// <summary>
        /// Holds a weight together with a set of edge lines.
        /// </summary>
        internal sealed class EdgeDrawData
		{
            public double Weight;
            public devDept.Geometry.IndexLine[] Lines;
            public devDept.Geometry.IndexLine[] Edges2;
            public double Displacement;
            public double wireframeOffset;
        }

		/// <summary>
		/// Represents a reference to a triangle vertex.
		/// </summary>
		private struct TriangleVertexRef
		{
			internal int Index;
			internal byte Flags;

			/// <summary>
			/// Flags start at 0 when none are given.
			/// </summary>
			internal TriangleVertexRef(int b)
			{
				Index = b;
				Flags = 0;
			}

			internal TriangleVertexRef(int b, byte byt)
			{
				Index = b;
				Flags = byt;
			}
		}

		/// <summary>
		/// Sorting class for a Set of Shared Edges
		/// </summary>
		internal sealed class EdgeKeyComparer : System.Collections.Generic.IComparer<EdgeRecord>
        {
			/// <summary>
			/// Records sort by Order, then by shared edge index. They compare equal only when both
			/// match.
			/// </summary>
			public int Compare(EdgeRecord x, EdgeRecord y)
			{
				if (x.Order < y.Order)
				{
					return -1;
				}
				if (x.Order > y.Order)
				{
					return 1;
				}
				if (x.SharedEdgeIndex() < y.SharedEdgeIndex())
				{
					return -1;
				}
				if (x.SharedEdgeIndex() > y.SharedEdgeIndex())
				{
					return 1;
				}
				return 0;
			}
		}

		/// <summary>
		/// Stores the information of a single edge.
		/// </summary>
		internal sealed partial class EdgeRecord
        {
			public devDept.Geometry.SharedEdge Edge;
			public int Order;
			public bool Flagged;
			internal devDept.Geometry.Point3D Point;
			public EdgeKind Owner;

			/// <summary>
			/// Initializes a new instance of the <see cref="EdgeRecord"/> class.
			/// </summary>
			internal EdgeRecord()
			{
				// The default constructor creates an empty SharedEdge so Edge is never null.
				Edge = new SharedEdge();
			}

			internal EdgeRecord(int sect, devDept.Geometry.Point3D vert, EdgeKind epo, SharedEdge sEdge)
			{
				Order = sect;
				Point = vert;
				Edge = sEdge;
				Owner = epo;
			}

			public override string ToString()
			{
				return string.Format(ResourceStrings.GetString(1484009666), Order, SharedEdgeIndex(), Flagged);
			}

			private int otherVertex = -1;

			/// <summary>Sets the vertex at the other end of the edge from Order.</summary>
			internal void SetOtherVertex(int vertex) { otherVertex = vertex; }
			internal void OtherVertex(int vertex) { otherVertex = vertex; }

			/// <summary>The vertex at the other end of the edge (the key's second index).</summary>
			internal int OtherVertex() { return otherVertex; }

			/// <summary>The second sort key of the record: the other vertex of the edge.</summary>
			internal int SharedEdgeIndex() { return otherVertex; }

			/// <summary>True when the shared edge has no second triangle.</summary>
			internal bool IsIsolated() { return Edge == null || Edge.Dad < 0; }
		}

		/// <summary>
		/// Sorting class for a Set of Sections
		/// </summary>
		internal sealed class EdgeComparer : System.Collections.Generic.IComparer<EdgeRecord>
        {
			/// <summary>
			/// Records compare by Order only, so two different edges with the same Order compare
			/// equal.
			/// </summary>
			public int Compare(EdgeRecord x, EdgeRecord y)
			{
				if (x.Order < y.Order)
				{
					return -1;
				}
				if (x.Order > y.Order)
				{
					return 1;
				}
				return 0;
			}
		}
        #endregion

        #region IFace Members

        /// <summary>
        /// Helper class that stores a list of indexes to triangles sharing common shading attributes (material, color, etc.)
        /// </summary>
        public class FaceCollection : VelsadexDisposableCollection<FaceElement>
        {
            /// <summary>
            /// Clears the collection when the given list has no selected items.
            /// </summary>
            /// <param name="selectedFaces"></param>
            public void ClearIfNotSelected(List<ViewportLayout.SelectionInfoSubItems> selectedFaces)
            {
                // The collection is emptied only when no item in the given list is selected.
                if (!ViewportLayout.SelectionInfoSubItems.HasAnySelected<ViewportLayout.SelectionInfoSubItems>(selectedFaces))
                    base.Clear();
            }
        }

        /// <summary>
        /// Helper class that contains additional Entity properties, such as a list of triangle indexes.
        /// </summary>
        public class FaceElement : IDisposable
        {
            private List<int> _triangles;
            internal EntityGraphicsData graph = new EntityGraphicsData();

            public FaceElement(List<int> triangles)
            {
                Triangles = triangles;

                // The graphics data is parented to this element before it is used.
                graph.SetParent(this);
            }

            public List<int> Triangles
            {
                get { return _triangles; }
                set { _triangles = value; }
            }

            public void Dispose()
            {
                // Disposing the element disposes its graphics data.
                graph.Dispose();
            }
        }

        #endregion

        #region IFaceSelectable Members

        internal delegate void FaceSelectionCallback(DrawParams drawParams);
        #endregion
    }
}
