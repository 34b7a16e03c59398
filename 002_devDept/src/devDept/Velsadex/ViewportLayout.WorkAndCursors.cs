/*
 * Hosts the background-work, action-mode, selection-filter and cursor parts of the viewport
 * control. StartWork hands a work unit to a BackgroundWorker. The work runs off the UI thread, and
 * progress and completion are routed back into the progress bar, the work unit's callbacks and the
 * public Work* events. Changing ActionMode updates the active viewport's interaction state, the
 * toggled toolbar button and the cursor, which is looked up in a cursorType-to-Cursor map that
 * falls back to defaultCursor. The pick cursor is built in memory as a .cur file, a square outline
 * whose side is PickBoxSize.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Windows.Forms.Design;

using devDept.Velsadex.Entities;
using devDept.Geometry;
using devDept.Graphics;

namespace devDept.Velsadex
{
	public partial class ViewportLayout : ViewportLayoutBase
	{        
		#region <<-- CTORS - Dtor -->>

        /// <summary>
        /// Initializes the background worker and the print document.
        /// </summary>
        internal void InitializeBackgroundWorker()
        {
            // BackgroundWorker
            components = new System.ComponentModel.Container();
            // The print page handler is wired here together with the worker, so both exist once
            // this initializer has run.
            printDocument = new PrintDocument();
            printDocument.PrintPage += new PrintPageEventHandler(this.OnPrintPage);
            backgroundWorker = new System.ComponentModel.BackgroundWorker();
            // The three handler delegates are kept in fields rather than created inline, so the
            // same instances that are subscribed below can be referenced again.
            doWorkHandler = new DoWorkEventHandler(this.OnBackgroundDoWork);
            progressChangedHandler2 = new System.ComponentModel.ProgressChangedEventHandler(this.OnBackgroundProgressChanged);
            runWorkerCompletedHandler = new RunWorkerCompletedEventHandler(this.OnBackgroundWorkCompleted);

            // BackgroundWorker throws InvalidOperationException from ReportProgress and
            // CancelAsync unless these two flags are set, so progress reporting and the cancel
            // button both depend on them.
            backgroundWorker.WorkerReportsProgress = true;
            backgroundWorker.WorkerSupportsCancellation = true;

            backgroundWorker.DoWork += doWorkHandler;
            backgroundWorker.ProgressChanged += progressChangedHandler2;
            backgroundWorker.RunWorkerCompleted += runWorkerCompletedHandler;

            // Control
            this.Size = new System.Drawing.Size(200, 200);
        }

		#endregion

        #region Background Worker

        /// <summary>
        ///  Executes the work unit synchronously.
        /// </summary>
        public void DoWork(WorkUnit workUnit)
        {
            // Runs on the caller's thread with no progress bar, no Fire* events and no zoom-fit
            // afterwards, unlike StartWork; only the unit's own WorkCompleted callback runs.
            workUnit.DoWork();
            workUnit.WorkCompleted(this);
        }

        /// <summary>
        ///  Determines whether if this control is busy
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public bool IsBusy
        {
            // Reflects only the asynchronous worker; a synchronous DoWork call never makes this
            // true.
            get { return backgroundWorker.IsBusy; }
        }

        /// <summary>
        /// Initiates the background operation
        /// </summary>
        /// <param name="workUnit"></param>
        public void StartWork(WorkUnit workUnit)
        {
            // A call made while a previous unit is still running is ignored silently: no queueing,
            // no exception, and currentWorkUnit keeps pointing at the running unit.
            if (!backgroundWorker.IsBusy)
            {
                progressBar.SetViewportIndex(ActiveViewport);

                // The progress bar is activated only if it is currently visible;
                // OnBackgroundProgressChanged uses IsActive to decide whether to force repaints.
                progressBar.SetActive(progressBar.Visible);

                // The cancel action is the worker's CancelAsync, so pressing the progress bar's
                // cancel control only requests cancellation; the work unit must observe
                // CancellationPending for it to take effect.
                progressBar.SetCancelAction(new CancelCallback(backgroundWorker.CancelAsync), Font);

                progressBar.Value = 0;
                // Value and Text are reset so a bar reused from an earlier run does not briefly
                // show the old percentage.
                progressBar.Text = "0.0%";

                // Only the CircularWin10 style places its cancel button in the active viewport's
                // progress toolbar; OnBackgroundWorkCompleted removes it again for the same style.
                if (progressBar.StyleMode == ProgressBar.styleType.CircularWin10)
                    Viewports[ActiveViewport].GetProgressToolBar().Buttons.Add(progressBar.CancelButton);

                // currentWorkUnit is what OnBackgroundWorkCompleted reports to, so it must be set
                // before RunWorkerAsync starts the run.
                currentWorkUnit = workUnit;
                workUnit.SetBackgroundWorker(backgroundWorker);

                // The unit travels as the DoWork argument; OnBackgroundDoWork casts e.Argument
                // back to WorkUnit.
                backgroundWorker.RunWorkerAsync(workUnit); 
            }
        }

        /// <summary>
        /// Cancel operation
        /// </summary>
        public void CancelWork()
        {
            backgroundWorker.CancelAsync();
        }

        void OnBackgroundDoWork(object sender, DoWorkEventArgs e)
        {
            BackgroundWorker worker = sender as BackgroundWorker;
            // Runs on a thread-pool thread, so the work unit must not touch UI objects directly;
            // progress goes through the worker's ProgressChanged event instead.
            var workUnit = (WorkUnit)e.Argument;

            try
            {
                var sw = new Stopwatch();
                sw.Start();

                // An exception thrown here propagates out of the handler; BackgroundWorker then
                // reports it through RunWorkerCompletedEventArgs.Error, which
                // OnBackgroundWorkCompleted treats as failure.
                workUnit.DoWork(worker, e);

                sw.Stop();
                // ExecutionTime is written only when DoWork returns normally; a throwing unit
                // keeps whatever value it had.
                workUnit.ExecutionTime = sw.ElapsedMilliseconds;
            }
            finally
            {
                // The signal is set in finally so anything waiting on workCompletedSignal is
                // released whether the unit finished, was cancelled or threw.
                workCompletedSignal.Set();
            }
        }

        internal void OnBackgroundProgressChanged(object sender, System.ComponentModel.ProgressChangedEventArgs e)
        {
            // Progress reports that arrive after cancellation was requested are dropped, so the
            // bar stops at its last value instead of moving on.
            if (!backgroundWorker.CancellationPending)
            {
                progressBar.Value = e.ProgressPercentage;
                // UserState is cast directly, so a unit must report a string or null as its user
                // state; any other object makes this cast throw.
                progressBar.Text = (string) e.UserState;

                if (progressBar.IsActive())
                {
                    // Immediate repaint
                    if (controlData.isHardwareAccelerated)
                    {
                        PaintBackBuffer();
                        SwapBuffers();
                    }
                    else
                    {
                        Invalidate(); 
                    }
                }

                // This fires on every accepted report, whether or not the bar is active, so
                // subscribers see progress even when the bar is hidden.
                FireProgressChanged(new ProgressChangedEventArgs(e.ProgressPercentage));
            }
        }

        internal void OnBackgroundWorkCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // Progress bar interaction is reset before any callback runs, so handlers of the
            // events below see the control out of its busy state.
            progressBar.ResetInteraction(this);

            if (progressBar.StyleMode == ProgressBar.styleType.CircularWin10)
            {
                Viewports[ActiveViewport].RemoveCancelButton();
            }


            // Exactly one outcome is reported. Error is checked first, so a unit that both threw
            // and was cancelled counts as failed.
            if (e.Error != null)
            {
                currentWorkUnit.WorkFailed(this);
                FireWorkFailed(new WorkFailedEventArgs(e.Error.Message));
            }

            else if (e.Cancelled)
            {
                currentWorkUnit.WorkCancelled(this);
                FireWorkCancelled(new System.EventArgs());
            }
            else
            {                
                currentWorkUnit.WorkCompleted(this);

                // 100 percent is fired explicitly because the unit's last report may be lower; a
                // failed or cancelled run never gets this final value.
                FireProgressChanged(new ProgressChangedEventArgs(100));
                FireWorkCompleted(new WorkCompletedEventArgs(currentWorkUnit));
            }

            // The zoom-fit runs after every outcome, including failure and cancellation, unless
            // the control is suspended.
            if (!GetSuspended())
                ZoomFitLoopOnly();
        }

        /// <summary>
        ///  Occurs when the background work has completed.
        /// </summary>
        [Category("ViewportLayout"),Description("Occurs when the background work has completed.")]
        public event WorkCompletedEventHandler WorkCompleted
        {
            // The events are stored in private delegate fields that the Fire* methods below
            // invoke.
            add { workCompletedHandler += value; }
            remove { workCompletedHandler -= value; }
        }

        /// <summary>
        ///  Occurs when the background operation is cancelled. 
        /// </summary>
        [Category("ViewportLayout"), Description("Occurs when the background work is cancelled.")]
        public event WorkCancelledEventHandler WorkCancelled
        {
            add { workCancelledHandler += value; }
            remove { workCancelledHandler -= value; }
        }

        /// <summary>
        ///  Occurs when the background operation has failed.
        /// </summary>
        [Category("ViewportLayout"),Description("Occurs when the background work has failed.")]
        public event WorkFailedEventHandler WorkFailed
        {
            add { workFailedHandler += value; }
            remove { workFailedHandler -= value; }
        }

        /// <summary>
        /// Each Fire* method checks for null because the delegate field stays null until a handler
        /// is added.
        /// </summary>
        protected void FireWorkCompleted(WorkCompletedEventArgs e) { if (workCompletedHandler != null) workCompletedHandler(this, e); }

        protected void FireWorkCancelled(EventArgs e) { if (workCancelledHandler != null) workCancelledHandler(this, e); }

        protected void FireWorkFailed(WorkFailedEventArgs e) { if (workFailedHandler != null) workFailedHandler(this, e); } 
        #endregion
        
        #region Action mode

        internal static void ValidateMouseButton(MouseButton mouse)
        {
            // Only the plain left button is rejected; left with any modifier, or any other button
            // without one, passes.
            if (mouse.Button == mouseButtonsZPR.Left && mouse.ModifierKey == modifierKeys.None)
                throw new ArgumentException("Left MouseButton cannot be used without a modifier key.");
        }
  
        /// <summary>
        /// Gets or sets the rotate configuration.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public RotateSettings Rotate
        {
            get
            {
                // Rotate, Zoom and Pan all delegate to the active viewport after CheckViewports,
                // so setting one replaces only that viewport's settings, not the others'.
                CheckViewports();

                return Viewports[ActiveViewport].Rotate;
            }
            set
            {
                CheckViewports();

                Viewports[ActiveViewport].Rotate = value;
            }
        }

        /// <summary>
        /// Gets or sets the zoom configuration.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ZoomSettings Zoom
        {
            get
            {
                CheckViewports();

                return Viewports[ActiveViewport].Zoom;
            }
            set
            {
                CheckViewports();

                Viewports[ActiveViewport].Zoom = value;
            }
        }

        /// <summary>
        /// Gets or sets the current pan configuration.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public PanSettings Pan
        {
            get
            {
                CheckViewports();

                return Viewports[ActiveViewport].Pan;
            }
            set
            {
                CheckViewports();

                Viewports[ActiveViewport].Pan = value;
            }
        }
        #endregion

        #region PickBoxSize

        /// <summary>
        /// Gets or sets the size of the pick box in pixels (between 4 and 32).
        /// </summary>
        [Category("ViewportLayout - Selection")]
        public int PickBoxSize
        {
            get { return pickBoxSize; }
            set
            {
                // Out-of-range values are clamped rather than rejected: 2 becomes 4, 50 becomes
                // 32. The 32 limit matches the fixed 32 by 32 masks in LoadPickCursor.
                Geometry.Utility.LimitRange(4, ref value, 32);
                pickBoxSize = value;
                // The pick cursor bitmap depends on the size, so it is rebuilt on every
                // assignment.
                LoadPickCursor();
            }
        }

        bool ShouldSerializePickBoxSize()
        {
            // 8 is the designer default; ShouldSerialize and Reset follow the Windows Forms naming
            // convention the designer looks up by reflection.
            return pickBoxSize != 8;
        }

        void ResetPickBoxSize()
        {
            pickBoxSize = 8;
        } 
        #endregion

        #region MultipleSelection

        /// <summary>
        /// Gets or sets if multiple selection of entities is allowed.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool MultipleSelection
        {
            get { return isWorkerBusy; }
            set { isWorkerBusy  = value; }
        }
 
        #endregion

        #region CursorTypes

        /// <summary>
        /// Gets the cursor types dictionary.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Dictionary<cursorType, Cursor> CursorTypes
        {
            // The getter returns the live dictionary, so callers that change it change the cursors
            // the control uses.
            get { return cursorTypeMap; }
        }

        internal void SetCursorTypes(Dictionary<cursorType, Cursor> value)
        {
            cursorTypeMap = value;
        }

        internal void AddDefaultCursorTypes()
        {
            // A fresh dictionary is installed first; Add throws on a duplicate key, so calling
            // this twice on the same map would fail.
            ResetCursorTypes();

            // The first six entries use the control's own cursor fields; the rest map straight
            // onto the standard Windows Forms cursors.
            CursorTypes.Add(cursorType.Default, defaultCursor);
            CursorTypes.Add(cursorType.ZoomWindow, cursorZoomWindow);
            CursorTypes.Add(cursorType.Zoom, cursorZoom);
            CursorTypes.Add(cursorType.Pan, cursorPan);
            CursorTypes.Add(cursorType.Rotate, cursorRotate);
            CursorTypes.Add(cursorType.Pick, cursorPick);
            CursorTypes.Add(cursorType.Cross, Cursors.Cross);
            CursorTypes.Add(cursorType.Arrow, Cursors.Arrow);
            CursorTypes.Add(cursorType.Hand, Cursors.Hand);
            CursorTypes.Add(cursorType.Help, Cursors.Help);
            CursorTypes.Add(cursorType.IBeam, Cursors.IBeam);
            CursorTypes.Add(cursorType.No, Cursors.No);
            CursorTypes.Add(cursorType.UpArrow, Cursors.UpArrow);
            CursorTypes.Add(cursorType.AppStarting, Cursors.AppStarting);
            CursorTypes.Add(cursorType.SizeAll, Cursors.SizeAll);
            CursorTypes.Add(cursorType.SizeNESW, Cursors.SizeNESW);
            CursorTypes.Add(cursorType.SizeNS, Cursors.SizeNS);
            CursorTypes.Add(cursorType.SizeNWSE, Cursors.SizeNWSE);
            CursorTypes.Add(cursorType.SizeWE, Cursors.SizeWE);
            CursorTypes.Add(cursorType.Wait, Cursors.WaitCursor);
            CursorTypes.Add(cursorType.PanEast, Cursors.PanEast);
            CursorTypes.Add(cursorType.PanNE, Cursors.PanNE);
            CursorTypes.Add(cursorType.PanNorth, Cursors.PanNorth);
            CursorTypes.Add(cursorType.PanNW, Cursors.PanNW);
            CursorTypes.Add(cursorType.PanSE, Cursors.PanSE);
            CursorTypes.Add(cursorType.PanSouth, Cursors.PanSouth);
            CursorTypes.Add(cursorType.PanSW, Cursors.PanSW);
            CursorTypes.Add(cursorType.PanWest, Cursors.PanWest);
        }

        internal void ResetCursorTypes()
        {
            SetCursorTypes(new Dictionary<cursorType, Cursor>());
        }


        /// <summary>
        /// Sets a new Cursor for a cursorType.
        /// </summary>
        /// <param name="type"></param>
        /// <param name="value"></param>
        /// <returns></returns>
        internal Cursor ReplaceCursorType(cursorType type, Cursor value)
        {
            // The previous value is read through GetCursorTypeObject, so a type with no entry
            // returns defaultCursor rather than null.
            Cursor oldValue = GetCursorTypeObject(type) as Cursor;
            // The indexer adds a missing key or overwrites an existing one, so this never throws
            // on duplicates.
            CursorTypes[type] = value;
            return oldValue;
        }
        
        /// <summary>
        /// Returns the Cursor associated to the passed cursorType.
        /// </summary>
        /// <param name="type"></param>
        /// <returns></returns>
        internal object GetCursorTypeObject(cursorType type)
        {
            Cursor cursor;
            // Any type missing from the map falls back to defaultCursor instead of throwing
            // KeyNotFoundException.
            if (CursorTypes.TryGetValue(type, out cursor))
                return cursor;

            return defaultCursor;
        }

        /// <summary>
        /// Sets the Cursor associated to the passed cursorType and returns a container with the previous cursor.
        /// </summary>
        /// <param name="type"></param>
        /// <returns></returns>
        internal CursorContainer ApplyCursorType(cursorType type)
        {
            // The cursor in use is captured before it is changed, so the caller can hand the
            // container to RestoreCursor afterwards.
            CursorContainer saved = CreateCursorContainer();
            // With no map the cursor is left unchanged, but a container is still returned so the
            // restore pairing keeps working.
            if (CursorTypes != null)
                Cursor = (Cursor) GetCursorTypeObject(type);
            return saved;
        }
        #endregion

        #region SetActionMode

        /// <summary>
        /// Gets or sets current action mode.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public actionType ActionMode
        {
            get { return actionMode; }
            // All setter logic lives in the static ApplyActionMode, which receives this instance
            // explicitly.
            set { ApplyActionMode(value, this); }
        }

        static void ApplyActionMode(actionType value, ViewportLayout instance)
        {
            // While actions are locked only the field changes: no cursor, toolbar or selection
            // update runs and pendingAction is not touched.
            if (instance.isActionLocked)
            {
                instance.actionMode = value;
                return;
            }

            // pendingAction keeps the mode being replaced; comparing it with the new mode later
            // decides whether selection state is cleared.
            instance.pendingAction = instance.actionMode;
            instance.actionMode = value;

            // With no viewports the new mode is stored but nothing else can be updated, because
            // the steps below index Viewports.
            if (instance.Viewports.Count == 0)
                return;

            // Every mode except None puts the active viewport into interaction state.
            instance.Viewports[instance.ActiveViewport].SetInteractionState(instance.actionMode != actionType.None);

            // The default cursor is applied first; UpdateToolBarButtons may then replace it with
            // the cursor for the new mode.
            instance.SetCursor(instance.GetDefaultCursor());

            if (instance.IsSelectAction(value) && instance.ObjectManipulator != null && instance.ObjectManipulator.IsDragging())
                throw new VelsadexException("現在動かされているオブジェクトマニピュレータが破棄されないとアクションを変更できません。");

            // At this point actionMode already holds the new value, which UpdateToolBarButtons
            // reads to pick the button to toggle.
            UpdateToolBarButtons(instance);

            instance.ClearBoxSelectionFlag();

            // Pending selection data is cleared only on a real mode change and only while mouse
            // capture is not locked, so a drag in progress keeps its state.
            if (instance.pendingAction != instance.actionMode && !instance.IsCaptureLocked())
            {
                instance.selectionHelper.Clear();

                // A repaint is requested only if the active viewport has at least one visible
                // toolbar, so its buttons redraw in their new toggle state.
                if (instance.Viewports[instance.ActiveViewport].ToolBars.Count(IsToolBarVisible) > 0)
                {
                    if (instance.IsSelectAction(instance.actionMode) || instance.IsSelectAction(instance.pendingAction))
                        instance.Invalidate();
                }
            }
        }

        internal static void UpdateToolBarButtons(ViewportLayout instance)
        {
            Type type;
            
            // Only these five modes have a toolbar button; every other mode leaves type null, so
            // all default buttons are untoggled and none is toggled.
            switch (instance.actionMode)
            {
                case actionType.Zoom:
                    type = typeof (ZoomToolBarButton);
                    break;
                case actionType.Pan:
                    type = typeof (PanToolBarButton);
                    break;
                case actionType.Rotate:
                    type = typeof (RotateToolBarButton);
                    break;
                case actionType.ZoomWindow:
                    type = typeof (ZoomWindowToolBarButton);
                    break;
                case actionType.MagnifyingGlass:
                    type = typeof (MagnifyingGlassToolBarButton);
                    break;
               default:
                    type = null;
                    break;
            }

            foreach (ToolBar toolBar in instance.Viewports[instance.ActiveViewport].ToolBars)
            {
                // Null and hidden toolbars are skipped entirely, so their buttons keep their
                // previous toggle state.
                if (toolBar == null || !toolBar.Visible)
                    continue;

                ToolBarButtonList buttons = toolBar.Buttons;

                // When the FPS display is visible, default buttons are not untoggled and the
                // action cursor is not applied at the end.
                if (!instance.isFpsVisible && buttons != null)
                {
                    for (int k = 0; k < buttons.Count; k++)
                    {
                        ToolBarButton button = buttons[k];
                        if (button.IsDefaultButton())
                            button.SetToUntoggled();
                    }
                }

                ToolBarButton currentActionButton = null;

                if ((type != null) && (buttons != null))
                {
                    int j;
                    for (j = 0; j < buttons.Count; j++)
                    {
                        // The check is exact type equality, so a subclass of, say,
                        // ZoomToolBarButton is not matched; only the first matching button in each
                        // toolbar is toggled.
                        if (buttons[j].GetType() == type)
                        {
                            currentActionButton = buttons[j];
                            break;
                        }
                    }
                    if (currentActionButton != null)
                        currentActionButton.SetToToggled();
                }
            }

            if (!instance.isFpsVisible)
            {
                // The cursor comes from GetCursorForAction, so for example Pan maps to
                // cursorType.Pan and whatever Cursor is stored under that key.
                instance.ApplyCursorType(instance.GetCursorForAction());
            }
        }

        /// <summary>
        /// Impoters can set the selection scope to simulate a selection on a specific block reference
        /// </summary>
        /// <param name="parents">Specify a range of BlockReference objects in hierarchic order (from outermost to innermost)</param>
        public void SetSelectionScope(Stack<BlockReference> parents)
        {
            // A null stack skips validation and clears the scope.
            if (parents != null)
            {
                // Enumerating a Stack yields the last pushed item first; reversing gives the first
                // pushed reference first, so the walk starts at the outermost level.
                IEnumerable<BlockReference> parentsReversed = parents.Reverse();
                IList<Entity> coll = Entities;

                foreach (BlockReference item in parentsReversed)
                {
                    // Each reference must belong to the collection reached so far, starting from
                    // the top-level Entities; on failure the exception leaves blockReferenceStack
                    // unchanged.
                    if (!coll.Contains(item))
                        throw new VelsadexException("Collection does not contain the expected BlockReference.");

                    // The walk then descends into the entities of the referenced block, so the
                    // next, inner reference must live in that block.
                    coll = Blocks[item.BlockName].Entities;
                }
            }

            // The stack is stored as given, not copied, so later pushes or pops by the caller
            // change the scope too.
            blockReferenceStack = parents;
            UpdateVisibleSelection();
        }
        #endregion

        #region AssemblySelectionMode

        /// <summary>
        /// Gets and sets whenever BlockReferences or Entities are selected when a BlockReference is picked.
        /// In case of heterogeneous solid modeling the option ComponentAndEntity is strongly suggested for quick editing.
        /// </summary>
        [Category("ViewportLayout - Selection")]
        public assemblySelectionType AssemblySelectionMode
        {
            get { return assemblySelection; }
            set
            {
                assemblySelection = value;

                // The active camera's captured view is reset, so the next pick works under the new
                // assembly mode; with no viewports only the field changes.
                if (Viewports.Count > 0)
                    Viewports[ActiveViewport].Camera.GetDeviceProfile().ResetCapturedView();
            }
        }

        bool ShouldSerializeAssemblySelectionMode()
        {
            return AssemblySelectionMode != assemblySelectionType.Branch;
        }

        void ResetAssemblySelectionMode()
        {
            AssemblySelectionMode = assemblySelectionType.Branch;
        }
        #endregion

        #region SelectionFilterMode

        /// <summary>
        /// Gets or sets whether the selection will be performed on Entity or on Solid3D' faces, edges or vertexes.
        /// </summary>
        [Category("ViewportLayout - Selection")]
        public selectionFilterType SelectionFilterMode
        {
            get { return selectionFilterMode; }
            set
            {
                // Both the change flag and the old value are read before the field is overwritten,
                // because the cleanup below depends on the mode being left.
                bool changeFilterType = selectionFilterMode != value;
                selectionFilterType oldFilter = selectionFilterMode;

                selectionFilterMode = value;

                // Every viewport's selection image is cleared on each assignment, even when the
                // value does not change.
                foreach (Viewport viewport in Viewports)
                    viewport.Camera.GetDeviceProfile().SelectionImage.Clear();

                if (!changeFilterType)
                    return;

                // Cleanup follows the old filter: leaving Face, for example, marks sub-element
                // selection permanent and deselects every entity, in the top-level list and in
                // each block.
                switch (oldFilter)
                {
                    case selectionFilterType.Entity:

                        ClearEntitySelection(Entities);

                        foreach (KeyValuePair<string, Block> item in Blocks)
                        {
                            ClearEntitySelection(item.Value.Entities);
                        }

                        break;
                    case selectionFilterType.Face:

                        SetPermanentEntitySelection(Entities);

                        foreach (KeyValuePair<string, Block> item in Blocks)
                        {
                            SetPermanentEntitySelection(item.Value.Entities);
                        }

                        break;
                    case selectionFilterType.Edge:

                        ClearSolidEdgeSelection(Entities);

                        foreach (KeyValuePair<string, Block> item in Blocks)
                        {
                            ClearSolidEdgeSelection(item.Value.Entities);
                        }

                        break;
                    case selectionFilterType.Vertex:

                        ClearSolidVertexSelection(Entities);

                        foreach (KeyValuePair<string, Block> item in Blocks)
                        {
                            ClearSolidVertexSelection(item.Value.Entities);
                        }

                        break;
                }

            }
        }

        bool ShouldSerializeSelectionFilterMode()
        {
            // Entity is the designer default. Reset assigns the field directly, so none of the
            // setter's clearing runs.
            return selectionFilterMode != selectionFilterType.Entity;
        }

        void ResetSelectionFilterMode()
        {
            selectionFilterMode = selectionFilterType.Entity;
        }

        void ClearEntitySelection(IList<Entity> entities)
        {
            foreach (Entity ent in entities)
            {
                ent.Selected = false;
            }
        }

        void SetPermanentEntitySelection(IList<Entity> entities)
        {
            foreach (Entity ent in entities)
            {
                // The sub-element status is set before Selected is cleared, for every entity, not
                // only solids.
                ent.SetVertexEdgeFaceSelectionStatus(selectionStatusType.Permanent);
                ent.Selected = false;
            }
        }

        void ClearSolidEdgeSelection(IList<Entity> entities)
        {
            foreach (Entity ent in entities)
            {
                // Entities that are not Solid3D are left untouched, including their Selected flag;
                // the vertex variant below follows the same rule.
                if (ent is Solid3D)
                {
                    ((Solid3D) ent).setEdgeSelectStateInDisabledEntity(selectionStatusType.Permanent);
                    ent.Selected = false;
                }
            }
        }

        void ClearSolidVertexSelection(IList<Entity> entities)
        {
            foreach (Entity ent in entities)
            {
                if (ent is Solid3D)
                {
                    ((Solid3D) ent).setVertexSelectStateInDisabledEntity(selectionStatusType.Permanent);
                    ent.Selected = false;
                }
            }
        }
        #endregion

        #region ClearBoxSelectionFlag
        
        void ClearBoxSelectionFlag()
        {
            // Modes not listed, such as the box and polygon selections, leave boxSelectionActive
            // as it is.
            switch (actionMode)
            {
                case actionType.None:
                case actionType.Zoom:
                case actionType.Pan:
                case actionType.Rotate:
                case actionType.SelectByPick:
                case actionType.SelectVisibleByPick:
                    boxSelectionActive = false;
                    break;
            }
        }
        #endregion

        #region GetCursorForAction
        internal cursorType GetCursorForAction()
        {
            switch (actionMode)
            {
                case actionType.Zoom:
                    return cursorType.Zoom;
                case actionType.Pan:
                    return cursorType.Pan;
                case actionType.Rotate:
                    return cursorType.Rotate;
                case actionType.SelectByPick:
                case actionType.SelectVisibleByPick:
                case actionType.SelectVisibleByPickDynamic:
                case actionType.SelectVisibleByPickLabel:
                    // While the manipulator is being dragged, selection modes show the default
                    // cursor instead of the pick or cross cursor.
                    if (manipulator.IsDragging())
                        return cursorType.Default;
                    return cursorType.Pick;
                case actionType.ZoomWindow:
                    return cursorType.ZoomWindow;
                case actionType.SelectByBox:
                case actionType.SelectByPolygon:
                case actionType.SelectVisibleByBox:
                case actionType.SelectVisibleByPolygon:
                case actionType.SelectByBoxEnclosed:
                case actionType.SelectByPolygonEnclosed:
                    if (manipulator.IsDragging())
                        return cursorType.Default;
                    return cursorType.Cross;
                default:
                    return cursorType.Default;
            }
        } 
        #endregion

        #region Cursor

        internal bool IsSelectAction(actionType ff)
        {
            // The result comes from the three IsSelectBy*Action checks, which examine the
            // control's state rather than the argument passed in.
            return IsSelectByPickAction() || IsSelectByBoxAction() || IsSelectByPolygonAction();
        }
       
        /// <summary>
        /// Returns the default cursor.
        /// </summary>
        /// <returns></returns>
        internal object GetDefaultCursorObject()
        {
            // Returns the field itself, so a change made with SetDefaultCursor is seen on the next
            // call.
            return defaultCursor;
        }
        
        /// <summary>
        /// Restores the passed cursor.
        /// </summary>
        /// <param name="saveCursor"></param>
        internal void RestoreCursor(CursorContainer saveCursor)
        {
            // Applies the Cursor stored in the container returned earlier by ApplyCursorType or
            // CreateCursorContainer.
            SetCursor(saveCursor.Cursor);
        }
        
        /// <summary>
        /// Sets a new cursorType to Viewport.
        /// </summary>
        /// <param name="key"></param>
        /// <param name="cursor"></param>
        internal void SetCursorTypeEntry(cursorType key, Cursor cursor)
        {
            // Writes into the live map, so a later ApplyCursorType for this key shows the new
            // cursor.
            CursorTypes[key] = cursor;
        }

        /// <summary>
        /// Sets a new cursor to Viewport.
        /// </summary>
        /// <param name="cursor"></param>
        public void SetCursor(Cursor cursor)
        {
            Cursor = cursor;
        }

        /// <summary>
        /// Returns a container with a copy of the Viewport current cursor. Used in pair with SetCursor and RestoreCursor.
        /// </summary>
        /// <returns></returns>
        internal CursorContainer CreateCursorContainer()
        {
            // The container holds the Cursor reference in use right now.
            return new CursorContainer(Cursor);
        }

        /// <summary>
        /// Sets a new default cursor.
        /// </summary>
        /// <param name="cursor"></param>
        public void SetDefaultCursor(Cursor cursor)
        {
            defaultCursor = cursor;
            // The map entry for Default is updated too, so cursor lookups and the fallback in
            // GetCursorTypeObject agree.
            ReplaceCursorType(cursorType.Default, defaultCursor);

            // Other modes keep their action cursor; the new default shows once the mode returns to
            // None or a lookup falls back to Default.
            if (ActionMode == actionType.None)
                Cursor = defaultCursor;
        }
       
        /// <summary>
        /// Returns the current default cursor.
        /// </summary>
        /// <returns></returns>
        public Cursor GetDefaultCursor()
        {
            return GetDefaultCursorObject() as Cursor;
        }
        #endregion

        #region Capture lock

        internal bool IsCaptureLocked()
        {
            return isCaptureLocked;
        }

        internal void SetCaptureLocked(bool value)
        {
            isCaptureLocked = value;
            // Locking capture also turns the active viewport's interaction state on, and unlocking
            // turns it off, whatever the action mode is.
            Viewports[ActiveViewport].SetInteractionState(isCaptureLocked);
        }
        #endregion

        #region LoadPickCursor

        /// <summary>
        /// Loads pick cursor.
        /// </summary>
        /// <returns></returns>
        public override Stream LoadPickCursor()
        {
            // The masks are always 32 by 32; the outline occupies only the top-left PickBoxSize
            // square, and the hotspot in WriteBitmapHeader is set to its center.
            int maxDimension = 32;
            bool[,] xorMask = new bool[maxDimension, maxDimension];
            bool[,] andMask = new bool[maxDimension,maxDimension];

            int width = PickBoxSize;
            int i, j;

            for (i = 0; i <= xorMask.GetUpperBound(1); i++)
                for (j = 0; j <= xorMask.GetUpperBound(0); j++)
                {
                    // XOR bits form the inner ring at index 1 and width-2, excluding the corners.
                    // With width 8, rows and columns 1 and 6 are set for indices 1 to 6.
                    xorMask[j, i] = ((((j == 1) && (i > 0)) && (i < (width - 1))) || 
                                     (((i == 1) && (j > 0)) && (j < (width - 1)))
                                     || 
                                     (((j == (width - 2)) && (i > 0)) && (i < (width - 1))) || 
                                     (((i == (width - 2)) && (j > 0)) && (j < (width - 1))));
                    // AND bits are cleared, making pixels opaque, on a band two pixels thick on
                    // each side. With width 8 that is indices 0, 1, 6 and 7. Pixels where AND is 0
                    // and XOR is 0 come out black, and pixels where XOR is 1 come out white, so a
                    // white ring sits inside a black one.
                    andMask[j, i] = !((j <= 1 && i < width) || (i <= 1 && j < width)
                                     || (j == width - 2 && i < width) || (i == width - 2 && j < width)
                                     || (j == width - 1 && i < width) || (i == width - 1 && j < width));
                }

            // Create the cursor file on the memory.
            return BuildPickCursorStream(xorMask, andMask);
        }

        MemoryStream BuildPickCursorStream(bool[,] maskXOR, bool[,] maskAND)
        {
            // Dimension 0 is x and dimension 1 is y, matching how LoadPickCursor fills mask[j, i].
            int width = maskXOR.GetUpperBound(0) + 1;
            int height = maskXOR.GetUpperBound(1) + 1;

            var ms = new MemoryStream();

            var cursorWriter = new BinaryWriter(ms);

            //'write down the header.
            cursorWriter.Write((ushort) 0);
            // This is the ICONDIR header of the .cur format: a reserved zero, type 2 for a cursor
            // and an image count of 1.
            cursorWriter.Write((ushort) 2);
            cursorWriter.Write((ushort) 1);

            WriteBitmapHeader(cursorWriter, width, height);

            // Height is doubled because the DIB stores the XOR mask and the AND mask one after the
            // other: 32 becomes 64.
            WriteBitmapInfoHeader(cursorWriter, width, height*2);

            WriteMaskPixels(cursorWriter, maskXOR);
            // The XOR mask must come first and the AND mask second, matching the doubled DIB
            // height.
            WriteMaskPixels(cursorWriter, maskAND);

            cursorWriter.Flush();
            // The stream is rewound so a reader starts at the header; the writer is not disposed,
            // because disposing it would also close the stream.
            ms.Position = 0;
            return ms;
        }

        /// <summary>
        /// Writes the cursor directory entry.
        /// </summary>
        /// <param name="w"></param>
        /// <param name="width"></param>
        /// <param name="height"></param>
        void WriteBitmapHeader(BinaryWriter w, int width, int height)
        {
            //write down the width & height of the image
            w.Write((byte) (width%256));
            // The directory entry stores each size in one byte, so 256 would wrap to 0; here the
            // sizes are always 32.
            w.Write((byte) (height%256));

            // numbers of colors and reserved byte
            w.Write((byte) 2);
            // The 2 is the color count and matches the two palette entries written in
            // WriteBitmapInfoHeader.
            w.Write((byte) 0);

            //planes (for .cur, this is the horizontal coordinate of the hotspot)
            w.Write((ushort) (PickBoxSize/2));

            //bits-per-pixel(for .cur, this is the vertical coordinate of the hotspot)
            w.Write((ushort) (PickBoxSize/2));

            //directory length
            w.Write((uint) (48 + CeilDivide(width, 32)*4*height*2));

            // offset of the image data
            w.Flush();
            // The offset is the stream position after this field. At this point 18 bytes are
            // written (6 header bytes and 12 entry bytes), so the image starts at 22.
            w.Write((uint) w.BaseStream.Position + 4);
        }

        /// <summary>
        /// Writes the icon header with a DIB header.
        /// </summary>
        /// <param name="w"></param>
        /// <param name="width"></param>
        /// <param name="height"></param>
        void WriteBitmapInfoHeader(BinaryWriter w, int width, int height)
        {
            // write header
            w.Write(40U);

            // size
            w.Write(width);
            // BinaryWriter writes the int width and height as little-endian 32-bit values, as the
            // DIB header expects.
            w.Write(height);
            w.Write((short) 1);
            // One plane and one bit per pixel: each mask pixel is a single bit.
            w.Write((short) 1);

            // compression (BI_RGB)
            w.Write(0U);

            // size of image
            w.Write((uint) (CeilDivide(width, 32)*4*height));

            // The remaining fields are the horizontal and vertical resolution (0), colors used (2)
            // and important colors (0), then a two-entry palette, black then white. That adds 8
            // bytes to the 40-byte header, which is the 48 used for the directory size.
            w.Write(0);
            w.Write(0);
            w.Write(2U);
            w.Write(0U);
            w.Write(0U);
            // With the size image written above, 32 by 64 gives CeilDivide(32,32)*4*64 = 256
            // bytes, and the directory size is 48 + 256 = 304.
            w.Write(16777215U); // white        
        }

        void WriteMaskPixels(BinaryWriter w, bool[,] mask)
        {
            var curr = 0U;
            var counter = 31;
            int x, y;

            int width = mask.GetUpperBound(0) + 1;
            int height = mask.GetUpperBound(1) + 1;

            // DIB rows are stored bottom-up, so the loop starts at the last row to keep row 0 at
            // the top of the cursor.
            for (y = height - 1; y >= 0; y--)
            {
                for (x = 0; x < width; x++)
                {
                    // Bits fill each 32-bit word from the most significant bit down, so the first
                    // pixel of a row lands in the top bit.
                    curr |= (uint) ((mask[x, y] ? 1 : 0) << counter--);

                    if (counter < 0)
                    {
                        // BinaryWriter writes little-endian, so the word is byte-swapped to put
                        // its most significant byte, the leftmost 8 pixels, first in the file.
                        w.Write(SwapByteOrder(curr));
                        curr = 0U;
                        counter = 31;
                    }
                }

                // A partly filled word is flushed at the end of each row, padding rows to 4 bytes.
                // A 32-pixel row fills exactly one word, so this branch is skipped.
                if (counter != 31)
                {
                    w.Write(SwapByteOrder(curr));
                    curr = 0U;
                    counter = 31;
                }
            }
        }

        int CeilDivide(int value, int divisor)
        {
            // Rounds up for positive inputs: 32/32 gives 1, 33/32 gives 2.
            int result = value / divisor;
            if (value % divisor != 0)
                result++;
            return result;
        }

        uint SwapByteOrder(uint curr)
        {
            // Reverses the four bytes: 0x11223344 becomes 0x44332211.
            return (curr >> 24) | ((curr << 8) & 0xFF0000) | ((curr >> 8) & 0xFF00) | (curr << 24);
        }
        #endregion
        
        /// <summary>
        /// Determines if the current action mode on the viewport is dragging
        /// </summary>
        /// <returns></returns>
        protected bool IsDragAction()
        {
            // Polygon selection counts as dragging through IsSelectByPolygonAction, along with
            // zoom window and the three box selection modes.
            return actionMode == actionType.ZoomWindow || actionMode == actionType.SelectVisibleByBox || actionMode == actionType.SelectByBox || actionMode == actionType.SelectByBoxEnclosed || IsSelectByPolygonAction();
        }
    }
}
