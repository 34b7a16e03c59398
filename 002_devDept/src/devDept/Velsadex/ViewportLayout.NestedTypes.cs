/*
 * Holds the nested helper types the viewport layout uses for drawing and selecting. A label entity
 * forwards its draw, visibility and bounds calls to an inner entity. Parameter containers gather
 * per-pass scene and entity drawing state: the base constructor fills a DrawParams from the
 * layout, and each derived container supplies the concrete DrawParams subtype. The graphics
 * attribute classes form one inheritance line (color, wire, rendered, flat material); each
 * ApplyLayer calls its base first and then resolves its own property by entity or by layer.
 * Selected edge and face items switch flags in selection info looked up by entity and parent
 * stack.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Diagnostics.CodeAnalysis;
using System.Drawing;
using System.Linq;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using devDept.Graphics;

namespace devDept.Velsadex {
	/// <summary>Provides the ability to build, display and analyze 3D models.</summary>
	public partial class ViewportLayout:ViewportLayoutBase {
		internal sealed partial class LabelEntity : Entity
		{
			/// <summary>
			/// Each draw override wraps the matching InnerEntity method in a DrawCallback and
			/// passes it with the parameters to RenderInParentContext, so the label does no drawing
			/// of its own.
			/// </summary>
			protected internal override void Draw(DrawParams data)
			{
				this.RenderInParentContext<DrawParams>(new DrawCallback<DrawParams>(InnerEntity.Draw), data);
			}

			protected internal override void DrawEdges(DrawParams data) {
				this.RenderInParentContext<DrawParams>(new DrawCallback<DrawParams>(InnerEntity.DrawEdges), data);
			}

			protected internal override void DrawSilhouettes(DrawSilhouettesParams data) {
				// Unlike the other draw forwards, this one composes LocalTransformation onto the
				// incoming transformation before forwarding. It writes the saved value back
				// afterwards, so the caller's DrawSilhouettesParams ends with the transformation
				// it came in with.
				Transformation transformation = data.Transformation;
				data.Transformation = data.Transformation * LocalTransformation;
				this.RenderInParentContext<DrawSilhouettesParams>(new DrawCallback<DrawSilhouettesParams>(InnerEntity.DrawSilhouettes), data);
				data.Transformation = transformation;
			}

			protected internal override void Render(RenderParams rParams) {
				this.RenderInParentContext<RenderParams>(new DrawCallback<RenderParams>(InnerEntity.Render), rParams);
			}

			protected internal override void DrawIsocurves(DrawParams data) {
				this.RenderInParentContext<DrawParams>(new DrawCallback<DrawParams>(InnerEntity.DrawIsocurves), data);
			}

			protected internal override void DrawFlatSelected(DrawParams data) {
				this.RenderInParentContext<DrawParams>(new DrawCallback<DrawParams>(InnerEntity.DrawFlatSelected), data);
			}

			protected internal override void DrawForSelectionFaces(GfxDrawForSelectionParams data)
			{
				this.RenderInParentContext<GfxDrawForSelectionParams>(new DrawCallback<GfxDrawForSelectionParams>(InnerEntity.DrawForSelectionFaces), data);
			}

			protected internal override void DrawForSelectionEdges(GfxDrawForSelectionParams data) {
				this.RenderInParentContext<GfxDrawForSelectionParams>(new DrawCallback<GfxDrawForSelectionParams>(InnerEntity.DrawForSelectionEdges), data);
			}

			protected internal override void DrawForSelectionVertices(GfxDrawForSelectionParams data)
			{
				this.RenderInParentContext<GfxDrawForSelectionParams>(new DrawCallback<GfxDrawForSelectionParams>(InnerEntity.DrawForSelectionVertices), data);
			}

			protected internal override void DrawSelectedVertices(DrawParams data) {
				this.RenderInParentContext<DrawParams>(new DrawCallback<DrawParams>(InnerEntity.DrawSelectedVertices), data);
			}

			/// <summary>
			/// Line weight setup goes straight to the inner entity, without RenderInParentContext.
			/// </summary>
			protected internal override void SetLineWeightForSilhouettes(DrawSilhouettesParams dfsp)
			{
				InnerEntity.SetLineWeightForSilhouettes(dfsp);
			}

			protected internal override void SetLineWeightForEdges(DrawEdgesParams dfep) {
				InnerEntity.SetLineWeightForEdges(dfep);
			}

			/// <summary>
			/// Visibility and frustum culling are decided by the inner entity, with the layer list
			/// and attribute visibility passed through unchanged.
			/// </summary>
			protected internal override bool IsVisibleAndInFrustum(Stack<BlockReference> parents, LayerList layers, attributeReferenceVisibilityType visibility)
			{
				return InnerEntity.IsVisibleAndInFrustum(ParentStack, layers, visibility);
			}

			protected internal override bool IsVisible(LayerList layers, attributeReferenceVisibilityType visibility)
			{
				return InnerEntity.IsVisible(layers, visibility);
			}

			/// <summary>
			/// Bounds are computed in the label's local frame: LocalTransformation is pushed for
			/// the inner call and popped after it, so the traversal stack has the same depth for
			/// the entities traversed later.
			/// </summary>
			protected internal override bool ComputeBoundingBox(TraversalParams data, out Point3D min, out Point3D max)
			{
				data.PushTransformation(LocalTransformation);
				bool result = InnerEntity.ComputeBoundingBox(data, out min, out max);
				data.PopTransformation();
				return result;
			}

			/// <summary>
			/// Same push, forward, pop pattern as ComputeBoundingBox, so camera-axis offsets of the
			/// inner entity include the label's local transformation.
			/// </summary>
			protected internal override void ComputeOffsetOnCameraAxes(OffsetOnCameraAxesParams offsetParams)
			{
				offsetParams.PushTransformation(LocalTransformation);
				InnerEntity.ComputeOffsetOnCameraAxes(offsetParams);
				offsetParams.PopTransformation();
			}

			/// <summary>
			/// Because of the T : DrawParams constraint, every parameter type routed through
			/// RenderInParentContext above (DrawSilhouettesParams, RenderParams,
			/// GfxDrawForSelectionParams) derives from DrawParams.
			/// </summary>
			internal delegate void DrawCallback<T>(T data) where T : DrawParams;
		}
		/// <summary>
		/// Snapshot of a layout's rotation mode, rotation center and action mode, captured by the
		/// constructor and written back by Restore, so callers can change these settings and later
		/// put them back.
		/// </summary>
		private struct ViewportState
		{
			public rotationType SavedRotationMode;

			public actionType SavedActionMode;

			public rotationCenterType SavedRotationCenter;

			public ViewportState(ViewportLayout viewportLayout)
			{
				SavedRotationMode = viewportLayout.Rotate.RotationMode;
				SavedActionMode = viewportLayout.ActionMode;
				SavedRotationCenter = viewportLayout.Rotate.RotationCenter;
			}

			/// <summary>
			/// Writes the three saved values into whichever layout is passed; nothing ties it to
			/// the layout the snapshot was taken from.
			/// </summary>
			internal void Restore(ViewportLayout viewportLayout)
			{
				viewportLayout.Rotate.RotationMode = SavedRotationMode;
				viewportLayout.Rotate.RotationCenter = SavedRotationCenter;
				viewportLayout.ActionMode = SavedActionMode;
			}
		}

		/// <summary>Arguments passed to the CameraMove and CameraMoved event.</summary> 
		public class CameraMoveEventArgs:EventArgs {
			/// <summary>
			/// Index of the viewport the camera event refers to; it is fixed at construction and
			/// exposed read-only through ViewportIndex.
			/// </summary>
			private int _viewIndex;

			/// <summary>CameraMoveEventArgs constructor.</summary>
			public CameraMoveEventArgs(int viewportIndex) {
				_viewIndex=viewportIndex;
			}

			public int ViewportIndex {
				get { return _viewIndex; }
			}
		}

		/// <summary>A cursor container.</summary>
		public struct CursorContainer {
            /// <summary>Cursor.</summary>
			public System.Windows.Forms.Cursor Cursor;

		    /// <summary>
		    /// Copying this struct copies the cursor reference, not the cursor object.
		    /// </summary>
		    public CursorContainer(System.Windows.Forms.Cursor cursor)
		    {
		        Cursor = cursor;
		    }
		}

		/// <summary>
		/// Base of the drawing parameter containers, where S fixes the entity type of entList. The
		/// constructor fills the DrawParams it receives with the layout's shared state (blocks,
		/// text styles, line types, render context, font table, action mode) plus the per-call
		/// viewport, weights, attributes and selection status.
		/// </summary>
		public abstract class DrawBaseParams<S> where S : Entity
		{
			public ViewportLayout ViewportLayout;

			public IList<S> entList;

			public bool simplify;

			public DrawParams GfxParams;

			public CompileParams CompileParamsForAttributes;

			public RegenParams RegenParamsForAttributes;

			public DrawBaseParams(ViewportLayout viewportLayout, Viewport viewport, float lineWeightFactor, float selectionLineWeightScaleFactor, float screenToWorld, IList<S> entList, DrawParams drawParams, GfxAttributes attributes, bool parentSelected, bool simplify, ShaderParameters shaderParams, Transformation blockRefTransform, selectionStatusType selectionStatus, bool planarReflections)
			{
				this.entList = entList;
				this.simplify = simplify;
				GfxParams = drawParams;
				GfxParams.ParentSelected = parentSelected;
				GfxParams.ScreenToWorld = screenToWorld;
				// When the layout's entity collection has no current transformation, a new
				// Identity is used, so GfxParams.Transformation is never null after construction.
				GfxParams.Transformation = viewportLayout.Entities.CurrentTransformation ?? new Identity();
				GfxParams.MaxPatternRepetitions = viewportLayout.MaxPatternRepetitions;
				GfxParams.ShaderParams = shaderParams;
				GfxParams.Blocks = viewportLayout.GetAllBlocks();
				GfxParams.TextStyles = viewportLayout.TextStyles;
				GfxParams.LineTypes = viewportLayout.LineTypes;
				GfxParams.RenderContext = viewportLayout.renderContext;
				GfxParams.FontDefs = viewportLayout.fontDataTable;
				// Whatever ForceGray value the passed DrawParams held is overwritten with false
				// here.
				GfxParams.ForceGray = false;
				GfxParams.Viewport = viewport;
				GfxParams.SelectionStatus = selectionStatus;
				GfxParams.ActionMode = viewportLayout.ActionMode;
				GfxParams.SetPlanarReflections(planarReflections);
				GfxParams.Attributes = attributes;
				GfxParams.LineWeightFactor = lineWeightFactor;
				GfxParams.SelectionLineWeightScaleFactor = selectionLineWeightScaleFactor;
				// Each container gets its own regen and compile parameter objects for attribute
				// drawing, both bound to the layout.
				RegenParamsForAttributes = new RegenParams(0.0, viewportLayout);
				CompileParamsForAttributes = new CompileParams(viewportLayout);
				ViewportLayout = viewportLayout;
				GfxParams.SetViewportLayout(viewportLayout);
			}
		}

		/// <summary>Container class for DrawEntities parameters</summary>
		public class DrawEntitiesParams : DrawBaseParams<Entity>
		{
			public bool drawZBufferOnly;

			public bool transparencyFound;

			/// <summary>DrawEntities() constructor.</summary>
			public DrawEntitiesParams(ViewportLayout viewportLayout, Viewport viewport, float lineWeightFactor, float selectionLineWeightScaleFactor, IList<Entity> entList, DrawParams drawParams, GfxAttributes gfxAttributes, bool parentSelected, bool simplify, ShaderParameters shaderParams, bool drawZBufferOnly, Transformation blockRefTransform, selectionStatusType selectionStatusMode, bool planarReflections)
				: base(viewportLayout, viewport, lineWeightFactor, selectionLineWeightScaleFactor, viewport.m_fView, entList, drawParams, gfxAttributes, parentSelected, simplify, shaderParams, blockRefTransform, selectionStatusMode, planarReflections)
			{
				// Only the z-buffer flag is stored here. The base receives viewport.m_fView as its
				// screen-to-world value, so these containers take that value from the viewport
				// rather than from the caller.
				this.drawZBufferOnly = drawZBufferOnly;
			}
		}

		/// <summary>Container class for DrawEntitiesRendered parameters</summary>
		public class DrawEntitiesRenderedParams : DrawEntitiesParams
		{
			/// <summary>DrawbackToFrontFast delegate.</summary>
			public DrawTransparentEntityRenderedDelegate drawFastTransparencyEntityCallBack;

			/// <summary>DrawEntitiesRendered() constructor.</summary>
			public DrawEntitiesRenderedParams(ViewportLayout viewportLayout, Viewport viewport, float lineWeightFactor, float selectionLineWeightScaleFactor, IList<Entity> entList, GfxAttributesRendered gfxAttributes, bool parentSelected, bool simplify, ShaderParameters shaderParams, bool drawZBufferOnly, Transformation blockRefTransform, selectionStatusType selectionStatusMode, bool planarReflections)
				: base(viewportLayout, viewport, lineWeightFactor, selectionLineWeightScaleFactor, entList, new RenderParams(), gfxAttributes, parentSelected, simplify, shaderParams, drawZBufferOnly, blockRefTransform, selectionStatusMode, planarReflections)
			{
			}
		}

		/// <summary>Container class for DrawForSelection parameters</summary>
		public class DrawForSelectionParams<T> : DrawBaseParams<T> where T : Entity
		{
			/// <summary>
			/// Set from the constructor's selectableOnly argument, which defaults to true.
			/// </summary>
			public bool SelectableOnly;

			internal DrawForSelectionEntityDelegate SelectionCallback;

			/// <summary>
			/// Latched: once ResolveParents finds matching parents this becomes true and further
			/// ResolveParents calls skip the comparison.
			/// </summary>
			internal bool SelectionResolved;

			internal bool InternalSelectionFlag;

			/// <summary>DrawForSelection() constructor.</summary>
			public DrawForSelectionParams(ViewportLayout viewportLayout, Viewport viewport, float selectionLineWeightScaleFactor, IList<T> entList, GfxAttributesWire attributes, ShaderParameters shaderParams, Transformation blockRefTransform, DrawForSelectionEntityDelegate drawCallBack, bool selectableOnly = true, bool leafSelection = false, bool internalSelection = false)
				: base(viewportLayout, viewport, 0f, selectionLineWeightScaleFactor, viewport.m_fView, entList, new GfxDrawForSelectionParams(), attributes, parentSelected: false, simplify: false, shaderParams, blockRefTransform, selectionStatusType.Permanent, planarReflections: false)
			{
				// The base call fixes the selection-pass values: a zero line weight factor, a new
				// GfxDrawForSelectionParams, no parent selection, no simplification, Permanent
				// selection status and no planar reflections.
				SelectableOnly = selectableOnly;
				SelectionCallback = drawCallBack;
				// The cast succeeds because the base constructor stored the new
				// GfxDrawForSelectionParams passed above as GfxParams.
				GfxDrawForSelectionParams gfxDrawForSelectionParams = (GfxDrawForSelectionParams)GfxParams;
				gfxDrawForSelectionParams.LeafSelection = leafSelection;
				gfxDrawForSelectionParams.InternalSelection = internalSelection;
				// Only leaf selection gets an id-to-item map; otherwise IdItemsMap is not assigned
				// here.
				if (leafSelection)
				{
					gfxDrawForSelectionParams.IdItemsMap = new Dictionary<int, SelectedItem>();
				}
			}

			/// <summary>
			/// Compares the parent stack recorded in GfxParams with the layout's current block
			/// reference stack through AreParentsEqual. A false result leaves the flag false, so
			/// the next call compares again.
			/// </summary>
			internal void ResolveParents()
			{
				if (!SelectionResolved)
				{
					SelectionResolved = ViewportLayout.SelectedItemBase.AreParentsEqual(GfxParams.Parents, ViewportLayout.blockReferenceStack);
				}
			}
		}

		/// <summary>Container class for DrawScene parameters</summary>
		public class DrawSceneParams {
			/// <summary>Entities to be drawn.</summary>
			private IList<Entity> entityList;

			/// <summary>Flags its callers set and read: which pass is drawn and what it honours.</summary>
			public bool AccountForIsActiveProperty;
			public bool AccountForRegenMode;
			public bool IsMainPass;
			public bool IsOverlayPass;

			/// <summary>The scene drawn at design time is a main pass with its overlay.</summary>
			internal void SetDesignDrawSceneParams()
			{
				// Design-time drawing sets both pass flags and leaves the AccountFor flags
				// untouched.
				IsMainPass = true;
				IsOverlayPass = true;
			}

			/// <summary>Blocks dictionary currently use only when drawing blocks.</summary>
			private IDictionary<string, Block> blockDictionary;

			/// <summary>
			/// Kept in step with Viewport by its setter: it becomes the viewport's owning layout,
			/// or null when Viewport is cleared.
			/// </summary>
			internal ViewportLayout viewportLayout;

			/// <summary>
			/// Cached result of Viewport.GetViewFrame, refreshed by the Viewport setter or
			/// UpdateViewFrame; null while no viewport is set.
			/// </summary>
			private int[] viewFrame;

			private Stack<BlockReference> blockReferenceStack=new Stack<BlockReference>();

			
			
			/// <summary>Defines a custom drawing method for a user interface element.</summary>
			public IUserInterfaceElement UserInterfaceElement;

			/// <summary>Flag used to manually iterate all UI elements when drawing.</summary>
			public bool DrawAllUIElements;

			/// <summary>Scale used when drawing user interface element</summary>
			public float DrawScale;


			/// <summary>
			/// Starts at 3; the Viewport setter changes it to 4 or 3 through UpdateBitsPerPixel.
			/// </summary>
			public int Bpp=3;

			/// <summary>View scale between the viewport in action and the real viewport.</summary>
			public float ViewportScaleRatio;

			/// <summary>Line weight scale factor.</summary>
			public float LineWeightFactor;

			public RectangleF ZoomRect;

			/// <summary>First corner of zoom.</summary>
			public PointF startZoomPt;

			/// <summary>Specifies if drawing is used for the viewport overlay.</summary>
			public bool DrawOverlay;

			internal bool _noOpenglCachedGraphics;

			internal bool _drawInSingleQuadBuffer;

			internal bool _drawFlatSelectedEntities;

			internal bool _drawForSelection;

			public bool ZBufferOnly;

			internal double _offsetShadow;

			/// <summary>Skip transparency</summary>
			public bool Simplify;

			private Viewport viewport;

			private Size viewportSize;

			internal RectangleF zoomRect;

			internal bool _obj;

			private CameraEyePosType cameraEyePos;

			private bool doShadows;

			private bool planarReflections;

			private Plane planarReflectionsPlane;

			private ShaderParameters shaderParams;

			/// <summary>Specifies if drawing is used for selection.</summary>
			public selectionStatusType SelectionStatus;

			/// <summary>Specifies render context</summary>
			public RenderContextBase RenderContext;

			internal int _batchId;

			public bool ClearDepthBuffer = true;

			/// <summary>DrawSceneParams() constructor.</summary>
			public DrawSceneParams() {
				// Defaults are a unit draw scale, line weight factor and viewport scale ratio, a
				// centered camera eye and Permanent selection status. Viewport stays null, so vp
				// and ViewFrame are null until a viewport is assigned.
				DrawScale = 1.0f;
				LineWeightFactor = 1.0f;
				CameraEyePos = CameraEyePosType.Center;
				ViewportScaleRatio = 1.0f;
				SelectionStatus = selectionStatusType.Permanent;
			}

			public IList<Entity> Entities {
				get { return entityList; }
				set {entityList=value;}
			}

			public IDictionary<string,Block> Blocks {
				get { return blockDictionary; }
			}

			/// <summary>Initializes the Blocks property with the provided dictionary</summary>
			/// <param name="blocksDict">The dictionary from which to initialize the Blocks property</param> 
			internal void SetBlocks(IDictionary<string,Block> blocksDict) {
				blockDictionary = blocksDict;
			}

			public ViewportLayout vp {
				get { return viewportLayout;}
			}

			public Viewport Viewport {
                get {
                    return viewport;
                }
                set {
                    viewport = value;
					
                    // Assigning a viewport adopts its owning layout and refreshes the cached view
                    // frame; assigning null clears both. In either case Bpp is recomputed
                    // afterwards from the background.
                    if (value != null) {
                        viewportLayout = viewport.m_viewportLayout;
                        UpdateViewFrame();
				    } else {
					    viewportLayout=null;
					    viewFrame = null;
				    }
                    UpdateBitsPerPixel();
                }
            }

			private void UpdateBitsPerPixel() {
				// Example: a viewport whose Background.StyleMode is Solid gives Bpp 4; any other
				// style, or a null viewport, gives 3.
				if (HasPlainBackground()) {
					Bpp = 4;
				} else {
					Bpp = 3;
				}
			}

			public int[] ViewFrame {
                get {
                    return viewFrame;
                }
            }
			
			/// <summary>If viewportSize variable is empty it returns the size of the control otherwise
            /// it returns a smaller rectangle used by <see cref="ChildImage"/> class</summary>
			public Size ViewportSize {
				get {
					// A non-empty explicit size takes precedence. With the default empty Size, the
					// viewport's own size is returned, which requires Viewport to be set.
					if(!viewportSize.IsEmpty) {
						return viewportSize;
					} else {
						return Viewport.Size;
					}
				}
				set {viewportSize = value;}
			}

			/// <summary>Camera eye position type.</summary>
			public CameraEyePosType CameraEyePos {
				get { return cameraEyePos; }
				set { cameraEyePos = value; }
			}

			/// <summary>
			/// Requires Viewport to be set, since the layout used for the test is the one taken
			/// from it.
			/// </summary>
			internal bool IsActiveViewport() {
				return IsViewportActive(viewportLayout, Viewport);
			}

			internal static bool IsViewportActive(ViewportLayout viewportLayout, Viewport view) {
				// This is a reference comparison: it is true only when view is the same instance
				// as the layout's entry at ActiveViewport.
				return view == viewportLayout.Viewports[viewportLayout.ActiveViewport];
			}
			
			/// <summary>Think carefully before using this property.
            /// Do not enable DoShadows for all the viewports in a ViewportLayout because then it slows down rendering.
            /// To avoid problems when turning DoShadows off/on, Use instead the DrawOrder.ShadowsOn and the DrawOrder.ShadowsOff of viewportLayout.DrawOrder.
            /// If DoShadows is enabled this property takes the objects in all the layers into account for the shadow.</summary>
			public bool DoShadows {
				get { return doShadows; }
				set { doShadows=value; }
			}

			/// <summary>Think carefully before using this property. Enables or disables planar reflections.</summary>
			public bool PlanarReflections
			{
				get { return planarReflections; }
				set { planarReflections=value; }
			}

			/// <summary>Think carefully before using this property. Defines a plane towards which using planar reflections.</summary>
			public Plane PlanarReflectionsPlane {
				get { return planarReflectionsPlane; }
				set { planarReflectionsPlane=value; }
			}

			/// <summary>Shader program parameters.</summary>
			public ShaderParameters ShaderParams {
				get { return shaderParams; }
				set { shaderParams = value; }
			}

			internal void UpdateViewFrame()
			{
				// Called by the Viewport setter after a non-null assignment; a direct call
				// requires Viewport to be non-null.
				viewFrame = Viewport.GetViewFrame();
			}

			internal bool HasPlainBackground() {
				// The null check comes first, so a missing viewport counts as a non-plain
				// background instead of failing.
				return Viewport!=null && Viewport.Background.StyleMode == backgroundStyleType.Solid;
			}
		}

		/// <summary>Helper class for ErrorOccurred event.</summary>
		public class ErrorOccurredEventArgs:EventArgs {
			private string _message;
			private string _stackTrace;
			private object _objectNotCompiled;

			/// <summary>ErrorOccurredEventArgs constructor.</summary>
			public ErrorOccurredEventArgs(string message, string stackTrace, EntityGraphicsData graphicsDataWithError) {
				_message=message;
				_stackTrace=stackTrace;
				// ObjectNotCompiled is the Parent of the failing graphics data, and stays null
				// when no graphics data is passed.
				if(graphicsDataWithError!=null) {
					_objectNotCompiled=graphicsDataWithError.Parent;
				}
			}

			/// <summary>Message with issue that occurred.</summary>
			public string Message {
				get { return _message; }
			}

			/// <summary>Stack trace.</summary>
			public string StackTrace {
				get { return _stackTrace; }
			}

			/// <summary>Object whose graphics data could not be compiled.</summary>
			public object ObjectNotCompiled {
				get { return _objectNotCompiled; }
			}
		}

		/// <summary>
		/// Root of the attribute chain used when drawing an entity: color, line weight, line type
		/// name and material name. At this level Init, Assign and Clone copy only Color. Derived
		/// classes call these base versions first and then copy the fields they resolve themselves.
		/// </summary>
		public class GfxAttributes:ICloneable{
			public float LineWeight;

			private string materialName;
			protected internal Color Color;
			public string LineTypeName;

			/// <summary>
			/// Copy constructor: this does not chain to the color constructor, so Color is set only
			/// by Init copying it from other.
			/// </summary>
			protected GfxAttributes(GfxAttributes other) {
				Init(other);
			}
			
			/// <summary>GfxAttributes() constructor.</summary>
			public GfxAttributes():this(Color.Black) {

			}

			/// <summary>GfxAttributes() constructor.</summary>
			public GfxAttributes(Color color) {
				Color=color;
			}

			/// <summary>
			/// Settable only from derived classes; GfxAttributesRendered fills it from the entity
			/// or the layer.
			/// </summary>
			public string MaterialName {
				get { return materialName; }
				protected set { materialName = value; }
			}

			protected internal void Init(GfxAttributes other) {
				Color=other.Color;
			}

			/// <summary>Initializes the attributes with the given default color.</summary>
			protected internal virtual void Init(Color defaultColor, LayerList layers) {
				Color=defaultColor;
			}

			/// <summary>
			/// No-op at this level; GfxAttributesColor overrides it to record the color of a
			/// non-default layer.
			/// </summary>
			internal virtual void ApplyLayer(Entity ent, Layer layer) {
			}

			internal virtual void ApplyLayer(Entity ent, Layer layer, IDictionary<string, Material> materials) {
				// Override in derived classes where this information is recorded
			}

			/// <summary>
			/// Perform a deep copy of the passed GfxAttributes, all fields and indirect data are copied.
			/// Create and return a new object with the same values of the existing one. 
			/// </summary>
			public virtual object Clone() { return new GfxAttributes(this); }

			/// <summary>
			/// Copy the content of the passed GfxAttributes into the 
			/// existing one, without creating a new one.
			/// </summary>
			public virtual void Assign(GfxAttributes other) {
				Color=other.Color;
			}

			/// <summary>
			/// Assigns the passed color to the attributes
			/// </summary>
			public virtual void AssignColor(Color color) {
				
			}

			/// <summary>
			/// Gets the believed entity color
			/// </summary>
			public virtual Color GetColor() {
				return Color;
			}

			/// <summary>
			/// An alpha below 255 counts as transparent: for example, A = 128 returns true and A =
			/// 255 returns false. With forceGray, the test applies to the color that
			/// ComputeNonCurrentEntityColor returns.
			/// </summary>
			public bool IsColorTransparent(bool forceGray, ViewportLayout vp, Entity ent)
			{
				return GetColor(forceGray, vp, ent).A != 255;
			}

			public virtual Color GetColor(bool forceGray, ViewportLayout vp, Entity ent) {
				
				// With forceGray, the stored color goes through the layout's
				// ComputeNonCurrentEntityColor for this entity; otherwise it is returned
				// unchanged.
				if(forceGray) {return vp.ComputeNonCurrentEntityColor(ent, Color);}
				
				return Color;
			}
	
		}
		/// <summary>
		/// Adds color resolution by entity or by layer, and keeps layerColor as the fallback used
		/// when the applied layer is the default layer.
		/// </summary>
		public class GfxAttributesColor:GfxAttributes{
			
			/// <summary>
			/// Starts as the default layer's color, read in Init(defaultColor, layers), and is
			/// replaced by the color of any non-default layer passed to the two-argument
			/// ApplyLayer.
			/// </summary>
			private Color layerColor;

			/// <summary>GfxAttributesColor() constructor.</summary>
			public GfxAttributesColor():base(){

			}

			/// <summary>
			/// The implicit GfxAttributes() call runs first and sets Color to black; Init then
			/// overwrites Color and layerColor from other.
			/// </summary>
			protected GfxAttributesColor(GfxAttributesColor other) {
				Init(other);
			}

			/// <summary>GfxAttributesColor() constructor.</summary>
			public GfxAttributesColor(Color defaultColor, LayerList layers) : base() {
				Init(defaultColor, layers);
			}

			/// <summary>GfxAttributesColor() constructor.</summary>
			[Obsolete("Use the constructor with the default color instead.")]
			public GfxAttributesColor(LayerList layers) : this(Color.Black, layers)
			{
				
			}

			protected internal void Init(GfxAttributesColor other)
			{
				// The cast selects the GfxAttributes overload, which copies Color, so only
				// layerColor is copied here. Without the cast, this call would resolve to this
				// same method and recurse without end.
				Init((GfxAttributes) other);
			    layerColor = other.layerColor;
		    }

			/// <summary>Initializes the attributes with the given default color and the default layer color.</summary>
			protected internal override void Init(Color defaultColor, LayerList layers) {
				base.Init(defaultColor, layers);
				// A null layer list, or one without the default layer name, leaves layerColor
				// unchanged, which on a new object is the default Color.
				if (layers != null)
				{
					int idx=layers.IndexOf(_DefaultLayerName);
					if(idx>=0) {
						layerColor = layers[idx].Color;
					}
				}
			}

			/// <summary>
			/// Records the layer's color as the fallback unless the layer is the default layer
			/// itself, which keeps the earlier fallback.
			/// </summary>
			internal override void ApplyLayer(Entity ent, Layer layer) {
				if (layer.Name!=_DefaultLayerName) 
					this.layerColor=layer.Color;
			}

			internal override void ApplyLayer(Entity ent, Layer layer, IDictionary<string, Material> materials)
			{
				// Example: an entity set to byLayer on the default layer takes layerColor, and on
				// any other layer takes that layer's Color. An entity set to byEntity takes its
				// own Color. Any other color method leaves Color as it was.
				switch (ent.ColorMethod)
				{
					case colorMethodType.byEntity:
						Color = ent.Color;
						break;
					case colorMethodType.byLayer:
						Color = layer.Name != _DefaultLayerName ? layer.Color : layerColor;
						break;
				}
			}

			/// <summary>
			/// The base version ignores the argument; here it becomes the stored color.
			/// </summary>
			public override void AssignColor(Color color) {
				Color = color;
			}

			public override object Clone() {
				return new GfxAttributesColor(this);
			}

			/// <summary>Gets the material with the given name, or the default material with the given color.</summary>
			protected Material GetMaterial(MaterialDictionary materials, string materialName, Color color, Material defaultMaterial, bool forceGray, ViewportLayout vp, Entity ent) {
				Material material;
				// An empty name, or a name missing from the dictionary, falls back to
				// defaultMaterial, whose Diffuse is then set to the given color.
				if(string.IsNullOrEmpty(materialName) || !materials.TryGetValue(materialName, out material))
				{
					material=defaultMaterial;
					material.Diffuse=color;
				}
				// With forceGray, the chosen material's Diffuse is converted to the non-current
				// color and written onto defaultMaterial. That default is returned even when a
				// named material was found, and vp and ent must be non-null.
				if(forceGray) {
					defaultMaterial.Diffuse=vp.ComputeNonCurrentEntityColor(ent, material.Diffuse);
					return defaultMaterial;
				}
				return material;
			}
			/// <summary>
			/// Returns the passed material unchanged unless forceGray is set, in which case the
			/// layout's shared defaultMaterial is returned.
			/// </summary>
			internal virtual Material ResolveGrayMaterial(MaterialDictionary materials, Material material, bool forceGray, ViewportLayout vp, Entity ent) {
				if(!forceGray) {
					return material;
				}
				return ViewportLayout.defaultMaterial;
			}
		}
		/// <summary>
		/// Flat-material drawing: after the rendered resolution, Color is replaced by the resolved
		/// material's Diffuse when it has a texture image, and by its WireColor otherwise.
		/// </summary>
		public class GfxAttributesMaterialFlat:GfxAttributesRendered {
			public GfxAttributesMaterialFlat() {

			}
			public GfxAttributesMaterialFlat(GfxAttributesRendered other):base(other) {

			}

			/// <summary>GfxAttributesMaterialFlat() constructor.</summary>
			public GfxAttributesMaterialFlat(LayerList layers):base(layers) {
				
			}
			internal override void ApplyLayer(Entity ent, Layer layer, IDictionary<string, Material> materials) {
				base.ApplyLayer(ent, layer, materials);

				Material material;
				// The base chain has already run, so MaterialName here is the one just resolved
				// from the entity or layer. An empty name, or one not in the dictionary, keeps the
				// color chosen by GfxAttributesColor.
				if (!string.IsNullOrEmpty(MaterialName) && materials.TryGetValue(MaterialName, out material))
					Color = material.TextureImage != null ? material.Diffuse : material.WireColor;
			}

			public override object Clone() {
				return new GfxAttributesMaterialFlat(this);
			}

			
		}
		/// <summary>
		/// Adds a material name, resolved by entity or by layer, and looks it up in a material
		/// dictionary through GetMaterial.
		/// </summary>
		public class GfxAttributesRendered:GfxAttributesWire{
			
			public GfxAttributesRendered():base(){

			}
			/// <summary>
			/// GfxAttributesRendered() runs first; Init then copies the color, fallback layer
			/// color, line fields and material name.
			/// </summary>
			protected GfxAttributesRendered(GfxAttributesRendered other) {
				Init(other);
			}

			/// <summary>GfxAttributesRendered() constructor.</summary>
			public GfxAttributesRendered(Color defaultColor, LayerList layers) : base(defaultColor, layers)
			{

			}

			/// <summary>GfxAttributesRendered() constructor.</summary>
			[Obsolete("Use the constructor with the default color instead.")]
			public GfxAttributesRendered(LayerList layers) : this(Color.Black, layers)
			{

			}

		    protected internal void Init(GfxAttributesRendered other) {
			    // The cast selects the wire overload, which copies color and line fields; without
			    // it this call would resolve to this same method.
			    Init((GfxAttributesWire) other);
			    MaterialName = other.MaterialName;
			}

			internal override void ApplyLayer(Entity ent, Layer layer, IDictionary<string, Material> materials)
			{
				// The base chain runs first, resolving color, line weight and line type, and then
				// the material name is resolved.
				base.ApplyLayer(ent, layer, materials);
				string materialName = MaterialName;
				SetMaterialName(ent, layer, ref materialName);
				MaterialName = materialName;
			}

			/// <summary>
			/// byEntity takes the entity's material name and byLayer takes the layer's. Other
			/// methods leave the ref argument untouched, so the previous MaterialName is kept.
			/// </summary>
			internal static void SetMaterialName(Entity ent, Layer layer, ref string materialName) {
				switch (ent.ColorMethod) {
					case colorMethodType.byEntity:
						materialName = ent.MaterialName;
						break;
					case colorMethodType.byLayer:
						materialName = layer.MaterialName;
						break;
				}
			}

			public override object Clone() { return new GfxAttributesRendered(this);}
			
			public override void Assign(GfxAttributes other) {
				base.Assign(other);
				// other must be a GfxAttributesRendered or a subclass, or the cast throws
				// InvalidCastException; the base Assign has already copied color and line fields
				// at this point.
				MaterialName = ((GfxAttributesRendered) other).MaterialName;
			}

			/// <summary>
			/// Resolves without gray conversion, so no layout or entity is needed and null is
			/// passed for both.
			/// </summary>
			internal Material ResolveMaterial(MaterialDictionary materials, Material defaultMaterial) {
				return GetMaterial(materials, MaterialName, Color, defaultMaterial, forceGray: false, null, null);
			}

			internal Material ResolveMaterial(MaterialDictionary materials, Material defaultMaterial, bool forceGray, ViewportLayout vp, Entity ent) {
				return GetMaterial(materials, MaterialName, Color, defaultMaterial, forceGray, vp, ent);
			}

			/// <summary>
			/// Transparency is that of the material GetMaterial resolves, including the gray
			/// default material when forceGray is set.
			/// </summary>
			internal bool IsMaterialTransparent(MaterialDictionary materials, Material defaultMaterial, bool forceGray, ViewportLayout vp, Entity ent) {
				return GetMaterial(materials, MaterialName, Color, defaultMaterial, forceGray, vp, ent).IsTransparent();
			}
		}
		/// <summary>
		/// Adds line weight and line type name on top of color resolution, each resolved by entity
		/// or by layer.
		/// </summary>
		public class GfxAttributesWire:GfxAttributesColor{
			
			/// <summary>GfxAttributesWire() constructor.</summary>
			public GfxAttributesWire():base(){

			}
			/// <summary>GfxAttributesWire() constructor.</summary>
			public GfxAttributesWire(GfxAttributesWire other) {
				// GfxAttributesWire() runs first; Init then copies color, fallback layer color,
				// line weight and line type name.
				Init(other);
			}

			/// <summary>GfxAttributesWire() constructor.</summary>
			public GfxAttributesWire(Color defaultColor, LayerList layers) {
				// The parameterless GfxAttributesColor constructor runs before Init, so Color
				// starts black and is then replaced by defaultColor.
				Init(defaultColor, layers);
			}

			/// <summary>GfxAttributesWire() constructor.</summary>
			[Obsolete("Use the constructor with the default color instead.")]
			public GfxAttributesWire(LayerList layers) : this(Color.Black, layers)
			{

			}

			protected internal void Init(GfxAttributesWire other) {
				// The cast selects the color overload, which copies Color and layerColor; without
				// it this call would resolve to this same method.
				Init((GfxAttributesColor) other);
				LineWeight=other.LineWeight;
				LineTypeName = other.LineTypeName;
			}

			/// <summary>Initializes the attributes with the given default color, a unit line weight and no line type.</summary>
			protected internal override void Init(Color defaultColor, LayerList layers) {
				base.Init(defaultColor, layers);
				LineWeight=1.0f;
				LineTypeName = string.Empty;
			}

			internal override void ApplyLayer(Entity ent, Layer layer, IDictionary<string, Material> materials)
			{
				base.ApplyLayer(ent, layer, materials);
				
				// Line weight and line type each follow their own method, independent of the color
				// method. For example, an entity with byLayer color and byEntity line weight takes
				// the layer color but its own weight. Any other method value leaves the field
				// unchanged.
				switch (ent.LineWeightMethod)
				{
					case colorMethodType.byEntity:
						LineWeight = ent.LineWeight;
						break;
					case colorMethodType.byLayer:
						LineWeight = layer.LineWeight;
						break;
				}

				switch (ent.LineTypeMethod)
				{
					case colorMethodType.byEntity:
						LineTypeName = ent.LineTypeName;
						break;
					case colorMethodType.byLayer:
						LineTypeName = layer.LineTypeName;
						break;
				}
			}

            public override object Clone() { return new GfxAttributesWire(this); }

            public override void Assign(GfxAttributes other) {
				base.Assign(other);
				// other must be a GfxAttributesWire or a subclass, or the cast throws
				// InvalidCastException.
				GfxAttributesWire _other=(GfxAttributesWire)other;
				LineWeight=_other.LineWeight;
				LineTypeName=_other.LineTypeName;
			}
		}

		/// <summary>
		/// Provides a container for edges
		/// </summary>
		public class SelectedEdge: SelectedSubItem {
			
			public SelectedEdge() { }

			public SelectedEdge(Stack<BlockReference> parents, ISelectableItem item, int index) : base(parents, item, index) {
			}

			/// <summary>
			/// Sets the selection state of the edge
			/// </summary>
			public override void Select(ViewportLayout viewportLayout1, bool select) {
				// The item must be a Solid3D, or the cast throws.
				Solid3D solid3D=(Solid3D)Item;
				SelectionInfoSubItems selectionInfoSubItems;
				// Selecting creates the edge selection info for this item and parent stack if it
				// is missing; deselecting only looks it up, so deselecting an edge that has no
				// info does nothing.
				if(select) {
					selectionInfoSubItems=SelectionInfoItemBase.GetOrCreateSelectionInfo<SelectionInfoSubItems>(Parents, solid3D, null, solid3D.GetEdgeSelectionItems(), -1, null);
				} else {
					selectionInfoSubItems=SelectionInfoItemBase.FindSelectionInfo<SelectionInfoSubItems>(Parents, solid3D, null, solid3D.GetEdgeSelectionItems());
				}
				if(selectionInfoSubItems != null) {
					// Index selects the edge within the item's edge selection list and must be
					// inside its range.
					selectionInfoSubItems._items[Index].SetActive(select);
				}
			}
		}

		public class SelectedFace:SelectedSubItem {
			/// <summary>
			/// Defaults to 0, which addresses the entity's outer faces; a value n of 1 or more
			/// addresses inner shell n - 1 of a Solid3D.
			/// </summary>
			private int shellIndexValue;

			public SelectedFace() { }

			public SelectedFace(Stack<BlockReference> parents, ISelectableItem item, int index) : base(parents, item, index) {
			}

			public int ShellIndex {
				get { return shellIndexValue; }
				set { shellIndexValue = value; }
			}

			public override void Init(Stack<BlockReference> parents, ISelectableItem item, int subItemIndex = -1, int shellIndex = -1, int nSubItems=-1, object[][] subItemsArray=null)
			{
				// The caller's nSubItems and subItemsArray are replaced by -1 and null for the
				// base call, and the shell index is stored after the base runs.
				base.Init(parents, item, subItemIndex, shellIndex, -1, null);
				ShellIndex=shellIndex;
			}

			public override void Select(ViewportLayout viewportLayout1, bool select) {
				// Example: ShellIndex 0 toggles entry Index of GetFaceSelectionItems on any
				// Entity, while ShellIndex 2 toggles GetSubItemsArray()[1][Index] among the
				// Solid3D's inner faces.
				if(ShellIndex == 0)
				{
					SelectionInfoSubItems selectionInfoSubItems;
					if(select) {
						selectionInfoSubItems=SelectionInfoItemBase.GetOrCreateSelectionInfo<SelectionInfoSubItems>(Parents, Item, null, ((Entity)Item).GetFaceSelectionItems(), -1, null);
					} else {
						selectionInfoSubItems=SelectionInfoItemBase.FindSelectionInfo<SelectionInfoSubItems>(Parents, Item, null, ((Entity)Item).GetFaceSelectionItems());
					}
					if(selectionInfoSubItems != null) {
						selectionInfoSubItems._items[Index].SetActive(select);
						return;
					}
				}
				else
				{
					SelectionInfoSubItemsArray selectionInfoSubItemsArray;
					// Same create-or-find rule as the outer faces: deselecting never creates
					// selection info, and the item must be a Solid3D here.
					if (select)
					{
						selectionInfoSubItemsArray = SelectionInfoItemBase.GetOrCreateSelectionInfo<SelectionInfoSubItemsArray>(Parents, Item, null, ((Solid3D)Item).GetInnerFaceSelectionItems(), -1, null);
					}
					else
					{
						selectionInfoSubItemsArray = SelectionInfoItemBase.FindSelectionInfo<SelectionInfoSubItemsArray>(Parents, Item, null, ((Solid3D)Item).GetInnerFaceSelectionItems());
					}
					if (selectionInfoSubItemsArray != null)
					{
						selectionInfoSubItemsArray.GetSubItemsArray()[ShellIndex - 1][Index].SetActive(select);
					}
				}
				
			}

			public override bool Equals(object other) {
				// Two faces are equal only when the base comparison holds and their shell indices
				// match; the cast runs only after base.Equals has returned true.
				return base.Equals(other) && ShellIndex == ((SelectedFace)other).ShellIndex;
			}
		}

		/// <summary>Container class for selected items
		/// </summary>
		public partial class SelectedItem:SelectedItemBase {

			public SelectedItem(Stack<BlockReference> parents) : base(parents) {
			}

			public SelectedItem(ISelectableItem item) : base(item) {
			}

			public SelectedItem(Stack<BlockReference> parents, ISelectableItem item) : base(parents, item) {
			}

			public SelectedItem() {
			}

			/// <summary>
			/// Gets the indices of the selected entities that have no parents
			/// </summary>
			/// <returns>The list of entity indices</returns>
			internal static List<int> GetEntityIndices(List<SelectedItem> selectedItem, IList<Entity> entList) {

				// Only top-level selections (null or empty Parents) are looked up, and any
				// negative index is skipped. Example: selections [A top-level at index 4, B inside
				// a block, C top-level for which GetEntityIndex gives -1] yield [4], in selection
				// order.
				List<int> indices=new List<int>();

				for(int i = 0; i < selectedItem.Count; i++) {
					SelectedItem selected=selectedItem[i];
					int id=-1;
					if(selected.Parents == null || selected.Parents.Count == 0) {
						id=GetEntityIndex((Entity)selected.Item, entList);
					}

					if(id >= 0) {
						indices.Add(id);
					}
				}

				return indices;
			}
		}
	}
}
