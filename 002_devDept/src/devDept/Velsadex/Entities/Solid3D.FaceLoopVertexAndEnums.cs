using System;
using System.Text;
using System.Collections.Generic;
using System.Collections;
using System.Drawing;
using System.Runtime.Serialization;
using System.Xml.Linq;
using devDept.Geometry;
using devDept.Graphics;
using System.Xml.Serialization;
using System.Linq;

namespace devDept.Velsadex.Entities
{
	#region Solid3D

	/// <inheritdoc cref="Solid3D" />
	public partial class Solid3D
	{
		#region Face

		/// <summary>
		/// Represents a solid face.
		/// </summary>
		public partial class Face : ISerializable, ICloneable
		{
			/// <inheritdoc />
			public XElement GetXElement()
			{
				XElement faceXml = new XElement("Face", new XAttribute("Sense", Convert.ToByte(Sense)));

				// Surface
				XElement surfaceXml = new XElement("Surface");
				surfaceXml.Add(Surface.GetXElement());
				faceXml.Add(surfaceXml);

				// Loops
				XElement loopsXml = new XElement("Loops");
				foreach (Loop loop in Loops)
					loopsXml.Add(loop.GetXElement());
				faceXml.Add(loopsXml);

				return faceXml;
			}

			/// <summary>
			/// Gets/sets an (optional) face color.
			/// </summary>
			public Color? Color { get; set; }

			/// <summary>
			/// Checks whether this face and another one lie on the same plane, computing and caching the face planes on demand.
			/// </summary>
			/// <param name="face2">The other face.</param>
			/// <param name="sameSense">True if the plane normals are opposite.</param>
			/// <returns>True if both faces are planar and coplanar</returns>
			internal bool IsOppositePlanar(Face face2, out bool sameSense)
			{
				Face face1 = this;
				Plane p1 = null;
				Plane p2 = null;

				sameSense = false;

				// The plane check runs at most once per face. planeAlreadySet is set even when the
				// surface is not planar, so later calls skip the IsPlanar test. A face with null
				// Parametric is not marked, and is tested again next time.
				if (face1.planeAlreadySet)
					p1 = face1.plane;
				else
				{
					if (face1.Parametric == null)
						return false;

					// Only the first surface is tested, with a fixed 1e-9 tolerance.
					if (face1.Parametric[0].IsPlanar(1e-9, out p1))
						face1.plane = p1;

					face1.planeAlreadySet = true;
				}

				if (p1 == null)
					return false;

				if (face2.planeAlreadySet)
					p2 = face2.plane;
				else
				{
					if (face2.Parametric == null)
						return false;

					if (face2.Parametric[0].IsPlanar(1e-9, out p2))
						face2.plane = p2;

					face2.planeAlreadySet = true;
				}

				if (p2 == null)
					return false;

				// Coplanar means the intersection is a whole plane. sameSense is set when the
				// normals are opposite, so callers get true here for faces that face each other.
				if (Plane.Intersection(p1, p2, out Segment3D _) == planeIntersectionType.Plane)
				{
					// Coplanar
					sameSense = Vector3D.AreOpposite(p1.AxisZ, p2.AxisZ);
					return true;
				}

				return false;
			}

			/// <summary>
			/// Checks whether this face and another one are coincident, collecting the pairs of common edges.
			/// </summary>
			internal bool MatchLoopEdges(Face face2, Edge[] edges1, Edge[] edges2, double tol, ref Dictionary<int, int> commonEdges)
			{
				Face face1 = this;

				// To be coincident they must be geometrically coincident
				if (!face1.IsOppositePlanar(face2, out var areParallelSameSense) || !areParallelSameSense)
					return false;

				// To be coincident they must have the same number of Loops
				if (face1.Loops.Length != face2.Loops.Length)
					return false;

				// Loops[0] throws on a face with no loops. Only the first loop's segment count is
				// compared.
				var loop1 = face1.Loops[0];
				var loop2 = face2.Loops[0];

				// To be coincident their first outer Loop must have the same number of Edges
				if (loop1.Segments.Length != loop2.Segments.Length)
					return false;

				var dstList = new List<ICurve>();
				// Trim curves are cloned so that removing items from these lists never touches the
				// face's own trimming.
				foreach (ICurve trimCurve1 in face1.Parametric[0].Trimming.ContourList)
				foreach (TrimCurve curve1 in trimCurve1.GetIndividualCurves())
					dstList.Add((ICurve)curve1.Clone());

				var srcList = new List<ICurve>();
				foreach (ICurve trimCurve2 in face2.Parametric[0].Trimming.ContourList)
				foreach (TrimCurve curve2 in trimCurve2.GetIndividualCurves())
					srcList.Add((ICurve)curve2.Clone());

				// When both faces have zero trim curves, the loop below does not run and the
				// method returns true.
				if (dstList.Count != srcList.Count)
					return false;

				for (var iDst = 0; iDst < dstList.Count; iDst++)
				{
					var curve1 = ((TrimCurve)dstList[iDst]).Edge;

					var srcCount = srcList.Count;
					int iSrc;
					for (iSrc = 0; iSrc < srcCount; iSrc++)
					{
						var curve2 = ((TrimCurve)srcList[iSrc]).Edge;

						// An untested curve whose edge index is already a key is dropped, and the
						// scan for the current curve ends. Because the scan broke early, this does
						// not count as a failure below.
						if (commonEdges.ContainsKey(srcList[iSrc].EdgeIndex))
						{
							// this is one of the edges that i need to have in common, remove it from the list of untested curves
							srcList.RemoveAt(iSrc);
							break;
						}

						if (UtilityEx.AreEdgesGeometricallyCoincident(curve1, curve2))
						{
							// found a common edge
							commonEdges.Add(srcList[iSrc].EdgeIndex, dstList[iDst].EdgeIndex);
							srcList.RemoveAt(iSrc);
							break;
						}
					}

					// The scan ran to the end without a break while untested curves remain, so the
					// current curve has no partner.
					if (srcList.Count != 0 && iSrc == srcCount)
						return false; // no common edges found for the current one
				}

				// Success requires every curve of face2 to be consumed, not just every curve of
				// face1 to be visited.
				if (srcList.Count == 0)
				{
					// every curve in list 1 has a coincident curve in list 2
					return true;
				}

				return false;
			}

			/// <summary>
			/// Remaps the edge indices of the trimming curves.
			/// </summary>
			internal void RemapEdgeIndices(Dictionary<int, int> hashTable, double toleranceAbsolute)
			{
				if (Parametric == null)
					return;
				for (var i = 0; i < Parametric.Length; i++)
				{
					var trimming = Parametric[i].Trimming;
					for (var j = 0; j < trimming.ContourList.Count; j++)
					{
						var trimCurves = trimming.ContourList[j].GetIndividualCurves();
						for (var k = 0; k < trimCurves.Length; k++)
						{
							if (trimCurves[k].EdgeIndex == -1)
								((TrimCurve)trimCurves[k]).Edge.Length();

							((TrimCurve)trimCurves[k]).FromBooleanIntersection = false;

							// Update indices into the perimeter edges array
							if (trimCurves[k].EdgeIndex != -1)
								if (hashTable.TryGetValue(trimCurves[k].EdgeIndex, out var newtrimCurveIndex))
									trimCurves[k].EdgeIndex = newtrimCurveIndex;
						}
					}
				}
			}

			/// <summary>
			/// Replaces a curve index in the face loops.
			/// </summary>
			internal bool ReplaceCurveIndex(int oldIndex, int newIndex)
			{
				var bModified = false;
				foreach (var loop in Loops)
					for (var i = 0; i < loop.Segments.Length; i++)
						if (loop.Segments[i].CurveIndex == oldIndex)
						{
							// OrientedEdge is a struct, so this must assign through the array
							// element. Copying it to a local and changing the copy would leave the
							// loop unchanged.
							loop.Segments[i].CurveIndex = newIndex;
							bModified = true;
						}

				// Returns true if at least one segment in any loop referred to oldIndex.
				return bModified;
			}
		}
		#endregion

		#region Loop

		/// <summary>
		/// Represents a face loop made of oriented edges.
		/// </summary>
		[Serializable]
		public class Loop : ISerializable, ICloneable
		{
			/// <summary>
			/// Loop sense.
			/// Different from OrientedEdge.Sense, that represents the relative orientation of the edge that must be taken into account in the loop to avoid a gap.
			/// </summary>
			public bool Sense;

			/// <summary>
			/// Loop segments represented as Edges.
			/// </summary>
			public OrientedEdge[] Segments;

			/// <summary>
			/// Constructor.
			/// </summary>
			/// <param name="segments">Loop segments.</param>
			public Loop(OrientedEdge[] segments)
			{
				Segments = segments;
				Sense = true;
			}

			/// <summary>
			/// Constructor.
			/// </summary>
			/// <param name="segments">Loop segments.</param>
			/// <param name="sense">The sense of the face loop.</param>
			public Loop(OrientedEdge[] segments, bool sense)
			{
				Segments = segments;
				Sense = sense;
			}

			/// <inheritdoc />
			protected Loop(Loop another)
			{
				// Elements are structs, so the new array holds independent copies. Changing a
				// segment of the clone does not change the original.
				Segments = new OrientedEdge[another.Segments.Length];
				for (int i = 0; i < another.Segments.Length; i++)
					Segments[i] = another.Segments[i];

				Sense = another.Sense;
			}

			/// <inheritdoc />
			public Loop(SerializationInfo info, StreamingContext ctxt)
			{
				Segments = (OrientedEdge[])info.GetValue("Segments", typeof(OrientedEdge[]));
				Sense = info.GetBoolean("Sense");
			}

			/// <inheritdoc />
			public virtual object Clone()
			{
				return new Loop(this);
			}

			/// <inheritdoc />
			public void GetObjectData(SerializationInfo info, StreamingContext ctxt)
			{
				info.AddValue("Segments", Segments);
				info.AddValue("Sense", Sense);
			}

			/// <inheritdoc />
			public override string ToString()
			{
				StringBuilder sb = new StringBuilder();
				foreach (OrientedEdge e in Segments)
					sb.Append(e.CurveIndex + ", ");

				return String.Format("Curves: {0} - Sense: {1}", sb, Sense);
			}

			/// <inheritdoc />
			public XElement GetXElement()
			{
				// Sense is written as 0 or 1. Face.GetXElement writes its Sense as a byte instead.
				XElement loopXml = new XElement("Loop", new XAttribute("Sense", Convert.ToInt16(Sense)));
				foreach (OrientedEdge edge in Segments)
					loopXml.Add(new XElement("Edge", new object[] { new XAttribute("CurveIndex", edge.CurveIndex), new XAttribute("Sense", Convert.ToInt16(edge.Sense)) }));
				return loopXml;
			}

			/// <summary>
			/// This changes the loop in place when Sense is false. After the call Sense is always
			/// true, so a second call returns the same array.
			/// </summary>
			internal OrientedEdge[] GetSegmentsInOrder()
			{
				if (!Sense)
					ReverseOrientation();

				return Segments;
			}

			/// <summary>
			/// Reversing the order also flips each edge sense, so the loop still joins end to
			/// start. For example, (3,true),(5,false) becomes (5,true),(3,false).
			/// </summary>
			internal void ReverseOrientation()
			{
				OrientedEdge[] newOrientedEdges = Segments.Reverse().ToArray();
				for (int j = 0; j < newOrientedEdges.Length; j++)
					newOrientedEdges[j] = new OrientedEdge(newOrientedEdges[j].CurveIndex, !newOrientedEdges[j].Sense);

				Segments = newOrientedEdges;
				Sense = true;
			}
		}
		#endregion

		#region OrientedEdge

		/// <summary>
		/// A face loop unit structure containing an Edge with orientation respect to the face itself.
		/// </summary>
		[Serializable]
		public struct OrientedEdge
		{
			#region Constructor
			/// <summary>
			/// Constructor.
			/// </summary>
			/// <param name="curveIndex">Index of the curve in the edges array of the solid.</param>
			/// <param name="sense">True if the edge is oriented according to the edge direction; otherwise false.</param>
			public OrientedEdge(int curveIndex, bool sense = true)
			{
				CurveIndex = curveIndex;
				Sense = sense;
			}
			#endregion

			/// <summary>
			/// Index of the curve in the edges array of the solid.
			/// </summary>
			public int CurveIndex;

			/// <summary>
			/// True if the edge is oriented according to the edge direction; otherwise false.
			/// </summary>
			public bool Sense;

			/// <inheritdoc />
			public override string ToString()
			{
				return $"Curve:{CurveIndex}, Sense:{Sense}";
			}

			/// <summary>
			/// Returns oriented curve.
			/// </summary>
			public ICurve GetOrientedCurve(Edge[] edges)
			{
				// The edge curve is cloned so that Reverse does not flip the curve shared through
				// the solid's edge array.
				ICurve curve = (ICurve)((Entity)edges[CurveIndex].Curve).Clone();

				if (!Sense)
					curve.Reverse();

				return curve;
			}

			/// <summary>
			/// Returns start point.
			/// </summary>
			public Point3D GetStartVertex(IList<Point3D> vertices, IList<Edge> edges)
			{
				// This reads the vertex index stored on the edge. GetStartPoint instead reads the
				// curve geometry.
				return vertices[Sense ? edges[CurveIndex].StartPointIndex : edges[CurveIndex].EndPointIndex];
			}

			/// <summary>
			/// Returns start point.
			/// </summary>
			public Point3D GetStartPoint(IList<Edge> edges)
			{
				if (!Sense)
					return edges[CurveIndex].Curve.EndPoint;

				return edges[CurveIndex].Curve.StartPoint;
			}

			/// <summary>
			/// Returns end point.
			/// </summary>
			public Point3D GetEndVertex(IList<Point3D> vertices, IList<Edge> edges)
			{
				return vertices[Sense ? edges[CurveIndex].EndPointIndex : edges[CurveIndex].StartPointIndex];
			}

			/// <summary>
			/// Returns end point.
			/// </summary>
			public Point3D GetEndPoint(IList<Edge> edges)
			{
				if (!Sense)
					return edges[CurveIndex].Curve.StartPoint;

				return edges[CurveIndex].Curve.EndPoint;
			}
		}
		#endregion

		#region TessellationMesh
		/// <inheritdoc />
		public class TessellationMesh : Mesh
		{
			/// <inheritdoc />
			public TessellationMesh(IList<Point3D> vertices, IList<IndexTriangle> triangles)
				: base(vertices, triangles)
			{
			}

			/// <inheritdoc />
			protected TessellationMesh(TessellationMesh another)
				: base(another)
			{
				// Texture parameters are not part of the base Mesh copy, so they are copied here.
				TextureScaleU = another.TextureScaleU;
				TextureScaleV = another.TextureScaleV;
				TextureOffsetU = another.TextureOffsetU;
				TextureOffsetV = another.TextureOffsetV;
			}

			/// <inheritdoc />
			public override object Clone()
			{
				return new TessellationMesh(this);
			}


			/// <summary>
			/// Gets/sets texture U coordinate scaling.
			/// </summary>
			public float TextureScaleU
			{
				get { return textureScaleU; }
				set { textureScaleU = value; }
			}

			/// <summary>
			/// Gets/sets texture V coordinate scaling.
			/// </summary>
			public float TextureScaleV
			{
				get { return textureScaleV; }
				set { textureScaleV = value; }
			}

			/// <summary>
			/// Gets/sets texture U coordinate offset.
			/// </summary>
			public float TextureOffsetU
			{
				get { return textureOffsetU; }
				set { textureOffsetU = value; }
			}

			/// <summary>
			/// Gets/sets texture V coordinate offset.
			/// </summary>
			public float TextureOffsetV
			{
				get { return textureOffsetV; }
				set { textureOffsetV = value; }
			}

			/// <summary>
			/// The defaults, offset 0 and scale 1, leave texture coordinates unchanged.
			/// </summary>
			float textureOffsetU = 0.0f;
			float textureOffsetV = 0.0f;
			float textureScaleU = 1.0f;
			float textureScaleV = 1.0f;
		}
		#endregion

		#region Vertex

		/// <summary>
		/// Model vertex (3D point).
		/// </summary>
		[Serializable]
		public class Vertex : Point3D
		{
			internal bool Visited;

			/// <summary>
			/// Indices of the parent edges.
			/// </summary>
			public int[] Parents;

			#region Constructors

			/// <summary>
			/// Vertex constructor.
			/// </summary>
			/// <param name="x">X coordinate.</param>
			/// <param name="y">Y coordinate.</param>
			/// <param name="z">Z coordinate.</param>
			public Vertex(double x, double y, double z = 0)
				: base(x, y, z)
			{
				Visited = false;
			}

			/// <summary>
			/// Vertex constructor.
			/// </summary>
			/// <param name="coords">X,Y,Z,W vertex coordinates in array format.</param>
			public Vertex(double[] coords)
				: base(coords)
			{
				Visited = false;
			}

			/// <inheritdoc />
			protected Vertex(Vertex another)
				: base(another)
			{
				// Parents is copied into a new array, so ReplaceParent on the clone does not
				// change the original.
				if (another.Parents != null)
				{
					Parents = new int[another.Parents.Length];
					Array.Copy(another.Parents, Parents, another.Parents.Length);
				}

				// A clone always starts unvisited, whatever the source's traversal state.
				Visited = false;
			}

			/// <summary>
			/// ISerializable constructor.
			/// </summary>
			/// <param name="info">SerializationInfo.</param>
			/// <param name="ctxt">StreamingContext.</param>
			public Vertex(SerializationInfo info, StreamingContext ctxt)
				: base(info.GetDouble("X"), info.GetDouble("Y"), info.GetDouble("Z"))
			{
				Parents = (int[])info.GetValue("Parents", typeof(int[]));
			}

			#endregion

			#region PublicMethods

			/// <inheritdoc />
			public override object Clone()
			{
				return new Vertex(this);
			}

			/// <summary>
			/// Dump
			/// </summary>
			/// <returns>string</returns>
			public string Dump()
			{
				StringBuilder sb = new StringBuilder();

				sb.AppendLine("Vertex:" + ToString());

				if (Parents != null)
				{
					if (Parents.Length > 1)
					{
						sb.Append("Parents:" + Parents[0]);
						for (int j = 1; j < Parents.Length; j++)
							sb.Append(", " + Parents[j]);
					}
					else if (Parents.Length == 1)
						sb.AppendLine("Parents:" + Parents[0]);
				}

				return sb.ToString();
			}

			/// <inheritdoc />
			public void GetObjectData(SerializationInfo info, StreamingContext ctxt)
			{
				info.AddValue("X", X);
				info.AddValue("Y", Y);
				info.AddValue("Z", Z);
				info.AddValue("Parents", Parents);
			}

			/// <inheritdoc />
			public override XElement GetXElement()
			{
				XElement vertexXml = new XElement("Vertex", new XAttribute("Parents", Utility.IntArrayToString(Parents)));
				vertexXml.Add(base.GetXElement());

				return vertexXml;
			}
			#endregion

			/// <summary>Adds an edge to the parents (once).</summary>
			internal void AddParent(int edgeIndex)
			{
				if (Parents == null)
					Parents = new[] { edgeIndex };
				else if (Array.IndexOf(Parents, edgeIndex) < 0)
				{
					Array.Resize(ref Parents, Parents.Length + 1);
					Parents[Parents.Length - 1] = edgeIndex;
				}
			}

			/// <summary>Replaces the parent edge oldID with newID.</summary>
			internal void jbx(int oldID, int newID)
			{
				ReplaceParent(oldID, newID);
			}

			/// <summary>True when edge i is one of the parents.</summary>
			internal bool HasParent(Edge[] edges, int i)
			{
				return Parents != null && Array.IndexOf(Parents, i) >= 0;
			}

			internal void RemoveParent(int oldID)
			{
				if (Parents == null || Parents.Length == 0)
					return;

				// Every occurrence of oldID is removed. The result may be an empty array, but
				// never null here.
				List<int> newParents = new List<int>(Parents.Length);
				for (int i = 0; i < Parents.Length; i++)
					if (Parents[i] != oldID)
						newParents.Add(Parents[i]);

				Parents = newParents.ToArray();
			}

			internal void ReplaceParent(int oldID, int newID)
			{
				if (Parents == null)
					return;

				// Every occurrence is replaced in place, keeping the array's length and order.
				for (int i = 0; i < Parents.Length; i++)
					if (Parents[i] == oldID)
						Parents[i] = newID;
			}

			internal bool HasParallelTangents(Edge[] edges, int thisVertexIndex)
			{
				// Parents must be non-null here. Only a vertex joining exactly two edges
				// qualifies.
				if (Parents.Length != 2)
					return false;

				int p0 = Parents[0];
				int p1 = Parents[1];

				// The same edge listed twice, as at a closed edge's seam, is not treated as a
				// pair.
				if (p0 == p1)
					return false;

				if (edges[p0].Curve.GetType() != edges[p1].Curve.GetType())
					return false;

				// The tangent is taken at the end that touches this vertex. If the edge does not
				// start here, its end tangent is used.
				Vector3D tan0 = edges[p0].StartPointIndex == thisVertexIndex ? edges[p0].Curve.StartTangent : edges[p0].Curve.EndTangent;
				Vector3D tan1 = edges[p1].StartPointIndex == thisVertexIndex ? edges[p1].Curve.StartTangent : edges[p1].Curve.EndTangent;

				return Vector3D.AreParallel(tan0, tan1);
			}
		}
		#endregion

		internal enum SplitEdgeStatus
		{
			NotAssigned,
			Included,
			NeedToTrim,
			Discarded,
			StartFromVertex,
			EndToVertex,
			OnBothEdges,
			NewEdge,
			MiddleSubEdge,
			Excluded,
			Untouched
		}

		/// <summary>
		/// Specifies the boolean operation between solids.
		/// </summary>
		public enum booleanOperationType
		{
			/// <summary>
			/// Is a function that returns a solid that is a combination of two solids. If S1 and S2 are two solids represented by a list of surfaces, S3 = S1 ∪ S2 is the set of surfaces that cover the volumes of S1 and S2.
			/// </summary>
			Union,
			/// <summary>
			/// Is a function that returns a solid that is common between two solids. If S1 and S2 are two solids represented by a list of surfaces, S3 = S1 ∩ S2 is the set of surfaces that are in S1 and S2.
			/// </summary>
			Intersection,
			/// <summary>
			/// Is a function that returns the subtraction of one solid from another. If S1 and S2 are two solids represented by a list of surfaces, S3 = S1 - S2 is the set of surfaces that cover the volumes of S1, removing the ones also existing in S2.
			/// </summary>
			Difference
		};

		/// <summary>
		/// Specifies how silhouettes are drawn.
		/// </summary>
		public enum silhouettesDrawingType
		{
			/// <summary>
			/// Draws standard silhouettes.
			/// </summary>
			Standard,
			/// <summary>
			/// Don't draw silhouettes for planar faces.
			/// </summary>
			SkipPlanars,
			/// <summary>
			/// Skip drawing silhouettes for inward portion of rotational solids faces with angle not greater than 360°
			/// </summary>
			SkipInwardPrimitives
		}
	}

	#endregion
}
