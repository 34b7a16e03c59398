/*
 * Declares the fields and early members of a Windows Forms control that lays out one or more 3D
 * viewports and holds the model's entities, blocks, materials, layers, styles and render settings.
 * The constructor creates these collections, activates the license, gives each clipping plane a
 * reference back to the control, and sets up the background worker and object manipulator before
 * finishing initialization. Multitouch events are raised through small internal methods and, when
 * subscribed, forwarded to the renderState controller. Assigning LayoutMode forces it to match the
 * current viewport count, then re-lays out the viewports once a window handle exists. The sizing
 * helpers stretch a viewport's size so it reaches the control's right and bottom edges.
 */
#define WINFORMS

using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex.Entities;
using Point = System.Drawing.Point;
using System.IO;
using System.Diagnostics;
using System.Drawing.Text;
using System.Threading;
using System.ComponentModel;
using System.Drawing.Design;
using System.Runtime.InteropServices;

namespace devDept.Velsadex
{
	/// <summary>
	/// Allows to display three dimensional data models.
	/// </summary>
	#region ViewportLayout class definition
	[Designer("devDept.Velsadex.Design.ViewportLayoutControlDesigner, devDept.Velsadex.Control.v10.Design")]
	[ToolboxBitmap(typeof(devDept.Velsadex.ViewportLayout)), Description("Provides the ability to build, display and analyze 3D models."), ToolboxItem(true)]
	#endregion
	public partial class ViewportLayout : ViewportLayoutBase
	{
		#region Fields

		/// <summary>
		/// Backing field for LayoutMode; it is written only by that setter, which first checks the
		/// value against the viewport count.
		/// </summary>
		private viewportLayoutType layoutMode;
		/// <summary>
		/// Reentrancy guard for the LayoutMode setter, set for the length of one assignment so that
		/// a nested assignment returns at once.
		/// </summary>
		private bool isLayoutModeUpdating;
		public Dictionary<shaderType, IShaderTechnique> StandardShaders;
		private bool isLayoutRefreshPending;
		private bool isShutdown;
		private bool isViewportReady;
		private MessageFilter messageFilter;
		internal bool renderingSuspended;
		private devDept.Velsadex.Mouse3D.ButtonEventHandler mouse3DButtonDownHandler;
		private devDept.Velsadex.Mouse3D.ButtonEventHandler mouse3DButtonUpHandler;
		private devDept.Velsadex.Mouse3D.MoveEventHandler mouse3DMoveHandler;
		private ViewportLayout.BoundingBoxChangedHandler boundingBoxChanged;
		internal System.Threading.Timer animationTimer;
		internal IList<ViewportLayout> linkedLayouts;
		internal DeployLX.Licensing.v5.SecureLicense license;
		internal double boundsMinX;
		internal double boundsMinY;
		internal double boundsMaxX;
		internal double boundsMaxY;
		internal EntityList EntityCache;
		internal BlockDictionary blockDictionary;
		internal MaterialDictionary MaterialMap;
		internal LayerList layerList;
		internal List<List<int>> groups;
		private LineTypeDictionary lineTypeDictionary;
		private TextStyleDictionary textStyleDictionary;
		[NonSerialized]
		internal FontDataDictionary fontDataTable;
		protected internal bool hasFocus;
		private ViewportLayout.ProgressChangedEventHandler progressChangedHandler;
		private bool designMode;
		internal TextureBase defaultTexture;
		private TextureBase[] textures;
		private string instanceId;
		internal static bool isGlobalDrawingEnabled;
		private bool isRedrawPending;
		internal TouchController renderState;
		private Bitmap backBuffer;
		private Bitmap frontBuffer;
		private Bitmap selectionBuffer;
		private Bitmap pickBuffer;
		private Bitmap overlayBuffer;
		internal IEnvironment environment;
		private TextureMosaic environmentMosaic;
		private TextureMosaic shadowMosaic;
		internal bool isBufferDirty;
		internal Bitmap snapshot;
		private bool isHandleReady;
		private bool isResizing;
		private ViewportLayout.ErrorEventHandler errorHandler;
		internal System.Threading.Timer animationTimer2;
		private bool skipDesignModeUpdate;
		private bool isViewportLocked;
		private System.Drawing.Size layoutSize;
		private bool isMouseCaptured;
		/// <summary>
		/// When true, the LayoutMode setter stores the value as given and skips the viewport-count
		/// check.
		/// </summary>
		internal bool isLayoutValidated;
		internal TextureBase nullTexture;
		private IContainer components;
		private RunWorkerCompletedEventHandler runWorkerCompletedHandler;
		private DoWorkEventHandler doWorkHandler;
		private System.ComponentModel.ProgressChangedEventHandler progressChangedHandler2;
		protected BackgroundWorker backgroundWorker;
		private WorkUnit currentWorkUnit;
		private ViewportLayout.WorkCompletedEventHandler workCompletedHandler;
		private ViewportLayout.WorkCancelledEventHandler workCancelledHandler;
		private ViewportLayout.WorkFailedEventHandler workFailedHandler;
		private bool isWorkerBusy;
		private Dictionary<cursorType, Cursor> cursorTypeMap;
		private Point lastMousePosition;
		private Point mouseDownPosition;
		private actionType actionMode;
		internal bool isActionLocked;
		private ViewportLayout.assemblySelectionType assemblySelection;
		internal Stack<BlockReference> blockReferenceStack;
		private bool isCaptureLocked;
		private actionType previousAction;
		internal actionType pendingAction;
		private actionType queuedAction;
		private ViewportLayout.ManipulationModeType manipulationMode;
		internal bool isCameraMoving;
		private ViewportLayout.SelectionChangedEventArgs lastSelectionArgs;
		private bool isSelectionDirty;
		internal bool isRegenerating;
		internal bool boxSelectionActive;
		private ViewportLayout.CameraMoveEventHandler cameraMoveHandler;
		private ViewportLayout.CameraMoveEventHandler cameraMoveEndHandler;
		private int pendingRegenCount;
		internal bool isNavigating;
		private bool isNavigationTimerRunning;
		private System.Windows.Forms.Timer navigationTimer;
		private bool isPanning;
		private ViewportList viewportCollection;
		private int pendingDrawCount;
		private ViewportLayout.DesignTimeFuncHandler designTimeGetHandler;
		private ViewportLayout.DesignTimeFuncHandler designTimeSetHandler;
		private bool isPropertyRefreshing;
		internal BoundingBox boundingBoxCache;
		private BorderSettings borderSettings;
		private Color gridColor;
		internal bool isHiddenLinesEnabled;
		internal bool isShadowEnabled;
		private Camera.perspectiveFitType perspectiveFit;
		internal bool isFpsVisible;
		internal bool isSketchMode;
		protected float fps;
		private int frameCounter;
		private bool isFrameRateLocked;
		private Camera activeCamera;
		private double zoomScale;
		private rasterizerStateType rasterizerState;
		private bool isCullingEnabled;
		private shaderType activeShaderType;
		private Camera defaultCamera;
		private Vector3D upVector;
		private int[] selectedIndices;
		internal bool isFullscreen;
		private bool isMultisampling;
		private bool isAntialiased;
		private Color gridColorAlt;
		private Color gridColorDim;
		private shaderType defaultShaderType;
		private TextureMosaic overlayMosaic;
		private ObjectManipulator manipulator;
		private bool isManipulating;
		internal System.Drawing.Printing.PrintDocument printDocument;
		private int printPageIndex;
		private int printPageTotal;
		private int printMargin;
		internal bool isPrinting;
		internal HiddenLinesViewOnPaper hiddenLinesView;
		private ViewportLayout.ViewChangedEventHandler viewChangedHandler;
		private ViewportLayout.SelectionChangedEventHandler selectionChangedHandler;
		private bool isViewChanging;
		private bool isSelectionChanging;
		private ViewportLayout.SelectedItem selectedItem;
		private bool isHovering;
		private bool isDoubleClickPending;
		private System.Threading.Timer hoverTimer;
		private ViewportLayout.NavigationTimerHandler navigationTimerHandler;
		private bool isNavigationActive;

		/// <summary>
		/// Built by the same factory that ShouldSerializeMultiTouch and ResetMultiTouch use, so an
		/// untouched control compares equal to the default and the designer writes nothing for it.
		/// </summary>
		private MultiTouchSettings multiTouchSettings = CreateDefaultMultiTouch();
		private Mouse3DSettings mouse3DSettings = CreateDefaultMouse3D();
		private ControlData controlData = new ControlData() { askForHwAcc = DefaultAskForHardwareAcceleration() };
		/// <summary>
		/// Keys compare case-insensitively under the current culture, so "Wall" and "WALL" name the
		/// same block and adding both throws a duplicate-key exception.
		/// </summary>
		private Dictionary<string, Block> sharedBlocks = new Dictionary<string, Block>(StringComparer.CurrentCultureIgnoreCase);
		private Dictionary<string, Block> referencedBlocks = new Dictionary<string, Block>(StringComparer.CurrentCultureIgnoreCase);
		internal Camera.CameraState cameraState = new Camera.CameraState();
		internal string instanceIdentifier = ResourceStrings.GetString(1484029722);
		private Stopwatch renderStopwatch = new Stopwatch();
		private int defaultMargin = 4;
		private SelectionBoxColorsSettings selectionBoxColors = new SelectionBoxColorsSettings();
		private double defaultOpacity = 0.5;
		private MagnifyingGlassSettings magnifyingGlass = new MagnifyingGlassSettings();
		private attributeReferenceVisibilityType attributeReferenceVisibility = attributeReferenceVisibilityType.Normal;
		private AutoResetEvent workCompletedSignal = new AutoResetEvent(false);
		internal int pickBoxSize = 8;
		internal Stack<actionType> actionStack = new Stack<actionType>();
		private selectionFilterType selectionFilterMode = selectionFilterType.Entity;
		internal Cursor defaultCursor = Cursors.Default;
		internal SelectionHelper selectionHelper = new SelectionHelper();
		/// <summary>
		/// Eight light slots, each filled by its own factory so that every slot can start from a
		/// different default.
		/// </summary>
		internal LightSettings[] lights = new LightSettings[] { CreateDefaultLight1(), CreateDefaultLight2(), CreateDefaultLight3(), CreateDefaultLight4(), CreateDefaultLight5(), CreateDefaultLight6(), CreateDefaultLight7(), CreateDefaultLight8() };
		internal Color defaultBackground = Color.FromArgb(50, 50, 50);
		private double nearClipDistance = GetDefaultNearClipDistance();
		private double minZoom = 0.2;
		/// <summary>
		/// Six clipping planes; the constructor gives each one a reference back to this control.
		/// </summary>
		internal ClippingPlane[] clippingPlanes = new ClippingPlane[] { new ClippingPlane(), new ClippingPlane(), new ClippingPlane(), new ClippingPlane(), new ClippingPlane(), new ClippingPlane() };
		internal ViewSettings viewSettings = new ViewSettings();
		internal BackfaceSettings backfaceSettings = new BackfaceSettings();
		internal Color selectionColor = Color.Gold;
		private Color highlightColor = GetDefaultHighlightColor();
		private float lineWidthScale = 1f;
		private Color hoverColor = Color.Magenta;
		private Color accentColor = Color.Cyan;
		private Color dimColor = Color.CornflowerBlue;
		private Color secondaryColor = Color.Green;
		internal DisplayModeSettings wireframeDisplay = CreateDefaultWireframeSettings();
		internal DisplayModeSettingsShaded shadedDisplay = CreateDefaultShadedSettings();
		internal DisplayModeSettingsFlat flatDisplay = CreateDefaultFlatSettings();
		internal DisplayModeSettingsRendered renderedDisplay = CreateDefaultRenderedSettings();
		internal orientationType viewOrientation = orientationType.AutoCAD;
		[Category("ViewportLayout")]
		private linearUnitsType units = defaultLinearUnits;
		internal waitCursorType waitCursor = waitCursorType.RegenAndBoundingBox;
		private int minPickTolerance = GetDefaultMinPickTolerance();
		private int maxPickTolerance = GetDefaultMaxPickTolerance();
		private int pickRadius = 10;
		private Color textColor = Color.Black;
		internal HiddenLinesSettings HiddenLinesOptions = CreateDefaultHiddenLinesSettings();
		private ProgressBar progressBar = new ProgressBar();
		internal bool isBoundingBoxVisible = true;
		/// <summary>
		/// Starts at -1, which lies outside any valid list index.
		/// </summary>
		internal int lastSelectedIndex = -1;
		private Stopwatch regenTimer = new Stopwatch();
		private string settingsKeyOne = ResourceStrings.GetString(1484029756);
		private string settingsKeyTwo = ResourceStrings.GetString(1484029911);
		private string settingsKeyThree = ResourceStrings.GetString(1484029943);
		/// <summary>
		/// Starts at -1, like lastSelectedIndex, which is outside any valid list index.
		/// </summary>
		internal int hoveredEntityIndex = -1;
		private ButtonSettings buttonSettings = new ButtonSettings();
		private int doubleClickDelay = 200;
		private int pressedButtonIndex = -1;
		private object syncLock = new object();
		private bool isHoverEnabled = true;
		private int longPressDelay = 300;
		private ShortcutKeysSettings shortcutKeys = new ShortcutKeysSettings();
		private EntityGraphicsData selectionGraphics = new EntityGraphicsData();
		private bool isShowingAxes = true;
		private bool isShowingGrid = true;
		private bool isShowingLegend = true;
		private EntityGraphicsData hoverGraphics = new EntityGraphicsData();
		private EntityGraphicsData dimGraphics = new EntityGraphicsData();
		private EntityGraphicsData overlayGraphicsA = new EntityGraphicsData();
		private EntityGraphicsData overlayGraphicsB = new EntityGraphicsData();
		private EntityGraphicsData overlayGraphicsC = new EntityGraphicsData();
		private EntityGraphicsData overlayGraphicsD = new EntityGraphicsData();
		private EntityGraphicsData overlayGraphicsE = new EntityGraphicsData();

		/// <summary>
		/// Incremented once by each constructor call and shared by every instance of the control.
		/// </summary>
		private static int instanceCount = 0;
		private static string staticKey = ResourceStrings.GetString(1484029722);
		private static float ambientStrength = 1f;
		private static float diffuseStrength = 1f;
		private static float specularStrength = 0.5f;
		private static float shininessFactor = 0.5f;
		private static float offsetX = 0f;
		private static float offsetY = 0f;
		private static float lightDirectionX = -0.5f;
		private static float lightDirectionY = -1f;
		private static Color defaultMaterialColor = Color.FromArgb(255, Color.Gray);
		/// <summary>
		/// Static initializers run in textual order, so defaultMaterialColor, declared just above,
		/// is already set when it is passed here for both the ambient and diffuse colors.
		/// </summary>
		private static devDept.Graphics.Material defaultMaterial = new devDept.Graphics.Material(defaultMaterialColor, defaultMaterialColor, Color.Black, 0f, 0f, (Image)null, (Image)null);
		internal static linearUnitsType defaultLinearUnits = linearUnitsType.Meters;

		#endregion

		#region Native methods

		/// <summary>
		/// Win32 GDI SelectObject: selects a GDI object into a device context and returns the
		/// handle of the object it replaced.
		/// </summary>
		[DllImport("gdi32.dll", EntryPoint = "SelectObject")]
		public static extern IntPtr SelectObject(IntPtr hdc, IntPtr bmp);

		/// <summary>
		/// Win32 GDI DeleteObject: frees a GDI object handle; a handle that is still selected into
		/// a device context should not be deleted.
		/// </summary>
		[DllImport("gdi32.dll", EntryPoint = "DeleteObject")]
		public static extern IntPtr DeleteObject(IntPtr bmp);

		#endregion

		#region Constructor

		public ViewportLayout()
		{
			InitializeLogging();

			// Logging is set up on the line above, so this trace can use the logger already.
			devDept.Diagnostic.Logger.Instance.Trace(InstanceId, "Control created.");

			devDept.Geometry.UtilityEx.mgy.Add(this);

			var self = new D3DShaders.MainClass();
			var proc = Process.GetCurrentProcess();
			var pName = proc.ProcessName.ToLower();

			// LicenseManager reports Designtime while the control is hosted in a visual designer;
			// IsDesignMode and the LayoutMode setter act on this to refresh the design-time scene.
			if (System.ComponentModel.LicenseManager.UsageMode == System.ComponentModel.LicenseUsageMode.Designtime)
				designMode = true;

            LoadCursors();

            // The chained assignment stores a single instance in both the public property and its
            // backing field, so later changes through either one reach the same object.
            ViewportBorder = borderSettings = new BorderSettings();
            Viewports = viewportCollection = new ViewportList(this);
            groups = new List<List<int>>();
            // Records the control's size at construction time.
            layoutSize = Size;
            Materials = new MaterialDictionary(renderContext);
			blockDictionary = new BlockDictionary(this);
			Entities = new EntityList();
			Layers = new LayerList(null);
			groups = new List<List<int>>();
			TextStyles = new TextStyleDictionary(this);
			LineTypes = new LineTypeDictionary();
			fontDataTable = new FontDataDictionary();
			BoundingBox = new BoundingBox();
			// The same ButtonSettings instance that the field initializer created is handed to the
			// ButtonStyle property.
			ButtonStyle = buttonSettings;

			ActivateLicense(null, null, null, false);

			// Every plane in the array gets this control as its owner; the loop bound follows the
			// array, so changing the number of planes needs no edit here.
			for (int i = 0; i < clippingPlanes.Length; i++)
			{
				clippingPlanes[i].viewportLayout = this;
			}

			InitializeBackgroundWorker();

            // Animation starts at frame 0 and moves forward one frame per step.
            AnimationFrameNumber = 0;
            AnimationStep = 1;

			// Created after the background worker is set up, near the end of construction.
			CreateObjectManipulator();

			++instanceCount;

			// Called last, once every collection, the license, the worker and the manipulator
			// exist.
			FinishInitialization();
		}

		#endregion

		#region MultiTouch

		/// <summary>
		/// The setter also sets the new settings' Parent to this control, so value must not be
		/// null: a null value throws NullReferenceException on that assignment.
		/// </summary>
		[Description("Multitouch settings.")]
		[Category("ViewportLayout - Input Devices")]
		public MultiTouchSettings MultiTouch
		{
			get { return multiTouchSettings; }
			set
			{
				multiTouchSettings = value;
				multiTouchSettings.Parent = this;
			}
		}

		/// <summary>
		/// The Windows Forms designer finds ShouldSerializeX and ResetX methods by name through
		/// reflection. This one makes it write MultiTouch only when the settings differ from a
		/// freshly built default.
		/// </summary>
		private bool ShouldSerializeMultiTouch()
		{
			return MultiTouch.DiffersFrom(CreateDefaultMultiTouch());
		}

		/// <summary>
		/// Goes through the property setter so the new default settings get this control as their
		/// Parent.
		/// </summary>
		private void ResetMultiTouch()
		{
			MultiTouch = CreateDefaultMultiTouch();
		}

		private static MultiTouchSettings CreateDefaultMultiTouch()
		{
			return new MultiTouchSettings(true);
		}

		[Description("Occurs when a multitouch surface is pressed.")]
		[Category("ViewportLayout")]
		public event devDept.Velsadex.MultiTouch.MultiTouchEventHandler MultiTouchDown;

		[Category("ViewportLayout")]
		[Description("Occurs when a multitouch surface is released.")]
		public event devDept.Velsadex.MultiTouch.MultiTouchEventHandler MultiTouchUp;

		[Category("ViewportLayout")]
		[Description("Occurs when a multitouch movement is performed.")]
		public event devDept.Velsadex.MultiTouch.MultiTouchEventHandler MultiTouchMove;

		[Category("ViewportLayout")]
		[Description("Occurs when a multitouch surface is double-clicked.")]
		public event MouseEventHandler MultiTouchDoubleClick;

		[Category("ViewportLayout")]
		[Description("Occurs when a multitouch surface is clicked.")]
		public event MouseEventHandler MultiTouchClick;

		/// <summary>
		/// Each Raise method checks for subscribers first, because invoking a null event delegate
		/// throws NullReferenceException.
		/// </summary>
		internal void RaiseMultiTouchDown(devDept.Velsadex.Multitouch.TouchEventArgs e)
		{
			if (MultiTouchDown != null)
				MultiTouchDown(this, e);
		}

		internal void RaiseMultiTouchUp(devDept.Velsadex.Multitouch.TouchEventArgs e)
		{
			if (MultiTouchUp != null)
				MultiTouchUp(this, e);
		}

		internal void RaiseMultiTouchMove(devDept.Velsadex.Multitouch.TouchEventArgs e)
		{
			if (MultiTouchMove != null)
				MultiTouchMove(this, e);
		}

		internal void RaiseMultiTouchDoubleClick(MouseEventArgs e)
		{
			if (MultiTouchDoubleClick != null)
				MultiTouchDoubleClick(this, e);
		}

		internal void RaiseMultiTouchClick(MouseEventArgs e)
		{
			if (MultiTouchClick != null)
				MultiTouchClick(this, e);
		}

		/// <summary>
		/// Removes the five handlers before adding them back, and removing a handler that is not
		/// attached does nothing. Calling this twice therefore never attaches a handler twice. The
		/// handlers stay attached only while MultiTouch.Enabled is true, so calling this again
		/// after that flag changes makes the subscriptions match it.
		/// </summary>
		internal void SubscribeMultiTouchEvents()
		{
			MultiTouchMove -= OnMultiTouchMove;
			MultiTouchDown -= OnMultiTouchDown;
			MultiTouchUp -= OnMultiTouchUp;
			MultiTouchClick -= OnMultiTouchClick;
			MultiTouchDoubleClick -= OnMultiTouchDoubleClick;

			if (MultiTouch.Enabled)
			{
				MultiTouchMove += OnMultiTouchMove;
				MultiTouchDown += OnMultiTouchDown;
				MultiTouchUp += OnMultiTouchUp;
				MultiTouchClick += OnMultiTouchClick;
				MultiTouchDoubleClick += OnMultiTouchDoubleClick;
			}
		}

		/// <summary>
		/// Detaches the forwarding handlers only when renderState exists; when it is null the
		/// handlers are left as they are.
		/// </summary>
		internal void UnsubscribeMultiTouchEvents()
		{
			if (renderState != null)
			{
				MultiTouchMove -= OnMultiTouchMove;
				MultiTouchDown -= OnMultiTouchDown;
				MultiTouchUp -= OnMultiTouchUp;
				MultiTouchClick -= OnMultiTouchClick;
				MultiTouchDoubleClick -= OnMultiTouchDoubleClick;
			}
		}

		/// <summary>
		/// A single touch event can fire more than one event, always in the order down, move, up,
		/// when several of its flags are set. Click and double-click are never raised from here.
		/// </summary>
		internal void RouteTouchEvent(devDept.Velsadex.Multitouch.TouchEventArgs e)
		{
			if (MultiTouchDown != null && e.IsTouchDown)
				MultiTouchDown(this, e);

			if (MultiTouchMove != null && e.IsTouchMove)
				MultiTouchMove(this, e);

			if (MultiTouchUp != null && e.IsTouchUp)
				MultiTouchUp(this, e);
		}

		/// <summary>
		/// These handlers pass the touch on to renderState, which must be non-null whenever the
		/// events can fire.
		/// </summary>
		protected internal virtual void OnMultiTouchMove(object sender, devDept.Velsadex.Multitouch.TouchEventArgs e)
		{
			renderState.OnTouchMove(sender, e);
		}

		protected internal virtual void OnMultiTouchDown(object sender, devDept.Velsadex.Multitouch.TouchEventArgs e)
		{
			renderState.OnTouchDown(sender, e);
		}

		protected internal virtual void OnMultiTouchUp(object sender, devDept.Velsadex.Multitouch.TouchEventArgs e)
		{
			renderState.OnTouchUp(sender, e);
		}

		/// <summary>
		/// A multitouch click is handed on as a mouse-up to renderState.
		/// </summary>
		protected internal virtual void OnMultiTouchClick(object sender, MouseEventArgs e)
		{
			renderState.OnMouseUp(sender, e);
		}

		/// <summary>
		/// A multitouch double-click is handed on to renderState's click-select handling.
		/// </summary>
		protected internal virtual void OnMultiTouchDoubleClick(object sender, MouseEventArgs e)
		{
			renderState.OnMouseClickSelect(sender, e);
		}

		#endregion

		#region LayoutMode

		[Category("ViewportLayout - Viewports")]
		[Description("Viewports configuration.")]
		public virtual viewportLayoutType LayoutMode
		{
			get { return layoutMode; }
			// Order of work: check the guard, force a valid mode, note whether the mode changed,
			// clamp the active viewport, re-lay out the viewports when a handle exists, then
			// refresh the design-time scene.
			set
			{
				if (isLayoutModeUpdating)
					return;

				isLayoutModeUpdating = true;

				// A value that does not fit the viewport count is replaced. For example, assigning
				// FourViewports while three viewports exist makes IsLayoutCompatible return false,
				// and GetDefaultLayoutMode stores ThreeViewportsWithOneOnLeft instead.
				if (!isLayoutValidated && !IsLayoutCompatible(value))
					value = GetDefaultLayoutMode();

				// Compared after the value has been forced to fit, so reassigning an incompatible
				// value that gets replaced by the current mode counts as no change.
				bool changed = layoutMode != value;

				layoutMode = value;

				// Brings an out-of-range active viewport index back to the first viewport.
				if (ActiveViewport >= Viewports.Count)
					ActiveViewport = 0;

				// Sizes and locations are computed only once a window handle exists. Before that,
				// only the mode is stored.
				if (IsHandleCreated)
				{
					UpdateViewportsSizeAndLocation();

					// The user-interface elements are rebuilt only when the mode really changed,
					// but the viewports are re-sized on every assignment.
					if (changed)
						CompileUserInterfaceElements();

					progressBar.MarkBoundsDirty();
				}

				if (IsDesignMode() && !skipDesignModeUpdate)
				{
					UpdateDesignModeScene();
					Invalidate();
				}

				isLayoutModeUpdating = false;
			}
		}

		internal void ValidateLayoutMode()
		{
			if (!IsLayoutModeValid())
				ResetLayoutMode();
		}

		internal bool IsLayoutModeValid()
		{
			return IsLayoutCompatible(LayoutMode);
		}

		/// <summary>
		/// Each listed mode needs an exact viewport count. Modes without a case, such as Stacked,
		/// accept any count, so Stacked with 0 or 7 viewports returns true.
		/// </summary>
		internal bool IsLayoutCompatible(viewportLayoutType mode)
		{
			int count = Viewports.Count;

			switch (mode)
			{
				case viewportLayoutType.None:
					if (count != 0)
						return false;
					break;
				case viewportLayoutType.SingleViewport:
					if (count != 1)
						return false;
					break;
				case viewportLayoutType.TwoViewportsVertical:
				case viewportLayoutType.TwoViewportsHorizontal:
					if (count != 2)
						return false;
					break;
				case viewportLayoutType.ThreeViewportsWithOneOnLeft:
				case viewportLayoutType.ThreeViewportsWithOneOnTop:
				case viewportLayoutType.ThreeViewportsWithOneOnRight:
				case viewportLayoutType.ThreeViewportsWithOneOnBottom:
					if (count != 3)
						return false;
					break;
				case viewportLayoutType.FourViewports:
					if (count != 4)
						return false;
					break;
			}

			return true;
		}

		/// <summary>
		/// Maps 1 to 4 viewports to a fitting fixed mode, and any other count, including 0, to
		/// Stacked. Every result therefore passes IsLayoutCompatible for the current count, which
		/// is why the setter can rely on it as a fallback.
		/// </summary>
		public viewportLayoutType GetDefaultLayoutMode()
		{
			switch (Viewports.Count)
			{
				case 1:
					return viewportLayoutType.SingleViewport;
				case 2:
					return viewportLayoutType.TwoViewportsVertical;
				case 3:
					return viewportLayoutType.ThreeViewportsWithOneOnLeft;
				case 4:
					return viewportLayoutType.FourViewports;
				default:
					return viewportLayoutType.Stacked;
			}
		}

		/// <summary>
		/// The designer writes LayoutMode only when it differs from the mode that the viewport
		/// count implies, so loading a form rebuilds the default from the count.
		/// </summary>
		private bool ShouldSerializeLayoutMode()
		{
			return LayoutMode != GetDefaultLayoutMode();
		}

		/// <summary>
		/// Goes through the property setter, so the guard, the viewport clamping and the re-layout
		/// all run.
		/// </summary>
		internal void ResetLayoutMode()
		{
			LayoutMode = GetDefaultLayoutMode();
		}

		#endregion

		#region Viewport sizing

		/// <summary>
		/// Widens or narrows the width so the viewport ends exactly at the control's right edge.
		/// For example, in an 800-pixel control, a viewport at X 400 with width 399 gives a gap of
		/// 1 and a new width of 400; a width of 402 gives a gap of -2 and also a new width of 400.
		/// </summary>
		private System.Drawing.Size ComputeRightAlignedSize(Viewport viewport, System.Drawing.Size size)
		{
			int gap = Size.Width - viewport.Location.X - size.Width;

			if (gap != 0)
				return new System.Drawing.Size(size.Width + gap, size.Height);

			return size;
		}

		/// <summary>
		/// Same as the width helper but in the vertical direction: the height is changed by the gap
		/// so the viewport ends at the control's bottom edge.
		/// </summary>
		private System.Drawing.Size ComputeBottomAlignedSize(Viewport viewport, System.Drawing.Size size)
		{
			int gap = Size.Height - viewport.Location.Y - size.Height;

			if (gap != 0)
				return new System.Drawing.Size(size.Width, size.Height + gap);

			return size;
		}

		/// <summary>
		/// Applies the width fix and then the height fix. The two are independent, so the order
		/// does not change the result.
		/// </summary>
		private System.Drawing.Size ComputeAlignedSize(Viewport viewport, System.Drawing.Size size)
		{
			System.Drawing.Size widthAligned = ComputeRightAlignedSize(viewport, size);

			return ComputeBottomAlignedSize(viewport, widthAligned);
		}

		#endregion
	}
	
}
