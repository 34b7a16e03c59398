/*
 * Adds keyboard handling and camera stepping to the ViewportLayout control. It also copies a
 * layout's resources into another layout, moves entities and points onto a plane, exposes
 * designer-serialized visibility flags and builds small stacked cone meshes. OnKeyDown matches the
 * key data against ShortcutKeys, trying zoom first, then pan, then rotation; each goes through the
 * private ...By helpers, which end in RotateCameraAround, ZoomCameraBy or PanCameraBy. Shortcut
 * actions are checked next, and a navigation key can start a 10 ms thread-pool timer whose ticks
 * call the camera until its speed is zero. The key handlers and the timer callback share
 * isHovering, hoverTimer and isDoubleClickPending. CopyTo clones layers, blocks and entities and
 * calls RemapCopiedLayers before adding them, so their layer indexes refer to the destination's
 * layers.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Threading;
using System.Windows.Forms;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using devDept.Graphics;

namespace devDept.Velsadex
{
    /// <summary>Represents a complete CAD control.</summary>
	public partial class ViewportLayout : ViewportLayoutBase 
	{
        #region Arrange entitites

        /// <summary>
        /// Utility function to move a list of entities to a specified plane like XY Plane, YZ plane ecc.
        /// </summary>
        /// <param name="entList">List of entities.</param>
        /// <param name="plane">Destination plane.</param>
        public void MoveToPlane(ICollection<Entity> entList, Geometry.Plane plane)
        {
            // The transformation is built once from the plane's origin and three axes and applied
            // to each entity in place through TransformBy; an empty collection changes nothing.
            var trans = new Geometry.Transformation(plane.Origin, plane.AxisX, plane.AxisY, plane.AxisZ);

            foreach (var ent in entList) 
            {
                ent.TransformBy(trans);
            }
        }

        /// <summary>
        /// Utility function to move a list of points to a specified plane like XY Plane, YZ plane ecc.
        /// </summary>
        /// <param name="points">List of points.</param>
        /// <param name="plane">Destination plane.</param>
        public void MoveToPlane(IList<Point3D> points, Geometry.Plane plane)
        {
            // Uses the same transformation as the entity overload, but each list element is
            // replaced by trans * point, so the list itself is rewritten index by index.
            var trans = new Geometry.Transformation(plane.Origin, plane.AxisX, plane.AxisY, plane.AxisZ);
            for (int i = 0; i < points.Count; i++)
            {
                points[i] = trans * points[i];
            }
        }
        #endregion
        #region Methods

        /// <summary>
        /// Operates the same as the native GetPixel function in the System.Drawing.Bitmap class, 
        /// but accepts arguments in lower to upper format rather than upper to lower format. In other words, 
        /// it returns the color information of the bottom-left pixel if arguments (0, 0) are passed.
        /// </summary>
        /// <param name="x">The x-coordinate of the pixel.</param>
        /// <param name="y">The y-coordinate of the pixel.</param>
        /// <returns></returns>
        public System.Drawing.Color GetPixel(int x, int y)
        {
            // Forwards to the render context, which supplies the bottom-left origin convention
            // described in the summary.
            return renderContext.GetPixel(x, y);
        }

        /// <summary>
        /// Copy this instance into a destination instance.
        /// Viewports are excluded from the copy operation.
        /// </summary>
        /// <param name="destination">The destination class.</param>
        /// <param name="skipEntities">Specifies if entities must not be copied.</param>
        public void CopyTo(ViewportLayout destination, bool skipEntities = false)
        {
            // The destination is given one viewport if it has none; the source's viewports are
            // never copied. The name-keyed tables below only receive entries whose key the
            // destination lacks, so existing destination entries win, while labels have no key
            // check and are appended on every call.
            if (destination.Viewports.Count == 0)
                destination.Viewports.Add(new Viewport());

            // Copy LineTypes.
            foreach (KeyValuePair<string, LinePattern> keyValue in LineTypes)
                if (!destination.LineTypes.ContainsKey(keyValue.Key))
                    destination.LineTypes.Add(keyValue.Key, (LinePattern)keyValue.Value.Clone());

            // Copy TextStyles
            foreach (KeyValuePair<string, TextStyle> keyValue in TextStyles)
                if (!destination.TextStyles.ContainsKey(keyValue.Key))
                    destination.TextStyles.Add(keyValue.Key, (TextStyle)keyValue.Value.Clone());

            // Copy Materials
            foreach (KeyValuePair<string, Graphics.Material> keyValue in Materials)
                if (!destination.Materials.ContainsKey(keyValue.Key))
                    destination.Materials.Add(keyValue.Key, (Graphics.Material)keyValue.Value.Clone());

            // Copy Labels.
            foreach (Velsadex.Labels.Label label in Labels)
                destination.Labels.Add((Velsadex.Labels.Label)label.Clone());

            // Layers are cloned keyed by their source index and not added yet, because
            // RemapCopiedLayers needs that index to decide where each clone lands in the
            // destination.
            Dictionary<int, Layer> layersCopy = new Dictionary<int, Layer>();
            for (int i = 0; i < Layers.Count; i++)
            {
                Layer oldLayer = Layers[i];
                layersCopy.Add(i, (Layer)oldLayer.Clone());
            }

            // Blocks is a dictionary, I don't want to iterate over Blocks.Keys because
            // I'm modifying BlockDictionary in the loop.
            Dictionary<string, Block> blocksCopy = new Dictionary<string, Block>();
            // Only blocks whose name is missing from the destination are cloned; a same-named
            // destination block is kept and the source block is dropped.
            foreach (KeyValuePair<string, Block> keyValue in Blocks)
            {
                if (!destination.Blocks.ContainsKey(keyValue.Key))
                    blocksCopy.Add(keyValue.Key, (Block)keyValue.Value.Clone());
            }

            // With skipEntities true this list stays empty, but RemapCopiedLayers still runs, so
            // missing layers are still added and copied block contents are still remapped.
            List<Entity> clonedEntities = new List<Entity>();

            if (!skipEntities)
                foreach (var entity in Entities)
                    clonedEntities.Add((Entity)entity.Clone());

            // Runs before blocks and entities enter the destination, so their LayerIndex values
            // are corrected while they are still private clones.
            RemapCopiedLayers(destination, layersCopy, clonedEntities, blocksCopy);

            // Add cannot meet a duplicate key here, because blocksCopy only holds names the
            // destination lacked at the earlier check.
            foreach (KeyValuePair<string, Block> keyValue in blocksCopy)
                destination.Blocks.Add(keyValue.Key, keyValue.Value);

            destination.Entities.AddRange(clonedEntities);

            // Recomputes the destination's bounds so they include the newly added clones.
            destination.Entities.UpdateBoundingBox();
        }

        /// <summary>
        /// Builds a map from source layer index to destination index by matching layer names. A
        /// layer whose name already sits at the same index needs no entry. A layer whose name is
        /// missing is appended as the clone itself and mapped to its new index if that differs.
        /// Otherwise the layer maps to the existing same-named index. Example: source [0 "A", 1
        /// "B"], destination ["B"]: "A" is missing, appended at 1, giving 0→1; "B" is found at 0,
        /// giving 1→0.
        /// </summary>
        internal static void RemapCopiedLayers(ViewportLayout destination, Dictionary<int, Layer> layersCopy, List<Entity> clonedEntities, Dictionary<string, Block> blocksCopy)
        {
            Dictionary<int, int> indexRemap = new Dictionary<int, int>();
            foreach (KeyValuePair<int, Layer> keyValue in layersCopy)
            {
                // IndexOf by name yields a negative value when no destination layer has that name,
                // which the branch below tests.
                int sameNameLayerIndex = destination.Layers.IndexOf(keyValue.Value.Name);

                if (sameNameLayerIndex != keyValue.Key)
                {
                    if (sameNameLayerIndex < 0)
                    {
                        // The new layer's index is the Count before the Add; each appended layer
                        // raises Count for the next missing one.
                        int idx1 = destination.Layers.Count;
                        destination.Layers.Add(keyValue.Value);
                        if (keyValue.Key != idx1)
                            indexRemap.Add(keyValue.Key, idx1);
                    }
                    else
                        indexRemap.Add(keyValue.Key, sameNameLayerIndex);
                }
            }

            // When every layer already lines up by name and index, the map is empty and no entity
            // is touched.
            if (indexRemap.Count > 0)
            {
                // Top-level cloned entities are remapped first; an empty list (skipEntities) does
                // nothing here.
                foreach (var entity in clonedEntities)
                    RemapEntityLayer(indexRemap, entity);

                // Updates layer index for all entities which are included in the block to copy.
                foreach (var blockToAdd in blocksCopy)
                    foreach (var entityInBlock in blockToAdd.Value.Entities)
                        RemapEntityLayer(indexRemap, entityInBlock);
            }
        }

        /// <summary>
        /// The entity's original index is looked up once and replaced, so a swap such as 0→1
        /// together with 1→0 from the example above does not chain. Indexes absent from the map
        /// stay as they are. A BlockReference's attribute references carry their own LayerIndex and
        /// are remapped by the same rule.
        /// </summary>
        private static void RemapEntityLayer(Dictionary<int, int> indexRemap, Entity entity)
        {
            if (indexRemap.ContainsKey(entity.LayerIndex))
                entity.LayerIndex = indexRemap[entity.LayerIndex];

            var bRef = entity as BlockReference;
            if (bRef == null)
                return;

            foreach (KeyValuePair<string, AttributeReference> keyValue in bRef.Attributes)
                if (indexRemap.ContainsKey(keyValue.Value.LayerIndex))
                    keyValue.Value.LayerIndex = indexRemap[keyValue.Value.LayerIndex];
        }

        /// <summary>Keyboard shortcuts.</summary>
        [Category(nameof(ViewportLayout))]
        [Description("Keyboard shortcuts.")]
        public ShortcutKeysSettings ShortcutKeys { get => shortcutKeys; set => shortcutKeys = value; }
        /// <summary>
        /// This and ResetShortcutKeys follow the WinForms designer ShouldSerialize/Reset naming
        /// convention; whether the property is serialized depends on the result of
        /// ShortcutKeys.kna().
        /// </summary>
        bool ShouldSerializeShortcutKeys() { return ShortcutKeys.kna(); }
        /// <summary>
        /// Replaces the settings with a newly constructed ShortcutKeysSettings instead of altering
        /// the current instance.
        /// </summary>
        internal void ResetShortcutKeys() { ShortcutKeys = new ShortcutKeysSettings(); }

        /// <summary>
        /// Occurs each time the shorcut keys navigation timer times out.
        /// </summary>
        public event NavigationTimerHandler NavigationTimerTick
        {
            // Lock-free add: reads the handler, builds the combined delegate and stores it only if
            // the field still holds the value read. If another thread changed the field in
            // between, CompareExchange returns the newer value and the loop retries with it.
            add
            {
                NavigationTimerHandler current = navigationTimerHandler;
                NavigationTimerHandler previous;
                do
                {
                    previous = current;
                    NavigationTimerHandler combined = (NavigationTimerHandler)Delegate.Combine(previous, value);
                    current = Interlocked.CompareExchange(ref navigationTimerHandler, combined, previous);
                } while (current != previous);
            }
            // Same retry loop for removal; Delegate.Remove returns the list unchanged when value
            // is not in it, and null once the last handler is removed.
            remove
            {
                NavigationTimerHandler current = navigationTimerHandler;
                NavigationTimerHandler previous;
                do
                {
                    previous = current;
                    NavigationTimerHandler reduced = (NavigationTimerHandler)Delegate.Remove(previous, value);
                    current = Interlocked.CompareExchange(ref navigationTimerHandler, reduced, previous);
                } while (current != previous);
            }
        }

        #endregion

        #region Rotation

        /// <summary>
        /// Does nothing when there are no viewports. With the flag set, the viewport's lhx is first
        /// called with its centre pixel; an 800×600 viewport gives 400, 300 by integer division.
        /// The camera's hvw then receives the view frame, Rotate.RotationCenter, the axis and the
        /// angle, and its three out values are discarded. CheckSmall and AdjustNearAndFarPlanes run
        /// afterwards on the active viewport.
        /// </summary>
        void RotateCameraAround(Vector3D rotationAxis, double angleRadians, bool prepareBufferStaticPanRotation)
        {
            if (Viewports.Count == 0)
                return;

            var currViewport = Viewports[ActiveViewport];
            Camera affectedCamera = currViewport.Camera;

            if (prepareBufferStaticPanRotation)
                currViewport.lhx(this, currViewport.Size.Width / 2, currViewport.Size.Height / 2);

            Point3D oldTarget;
            Quaternion oldRotCenterWorldR1;
            double removeMe;
            affectedCamera.hvw(currViewport.GetViewFrame(), Rotate.RotationCenter, rotationAxis, angleRadians, true, false, out oldTarget, out oldRotCenterWorldR1, out removeMe);

            CheckSmall(ActiveViewport);

            AdjustNearAndFarPlanes();
        }

        #endregion

        #region Zoom

        /// <summary>
        /// With the flag set, the camera's Z range is invalidated before the zoom and its selection
        /// cache is marked dirty after it. OnKeyDown passes false and does its own conditional Z
        /// range invalidation. A negative zoomDelta comes from ZoomOutBy.
        /// </summary>
        void ZoomCameraBy(int zoomDelta, bool prepareBufferStaticPanRotation)
        {
            if (Viewports.Count == 0)
                return;

            // Invalidate ZRange when there is a change in zoom value
            if (prepareBufferStaticPanRotation)
                Viewports[ActiveViewport].Camera.InvalidateZRange(true);

            ZoomCamera(zoomDelta, false);
            CheckSmall(ActiveViewport);
            AdjustNearAndFarPlanes();

            if (prepareBufferStaticPanRotation)            
                Viewports[ActiveViewport].Camera.GetSelectionCache().Dirty = true;
        }

        #endregion

        #region Pan

        /// <summary>
        /// The pan is expressed as a drag from window point (0,0) to windowDelta, so only the
        /// difference matters: PanRightBy(5) gives (5,0) and PanUpBy(5) gives (0,-5). Unlike
        /// ZoomCameraBy, the flag here only invalidates the Z range and leaves the selection cache
        /// alone.
        /// </summary>
        void PanCameraBy(System.Drawing.Point windowDelta, bool prepareBufferStaticPanRotation)
        {
            if (Viewports.Count == 0)
                return;

            // Invalidate ZRange when there is a change in camera position
            if (prepareBufferStaticPanRotation)
                Viewports[ActiveViewport].Camera.InvalidateZRange(true);

            PanCamera(new System.Drawing.Point(0, 0), windowDelta, false);
            CheckSmall(ActiveViewport);
            AdjustNearAndFarPlanes();
        }

        #endregion

        #region Rotation
        /// <summary>Rotate to the left the displayed 3D model in the viewport given an angle in degrees</summary>
        /// <param name="degrees">The angle in degrees</param>
        public void RotateLeft(double degrees)
        {
            // Degrees become radians; 90 gives 90·π/180 ≈ 1.5708, and RotateLeftBy turns that into
            // a rotation of -1.5708 about the Z axis.
            RotateLeftBy(degrees * Math.PI / 180.0, true);
        }

        /// <summary>Rotate to the right the displayed 3D model in the viewport given an angle in degrees</summary>
        /// <param name="degrees">The angle in degrees</param>
        public void RotateRight(double degrees)
        {
            RotateRightBy(degrees * Math.PI / 180.0, true);
        }

        /// <summary>Rotate to the up the displayed 3D model in the viewport given an angle in degrees</summary>
        /// <param name="degrees">The angle in degrees</param>
        public void RotateUp(double degrees)
        {
            // Up becomes a negative rotation about the Y axis, since RotateUpBy negates the angle
            // before calling RotateDownBy.
            RotateUpBy(degrees * Math.PI / 180.0, true);
        }

        /// <summary>Rotate to the down the displayed 3D model in the viewport given an angle in degrees</summary>
        /// <param name="degrees">The angle in degrees</param>
        public void RotateDown(double degrees)
        {
            RotateDownBy(degrees * Math.PI / 180.0, true);
        }

        #endregion

        #region Zoom

        /// <summary>Zoom in by the given zoomDelta parameter</summary>
        /// <param name="amount">The amount to zoom in the current viewport</param>
        public void ZoomIn(int amount)
        {
            // The public entry points pass true, so the camera-level helpers do their own Z range
            // and buffer preparation; OnKeyDown calls the same ...By helpers with false.
            ZoomInBy(amount, true);
        }

        /// <summary>Zoom out by the given zoomDelta parameter</summary>
        /// <param name="amount">The amount to zoom out the current viewport</param>
        public void ZoomOut(int amount)
        {
            ZoomOutBy(amount, true);
        }

        #endregion

        #region Pan

        /// <summary>Pan to the left the current viewport</summary>
        /// <param name="amount">The amount to move horizontally the current viewport</param>
        public void PanLeft(int amount)
        {
            // PanLeft(10) → PanRightBy(-10) → window delta (-10, 0).
            PanLeftBy(amount, true);
        }

        /// <summary>Pan to the right the current viewport</summary>
        /// <param name="amount">The amount to move horizontally the current viewport</param>
        public void PanRight(int amount)
        {
            PanRightBy(amount, true);
        }

        /// <summary>Pan to the bottom the current viewport</summary>
        /// <param name="amount">The amount to move vertically the current viewport</param>
        public void PanDown(int amount)
        {
            PanDownBy(amount, true);
        }

        /// <summary>Pan to the top the current viewport</summary>
        /// <param name="amount">The amount to move vertically the current viewport</param>
        public void PanUp(int amount)
        {
            PanUpBy(amount, true);
        }

        #endregion

        /// <summary>
        /// Each ...By helper reduces to one of three primitives by sign: left, up and out negate
        /// the value and call right, down and in. Left and right rotate about AxisZ; up and down
        /// rotate about AxisY.
        /// </summary>
        void RotateLeftBy(double angleRadians, bool prepareBufferStaticPanRotation)
        {
            RotateRightBy(-angleRadians, prepareBufferStaticPanRotation);
        }

        void RotateRightBy(double angleRadians, bool prepareBufferStaticPanRotation)
        {
            RotateCameraAround(Vector3D.AxisZ, angleRadians, prepareBufferStaticPanRotation);
        }

        void RotateUpBy(double angleRadians, bool prepareBufferStaticPanRotation)
        {
            RotateDownBy(-angleRadians, prepareBufferStaticPanRotation);
        }

        void RotateDownBy(double angleRadians, bool prepareBufferStaticPanRotation)
        {
            RotateCameraAround(Vector3D.AxisY, angleRadians, prepareBufferStaticPanRotation);
        }

        void ZoomInBy(int delta, bool prepareBufferStaticPanRotation)
        {
            ZoomCameraBy(delta, prepareBufferStaticPanRotation);
        }

        /// <summary>
        /// ZoomOutBy(3) → ZoomInBy(-3) → ZoomCameraBy(-3) → ZoomCamera(-3, false).
        /// </summary>
        void ZoomOutBy(int delta, bool prepareBufferStaticPanRotation)
        {
            ZoomInBy(-delta, prepareBufferStaticPanRotation);
        }

        void PanLeftBy(int delta, bool prepareBufferStaticPanRotation)
        {
            PanRightBy(-delta, prepareBufferStaticPanRotation);
        }

        void PanRightBy(int delta, bool prepareBufferStaticPanRotation)
        {
            PanCameraBy(new System.Drawing.Point(delta, 0), prepareBufferStaticPanRotation);
        }

        void PanDownBy(int delta, bool prepareBufferStaticPanRotation)
        {
            PanCameraBy(new System.Drawing.Point(0, delta), prepareBufferStaticPanRotation);
        }

        void PanUpBy(int delta, bool prepareBufferStaticPanRotation)
        {
            PanDownBy(-delta, prepareBufferStaticPanRotation);
        }

        /// <summary>Raises the System.Windows.Forms.Control.KeyDown event.</summary>
        /// <param name="e"></param>
        protected override void OnKeyDown(KeyEventArgs e)
        {
            // With no viewports the key goes straight to base.OnKeyDown. Otherwise zoom, pan and
            // rotation are tried in that order, and at most one of them acts, because each later
            // block requires toRepaint to still be false.
            if (Viewports.Count > 0)
            {
                bool toRepaint = false;
                Viewport currViewport = Viewports[ActiveViewport];
                
                if (Zoom.Enabled)
                {
                    // GetZoomDirection compares the full KeyData, so the modifiers must match the
                    // shortcut exactly.
                    ZoomKeyAction zoomAction = this.GetZoomDirection(e);
                    if (zoomAction != default(ZoomKeyAction))
                    {
                        // The Z range is invalidated unless med.arf(e.KeyCode) returns true. This
                        // check runs before med.arf(e.KeyCode, e.Modifiers) further down, so it
                        // sees med's state from before this event.
                        if (!med.arf(e.KeyCode))
                            currViewport.Camera.InvalidateZRange(true);

                        switch (zoomAction)
                        {
                            case ZoomKeyAction.ZoomIn: 
                                // The helpers get false because the Z range handling was already
                                // done just above.
                                this.ZoomInBy(Zoom.KeysStep, false);
                                toRepaint = true;
                                break;

                            case ZoomKeyAction.ZoomOut:
                                this.ZoomOutBy(Zoom.KeysStep, false);
                                toRepaint = true;
                                break;
                        }
                    }
                }

                // Pan is only considered when zoom did not act on this key.
                if (!toRepaint && Pan.Enabled)
                {
                    NavigationKeyDirection panDirection = this.GetPanDirection(e);
                    if (panDirection != default(NavigationKeyDirection))
                    {
                        // Same Z range condition as for zoom.
                        if (!med.arf(e.KeyCode))
                            currViewport.Camera.InvalidateZRange(true);

                        switch (panDirection)
                        {
                            case NavigationKeyDirection.Left:
                                this.PanLeftBy(Pan.KeysStep, false);
                                toRepaint = true;
                                break;

                            case NavigationKeyDirection.Right:
                                this.PanRightBy(Pan.KeysStep, false);
                                toRepaint = true;
                                break;

                            case NavigationKeyDirection.Up:
                                PanUpBy(Pan.KeysStep, false);
                                toRepaint = true;
                                break;

                            case NavigationKeyDirection.Down:
                                PanDownBy(Pan.KeysStep, false);
                                toRepaint = true;
                                break;
                        }
                    }
                }

                // The else branch of this block clears isHovering whenever zoom or pan already
                // acted or rotation is disabled.
                if (!toRepaint && Rotate.Enabled)
                {
                    NavigationKeyDirection rotateDirection = this.GetRotateDirection(e);
                    if (rotateDirection != default(NavigationKeyDirection))
                    {
                        // lhx is called at the viewport centre when med.arf(e.KeyCode) is false or
                        // isHovering is still false. While a rotate key repeats with both of those
                        // true, the call is skipped. OnKeyUp clears isHovering when a rotate
                        // shortcut is released.
                        if (!med.arf(e.KeyCode) || isHovering == false)
                            currViewport.lhx(this, currViewport.Size.Width / 2, currViewport.Size.Height / 2);

                        isHovering = true;
                    }

                    // Rotate.KeysStep goes straight to RotateLeftBy and its siblings, which take
                    // radians, so the keyboard step is in radians, unlike the public RotateLeft
                    // which takes degrees.
                    switch (rotateDirection)
                    {
                        case NavigationKeyDirection.Left:
                            this.RotateLeftBy(Rotate.KeysStep, false);
                            toRepaint = true;
                            break;

                        case NavigationKeyDirection.Right:
                            this.RotateRightBy(Rotate.KeysStep, false);
                            toRepaint = true;
                            break;

                        case NavigationKeyDirection.Up:
                            this.RotateUpBy(Rotate.KeysStep, false);
                            toRepaint = true;
                            break;

                        case NavigationKeyDirection.Down:
                            this.RotateDownBy(Rotate.KeysStep, false);
                            toRepaint = true;
                            break;
                    }
                }
                else
                    isHovering = false;

                // med receives the key code and modifiers only after the zoom, pan and rotation
                // checks above have used its earlier state.
                med.arf(e.KeyCode, e.Modifiers);

                // When nothing acted, an unhandled navigation key with no running timer triggers
                // one immediate camera hvw step and sets isDoubleClickPending. The shortcut chain
                // below can also start the navigation timer for the same key.
                if (!toRepaint && this.IsNavigationKey(e.KeyCode) && !e.Handled && hoverTimer == null)
                {
                    this.Camera.hvw(this, med, mee, 1.0);
                    toRepaint = true;
                    isDoubleClickPending = true;
                }

                #region shortcuts (do not use a switch construct since user can set custom shortcuts)

                // Shortcuts are matched against the full KeyData in a fixed order, and only the
                // first match runs. Each handled shortcut calls lya() and resets toRepaint to
                // false, so the Invalidate at the end is skipped.
                if (e.KeyData == ShortcutKeys.UngroupSelection && !e.Handled)
                {
                    // Only the first selected entity that belongs to a group is used, so one
                    // keypress ungroups at most one group.
                    foreach (var entity in EntityCache)
                    {
                        if (entity.Selected && entity.GroupIndex != -1)
                        {
                            Ungroup(entity.GroupIndex);
                            break;
                        }
                    }

                    lya();

                    toRepaint = false;
                    e.Handled = true;
                }
                else
                    if (e.KeyData == ShortcutKeys.SelectAll && !e.Handled)
                    {
                        Entities.SelectAll();
                        lya();
                        toRepaint = false;
                        e.Handled = true;
                    }
                    else
                        if (e.KeyData == ShortcutKeys.InvertSelection && !e.Handled)
                        {
                            Entities.InvertSelection();
                            lya();
                            toRepaint = false;
                            e.Handled = true;
                        }
                        else
                            if (e.KeyData == ShortcutKeys.ZoomFit && !e.Handled)
                            {
                                ZoomFit();
                                lya();
                                toRepaint = false;
                                e.Handled = true;
                            }
                            else
                                if (e.KeyData == ShortcutKeys.CutSelection && !e.Handled)
                                {
                                    EntityCache.CutSelection();
                                    AdjustNearAndFarPlanes();

                                    lya();
                                    toRepaint = false;
                                    e.Handled = true;
                                }
                                else
                                    if (e.KeyData == ShortcutKeys.CopySelection && !e.Handled)
                                    {
                                        // When IsErrorInPaint is true, the copy shortcut instead
                                        // puts the assembly version and instanceIdentifier on the
                                        // clipboard. Any clipboard exception is swallowed, and
                                        // e.Handled stays false. Neither branch changes toRepaint.
                                        if (IsErrorInPaint())
                                        {
                                            System.Reflection.AssemblyName assemblyName = System.Reflection.Assembly.GetAssembly(typeof(ViewportLayout)).GetName();

                                            try
                                            {
                                                Clipboard.SetText("Current Velsadex version: " + assemblyName.Version + Environment.NewLine + instanceIdentifier);
                                            }
                                            catch (Exception)
                                            {
                                            }
                                        }
                                        else
                                        {
                                            EntityCache.CopySelection();
                                            e.Handled = true;
                                        }
                                    }
                                    else
                                        if (e.KeyData == ShortcutKeys.PasteSelection && !e.Handled)
                                        {
                                            EntityCache.Paste();                                            
                                            // The scene content changed with the paste, so
                                            // CheckSmall and the near/far plane adjustment run
                                            // before lya().
                                            CheckSmall(ActiveViewport);
                                            AdjustNearAndFarPlanes();
                                            lya();
                                            toRepaint = false;
                                            e.Handled = true;
                                        }
                                        else
                                            if (e.KeyData == ShortcutKeys.GroupSelection && !e.Handled)
                                            {
                                                GroupSelection();
                                                lya();
                                                toRepaint = false;
                                                e.Handled = true;
                                            }
                                            else
                                                if (e.KeyData == ShortcutKeys.DeleteSelection && !e.Handled)
                                                {
                                                    // After deletion, the active viewport's lhx is
                                                    // called with the entity cache and
                                                    // BoundingBox.OverrideSceneExtents, followed by
                                                    // CheckSmall, the plane adjustment and a Z range
                                                    // invalidation.
                                                    Entities.DeleteSelected();
                                                    
                                                    Viewports[ActiveViewport].lhx(this, EntityCache, false, false, BoundingBox.OverrideSceneExtents);
                                                    CheckSmall(ActiveViewport);
                                                    AdjustNearAndFarPlanes();
                                                    Viewports[ActiveViewport].Camera.InvalidateZRange(true);
                                                    lya();
                                                    toRepaint = false;
                                                    e.Handled = true;
                                                }
                                                else
                                                    if (e.KeyData == ShortcutKeys.CancelBackgroundWork && !e.Handled)
                                                    {
                                                        CancelWork();
                                                        e.Handled = true;
                                                    }
                                                    else
                                                        if (this.IsNavigationKey(e.KeyCode))
                                                            StartNavigationTimer();
                #endregion shortcuts

                // A repaint is requested once, after all handling; only camera movements normally
                // leave toRepaint true here.
                if (toRepaint)
                    Invalidate();
            }

            // Reached on every path, so KeyDown subscribers see the event even after a shortcut
            // set e.Handled.
            base.OnKeyDown(e);
        }

        /// <summary>
        /// Compares KeyCode, so modifiers are ignored here, unlike the KeyData comparisons
        /// elsewhere. Returns false whenever the active viewport's Navigation.Mode has its default
        /// value. It indexes Viewports directly, so at least one viewport must exist.
        /// </summary>
        bool IsNavigationKey(Keys key)
        {
            return Viewports[ActiveViewport].Navigation.Mode != default && 
                (key == ShortcutKeys.NavigationBackward || key == ShortcutKeys.NavigationDown || key == ShortcutKeys.NavigationUp || key == ShortcutKeys.NavigationForward || key == ShortcutKeys.NavigationLeft || key == ShortcutKeys.NavigationRight);
        }

        /// <summary>
        /// Returns default when KeyData matches none of the four rotate shortcuts, and OnKeyDown
        /// treats default as no action. If two shortcuts share the same keys, the earlier check
        /// (Up, Down, Right, Left) wins.
        /// </summary>
        private NavigationKeyDirection GetRotateDirection(KeyEventArgs e)
        {
            NavigationKeyDirection direction = default(NavigationKeyDirection);
            if (e.KeyData == ShortcutKeys.RotateUp)
                direction = NavigationKeyDirection.Up;
            else
                if (e.KeyData == ShortcutKeys.RotateDown)
                    direction = NavigationKeyDirection.Down;
                else
                    if (e.KeyData == ShortcutKeys.RotateRight)
                        direction = NavigationKeyDirection.Right;
                    else
                        if (e.KeyData == ShortcutKeys.RotateLeft)
                            direction = NavigationKeyDirection.Left;
            return direction;
        }

        /// <summary>
        /// Same scheme for zoom, with ZoomIn checked before ZoomOut.
        /// </summary>
        private ZoomKeyAction GetZoomDirection(KeyEventArgs e)
        {
            ZoomKeyAction action = default(ZoomKeyAction);
            if (e.KeyData == ShortcutKeys.ZoomIn)
                action = ZoomKeyAction.ZoomIn;
            else
                if (e.KeyData == ShortcutKeys.ZoomOut)
                    action = ZoomKeyAction.ZoomOut;
            return action;
        }

        /// <summary>
        /// Same scheme for pan, checked in the order Up, Down, Right, Left.
        /// </summary>
        private NavigationKeyDirection GetPanDirection(KeyEventArgs e)
        {
            NavigationKeyDirection direction = default(NavigationKeyDirection);
            if (e.KeyData == ShortcutKeys.PanUp)
                direction = NavigationKeyDirection.Up;
            else
                if (e.KeyData == ShortcutKeys.PanDown)
                    direction = NavigationKeyDirection.Down;
                else
                    if (e.KeyData == ShortcutKeys.PanRight)
                        direction = NavigationKeyDirection.Right;
                    else
                        if (e.KeyData == ShortcutKeys.PanLeft)
                            direction = NavigationKeyDirection.Left;
            return direction;
        }

        /// <summary>
        /// Returning true makes WinForms deliver the key to this control's key events instead of
        /// using it for focus navigation. Keys.Back (8) | Keys.LButton (1) equals Keys.Tab (9), so
        /// the first test is Shift+Tab, which moves ActiveViewport back by one and stops at 0. Tab
        /// moves it forward by one and stops at the last viewport. Example: with three viewports
        /// and active 1, Tab gives 2; Tab again stays at 2.
        /// </summary>
        protected override bool IsInputKey(Keys keyData)
        {
            if (keyData == (Keys.Shift | Keys.Back | Keys.LButton))
            {
                if(ActiveViewport == 0)
                    return true;

                // Scans from the last index down to 1 for the current viewport and selects the one
                // before it; index 0 was handled above without wrapping.
                for (int i = Viewports.Count - 1; i > 0; i--)
                {
                    if (ActiveViewport == i)
                    {
                        ActiveViewport = i - 1;                        
                        Invalidate();
                        return true;
                    }
                }
            }

            if (keyData == (Keys.Tab))
            {
                if (ActiveViewport == Viewports.Count - 1)
                    return true;

                for (int i = 0; i < Viewports.Count - 1; i++)
                {
                    if (ActiveViewport == i)
                    {
                        ActiveViewport = i + 1;
                        Invalidate();
                        return true;
                    }
                }
            }

            // Zoom and pan shortcuts count as input keys only when med.arf(modifierKeys.Ctrl) is
            // true, and rotation shortcuts only when it is false; any other key returns false.
            if (med.arf(modifierKeys.Ctrl))
            {
                if (Zoom.Enabled)
                {
                    if (keyData == ShortcutKeys.ZoomIn || keyData == ShortcutKeys.ZoomOut)
                        return true;
                }

                if (Pan.Enabled)
                {
                    if (keyData == ShortcutKeys.PanUp || keyData == ShortcutKeys.PanDown || keyData == ShortcutKeys.PanLeft || keyData == ShortcutKeys.PanRight)
                        return true;
                }
            }
            else
            {
                if (Rotate.Enabled)
                {
                    if (keyData == ShortcutKeys.RotateUp || keyData == ShortcutKeys.RotateDown || keyData == ShortcutKeys.RotateLeft || keyData == ShortcutKeys.RotateRight)
                        return true;
                }
            }
            return false;
        }

        /// <summary>Raises the System.Windows.Forms.Control.KeyUp event.</summary>  
        protected override void OnKeyUp(KeyEventArgs e)
        {
            // Returns before base.OnKeyUp when there are no viewports, so KeyUp subscribers are
            // not notified in that case.
            if (Viewports.Count == 0)
                return;

            // Releasing any rotate shortcut clears isHovering, so the next rotate press calls lhx
            // again in OnKeyDown.
            if (e.KeyData == ShortcutKeys.RotateUp || e.KeyData == ShortcutKeys.RotateDown || e.KeyData == ShortcutKeys.RotateLeft || e.KeyData == ShortcutKeys.RotateRight)
                isHovering = false;

            // Counterpart of the med.arf(e.KeyCode, e.Modifiers) call in OnKeyDown.
            med.ari(e.KeyCode, e.Modifiers);

            base.OnKeyUp(e);
        }        
        
        /// <summary>
        /// Creates the timer only when none exists. It fires at once and then every 10 ms on a
        /// thread-pool thread, which is why HandleNavigationTick checks InvokeRequired. The timer
        /// lives until a tick sees zero camera speed.
        /// </summary>
        void StartNavigationTimer()
        {
            if (hoverTimer == null)
                hoverTimer = new System.Threading.Timer(new System.Threading.TimerCallback(this.HandleNavigationTick), null, 0, 10);
        }

        /// <summary>
        /// While the camera's CurrentSpeed is nonzero, each tick calls hvw and lyb and raises
        /// NavigationTimerTick with e as sender. e is the timer state, which StartNavigationTimer
        /// sets to null. Off the UI thread the same work runs through Invoke, which blocks the
        /// timer thread until it completes.
        /// </summary>
        private void HandleNavigationTick(object e)
        {
            Camera currCamera = Viewports[ActiveViewport].Camera;
            if (currCamera.CurrentSpeed.LengthSquared > 0)
            {
                if (InvokeRequired)
                {
                    Invoke(new MethodInvoker(delegate ()
                    {
                        currCamera.hvw(this, med, mee, 1.0);
                        lyb();

                        // Raises the event.
                        NavigationTimerHandler tickHandler = navigationTimerHandler;
                        // The handler is copied to a local first, so a concurrent remove between
                        // the null check and the call cannot leave it null.
                        if (tickHandler != null)
                            tickHandler(e, new EventArgs());
                    }));
                    return;
                }
                currCamera.hvw(this, med, mee, 1.0);
                lyb();

                // Raises the event.
                NavigationTimerHandler handler = navigationTimerHandler;
                if (handler != null)
                    handler(e, new EventArgs());
            }
            else
            {
                // Exchange sets the field to null atomically, so if two ticks reach this branch
                // only one receives the timer and disposes it. A later navigation key can then
                // start a new timer, and isDoubleClickPending set in OnKeyDown is cleared.
                System.Threading.Timer oldTimer = Interlocked.Exchange(ref hoverTimer, null);
                if (oldTimer != null)
                    oldTimer.Dispose();
                isDoubleClickPending = false;
            }
        }

        /// <summary>
        /// If true, curve direction is displayed.
        /// </summary>
        [Description("If true, curve direction is displayed.")]
        [Category("ViewportLayout")]
        public bool ShowCurveDirection
        {
            // Backed by isNavigationActive; the setter calls UpdateViewportLayout on every
            // assignment, even when the value is unchanged.
            get
            {
                return isNavigationActive;
            }
            set
            {
                isNavigationActive = value;
                UpdateViewportLayout();
            }
        }
        /// <summary>
        /// The designer serializes this property only when it is true, and the reset sets it to
        /// false, which makes false its default.
        /// </summary>
        private bool ShouldSerializeShowCurveDirection()
        {
            return isNavigationActive;
        }

        private void ResetShowCurveDirection()
        {
            isNavigationActive = false;
            UpdateViewportLayout();
        }

        #region FEM
        /// <summary>
        /// Gives each of the eight helper graphics objects this control as parent through
        /// SetParent.
        /// </summary>
        private void SetSymbolParents()
        {
            selectionGraphics.SetParent(this);
            hoverGraphics.SetParent(this);
            dimGraphics.SetParent(this);
            overlayGraphicsA.SetParent(this);
            overlayGraphicsB.SetParent(this);
            overlayGraphicsC.SetParent(this);
            overlayGraphicsD.SetParent(this);
            overlayGraphicsE.SetParent(this);
        }

        /// <summary>
        /// Restraint symbols visibility status.
        /// </summary>
        [Description("Restraint symbols visibility status.")]
        [Category("ViewportLayout - Fem")]
        public bool ShowRestraint
        {
            // Backed by isShowingAxes; the setter calls UpdateViewportLayout on every assignment.
            get
            {
                return isShowingAxes;
            }
            set
            {
                isShowingAxes = value;
                UpdateViewportLayout();
            }
        }

        /// <summary>
        /// Serialized only when false, and the reset restores true, so true is the default.
        /// </summary>
        private bool ShouldSerializeShowRestraint()
        {
            return !isShowingAxes;
        }

        private void ResetShowRestraint()
        {
            isShowingAxes = true;
            UpdateViewportLayout();
        }

        /// <summary>
        /// Load symbols visibility status.
        /// </summary>
        [Category("ViewportLayout - Fem")]
        [Description("Load symbols visibility status.")]
        public bool ShowLoad
        {
            // Backed by isShowingGrid, with the same default of true and the same serialization
            // rule as ShowRestraint.
            get
            {
                return isShowingGrid;
            }
            set
            {
                isShowingGrid = value;
                UpdateViewportLayout();
            }
        }

        private bool ShouldSerializeShowLoad()
        {
            return !isShowingGrid;
        }

        private void ResetShowLoad()
        {
            isShowingGrid = true;
            UpdateViewportLayout();
        }

        /// <summary>
        /// Joint symbols visibility status.
        /// </summary>
        [Description("Joint symbols visibility status.")]
        [Category("ViewportLayout - Fem")]
        public bool ShowJoint
        {
            // Backed by isShowingLegend, with the same default of true and the same serialization
            // rule as ShowRestraint.
            get
            {
                return isShowingLegend;
            }
            set
            {
                isShowingLegend = value;
                UpdateViewportLayout();
            }
        }

        private bool ShouldSerializeShowJoint()
        {
            return !isShowingLegend;
        }

        private void ResetShowJoint()
        {
            isShowingLegend = true;
            UpdateViewportLayout();
        }

        #endregion

        /// <summary>
        /// Creates a loop going forwards from the given index until a point is beyond the required length.
        /// </summary>
        /// <param name="entityList">The entity list containing the entity we want to use</param>
        /// <param name="startIndex">The first point of the original entity we want it's length.</param>
        /// <param name="length">The desired length of the loop from 0 till the next point after 'length'. The stroke points may go backwards if</param>
        public static Point3D[] MakeLoopByLength(IList<ICurve> entityList, int startIndex, double length)
        {
            // Delegates to BuildLoopPoints with CurveSamplingMode.Forward and false for its last
            // argument.
            return BuildLoopPoints(entityList, startIndex, length, CurveSamplingMode.Forward, false);
        }

        /// <summary>
        /// Merges three meshes from UtilityEx.ComputeCone into one vertex, triangle and normal
        /// array and draws them with a single DrawTriangles call. The second mesh is raised by 5 in
        /// Z and the third by 9 (5 + 4), so the parts stack along Z.
        /// </summary>
        void DrawRestraintSymbol(RenderContextBase rc)
        {
            Point3D[] lower1;
            IndexTriangle[] triangles1;
            Vector3D[] normals1;

            UtilityEx.ComputeCone(0.01, 2, 5, 16, 1, out lower1, out triangles1, out normals1);
            
            Point3D[] lower2;
            IndexTriangle[] triangles2;
            Vector3D[] normals2;
            UtilityEx.ComputeCone(0.75, 0.75, 4, 16, 1, out lower2, out triangles2, out normals2);
            
            double dz = 5;
            // Setting Z through the foreach variable compiles only because Point3D is a reference
            // type, so the arrays returned by ComputeCone are changed in place.
            foreach (var point in lower2)
                point.Z += dz;

            // The second mesh's triangle indices are shifted by the first mesh's vertex count so
            // they address the merged array; with 20 vertices in the first mesh, index 0 of the
            // second becomes 20.
            OffsetTriangleIndices(triangles2, lower1.Length);

            Point3D[] bottom;
            IndexTriangle[] triangles3;
            Vector3D[] normals3;
            UtilityEx.ComputeCone(2, 2, 1, 16, 1, out bottom, out triangles3, out normals3);

            dz += 4;
            foreach (var point in bottom)
                point.Z += dz;

            // The third mesh's indices shift by both earlier vertex counts, which matches where
            // bottom is copied into verts.
            OffsetTriangleIndices(triangles3, lower1.Length + lower2.Length);
            
            var verts = new Point3D[lower1.Length + lower2.Length + bottom.Length];

            var tris = new IndexTriangle[triangles1.Length + triangles2.Length + triangles3.Length];
            var norms = new Vector3D[normals1.Length + normals2.Length + normals3.Length];

            // Vertices are copied in mesh order 1, 2, 3 to match the index offsets above;
            // triangles and normals are concatenated in the same order.
            Array.Copy(lower1, verts, lower1.Length);
            Array.Copy(lower2, 0, verts, lower1.Length, lower2.Length);
            Array.Copy(bottom, 0, verts, lower1.Length + lower2.Length, bottom.Length);

            Array.Copy(triangles1, tris, triangles1.Length);
            Array.Copy(triangles2, 0, tris, triangles1.Length, triangles2.Length);
            Array.Copy(triangles3, 0, tris, triangles1.Length + triangles2.Length, triangles3.Length);

            Array.Copy(normals1, norms, normals1.Length);
            Array.Copy(normals2, 0, norms, normals1.Length, normals2.Length);
            Array.Copy(normals3, 0, norms, normals1.Length + normals2.Length, normals3.Length);

            rc.DrawTriangles(verts, norms, tris);
        }

        /// <summary>
        /// Same construction as DrawRestraintSymbol with only the first two meshes; the second is
        /// raised by 5 in Z and its indices are shifted by the first mesh's vertex count.
        /// </summary>
        void DrawLoadSymbol(RenderContextBase rc)
        {
            Point3D[] lower1;
            IndexTriangle[] triangles1;
            Vector3D[] normals1;

            UtilityEx.ComputeCone(.01, 2, 5, 16, 1, out lower1, out triangles1, out normals1);

            Point3D[] lower2;
            IndexTriangle[] triangles2;
            Vector3D[] normals2;
            UtilityEx.ComputeCone(.75, .75, 4, 16, 1, out lower2, out triangles2, out normals2);

            double dz = 5d;
            foreach (var point in lower2)
                point.Z += dz;

            OffsetTriangleIndices(triangles2, lower1.Length);

            var lowerTemp = new Point3D[lower1.Length + lower2.Length];
            var trianglesTemp = new IndexTriangle[triangles1.Length + triangles2.Length];
            var normalsTemp = new Vector3D[normals1.Length + normals2.Length];

            Array.Copy(lower1, lowerTemp, lower1.Length);
            Array.Copy(lower2, 0, lowerTemp, lower1.Length, lower2.Length);

            Array.Copy(triangles1, trianglesTemp, triangles1.Length);
            Array.Copy(triangles2, 0, trianglesTemp, triangles1.Length, triangles2.Length);

            Array.Copy(normals1, normalsTemp, normals1.Length);
            Array.Copy(normals2, 0, normalsTemp, normals1.Length, normals2.Length);

            rc.DrawTriangles(lowerTemp, normalsTemp, trianglesTemp);
        }

        /// <summary>
        /// Same three-mesh stack as DrawRestraintSymbol, with Z offsets of 5 and 9; only the second
        /// argument of the first ComputeCone call differs (0.75 instead of 2).
        /// </summary>
        void DrawJointSymbol(RenderContextBase rc)
        {
            Point3D[] lower1;
            IndexTriangle[] triangles1;
            Vector3D[] normals1;

            UtilityEx.ComputeCone(0.01, 0.75, 5, 16, 1, out lower1, out triangles1, out normals1);

            Point3D[] lower2;
            IndexTriangle[] triangles2;
            Vector3D[] normals2;
            UtilityEx.ComputeCone(0.75, 0.75, 4, 16, 1, out lower2, out triangles2, out normals2);

            double dz = 5;
            foreach (var point in lower2)
                point.Z += dz;

            OffsetTriangleIndices(triangles2, lower1.Length);

            Point3D[] bottom;
            IndexTriangle[] triangles3;
            Vector3D[] normals3;
            UtilityEx.ComputeCone(2, 2, 1, 16, 1, out bottom, out triangles3, out normals3);

            dz += 4;
            foreach (var point in bottom)
                point.Z += dz;

            OffsetTriangleIndices(triangles3, lower1.Length + lower2.Length);

            var verts = new Point3D[lower1.Length + lower2.Length + bottom.Length];

            var tris = new IndexTriangle[triangles1.Length + triangles2.Length + triangles3.Length];
            var norms = new Vector3D[normals1.Length + normals2.Length + normals3.Length];

            Array.Copy(lower1, verts, lower1.Length);
            Array.Copy(lower2, 0, verts, lower1.Length, lower2.Length);
            Array.Copy(bottom, 0, verts, lower1.Length + lower2.Length, bottom.Length);

            Array.Copy(triangles1, tris, triangles1.Length);
            Array.Copy(triangles2, 0, tris, triangles1.Length, triangles2.Length);
            Array.Copy(triangles3, 0, tris, triangles1.Length + triangles2.Length, triangles3.Length);

            Array.Copy(normals1, norms, normals1.Length);
            Array.Copy(normals2, 0, norms, normals1.Length, normals2.Length);
            Array.Copy(normals3, 0, norms, normals1.Length + normals2.Length, normals3.Length);

            rc.DrawTriangles(verts, norms, tris);
        }

        /// <summary>
        /// Adds offset to all three vertex indices of each triangle in place; assigning through the
        /// foreach variable requires IndexTriangle to be a reference type. An offset of 0 or an
        /// empty array changes nothing.
        /// </summary>
        static void OffsetTriangleIndices(IndexTriangle[] triangles, int offset)
        {
            foreach (var triangle in triangles)
            {
                triangle.V1 += offset;
                triangle.V2 += offset;
                triangle.V3 += offset;
            }
        }
    }
}
