using System;
using System.Collections.Generic;
using devDept.Geometry;
using System.Text;
using System.Drawing;
using System.Threading.Tasks;
using System.Linq;
using devDept.Graphics;
using System.Collections.Concurrent;

namespace devDept.Velsadex.Entities
{
	/// <summary>
	/// Represents 3D Boundary Representation(B-rep) solid.
	/// </summary>
	public partial class Solid3D : Entity, IFace, ISelectableEntity, IFaceSelectable
	{
		/// <summary>
		/// When true activates the recycle of <see cref="Face.Tessellation">Face.Tessellation</see> and of <see cref="Face.innerTessellation">Face.innerTessellation</see> stored in the <see cref="Faces">Faces</see> and <see cref="Inners">Inners</see> objects of the Solid.<br />
		/// Use in case of a <see cref="Rebuild()">Rebuild()</see> which does not alter topology or in case of a <see cref="TransformBy(Transformation)">TransformBy()</see> that does not reverse the solid.<br />
		/// Default is false because most of the time is necessary to redo the tessellation altogether.
		/// </summary>
		public static bool RecycleTessellation
		{
			get { return recycleTessellation; }
			set { recycleTessellation = value; }
		}

		/// <summary>
		/// Gets or sets entities that compose the Solid3D.
		/// </summary>
		public Face[] Faces
		{
			get { return faceArray; }
			set 
			{ 
				faceArray = value;
				// Selection entries index into the old array, so they are cleared, and shells are
				// renumbered for the new faces.
				GetFaceSelectionItems().Clear();
				RebuildShells();
				RegenMode = regenType.RegenAndCompile;
			}
		}

		internal virtual void BuildConvexHull()
		{
			// The hull is built once and then reused until cachedHull is cleared.
			if (cachedHull == null)
			{
				// Passing 0 makes Rebuild fall back to Tolerance, and soft leaves faces whose
				// first parametric surface is trimmed out of the rebuild batch. This runs before
				// Parametric is read below.
				Rebuild(0, true);

				Point3D centroid = new Point3D();
				List<Point3D> parametricVertices = new List<Point3D>(Vertices.Length);

				int count = 0;
				foreach (Face face in Faces)
				{
					foreach (Surface par in face.Parametric)
					{
						Point3D[] limitCorners2d = par.GetUvLimitCorners(out Point3D centroid1, out Point3D min, out Point3D max);

						centroid += centroid1;
						count++;

						parametricVertices.AddRange(limitCorners2d);
					}
				}

				centroid /= count;
				for (int i = 0; i < parametricVertices.Count; i++)
				{
					Vector3D v = new Vector3D(centroid, parametricVertices[i]);
					// Pushes each UV corner away from the centroid by a factor of 1 + Tolerance.
					// With the centroid at (0,0,0), a corner at (10,0,0) and Tolerance 0.01, the
					// corner moves to (10.1,0,0).
					parametricVertices[i] = centroid + v * (1 + Tolerance);
				}

				cachedHull = UtilityEx.ConvexHull(parametricVertices, 0, false);
			}
		}


		/// <summary>
		/// True when any shell face is selected.
		/// </summary>
		public bool IsAnyFaceSelected()
		{
			// Outer faces are checked before any inner shell.
			if (ViewportLayout.SelectionInfoSubItems.IsAnySelected(GetFaceSelectionItems()))
				return true;

			foreach (ViewportLayout.SelectionInfoSubItemsArray subArr in GetInnerFaceSelectionItems())
			{
				foreach (ViewportLayout.SelectionState[] levels in subArr.GetSelectedSubItemLevels())
				{
					if (ViewportLayout.SelectionInfoSubItems.IsAnySelected(levels))
						return true;
				}
			}

			return false;
		}

		/// <summary>
		/// True when any edge is selected.
		/// </summary>
		public bool IsAnyEdgeSelected()
		{
			return ViewportLayout.SelectionInfoSubItems.IsAnySelected(GetEdgeSelectionItems());
		}

		/// <summary>
		/// True when any vertex is selected.
		/// </summary>
		public bool IsAnyVertexSelected()
		{
			return ViewportLayout.SelectionInfoSubItems.IsAnySelected(GetVertexSelectionItems());
		}
		
		internal override List<ViewportLayout.SelectionInfoSubItems> SelectedSubItemsArray0()
		{
			return GetFaceSelectionItems();
		}
		
		/// <summary>
		/// Returns selection state for Shell Face specified by the index parameter.
		/// </summary>
		/// <param name="faceIndex">face index</param>
		/// <param name="parents">hierarchy of nested blocks</param>
		/// <returns>Selection status on the specified shell face</returns>
		public bool GetFaceSelection(int faceIndex, Stack<BlockReference> parents = null) => ViewportLayout.SelectionInfoItemBase.GetSelection<Face>(this, Faces, GetFaceSelectionItems(), faceIndex, parents);

		/// <summary>
		/// Returns selection state for Inner Face specified by shellIndex and faceIndex parameters.
		/// </summary>
		/// <param name="shellIndex">index of the shell containing the face</param>
		/// <param name="faceIndex">face index</param>
		/// <param name="parents">hierarchy of nested blocks</param>
		/// <returns>Selection status on the specified inner face</returns>
		public bool GetFaceSelection(int shellIndex, int faceIndex, Stack<BlockReference> parents = null)
		{
			// Shell 0 is the outer Faces array, and inner shells are 1-based into Inners.
			if (shellIndex == 0)
				return GetFaceSelection(faceIndex, parents);

			int innerShell = shellIndex - 1;

			if (innerShell < 0 || innerShell >= Inners.GetLength(0))
				throw new VelsadexException(Translation.IDS_WRONG_INDEX);

			ViewportLayout.SelectionInfoSubItemsArray arr = ViewportLayout.SelectionInfoItemBase.GetSelectionInfo<ViewportLayout.SelectionInfoSubItemsArray>(parents, this, null, GetInnerFaceSelectionItems(), -1, Inners);

			if (faceIndex >= arr.GetSelectedSubItemLevels()[innerShell].Length)
				throw new VelsadexException(Translation.IDS_WRONG_INDEX);

			return arr.GetSelectedSubItemLevels()[innerShell][faceIndex].IsActive();
		}

		/// <summary>
		///  Marks a shell face as selected or not.
		/// </summary>
		/// <param name="faceIndex">shell face index</param>
		/// <param name="status">Selection state</param>
		/// <param name="parents">hierarchy of nested blocks</param>
		public void SetFaceSelection(int faceIndex, bool status, Stack<BlockReference> parents = null)
		{
			SetFaceSelection(0, faceIndex, status, parents);
		}

		/// <summary>
		/// Marks an inner face as selected or not.
		/// </summary>
		/// <param name="shellIndex">index of the shell containing the face</param>
		/// <param name="faceIndex">inner face index</param>
		/// <param name="status">Selection state</param>
		/// <param name="parents">hierarchy of nested blocks</param>
		public void SetFaceSelection(int shellIndex, int faceIndex, bool status, Stack<BlockReference> parents = null)
		{
			if (shellIndex == 0)
			{
				ViewportLayout.SelectionInfoSubItems.SetSelection<Face>(selectionFilterType.Face, faceIndex, status, this, Faces, GetFaceSelectionItems(), parents);
				return;
			}

			ViewportLayout.SelectionInfoSubItemsArray arr = ViewportLayout.SelectionInfoItemBase.GetSelectionInfo<ViewportLayout.SelectionInfoSubItemsArray>(parents, this, null, GetInnerFaceSelectionItems(), -1, Inners);

			// Valid inner shells run from 1 to the Inners length and map to Inners[shellIndex -
			// 1].
			if (shellIndex > Inners.GetLength(0))
				throw new VelsadexException(Translation.IDS_WRONG_INDEX);
				
			arr.GetSelectedSubItemLevels()[shellIndex - 1][faceIndex].SetActive(status);

			// Updates SelectionMode
			if (IsAnyFaceSelected()) SelectionMode = selectionFilterType.Face;
			else if (SelectionMode == selectionFilterType.Face) SelectionMode = selectionFilterType.Entity;
		}

		/// <summary>
		/// Reset faces selection
		/// </summary>
		/// <param name="parents"></param>
		public void ClearFacesSelection(Stack<BlockReference> parents = null)
		{
			int idx = ViewportLayout.SelectedItemBase.FindIndexInCollection(new ViewportLayout.SelectionInfoSubItems(parents, this), GetFaceSelectionItems());
			if (idx >= 0)
				GetFaceSelectionItems().RemoveAt(idx);
	
			idx = ViewportLayout.SelectedItemBase.FindIndexInCollection(new ViewportLayout.SelectionInfoSubItemsArray(parents, this), GetInnerFaceSelectionItems());
			if (idx >= 0)
				GetInnerFaceSelectionItems().RemoveAt(idx);
		}

		/// <summary>
		/// Reset faces selection for all instances
		/// </summary>
		public void ClearFacesSelectionForAllInstances()
		{
			GetFaceSelectionItems().Clear();
			GetInnerFaceSelectionItems().Clear();
		}

		internal override bool IsSelected(Stack<BlockReference> parents, selectionStatusType selectionState)
		{
			switch (SelectionMode)
			{
				case selectionFilterType.Entity:
					return base.IsSelected(parents, selectionState);

				case selectionFilterType.Face:
					// Outer-face entries are checked first. If this entity has one, inner shells
					// are not consulted.
					if (GetFaceSelectionItems().Count > 0)
					{
						ViewportLayout.SelectionInfoSubItems sel = null;
						if (ViewportLayout.SelectionInfoItem.GetSelectionInfoItemType(parents, this, GetFaceSelectionItems(), ref sel))
							return ViewportLayout.SelectionInfoSubItems.SelectionMatches(sel.SelectedSubItemLevel, selectionState);
					}

					if (GetInnerFaceSelectionItems().Count > 0)
					{
						ViewportLayout.SelectionInfoSubItemsArray selInfoArr = null;
						if (ViewportLayout.SelectionInfoItem.GetSelectionInfoItemType(parents, this, GetInnerFaceSelectionItems(), ref selInfoArr))
							return ViewportLayout.SelectionInfoSubItemsArray.SelectionMatches(selInfoArr.GetSelectedSubItemLevels(), selectionState);
					}

					return false;

				case selectionFilterType.Edge:
					if (GetEdgeSelectionItems().Count > 0)
					{
						ViewportLayout.SelectionInfoSubItems sel = null;
						if (ViewportLayout.SelectionInfoItem.GetSelectionInfoItemType(parents, this, GetEdgeSelectionItems(), ref sel))
							return ViewportLayout.SelectionInfoSubItems.SelectionMatches(sel.SelectedSubItemLevel, selectionState);
					}

					return false;

				case selectionFilterType.Vertex:
					if (GetVertexSelectionItems().Count > 0)
					{
						ViewportLayout.SelectionInfoSubItems sel = null;
						if (ViewportLayout.SelectionInfoItem.GetSelectionInfoItemType(parents, this, GetVertexSelectionItems(), ref sel))
							return ViewportLayout.SelectionInfoSubItems.SelectionMatches(sel.SelectedSubItemLevel, selectionState);
					}
					return false;

				default:
					break;
			}
			
			return false;
		}

		internal override void SetSelectionStatus(selectionStatusType selectionState)
		{
			ViewportLayout.SelectionInfoSubItems.SetSelection(selectionState, this, GetFaceSelectionItems());

			// A temporary state clears only that flag on inner faces and keeps the other states.
			// Any other state drops inner face selection entirely and leaves Face mode.
			if (selectionState == selectionStatusType.Temporary)
			{
				foreach (ViewportLayout.SelectionInfoSubItemsArray subArr in GetInnerFaceSelectionItems())
				{
					foreach (ViewportLayout.SelectionState[] arr in subArr.GetSelectedSubItemLevels())
						for (int i = 0; i < arr.Length; i++)
							arr[i].ClearFlag(selectionState);
				}
			}
			else
			{
				GetInnerFaceSelectionItems().Clear();
				if (SelectionMode == selectionFilterType.Face)
					SelectionMode = selectionFilterType.Entity;
			}
		}

		/// <summary>
		/// Marks a shell face as selected or not
		/// </summary>
		/// <param name="faceIndex">shell face index</param>
		/// <param name="selectionState">Selection state</param>
		/// <param name="parents">hierarchy of nested blocks</param>
		[Obsolete("Use SetFaceSelection()")]
		public void SelectFace(int faceIndex, bool selectionState, Stack<BlockReference> parents = null)
		{
			SelectFace(0, faceIndex, selectionState, parents);
		}

		/// <summary>
		/// Marks an inner face as selected or not
		/// </summary>
		/// <param name="shellIndex">index of the shell containing the face</param>
		/// <param name="faceIndex">inner face index</param>
		/// <param name="selectionState">Selection state</param>
		/// <param name="parents">hierarchy of nested blocks</param>
		[Obsolete("Use SetFaceSelection()")]
		public void SelectFace(int shellIndex, int faceIndex, bool selectionState, Stack<BlockReference> parents = null)
		{
			SetFaceSelection(shellIndex, faceIndex, selectionState, parents);
		}

		internal override List<ViewportLayout.SelectedSubItem> GetSelectedSubItems(Stack<BlockReference> parents, selectionStatusType selectionState)
		{
			List<ViewportLayout.SelectedSubItem> list = new List<ViewportLayout.SelectedSubItem>();

			int offset = 0;

			// Shell faces
			ViewportLayout.SelectionInfoSubItems sel = ViewportLayout.SelectionInfoItemBase.GetSelectionInfo<ViewportLayout.SelectionInfoSubItems>(parents, this, null, GetFaceSelectionItems(), Faces.Length, null);
			// The id is 0 for shell faces and 1..n for inner shells, the same numbering as
			// shellInd in DrawForSelectionFaces.
			list.AddRange(CollectSelectedSubItems<ViewportLayout.SelectedFace>(selectionState, parents, this, sel.SelectedSubItemLevel, offset++));

			// Inner faces
			ViewportLayout.SelectionInfoSubItemsArray selInfoArr = ViewportLayout.SelectionInfoItemBase.GetSelectionInfo<ViewportLayout.SelectionInfoSubItemsArray>(parents, this, null, GetInnerFaceSelectionItems(), -1, Inners);
			if (selInfoArr.GetSelectedSubItemLevels() != null)
			{
				for (int i = 0; i < Inners.Length; i++)
				{
					list.AddRange(CollectSelectedSubItems<ViewportLayout.SelectedFace>(selectionState, parents,
						this, selInfoArr.GetSelectedSubItemLevels()[i], offset++));
				}
			}

			return list;
		}

		internal static List<ViewportLayout.SelectedSubItem> CollectSelectedSubItems<T>(selectionStatusType selectionState, Stack<BlockReference> parents,
			ISelectableItem that, ViewportLayout.SelectionState[] items, int id)
			where T : ViewportLayout.SelectedSubItem, new()
		{
			List<ViewportLayout.SelectedSubItem> list = new List<ViewportLayout.SelectedSubItem>();

			if (items != null)
			{
				for (int i = 0; i < items.Length; i++)
				{
					if (items[i].IsFlagSet(selectionState))
					{
						T temp = new T();
						temp.Init(parents, that, i, id, -1, null);
						list.Add(temp);

						// Collecting clears the flag it matched, so a second call with the same
						// state returns nothing for these items.
						items[i].ClearFlag(selectionState);
					}
				}
			}

			return list;
		}
		
		/// <summary>
		/// Gets or sets the shells that make up the Solid.
		/// </summary>
		public Face[][] Inners
		{
			get { return innerArray; }
			set
			{
				innerArray = value;
				// Inner selection indexes the old shells, so it is cleared before renumbering.
				GetInnerFaceSelectionItems().Clear();
				RebuildShells();
				RegenMode = regenType.RegenAndCompile;
			}
		}

		/// <summary>
		/// Releases the resources used by the Solid3D.
		/// </summary>
		public override void Dispose()
		{
			base.Dispose();
			DisposeTessellation();

			// Edge curves are disposed before the faces of every shell.
			foreach (Edge e in Edges)
				((Entity)e.Curve).Dispose();

			DisposeFaces(faceArray);
			if (Inners != null)
			{
				foreach (var inner in Inners)
				{
					DisposeFaces(inner);
				}
			}
		}

		private static void DisposeFaces(Face[] faces)
		{
			// The faces array must not be null.
			foreach (Face f in faces)
				f.Dispose();
		}

		private Face[] CloneFaces(Face[] original)
		{
			Face[] ret = new Face[original.Length];

			for (int i = 0; i < original.Length; i++)
				ret[i] = original[i].Clone() as Face;

			return ret;
		}

		/// <summary>
		/// Creates a new object that is a copy of the current instance.
		/// </summary>
		public override object Clone()
		{
			return new Solid3D(this);
		}

		/// <summary>Dumps Solid3D data to a text (for debug purpose)</summary>
		public override string Dump()
		{
			StringBuilder sb = new StringBuilder(base.Dump());
			sb.AppendLine($"NumEdges={edgeArray.Length}");
			sb.AppendLine($"NumShells={innerArray.Length + 1}");
			sb.AppendLine($"NumFaces={faceArray.Length}");

			const string prefix = "      ";
			for (int inr = 0; inr < innerArray.Length; inr++)
			{
				Face[] faces = innerArray[inr];
				sb.AppendLine($"{prefix}SHELL #{inr + 1} =$ NumFaces={faces.Length}");
			}
			sb.AppendLine($"IsClosed={IsClosed}");
			sb.AppendLine($"Error={GetError()}");
			
			return sb.ToString();
		}

		/// <summary>
		/// Returns the maximum error between the Face surfaces and the Face loops generated from the Edges.
		/// </summary>
		/// <returns>error value</returns>
		public double GetError()
		{
			// With no faces the result stays double.MinValue.
			double error = double.MinValue;

			foreach (Face face in Faces)
			{
				double e = face.GetError(Vertices, Edges);
				if (e > error)
					error = e;
			}

			return error;
		}

		internal void ResizeEdges(int count)
		{
			Array.Resize(ref edgeArray, count);
		}

		/// <summary>
		/// Checks topology validity.
		/// </summary>
		public override bool IsValid()
		{
			Utility.ComputeBoundingBox(Vertices, out Point3D min, out Point3D max);
			// The tolerance is 0.1% of the vertex box diagonal, so a diagonal of 100 allows a gap
			// of 0.1.
			double tol = new Size3D(min, max).Diagonal * 0.001;

			foreach (Face face in faceArray)
			{
				foreach (Loop cof in face.Loops)
				{
					foreach (OrientedEdge oe in cof.Segments)
					{
						Point3D s1 = oe.GetStartVertex(Vertices, Edges);
						Point3D s2 = oe.GetEndVertex(Vertices, Edges);

						ICurve edg = oe.GetOrientedCurve(Edges);

						Point3D ewStart = edg.StartPoint;
						Point3D ewEnd = edg.EndPoint;

						// Both ends of every oriented curve must meet the loop's vertices. The
						// first gap beyond tol fails the whole check.
						if (s1.DistanceTo(ewStart) > tol) return false;
						if (s2.DistanceTo(ewEnd) > tol) return false;
					}
				}
			}

			return true;
		}

		/// <summary>
		/// Checks if all edges composing the loops of the faces are present among the trimming curves of their parametric surfaces
		/// </summary>
		/// <returns>True if all edges composing the loops of the faces are present among the trimming curves of their parametric surfaces</returns>
		private bool ValidateTrimming()
		{
			foreach (Face face in faceArray)
			{
				if (face.Parametric != null)
				{
					foreach (Loop cof in face.Loops)
					{
						foreach (OrientedEdge oe in cof.Segments)
						{
							bool found = false;

							foreach (var s in face.Parametric)
							{
								foreach (var c in s.Trimming.ContourList)
								{
									ICurve[] curves = c.GetIndividualCurves();
									for (int i = 0; i < curves.Length; i++)
									{
										if (oe.CurveIndex == curves[i].EdgeIndex)
										{
											found = true;
											break;
										}
									}

									if (found)
										break;
								}

								if (found)
									break;
							}

							if (!found)
								return false;
						}
					}
				}
			}
			return true;
		}

		private void RebuildShells()
		{
			// Shell index 0 is the outer face array, and inner shell i gets i + 1. This matches
			// the shellIndex used by the selection methods and the picking draw.
			AssignShellIndexes(0, faceArray);

			for (int i = 0; i < innerArray.Length; i++)
			{
				var shell = innerArray[i];
				AssignShellIndexes(i + 1, shell);
			}
		}

		private void AssignShellIndexes(int innerIdx, Face[] fcts)
		{
			if (fcts == null)
				return;

			for (int faceIdx = 0; faceIdx < fcts.Length; faceIdx++)
			{
				Face f = fcts[faceIdx];
				for (int i = 0; i < f.Loops.Length; i++)
				{
					Loop l = f.Loops[i];
					for (int j = 0; j < l.Segments.Length; j++)
					{
						OrientedEdge oe = l.Segments[j];
						Edge e = Edges[oe.CurveIndex];
						e.ShellIndex = innerIdx;

						// Update parents, face index
						if (e.Parents == null)
						{
							// Parents holds at most two face indices: the first face that visits
							// an edge, then the last one. The indices are positions within that
							// shell's own face array, not global ones.
							e.Parents = new int[] { faceIdx };
						}
						else
						{
							Array.Resize(ref e.Parents, 2);
							e.Parents[1] = faceIdx;
						}
					}
				}
			}
		}

		private void LinkVertexParents()
		{
			for (int i = 0; i < edgeArray.Length; i++)
			{
				Edge e = edgeArray[i];
				if (e != null)
				{
					int[] parentsVertex = ((Vertex)Vertices[e.StartPointIndex]).Parents;
					if (parentsVertex == null)
					{
						((Vertex)Vertices[e.StartPointIndex]).Parents = new int[] { i };
					}
					else if (!parentsVertex.Contains(i))
					{
						int len = parentsVertex.Length;
						Array.Resize(ref ((Vertex)Vertices[e.StartPointIndex]).Parents, len + 1);
						((Vertex)Vertices[e.StartPointIndex]).Parents[len] = i;
					}

					parentsVertex = ((Vertex)Vertices[e.EndPointIndex]).Parents;
					if (parentsVertex == null)
					{
						((Vertex)Vertices[e.EndPointIndex]).Parents = new int[] { i };
					}
					else if (!parentsVertex.Contains(i))
					{
						int len = parentsVertex.Length;
						Array.Resize(ref ((Vertex)Vertices[e.EndPointIndex]).Parents, len + 1);
						((Vertex)Vertices[e.EndPointIndex]).Parents[len] = i;
					}
				}
			}
		}

		/// <summary>
		/// Returns a list of points that estimates the boundaries of the object.
		/// </summary>
		/// <param name="blocks">list of blocks used when some 3D models are nested</param>
		public override Point3D[] EstimateBoundingBox(Dictionary<string, Block> blocks)
		{
			// The capacity is only a starting size, since each curve contributes several points.
			List<Point3D> list = new List<Point3D>(Edges.Length);
			foreach (Edge edge in Edges)
				list.AddRange(((Entity)edge.Curve).EstimateBoundingBox(blocks));
			return list.ToArray();
		}

		/// <summary>
		/// Transforms the object by a given <see cref="Transformation" />.
		/// </summary>
		/// <param name="transform">Transformation matrix</param>
		public override void TransformBy(Transformation transform)
		{
			foreach (Point3D vertex in Vertices)
				vertex.TransformBy(transform);

			bool isUniform = transform.IsScaleFactorUniform();
			// A transform counts as hard only when the tessellation is current. Its meshes and
			// curve vertices are then moved directly, so no regen is needed afterwards.
			bool hardTransform = RegenMode == regenType.NotNeeded;
			// A non-uniform scale changes the shape of analytic surfaces (a sphere becomes an
			// ellipsoid), so they are replaced by NURBS first. A uniform scale keeps their type
			// and they are transformed in place.
			if (!isUniform)
			{
				TransformSurfaces(faceArray, transform);
				foreach (var inner in innerArray) TransformSurfaces(inner, transform);
			}
			else
			{
				TransformSurfacesAndMeshes(faceArray, transform, hardTransform);
				foreach (var inner in innerArray) TransformSurfacesAndMeshes(inner, transform, hardTransform);
			}

			if (!isUniform)
			{
				// Under non-uniform scale every edge except a Line becomes its NURBS form before
				// transforming. A Line stays a Line under any affine map.
				for (int i = 0; i < Edges.Length; i++)
				{
					ICurve curve = Edges[i].Curve;
					if (!(curve is Line))
					{
						Curve c = curve.GetNurbsForm();
						// EntityData is carried to the new curve only when it is ICloneable.
						if (((Entity)curve).EntityData is ICloneable) c.EntityData = ((Entity)curve).EntityData;
						c.TransformBy(transform);
						Edges[i].Curve = c;
					}
					else ((Entity)curve).TransformBy(transform);
				}
			}
			else
			{
				foreach (var edge in Edges)
				{
					var c = (Entity)edge.Curve;
					c.TransformBy(transform);

					// Update vertices in case regen is needed
					if (hardTransform && c.Vertices != null && !(c is Line || c is LinearPath))
					{
						for (int i = 0; i < c.Vertices.Length; i++)
							c.Vertices[i] = transform * c.Vertices[i];
					}
				}
			}

			// When the transform reverses handedness, the face orientation is flipped on every
			// shell.
			if (transform.IsReversed())
			{
				reverse(faceArray);
				foreach (var inner in innerArray) reverse(inner);
			}

			// Geometry was moved without a regen, so bounds are recomputed here and the stale
			// convexHull is dropped. Every other path defers to a full regen.
			if (isUniform && hardTransform)
			{
				RegenMode = regenType.CompileOnly;
				UpdateBoundingBox(null);
				convexHull = null;
				cachedHull = null;
			}
			else
			{
				RegenMode = regenType.RegenAndCompile;
			}
		}

		private void TransformSurfaces(Face[] fcs, Transformation t)
		{
			foreach (Face f in fcs)
			{
				if (f.Surface != null)
				{
					var analyticSurf = f.Surface;
					Type t1 = analyticSurf.GetType();
					// The type check is exact, so only plain NurbsSurf instances are transformed
					// as they are. Any other surface becomes an untrimmed NURBS spanned over the
					// face's edge curves.
					if (t1 != typeof(NurbsSurf))
					{
						var o = GetFaceCurves(f);
						var s = analyticSurf.GetUntrimmed(o, f.Sense, false);
						var g = s.GetGeneric();
						var nurbsSurf = new NurbsSurf(g.DegreeU, g.KnotVectorU, g.DegreeV, g.KnotVectorV, g.ControlPoints, 0);

						nurbsSurf.TransformBy(t);
						f.Surface = nurbsSurf;
					}
					else
					{
						analyticSurf.TransformBy(t);
					}
				}
			}
		}

		private void TransformSurfacesAndMeshes(Face[] fcs, Transformation t, bool hardTransform)
		{
			foreach (Face f in fcs)
			{
				f.Surface.TransformBy(t);

				// Update parametric in case regen is needed
				if (f.Parametric != null)
				{
					foreach (var par in f.Parametric)
						par.TransformBy(t);
				}

				// Update mesh in case regen is needed
				if (hardTransform)
				{
					foreach (Mesh mesh in f.Tessellation)
						mesh.TransformBy(t);
				}
			}
		}

		/// <summary>
		/// Rebuild the Solid using the specified tolerance.
		/// </summary>
		/// <param name="tol">Tolerance</param>
		/// <param name="soft">When true may exclude points belonging to trimmed faces from <see cref="Face.Tessellation">Face.Tessellation</see> and <see cref="Face.innerTessellation">Face.innerTessellation</see> in order to reduce points count</param>
		public void Rebuild(double tol = 0.0, bool soft = false)
		{
			// Zero means use Tolerance. A different non-zero value is also stored in
			// RebuildTolerance.
			if (tol == 0)
				tol = Tolerance;
			else if (Tolerance != tol)
				RebuildTolerance = tol;

			// Rebuild Edges
			RegenParams ep = new RegenParams(tol, 0.3141592653589793, null);
			RegenEdges(ep);

			// Rebuild Faces
			RebuildFaces(faceArray, tol, soft);

			// Update inners
			foreach (var inner in innerArray) RebuildFaces(inner, tol, soft);
		}
		
		/// <summary>
		/// Regenerates the Edges and the Face surface of the Solid3D.
		/// </summary>
		/// <param name="data">RegenParams containing deviation and angle information</param>
		public override void Regen(RegenParams data)
		{
			RegenEdges(data);

			// A fresh bag is created before the face regens, which run in parallel. ConcurrentBag
			// accepts concurrent adds.
			graphicsCache = new ConcurrentBag<EntityGraphicsData[]>();

			RegenFaces(faceArray, data.Deviation, data.Angle);

			foreach (var inner in innerArray) RegenFaces(inner, data.Deviation, data.Angle);

			UpdateBoundingBox(new TraversalParams(new Identity(), data.ViewportLayout));
			RegenMode = regenType.CompileOnly;
		}

		private void RegenFaces(Face[] fcs, double tol, double angleTol)
		{
			FaceGroup group = new FaceGroup();
			group.Owner = this;
			group.GroupFaces = fcs;
			// MinBound carries the chordal deviation and MaxBound the angle tolerance into
			// RegenFace.
			group.MinBound = tol;
			group.MaxBound = angleTol;

			int count = group.GroupFaces.Length;

			// The previous InParallelLoop value is restored afterwards, so a call made from inside
			// an outer parallel loop leaves the flag as it found it.
			bool inParallel = EntityList.InParallelLoop;
			EntityList.InParallelLoop = true;
			Parallel.For(0, count, group.RegenFace);
			EntityList.InParallelLoop = inParallel;
		}

		private void RebuildFaces(Face[] fcs, double tol, bool soft)
		{
			FaceBatch batch = new FaceBatch();
			batch.Owner = this;
			batch.Size = tol;
			batch.FaceList = new List<Face>(fcs.Length);

			if (soft)
			{
				for (int i = 0; i < fcs.Length; i++)
				{
					// Add only untrimmed faces
					if (fcs[i].Parametric == null || !(fcs[i].Parametric[0].IsTrimmed))
						batch.FaceList.Add(fcs[i]);
				}
			}
			else
			{
				batch.FaceList.AddRange(fcs);
			}

			bool inParallel = EntityList.InParallelLoop;
			EntityList.InParallelLoop = true;
			Parallel.For(0, batch.FaceList.Count, batch.RebuildFace);
			EntityList.InParallelLoop = inParallel;
		}

		internal static ICurve[] BuildLoopCurves(Face f, IList<Edge> l)
		{
			CompositeCurve tempComposite;
			ICurve logicalC;
			ICurve[] trims = new ICurve[f.Loops.Length];
			for (int i = 0; i < f.Loops.Length; i++)
			{
				Loop cofLoop = f.Loops[i];
				tempComposite = new CompositeCurve();
				for (int j = 0; j < cofLoop.Segments.Length; j++)
				{
					OrientedEdge oe = cofLoop.Segments[j];
					logicalC = (ICurve)((Entity)l[oe.CurveIndex].Curve).Clone();

					if (((Entity)l[oe.CurveIndex].Curve).Vertices != null)
					{
						Point3D[] vertices = ((Entity)l[oe.CurveIndex].Curve).Vertices;
						((Entity)logicalC).Vertices = new Point3D[vertices.Length];
						for (int k = 0; k < vertices.Length; k++)
						{
							((Entity)logicalC).Vertices[k] = (Point3D)((Point2D)vertices[k]).Clone();
						}
					}

					//3d curve added as userdata, can be used to verify that the curve on 3d is correctly projected on the surface
					((Entity)logicalC).EntityData = ((Entity)l[oe.CurveIndex].Curve).EntityData;

					// ValidateTrimming relies on this EdgeIndex to match trimming curves back to
					// loop edges.
					logicalC.EdgeIndex = oe.CurveIndex;

					((Entity)logicalC).RegenMode = regenType.CompileOnly;

					// An edge used against its curve direction is reversed. A loop with false
					// sense is then reversed again as a whole, so such an edge ends up in its
					// original direction.
					if (!oe.Sense)
					{
						UtilityEx.ReverseCurve(logicalC, true);
					}

					tempComposite.CurveList.Add(logicalC);
				}
				if (cofLoop.Sense == false)
				{
					tempComposite.CurveList.Reverse();

					foreach (ICurve z in tempComposite.CurveList)
					{
						UtilityEx.ReverseCurve(z, true);
					}
				}

				// A loop of several edges becomes a composite, and a single edge is stored
				// directly. An empty loop leaves its slot null.
				if (tempComposite.CurveList.Count > 1)
				{
					trims[i] = tempComposite;
				}
				else if (tempComposite.CurveList.Count == 1)
				{
					trims[i] = tempComposite.CurveList[0];
				}
			}

			return trims;
		}

		internal ICurve[] GetFaceCurves(Face f)
		{
			List<ICurve> list = new List<ICurve>(f.Loops.Length);
			foreach (Loop loop in f.Loops)
			{
				foreach (OrientedEdge oe in loop.Segments)
				{
					list.Add(Edges[oe.CurveIndex].Curve);
				}
			}
			return list.ToArray();
		}

		private void RegenEdges(RegenParams data)
		{
			for (int i = 0; i < edgeArray.Length; i++)
				((Entity)edgeArray[i].Curve).Regen(data);
		}

		/// <summary>
		/// Computes the bounding box of the Solid3D from the tessellation of its shell faces.
		/// </summary>
		protected internal override bool ComputeBoundingBox(TraversalParams data, out Point3D boxMin, out Point3D boxMax)
		{
			boxMin = Point3D.MaxValue;
			boxMax = Point3D.MinValue;

			// With no effective transform, null is pushed so meshes measure in their own
			// coordinates. Only then are the results cached on each mesh. The push is paired with
			// the pop below.
			bool isIdentity = data == null || data.Transformation == null || data.Transformation.IsIdentity();

			if (isIdentity && data != null)
				data.PushTransformation(null);

			bool first = true;

			foreach (Face face in faceArray)
			{
				foreach (Mesh mesh in face.Tessellation)
				{
					if (mesh.ComputeBoundingBox(data, out Point3D min, out Point3D max))
					{
						if (isIdentity)
						{
							mesh.boxMin = min;
							mesh.boxMax = max;
						}

						// The first mesh that reports bounds seeds the box. If none does, the box
						// stays at MaxValue/MinValue and true is still returned.
						if (first)
						{
							Utility.InitializeMinMax(min, out boxMin, out boxMax);
							Utility.UpdateMinMaxQuick(max, boxMin, boxMax);
							first = false;
						}
						else
						{
							Utility.UpdateMinMaxQuick(min, boxMin, boxMax);
							Utility.UpdateMinMaxQuick(max, boxMin, boxMax);
						}
					}
				}
			}

			if (isIdentity && data != null)
				data.PopTransformation();

			return true;
		}

		/// <summary>
		/// Computes the offset on camera axes from the tessellation of the shell faces.
		/// </summary>
		protected internal override void ComputeOffsetOnCameraAxes(OffsetOnCameraAxesParams data)
		{
			foreach (Face face in faceArray)
			{
				foreach (Mesh mesh in face.Tessellation)
				{
					mesh.ComputeOffsetOnCameraAxes(data);
				}
			}
		}

		/// <summary>
		/// Compile the Solid so it will be ready for visualization.<br />
		/// </summary>
		/// <param name="data">CompileParams</param>
		public override void Compile(CompileParams data)
		{
			// Graphics data from the previous compile is released first.
			DisposeTessellation();

			// Compiling Edges
			foreach (var curve in Edges)
				((Entity)curve.Curve).Compile(data);

			// Compiling Shell
			foreach (Face f in faceArray)
			{
				f.Compile(data);
			}

			// Compiling InnerShells
			foreach (Face[] inr in innerArray)
			{
				foreach (Face f in inr)
				{
					f.Compile(data);
				}
			}
		}

		private void DisposeTessellation()
		{
			// graphicsCache is null until the first Regen.
			if (graphicsCache != null)
			{
				foreach (EntityGraphicsData[] arr1 in graphicsCache)
					if (arr1 != null)
						foreach (EntityGraphicsData wrdir in arr1)
							wrdir.Dispose();
			}
		}

		protected internal override void DrawForSelectionWireframe(GfxDrawForSelectionParams data)
		{
			foreach (Edge e in edgeArray)
				((Entity)e.Curve).Draw(data);
		}

		protected internal override void DrawForSelectionEdges(GfxDrawForSelectionParams data)
		{
			for (int i = 0; i < Edges.Length; i++)
			{
				Edge e = Edges[i];

				data.Viewport.DisplayMode.SetColorDrawForSelectionAndUpdateIdItemsMap<ViewportLayout.SelectedEdge>(data, this, i, -1);

				((Entity)e.Curve).Draw(data);
				// Each edge gets its own false color, and index i identifies it when picked.
				data.FalseColorIndex += 1;
			}
		}

		protected internal override void DrawForSelectionVertices(GfxDrawForSelectionParams data)
		{
			Point3D[] coloredVertices = new Point3D[Vertices.Length];

			for (int i = 0; i < Vertices.Length; i++)
			{
				Point3D p = Vertices[i];

				// The current false color index serves as both the pick color and the IdItemsMap key.
				data.RenderContext.GetRGBForSelection(data.FalseColorIndex, out byte red, out byte green, out byte blue);
				coloredVertices[i] = new PointRGB(p.X, p.Y, p.Z, red, green, blue);

				data.IdItemsMap.Add(data.FalseColorIndex, new ViewportLayout.SelectedVertex(data.Parents, this, i));
				data.FalseColorIndex += 1;
			}

			data.RenderContext.DrawPointsRGB(coloredVertices);
		}

		protected internal override void DrawForSelectionFaces(GfxDrawForSelectionParams data)
		{
			int shellInd;
			int falseColorIndex = 0;

			// Shell
			shellInd = 0;
			// Face indices restart at 0 in each shell, so shellInd is what tells a picked outer
			// face from an inner one.
			DrawFaceSelection(data, Faces, shellInd++, ref falseColorIndex);

			// Inner shells
			for (int n = 0; n < Inners.Length; n++)
			{
				DrawFaceSelection(data, Inners[n], shellInd++, ref falseColorIndex);
			}
		}

		private void DrawFaceSelection(GfxDrawForSelectionParams data, Face[] faces, int shellInd, ref int falseColorIndex)
		{
			for (int i = 0; i < faces.Length; i++)
			{
				Face f = faces[i];

				data.Viewport.DisplayMode.SetColorDrawForSelectionAndUpdateIdItemsMap<ViewportLayout.SelectedFace>(data, this, i, shellInd);
				data.FalseColorIndex += 1;

				f.Draw(data);
			}
		}
	}
}
