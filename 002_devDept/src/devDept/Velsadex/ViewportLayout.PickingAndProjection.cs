using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using devDept.Geometry;
using devDept.Velsadex.Entities;
using Point = System.Drawing.Point;
using devDept.Graphics;
namespace devDept.Velsadex
{
	#region ViewportLayout
	/// <summary>Layout of viewports (TrueVision).</summary>
	public partial class ViewportLayout : ViewportLayoutBase
	{
		#region Methods

		/// <summary>
		/// Draws each entity of the list into the selection buffer. The false color index advances
		/// once per top-level entity, or per entity in leaf mode, even when the entity is skipped,
		/// hidden or is a block reference. This keeps color ids in step with list positions. Labels
		/// never advance it.
		/// </summary>
		private void DrawEntitiesForSelection2<T>(DrawForSelectionParams<T> drawParams) where T : Entity
		{
			// The attributes are cloned once before the loop. Each entity restores them in
			// DrawEntityForSelection, so layer and line weight settings from one entity do not
			// carry over to the next.
			var baseAttributes = (GfxAttributesWire)drawParams.GfxParams.Attributes.Clone(); // Conversion needed to allow _GfxAttributesBase.Assign() silent cast.

			var selectionParams = (GfxDrawForSelectionParams)drawParams.GfxParams;

			for (var i = 0; i < drawParams.entList.Count; i++)
			{
				var entity = drawParams.entList[i];
				// && binds tighter than ||. With SelectableOnly false every entity is tested.
				// Otherwise the entity must be Selectable and its entry in lng must not be Locked.
				if (drawParams.SelectableOnly == false || entity.Selectable && lng[entity.LayerIndex].Locked == false)
				{
					if (entity.IsVisibleAndInFrustum(drawParams.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
					{
						// Block references draw their own contents recursively, with this method
						// as the callback, and return false. The selection callback therefore runs
						// only for plain entities, and the id count below still advances.
						if (this.DrawEntityForSelection<T>(drawParams, entity, baseAttributes, DrawEntitiesForSelection2))
							drawParams.SelectionCallback(entity, selectionParams);
					}
				}
				else
				{
					// An entity left out because it is not selectable or its layer is locked marks
					// the camera's selection cache dirty.
					selectionParams.Viewport.Camera.GetSelectionCache().Dirty = true;
				}

				// Counting stays outside the visibility and selectable checks so that skipping an
				// entity does not shift the ids of the ones after it.
				if (!selectionParams.InternalSelection)
				{
					if (drawParams.GfxParams.Parents.Count == 0 || selectionParams.LeafSelection)
					{
						if (!(entity is LabelEntity)) // indicator doesn't count
							selectionParams.FalseColorIndex++;
					}
				}
			}

			// Flushes the lines buffered while drawing. It runs once, after every entity in the
			// list has been drawn.
			EndBufferedLines();
		}
		/// <summary>
		/// Restores the base attributes, picks a shader and assigns a selection color when the
		/// entity is selectable at this nesting level. Returns false for block references, which
		/// have already drawn their children; returns true once layer and line weight are applied.
		/// </summary>
		private bool DrawEntityForSelection<T>(DrawForSelectionParams<T> drawParams, Entity entity, GfxAttributesWire baseAttributes, drawForSelectionCallback<T> callback) where T : Entity
		{
			drawParams.GfxParams.Attributes.Assign(baseAttributes);

			if (entity.UsesSimpleShader())
				renderContext.SetShader(shaderType.Simple, null, false);
			else
				switch (entity.GetShaderPrimitiveType())
				{
					case shaderPrimitiveType.Dots: { renderContext.SetShader(shaderType.Simple, null, false); break; }
					case shaderPrimitiveType.Triangles: { renderContext.SetShader(shaderType.Shaded, null, false); break; }
					default: { renderContext.SetShader(shaderType.PrimitiveRestart, null, false); break; }
				}

			var selectionParams = (GfxDrawForSelectionParams)drawParams.GfxParams; // Conversion needed to access 'InternalSelection'.

			if (drawParams.InternalSelectionFlag)
			{
				// For an internal selection an id is given only once the selection is resolved. In
				// non-leaf mode the nesting depth must equal blockReferenceStack.Count; in leaf
				// mode the entity must not be a block reference.
				if (drawParams.SelectionResolved && (!selectionParams.LeafSelection && drawParams.GfxParams.Parents.Count == blockReferenceStack.Count || selectionParams.LeafSelection && !(entity is BlockReference)))
					SetColorDrawForSelectionAndUpdateIdItemsMap<SelectedItem>(selectionParams, entity, -1, -1);
			}
			else
			{
				if (!selectionParams.InternalSelection)
				{
					// Outside leaf mode only top-level entities (no parents) get an id, so nested
					// entities share their root's color. In leaf mode every non-block entity gets
					// its own id, and block references get none.
					if (!selectionParams.LeafSelection && drawParams.GfxParams.Parents.Count == 0 ||
						selectionParams.LeafSelection && !(entity is BlockReference))
						SetColorDrawForSelectionAndUpdateIdItemsMap<SelectedItem>(selectionParams, entity, -1, -1);
				}
			}

			if (entity is BlockReference)
			{
				((BlockReference)entity).DrawForSelection(drawParams, callback);
				return false;
			}
			else
			{
				drawParams.GfxParams.Attributes.ApplyLayer(entity, Layers[entity.LayerIndex], MaterialMap);

				entity.SetLineWeight(renderContext, ((GfxAttributesWire)((object)drawParams.GfxParams.Attributes)).LineWeight);

				return true;
			}
		}

		/// <summary>
		/// Before the handler runs, an item present in both AddedItems and RemovedItems is dropped
		/// from both, so the handler sees only the net change. Each added entry cancels at most one
		/// removed entry. The event args are changed in place, and only when a handler is attached.
		/// </summary>
		internal void OnSelectionChanged(SelectionChangedEventArgs args)
		{
			isBoundingBoxVisible = true;

			if (selectionChangedHandler != null)
			{
				for (int addedIndex = 0; addedIndex < args.AddedItems.Count; addedIndex++)
				{
					bool matched = false;

					for (int removedIndex = 0; removedIndex < args.RemovedItems.Count; removedIndex++)
					{
						if (args.AddedItems[addedIndex].Equals(args.RemovedItems[removedIndex]))
						{
							args.RemovedItems.RemoveAt(removedIndex);

							removedIndex--;

							matched = true;

							break;
						}
					}

					if (matched)
					{
						args.AddedItems.RemoveAt(addedIndex);

						// Steps back so the item shifted into slot addedIndex is checked next.
						addedIndex--;
					}
				}

				selectionChangedHandler(this, args);
			}
		}


		#region Screen to entity methods
		/// <summary>Calculates intersection of a screen point 'mousePos' with a given plane.</summary>
		public bool ScreenToPlane(Point mousePos, Plane plane, out Point3D intPoint)
		{
			return ScreenToPlane(mousePos, plane.Equation, out intPoint);
		}
		/// <summary>Calculates intersection of a screen point 'mousePos' with a given plane.</summary>
		public bool ScreenToPlane(Point mousePos, PlaneEquation pe, out Point3D intPoint)
		{
			return Viewports[ActiveViewport].ScreenToPlane(this, mousePos, pe, out intPoint);
		}
		/// <summary>Calculates intersection of a list of screen points 'mousePointList' with a given plane.</summary>
		public Point3D[] ScreenToPlane(IList<Point> mousePointList, Plane plane)
		{
			return Viewports[ActiveViewport].ScreenToPlane(this, mousePointList, plane.Equation);
		}
		/// <summary>Calculates intersection of a list of screen points 'mousePointList' with a given plane.</summary>
		public Point3D[] ScreenToPlane(IList<Point> mousePointList, PlaneEquation pe)
		{
			return Viewports[ActiveViewport].ScreenToPlane(this, mousePointList, pe);
		}
		/// <summary>Converts a list of mouse screen coordinates (x,y) to world coordinates.</summary>
		public Point3D[] ScreenToWorld(IList<Point> mousePointList)
		{
			return Viewports[ActiveViewport].ScreenToWorld(mousePointList);
		}
		/// <summary>Converts mouse screen coordinates (x,y) to world coordinates.</summary>
		public Point3D ScreenToWorld(Point mousePos)
		{
			return Viewports[ActiveViewport].ScreenToWorld(mousePos);
		}
		/// <summary>Converts a point from world coordinates to screen coordinates.</summary>
		public Point3D WorldToScreen(Point3D point)
		{
			return WorldToScreen(point.X, point.Y, point.Z);
		}
		/// <summary>Converts x,y,z world point to screen coordinates (px).</summary>
		public Point3D WorldToScreen(double x, double y, double z)
		{
			return Viewports[ActiveViewport].WorldToScreen(this, x, y, z);
		}
		/// <summary>Converts a list of points from world coordinates to screen coordinates.</summary>
		public Point3D[] WorldToScreen(IList<Point3D> pointList)
		{
			return Viewports[ActiveViewport].WorldToScreen(this, pointList);
		}
		#endregion Screen to entity methods

		#region FindClosestVertex


		/// <summary>Returns the closest vertex to the mouse position.</summary>
		/// <param name="mousePos"></param>
		/// <param name="maxDistance">Maximum distance.</param>
		/// <param name="closest">Closest vertex to mouse position.</param>
		/// <returns>Returns -1 if no entity is found.</returns>
		public int FindClosestVertex(Point mousePos, double maxDistance, out Point3D closest)
		{
			return FindClosestVertex(mousePos, maxDistance, typeof(object), out closest);
		}

		/// <summary>Returns the closest vertex to the mouse position.</summary>
		/// <param name="mousePos"></param>
		/// <param name="maxDistance">Maximum distance.</param>
		/// <param name="entType">Entity type to find.</param>
		/// <param name="closest">Closest vertex to mouse position.</param>
		/// <returns>Returns -1 if no entity is found.</returns>
		public int FindClosestVertex(Point mousePos, double maxDistance, Type entType, out Point3D closest)
		{
			HitVertex closestVertex;
			int entityIndex = HitTestVertex(null, mousePos, maxDistance, entType, out closestVertex);
			closest = closestVertex.Vertex;
			return entityIndex;
		}

		/// <summary>Returns closest vertex to mouse position. Vertexes are calculated starting from entity geometry.</summary>
		/// <param name="mousePos"></param>
		/// <param name="maxDistance">Maximum distance. Vertexes out of this limit are not considered.</param>
		/// <param name="closestIndex">Equal to 'closestVertex.VertexIndex'. Vertex index of the closest vertex in the entity you can get calling 'closestVertex.GetVertices'</param>
		/// <returns>Returns its entity index or -1 if no entity is found.</returns>
		public int FindClosestVertex(Point mousePos, double maxDistance, out int closestIndex)
		{
			return FindClosestVertex(mousePos, maxDistance, typeof(object), out closestIndex);
		}

		/// <summary>Returns closest vertex to mouse position for an entity. Vertexes are calculated starting from entity geometry.</summary>
		/// <param name="entity">Entity whose vertexes are evaluated.</param>
		/// <param name="mousePos"></param>
		/// <param name="maxDistance">Maximum distance. Vertexes out of this limit are not considered.</param>
		/// <returns>Returns the closest vertex info.</returns>
		public HitVertex FindClosestVertex(Entity entity, Point mousePos, double maxDistance)
		{
			HitVertex closestVertex;
			HitTestVertex(entity, mousePos, maxDistance, typeof(object), out closestVertex);
			return closestVertex;
		}

		/// <summary>Computes closest vertex to mouse position. Vertexes are calculated starting from entity geometry.</summary>
		/// <param name="mousePos"></param>
		/// <param name="maxDistance">Maximum distance. Vertexes out of this limit are not considered.</param>
		/// <param name="closestVertex">Closest vertex info.</param>
		/// <returns>Returns its entity index or -1 if no entity is found.</returns>
		public int FindClosestVertex(Point mousePos, double maxDistance, out HitVertex closestVertex)
		{
			return HitTestVertex(null, mousePos, maxDistance, typeof(object), out closestVertex);
		}

		/// <summary>Computes closest vertex to mouse position. Vertexes are calculated starting from entity geometry.</summary>
		/// <param name="mousePos"></param>
		/// <param name="maxDistance">Maximum distance. Vertexes out of this limit are not considered.</param>
		/// <param name="entType">Entity type to find.</param>
		/// <param name="closestVertex">Closest vertex info.</param>
		/// <returns>Returns its entity index or -1 if no entity is found.</returns>
		public int FindClosestVertex(Point mousePos, double maxDistance, Type entType, out HitVertex closestVertex)
		{
			return HitTestVertex(null, mousePos, maxDistance, entType, out closestVertex);

		}



		/// <summary>Returns a list of vertices within a screen range.</summary>
		/// <param name="mousePos">In screen coordinates.</param>
		/// <param name="maxDistance">Maximum distance. Vertexes out of this limit are not considered.</param>
		/// <returns>List of entities vertex info ordered by distance.</returns>
		public List<HitVertex> FindClosestVertices(Point mousePos, double maxDistance)
		{
			return HitTestVertices(null, mousePos, maxDistance, typeof(object));
		}

		/// <summary>Returns a list of vertices within a screen range, for a specific entity type.</summary>
		/// <param name="mousePos">In screen coordinates.</param>
		/// <param name="maxDistance">Maximum distance. Vertexes out of this limit are not considered.</param>
		/// <param name="entType">Entity type for which you want to restrict the search of closest vertices, or 'typeof(object)' for all entities.</param>
		/// <returns>List of entities vertex info ordered by distance.</returns>
		public List<HitVertex> FindClosestVertices(Point mousePos, double maxDistance, Type entType)
		{
			return HitTestVertices(null, mousePos, maxDistance, entType);
		}


		/// <summary>Returns a list of vertices within a screen range, for an entity.</summary>
		/// <param name="entity">Entity whose vertexes are evaluated.</param>
		/// <param name="mousePos">In screen coordinates.</param>
		/// <param name="maxDistance">Maximum distance. Vertexes out of this limit are not considered.</param>
		/// <returns>List of entities vertex info ordered by distance.</returns>
		public List<HitVertex> FindClosestVertices(Entity entity, Point mousePos, double maxDistance)
		{
			return HitTestVertices(entity, mousePos, maxDistance, typeof(object));
		}


		/// <summary>
		/// Collects every vertex within maxDistance. The limit is passed squared: maxDistance 3
		/// gives 9. Unlike HitTestVertex, no current transformation is applied.
		/// </summary>
		private List<HitVertex> HitTestVertices(Entity entFilter, Point mousePos, double maxDistance, Type entType)
		{
			var vd = new HitContext(null, this, entType, mousePos,
								maxDistance * maxDistance, InvGetProjectionMatrix(), InvGetModelViewMatrix(),
								GetCurrentViewport().Camera, GetCurrentViewport().GetViewFrame());

			// Find the closest vertex
			if (entFilter != null)
			{
				// ContainsEntity throws when the entity is not in Entities. The index passed is
				// always 0.
				if (ContainsEntity(entFilter))
					entFilter.CheckClosestVertex(vd, 0);
			}
			else
			{
				var entCount = Entities.Count;
				// An empty stack means the entities are tested as top-level, with no parent
				// blocks.
				Stack<BlockReference> ss1 = new Stack<BlockReference>();
				if (entType == typeof(object))
				{
					for (var i = 0; i < entCount; i++)
					{
						var e = Entities[i];
						if (e.IsVisibleAndInFrustum(ss1, Layers, AttributeReferenceVisibilityMode)) e.CheckClosestVertex(vd, i);
					}
				}
				else
				{
					for (var i = 0; i < entCount; i++)
					{
						var e = Entities[i];
						// Type matching is exact, so subclasses are skipped. Block references are
						// always visited so that nested entities of the requested type can be
						// checked.
						if (entType == e.GetType() ||
							e is BlockReference)
						{
							if (e.IsVisibleAndInFrustum(ss1, Layers, AttributeReferenceVisibilityMode)) e.CheckClosestVertex(vd, i);
						}
					}
				}
			}

			return vd.Vertices;
		}

		/// <summary>Returns closest vertex to mouse position for a specific entity type. Vertexes are calculated starting from entity geometry.</summary>
		/// <param name="mousePos"></param>
		/// <param name="maxDistance">Maximum distance. Vertexes out of this limit are not considered.</param>
		/// <param name="entType">Entity type to find.</param>
		/// <param name="closestIndex">Equal to 'closestVertex.VertexIndex'.</param>
		/// <returns>Returns its entity index or -1 if no entity is found.</returns>
		public int FindClosestVertex(Point mousePos, double maxDistance, Type entType, out int closestIndex)
		{
			HitVertex closestVertex;
			int entityIndex = HitTestVertex(null, mousePos, maxDistance, entType, out closestVertex);
			closestIndex = closestVertex.VertexIndex;
			return entityIndex;
		}

		/// <summary>
		/// Returns the index of the last top-level entity whose check reported a closer vertex, or
		/// -1. With entFilter the index is 0, not the entity's position in Entities, and
		/// closestVertex stays null when nothing is hit. The radius is squared once so that
		/// comparisons need no square root: maxDistance 4 gives 16.
		/// </summary>
		private int HitTestVertex(Entity entFilter, Point mousePos, double maxDistance, Type entType, out HitVertex closestVertex)
		{
			int index = -1;
			var vd = new TransformedHitContext(Entities.CurrentTransformation, this, entType, mousePos,
								maxDistance * maxDistance, InvGetProjectionMatrix(), InvGetModelViewMatrix(),
								GetCurrentViewport().Camera, GetCurrentViewport().GetViewFrame());

			// Find the closest vertex
			if (entFilter != null)
			{
				closestVertex = null;
				if (ContainsEntity(entFilter) && entFilter.CheckClosestVertex(vd, 0))
				{
					closestVertex = vd.ClosestVertex;
					index = 0;
				}
			}
			else
			{
				var entCount = Entities.Count;
				Stack<BlockReference> ss1 = new Stack<BlockReference>();
				if (entType == typeof(object))
				{
					for (var i = 0; i < entCount; i++)
					{
						var e = Entities[i];
						if (e.IsVisibleAndInFrustum(ss1, Layers, AttributeReferenceVisibilityMode) && e.CheckClosestVertex(vd, i)) index = i;
					}
				}
				else
				{
					for (var i = 0; i < entCount; i++)
					{
						var e = Entities[i];
						if (entType == e.GetType() ||
							e is BlockReference)
						{
							if (e.IsVisibleAndInFrustum(ss1, Layers, AttributeReferenceVisibilityMode) && e.CheckClosestVertex(vd, i)) index = i;
						}
					}
				}

				closestVertex = vd.ClosestVertex;

				// Partial faces and vertex selection
				if (index >= 0)
				{
					Entity e;

					// A vertex inside a block is resolved through the block named by the last
					// entry of Parents, using EntityIndex. A top-level vertex uses the returned
					// index.
					if (closestVertex.Parents != null && closestVertex.Parents.Count > 0)
						e = Blocks[closestVertex.Parents[closestVertex.Parents.Count - 1].BlockName].Entities[closestVertex.EntityIndex];
					else
						e = Entities[index];

					// Face, shell and surface indexes are reset for anything but Solid3D. Solid
					// keeps its FaceIndex.
					if (!(e is Solid3D))
					{
						if (!(e is Solid))
							closestVertex.FaceIndex = -1;
						closestVertex.ShellOrElementIndex = -1;

						closestVertex.ParamSurfaceIndex = -1; // only solid for now
					}
				}
			}

			return index;
		}

		/// <summary>
		/// Strict comparison, so on equal distances the vertex found first is kept. Override to
		/// change which candidate wins.
		/// </summary>
		protected internal virtual bool IsCloserVertex(Point3D projectedPt, double squareDistance, double currentMinimumSquareDistance)
		{
			return squareDistance < currentMinimumSquareDistance;
		}


		#endregion FindClosestVertex

		/// <summary>Deletes the visible selection made with mouse so that new specific invocation of UpdateSelection* methods will begin from a not yet selected configuration.</summary>
		public void UpdateVisibleSelection()
		{
			// Clears the selection image of every viewport, not only the active one.
			foreach (Viewport vp in Viewports)
				vp.Camera.GetSelectionCache().SelectionImage.Clear();
		}
		/// <summary>Returns index of entity under mouse cursor, if any, otherwise returns -1.</summary>
		/// <param name="mousePos">Mouse cursor position in screen.</param>
		/// <param name="selectableOnly">Whether to consider block references marked as not selectable.</param>
		/// <returns>Index of entity under mouse cursor, if any, otherwise -1.</returns>
		public int GetEntityUnderMouseCursor(Point mousePos, bool selectableOnly = true)
		{
			Dictionary<int, SelectedItem> dum;
			return PickEntities(viewportCollection[ActiveViewport], mousePos, Entities.GetEntities(), SelectionPass.VisibleEntities, selectableOnly, false, false, false, out dum);
		}

		/// <summary>Returns index, plus additional info if found, of the entity or its inner geometry (both i.e. depending on 'DisplayMode'), under mouse cursor,
		/// if any, otherwise returns 'null'.</summary>
		/// <param name="mousePos">Mouse cursor position in screen.</param>
		/// <param name="selectableOnly">Whether to consider block references marked as not selectable.</param>
		/// <returns>Info of the item if found, otherwise 'null'.</returns>
		public SelectedItem GetItemUnderMouseCursor(Point mousePos, bool selectableOnly = true)
		{
			return PickItem(viewportCollection[ActiveViewport], mousePos, Entities.GetEntities(), DisplayMode, GetSelectionKind(SelectionFilterMode), selectableOnly, false, AssemblySelectionMode == assemblySelectionType.Leaf);
		}

		/// <summary>Returns index of label under mouse cursor, if any, otherwise returns -1.</summary>
		/// <param name="mousePos">Mouse cursor position in screen.</param>
		/// <param name="selectableOnly">Whether to consider block references marked as not selectable.</param>
		/// <returns>Index of label under mouse cursor, if any, otherwise -1.</returns>
		public int GetLabelUnderMouseCursor(Point mousePos, bool selectableOnly = true)
		{
			Dictionary<int, SelectedItem> dum;
			return PickEntities(viewportCollection[ActiveViewport], mousePos, EntityCache, SelectionPass.VisibleLabels, selectableOnly, false, AssemblySelectionMode == assemblySelectionType.Leaf, false, out dum);
		}

		internal SelectedItem PickItem<T>(Viewport viewport, Point mousePos, IList<T> entList, displayType mode, SelectionPass pass, bool selectableOnly, bool returnSilhouette, bool selectLeafBlockReference) where T : Entity
		{
			Dictionary<int, SelectedItem> idItemsMap;
			var r = PickEntities(viewport, mousePos, entList, pass, selectableOnly, returnSilhouette, selectLeafBlockReference, false, out idItemsMap);

			// A negative result means nothing was hit.
			if (r < 0)
				return null;
			else
				return MapIdsToItems(new[] { r }, idItemsMap)[0]; // The size of the array is guaranteed to be one
		}

		/// <summary>
		/// Returns the first id found in a small box around the mouse, or -1. Nothing is drawn when
		/// the mouse is outside the viewport, unless selectThroughHiddenAllowed is set.
		/// </summary>
		private int PickEntities<T>(Viewport viewport, Point mousePos, IList<T> entList, SelectionPass pass, bool selectableOnly, bool returnSilhouette, bool selectLeafBlockReference, bool selectThroughHiddenAllowed, out Dictionary<int, SelectedItem> idItemsMap) where T : Entity
		{
			CheckViewports();

			var entIndex = -1;
			idItemsMap = null;

			if (selectThroughHiddenAllowed ||
				viewport.Contains(mousePos))
			{
				renderContext.MakeCurrent();

				var c = PickBoxSize;
				// Points and triangles use a 2-pixel box instead of PickBoxSize.
				if (
					pass == SelectionPass.VisiblePoints ||
					pass == SelectionPass.VisibleTriangles
				)
					c = 2;

				// The box is centred with integer division. Mouse (100,50) with c = 5 gives
				// (98,48,5,5); with c = 2 it gives (99,49,2,2).
				var d = new Rectangle(mousePos.X - c / 2, mousePos.Y - c / 2, c, c);

				// returnIfOneEntityFound is true, so the search stops at the first id.
				var e = GetSelectionIndices(viewport, d, true, entList, pass, selectableOnly, returnSilhouette, selectLeafBlockReference, out idItemsMap);

				if (e != null && e.Length > 0)
					entIndex = e[0];
			}

			return entIndex;
		}

		/// <summary>Returns index of triangle with minimum distance between specified triangle and mouse position.</summary>
		/// <param name="entity">Entity whose faces triangles are considered.</param>
		/// <param name="mousePos">Mouse position in screen pixels.</param>
		/// <param name="hitPoint">Triangle intersection point from mouse position.</param>
		/// <param name="hitTriangleIndex">Index of triangle with minimum distance from mouse position.</param>
		/// <returns>Number of triangles on screen that intersect the mouse ray. <see cref="ViewportLayout.FindClosestTriangle(IFace, System.Drawing.Point)"/></returns>
		public int FindClosestTriangle(IFace entity, Point mousePos, out Point3D hitPoint, out int hitTriangleIndex)
		{
			// When nothing is hit, hitPoint is the default point and hitTriangleIndex is -1.
			// Otherwise the first hit in the list is used.
			var hl = FindClosestTriangle(entity, mousePos);

			if (hl.Count > 0)
			{
				hitPoint = hl[0].IntersectionPoint;
				hitTriangleIndex = hl[0].TriangleIndex;
			}
			else
			{
				hitPoint = new Point3D();
				hitTriangleIndex = -1;
			}

			return hl.Count;
		}

		/// <summary>Returns the index, along with additional info, of the triangle with minimum distance between the specified face and the mouse position.</summary>
		/// <param name="item">Info of entity whose faces triangles are considered.</param>
		/// <param name="mousePos">Mouse position in screen pixels.</param>
		/// <param name="hitPoint">Triangle intersection point from mouse position.</param>
		/// <param name="hitTriangleIndex">Index of triangle with minimum distance from mouse position.</param>
		/// <returns>Number of triangles on screen that intersect the mouse ray. <see cref="ViewportLayout.FindClosestTriangle(SelectedItem, System.Drawing.Point)"/></returns>
		public int FindClosestTriangle(SelectedItem item, Point mousePos, out Point3D hitPoint, out int hitTriangleIndex)
		{
			var hl = FindClosestTriangle(item, mousePos);

			if (hl.Count > 0)
			{
				hitPoint = hl[0].IntersectionPoint;
				hitTriangleIndex = hl[0].TriangleIndex;
			}
			else
			{
				hitPoint = new Point3D();
				hitTriangleIndex = -1;
			}

			return hl.Count;
		}

		/// <summary>Returns the list of hit triangles on faces under mouse position, ordered by smaller to bigger depth.</summary>
		/// <param name="entity">Entity whose faces triangles are considered.</param>
		/// <param name="mousePos">Mouse position in screen pixels.</param>
		/// <returns>The list of hit triangles found, ordered by smaller to bigger depth. Null if no entity passed.</returns>
		public IList<HitTriangle> FindClosestTriangle(IFace entity, Point mousePos)
		{
			return FindClosestTriangle(new SelectedItem((Entity)entity), mousePos);
		}

		/// <summary>Returns the list of hit triangles on faces under mouse position, ordered by smaller to bigger depth.</summary>
		/// <param name="item">Info of entity whose faces triangles are considered.</param>
		/// <param name="mousePos">Mouse position in screen pixels.</param>
		/// <returns>The list of hit triangles found, ordered by smaller to bigger depth. Null if no entity info passed.</returns>
		public IList<HitTriangle> FindClosestTriangle(SelectedItem item, Point mousePos)
		{
			// A null item returns null. An item whose entity, or the last entry of its Parents, is
			// not in Entities throws.
			if (item == null)
				return null;

			ValidateItem(item);

			var pc = new Segment3D();
			var b = GetCurrentViewport();

			Transformation t;

			var c = b.GetViewFrame();
			double px0, py0, pz0, px1, py1, pz1;

			var r = default(Point);
			b.ToViewportPoint(new Point(mousePos.X, mousePos.Y), out r);
			var d = b.Size;
			// Viewport Y grows downward while unprojection expects it upward: height 600 and Y 100
			// give 500.
			r.Y = d.Height - r.Y;
			// Depth 0 and depth 1 give the near and far ends of the pick ray.
			b.UnProject(c, r.X, r.Y, 0, out px0, out py0, out pz0);
			pc.P0.X = px0;
			pc.P0.Y = py0;
			pc.P0.Z = pz0;

			b.UnProject(c, r.X, r.Y, 1, out px1, out py1, out pz1);
			pc.P1.X = px1;
			pc.P1.Y = py1;
			pc.P1.Z = pz1;

			// Parent block transformations are combined first; CurrentTransformation, when set, is
			// multiplied on the left.
			t = Entities.GetStackTransformation(item.Parents);

			if (Entities.CurrentTransformation != null)
				t = Entities.CurrentTransformation * t;

			// item.Item must implement IFace; the cast throws otherwise.
			return ((IFace)item.Item).FindClosestTriangle(t, pc);
		}

		private bool ValidateItem(SelectedItem item)
		{
			if (item.Parents.Count == 0)
			{
				for (var i = 0; i < Entities.Count; i++)
				{
					if (Entities[i] == item.Item)
						return true;
				}
			}
			else
			{
				var be = item.Parents.Last();

				for (var i = 0; i < Entities.Count; i++)
				{
					if (Entities[i] == be)
						return true;
				}
			}

			throw new VelsadexException("SelectedItem not found.");
		}

		/// <summary>
		/// Never returns false; throws when the entity is missing, so callers can use it as a
		/// guard.
		/// </summary>
		private bool ContainsEntity(Entity entity)
		{
			for (var i = 0; i < Entities.Count; i++)
				if (Entities[i] == entity)
					return true;

			throw new VelsadexException("Entity not found.");
		}

		/// <summary>Rotates the active camera around the corresponding pivot point.</summary>
		/// <param name="mouseLocation">New mouse position.</param>
		public void RotateCamera(Point mouseLocation)
		{
			Viewports[ActiveViewport].RotateCamera(mouseLocation);
		}

		/// <summary>Sets the camera position and zoom.</summary>
		/// <param name="direction">New view direction, up is set automatically.</param>
		/// <param name="fit">True to fit objects in view.</param>
		/// <param name="margin">Zoom out with a margin of 'margin' pixels in width and height after "fit".</param>
		/// <param name="selectedOnly">True to evaluate the box around only selected entities.</param>
		public void SetView(Vector3D direction, bool fit, int margin = 10, bool selectedOnly = false)
		{
			SetView(direction, fit, AnimateCamera, margin, selectedOnly);
		}

		/// <summary>Sets the camera position and zoom.</summary>
		/// <param name="direction">New view direction, up is set automatically.</param>
		/// <param name="fit">True to fit objects in view.</param>
		/// <param name="animate">Whether to animate the camera movement.</param>
		/// <param name="margin">Zoom out with a margin of 'margin' pixels in width and height after "fit".</param>
		/// <param name="selectedOnly">True to evaluate the box around only selected entities.</param>
		public void SetView(Vector3D direction, bool fit, bool animate, int margin = 10, bool selectedOnly = false)
		{
			Viewports[ActiveViewport].SetView(direction, fit, animate, margin, selectedOnly);
		}

		/// <summary>Sets camera position and zoom.</summary>
		/// <param name="direction">New view direction</param>
		/// <param name="upVector">New up vector.</param>
		/// <param name="fit">True to fit objects in view.</param>
		/// <param name="margin">Zoom out with a margin of 'margin' pixels in width and height after "fit".</param>
		/// <param name="selectedOnly">True to evaluate the box around only selected entities.</param>        
		public void SetView(Vector3D direction, Vector3D upVector, bool fit, int margin = 10, bool selectedOnly = false)
		{
			SetView(direction, upVector, fit, AnimateCamera, margin, selectedOnly);
		}

		/// <summary>Sets camera position and zoom.</summary>
		/// <param name="direction">New view direction.</param>
		/// <param name="upVector">New up vector.</param>
		/// <param name="fit">True to fit objects in view.</param>
		/// <param name="animate">Whether to animate the camera movement.</param>
		/// <param name="margin">Zoom out with a margin of 'margin' pixels in width and height after "fit".</param>
		/// <param name="selectedOnly">True to evaluate the box around only selected entities.</param>        
		public void SetView(Vector3D direction, Vector3D upVector, bool fit, bool animate, int margin = 10, bool selectedOnly = false)
		{
			Viewports[ActiveViewport].SetView(direction, upVector, fit, animate, margin, selectedOnly);
		}



		#region box select entity

		/// <summary>Selects all entities inside selectionBox.</summary>
		/// <param name="mousePos">Mouse position.</param>
		/// <param name="selectableOnly">Whether to consider block references marked as not selectable.</param>
		/// <returns>Indexes of selected entities.</returns>
		public int[] GetAllEntitiesUnderMouseCursor(Point mousePos, bool selectableOnly = true)
		{
			CheckViewports();

			if (viewportCollection[ActiveViewport].Contains(mousePos))
			{
				// Returns an empty array without rendering when there are no entities.
				if (EntityCache.Count == 0) // Nothing to select
					return new int[0];

				return GetEntityIndicesAtPoint(mousePos, SelectionPass.VisibleEntities, selectableOnly);
			}

			return new int[0];
		}

		/// <summary>Selects all items (both entity or inner geometry depending on 'DisplayMode' considerations) inside selectionBox.</summary>
		/// <param name="mousePos">Mouse position.</param>
		/// <param name="selectableOnly">Whether to consider block references marked as not selectable.</param>
		/// <returns>Info of selected items.</returns>
		public SelectedItem[] GetAllItemsUnderMouseCursor(Point mousePos, bool selectableOnly = true)
		{
			CheckViewports();

			if (viewportCollection[ActiveViewport].Contains(mousePos))
			{
				if (EntityCache.Count == 0) // Nothing to select
					return new SelectedItem[0];

				return GetItemsAtPoint(mousePos, SelectionPass.VisibleEntities, selectableOnly);
			}

			return new SelectedItem[0];
		}

		/// <summary>Selects all entities inside selectionBox.</summary>
		/// <param name="mousePos">Mouse position.</param>
		/// <param name="selectableOnly">Whether to consider block references marked as not selectable.</param>
		/// <returns>Indexes of selected labels.</returns>
		public int[] GetAllLabelsUnderMouseCursor(Point mousePos, bool selectableOnly = true)
		{
			CheckViewports();

			if (viewportCollection[ActiveViewport].Contains(mousePos))
			{
				// Labels are counted on the active viewport rather than in EntityCache.
				if (viewportCollection[ActiveViewport].Labels.Count == 0) // Nothing to select
					return new int[0];

				return GetEntityIndicesAtPoint(mousePos, SelectionPass.VisibleLabels, selectableOnly);
			}

			return new int[0];
		}

		private int[] GetEntityIndicesAtPoint(Point mousePos, SelectionPass pass, bool selectableOnly)
		{
			renderContext.MakeCurrent();

			// Always uses PickBoxSize, even for the passes that PickEntities narrows to 2 pixels.
			Rectangle pickBox = new Rectangle(mousePos.X - PickBoxSize / 2, mousePos.Y - PickBoxSize / 2, PickBoxSize, PickBoxSize);

			// returnIfOneEntityFound is false, so every id in the box is returned.
			return GetVisibleIndices(viewportCollection[ActiveViewport], pickBox, false, Entities.GetEntities(), pass, selectableOnly, false, AssemblySelectionMode == assemblySelectionType.Leaf);
		}

		private SelectedItem[] GetItemsAtPoint(Point mousePos, SelectionPass pass, bool selectableOnly)
		{
			renderContext.MakeCurrent();

			Rectangle pickBox = new Rectangle(mousePos.X - PickBoxSize / 2, mousePos.Y - PickBoxSize / 2, PickBoxSize, PickBoxSize);

			return GetVisibleItems(viewportCollection[ActiveViewport], pickBox, false, Entities.GetEntities(), pass, selectableOnly, false, AssemblySelectionMode == assemblySelectionType.Leaf);
		}

		/// <summary>Returns indexes of visible entities inside selectionBox.</summary>
		/// <param name="selectionBox">Area where to search.</param>
		/// <param name="selectableOnly">Whether to consider block references marked as not selectable.</param>
		/// <returns>Indexes of visible entities.</returns>
		public int[] GetAllVisibleEntities(Rectangle selectionBox, bool selectableOnly = true)
		{
			CheckViewports();

			return GetVisibleIndices(viewportCollection[ActiveViewport], selectionBox, false, Entities.GetEntities(), SelectionPass.VisibleEntities, selectableOnly, false, false);
		}

		/// <summary>Returns info of visible items (both entity or inner geometry depending on 'DisplayMode') inside selectionBox.</summary>
		/// <param name="selectionBox">Area where to search.</param>
		/// <param name="selectableOnly">Whether to consider block references marked as not selectable.</param>
		/// <returns>Info of visible items.</returns>
		public SelectedItem[] GetAllVisibleItems(Rectangle selectionBox, bool selectableOnly = true)
		{
			CheckViewports();

			return GetVisibleItems(viewportCollection[ActiveViewport], selectionBox, false, Entities.GetEntities(), SelectionPass.VisibleEntities, selectableOnly, false, AssemblySelectionMode == assemblySelectionType.Leaf);
		}

		/// <summary>Returns visible labels indexes inside selectionBox.</summary>
		/// <param name="selectionBox">Area where to search.</param>
		/// <param name="selectableOnly">Whether to consider block references marked as not selectable.</param>
		/// <returns>Indexes of visible labels.</returns>
		public int[] GetAllVisibleLabels(Rectangle selectionBox, bool selectableOnly = true)
		{
			CheckViewports();

			return GetVisibleIndices(viewportCollection[ActiveViewport], selectionBox, false, Entities, SelectionPass.VisibleLabels, selectableOnly, false, false);
		}

		/// <summary>
		/// Triangle, point and label passes never use the cached image; GetSelectionIndices redraws
		/// them every time.
		/// </summary>
		private bool RequiresPickBuffer(SelectionPass pass)
		{
			return pass == SelectionPass.VisibleTriangles || pass == SelectionPass.VisiblePoints || pass == SelectionPass.VisibleLabels;
		}

		private int[] GetVisibleIndices<T>(Viewport viewport, Rectangle selectionBox, bool returnIfOneEntityFound, IList<T> entList,
			SelectionPass pass, bool selectableOnly, bool returnSilhouette, bool isLeafSelection) where T : Entity
		{
			Dictionary<int, SelectedItem> dum;
			return GetSelectionIndices(viewport, selectionBox, returnIfOneEntityFound, entList, pass, selectableOnly, returnSilhouette, isLeafSelection, out dum);
		}

		private SelectedItem[] GetVisibleItems<T>(Viewport viewport, Rectangle selectionBox, bool returnIfOneEntityFound, IList<T> entList,
			SelectionPass pass, bool selectableOnly, bool returnSilhouette, bool isLeafSelection) where T : Entity
		{
			Dictionary<int, SelectedItem> idItemsMap;
			var r = GetSelectionIndices(viewport, selectionBox, returnIfOneEntityFound, entList, pass, selectableOnly, returnSilhouette, isLeafSelection, out idItemsMap);

			// A null result from GetSelectionIndices becomes an empty array.
			if (r == null)
				return new SelectedItem[0]; // empty

			return MapIdsToItems(r, idItemsMap).ToArray();
		}

		/// <summary>
		/// Renders or reuses the false-color selection image and returns the ids found inside
		/// selectionBox. Returns null, with a null map, when there is nothing to pick; callers
		/// treat that as no hit. Throws if another selection is already in progress.
		/// </summary>
		private int[] GetSelectionIndices<T>(Viewport viewport, Rectangle selectionBox, bool returnIfOneEntityFound, IList<T> entList,
			SelectionPass pass, bool selectableOnly, bool returnSilhouette, bool isLeafSelection, out Dictionary<int, SelectedItem> idItemsMap) where T : Entity
		{
			if (isFrameRateLocked)
				throw new VelsadexException("Already inside a selection method.");

			renderContext.MakeCurrent();
			int nEnt;
			byte[] rgbValues;

			if (pass == SelectionPass.VisibleLabels)
				nEnt = viewport.Labels.Count;
			else
				nEnt = entList.Count;

			idItemsMap = null;

			if (nEnt == 0)
				return null;

			var nA = RequiresPickBuffer(pass);
			// f is true for inner-geometry passes: neither a pick-buffer pass nor the plain entity
			// pass. These keep a separate cached image.
			var f = !nA &&
					pass != SelectionPass.VisibleEntities;
			int stride = 0, bpp = 0;

			// Redraws when the pass always needs a fresh buffer, the inner image has not been
			// captured yet, polygon selection is active, the camera's view or leaf mode changed,
			// or the entity image was built with a different selectableOnly. Otherwise the cached
			// image and id map are reused.
			if (nA ||
				f && viewport.Camera.GetSelectionCache().SelectionImage.InnerSelectionImage == null ||
				ActionMode == actionType.SelectVisibleByPolygon ||
				viewport.Camera.GetSelectionCache().ChangedView(viewport.Camera.GetModelViewProjectionMatrix(false), isLeafSelection) ||
				!f && selectableOnly != viewport.Camera.GetSelectionCache().SelectionImage.SelectableOnly)
			{
				DrawForSelection2(viewport, entList, DisplayMode, pass, ref idItemsMap, selectableOnly, returnSilhouette, isLeafSelection);

				// Entity and inner-geometry passes capture the whole viewport so later picks can
				// reuse the image.
				if (pass == SelectionPass.VisibleEntities || f)
				{
					var mvp = viewport.Camera.GetModelViewProjectionMatrix(false);

					rgbValues = viewport.Camera.GetSelectionCache().CaptureBackbuffer(renderContext, viewport, true, idItemsMap, selectableOnly, mvp, new Rectangle(viewport.Location, viewport.Size), isLeafSelection, ref stride, ref bpp, f);
				}
				else
				{
					// Pick-buffer passes capture only the box, so it is clamped to the viewport
					// first.
					ClampSelectionBox(viewport, ref selectionBox); // Viewport changed

					rgbValues = viewport.Camera.GetSelectionCache().CaptureBackbuffer(renderContext, viewport, false, idItemsMap, selectableOnly, null, selectionBox, isLeafSelection, ref stride, ref bpp, false);

					int[] ee2;

					// The captured bytes start at the box corner, so the box is moved to (0,0)
					// before decoding.
					selectionBox.Location = new Point(0, 0);

					ee2 = renderContext.GetEntityIndicesFromBmp(selectionBox, returnIfOneEntityFound, rgbValues, bpp, stride);

					return ee2;
				}
			}
			else
			{
				if (f)
				{
					rgbValues = viewport.Camera.GetSelectionCache().SelectionImage.InnerSelectionImage;
					idItemsMap = (Dictionary<int, SelectedItem>)(object)viewport.Camera.GetSelectionCache().SelectionImage.InnerIdItemsMap;
				}
				else
				{
					rgbValues = viewport.Camera.GetSelectionCache().SelectionImage.Image;
					idItemsMap = (Dictionary<int, SelectedItem>)(object)viewport.Camera.GetSelectionCache().SelectionImage.IdItemsMap;
				}

				stride = viewport.Camera.GetSelectionCache().SelectionImage.Stride;
				bpp = viewport.Camera.GetSelectionCache().SelectionImage.Bpp;
			}

			return GetVisibleEntitiesFromBackBuffer(viewport, rgbValues, stride, bpp, selectionBox, returnIfOneEntityFound);
		}

		/// <summary>
		/// With a null map the list is empty even if ids were given. An id missing from a non-null
		/// map throws KeyNotFoundException.
		/// </summary>
		private List<SelectedItem> MapIdsToItems(int[] ids, Dictionary<int, SelectedItem> idItemsMap)
		{
			List<SelectedItem> items = new List<SelectedItem>(ids.Length);

			if (idItemsMap != null)
			{
				for (int i = 0; i < ids.Length; i++)
					items.Add(idItemsMap[ids[i]]);
			}

			return items;
		}

		/// <summary>Allows to get all entities visible within a selection box.</summary>
		/// <param name="viewport">Viewport on which to operate</param>
		/// <param name="rgbValues">Backbuffer array.</param>
		/// <param name="stride">Number of bytes in a row of the image.</param>
		/// <param name="bpp">Backbuffer bytes per pixel.</param>
		/// <param name="selectionBox">Rectangle defining selection zone.</param>
		/// <param name="firstOnly">Whether to return only the first entity found or continue collecting all entities in the specified box.</param>
		/// <returns>An array of indexes of all visible entities found in the rectangle. Count == 0 of no entity found.</returns>
		/// <remarks>By overriding this method you can define how selectableOnly affects selection.</remarks>
		protected internal virtual int[] GetVisibleEntitiesFromBackBuffer(Viewport viewport, byte[] rgbValues, int stride, int bpp, Rectangle selectionBox, bool firstOnly)
		{
			// The box is clamped, then moved into viewport coordinates. A box left with a negative
			// corner or no area yields an empty array.
			ClampSelectionBox(viewport, ref selectionBox); // Viewport changed

			// Convert selection box to viewport coordinates
			selectionBox.Location = viewport.ScreenToViewport(selectionBox.Location);

			if (selectionBox.X < 0 || selectionBox.Y < 0 || selectionBox.Width <= 0 || selectionBox.Height <= 0)
				return new int[0];

			return renderContext.GetEntityIndicesFromBmp(selectionBox, firstOnly, rgbValues, bpp, stride);
		}

		/// <summary>
		/// Trims a box that sticks out past the viewport edges. A negative X or Y shrinks the box
		/// by the overflow, measured from PickBoxSize: with PickBoxSize 5 and X = -2 the box
		/// becomes X = 0, width 3. Past the right edge the width is cut so the box ends at
		/// Location.X + Width. With a viewport at 0, width 800, and a box at X 797 of width 5, the
		/// width becomes 3.
		/// </summary>
		private void ClampSelectionBox(Viewport viewport, ref Rectangle selectionBox)
		{
			// Preserve selection box, otherwise a wider box can be selected after moving mouse out of control            
			if (selectionBox.X < 0)
			{
				selectionBox.Width = PickBoxSize + selectionBox.X;
				selectionBox.X = 0;
			}
			else if (selectionBox.Right > viewport.Location.X + viewport.Size.Width - 1)
			{
				selectionBox.Width = viewport.Location.X + viewport.Size.Width - selectionBox.X;
			}
			if (selectionBox.Y < 0)
			{
				selectionBox.Height = PickBoxSize + selectionBox.Y;
				selectionBox.Y = 0;
			}
			else if (selectionBox.Bottom > viewport.Location.Y + viewport.Size.Height - 1)
			{
				selectionBox.Height = viewport.Location.Y + viewport.Size.Height - selectionBox.Y;
			}
		}

		#endregion box select entity

		/// <summary>Moves to identity an entity list.</summary>
		/// <param name="entList"></param>
		/// <param name="origin"></param>
		/// <param name="xAxis"></param>
		/// <param name="yAxis"></param>
		public void MoveToPlane(ICollection<Entity> entList, Point3D origin, Point3D xAxis, Point3D yAxis)
		{
			// The plane is built from the origin and the two axis points, then the overload taking
			// a plane is used.
			var p = new Plane(origin, xAxis, yAxis);

			MoveToPlane(entList, p);
		}

		#endregion Methods
	}
	#endregion
}
