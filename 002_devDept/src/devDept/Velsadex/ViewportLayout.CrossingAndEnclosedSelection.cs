/*
 * Implements crossing and enclosed selection: a screen rectangle or polygon becomes a list of
 * indices into the active entities (the top-level list or the entities of the block at the top of
 * blockReferenceStack), and ApplySelection turns those indices into selection-flag changes
 * recorded in a SelectionChangedEventArgs. Face picks are grouped into face elements cached on the
 * Solid or Mesh, and their flags live in per-item SelectionState arrays. The second half renders
 * entities in flat id colors: DrawForSelection2 sets up render state and camera for a
 * SelectionPass, picks a per-entity draw callback and runs DrawEntitiesForSelection or its
 * instanced variant. Those loops advance FalseColorIndex so
 * SetColorDrawForSelectionAndUpdateIdItemsMap can map each color id back to a SelectedItem.
 */
using System;
using System.Drawing;
using System.Collections.Generic;
using System.Collections;
using System.Linq;
using System.ComponentModel;
using System.Windows.Forms;
using System.Security.Permissions;
using devDept.Geometry;
using devDept.Graphics;

namespace devDept.Velsadex
{
    public partial class ViewportLayout : ViewportLayoutBase
    {
        /// <summary>
        /// Groups picked triangle indices into whole faces and returns one SelectedFace per face.
        /// Each round takes the smallest unprocessed triangle and looks for a cached face
        /// containing it, or builds one with GetFaceTriangles and FaceSelectionAngle. It removes
        /// every picked triangle of that face and appends a new FaceElement when no face starts
        /// with the same first triangle. Example: picks {7,3,5}, where face A is {3,5} and 7 lies
        /// in face B: sorted {3,5,7} gives face A first, leaving {7}, then face B.
        /// </summary>
        private List<SelectedSubItem> SelectFaces(selectionStatusType status, int[] triangleIndices, SelectedItem item)
        {
            List<int> faceTriangles;
            List<int> remaining = new List<int>(triangleIndices);
            // Sorting matters because remaining[0] must be the lowest unprocessed triangle and the
            // removal below uses BinarySearch, which needs ascending order.
            remaining.Sort();
            Entities.Mesh.FaceCollection faces;
            int faceIndex;
            Entities.Mesh.FaceElement face;
            if (item.Item is Entities.Solid)
            {
                // The face collection is created on first use and bound to this layout, so faces
                // added below can be compiled for it.
                if (((Entities.Solid)item.Item).Faces == null)
                {
                    ((Entities.Solid)item.Item).Faces = new Entities.Mesh.FaceCollection();
                    ((Entities.Solid)item.Item).Faces.SetViewportLayout(this);
                }
                faces = ((Entities.Solid)item.Item).Faces;
            }
            else if (item.Item is Entities.Mesh)
            {
                if (((Entities.Mesh)item.Item).Faces == null)
                {
                    ((Entities.Mesh)item.Item).Faces = new Entities.Mesh.FaceCollection();
                    ((Entities.Mesh)item.Item).Faces.SetViewportLayout(this);
                }
                faces = ((Entities.Mesh)item.Item).Faces;
            }
            else
            {
                // Only Solid and Mesh carry a face collection; any other item type stops the
                // selection with this exception.
                throw new VelsadexException("SelectableItem containing Faces can only be a Solid or a Mesh");
            }

            List<SelectedSubItem> result = new List<SelectedSubItem>();
            while (remaining.Count > 0)
            {
                faceTriangles = null;
                if (faces != null && remaining.Count > 0)
                {
                    for (int i = 0; i < faces.Count; i++)
                    {
                        // BinarySearch assumes each cached face keeps its Triangles sorted; faces
                        // built here are sorted before they are stored.
                        if (faces[i].Triangles.BinarySearch(remaining[0]) >= 0)
                        {
                            faceTriangles = faces[i].Triangles;
                            break;
                        }
                    }
                }

                // No cached face holds this triangle, so the face is grown from it, with
                // FaceSelectionAngle as the angular limit between neighbouring triangles.
                if (faceTriangles == null)
                {
                    // face not found
                    if (item.Item is Entities.Solid)
                        faceTriangles = ((Entities.Solid)item.Item).GetFaceTriangles(remaining[0], FaceSelectionAngle);
                    else
                        faceTriangles = ((Entities.Mesh)item.Item).GetFaceTriangles(remaining[0], FaceSelectionAngle);

                    faceTriangles.Sort();
                }

                if (faceTriangles.Count > 0)
                {
                    // Removes each triangle of the face that was also picked; face triangles that
                    // were not picked are skipped. The loop stops once nothing is left.
                    for (int i = 0; i < faceTriangles.Count; i++)
                    {
                        int index = remaining.BinarySearch(faceTriangles[i]);
                        if (index >= 0)
                            remaining.RemoveAt(index);

                        if (remaining.Count == 0) break;
                    }

                    int firstTriangle = faceTriangles[0];

                    // Faces are identified by their first, smallest triangle. A new face is
                    // appended and compiled for the render context only when no existing face
                    // starts with that triangle, so the same face is not stored twice.
                    faceIndex = FindFaceIndex(faces, firstTriangle);
                    if (faceIndex < 0)
                    {
                        face = new Entities.Mesh.FaceElement(faceTriangles);
                        faces.Add(face);
                        if (item.Item is Entities.Solid)
                            ((Entities.Solid)item.Item).CompileSelectedFace(renderContext, face);
                        else
                            ((Entities.Mesh)item.Item).CompileSelectedFace(renderContext, face);

                        // The face just added is last in the collection, so its index is Count -
                        // 1.
                        faceIndex = faces.Count - 1;
                    }

                    // The stored face index is a position in the entity's own Faces collection,
                    // which later selection state arrays are indexed by.
                    result.Add(new SelectedFace(item.Parents, item.Item, faceIndex));
                }
            }

            return result;
        }

        /// <summary>
        /// Sets or toggles the flags of the selected faces, then sets the entity's SelectionMode to
        /// Face while any face stays selected and back to Entity when none does.
        /// </summary>
        private void ApplySelectionToItem(bool invert, bool permanent, selectionStatusType status, List<SelectedItem> items, SelectedItem selItem, SelectedItem[] selEntitiesFaces, SelectionInfoSubItems subItems, SelectionInfoSubItemsArray subItemsArray, List<SelectedItem> added, List<SelectedItem> removed)
        {
            // Face selection/unselection
            ApplySelectionToSubItems(selEntitiesFaces, subItems, subItemsArray, invert, status, permanent, added, removed);
            // The cast throws InvalidCastException if the item does not implement IFaceSelectable.
            Entities.IFaceSelectable tmp = (Entities.IFaceSelectable)selItem.Item;
            if (tmp.IsAnyFaceSelected()) tmp.SelectionMode = selectionFilterType.Face;
            else tmp.SelectionMode = selectionFilterType.Entity;
        }

        /// <summary>
        /// For each sub-item, fetches the state array that holds its flags, sets or toggles the
        /// status flag at its Index, and then files the sub-item as added or removed. With invert,
        /// a face that was already flagged ends up in removed.
        /// </summary>
        private void ApplySelectionToSubItems(SelectedItem[] subSelection, SelectionInfoSubItems subItems, SelectionInfoSubItemsArray subItemsArray, bool invert, selectionStatusType status, bool permanent, List<SelectedItem> added, List<SelectedItem> removed)
        {
            for (int i = 0; i < subSelection.Length; i++)
            {
                SelectedSubItem ssit = (SelectedSubItem)subSelection[i];
                int of = ssit.Index;

                SelectionState[] subSelInfo = GetSubItemStateArray(ssit, subItems, subItemsArray);

                ApplySelectionState(of, subSelInfo, invert, status, permanent);

                // The flag is read after the change, so a plain select always reports the sub-item
                // as added.
                if (subSelInfo[of].IsFlagSet(status))
                    added.Add(subSelection[i]);
                else
                    removed.Add(subSelection[i]);
            }
        }

        /// <summary>
        /// Returns the SelectionState array for a sub-item. Without a per-shell array it uses
        /// subItems.mdv and creates it with Index + 1 entries when it is null; for example, Index 4
        /// gives an array of 5. With subItemsArray, the face's ShellIndex picks the array.
        /// </summary>
        private SelectionState[] GetSubItemStateArray(SelectedSubItem subItem, SelectionInfoSubItems subItems, SelectionInfoSubItemsArray subItemsArray)
        {
            if (subItemsArray == null)
            {
                if (subItems.mdv == null)
                    subItems.mdv = new SelectionState[(subItem.Index + 1)];
                else if (subItems.mdv.Length <= (subItem.Index + 1))
                    Array.Resize(ref subItems.mdv, (subItem.Index + 1));
            }
            else
            {
                // Shell indices start at 1 for the per-shell arrays, so shell n uses entry n - 1;
                // shell 0 falls through to subItems.mdv.
                if (((SelectedFace)subItem).ShellIndex > 0)
                    return subItemsArray.GetSubItemsArray()[((SelectedFace)subItem).ShellIndex - 1];
            }

            return subItems.mdv;
        }

        /// <summary>
        /// Invert flips the status flag at the index, so a second pass undoes the first; otherwise
        /// the flag is set, and setting it twice has no further effect.
        /// </summary>
        private void ApplySelectionState(int index, SelectionState[] states, bool invert, selectionStatusType status, bool permanent)
        {
            if (invert)
                states[index].ToggleFlag(status);
            else
                states[index].SetFlag(status);
        }

        /// <summary>
        /// Finds the index of a face element by checking its first triangle (the FaceElement.Triangles list is ordered).
        /// </summary>
        /// <param name="faces"></param>
        /// <param name="triangle"></param>
        /// <returns></returns>
        private int FindFaceIndex(VelsadexDisposableCollection<Entities.Mesh.FaceElement> faces, int triangle)
        {
            // Linear scan that compares only Triangles[0]. A result of -1 means no face matches,
            // and SelectFaces then appends a new face.
            for (int i = 0; i < faces.Count; i++)
            {
                if (faces[i].Triangles[0] == triangle)
                    return i;
            }

            return -1;
        }

        /// <summary>
        /// Extends a selection change to the other members of the entity's group. Non-entities and
        /// entities with GroupIndex -1 are skipped. Top-level items use the layout's Groups and
        /// EntityCache, and nested items use the groups and entities of their innermost block. With
        /// invert, each other member's flag toggles and the member is listed by its resulting
        /// Selected state. Otherwise every member, the item included, gets the flag set, and only
        /// the other members are added.
        /// </summary>
        private void ApplyGroupSelection(SelectedItem item, bool invert, List<SelectedItem> added, List<SelectedItem> removed, selectionStatusType status)
        {
            if (!(item.Item is Entities.Entity))
                return;

            Entities.Entity entity = (Entities.Entity)item.Item;

            if (entity.GroupIndex == -1)
                return;

            Entities.Entity tmpEnt;

            List<List<int>> groupsToUse = Groups;
            IList<Entities.Entity> entitiestoUse = EntityCache;

            if (item.HasParents())
            {
                // The last parent is the innermost block reference, whose block defines the groups
                // and the entity list that GroupIndex and the group's indices refer to.
                Block pBlock = Blocks[item.Parents.Last().BlockName];
                groupsToUse = pBlock.Groups;
                entitiestoUse = pBlock.Entities;
            }

            if (invert)
            {
                foreach (int index in groupsToUse[entity.GroupIndex])
                {
                    tmpEnt = entitiestoUse[index];
                    // The picked entity was already toggled by ApplySelection; toggling it again
                    // here would undo that.
                    if (tmpEnt != entity)
                    {
                        tmpEnt.GetSelectionInfoItem().mdp.ToggleFlag(status);

                        SelectedItem selItem = new SelectedItem(item.Parents, tmpEnt);
                        // Selected is read after the toggle, so a member that was on moves to
                        // removed and one that was off moves to added.
                        if (tmpEnt.Selected) added.Add(selItem);
                        else removed.Add(selItem);
                    }
                }
            }
            else
            {
                foreach (int index in groupsToUse[entity.GroupIndex])
                {
                    tmpEnt = entitiestoUse[index];
                    tmpEnt.GetSelectionInfoItem().mdp.SetFlag(status);
                    if (tmpEnt != entity)
                        added.Add(new SelectedItem(item.Parents, tmpEnt));
                }
            }
        }

        /// <summary>
        /// Processes the selection of the visible renderable Label.
        /// </summary>
        /// <param name="selectionBox">Rectangle selecting the entities</param>
        /// <param name="firstOnly">Use <b>true</b> to check for the first entity being selected</param>
        /// <param name="invert">Switch parameter that must be set to <b>true</b> every second mouse click</param>
        /// <param name="eventArgs"><see cref="SelectionChangedEventArgs"/> that keeps trace of added and removed items</param>
        /// <param name="selectableOnly">Select only entities marked as selectable.</param>
        public virtual void ProcessSelectionVisibleOnlyLabels(System.Drawing.Rectangle selectionBox, bool firstOnly, bool invert, SelectionChangedEventArgs eventArgs, bool selectableOnly = true)
        {
            // Collects the items visible inside the box with a CustomSelection pass over
            // EntityCache. Each result is cast to Label below, so any other item type would throw
            // there.
            SelectedItem[] selEntities = GetVisibleItems<Entities.Entity>(viewportCollection[ActiveViewport], selectionBox, firstOnly, EntityCache, SelectionPass.CustomSelection, selectableOnly, false, false);

            Labels.Label tmpLabel;

            for (int i = 0; i < selEntities.Length; i++)
            {
                tmpLabel = (Labels.Label)selEntities[i].Item;
                // Invert flips the label's state and a plain select forces it on; each label is
                // then reported as added or removed by its final state.
                if (invert)
                    tmpLabel.Selected = !tmpLabel.Selected;
                else
                    tmpLabel.Selected = true;

                if (tmpLabel.Selected)
                    eventArgs.AddedItems.Add(selEntities[i]);
                else
                    eventArgs.RemovedItems.Add(selEntities[i]);
            }
        }

        /// <summary>
        /// Processes the selection of the visible Entity.
        /// </summary>
        /// <param name="selectionBox">Rectangle selecting the entities</param>
        /// <param name="firstOnly">Use <b>true</b> to check for the first entity being selected</param>
        /// <param name="invert">Switch parameter that must be set to <b>true</b> every second mouse click</param>
        /// <param name="added">Indexes of the entities added to selection</param>
        /// <param name="removed">Indexes of the entities removed from selection</param>
        /// <param name="selectableOnly">Select only entities marked as selectable.</param>
        [Obsolete("Use the overload with the SelectionChangedEventArgs parameter.")]
        public virtual void ProcessSelection(System.Drawing.Rectangle selectionBox, bool firstOnly, bool invert, out int[] added, List<int> removed, bool selectableOnly = true)
        {
            // Legacy path: the removed indices are turned into SelectedItems over the active
            // entities and seeded as RemovedItems. The event-args overload then runs, and
            // ApplySelectionChanges converts the result back into the out array and the removed
            // list.
            SelectionChangedEventArgs evt = new SelectionChangedEventArgs(null, SelectedItem.mdg(removed, GetActiveEntities()).ToArray(), this);

            ProcessSelection(selectionBox, firstOnly, invert, evt, selectableOnly);

            ApplySelectionChanges(evt, out added, removed);
        }

        /// <summary>
        /// Processes the selection of the visible Entity.
        /// </summary>
        /// <param name="selectionBox">Rectangle selecting the entities</param>
        /// <param name="firstOnly">Use <b>true</b> to check for the first entity being selected</param>
        /// <param name="invert">Switch parameter that must be set to <b>true</b> every second mouse click</param>
        /// <param name="eventArgs"><see cref="SelectionChangedEventArgs"/> that keeps trace of added and removed items</param>
        /// <param name="selectableOnly">Select only entities marked as selectable.</param>
        public virtual void ProcessSelection(System.Drawing.Rectangle selectionBox, bool firstOnly, bool invert, SelectionChangedEventArgs eventArgs, bool selectableOnly = true)
        {
            // The crossing indices refer to GetActiveEntities; blockReferenceStack is passed along
            // with them so that nested items carry their parent chain.
            int[] added = GetCrossingEntities(selectionBox, firstOnly, selectableOnly);

            ApplySelection(invert, SelectedItem.mdg(added, blockReferenceStack, GetActiveEntities()), eventArgs, false);
        }

        /// <summary>
        /// Determines whether the specified ActionMode considers visible items only.
        /// </summary>
        /// <returns></returns>
        private bool IsSelectionAction()
        {
            return IsViewportSelectionAction(ActionMode);
        }

        /// <summary>
        /// Only the four SelectVisible action modes count, whether they work by box, pick, polygon
        /// or dynamic pick.
        /// </summary>
        private static bool IsViewportSelectionAction(actionType mode)
        {
            return mode == actionType.SelectVisibleByBox || mode == actionType.SelectVisibleByPick || mode == actionType.SelectVisibleByPolygon || mode == actionType.SelectVisibleByPickDynamic;
        }

        private bool IsSubItemFilter(selectionFilterType filter)
        {
            // Face, edge and vertex filters apply only during one of those visible-selection
            // actions; in any other mode whole entities are selected.
            return (filter == selectionFilterType.Face || filter == selectionFilterType.Edge || filter == selectionFilterType.Vertex) && IsSelectionAction();
        }

        /// <summary>
        /// Core of entity and label selection. sst is the status flag for regular or dynamic
        /// selection. Each item's SelectionInfoItem flag is set, or toggled under invert, and the
        /// item goes to ssts (added) or remList (removed). remList starts with any RemovedItems
        /// already in eventArgs. When a sub-item filter is active, the flags are left unchanged and
        /// the items are only reported. Both lists go to eventArgs.mdo at the end.
        /// </summary>
        internal void ApplySelection(bool invert, IList<SelectedItem> items, SelectionChangedEventArgs eventArgs, bool isDynamic)
        {
            selectionStatusType sst = SelectionState.SelectionModeFor(isDynamic);

            bool wasFace, isFace;
            SelectedItem selItem;
            isFace = IsSubItemFilter(SelectionFilterMode);
            List<SelectedItem> ssts = new List<SelectedItem>();
            List<SelectedItem> remList = new List<SelectedItem>(eventArgs.RemovedItems);

            for (int i = 0; i < items.Count; i++)
            {
                selItem = items[i];

                SelectionInfoItem selInfo = null;
                if (selItem.Item is Entities.Entity)
                    selInfo = ((Entities.Entity)selItem.Item).ilu(selItem.Parents);
                else if (selItem.Item is Labels.Label)
                    selInfo = ((Labels.Label)selItem.Item).sel;
                else
                    throw new VelsadexException("invalid enumeration with items that are not Entity or Label");

                if (invert)
                {
                    // wasFace is the item's selection state before any toggle, read with its
                    // parent chain. Under entity filtering a selected item moves to removed; under
                    // a sub-item filter the item is listed as added.
                    wasFace = selItem.Item.GetSelection(selItem.Parents);
                    if (wasFace && !isFace)
                        remList.Add(selItem);
                    else
                        ssts.Add(selItem);

                    if (!isFace)
                        selInfo.mdp.ToggleFlag(sst);
                }
                else // select
                {
                    ssts.Add(selItem);
                    if (!isFace)
                        selInfo.mdp.SetFlag(sst);
                }

                // Group members follow the item only for entity-level selection in ShowLeaves
                // assembly mode.
                if (AssemblySelectionMode == assemblySelectionType.ShowLeaves && !isFace)
                    ApplyGroupSelection(selItem, invert, ssts, remList, sst);
            }

            eventArgs.mdo(ssts, remList);
        }

        /// <summary>
        /// Returns the indexes of all entities corresponding to objects crossing the selected rectangle.
        /// </summary>
        /// <param name="selectionBox">Selected rectangle</param>
        /// <param name="selectableOnly">Objects have to be selectable to be considered</param>
        public int[] GetAllCrossingEntities(System.Drawing.Rectangle selectionBox, bool selectableOnly = true)
        {
            // Passing firstOnly false makes GetCrossingEntities collect every crossing entity
            // instead of stopping at the first.
            return GetCrossingEntities(selectionBox, false, selectableOnly);
        }

        /// <summary>
        /// Returns the indexes of all entities (or the first one only) corresponding to objects crossing the selected rectangle.
        /// </summary>
        /// <param name="selectionBox"></param>
        /// <param name="firstOnly">Use <b>true</b> to check only for the first one</param>
        /// <param name="selectableOnly">Objects have to be selectable to be considered</param>
        protected virtual int[] GetCrossingEntities(System.Drawing.Rectangle selectionBox, bool firstOnly, bool selectableOnly = true)
        {
            // Returns indices into GetActiveEntities of the entities that cross the box. The box
            // becomes frustum planes and boundary segments, and each entity is tested under the
            // active block transformation.
            int u;
            Entities.Entity ent;
            List<int> result = new List<int>();

            CheckLicense();

            Viewport vp = lwx();

            PlaneEquation[] rayPlanes;
            Segment3D[] screenBoundarySegments;
            // lhx turns the pixel rectangle into clipping planes and screen boundary segments. A
            // null plane array makes the method return an empty array at once.
            rayPlanes = vp.lhx(selectionBox, out screenBoundarySegments);

            if (rayPlanes == null)
                return result.ToArray();

            IList<Entities.Entity> entityList = GetActiveEntities();
            FrustumParams frParams = new FrustumParams(rayPlanes, screenBoundarySegments, vp.lgs, vp.lgl, null, MaxPatternRepetitions, this, GetActiveTransformation());

            for (u = 0; u < entityList.Count; u++)
            {
                ent = entityList[u];
                // Entities on hidden layers or hidden themselves are always skipped. With
                // selectableOnly, non-selectable entities and entities on locked layers are
                // skipped too.
                Layer layer = lng[ent.LayerIndex];
                if (!layer.Visible || !ent.Visible)
                    continue;

                if (selectableOnly && (!ent.Selectable || layer.Locked))
                    continue;

                // The && short-circuit runs the crossing test only for entities that pass the
                // frustum test.
                if (ent.IsInFrustum(frParams) && ent.IsCrossing(frParams))
                {
                    result.Add(u);
                    // With firstOnly, the method returns after the first hit, so the array holds
                    // at most one index.
                    if (firstOnly)
                        return result.ToArray();
                }
            }

            return result.ToArray();
        }

        /// <summary>
        /// Without a block reference stack, or with an empty one, the layout's top-level Entities
        /// are active; otherwise the entities of the block referenced at the top of the stack are.
        /// Every index returned by the crossing and enclosed methods refers to this list.
        /// </summary>
        internal IList<Entities.Entity> GetActiveEntities()
        {
            if (blockReferenceStack == null || blockReferenceStack.Count == 0)
                return Entities;
            else
                return Blocks[blockReferenceStack.Peek().BlockName].Entities;
        }

        /// <summary>
        /// Inside block references, the full transformation of every reference in the stack is
        /// multiplied onto an identity; at top level, the Entities' CurrentTransformation is used.
        /// </summary>
        private Transformation GetActiveTransformation()
        {
            Transformation t;
            if (blockReferenceStack != null && blockReferenceStack.Count > 0)
            {
                t = new Identity();
                foreach (Entities.BlockReference blockReference in blockReferenceStack)
                    t *= blockReference.GetFullTransformation<Block>(Blocks);
            }
            else
                t = this.Entities.CurrentTransformation;
            return t;
        }

        /// <summary>
        /// Returns all entities crossing the screen polygon.
        /// </summary>
        /// <param name="points">2D points of the screen polygon</param>
        /// <param name="capLines">Segments of the screen polygon</param>
        /// <param name="subIndexes">Screen dimensions</param>
        /// <param name="subLocation"></param>
        /// <param name="selectionMin"></param>
        /// <param name="selectionMax"></param>
        /// <param name="firstOnly">Use <b>true</b> to check only for the first one</param>
        /// <returns></returns>
        internal int[] GetCrossingEntitiesInPolygon(IList<Point2D> points, IList<Segment2D> capLines, int[] subIndexes, double[] subLocation, Point2D selectionMin, Point2D selectionMax, bool firstOnly)
        {
            // Polygon version of the crossing test. It uses the same active list and
            // transformation, and firstOnly stops it at the first hit.
            int i;
            List<int> result = new List<int>();

            CheckLicense();

            Viewport vp = lwx();

            IList<Entities.Entity> entityList = GetActiveEntities();
            Entities.Entity ent;
            ScreenPolygonParams spParams = new ScreenPolygonParams(subIndexes, subLocation, points, capLines, selectionMin, selectionMax, vp.lgs, vp.lgl, this, GetActiveTransformation());

            for (i = 0; i < entityList.Count; i++)
            {
                ent = entityList[i];

                // Entities that fail ent.ilu(lng) are skipped before the more costly polygon
                // crossing test runs.
                if (!ent.ilu(lng) || !ent.IsCrossingScreenPolygon(spParams))
                    continue;

                result.Add(i);
                if (firstOnly)
                    return result.ToArray();
            }

            return result.ToArray();
        }

        /// <summary>
        /// Processes the selection of the entities entirely contained in the selected rectangle.
        /// </summary>
        /// <param name="selectionBox">Selected rectangle</param>
        /// <param name="firstOnly">Use <b>true</b> to check only for the first one</param>
        /// <param name="invert">Use <b>true</b> to invert the selection state of entities</param>
        /// <param name="added">Indexes of the entities added to selection</param>
        /// <param name="removed">Indexes of the entities removed from selection</param>
        [Obsolete("Use the overload with the SelectionChangedEventArgs parameter.")]
        public virtual void ProcessSelectionEnclosed(System.Drawing.Rectangle selectionBox, bool firstOnly, bool invert, out int[] added, List<int> removed)
        {
            // Same legacy conversion as the crossing overload: the removed indices go in as
            // SelectedItems and come back as plain indices.
            SelectionChangedEventArgs args = new SelectionChangedEventArgs(null, SelectedItem.mdg(removed, GetActiveEntities()).ToArray(), this);

            ProcessSelectionEnclosed(selectionBox, firstOnly, invert, args);
            ApplySelectionChanges(args, out added, removed);
        }

        /// <summary>
        /// Fills the <see cref="SelectionChangedEventArgs"/> with the entities entirely contained in the selected rectangle.
        /// </summary>
        /// <param name="selectionBox">screen's rectangle in pixels</param>
        /// <param name="firstOnly">Use <b>true</b> to check only for the first one</param>
        /// <param name="invert">Use <b>true</b> to invert the selection state of entities</param>
        /// <param name="eventArgs"><see cref="SelectionChangedEventArgs"/> that keeps trace of added and removed items</param>
        public virtual void ProcessSelectionEnclosed(System.Drawing.Rectangle selectionBox, bool firstOnly, bool invert, SelectionChangedEventArgs eventArgs)
        {
            // The indices are paired with the active entities without blockReferenceStack, unlike
            // ProcessSelection, so these items carry no parent chain.
            var added = GetEnclosedEntitiesInBox(selectionBox, firstOnly);
            SelectedItem[] selEntities = SelectedItem.mdg(added, GetActiveEntities()).ToArray();
            ApplySelection(invert, selEntities, eventArgs, false);
        }

        /// <summary>
        /// Returns the indexes of all entities corresponding to objects enclosed within the selected rectangle.
        /// </summary>
        /// <param name="selectionBox">Selected rectangle</param>        
        public int[] GetAllEnclosedEntities(System.Drawing.Rectangle selectionBox)
        {
            return GetEnclosedEntitiesInBox(selectionBox, false);
        }

        /// <summary>
        /// An entity counts as enclosed when it passes ent.ilu(lng), lies in the box's frustum and
        /// has every vertex inside it. With firstOnly, the method stops at the first match.
        /// </summary>
        private int[] GetEnclosedEntitiesInBox(System.Drawing.Rectangle selectionBox, bool firstOnly)
        {
            int i;
            List<int> result = new List<int>();

            CheckLicense();

            Viewport vp = lwx();

            PlaneEquation[] rayPlanes;
            Segment3D[] screenBoundarySegments;
            rayPlanes = vp.lhx(selectionBox, out screenBoundarySegments);

            Entities.Entity ent;
            IList<Entities.Entity> entityList = GetActiveEntities();
            // No boundary segments are given here, and Wireframe is used as the display mode,
            // because only vertex containment is tested.
            FrustumParams fp = new FrustumParams(rayPlanes, null, displayType.Wireframe, 0, null, MaxPatternRepetitions, this, GetActiveTransformation());

            for (i = 0; i < entityList.Count; i++)
            {
                ent = entityList[i];
                // Each && short-circuits, so the all-vertices check runs only on entities that
                // pass the first two tests.
                if (ent.ilu(lng) && ent.IsInFrustum(fp) && ent.AllVerticesInFrustum(fp))
                {
                    result.Add(i);
                    if (firstOnly)
                        return result.ToArray();
                }
            }

            return result.ToArray();
        }

        /// <summary>
        /// Polygon version of the enclosed test: an entity passes when ent.ilu(lng) holds and all
        /// its vertices lie inside the screen polygon.
        /// </summary>
        internal int[] GetEnclosedEntitiesInPolygon(IList<Point2D> lines, IList<Segment2D> capLines, int[] subIndexes, double[] subLocation, Point2D selectionMin, Point2D selectionMax, bool firstOnly)
        {
            int i;
            List<int> result = new List<int>();

            CheckLicense();

            Viewport vp = lwx();
            IList<Entities.Entity> entityList = GetActiveEntities();
            Entities.Entity ent;
            // The first argument is the full viewport rectangle {0, 0, Width, Height}; subIndexes
            // is accepted by this method but not passed on.
            ScreenPolygonParams spParams = new ScreenPolygonParams(new int[] { 0, 0, vp.Size.Width, vp.Size.Height }, subLocation, lines, capLines, selectionMin, selectionMax, vp.lgs, vp.lgl, this, GetActiveTransformation());

            for (i = 0; i < entityList.Count; i++)
            {
                ent = entityList[i];

                if (!ent.ilu(lng) || !ent.AllVerticesInScreenPolygon(spParams))
                    continue;

                result.Add(i);
                if (firstOnly)
                    return result.ToArray();
            }

            return result.ToArray();
        }

        /// <summary>
        /// Draws entities for selection.
        /// </summary>
        /// <param name="viewport"></param>
        /// <param name="entities"></param>
        /// <param name="displayMode"></param>
        /// <param name="pass"></param>
        /// <param name="idItemsMap"></param>
        /// <param name="leafSelection"></param>
        /// <param name="cullByFrustum"></param>
        /// <param name="selectableOnly">If true only <b>Selectable</b> items will be considered</param>
        private void DrawForSelection2<T>(Viewport viewport, IList<T> entities, displayType displayMode, SelectionPass pass, ref Dictionary<int, SelectedItem> idItemsMap, bool leafSelection, bool cullByFrustum, bool selectableOnly) where T : Entities.Entity
        {
            // Draws entities for pixel selection between BeginDrawForSelection and
            // EndDrawForSelection, with lighting off, a white clear color and flat id colors. The
            // pass decides the depth handling, clipping, rasterizer state and draw callback. On
            // return, idItemsMap maps color ids to the drawn items.
            renderContext.BeginDrawForSelection();

            ShaderParameters sp = new ShaderParameters(renderContext)
            {
                ViewFrame = viewport.GetViewFrame(),
                Camera = viewport.Camera,
                ShadowMode = Rendered.ShadowMode,
                ShadowQuality = Rendered.RealisticShadowQuality
            };

            SetupSelectionCamera(pass, viewport, sp);

            renderContext.SetLighting(false);
            renderContext.ClearColor(Color.White);
            // Selection, Input and ExtendedSelection are the first passes, and the depth-stencil
            // clear flags depend on this value.
            bool firstPass = pass == SelectionPass.Selection || pass == SelectionPass.Input || pass == SelectionPass.ExtendedSelection;
            renderContext.SetState(depthStencilStateType.DepthEnable | depthStencilStateType.DepthWriteEnable);
            renderContext.ClearDepthStencil(!firstPass, true, (byte)0);

            SelectionBounds<T> bounds = null;
            int msaaLevel = 0;

            renderContext.SetShader(shaderType.Color, null, false);

            // The single | is a non-short-circuit OR; the value is true for SelectByPolygon or any
            // first pass.
            bool wireframeOrFirstPass = pass == SelectionPass.SelectByPolygon | firstPass;

            // In polygon selection mode, selectionHelper.bah is called here with the viewport size
            // and again after drawing with only the render context, so the two calls bracket the
            // drawing.
            if (this.actionMode == actionType.SelectVisibleByPolygon && wireframeOrFirstPass)
                this.selectionHelper.bah(renderContext, viewport.Size, firstPass);
            // Clipping planes apply only on first or polygon passes; every other pass draws with
            // clip planes disabled.
            if (wireframeOrFirstPass)
                this.renderContext.ProcessClippingPlanes(this.clippingPlanes, true);
            else
                this.renderContext.DisableClipPlanes();

            if (displayMode == displayType.Wireframe && wireframeOrFirstPass)
            {
                renderContext.SetState(default(rasterizerStateType));
            }
            else
            {
                this.SetEdgeRasterizerState(this.GetDisplayModeSettings(viewport.DisplayMode), false);
            }

            // CustomSelection draws no entities here: depth state is cleared while
            // viewport.lif(msaaLevel) builds the id map, and depth testing and writing are then
            // restored. msaaLevel stays 0.
            if (pass == SelectionPass.CustomSelection)
            {
                renderContext.SetState(default(depthStencilStateType));
                idItemsMap = viewport.lif(msaaLevel);
                renderContext.SetState(depthStencilStateType.DepthEnable | depthStencilStateType.DepthWriteEnable);
            }
            else
            {
                // In polygon mode, first and polygon passes keep the depth state set earlier.
                // Otherwise the state is set here, and DepthLessCheck is added only on first
                // passes.
                if (this.actionMode != actionType.SelectVisibleByPolygon || !wireframeOrFirstPass)
                    renderContext.SetState(depthStencilStateType.DepthEnable | depthStencilStateType.DepthWriteEnable | (firstPass ? depthStencilStateType.DepthLessCheck : default(depthStencilStateType)));

                if (pass == SelectionPass.SelectByPolygon)
                {
                    // The polygon pass prepares bounds for the given entities, then either culls
                    // them by frustum or sets their visibility for this viewport.
                    bounds = this.CreateSelectionRenderData<T>(GetViewportIndex(viewport), entities);
                    if (cullByFrustum) this.ApplyFrustumCulling<T>(bounds, false);
                    else this.SetVisibilityForViewport<T>(bounds, false);
                }

                if (pass == SelectionPass.ExtendedSelection)
                    SetVertexSelectionRenderState(viewport);

                renderContext.SetColorWireframe(Color.White, false);

                DrawForSelectionParams<T> drawParams = new DrawForSelectionParams<T>(this, viewport, SelectionLineWeightScaleFactor, entities,
                    new GfxAttributesWire(Layers), sp, new Identity(), null, leafSelection, selectableOnly, firstPass);

                // Layer 0's Locked flag is saved and cleared on passes that are neither first nor
                // polygon passes, and it is restored after drawing.
                bool isFirstLayerLocked = this.Layers[0].Locked;

                if (!wireframeOrFirstPass)
                    this.Layers[0].Locked = false;

                // These passes always draw shaded, whatever display mode the caller passed.
                if (pass == SelectionPass.CustomSelection || pass == SelectionPass.ExtendedSelectionByPolygon || pass == SelectionPass.MoveObjects)
                    displayMode = displayType.Shaded;

                // Camera selection mode is switched on only around the drawing of first passes and
                // switched off again afterwards.
                if (firstPass)
                    this.SetCameraSelection(viewport.Camera, true);

                if (displayMode == displayType.Wireframe)
                {
                    DrawForSelectionEntityDelegate draw;
                    // Wireframe callbacks: edges for Selection, vertices with shaders locked for
                    // ExtendedSelection, and plain wireframe otherwise. Shaders are unlocked after
                    // drawing.
                    switch (pass)
                    {
                        case SelectionPass.Selection:
                            draw = new DrawForSelectionEntityDelegate(DrawEntityEdgeSelection);
                            break;
                        case SelectionPass.ExtendedSelection:
                            renderContext.LockShaders(true);
                            draw = new DrawForSelectionEntityDelegate(DrawEntityVertexSelection);
                            break;
                        default:
                            draw = new DrawForSelectionEntityDelegate(DrawEntityWireframeSelection);
                            break;
                    }
                    drawParams.GfxParams.Isocurves = Wireframe.ShowInternalWires;

                    drawParams.SelectionCallback = draw;

                    DrawEntitiesForSelection2<T>(drawParams);
                }
                else
                {
                    DrawForSelectionEntityDelegate draw;
                    // The shaded switch adds face drawing for Input; Selection and
                    // ExtendedSelection match the wireframe case, and the default draws the whole
                    // entity.
                    switch (pass)
                    {
                        case SelectionPass.Input:
                            draw = new DrawForSelectionEntityDelegate(DrawEntityFaceSelection);
                            break;
                        case SelectionPass.Selection:
                            draw = new DrawForSelectionEntityDelegate(DrawEntityEdgeSelection);
                            break;
                        case SelectionPass.ExtendedSelection:
                            draw = new DrawForSelectionEntityDelegate(DrawEntityVertexSelection);
                            renderContext.LockShaders(true);
                            break;
                        default:
                            draw = new DrawForSelectionEntityDelegate(DrawEntityForSelection);
                            break;
                    }
                    drawParams.SelectionCallback = draw;

                    // The instanced path runs only when internal selection is off, a block
                    // reference is being edited and the pass is a first or polygon pass;
                    // InternalSelectionFlag is set before it.
                    if (((GfxDrawForSelectionParams)drawParams.GfxParams).InternalSelection || this.blockReferenceStack == null || this.blockReferenceStack.Count == 0 || !wireframeOrFirstPass)
                    {
                        DrawEntitiesForSelection<T>(drawParams);
                    }
                    else
                    {
                        renderContext.SetColorWireframe(Color.White, false);
                        drawParams.InternalSelectionFlag = true;
                        DrawEntitiesForSelectionInstanced<T>(drawParams);
                    }
                }

                if (firstPass)
                    this.SetCameraSelection(viewport.Camera, false);

                Layers[0].Locked = isFirstLayerLocked;

                // The map filled while drawing is handed back through the ref parameter.
                idItemsMap = ((GfxDrawForSelectionParams)drawParams.GfxParams).IdItemsMap;
                renderContext.LockShaders(false);
            }

            if (actionMode == actionType.SelectVisibleByPolygon)
            {
                this.selectionHelper.bah(this.renderContext);
            }

            renderContext.DisableClipPlanes();
            renderContext.UpdateConstantBufferPerFrame(null);

            // Every pass except the polygon pass marks the camera's selection cache dirty.
            if (pass != SelectionPass.SelectByPolygon)
                viewport.Camera.GetSelectionCache().Dirty = true;

            renderContext.EndDrawForSelection();
        }

        /// <summary>
        /// Bundles the data that polygon-pass culling needs: the viewport index, the cached
        /// bounding boxes, the entities, the EntityCache extents, the layers and the animation
        /// state.
        /// </summary>
        private SelectionBounds<T> CreateSelectionRenderData<T>(int viewportIndex, IList<T> entities) where T : Entities.Entity
        {
            return new SelectionBounds<T>()
            {
                EntityCount = viewportIndex,
                Bounds = boundingBoxCache,
                Entities3 = entities,
                MinPoint = EntityCache.jgk,
                MaxPoint = EntityCache.jgl,
                Layers2 = lng,
                IsValid = IsAnimationRunning
            };
        }

        /// <summary>
        /// Every pass first runs both viewport.lhx calls. Input, Selection, ExtendedSelection and
        /// SelectByPolygon then set up a centered model-view-projection. MoveObjects updates and
        /// prepares the manipulator with a scale-1 scene, and CustomSelection calls lhx again with
        /// lvf(). ExtendedSelectionByPolygon calls lhh.lbx when lhh exists; the default case just
        /// returns.
        /// </summary>
        private void SetupSelectionCamera(SelectionPass pass, Viewport viewport, ShaderParameters shaderParams)
        {
            viewport.lhx(lvf(), renderContext, true);

            int[] viewFrame = viewport.GetViewFrame();
            viewport.lhx(viewFrame);

            switch (pass)
            {
                default:
                    return;
                case SelectionPass.ExtendedSelectionByPolygon:
                    if (viewport.lhh != null)
                    {
                        viewport.lhh.lbx(new DrawSceneParams() { Viewport = viewport, RenderContext = renderContext }, false, false);
                        return;
                    }
                    break;
                case SelectionPass.Input:
                case SelectionPass.Selection:
                case SelectionPass.ExtendedSelection:
                case SelectionPass.SelectByPolygon:
                    viewport.Camera.SetupModelViewProjection(System.Drawing.RectangleF.Empty, true, false, false, CameraEyePosType.Center, true);
                    return;
                case SelectionPass.MoveObjects:
                    {
                        this.manipulator.UpdateScreenToWorld(viewport, viewFrame);
                        var gpcParams = new DrawSceneParams() { Viewport = viewport, DrawScale = 1f, CameraEyePos = CameraEyePosType.Center, RenderContext = renderContext };
                        this.manipulator.khp(gpcParams);
                        this.manipulator.__ncaa594bbc5ec7422f3b6b743(gpcParams, false);
                    }
                    return;
                case SelectionPass.CustomSelection:
                    viewport.lhx(lvf());
                    break;
            }
        }

        /// <summary>
        /// Checks current entity id for current selection and updates the <see cref="Viewport.IdItemsMap"/>.
        /// </summary>
        /// <typeparam name="T">Any type that inherits from the <see cref="SelectedItem"/> class.</typeparam>
        /// <param name="data"></param>
        /// <param name="item"></param>
        /// <param name="partIndex">for extended selection the part index</param>
        public void SetColorDrawForSelectionAndUpdateIdItemsMap<T>(GfxDrawForSelectionParams data, ISelectableItem item, int partIndex = -1, int shellIndex = -1) where T : SelectedItem, new()
        {
            // Both the color change and the map update are skipped while
            // SuspendSetColorForSelection is true.
            SetColorDrawForSelection(data.FalseColorIndex);

            if (!SuspendSetColorForSelection)
            {
                // partIndex -1 records the whole item. Otherwise a new T, built with its
                // parameterless constructor, is initialized with the part and shell indices.
                if (partIndex == -1)
                {
                    data.IdItemsMap.Add(data.FalseColorIndex, new SelectedItem(data.Parents, item));
                }
                else
                {
                    T value = new T();
                    value.Init(data.Parents, item, partIndex, shellIndex, -1, null);
                    // Dictionary.Add throws if the same FalseColorIndex is recorded twice, so the
                    // index has to advance between items.
                    data.IdItemsMap.Add(data.FalseColorIndex, value);
                }
            }
        }

        /// <summary>
        /// Sets the wireframe color that identifies the given id for selection.
        /// </summary>
        public void SetColorDrawForSelection(int currentEntityId)
        {
            if (!SuspendSetColorForSelection)
            {
                byte r, g, b;
                // The render context encodes the id as an RGB triple, which becomes the wireframe
                // color for the next drawing.
                renderContext.GetRGBForSelection(currentEntityId, out r, out g, out b);
                renderContext.SetColorWireframe(Color.FromArgb(r, g, b), false);
            }
        }

        /// <summary>
        /// Stops the <see cref="SetColorDrawForSelection"/> and <see cref="SetColorDrawForSelectionAndUpdateIdItemsMap"/> functions to set the color.
        /// </summary>
        /// <remarks>An example usage is the <see cref="Entities.Region.DrawForSelection"/> method.</remarks>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool SuspendSetColorForSelection
        {
            // Reads and writes the isSelectionChanging field directly.
            get { return isSelectionChanging; }
            set { isSelectionChanging = value; }
        }

        /// <summary>
        /// Draws each entity for the current pass. With SelectableOnly, entities must be selectable
        /// and on an unlocked layer; every entity must also be visible and in the frustum.
        /// DrawEntityForSelection receives this method as a delegate, and the pass callback draws
        /// the entity only when that call returns true. Buffered lines are flushed at the end.
        /// </summary>
        private void DrawEntitiesForSelection<T>(DrawForSelectionParams<T> drawParams) where T : Entities.Entity
        {
            // A copy of the attributes is taken before the loop and handed to each
            // DrawEntityForSelection call.
            GfxAttributesWire keepAttr = (GfxAttributesWire)drawParams.GfxParams.Attributes.Clone();
            GfxDrawForSelectionParams gfxDraw = (GfxDrawForSelectionParams)drawParams.GfxParams;

            for (int i = 0; i < drawParams.entList.Count; ++i)
            {
                Entities.Entity ent = (Entities.Entity)drawParams.entList[i];

                if (!drawParams.SelectableOnly || (ent.Selectable && !lng[ent.LayerIndex].Locked))
                {
                    if (ent.IsVisibleAndInFrustum(drawParams.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
                    {
                        if (DrawEntityForSelection(drawParams, ent, keepAttr, DrawEntitiesForSelection<T>))
                            drawParams.SelectionCallback(ent, gfxDraw);
                    }
                }
                else
                    drawParams.GfxParams.Viewport.Camera.GetSelectionCache().Dirty = true;

                // Outside internal selection, the id advances for every non-label entity at top
                // level or in leaf selection, even skipped ones, so ids follow list positions.
                // Example: ids starting at 10 with entity 2 skipped give entities 0, 1 and 3 the
                // ids 10, 11 and 13.
                if (!gfxDraw.InternalSelection && (drawParams.GfxParams.Parents.Count == 0 || gfxDraw.LeafSelection))
                {
                    if (!(ent is LabelEntity))
                        gfxDraw.FalseColorIndex++;
                }
            }

            EndBufferedLines();
        }

        /// <summary>
        /// Instanced variant: the filtering and drawing are the same, but the id advances only
        /// after the draw parameters report the selection as resolved.
        /// </summary>
        private void DrawEntitiesForSelectionInstanced<T>(DrawForSelectionParams<T> drawParams) where T : Entities.Entity
        {
            GfxAttributesWire keepAttr = (GfxAttributesWire)drawParams.GfxParams.Attributes.Clone();
            GfxDrawForSelectionParams gfxDraw = (GfxDrawForSelectionParams)drawParams.GfxParams;

            for (int i = 0; i < drawParams.entList.Count; ++i)
            {
                Entities.Entity ent = (Entities.Entity)drawParams.entList[i];

                if (!drawParams.SelectableOnly || (ent.Selectable && !lng[ent.LayerIndex].Locked))
                {
                    if (ent.IsVisibleAndInFrustum(drawParams.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
                    {
                        if (DrawEntityForSelection(drawParams, ent, keepAttr, DrawEntitiesForSelectionInstanced<T>))
                            drawParams.SelectionCallback(ent, gfxDraw);
                    }
                }
                else
                    drawParams.GfxParams.Viewport.Camera.GetSelectionCache().Dirty = true;

                // Unlike the non-instanced loop, parent depth and leaf selection play no part
                // here; SelectionResolved alone, together with internal selection being off,
                // decides whether a non-label entity uses up an id.
                if (!gfxDraw.InternalSelection && drawParams.SelectionResolved)
                {
                    if (!(ent is LabelEntity))
                        gfxDraw.FalseColorIndex++;
                }
            }

            EndBufferedLines();
        }
    }
}
