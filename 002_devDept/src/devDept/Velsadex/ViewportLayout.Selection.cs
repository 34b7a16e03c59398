/*
 * Mouse-driven and programmatic selection for the viewport layout. A mouse-up finishes a zoom
 * window, a box selection or a polygon selection. The box path collects the current selection,
 * picks visible or box-bounded entities, and raises SelectionChanged. When entities are added or
 * removed and a face, edge or vertex filter is active, ApplySelectionFilter swaps the entity-level
 * added and removed lists in the event arguments for sub-item lists. The CollectSelected helpers
 * read per-entity and per-instance selection state flags into SelectedItem lists and clear those
 * flags as they go.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Text;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex.Entities;
using Point = System.Drawing.Point;

namespace devDept.Velsadex
{
    #region ViewportLayout
    public partial class ViewportLayout : ViewportLayoutBase
    {
        #region Selection

        #region Selection collection

        /// <summary>
        /// Walks every entity and turns each set status flag into a SelectedItem. Entity-level and
        /// per-instance info items are collected first, then the type-specific sub-item lists of
        /// Mesh, Solid or Solid3D. The entity's own flag is cleared only at the end, so clearing
        /// must stay after the checks that read it. Duplicates are possible: an entity whose own
        /// item and whose faces are flagged yields one entry for each.
        /// </summary>
        private static void CollectSelectedEntities(IList<Entity> entities, selectionStatusType status, List<SelectedItem> selected)
        {
            for (int i = 0; i < entities.Count; i++)
            {
                Entity ent = entities[i];

                // The entity's own info item produces a SelectedItem without parents, that is, the
                // entity itself rather than a block instance of it.
                if (ent.GetSelectionInfoItem().State.IsFlagSet(status))
                    selected.Add(new SelectedItem((ISelectableItem)ent));

                // Per-instance info items carry a Parents path. The overload taking
                // List<SelectionInfoItem> also clears each collected flag.
                CollectSelectedInfoItems(status, ent, ent.GetSelectionInfoItems(), selected);

                if (ent is Mesh)
                {
                    CollectSelectedInfoItems(status, ent, ((Mesh)ent).GetSelectionItems(), selected);
                }
                else if (ent is Solid)
                {
                    CollectSelectedInfoItems(status, ent, ((Solid)ent).GetSelectionItems(), selected);
                }
                else if (ent is Solid3D)
                {
                    // A Solid3D keeps four separate state lists (faces, inner faces, edges,
                    // vertices), and each contributes entries on its own.
                    CollectSelectedInfoItems(status, ent, ((Solid3D)ent).GetFaceSelectionItems(), selected);
                    CollectSelectedInfoItems(status, ent, ((Solid3D)ent).GetInnerFaceSelectionItems(), selected);
                    CollectSelectedInfoItems(status, ent, ((Solid3D)ent).GetEdgeSelectionItems(), selected);
                    CollectSelectedInfoItems(status, ent, ((Solid3D)ent).GetVertexSelectionItems(), selected);
                }

                // The instance info list is emptied only when no instance is still selected.
                // Otherwise it is kept, because it holds the state of the remaining selected
                // instances.
                if (!((ISelectableItem)ent).IsAnyInstanceSelected())
                    ent.GetSelectionInfoItems().Clear();

                ent.GetSelectionInfoItem().State.ClearFlag(status);
            }
        }

        /// <summary>
        /// Adds one SelectedItem per info item whose state has the status flag, and clears that
        /// flag right away, so a second call with the same status finds nothing.
        /// </summary>
        private static void CollectSelectedInfoItems(selectionStatusType status, Entity entity, List<SelectionInfoItem> infos, List<SelectedItem> selected)
        {
            for (int i = 0; i < infos.Count; i++)
            {
                if (infos[i].State.IsFlagSet(status))
                {
                    selected.Add(new SelectedItem(infos[i].Parents, (ISelectableItem)entity));
                    infos[i].State.ClearFlag(status);
                }
            }
        }

        /// <summary>
        /// Adds one entry per flagged sub-item state, each referring to the whole entity with the
        /// info's Parents. No sub-item index is stored, so three flagged faces on one instance give
        /// three equal-looking entries. Unlike the overload above, sub-item states are left
        /// unchanged.
        /// </summary>
        private static void CollectSelectedInfoItems(selectionStatusType status, Entity entity, List<SelectionInfoSubItems> infos, List<SelectedItem> selected)
        {
            for (int i = 0; i < infos.Count; i++)
            {
                SelectionState[] states = infos[i].SubItemStates;

                // Sub-item states are allocated lazily (see InitSubItems elsewhere in this file),
                // so a null array means nothing was ever selected on that instance.
                if (states != null)
                {
                    for (int j = 0; j < states.Length; j++)
                    {
                        if (states[j].IsFlagSet(status))
                            selected.Add(new SelectedItem(infos[i].Parents, (ISelectableItem)entity));
                    }
                }
            }
        }

        /// <summary>
        /// Same as the SelectionInfoSubItems overload, but over a jagged array such as the
        /// inner-face loops of a Solid3D. Each outer slot can be null and is then skipped.
        /// </summary>
        private static void CollectSelectedInfoItems(selectionStatusType status, Entity entity, List<SelectionInfoSubItemsArray> infos, List<SelectedItem> selected)
        {
            for (int i = 0; i < infos.Count; i++)
            {
                SelectionState[][] statesArray = infos[i].GetSubItemStatesArray();

                // For a jagged array GetLength(0) equals Length, the number of outer slots.
                for (int j = 0; j < statesArray.GetLength(0); j++)
                {
                    SelectionState[] states = statesArray[j];

                    if (states != null)
                    {
                        for (int k = 0; k < states.Length; k++)
                        {
                            if (states[k].IsFlagSet(status))
                                selected.Add(new SelectedItem(infos[i].Parents, (ISelectableItem)entity));
                        }
                    }
                }
            }
        }

        #endregion

        #region Mouse up

        /// <summary>
        /// Ends the current mouse-driven operation on the active viewport. A left-button zoom
        /// window zooms only for a real drag. Box and polygon actions first collect the existing
        /// selection, then run the matching Process method and raise SelectionChanged. Nothing is
        /// selected while the manipulator is dragging.
        /// </summary>
        private void HandleMouseUpSelection(MouseEventArgs e)
        {
            Viewport vp = Viewports[ActiveViewport];

            if (e.Button == MouseButtons.Left && actionMode == actionType.ZoomWindow)
            {
                // Both coordinates must differ: a purely horizontal or vertical drag, for example
                // from (10,10) to (50,10), does not zoom, because its window would have zero
                // height.
                if (lastMousePosition.X != mouseDownPosition.X && lastMousePosition.Y != mouseDownPosition.Y)
                {
                    ZoomWindow(lastMousePosition, mouseDownPosition);
                    Invalidate();
                }

                boxSelectionActive = false;
            }

            // Because && binds before ||, polygon actions enter this block with any button, while
            // box actions need the left button.
            if (e.Button == MouseButtons.Left && IsSelectByBoxAction() || IsSelectByPolygonAction())
            {
                SelectionChangedEventArgs eventArgs = new SelectionChangedEventArgs(this);

                if (!manipulator.IsDragging())
                {
                    bool invert = GetInvertSelection();

                    if (IsSelectByPolygonAction())
                    {
                        // TryClosePolygon decides whether this release completes the polygon.
                        // While the polygon is still open, no selection is made.
                        if (selectionHelper.TryClosePolygon(e, this, vp))
                        {
                            // The existing selection is gathered before the new pick, so the
                            // Process methods can compute additions and removals against it.
                            CollectSelectedItems(invert, vp, eventArgs, false);

                            switch (actionMode)
                            {
                                case actionType.SelectByPolygon:
                                    ProcessSelectionByPolygon(selectionHelper.Polygon, invert, eventArgs);
                                    OnSelectionChanged(eventArgs);
                                    break;

                                case actionType.SelectByPolygonEnclosed:
                                    ProcessSelectionByPolygonEnclosed(selectionHelper.Polygon, invert, eventArgs);
                                    OnSelectionChanged(eventArgs);
                                    break;

                                case actionType.SelectVisibleByPolygon:
                                    ProcessSelectionByPolygonVisibleOnly(selectionHelper.Polygon, invert, eventArgs);
                                    OnSelectionChanged(eventArgs);
                                    break;
                            }
                        }

                        // boxSelectionActive stays set while the helper is still drawing the
                        // polygon, so the next mouse-up continues the same polygon.
                        if (!selectionHelper.IsDrawingPolygon())
                            boxSelectionActive = false;
                    }
                    else
                    {
                        // The else branch is reached only for left-button box actions, so the
                        // button checks inside the switch below always hold here.
                        CollectSelectedItems(invert, vp, eventArgs, false);

                        // With no cached entities the box is not processed and no event is raised,
                        // but the collect step above has already run.
                        if (EntityCache.Count > 0)
                        {
                            Point topLeft, bottomRight;
                            Size size;
                            // The size is clamped to at least 1×1, so a plain click still produces
                            // a valid rectangle.
                            GetSelectionBounds(out topLeft, out bottomRight, out size);

                            Rectangle selectionBox;

                            switch (actionMode)
                            {
                                case actionType.SelectVisibleByBox:
                                    // handleIgnored is false, so the rectangle starts at the
                                    // converted top-left corner instead of being centred on it.
                                    selectionBox = GetSelectionRectangle(vp, topLeft, size, false);
                                    if (e.Button == MouseButtons.Left)
                                    {
                                        ProcessSelectionVisibleOnly(selectionBox, false, invert, eventArgs, true, false);
                                        OnSelectionChanged(eventArgs);
                                    }
                                    break;

                                case actionType.SelectByBox:
                                    selectionBox = GetSelectionRectangle(vp, topLeft, size, false);
                                    if (e.Button == MouseButtons.Left)
                                    {
                                        ProcessSelection(selectionBox, false, invert, eventArgs, true);
                                        OnSelectionChanged(eventArgs);
                                    }
                                    break;

                                case actionType.SelectByBoxEnclosed:
                                    selectionBox = GetSelectionRectangle(vp, topLeft, size, false);
                                    if (e.Button == MouseButtons.Left)
                                    {
                                        ProcessSelectionEnclosed(selectionBox, false, invert, eventArgs);
                                        OnSelectionChanged(eventArgs);
                                    }
                                    break;
                            }
                        }

                        boxSelectionActive = false;
                    }
                }
            }
        }

        #endregion

        #region Selection methods

        /// <summary>
        /// Converts the item lists in eventArgs back to entity indices for the obsolete index-based
        /// overloads. added is assigned before the null check, and removed is cleared and refilled
        /// in place, so the caller's list instance receives the result.
        /// </summary>
        internal void ApplySelectionChanges(SelectionChangedEventArgs eventArgs, out int[] added, List<int> removed)
        {
            added = SelectedItem.GetEntityIndices(eventArgs.AddedItems, Entities).ToArray();
            if (removed == null)
                throw new VelsadexException(ResourceStrings.GetString(1484025211));
            removed.Clear();
            removed.AddRange(SelectedItem.GetEntityIndices(eventArgs.RemovedItems, Entities));
        }

        #region Rect 2D
        /// <summary>
        /// Method called when a 2D selection by box of visible selectable entities is requested.
        /// </summary>
        /// <param name="selectionBox">The selection box in viewport coordinates.</param>
        /// <param name="firstOnly">True to interrupt as soon as a Part/Surface/Solid is hit, false to process all parts/surfaces/solids.</param>
        /// <param name="invert">True to invert selection, false for standard selection.</param>
        /// <param name="eventArgs">Argument for the <see cref="SelectionChanged">SelectionChanged</see> event.</param>
        /// <param name="selectableOnly">Set to true to allow only selectable entities to be selected. Set to false for programmatically selection temporarily unselectable entities.</param>
        /// <param name="temporarySelection">Set to true to temporarily select ignoring <see cref="devDept.Velsadex.Entities.Entity.Selectable" /> property.</param>
        public virtual void ProcessSelectionVisibleOnly(Rectangle selectionBox, bool firstOnly, bool invert, SelectionChangedEventArgs eventArgs, bool selectableOnly = true, bool temporarySelection = false)
        {
            // Box selection of visible items is not supported with a face filter in wireframe
            // display, so that case throws before any state changes.
            var vp = viewportCollection[ActiveViewport];
            if (vp.DisplayMode == displayType.Wireframe && SelectionFilterMode == selectionFilterType.Face)
                throw new VelsadexException(ResourceStrings.GetString(1484025139));

            // Picks visible entities inside the box. The last argument is true only when
            // AssemblySelectionMode is Leaf.
            SelectedItem[] tot = GetVisibleItems<Entity>(vp, selectionBox, firstOnly, Entities.GetEntityList(), SelectionPass.Entity, selectableOnly, false, AssemblySelectionMode == assemblySelectionType.Leaf);

            // Several hits drop both the cached inner selection image and the single-hit cache. A
            // single new hit (by reference) also drops the image and becomes the cached item. A
            // repeated single hit keeps both.
            if (tot.Length > 1)
            {
                vp.Camera.GetSelectionData().SelectionImage.InnerSelectionImage = null;
                selectedItem = null;
            }
            else if (tot.Length == 1 && !ReferenceEquals(tot[0], selectedItem))
            {
                vp.Camera.GetSelectionData().SelectionImage.InnerSelectionImage = null;
                selectedItem = tot[0];
            }

            // Entity-level selection is applied first. Sub-item refinement below runs only when
            // that step actually added or removed something.
            ApplySelection(invert, tot, eventArgs, temporarySelection);

            // Processing faces or edges
            if (eventArgs.AddedItems.Count > 0 || eventArgs.RemovedItems.Count > 0)
                ApplySelectionFilter(vp, selectionBox, firstOnly, invert, eventArgs, temporarySelection);
        }

        /// <summary>
        /// Maps a filter mode to the matching pick pass. Entity mode and any other value give the
        /// Entity pass.
        /// </summary>
        SelectionPass GetSelectionKind(selectionFilterType selectionFilterType)
        {
            switch (selectionFilterType)
            {
                case selectionFilterType.Edge:
                    return SelectionPass.Edge;
                case selectionFilterType.Face:
                    return SelectionPass.Face;
                case selectionFilterType.Vertex:
                    return SelectionPass.Vertex;
                default:
                    return SelectionPass.Entity;
            }
        }

        #region Face

        /// <summary>
        /// Turns the entity-level result of a box pick into the result the active filter needs. In
        /// Entity mode it only resets the mesh selection mode. In Face, Edge and Vertex modes the
        /// helper called replaces eventArgs.AddedItems and RemovedItems with sub-item lists, and
        /// the cleanup call after it then runs on those new lists.
        /// </summary>
        private void ApplySelectionFilter(Viewport vp, Rectangle selectionBox, bool firstOnly, bool invert, SelectionChangedEventArgs eventArgs, bool temporarySelection)
        {
            // Splitting selection mix into 2 groups
            List<SelectedItem> ListEntity = new List<SelectedItem>();
            // RemovedItems go to ListEntity and AddedItems to ListFaceEdge. The sub-item helpers
            // take sub-items off the first group and pick new sub-items on the second.
            List<SelectedItem> ListFaceEdge = new List<SelectedItem>();

            foreach (SelectedItem item in eventArgs.RemovedItems)
                ListEntity.Add(item);

            foreach (SelectedItem item in eventArgs.AddedItems)
                ListFaceEdge.Add(item);

            // Only the Edge and Vertex filters (and any other mode that is neither Entity nor
            // Face) pass the added items on to the entity overload of ApplySelectedEntities.
            if (SelectionFilterMode != selectionFilterType.Entity && SelectionFilterMode != selectionFilterType.Face)
                ApplySelectedEntities(vp, ListFaceEdge);

            // Temporary and permanent selection use different status flags, and every state read
            // or written below uses this one.
            selectionStatusType selectionState = SelectionState.SelectionModeFor(temporarySelection);
            List<SelectedItem> solid3DToBeReset = new List<SelectedItem>();

            switch (SelectionFilterMode)
            {
                case selectionFilterType.Entity:

                    foreach (SelectedItem item in ListEntity)
                    {
                        if (item.Item is IMeshData)
                            ((IMeshData)item.Item).SelectionMode = selectionFilterType.Entity;
                    }

                    foreach (SelectedItem item in ListFaceEdge)
                    {
                        if (item.Item is IMeshData)
                            ((IMeshData)item.Item).SelectionMode = selectionFilterType.Entity;
                    }
                    break;

                case selectionFilterType.Face:
                    ApplyFaceSelection(vp, selectionBox, firstOnly, invert, eventArgs, temporarySelection, selectionState, ListFaceEdge, ListEntity, solid3DToBeReset);

                    ClearFaceData(eventArgs.AddedItems);
                    ClearFaceData(eventArgs.RemovedItems);

                    break;

                case selectionFilterType.Edge:
                    ApplySubItemSelection<SelectedEdge>(vp, selectionBox, firstOnly, invert, eventArgs, temporarySelection, selectionState, ListFaceEdge, ListEntity, solid3DToBeReset, SelectionPass.Edge);

                    ClearEntitySelection(eventArgs.AddedItems);
                    ClearEntitySelection(eventArgs.RemovedItems);
                    break;
                case selectionFilterType.Vertex:
                    ApplySubItemSelection<SelectedVertex>(vp, selectionBox, firstOnly, invert, eventArgs, temporarySelection, selectionState, ListFaceEdge, ListEntity, solid3DToBeReset, SelectionPass.Vertex);

                    SetPermanentEntitySelection(eventArgs.AddedItems);
                    SetPermanentEntitySelection(eventArgs.RemovedItems);
                    break;
            }
        }

        /// <summary>
        /// For each face-selectable item with no face still selected, clears face selection on all
        /// instances. An item that still has a selected face keeps its state.
        /// </summary>
        static void ClearFaceData(IList<SelectedItem> items)
        {
            for (int i = 0; i < items.Count; i++)
            {
                SelectedItem selectedItem = items[i];

                if (selectedItem.Item is IFaceSelectable && !((IFaceSelectable)selectedItem.Item).IsAnyFaceSelected())
                    ((IFaceSelectable)selectedItem.Item).ClearFacesSelectionForAllInstances();
            }
        }

        /// <summary>
        /// Despite the name, this clears edge selection: every Solid3D in the list with no edge
        /// still selected has its edge state cleared for all instances.
        /// </summary>
        static void ClearEntitySelection(IList<SelectedItem> items)
        {
            for (int i = 0; i < items.Count; i++)
            {
                SelectedItem selectedItem = items[i];

                if (selectedItem.Item is Solid3D && !((Solid3D)selectedItem.Item).IsAnyEdgeSelected())
                    ((Solid3D)selectedItem.Item).ClearEdgesSelectionForAllInstances();
            }
        }

        /// <summary>
        /// Despite the name, this clears vertex selection: every Solid3D in the list with no vertex
        /// still selected has its vertex state cleared for all instances.
        /// </summary>
        static void SetPermanentEntitySelection(IList<SelectedItem> items)
        {
            for (int i = 0; i < items.Count; i++)
            {
                SelectedItem selectedItem = items[i];

                if (selectedItem.Item is Solid3D && !((Solid3D)selectedItem.Item).IsAnyVertexSelected())
                    ((Solid3D)selectedItem.Item).ClearVerticesSelectionForAllInstances();
            }
        }

        /// <summary>
        /// Builds an entity list from selected items and passes it to the List&lt;Entity&gt;
        /// overload. An item with a Parents path is wrapped in a LabelEntity built from the
        /// layout's layers, blocks and materials, so that the instance, not the bare block entity,
        /// is used. An empty list is skipped.
        /// </summary>
        private void ApplySelectedEntities(Viewport vp, List<SelectedItem> list)
        {
            if (list.Count > 0)
            {
                List<Entity> tempList = new List<Entity>();

                for (int i = 0; i < list.Count; i++)
                {
                    SelectedItem selectedItem = list[i];

                    if (selectedItem.HasParents())
                        tempList.Add(new LabelEntity(selectedItem, Layers, Blocks, Materials));
                    else
                        tempList.Add((Entity)selectedItem.Item);
                }

                ApplySelectedEntities(vp, tempList);
            }
        }

        /// <summary>
        /// Edge or vertex refinement on Solid3D entities. For removed entities, their currently
        /// selected sub-items are collected as removals and their selection mode is reset. For
        /// added entities, the visible sub-items inside the box are picked on that entity alone and
        /// applied to its per-instance state. The event lists are then replaced with the sub-item
        /// additions and removals.
        /// </summary>
        void ApplySubItemSelection<T>(Viewport vp, Rectangle selectionBox, bool firstOnly, bool invert, SelectionChangedEventArgs eventArgs, bool temporarySelection, selectionStatusType selectionState, List<SelectedItem> ListFaceEdgeAct, List<SelectedItem> ListEntity, List<SelectedItem> solid3DToBeReset, SelectionPass type) where T : SelectedSubItem, new()
        {
            Solid3D solidItemParent;
            SelectedItem item;
            SelectedItem itemCurrent;

            List<SelectedItem> ListAdded = new List<SelectedItem>();
            List<SelectedItem> ListFaceEdgeNew = new List<SelectedItem>();

            for (int i = 0; i < ListEntity.Count; i++)
            {
                item = ListEntity[i];

                if (item.Item is Solid3D)
                {
                    solidItemParent = (Solid3D)item.Item;

                    SelectionInfoSubItems parentInfo = null;

                    // Only an existing info item is looked up here (Find, not GetOrCreate). An
                    // instance that never had an edge or vertex selected contributes no removals.
                    if (type == SelectionPass.Edge)
                        parentInfo = SelectionInfoItemBase.Find<SelectionInfoSubItems>(item.Parents, solidItemParent, null, solidItemParent.GetEdgeSelectionItems());
                    else if (type == SelectionPass.Vertex)
                        parentInfo = SelectionInfoItemBase.Find<SelectionInfoSubItems>(item.Parents, solidItemParent, null, solidItemParent.GetVertexSelectionItems());

                    if (parentInfo != null)
                        ListFaceEdgeNew.AddRange(Solid3D.CollectSelectedSubItems<T>(selectionState, item.Parents, item.Item, parentInfo.SubItemStates, 0));

                    solidItemParent.ResetSelectionMode();
                }
                else if (item.Item is IMeshData)
                    ((IMeshData)item.Item).ResetSelectionMode();
            }

            for (int i = 0; i < ListFaceEdgeAct.Count; i++)
            {
                itemCurrent = ListFaceEdgeAct[i];

                if (itemCurrent.Item is Solid3D)
                {
                    Solid3D solidItem = (Solid3D)itemCurrent.Item;

                    List<Entity> tempList = new List<Entity>();

                    // A non-empty Parents path means a block instance, so the pick runs on a
                    // LabelEntity that represents that instance.
                    if (itemCurrent.Parents.Count > 0)
                        tempList.Add(new LabelEntity(itemCurrent, Layers, Blocks, Materials));
                    else
                        tempList.Add((Entity)itemCurrent.Item);

                    // The pick is limited to this single entity with the edge or vertex pass.
                    // selectableOnly is false because the entity already passed the entity-level
                    // selection.
                    SelectedItem[] tot = GetVisibleItems<Entity>(viewportCollection[ActiveViewport], selectionBox, firstOnly, tempList, type, false, false, false);

                    SelectionInfoSubItems entityNewParentInfo = null;

                    int total = 0;
                    List<SelectionInfoSubItems> arr;

                    if (type == SelectionPass.Vertex)
                    {
                        // GetOrCreate sizes the state store by the sub-item count. For example, a
                        // solid with 12 edges in Edge mode gets a 12-slot store for this instance
                        // path.
                        entityNewParentInfo = SelectionInfoItemBase.GetOrCreate<SelectionInfoSubItems>(itemCurrent.Parents, solidItem, null, solidItem.GetVertexSelectionItems(), solidItem.Vertices.Length, null);
                        arr = solidItem.GetVertexSelectionItems();
                        total = solidItem.Vertices.Length;
                    }
                    else
                    {
                        entityNewParentInfo = SelectionInfoItemBase.GetOrCreate<SelectionInfoSubItems>(itemCurrent.Parents, solidItem, null, solidItem.GetEdgeSelectionItems(), solidItem.Edges.Length, null);
                        arr = solidItem.GetEdgeSelectionItems();
                        total = solidItem.Edges.Length;
                    }

                    // A reused info item can still have no state array, so it is allocated with
                    // the same count before the pick is applied.
                    if (entityNewParentInfo.SubItemStates == null)
                        entityNewParentInfo.InitSubItems(total);

                    ApplySelectionToSubItems(tot, entityNewParentInfo, null, invert, selectionState, temporarySelection, ListAdded, ListFaceEdgeNew);

                    // The check covers the whole list for the solid, across all instances, so the
                    // solid stays in Edge or Vertex mode while any instance still has a selected
                    // sub-item, and otherwise goes back to Entity mode.
                    if (SelectionInfoSubItems.IsAnySelected(arr))
                        ((IMeshData)solidItem).SelectionMode = GetSelectionFilterMode(type);
                    else
                        ((IMeshData)solidItem).SelectionMode = selectionFilterType.Entity;

                    // Both lists accumulate across the loop, so once any change is recorded the
                    // inner selection image is dropped for every later solid too.
                    if (ListAdded.Count > 0 || ListFaceEdgeNew.Count > 0)
                    {
                        vp.Camera.GetSelectionData().SelectionImage.InnerSelectionImage = null;
                    }
                }
            }

            // The entity-level lists are replaced: from here on AddedItems and RemovedItems hold
            // sub-item entries only.
            eventArgs.AddedItems = ListAdded;
            eventArgs.RemovedItems = ListFaceEdgeNew;
        }

        /// <summary>
        /// Inverse of GetSelectionKind for sub-item passes. Any pass other than Edge or Vertex maps
        /// to Face.
        /// </summary>
        selectionFilterType GetSelectionFilterMode(SelectionPass type)
        {
            switch (type)
            {
                case SelectionPass.Edge:
                    return selectionFilterType.Edge;
                case SelectionPass.Vertex:
                    return selectionFilterType.Vertex;
                default:
                    return selectionFilterType.Face;
            }
        }

        /// <summary>
        /// Face refinement for face-selectable entities. Removed entities give up their selected
        /// faces, which become removals, and have their selection mode reset. Added entities are
        /// picked again with the face pass, limited to the box and to that entity. A Solid3D picks
        /// visible faces directly, with both outer and inner-face state. Other face-selectable
        /// entities turn picked face indices into items with SelectFaces. ApplySelectionToItem then
        /// writes the result and fills the new event lists.
        /// </summary>
        void ApplyFaceSelection(Viewport vp, Rectangle selectionBox, bool firstOnly, bool invert, SelectionChangedEventArgs eventArgs, bool temporarySelection, selectionStatusType SelectionState, List<SelectedItem> ListFaceEdgeAct, List<SelectedItem> ListEntity, List<SelectedItem> solidToBeReset)
        {
            SelectedItem item;
            SelectedItem itemCurrent;

            List<SelectedItem> ListFace = new List<SelectedItem>();
            List<SelectedItem> ListFaceEdgeNew = new List<SelectedItem>();

            for (int i = 0; i < ListEntity.Count; i++)
            {
                item = ListEntity[i];

                if (item.Item is IFaceSelectable)
                {
                    ListFaceEdgeNew.AddRange(((Entity)item.Item).GetSelectedSubItems(item.Parents, SelectionState));
                    ((IMeshData)item.Item).ResetSelectionMode();
                }
            }

            for (int i = 0; i < ListFaceEdgeAct.Count; i++)
            {
                itemCurrent = ListFaceEdgeAct[i];

                if (itemCurrent.Item is IFaceSelectable)
                {
                    List<Entity> tempList = new List<Entity>();

                    if (itemCurrent.Parents.Count > 0)
                        tempList.Add(new LabelEntity(itemCurrent, Layers, Blocks, Materials));
                    else
                        tempList.Add((Entity)itemCurrent.Item);

                    SelectedItem[] tot = null;
                    SelectionInfoSubItems entityNewParentInfo = null;

                    SelectionInfoSubItemsArray sifnoSubItemsArray = null;

                    if (itemCurrent.Item is Solid3D)
                    {
                        tot = GetVisibleItems<Entity>(viewportCollection[ActiveViewport], selectionBox, firstOnly, tempList, SelectionPass.Face, false, false, false);
                        // A Solid3D keeps outer faces in a flat store sized by Faces.Length. Inner
                        // faces use a jagged store built from Inners, which is why the count
                        // argument is -1.
                        entityNewParentInfo = SelectionInfoItemBase.GetOrCreate<SelectionInfoSubItems>(itemCurrent.Parents, itemCurrent.Item, null, ((Solid3D)itemCurrent.Item).GetFaceSelectionItems(), ((Solid3D)itemCurrent.Item).Faces.Length, null);
                        sifnoSubItemsArray = SelectionInfoItemBase.GetOrCreate<SelectionInfoSubItemsArray>(itemCurrent.Parents, itemCurrent.Item, null, ((Solid3D)itemCurrent.Item).GetInnerFaceSelectionItems(), -1, ((Solid3D)itemCurrent.Item).Inners);

                        // Both stores can exist without state arrays, so each is allocated before
                        // the pick is applied.
                        if (entityNewParentInfo.SubItemStates == null)
                            entityNewParentInfo.InitSubItems(((Solid3D)itemCurrent.Item).Faces.Length);

                        if (sifnoSubItemsArray.GetSubItemStatesArray() == null)
                            sifnoSubItemsArray.InitSubItemsArray(((Solid3D)itemCurrent.Item).Inners);
                    }
                    else if (itemCurrent.Item is IFaceSelectable)
                    {
                        Dictionary<int, SelectedItem> res2;
                        // For a Mesh or Solid the pick returns face indices, which SelectFaces
                        // turns into SelectedItems under the current status flag.
                        int[] res1 = GetSelectionIndices<Entity>(viewportCollection[ActiveViewport], selectionBox, firstOnly, tempList, SelectionPass.Face, false, false, false, out res2);
                        tot = SelectFaces(SelectionState, res1, itemCurrent).ToArray();

                        Mesh.FaceCollection faces = null;
                        List<SelectionInfoSubItems> arr = null;
                        // A Solid reads its own face collection and state list. Any other
                        // face-selectable item here is cast to Mesh.
                        if (itemCurrent.Item is Solid)
                        {
                            faces = ((Solid)itemCurrent.Item).Faces;
                            arr = ((Solid)itemCurrent.Item).GetSelectionItems();
                        }
                        else
                        {
                            faces = ((Mesh)itemCurrent.Item).Faces;
                            arr = ((Mesh)itemCurrent.Item).GetSelectionItems();
                        }

                        // No inner-face store is created on this path, so ApplySelectionToItem
                        // receives a null sifnoSubItemsArray for meshes and solids.
                        entityNewParentInfo = SelectionInfoItemBase.GetOrCreate<SelectionInfoSubItems>(itemCurrent.Parents, itemCurrent.Item, null, arr, faces.Count, null);
                    }

                    // tot stays null only when the item matched neither branch, and then no state
                    // is applied.
                    if (tot != null)
                        ApplySelectionToItem(invert, temporarySelection, SelectionState, solidToBeReset, itemCurrent, tot, entityNewParentInfo, sifnoSubItemsArray, ListFace, ListFaceEdgeNew);

                    // Inside this loop the first operand always holds, so the inner selection
                    // image is dropped for each face-selectable added item.
                    if (ListFaceEdgeAct.Count > 0 || ListEntity.Count > 0)
                    {
                        vp.Camera.GetSelectionData().SelectionImage.InnerSelectionImage = null;
                    }
                }
            }

            // As in ApplySubItemSelection, the event lists now hold face-level additions and
            // removals instead of entities.
            eventArgs.AddedItems = ListFace;
            eventArgs.RemovedItems = ListFaceEdgeNew;
        }
        #endregion
        #endregion

        #region Poly 2D
        /// <summary>
        /// Method called when a 2D selection by polygon is requested for selectable entities.
        /// </summary>
        /// <param name="selectionPolygon">The selection polygon in viewport coordinates.</param>
        /// <param name="invert">True to invert selection status, false for standard status.</param>
        /// <param name="added">Retrieves added entity indices.</param>
        /// <param name="removed">Retrieves removed entity indices.</param>
        [Obsolete("Use the overload with the SelectionChangedEventArgs parameter.")]
        protected virtual void ProcessSelectionByPolygon(List<Point2D> selectionPolygon, bool invert, out int[] added, List<int> removed)
        {
            // Compatibility wrapper: the removed indices are turned into items over the active
            // entities, the event-args overload is called, and ApplySelectionChanges writes the
            // result back to added and removed.
            SelectionChangedEventArgs eventArgs = new SelectionChangedEventArgs(null, SelectedItem.GetEntityIndices(removed, GetActiveEntities()).ToArray(), this);
            ProcessSelectionByPolygon(selectionPolygon, invert, eventArgs);
            ApplySelectionChanges(eventArgs, out added, removed);
        }

        /// <summary>
        /// Method called when a 2D selection by polygon is requested for selectable entities.
        /// </summary>
        /// <param name="selectionPolygon">The selection polygon in viewport coordinates.</param>
        /// <param name="invert">True to invert selection status, false for standard status.</param>
        /// <param name="eventArgs">Argument for the <see cref="SelectionChanged">SelectionChanged</see> event.</param>
        protected virtual void ProcessSelectionByPolygon(List<Point2D> selectionPolygon, bool invert, SelectionChangedEventArgs eventArgs) 
        {
            // The three polygon overloads make this same helper call with the same arguments, so
            // whatever separates plain, enclosed and visible-only polygon selection is decided
            // inside the helper.
            selectionHelper.ProcessPolygonSelection(this, selectionPolygon, invert, eventArgs);
        }

        #endregion

        #region Surrounded 2D
        /// <summary>
        /// Method called when a 2D selection by polygon surrounding the model is requested for selectable entities.
        /// </summary>
        /// <param name="selectionPolygon">The selection polygon in viewport coordinates.</param>
        /// <param name="invert">True to invert selection status, false for standard status.</param>
        /// <param name="added">Retrieves added entity indices.</param>
        /// <param name="removed">Retrieves removed entity indices.</param>
        [Obsolete("Use the overload with the SelectionChangedEventArgs parameter.")]
        protected virtual void ProcessSelectionByPolygonEnclosed(List<Point2D> selectionPolygon, bool invert, out int[] added, List<int> removed)
        {
            // Same compatibility wrapping as the plain polygon overload: indices go in, the
            // event-args overload runs, and indices come back out.
            SelectionChangedEventArgs eventArgs = new SelectionChangedEventArgs(null, SelectedItem.GetEntityIndices(removed, GetActiveEntities()).ToArray(), this);
            ProcessSelectionByPolygonEnclosed(selectionPolygon, invert, eventArgs);
            ApplySelectionChanges(eventArgs, out added, removed);
        }

        /// <summary>
        /// Method called when a 2D selection by polygon surrounding the model is requested for selectable entities.
        /// </summary>
        /// <param name="selectionPolygon">The selection polygon in viewport coordinates.</param>
        /// <param name="invert">True to invert selection status, false for standard status.</param>
        /// <param name="eventArgs">Argument for the <see cref="SelectionChanged">SelectionChanged</see> event.</param>
        protected virtual void ProcessSelectionByPolygonEnclosed(List<Point2D> selectionPolygon, bool invert, SelectionChangedEventArgs eventArgs)
        {
            selectionHelper.ProcessPolygonSelection(this, selectionPolygon, invert, eventArgs);
        }

        #endregion

        #region Visible only 2D
        /// <summary>
        /// Method called when a 2D selection by polygon of visible selectable entities is requested.
        /// </summary>
        /// <param name="selectionPolygon">The selection polygon in viewport coordinates.</param>
        /// <param name="invert">True to invert selection status, false for standard status.</param>
        /// <param name="added">Retrieves added entity indices.</param>
        /// <param name="removed">Retrieves removed entity indices.</param>
        [Obsolete("Use the overload with the SelectionChangedEventArgs parameter.")]
        protected virtual void ProcessSelectionByPolygonVisibleOnly(List<Point2D> selectionPolygon, bool invert, out int[] added, List<int> removed)
        {
            // Same compatibility wrapping as the other polygon overloads, around the visible-only
            // variant.
            SelectionChangedEventArgs eventArgs = new SelectionChangedEventArgs(null, SelectedItem.GetEntityIndices(removed, GetActiveEntities()).ToArray(), this);
            ProcessSelectionByPolygonVisibleOnly(selectionPolygon, invert, eventArgs);
            ApplySelectionChanges(eventArgs, out added, removed);
        }

        /// <summary>
        /// Method called when a 2D selection by polygon of visible selectable entities is requested.
        /// </summary>
        /// <param name="selectionPolygon">The selection polygon in viewport coordinates.</param>
        /// <param name="invert">True to invert selection status, false for standard status.</param>
        /// <param name="eventArgs">Argument for the <see cref="SelectionChanged">SelectionChanged</see> event.</param>
        protected virtual void ProcessSelectionByPolygonVisibleOnly(List<Point2D> selectionPolygon, bool invert, SelectionChangedEventArgs eventArgs)
        {
            selectionHelper.ProcessPolygonSelection(this, selectionPolygon, invert, eventArgs);
        }

        #endregion

        #region Rect
        /// <summary>
        /// Converts a viewport point to screen coordinates and builds the rectangle from it. With
        /// handleIgnored the rectangle is centred on the point: a converted point at (100,50) with
        /// size 20×10 gives (90,45,20,10). Otherwise the point is the top-left corner.
        /// </summary>
        private Rectangle GetSelectionRectangle(Viewport vp, Point point, Size siz, bool handleIgnored)
        {
            Point locat = vp.ViewportToScreen(point);
            if(handleIgnored)
                return new Rectangle(locat.X - siz.Width / 2, locat.Y - siz.Height / 2, siz.Width, siz.Height);
            return new Rectangle(locat.X, locat.Y, siz.Width, siz.Height);
        }

        /// <summary>
        /// Builds the drag rectangle from the last mouse position and the mouse-down position. Its
        /// size is bottomRight minus topLeft after OrderCorners, clamped to at least 1 in each
        /// direction. For example, last (10,20) and down (30,50) give 20×30, and a click without a
        /// drag gives 1×1.
        /// </summary>
        private void GetSelectionBounds(out Point topLeft, out Point bottomRight, out Size size)
        {
            topLeft = new Point(lastMousePosition.X, lastMousePosition.Y);
            bottomRight = new Point(mouseDownPosition.X, mouseDownPosition.Y);
            OrderCorners(ref topLeft, ref bottomRight);
            size = new Size(bottomRight.X - topLeft.X, bottomRight.Y - topLeft.Y);
            if (size.Width < 1)
                size.Width = 1;
            if (size.Height < 1)
                size.Height = 1;
        }
        #endregion

        #endregion

        #endregion
    }
    #endregion
}
