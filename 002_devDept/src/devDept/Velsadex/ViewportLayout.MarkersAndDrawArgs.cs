/*
 * Builds marker geometry and the helper types that a viewport layout uses while drawing entities.
 * The mesh methods build cones or a sphere and move some vertex sets along Z. They then either
 * merge the parts into one set of arrays for a single DrawTriangles call or draw each part
 * separately, optionally rotated. A family of GfxAttributes subclasses differ mainly in how
 * ApplyLayer resolves colour, wire colour, line type and material from the entity or its layer,
 * and each Clone goes through a copy constructor so the copy keeps its runtime type.
 * DrawEntitiesParams subclasses choose which draw-parameter object the base receives,
 * DrawParamsSnapshot saves and restores the mutable state of draw parameters, and LabelEntity
 * resolves a selected entity's attributes through its block-reference parents.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using devDept.Graphics;

namespace devDept.Velsadex
{
	public partial class ViewportLayout: ViewportLayoutBase {
		/// <summary>
		/// Merges two cone meshes into one vertex array, one normal array and one triangle array,
		/// so they reach the render context in a single DrawTriangles call. All three arrays use
		/// the same layout: the first cone's data first, then the second cone's data.
		/// </summary>
		private void DrawStackedMeshes(RenderContextBase rc) {
			UtilityEx.ComputeCone(0.01, 2, 5, 16, 1, out Point3D[] bottomCircle, out IndexTriangle[] bottomCircleFaces, out Vector3D[] bottomCircleNormals);
			UtilityEx.ComputeCone(0.75, 0.75, 10, 16, 1, out Point3D[] coneBase, out IndexTriangle[] coneIndices, out Vector3D[] coneNormals);

			// This equals the third argument of the first ComputeCone call, 5.
			const double coneDisplacementZ = 5;
			// Point3D is mutated through the foreach variable, which compiles only because it is a
			// reference type. So this moves the points stored in coneBase itself, 5 units along
			// +Z.
			foreach (Point3D p in coneBase) {
				p.Z += coneDisplacementZ;
			}

			// The offset passed is bottomCircle.Length, the index where coneBase's vertices begin
			// in the merged vertices array after the copies below. It must match the vertex copy
			// order.
			OffsetTriangleIndices(coneIndices, bottomCircle.Length);

			// Merged sizes are plain sums of the part sizes; no vertices are shared or removed.
			var vertices = new Point3D[bottomCircle.Length + coneBase.Length];
			var indices = new IndexTriangle[bottomCircleFaces.Length + coneIndices.Length];
			var normals = new Vector3D[bottomCircleNormals.Length + coneNormals.Length];

			Array.Copy(bottomCircle, vertices, bottomCircle.Length);
			Array.Copy(coneBase, 0, vertices, bottomCircle.Length, coneBase.Length);

			Array.Copy(bottomCircleFaces, indices, bottomCircleFaces.Length);
			Array.Copy(coneIndices, 0, indices, bottomCircleFaces.Length, coneIndices.Length);

			Array.Copy(bottomCircleNormals, normals, bottomCircleNormals.Length);
			Array.Copy(coneNormals, 0, normals, bottomCircleNormals.Length, coneNormals.Length);

			// The last argument is null here, as in every DrawTriangles call in this file.
			rc.DrawTriangles(vertices, normals, indices, null);
		}

		/// <summary>
		/// Like DrawStackedMeshes, but with a narrower first cone and a third part (a cone built
		/// with equal first arguments 2 and 2) placed above the second. All three parts go into one
		/// DrawTriangles call.
		/// </summary>
		private void DrawLayeredMeshes(RenderContextBase rc) {
			UtilityEx.ComputeCone(0.01, 0.75, 5, 16, 1, out Point3D[] bottomCircle, out IndexTriangle[] bottomCircleFaces, out Vector3D[] bottomCircleNormals);
			UtilityEx.ComputeCone(0.75, 0.75, 10, 16, 1, out Point3D[] coneBase, out IndexTriangle[] coneIndices, out Vector3D[] coneNormals);

			const double coneDisplacementZ = 5;
			foreach (Point3D p in coneBase) {
				p.Z += coneDisplacementZ;
			}

			OffsetTriangleIndices(coneIndices, bottomCircle.Length);

			// Worked value: 5 + 10 = 15, the second cone's Z shift plus that cone's third
			// argument. The third part is moved up by 15.
			const double bottomCircleZ = coneDisplacementZ + 10;
			UtilityEx.ComputeCone(2, 2, 1, 16, 1, out Point3D[] bottomCircleY, out IndexTriangle[] bottomCircleYFaces, out Vector3D[] bottomCircleYNormals);

			foreach (Point3D p in bottomCircleY) {
				p.Z += bottomCircleZ;
			}

			// The offset for the third part is the combined vertex count of the first two parts,
			// matching where bottomCircleY is copied into vertices below. If the copy order
			// changed, both this offset and the earlier one would have to change with it.
			OffsetTriangleIndices(bottomCircleYFaces, bottomCircle.Length + coneBase.Length);

			var vertices = new Point3D[bottomCircle.Length + coneBase.Length + bottomCircleY.Length];
			var indices = new IndexTriangle[bottomCircleFaces.Length + coneIndices.Length + bottomCircleYFaces.Length];
			var normals = new Vector3D[bottomCircleNormals.Length + coneNormals.Length + bottomCircleYNormals.Length];

			Array.Copy(bottomCircle, vertices, bottomCircle.Length);
			Array.Copy(coneBase, 0, vertices, bottomCircle.Length, coneBase.Length);
			Array.Copy(bottomCircleY, 0, vertices, bottomCircle.Length + coneBase.Length, bottomCircleY.Length);

			Array.Copy(bottomCircleFaces, indices, bottomCircleFaces.Length);
			Array.Copy(coneIndices, 0, indices, bottomCircleFaces.Length, coneIndices.Length);
			Array.Copy(bottomCircleYFaces, 0, indices, bottomCircleFaces.Length + coneIndices.Length, bottomCircleYFaces.Length);

			Array.Copy(bottomCircleNormals, normals, bottomCircleNormals.Length);
			Array.Copy(coneNormals, 0, normals, bottomCircleNormals.Length, coneNormals.Length);
			Array.Copy(bottomCircleYNormals, 0, normals, bottomCircleNormals.Length + coneNormals.Length, bottomCircleYNormals.Length);

			rc.DrawTriangles(vertices, normals, indices, null);
		}

		/// <summary>
		/// Draws a sphere, then two cone pairs from DrawTransformedPair: one untransformed and one
		/// rotated about the X axis.
		/// </summary>
		private void DrawSpinningMarker(RenderContextBase rc) {
			UtilityEx.ComputeSphere(1.75, 16, 16, true, out Point3D[] sphere, out IndexTriangle[] sphereIndices, out Vector3D[] sphereNormals, out System.Drawing.PointF[] sphereTextureCoords);

			rc.DrawTriangles(sphere, sphereNormals, sphereIndices, null);

			DrawTransformedPair(rc, null);
			// The rotation angle argument is minus half of boundsMaxY, a field of the layout; for
			// example, boundsMaxY = 3 gives -1.5. Only the pair's vertices are rotated, not the
			// sphere.
			DrawTransformedPair(rc, new Rotation(-boundsMaxY / 2, Vector3D.AxisX));
		}

		/// <summary>
		/// Adds a third pair, rotated about the Y axis by the same angle argument, to everything
		/// DrawSpinningMarker draws.
		/// </summary>
		private void DrawSpinningMarkerAlongY(RenderContextBase rc) {
			DrawSpinningMarker(rc);
			DrawTransformedPair(rc, new Rotation(-boundsMaxY / 2, Vector3D.AxisY));
		}

		/// <summary>
		/// Draws two meshes, a cone and a second cone shifted 8 along Z, each in its own
		/// DrawTriangles call. A null rotation leaves the points where ComputeCone put them;
		/// otherwise each point is replaced by the rotation applied to it. Normals are passed
		/// exactly as ComputeCone returned them.
		/// </summary>
		private void DrawTransformedPair(RenderContextBase rc, Transformation rotation) {
			UtilityEx.ComputeCone(1, 1, 8, 16, 1, out Point3D[] bottomCircle, out IndexTriangle[] bottomCircleFaces, out Vector3D[] bottomCircleNormals);
			if (rotation != null) {
				for (int i = 0; i < bottomCircle.Length; i++) {
					// The product yields a point, which is stored back into the same array slot.
					bottomCircle[i] = rotation * bottomCircle[i];
				}
			}

			rc.DrawTriangles(bottomCircle, bottomCircleNormals, bottomCircleFaces, null);

			// The out arguments reuse the same locals; the first mesh's arrays are no longer
			// needed after the draw above.
			UtilityEx.ComputeCone(1, 0.01, 2, 16, 1, out bottomCircle, out bottomCircleFaces, out bottomCircleNormals);

			// The shift of 8 equals the first cone's third argument. It is applied before the
			// rotation, so both meshes turn about the same origin and keep their relative
			// placement. Rotating first and then adding 8 to Z would move the second mesh along
			// the unrotated Z axis.
			foreach (Point3D p in bottomCircle) {
				p.Z += 8;
			}

			if (rotation != null) {
				for (int i = 0; i < bottomCircle.Length; i++) {
					bottomCircle[i] = rotation * bottomCircle[i];
				}
			}

			rc.DrawTriangles(bottomCircle, bottomCircleNormals, bottomCircleFaces, null);
		}

		/// <summary>
		/// Thin wrapper that only calls Invalidate.
		/// </summary>
		private void InvalidateView() {
			Invalidate();
		}

		/// <summary>
		/// Only hands the base a new DrawDirectionParams as its draw-parameter object; every other
		/// argument passes through unchanged.
		/// </summary>
		internal sealed class DirectionEntitiesParams: DrawEntitiesParams {
			#region Constructor

			public DirectionEntitiesParams(ViewportLayout viewportLayout, Viewport vp, float depth, float measureFactor, IList<Entity> ents, GfxAttributes gfxAttrib, bool sel, bool parentSel, ShaderParameters sp, bool transpPhase, Transformation trans, selectionStatusType selStatus, bool simplify): base(viewportLayout, vp, depth, measureFactor, ents, new DrawDirectionParams(), gfxAttrib, sel, parentSel, sp, transpPhase, trans, selStatus, simplify) { }

			#endregion
		}

		/// <summary>
		/// Adds a material name to the hidden-lines attributes. ApplyLayer fills it from the entity
		/// or layer, Clone and Assign carry it over, and ResolveGrayMaterial uses it for the lookup
		/// unless gray is requested.
		/// </summary>
		internal class MaterialNamedGfxAttributes: HiddenLinesAttributes {
			private string materialName;

			public MaterialNamedGfxAttributes() { }
			/// <summary>
			/// Copy constructor used by Clone, so the copy keeps both its material name and its
			/// runtime type.
			/// </summary>
			protected MaterialNamedGfxAttributes(MaterialNamedGfxAttributes other): base(other) { materialName = other.materialName; }
			public MaterialNamedGfxAttributes(Color color, Color wireColor, string matName, LayerList layers): base(color, wireColor, layers) {
				materialName = matName;
			}

			internal override void ApplyLayer(Entity entity, Layer layer, IDictionary<string, Material> matlib) {
				base.ApplyLayer(entity, layer, matlib);
				// materialName is passed by ref, so SetMaterialName can update the field in place
				// after the base has applied the layer.
				GfxAttributesRendered.SetMaterialName(entity, layer, ref materialName);
			}

			public override object Clone() {
				return new MaterialNamedGfxAttributes(this);
			}

			public override void Assign(GfxAttributes other) {
				base.Assign(other);
				// The cast requires other to be a MaterialNamedGfxAttributes or a subclass. Any
				// other GfxAttributes throws InvalidCastException after base.Assign has already
				// run.
				materialName = ((MaterialNamedGfxAttributes)other).materialName;
			}

			/// <summary>
			/// In gray mode the name is passed as null, so the stored material name plays no part
			/// in the lookup.
			/// </summary>
			internal override Material ResolveGrayMaterial(MaterialDictionary materials, Material fallback, bool gray, ViewportLayout viewportLayout, Entity entity) {
				if (gray) {
					return GetMaterial(materials, null, Color, fallback, gray, viewportLayout, entity);
				}
				return GetMaterial(materials, materialName, Color, fallback, gray, viewportLayout, entity);
			}

			internal override int GetAlpha(MaterialDictionary materials, Material fallback, bool gray, ViewportLayout viewportLayout, Entity entity) {
				// Alpha comes from the resolved material's diffuse colour, not from GetColor as in
				// HiddenLinesAttributes.GetAlpha.
				return ResolveGrayMaterial(materials, fallback, gray, viewportLayout, entity).Diffuse.A;
			}
		}

		/// <summary>
		/// Captures the mutable fields of a draw-parameter object so a caller can change them for
		/// nested drawing and then put them back. Construct it before changing p, then call
		/// RestoreState or RestoreSelection afterwards.
		/// </summary>
		internal sealed class DrawParamsSnapshot<T0> where T0: Entity {
			public Transformation Transform;
			public IList<T0> Entities2;
			public GfxAttributes Attributes;
			public bool ParentSelected;
			public bool Simplify2;
			public float ScreenToWorld2;
			public bool SelectionFlag;

			/// <summary>
			/// Runs the base-parameter constructor first through the cast, then also records
			/// SelectionResolved, which only the selection variant has.
			/// </summary>
			public DrawParamsSnapshot(DrawForSelectionParams<T0> p): this((DrawBaseParams<T0>)p) {
				SelectionFlag = p.SelectionResolved;
			}

			public DrawParamsSnapshot(DrawBaseParams<T0> p) {
				Transform = p.GfxParams.Transformation;
				Entities2 = p.entList;
				// Attributes are cloned so later changes to p's attributes do not reach the
				// snapshot. The transformation and the entity list are kept by reference.
				Attributes = (GfxAttributes)p.GfxParams.Attributes.Clone();
				ParentSelected = p.GfxParams.ParentSelected;
				Simplify2 = p.simplify;
				ScreenToWorld2 = p.GfxParams.ScreenToWorld;
			}

			/// <summary>
			/// Puts the selection flag back before the shared state. Use it only with a snapshot
			/// made by the selection constructor; otherwise SelectionFlag is false by default.
			/// </summary>
			public void RestoreSelection(DrawForSelectionParams<T0> p) {
				p.SelectionResolved = SelectionFlag;
				RestoreState(p);
			}

			public void RestoreState(DrawBaseParams<T0> p) {
				p.GfxParams.Transformation = Transform;
				p.GfxParams.ParentSelected = ParentSelected;
				p.entList = Entities2;
				// Restores the snapshot's own cloned instance rather than a fresh clone, so
				// restoring the same snapshot twice hands out the same object both times.
				p.GfxParams.Attributes = Attributes;
				p.simplify = Simplify2;
				p.GfxParams.ScreenToWorld = ScreenToWorld2;
			}
		}

		/// <summary>
		/// The base receives a new plain DrawParams; everything else passes through.
		/// </summary>
		internal sealed class FlatIsocurveArgs: DrawEntitiesParams {
			#region Constructor

			public FlatIsocurveArgs(ViewportLayout viewportLayout, Viewport vp, float depth, float measureFactor, IList<Entity> ents, GfxAttributes gfxAttrib, bool sel, bool parentSel, ShaderParameters sp, bool transpPhase, Transformation trans, selectionStatusType selStatus, bool simplify): base(viewportLayout, vp, depth, measureFactor, ents, new DrawParams(), gfxAttrib, sel, parentSel, sp, transpPhase, trans, selStatus, simplify) { }

			#endregion
		}

		/// <summary>
		/// After the material-named base resolves the layer, the wire colour is set to whatever
		/// Color holds at that point, so lines match the fill colour.
		/// </summary>
		internal sealed class ColorSyncWireAttributes: MaterialNamedGfxAttributes {
			#region Constructor

			public ColorSyncWireAttributes() { }
			protected ColorSyncWireAttributes(ColorSyncWireAttributes other): base(other) { }
			public ColorSyncWireAttributes(Color color, Color wireColor, string matName, LayerList layers): base(color, wireColor, matName, layers) { }

			internal override void ApplyLayer(Entity entity, Layer layer, IDictionary<string, Material> matlib) {
				base.ApplyLayer(entity, layer, matlib);
				BaseWireColor = Color;
			}

			public override object Clone() {
				return new ColorSyncWireAttributes(this);
			}

			#endregion
		}

		/// <summary>
		/// Hands the base a new DrawParams and narrows the attributes parameter to
		/// GfxAttributesWire. FlatDrawArgs and ShadedDrawArgs build on this class.
		/// </summary>
		internal class WireEntitiesParams: DrawEntitiesParams {
			#region Constructor

			public WireEntitiesParams(ViewportLayout viewportLayout, Viewport vp, float depth, float measureFactor, IList<Entity> ents, GfxAttributesWire gfxAttrib, bool sel, bool parentSel, ShaderParameters sp, bool transpPhase, Transformation trans, selectionStatusType selStatus, bool simplify): base(viewportLayout, vp, depth, measureFactor, ents, new DrawParams(), gfxAttrib, sel, parentSel, sp, transpPhase, trans, selStatus, simplify) { }

			#endregion
		}

		/// <summary>
		/// Depth is fixed at 0 and the transparent phase at false for silhouettes, unlike the other
		/// argument classes, which take both as parameters.
		/// </summary>
		internal sealed class SilhouetteArgs: DrawEntitiesParams {
			public SilhouetteArgs(ViewportLayout viewportLayout, Viewport vp, float measureFactor, IList<Entity> ents, GfxAttributes gfxAttrib, bool sel, bool parentSel, ShaderParameters sp, Transformation trans, double[] modelViewProj, int[] viewFrame, selectionStatusType selStatus, bool simplify, float silhoThickness, float edgeThickness): base(viewportLayout, vp, 0f, measureFactor, ents, new DrawSilhouettesParams(), gfxAttrib, sel, parentSel, sp, false, trans, selStatus, simplify) {
				// The cast relies on GfxParams being the DrawSilhouettesParams handed to the base
				// constructor. The silhouette settings are copied onto it here, including all
				// blocks of the layout and the camera's projection mode.
				var silhouetteParams = (DrawSilhouettesParams)GfxParams;
				silhouetteParams.ModelViewProj = modelViewProj;
				silhouetteParams.ViewFrame = viewFrame;
				silhouetteParams.Blocks = viewportLayout.GetAllBlocks();
				silhouetteParams.ProjectionMode = vp.Camera.ProjectionMode;
				silhouetteParams.SilhoThickness = silhoThickness;
				silhouetteParams.EdgeThickness = edgeThickness;
			}
		}

		/// <summary>
		/// ApplyLayer here resolves only the line type name: byEntity takes it from the entity,
		/// byLayer from the layer, and any other method leaves LineTypeName unchanged. It does not
		/// call the base ApplyLayer, so colours are not resolved by it.
		/// </summary>
		internal class LineTypeWireAttributes: HiddenLinesAttributes {
			#region Constructor

			public LineTypeWireAttributes() { }
			protected LineTypeWireAttributes(LineTypeWireAttributes other): base(other) { }
			public LineTypeWireAttributes(Color color, Color wireColor, LayerList layers): base(color, wireColor, layers) { }

			internal override void ApplyLayer(Entity entity, Layer layer, IDictionary<string, Material> matlib) {
				switch(entity.LineTypeMethod) {
					case colorMethodType.byEntity:
						LineTypeName = entity.LineTypeName;
						break;
					case colorMethodType.byLayer:
						LineTypeName = layer.LineTypeName;
						break;
				}
			}

			public override object Clone() {
				return new LineTypeWireAttributes(this);
			}

			/// <summary>
			/// Empty override: colours assigned through AssignColor are ignored by this class.
			/// </summary>
			public override void AssignColor(Color color) { }
			#endregion
		}

		/// <summary>
		/// Tracks hover and a toggle across calls; both methods compare the new value with the one
		/// stored on the previous call.
		/// </summary>
		internal sealed class HoverState {
			internal bool LastToggle;
			internal bool IsHovering;

			/// <summary>
			/// The cursor changes only on transitions. Entering hover while not moving sets the
			/// default cursor, and leaving hover while an action mode is active restores that
			/// action's cursor. Two calls in a row with true change the cursor only the first time.
			/// </summary>
			internal void UpdateCursorForHover(ViewportLayout viewportLayout, bool hovering) {
				if (!viewportLayout.Moving && hovering && !IsHovering) {
					viewportLayout.ApplyCursorType(cursorType.Default);
				} else if (!hovering && viewportLayout.ActionMode != actionType.None && IsHovering) {
					viewportLayout.ApplyCursorType(viewportLayout.GetCursorForAction());
				}
				IsHovering = hovering;
			}

			internal void ToggleChanged(ViewportLayout viewportLayout, bool value, out bool changed) {
				// XOR reports a change against the previous call: LastToggle false with value true
				// gives true, and a second call with true gives false.
				changed = value ^ LastToggle;
				LastToggle = value;
			}
		}

		/// <summary>
		/// Wraps a selectionStatusType flag set. Because this is a struct, each method changes only
		/// the copy it is called on, so calls through a copy, such as a value returned from a
		/// property, leave the original unchanged.
		/// </summary>
		internal struct SelectionState {
			internal selectionStatusType Status;

			public void SetFlag(selectionStatusType flag) {
				FlagsHelper.Set(ref Status, flag);
			}

			public void ToggleFlag(selectionStatusType flag) {
				FlagsHelper.Invert(ref Status, flag);
			}

			public bool IsFlagSet(selectionStatusType flag) {
				return FlagsHelper.IsSet(Status, flag);
			}

			public void ClearFlag(selectionStatusType flag) {
				FlagsHelper.Unset(ref Status, flag);
			}

			/// <summary>
			/// Same as IsAnySet: true when any flag is set, not only Permanent.
			/// </summary>
			public bool IsActive() {
				return IsAnySet();
			}

			public void SetActive(bool value) {
				SetPermanent(value);
			}

			public bool IsAnySet() {
				return Status != selectionStatusType.None;
			}

			/// <summary>
			/// true adds Permanent to any flags already set; false clears every flag, not just
			/// Permanent.
			/// </summary>
			internal void SetPermanent(bool value) {
				if (value) {
					FlagsHelper.Set(ref Status, selectionStatusType.Permanent);
					return;
				}
				Status = selectionStatusType.None;
			}

			/// <summary>
			/// false gives Permanent and true gives Temporary.
			/// </summary>
			internal static selectionStatusType SelectionModeFor(bool temporary) {
				if (!temporary) {
					return selectionStatusType.Permanent;
				}
				return selectionStatusType.Temporary;
			}
		}

		/// <summary>
		/// Plain data holder: IsValid starts false and EntityCount at 0 until a caller fills the
		/// fields.
		/// </summary>
		internal sealed class SelectionBounds<T0> where T0: Entity {
			public int EntityCount;
			public BoundingBox Bounds;
			public IList<T0> Entities3;
			public Point3D MinPoint;
			public Point3D MaxPoint;
			public LayerList Layers2;
			public bool IsValid;
		}

		/// <summary>
		/// Arguments for hidden-lines drawing. The base receives a new RenderParams, and the
		/// handlers and buffers below are set by callers after construction.
		/// </summary>
		internal sealed class HiddenLinesArgs: DrawEntitiesParams {

			public bool map;
			public bool UsesEntityMaterial;
			/// <summary>Called after an entity's lines are drawn; false skips the rest of its drawing.</summary>
			public EntityRenderHandler afterDrawLines;

			#region Constructor

			public HiddenLinesArgs(ViewportLayout viewportLayout, Viewport vp, float depth, float measureFactor, IList<Entity> ents, HiddenLinesAttributes gfxAttrib, bool sel, bool parentSel, ShaderParameters sp, bool transpPhase, Transformation trans, selectionStatusType selStatus, bool simplify)
				: base(viewportLayout, vp, depth, measureFactor, ents, new RenderParams(), gfxAttrib, sel, parentSel, sp, transpPhase, trans, selStatus, simplify) { }
			#endregion

			public bool DrawFlag;
			public ShadedColorHandler OpaqueBuffer;
			public ShadedColorHandler TransparentBuffer;
			public ShadedColorHandler SelectionBuffer;
			public DrawTransparentEntityRenderedDelegate TransparentRenderHandler;
			public EntityRenderHandler RenderHandler;
			public ShaderParameters ShaderParams2;

			/// <summary>
			/// Returns a bool, reports through handled whether it dealt with the entity, and may
			/// replace the entity through the ref parameter.
			/// </summary>
			internal delegate bool EntityRenderHandler(HiddenLinesArgs args, out bool handled, ref Entity entity, bool transparent);
		}

		/// <summary>
		/// Colour attributes that also carry a resolved material, a wire colour, an environment
		/// amount and an environment source. ApplyLayer fills them from the entity or layer, and
		/// Clone goes through the copy constructor.
		/// </summary>
		internal sealed class MaterialEnvironmentAttributes: GfxAttributesColor {
			public float EnvironmentAmount;
			public Color WireColor;
			public Material Material;
			public IEnvironment EnvironmentSource;

			/// <summary>
			/// The implicit base constructor runs first; CopyFrom then copies the base state
			/// through Init, followed by the four fields of this class.
			/// </summary>
			protected MaterialEnvironmentAttributes(MaterialEnvironmentAttributes other) {
				CopyFrom(other);
			}

			public MaterialEnvironmentAttributes(Color color, LayerList layers, ViewportLayout viewportLayout): base(color, layers) {
				// WireColor starts as the colour set by the base constructor. A null viewportLayout leaves
				// EnvironmentSource null.
				WireColor = Color;
				EnvironmentSource = viewportLayout != null ? viewportLayout.environment : null;
			}

			[Obsolete("Use the constructor with the default color instead.")]
			public MaterialEnvironmentAttributes(LayerList l, ViewportLayout viewportLayout): this(System.Drawing.Color.Black, l, viewportLayout) { }

			protected internal void CopyFrom(MaterialEnvironmentAttributes other) {
				Init(other);
				WireColor = other.WireColor;
				EnvironmentAmount = other.EnvironmentAmount;
				EnvironmentSource = other.EnvironmentSource;
				Material = other.Material;
			}

			public bool HasTransparentMaterial() {
				return Material != null && Material.IsTransparent();
			}

			internal override void ApplyLayer(Entity entity, Layer layer, IDictionary<string, Material> matlib) {
				string materialName;
				// Only byEntity and byLayer resolve anything; for any other colour method the
				// method returns with every field as it was.
				switch(entity.ColorMethod) {
					case colorMethodType.byEntity:
						Color = entity.Color;
						materialName = entity.MaterialName;
						break;
					case colorMethodType.byLayer:
						Color = layer.Color;
						materialName = layer.MaterialName;
						break;
					default:
						return;
				}

				// TryGetValue writes straight into the Material field. With an empty name
				// TryGetValue is never reached, so the else branch clears Material explicitly;
				// otherwise a material from an earlier call would remain.
				if (!string.IsNullOrEmpty(materialName) && matlib.TryGetValue(materialName, out Material)) {
					WireColor = Material.WireColor;
					EnvironmentAmount = Material.Environment;
					// The environment source is replaced only when the material has a texture.
					// Otherwise it keeps its current value, which may be the layout's environment
					// or a texture from an earlier ApplyLayer call.
					if (Material.environmentMappingTexture != null) {
						EnvironmentSource = Material.environmentMappingTexture;
					}
				} else {
					WireColor = Color;
					Material = null;
				}
			}

			public override object Clone() {
				return new MaterialEnvironmentAttributes(this);
			}

			/// <summary>
			/// Copies the base state, the wire colour and the environment settings from other.
			/// </summary>
			public void AssignMaterialAttributes(MaterialEnvironmentAttributes other) {
				base.Assign(other);
				WireColor = other.WireColor;
				EnvironmentAmount = other.EnvironmentAmount;
				EnvironmentSource = other.EnvironmentSource;
			}
		}

		/// <summary>
		/// Resolves Color from the entity or layer, then replaces it with the material's wire
		/// colour when the named material exists in matlib.
		/// </summary>
		internal sealed class MaterialColorAttributes: GfxAttributesColor {
			public MaterialColorAttributes() { }
			protected MaterialColorAttributes(GfxAttributesColor other): base(other) { }
			public MaterialColorAttributes(Color color, LayerList layers): base(color, layers) { }

			[Obsolete("Use the constructor with the default color instead.")]
			public MaterialColorAttributes(LayerList l): this(System.Drawing.Color.Black, l) { }

			internal override void ApplyLayer(Entity entity, Layer layer, IDictionary<string, Material> matlib) {
				string materialName;
				switch(entity.ColorMethod) {
					case colorMethodType.byEntity:
						Color = entity.Color;
						materialName = entity.MaterialName;
						break;
					case colorMethodType.byLayer:
						Color = layer.Color;
						materialName = layer.MaterialName;
						break;
					default:
						return;
				}

				Material material;
				// An empty name, or one not found in matlib, keeps the entity or layer colour. For
				// example, a red layer naming a material found in matlib with a blue WireColor
				// yields blue.
				if (!string.IsNullOrEmpty(materialName) && matlib.TryGetValue(materialName, out material)) {
					Color = material.WireColor;
				}
			}

			public override object Clone() {
				return new MaterialColorAttributes(this);
			}
		}

		/// <summary>
		/// Adds a primitive draw handler and three buffers to the wire arguments. Only the opaque
		/// buffer is set by the constructor; callers set the rest.
		/// </summary>
		internal sealed class FlatDrawArgs: WireEntitiesParams {
			public PrimitiveDrawHandler DrawHandler;
			public ShadedColorHandler OpaqueBuffer;
			public ShadedColorHandler TransparentBuffer;
			public alm SelectionBuffer;

			public FlatDrawArgs(ViewportLayout viewportLayout, Viewport vp, float depth, float measureFactor, IList<Entity> ents, GfxAttributesWire gfxAttrib, bool sel, bool parentSel, ShaderParameters sp, ShadedColorHandler opaqueBuffer, bool transpPhase, Transformation trans, selectionStatusType selStatus, bool simplify): base(viewportLayout, vp, depth, measureFactor, ents, gfxAttrib, sel, parentSel, sp, transpPhase, trans, selStatus, simplify) {
				OpaqueBuffer = opaqueBuffer;
			}

			/// <summary>
			/// Handler signature: a primitive type, its draw parameters, fill and wire colours, the
			/// material name, and the selected and transparent flags.
			/// </summary>
			public delegate void PrimitiveDrawHandler(shaderPrimitiveType primitive, DrawParams drawParams, Color color, string materialName, Color wireColor, bool selected, bool transparent);
		}

		/// <summary>
		/// After the base resolves the line type name, the wire colour follows the entity's colour
		/// method: byEntity takes the entity's colour, byLayer the layer's, and any other method
		/// keeps BaseWireColor.
		/// </summary>
		internal sealed class LineTypeColorAttributes: LineTypeWireAttributes {
			#region Constructor

			public LineTypeColorAttributes() { }
			protected LineTypeColorAttributes(LineTypeColorAttributes other): base(other) { }
			public LineTypeColorAttributes(Color color, Color wireColor, LayerList layers): base(color, wireColor, layers) { }

			internal override void ApplyLayer(Entity entity, Layer layer, IDictionary<string, Material> matlib) {
				base.ApplyLayer(entity, layer, matlib);

				switch(entity.ColorMethod) {
					case colorMethodType.byEntity:
						BaseWireColor = entity.Color;
						break;
					case colorMethodType.byLayer:
						BaseWireColor = layer.Color;
						break;
				}
			}

			public override object Clone() {
				return new LineTypeColorAttributes(this);
			}

			public override void AssignColor(Color color) { }
			#endregion
		}

		/// <summary>
		/// Generic over the attribute type, so callers pass a specific GfxAttributes subclass; the
		/// base receives a new DrawParams.
		/// </summary>
		internal sealed class IsocurveArgs<T0>: DrawEntitiesParams where T0: GfxAttributes {
			#region Constructor

			public IsocurveArgs(ViewportLayout viewportLayout, Viewport vp, float depth, float measureFactor, IList<Entity> ents, T0 gfxAttrib, bool sel, bool parentSel, ShaderParameters sp, bool transpPhase, Transformation trans, selectionStatusType selStatus, bool simplify): base(viewportLayout, vp, depth, measureFactor, ents, new DrawParams(), gfxAttrib, sel, parentSel, sp, transpPhase, trans, selStatus, simplify) { }

			#endregion
		}

		/// <summary>
		/// Wire attributes with a separate base wire colour. The copy constructor and CopyFrom copy
		/// the base state through Init, then the wire colour.
		/// </summary>
		internal class HiddenLinesAttributes: GfxAttributesWire {
			public Color BaseWireColor;

			public HiddenLinesAttributes() { }

			protected HiddenLinesAttributes(HiddenLinesAttributes other): base(other) {
				CopyFrom(other);
			}

			/// <summary>
			/// Does not chain to a base constructor with arguments; InitColors sets the colour and
			/// layers through base.Init and stores the wire colour.
			/// </summary>
			public HiddenLinesAttributes(Color color, Color wireColor, LayerList layers) {
				InitColors(color, wireColor, layers);
			}

			/// <summary>
			/// Static, so every instance, and every subclass that does not override
			/// ResolveGrayMaterial, returns this same Material object. Changing it changes it for
			/// all of them.
			/// </summary>
			public static Material DefaultMaterial2 = new Material(System.Drawing.Color.White, System.Drawing.Color.White, System.Drawing.Color.Black, 0f, 0f, (Image)null, (Image)null);

			protected internal void CopyFrom(HiddenLinesAttributes other) {
				Init(other);
				BaseWireColor = other.BaseWireColor;
			}

			internal void InitColors(Color color, Color wireColor, LayerList layers) {
				base.Init(color, layers);
				BaseWireColor = wireColor;
			}

			public override object Clone() {
				return new HiddenLinesAttributes(this);
			}

			public override void Assign(GfxAttributes other) {
				base.Assign(other);
				BaseWireColor = ((HiddenLinesAttributes)other).BaseWireColor;
			}

			/// <summary>
			/// Ignores the materials, fallback, layout and entity: gray gives the inherited
			/// defaultMaterial, otherwise the shared DefaultMaterial2.
			/// </summary>
			internal override Material ResolveGrayMaterial(MaterialDictionary materials, Material fallback, bool gray, ViewportLayout viewportLayout, Entity entity) {
				if (gray) {
					return defaultMaterial;
				}
				return DefaultMaterial2;
			}

			/// <summary>
			/// Alpha of the colour from GetColor; MaterialNamedGfxAttributes overrides this to use
			/// the material's diffuse alpha.
			/// </summary>
			internal virtual int GetAlpha(MaterialDictionary materials, Material fallback, bool gray, ViewportLayout viewportLayout, Entity entity) {
				return GetColor(gray, viewportLayout, entity).A;
			}

			/// <summary>
			/// When nonCurrent is false, the stored wire colour is returned as is. When it is true,
			/// the layout computes a colour for a non-current entity from the entity and that wire
			/// colour.
			/// </summary>
			internal Color ResolveWireColor(bool nonCurrent, ViewportLayout viewportLayout, Entity entity) {
				if (!nonCurrent) {
					return BaseWireColor;
				}
				return viewportLayout.ComputeNonCurrentEntityColor(entity, BaseWireColor);
			}
		}

		/// <summary>
		/// Wire attributes that replace Color with a material's wire colour when the entity or
		/// layer names a material found in matlib.
		/// </summary>
		internal sealed class NamedMaterialWireAttributes: GfxAttributesWire {
			protected internal NamedMaterialWireAttributes(GfxAttributesWire other): base(other) { }
			public NamedMaterialWireAttributes(LayerList l): base(l) { }

			internal override void ApplyLayer(Entity entity, Layer layer, IDictionary<string, Material> matlib) {
				base.ApplyLayer(entity, layer, matlib);
				// The local starts at null on every call, so no name from an earlier call carries
				// over into this one.
				string materialName = null;
				GfxAttributesRendered.SetMaterialName(entity, layer, ref materialName);
				Material material;
				if (!string.IsNullOrEmpty(materialName) && matlib.TryGetValue(materialName, out material)) {
					Color = material.WireColor;
				}
			}

			public override object Clone() {
				return new NamedMaterialWireAttributes(this);
			}
		}

		/// <summary>
		/// The base receives a new DrawEdgesParams built from edgeThickness; the other arguments
		/// pass through.
		/// </summary>
		internal sealed class EdgeArgs: DrawEntitiesParams {
			public EdgeArgs(ViewportLayout viewportLayout, Viewport vp, float edgeThickness, float depth, float measureFactor, IList<Entity> ents, GfxAttributes gfxAttrib, bool sel, bool parentSel, ShaderParameters sp, bool transpPhase, Transformation trans, selectionStatusType selStatus, bool simplify): base(viewportLayout, vp, depth, measureFactor, ents, new DrawEdgesParams(edgeThickness), gfxAttrib, sel, parentSel, sp, transpPhase, trans, selStatus, simplify) { }
		}

		/// <summary>
		/// Wire arguments with one extra buffer field, set by callers after construction.
		/// </summary>
		internal sealed class ShadedDrawArgs: WireEntitiesParams {
			public alm ShadedBuffer;

			#region Constructor

			public ShadedDrawArgs(ViewportLayout viewportLayout, Viewport vp, float depth, float measureFactor, IList<Entity> ents, GfxAttributesWire gfxAttrib, bool sel, bool parentSel, ShaderParameters sp, bool transpPhase, Transformation trans, selectionStatusType selStatus, bool simplify): base(viewportLayout, vp, depth, measureFactor, ents, gfxAttrib, sel, parentSel, sp, transpPhase, trans, selStatus, simplify) { }
			#endregion
		}

		/// <summary>
		/// Like ColorSyncWireAttributes but derived directly from HiddenLinesAttributes, with no
		/// material name: after the base ApplyLayer, the wire colour follows Color.
		/// </summary>
		internal sealed class ColorEntityWireAttributes: HiddenLinesAttributes {
			#region Constructor

			public ColorEntityWireAttributes() { }
			protected ColorEntityWireAttributes(ColorEntityWireAttributes other): base(other) { }
			public ColorEntityWireAttributes(Color color, Color wireColor, LayerList layers): base(color, wireColor, layers) { }

			internal override void ApplyLayer(Entity entity, Layer layer, IDictionary<string, Material> matlib) {
				base.ApplyLayer(entity, layer, matlib);
				BaseWireColor = Color;
			}

			public override object Clone() {
				return new ColorEntityWireAttributes(this);
			}
			#endregion
		}

		internal sealed partial class LabelEntity: Entity {
			/// <summary>
			/// Product of the parents' full transformations, starting from Identity.
			/// </summary>
			private Transformation LocalTransformation;
			internal Entity InnerEntity;
			/// <summary>
			/// The initializer gives an empty stack when the item has no parents; the constructor
			/// replaces it otherwise.
			/// </summary>
			internal Stack<BlockReference> ParentStack = new Stack<BlockReference>();

			/// <summary>
			/// Wraps a selected entity so it can be drawn with attributes already resolved through
			/// its parent block references. Display properties are copied from the inner entity,
			/// resolved through each parent and then the entity's own layer, and written back with
			/// every method set to byEntity.
			/// </summary>
			public LabelEntity(SelectedItem item, LayerList layers, IDictionary<string, Block> blocks, MaterialDictionary materials) {
				LocalTransformation = new Identity();
				InnerEntity = (Entity)item.Item;
				entityNature = InnerEntity.entityNature;
				Color = InnerEntity.Color;
				ColorMethod = InnerEntity.ColorMethod;
				MaterialName = InnerEntity.MaterialName;
				LineWeight = InnerEntity.LineWeight;
				LineWeightMethod = InnerEntity.LineWeightMethod;
				LineTypeName = InnerEntity.LineTypeName;
				LineTypeMethod = InnerEntity.LineTypeMethod;
				LineTypeScale = InnerEntity.LineTypeScale;
				LayerIndex = InnerEntity.LayerIndex;

				var attributes = new GfxAttributesRendered(layers);
				if (item.Parents.Count > 0) {
					// Order trace: Parents [A, B] reversed is [B, A]. The stack pushes B, then A,
					// so A is on top and foreach visits A, then B, the same order as item.Parents.
					// LocalTransformation becomes TA after A and TB * TA after B.
					ParentStack = new Stack<BlockReference>(Enumerable.Reverse<BlockReference>(item.Parents));
					foreach (BlockReference parent in ParentStack) {
						LocalTransformation = parent.GetFullTransformation(blocks) * LocalTransformation;
						// The same attributes object receives each parent in turn and then, below,
						// this entity, so every call starts from what the earlier calls left.
						attributes.ApplyLayer(parent, layers[parent.LayerIndex], materials);
					}
				}

				attributes.ApplyLayer(this, layers[LayerIndex], materials);
				Color = attributes.Color;
				MaterialName = attributes.MaterialName;
				LineWeight = attributes.LineWeight;
				LineTypeName = attributes.LineTypeName;
				// The methods are switched to byEntity after the resolved values are copied in, so
				// the ApplyLayer methods in this file take the values just stored on the entity
				// instead of the layer's.
				ColorMethod = colorMethodType.byEntity;
				LineTypeMethod = colorMethodType.byEntity;
				LineWeightMethod = colorMethodType.byEntity;
			}

			/// <summary>
			/// Selection info comes from the wrapped entity, as do the list form and the selected
			/// state below.
			/// </summary>
			internal override SelectionInfoItem GetSelectionInfoItem() {
				return InnerEntity.GetSelectionInfoItem();
			}

			internal override List<SelectionInfoItem> GetSelectionInfoItems() {
				return InnerEntity.GetSelectionInfoItems();
			}

			/// <summary>
			/// The parents passed in are ignored; the check uses the stack captured at
			/// construction.
			/// </summary>
			internal override bool CheckSelectedInStack(Stack<BlockReference> parents, selectionStatusType status) {
				return InnerEntity.CheckSelectedInStack(ParentStack, status);
			}

			/// <summary>
			/// Runs callback under this label's parent transform and parent stack, then puts both
			/// back. The model-view push and pop bracket the call, and buffered lines are ended
			/// while the local transform is still applied.
			/// </summary>
			private void RenderInParentContext<T>(DrawCallback<T> callback, T drawParams) where T: DrawParams {
				drawParams.RenderContext.PushModelView();
				drawParams.RenderContext.MultMatrixModelView(LocalTransformation);
				Stack<BlockReference> previousParents = drawParams.Parents;
				drawParams.Parents = ParentStack;
				callback(drawParams);
				drawParams.RenderContext.EndDrawBufferedLines();
				drawParams.Parents = previousParents;
				drawParams.RenderContext.PopModelView();
			}

			protected internal override bool SelectedInternal() {
				return InnerEntity.SelectedInternal();
			}
		}
	}
}
