/*
 * Per-entity drawing loops and state setup for the viewport's flat, wireframe, shaded, rendered
 * and hidden-lines passes. Each loop walks args.entList, skips entities that are not visible or
 * fall outside the frustum, ends the pass when ShouldAbortDrawing returns true, and runs a
 * preparation step before calling the entity's own draw method. The preparation step sets
 * selection, line weight, colors, primitive type and shader on the shared DrawParams and render
 * context. Opaque loops set transparencyFound on the args and skip transparent entities, and the
 * matching transparent loops take only entities whose color or material is transparent. Every loop
 * ends with EndBufferedLines, including after an abort break.
 */
namespace devDept.Velsadex
{
	#region ViewportLayout

	/// <summary>
	/// Provides the ability to build, display and analyze 3D models.
	/// </summary>
	public partial class ViewportLayout : ViewportLayoutBase
	{
		#region DrawEntitiesFlat

		#region DrawEntitiesFlat(EntityList entList, DrawParams gfx)
		/// <summary>
		/// Opaque flat pass. SetupEntityLineWeight decides selection and line weight, then
		/// PrepareFlatEntity with opaquePass true rejects transparent entities and sets render
		/// state through args.DrawHandler. The loop draws only entities that pass both steps.
		/// </summary>
		private void DrawFlatEntities(FlatDrawArgs args)
		{
			// The clone goes to SetupEntityLineWeight as the attribute copy, together with this
			// method as the callback, rather than the live attributes on GfxParams.
			GfxAttributesWire attributes = (GfxAttributesWire)args.GfxParams.Attributes.Clone();

			int count = args.entList.Count;
			// selected is declared outside the loop and passed by ref, so its value is only
			// current for an entity after SetupEntityLineWeight returns true for that entity.
			bool selected = false;
			for (int i = 0; i < count; ++i)
			{
				Entities.Entity entity = args.entList[i];
				if (entity.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
				{
					// A break ends the whole pass rather than skipping one entity;
					// EndBufferedLines below still runs.
					if (ShouldAbortDrawing(args.simplify)) break;

					if (SetupEntityLineWeight(args, attributes, ref entity, ref selected, DrawFlatEntities))
					{
						// With opaquePass true, transparent entities return false here and are
						// left for the transparent flat pass.
						if (PrepareFlatEntity(args, selected, entity, true))
						{
							// ForceGray sends every entity through DrawFlatSelected, even when it
							// is not selected.
							if (selected || args.GfxParams.ForceGray)
								entity.DrawFlatSelected(args.GfxParams);
							else
								entity.DrawFlat(args.GfxParams);
						}
					}
				}
			}

			// Flushes the lines the render context buffered during the loop.
			EndBufferedLines();
		}

		/// <summary>
		/// Transparent counterpart of DrawFlatEntities. It uses the same visibility, abort and
		/// line-weight steps, but calls PrepareFlatEntity with opaquePass false so that only
		/// transparent entities pass. Those entities go to args.SelectionBuffer instead of being
		/// drawn directly.
		/// </summary>
		private void DrawFlatInvokedEntities(FlatDrawArgs args)
		{
			GfxAttributesWire attributes = (GfxAttributesWire)args.GfxParams.Attributes.Clone();

			int count = args.entList.Count;
			bool selected = false;
			for (int i = 0; i < count; ++i)
			{
				Entities.Entity entity = args.entList[i];
				if (entity.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
				{
					if (ShouldAbortDrawing(args.simplify)) break;

					if (SetupEntityLineWeight(args, attributes, ref entity, ref selected, DrawFlatInvokedEntities))
					{
						if (PrepareFlatEntity(args, selected, entity, false))
							args.SelectionBuffer(args.GfxParams, entity, (GfxAttributesWire)args.GfxParams.Attributes);
					}
				}
			}

			EndBufferedLines();
		}

		/// <summary>
		/// Returns true when the entity belongs to this pass and its state has been set. An entity
		/// is transparent when its alpha is below 255 or its named material reports transparency.
		/// For example, alpha 128 with no material is transparent: in the opaque pass with
		/// AccurateTransparency off, it sets transparencyFound and returns false. In the
		/// transparent pass, an opaque entity returns false.
		/// </summary>
		private bool PrepareFlatEntity(FlatDrawArgs args, bool selected, Entities.Entity entity, bool opaquePass)
		{
			var color = args.GfxParams.Attributes.GetColor(args.GfxParams.ForceGray, this, entity);

			// Check if the entity has alpha and is transparent
			var materialName = args.GfxParams.Attributes.MaterialName;
			// && binds tighter than ||, so the Materials lookup runs only when alpha is 255 and
			// the material name is non-empty.
			bool isTransparent = (color.A != 255 || !string.IsNullOrEmpty(materialName) && Materials[args.GfxParams.Attributes.MaterialName].IsTransparent());

			if (opaquePass)
			{
				// With AccurateTransparency on, a transparent entity that is not supported by
				// order-independent transparency stays in the opaque pass.
				if (isTransparent && (!AccurateTransparency || entity.IsSupportedByOrderIndependentTransparency()))
				{
					args.transparencyFound = true;
					return false;
				}
			}
			else if (!isTransparent)
				return false;

			DrawParams gfx = args.GfxParams;
			// The IsEntityDrawn result is stored on gfx.Selected, so the entity's draw call sees
			// it.
			gfx.Selected = selected = IsEntityDrawn(gfx.ParentSelected, gfx, entity);

			// Entities supported by order-independent transparency use SelectionColor when
			// selected; all others use WireSelectionColor.
			var wireSelectionColor = selected && entity.IsSupportedByOrderIndependentTransparency() ? gfx.SelectionColor : gfx.WireSelectionColor;

			Graphics.shaderPrimitiveType primitiveType = entity.GetDrawingMode();
			// The primitive type is written to the shader params only when shaders are supported,
			// but it is passed to DrawHandler in every case.
			if (renderContext.ShadersSupported)
				gfx.ShaderParams.PrimitiveType = primitiveType;

			// entity's primitive type determines which drawing method is used
			args.DrawHandler(primitiveType, gfx, color, materialName, wireSelectionColor, selected, entity.SelectedInternal());

			return true;
		}

		/// <summary>
		/// Triangles get rasterizerState and a shader without vertex colors (colored false), lines
		/// and points get thick rendering, and any other primitive type only gets colors. The
		/// wireframe colors are set last in every case.
		/// </summary>
		private void SetFlatPrimitiveState(Graphics.shaderPrimitiveType primitiveType, DrawParams gfx, System.Drawing.Color color, string materialName, System.Drawing.Color selectionColor, bool selected, bool entitySelected)
		{
			switch (primitiveType)
			{
				case Graphics.shaderPrimitiveType.Triangles:
					// mesh may include lines
					renderContext.SetState(rasterizerState);
					SetMaterialShader(materialName, false, selected);
					break;
				case Graphics.shaderPrimitiveType.Lines:
					renderContext.EnableThickLines();
					break;
				case Graphics.shaderPrimitiveType.Points:
					renderContext.EnableThickPoints();
					break;
			}

			SetWireframeColors(gfx, color, selectionColor, selected);
		}

		/// <summary>
		/// Same as SetFlatPrimitiveState, except that the colors come from
		/// SetWireframeColorsFromAlpha.
		/// </summary>
		private void SetFlatPrimitiveStateBackfaced(Graphics.shaderPrimitiveType primitiveType, DrawParams gfx, System.Drawing.Color color, string materialName, System.Drawing.Color selectionColor, bool selected, bool entitySelected)
		{
			switch (primitiveType)
			{
				case Graphics.shaderPrimitiveType.Triangles:
					renderContext.SetState(rasterizerState);
					SetMaterialShader(materialName, false, selected);
					break;
				case Graphics.shaderPrimitiveType.Lines:
					renderContext.EnableThickLines();
					break;
				case Graphics.shaderPrimitiveType.Points:
					renderContext.EnableThickPoints();
					break;
			}

			SetWireframeColorsFromAlpha(gfx, color, selectionColor, selected);
		}

		/// <summary>
		/// Chooses the mesh shader. An empty material name or a selected entity gets the flat
		/// shader. A material with a texture binds that texture and uses the alpha-map variant when
		/// AlphaMapImage is set. A material without a texture also falls back to flat. colored
		/// picks the Colored variants; for example, a textured material without an alpha map and
		/// colored true gives ColoredMeshTexture.
		/// </summary>
		private void SetMaterialShader(string materialName, bool colored, bool selected)
		{
			if (!string.IsNullOrEmpty(materialName) && !selected)
			{
				Graphics.Material material = Materials[materialName];
				if (material.TextureImage != null)
				{
					material.SetTexture(renderContext);

					if (material.AlphaMapImage != null)
						renderContext.SetShader(colored ? Graphics.shaderType.ColoredMeshTextureAlphaMap : Graphics.shaderType.MeshTextureAlphaMap, null, false);
					else
						renderContext.SetShader(colored ? Graphics.shaderType.ColoredMeshTexture : Graphics.shaderType.MeshTexture, null, false);
					// Returning here keeps the texture shader and skips the flat fallback below.
					return;
				}
			}

			renderContext.SetShader(colored ? Graphics.shaderType.ColoredMeshFlat : Graphics.shaderType.MeshFlat, null, false);
		}
		#endregion

		#region DrawEntitiesShaded

		/// <summary>
		/// Lit pass state. For triangles where selected is true but the entity's own
		/// SelectedInternal is false, lighting is turned off and MeshFlat is used with wireframe
		/// colors. All other triangles get lighting, front ambient colors and the colored material
		/// shader. Lines and points are unlit, thick and use wireframe colors.
		/// </summary>
		private void ApplyLitPrimitive(Graphics.shaderPrimitiveType primitiveType, DrawParams gfx, System.Drawing.Color color, string materialName, System.Drawing.Color selectionColor, bool selected, bool entitySelected)
		{
			switch (primitiveType)
			{
				case Graphics.shaderPrimitiveType.Triangles:
					// mesh may include lines
					if (selected && !entitySelected)
					{
						renderContext.SetLighting(false);
						renderContext.SetShader(Graphics.shaderType.MeshFlat, null, false);
						SetWireframeColors(gfx, color, selectionColor, selected);
					}
					else
					{
						renderContext.SetLighting(true);
						SetFrontAmbientColors(gfx, color, selectionColor, selected);
						SetMaterialShader(materialName, true, selected);
					}
					break;

				case Graphics.shaderPrimitiveType.Lines:
					renderContext.SetLighting(false);
					renderContext.EnableThickLines();
					SetWireframeColors(gfx, color, selectionColor, selected);
					break;

				case Graphics.shaderPrimitiveType.Points:
					renderContext.SetLighting(false);
					renderContext.EnableThickPoints();
					SetWireframeColors(gfx, color, selectionColor, selected);
					break;
			}
		}

		/// <summary>
		/// Back-face variant of ApplyLitPrimitive. It uses the FromAlpha wireframe colors and front
		/// ambient plus diffuse colors, and for lit triangles it also sets the back diffuse color.
		/// </summary>
		private void ApplyLitBackPrimitive(Graphics.shaderPrimitiveType primitiveType, DrawParams gfx, System.Drawing.Color color, string materialName, System.Drawing.Color selectionColor, bool selected, bool entitySelected)
		{
			switch (primitiveType)
			{
				case Graphics.shaderPrimitiveType.Triangles:
					// mesh may include lines
					if (selected && !entitySelected)
					{
						renderContext.SetLighting(false);
						renderContext.SetShader(Graphics.shaderType.MeshFlat, null, false);
						SetWireframeColorsFromAlpha(gfx, color, selectionColor, selected);
					}
					else
					{
						renderContext.SetLighting(true);
						SetFrontAmbientAndDiffuseColors(gfx, color, selectionColor, selected);
						SetMaterialShader(materialName, true, selected);

						// Set after the shader is chosen, so back faces take the entity color as
						// their diffuse.
						renderContext.SetMaterialBackDiffuse(color, false);
					}
					break;

				case Graphics.shaderPrimitiveType.Lines:
					renderContext.SetLighting(false);
					renderContext.EnableThickLines();
					SetWireframeColorsFromAlpha(gfx, color, selectionColor, selected);
					break;

				case Graphics.shaderPrimitiveType.Points:
					renderContext.SetLighting(false);
					renderContext.EnableThickPoints();
					SetWireframeColorsFromAlpha(gfx, color, selectionColor, selected);
					break;
			}
		}
		#endregion

		#endregion

		#region DrawEntitiesWireframe

		/// <summary>
		/// Chooses DrawSelected or Draw from the selected flag alone.
		/// </summary>
		private void DrawEntityMaybeSelected(DrawParams gfx, Entities.Entity entity, bool selected, GfxAttributesWire attributes)
		{
			if (selected)
				entity.DrawSelected(gfx);
			else
				entity.Draw(gfx);
		}

		/// <summary>
		/// Wireframe pass. After line-weight setup, only entities whose resolved color has an alpha
		/// other than 255 reach DrawWireframeEntity; an entity with alpha 255 is skipped, and one
		/// with alpha 100 is drawn.
		/// </summary>
		private void DrawWireframeEntities(WireEntitiesParams args)
		{
			int count = args.entList.Count;
			var attributes = (GfxAttributesWire)args.GfxParams.Attributes.Clone();
			bool selected = false;

			for (int i = 0; i < count; ++i)
			{
				Entities.Entity entity = args.entList[i];
				if (entity.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
				{
					if (ShouldAbortDrawing(args.simplify)) break;

					if (SetupEntityLineWeight(args, attributes, ref entity, ref selected, DrawWireframeEntities))
					{
						System.Drawing.Color color = args.GfxParams.Attributes.GetColor(args.GfxParams.ForceGray, this, entity);
						if (color.A != 255)
							DrawWireframeEntity(args, selected, entity, color);
					}
				}
			}

			EndBufferedLines();
		}

		/// <summary>
		/// Every loop here calls this wrapper, so all passes flush buffered lines the same way.
		/// </summary>
		private void EndBufferedLines()
		{
			renderContext.EndDrawBufferedLines();
		}

		/// <summary>
		/// Sets the colors, then the shader state for the entity's wireframe primitive type when
		/// shaders are supported, then draws. Selected entities supported by order-independent
		/// transparency swap WireSelectionColor for SelectionColor.
		/// </summary>
		private void DrawWireframeEntity(WireEntitiesParams args, bool selected, Entities.Entity entity, System.Drawing.Color color)
		{
			//The selection color for line entities
			var wireSelectionColor = args.GfxParams.WireSelectionColor;
			if (selected && entity.IsSupportedByOrderIndependentTransparency())
				wireSelectionColor = args.GfxParams.SelectionColor;

			SetWireframeColors(args.GfxParams, color, wireSelectionColor, selected);

			if (renderContext.ShadersSupported)
			{
				args.GfxParams.ShaderParams.PrimitiveType = entity.GetDrawingModeWireframe();
				switch (args.GfxParams.ShaderParams.PrimitiveType)
				{
					case Graphics.shaderPrimitiveType.Triangles:
						renderContext.SetShader(Graphics.shaderType.MeshFlat, null, false);
						// SolidNoCulling keeps both sides of wireframe triangles visible.
						renderContext.SetState(Graphics.rasterizerStateType.SolidNoCulling);
						break;
					case Graphics.shaderPrimitiveType.Lines:
						renderContext.EnableThickLinesInPolygonLineMode();
						break;
					case Graphics.shaderPrimitiveType.Points:
						renderContext.EnableThickPointsInPolygonLineMode();
						break;
				}
			}

			// As in the flat pass, ForceGray also uses the selected drawing path.
			if (selected || args.GfxParams.ForceGray)
				entity.DrawWireframeSelected(args.GfxParams);
			else
				entity.DrawWireframe(args.GfxParams);
		}

		/// <summary>
		/// Shared by the flat and wireframe loops, so FlatDrawArgs is accepted as T. It returns
		/// false, leaving selected untouched, when PrepareEntityForSilhouettes rejects the entity.
		/// Otherwise it sets selection and line weight. With LineWeight 2, a scale factor of 3 and
		/// LineWeightFactor 1.5, a selected entity gets 9 and an unselected one gets 3.
		/// </summary>
		private bool SetupEntityLineWeight<T>(T args, GfxAttributesWire attributesCopy, ref Entities.Entity entity, ref bool selected, drawCallback<T> callback) where T : WireEntitiesParams
		{
			if (!PrepareEntityForSilhouettes(args, entity, attributesCopy, callback))
				return false;

			DrawParams gfx = args.GfxParams;
			gfx.Selected = selected = IsEntityDrawn(gfx.ParentSelected, gfx, entity);
			// The line weight is read from the attributes currently on gfx, not from
			// attributesCopy.
			GfxAttributesWire attributes = (GfxAttributesWire)gfx.Attributes;
			entity.SetLineWeight(renderContext, (selected ? SelectionLineWeightScaleFactor * attributes.LineWeight : attributes.LineWeight) * gfx.LineWeightFactor);
			return true;
		}

		/// <summary>
		/// Allows you to change the color of non current entities.
		/// </summary>
		protected internal virtual System.Drawing.Color ComputeNonCurrentEntityColor(Entities.Entity entity, System.Drawing.Color color)
		{
			// Brightens the color by scaling the third HSL component by 1.8, capped at 255, and
			// quarters the alpha with integer division. For example, 100 becomes 180 and 200
			// becomes 255 rather than 360; alpha 255 becomes 63.
			double[] hsl;
			Geometry.Utility.RGBtoHSL(color, out hsl);
			hsl[2] = System.Math.Min(255, hsl[2] * 1.8);

			return System.Drawing.Color.FromArgb(color.A / 4, Geometry.Utility.HSLtoRGB(hsl));
		}
		#endregion

		#region DrawEntitiesFast

		/// <summary>
		/// Opaque shaded pass. After wireframe preparation, entities whose color alpha is not 255
		/// set transparencyFound and are skipped, unless AccurateTransparency is on and the entity
		/// is not supported by order-independent transparency. The remaining entities are prepared
		/// and drawn.
		/// </summary>
		private void DrawShadedEntities(ShadedDrawArgs args)
		{
			GfxAttributesWire attributes = (GfxAttributesWire)args.GfxParams.Attributes.Clone();

			int count = args.entList.Count;
			for (int i = 0; i < count; ++i)
			{
				Entities.Entity entity = args.entList[i];
				if (entity.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
				{

					if (ShouldAbortDrawing(args.simplify)) break;

					if (PrepareEntityForWireframe(args, entity, attributes, DrawShadedEntities))
					{
						System.Drawing.Color color = args.GfxParams.Attributes.GetColor(args.GfxParams.ForceGray, this, entity);
						if (color.A != 255)
						{
							if (!AccurateTransparency || entity.IsSupportedByOrderIndependentTransparency())
							{
								args.transparencyFound = true;
								// continue keeps the pass going; the skipped entity is left for
								// DrawShadedTransparentEntities.
								continue;
							}
						}

						bool selected;
						if (PrepareShadedEntity(args, ref entity, out selected))
						{
							if (selected || args.GfxParams.ForceGray)
								entity.DrawSelected(args.GfxParams);
							else
								entity.Draw(args.GfxParams);
						}
					}
				}
			}

			EndBufferedLines();
		}

		/// <summary>
		/// Always returns true. It sets selection and line weight the same way
		/// SetupEntityLineWeight does. With shaders, solid entities are lit triangles, and other
		/// entities are unlit with their wireframe primitive type. Colors are then set, and
		/// entity.SetShader runs last so it sees those shader params.
		/// </summary>
		private bool PrepareShadedEntity(ShadedDrawArgs args, ref Entities.Entity entity, out bool selected)
		{
			DrawParams gfx = args.GfxParams;
			GfxAttributesWire attributes = (GfxAttributesWire)gfx.Attributes;
			gfx.Selected = selected = IsEntityDrawn(gfx.ParentSelected, gfx, entity);
			entity.SetLineWeight(renderContext, (selected ? SelectionLineWeightScaleFactor * attributes.LineWeight : attributes.LineWeight) * gfx.LineWeightFactor);

			System.Drawing.Color color = attributes.GetColor(gfx.ForceGray, this, entity);

			if (renderContext.ShadersSupported)
			{
				if (Geometry.UtilityEx.IsSolid(entity))
				{
					gfx.ShaderParams.Lighting = true;
					gfx.ShaderParams.PrimitiveType = Graphics.shaderPrimitiveType.Triangles;
				}
				else
				{
					gfx.ShaderParams.Lighting = false;
					gfx.ShaderParams.PrimitiveType = entity.GetDrawingModeWireframe();
				}
			}

			// Without AccurateTransparency, colors are set with no material; with it,
			// SetShadedColors receives null for both material arguments.
			if (!AccurateTransparency)
				SetShadedColorsNoMaterial(gfx, entity.entityNature, color, selected, args.GfxParams.SelectionColor);
			else
				SetShadedColors(null, gfx, entity.entityNature, color, null, selected, args.GfxParams.SelectionColor, entity.SelectedInternal());

			if (renderContext.ShadersSupported)
				entity.SetShader(gfx);

			return true;
		}

		/// <summary>
		/// Transparent shaded pass. It takes only entities whose color alpha is not 255. In
		/// drawZBufferOnly mode they are drawn with DrawSelected and skip shaded setup; otherwise
		/// they are prepared and handed to args.ShadedBuffer.
		/// </summary>
		private void DrawShadedTransparentEntities(ShadedDrawArgs args)
		{
			GfxAttributesWire attributes = (GfxAttributesWire)args.GfxParams.Attributes.Clone();

			int count = args.entList.Count;
			for (int i = 0; i < count; ++i)
			{
				Entities.Entity entity = args.entList[i];

				if (entity.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
				{
					if (ShouldAbortDrawing(args.simplify)) break;

					if (PrepareEntityForWireframe(args, entity, attributes, DrawShadedTransparentEntities))
					{
						if (args.GfxParams.Attributes.GetColor(args.GfxParams.ForceGray, this, entity).A != 255)
						{
							if (args.drawZBufferOnly)
								entity.DrawSelected(args.GfxParams);
							else
							{
								bool selected;
								if (PrepareShadedEntity(args, ref entity, out selected))
									args.ShadedBuffer(args.GfxParams, entity, (GfxAttributesWire)args.GfxParams.Attributes);
							}
						}
					}
				}
			}

			EndBufferedLines();
		}

		/// <summary>
		/// Adapter with the HiddenLinesArgs handler shape. It forwards to the three-argument
		/// overload, reports handled as false and always returns true, so DrawMaterialEntities
		/// never skips on its result.
		/// </summary>
		private bool DrawFastEntity(HiddenLinesArgs args, out bool handled, ref Entities.Entity entity, bool transparent)
		{
			handled = false;
			DrawFastEntity(args.GfxParams, entity, (GfxAttributesWire)args.GfxParams.Attributes);
			return true;
		}

		private bool DrawFlatFastEntity(HiddenLinesArgs args, out bool handled, ref Entities.Entity entity, bool transparent)
		{
			handled = false;
			DrawFlatFastEntity(args.GfxParams, entity, (GfxAttributesWire)args.GfxParams.Attributes);
			return true;
		}

		/// <summary>
		/// The wrappers below share one (DrawParams, Entity, GfxAttributesWire) shape, so a single
		/// entity draw call can be passed where that shape is expected.
		/// </summary>
		private void DrawFastEntity(DrawParams gfx, Entities.Entity entity, GfxAttributesWire attributes)
		{
			entity.DrawFast(gfx);
		}

		private void DrawFlatFastEntity(DrawParams gfx, Entities.Entity entity, GfxAttributesWire attributes)
		{
			entity.DrawFlatFast(gfx);
		}

		private void DrawFlatEntity(DrawParams gfx, Entities.Entity entity, GfxAttributesWire attributes)
		{
			entity.DrawFlat(gfx);
		}

		private void DrawPlainEntity(DrawParams gfx, Entities.Entity entity, GfxAttributesWire attributes)
		{
			entity.Draw(gfx);
		}
		#endregion

		#region DrawEntitiesRendered
		/// <summary>
		/// Rendered pass. CullRenderedEntity returns true to skip an entity, and stop tells a skip
		/// (continue) from an abort (break). Entities that pass are drawn selected or through
		/// Render.
		/// </summary>
		private void DrawRenderedEntities(DrawEntitiesRenderedParams args)
		{
			GfxAttributesRendered attributes = (GfxAttributesRendered)args.GfxParams.Attributes.Clone();

			int count = args.entList.Count;
			bool selected = false;
			bool stop = false;

			for (int i = 0; i < count; ++i)
			{
				Entities.Entity entity = args.entList[i];

				// stop only becomes true just before the break, so on every later call it enters
				// as false; the skip returns that leave it untouched still mean continue.
				if (CullRenderedEntity(args, attributes, DrawRenderedEntities, ref entity, ref selected, ref stop))
				{
					if (!stop)
						continue;
					break;
				}

				if (selected || args.GfxParams.ForceGray)
					entity.DrawSelected(args.GfxParams);
				else
					entity.Render((RenderParams)args.GfxParams);
			}

			EndBufferedLines();
		}

		/// <summary>
		/// Same as DrawRenderedEntities, except that after culling only entities supported by
		/// order-independent transparency are drawn.
		/// </summary>
		private void DrawRenderedVisibleEntities(DrawEntitiesRenderedParams args)
		{
			GfxAttributesRendered attributes = (GfxAttributesRendered)args.GfxParams.Attributes.Clone();

			int count = args.entList.Count;
			bool selected = false;
			bool stop = false;

			for (int i = 0; i < count; ++i)
			{
				Entities.Entity entity = args.entList[i];

				if (CullRenderedEntity(args, attributes, DrawRenderedVisibleEntities, ref entity, ref selected, ref stop))
				{
					if (!stop)
						continue;
					break;
				}

				if (entity.IsSupportedByOrderIndependentTransparency())
				{
					if (selected || args.GfxParams.ForceGray)
						entity.DrawSelected(args.GfxParams);
					else
						entity.Render((RenderParams)args.GfxParams);
				}
			}

			EndBufferedLines();
		}

		/// <summary>
		/// The steps run in this order: visibility, abort, preparation, transparency deferral,
		/// state setup, then shader. It returns false only when the entity is ready to draw, and
		/// sets stop only on the visibility and abort exits.
		/// </summary>
		private bool CullRenderedEntity(DrawEntitiesRenderedParams args, GfxAttributesRendered attributes, drawCallback<DrawEntitiesRenderedParams> callback, ref Entities.Entity entity, ref bool selected, ref bool stop)
		{
			if (!entity.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
			{
				stop = false;
				return true;
			}

			if (ShouldAbortDrawing(args.simplify))
			{
				stop = true;
				return true;
			}

			if (!TryPrepareRenderedEntity(args, attributes, entity, callback, out bool isSolid, out bool isTransparent))
				return true;

			// This is the same deferral rule used by the flat and shaded opaque passes.
			if (isTransparent && (!AccurateTransparency || entity.IsSupportedByOrderIndependentTransparency()))
			{
				args.transparencyFound = true;
				return true;
			}

			if (!SetupRenderedEntityState(args, isSolid, out selected, ref entity))
				return true;

			if (args.GfxParams.RenderContext.ShadersSupported)
				entity.SetShader(args.GfxParams);

			return false;
		}

		/// <summary>
		/// While multisampling, entities that are neither supported by order-independent
		/// transparency nor BlockReference instances are rejected before any preparation. For solid
		/// entities, transparency comes from the mapped face materials; for all others, it comes
		/// from the entity color.
		/// </summary>
		private bool TryPrepareRenderedEntity(DrawEntitiesRenderedParams args, GfxAttributesRendered attributes, Entities.Entity entity, drawCallback<DrawEntitiesRenderedParams> callback, out bool isSolid, out bool isTransparent)
		{
			isSolid = false;
			isTransparent = false;
			if (isMultisampling && !entity.IsSupportedByOrderIndependentTransparency() && !(entity is Entities.BlockReference))
				return false;

			if (!PrepareEntityForWireframe(args, entity, (GfxAttributesWire)attributes, callback))
				return false;

			isSolid = Geometry.UtilityEx.IsSolid(entity);

			// Transparency is read from the attributes currently on GfxParams, not from the clone
			// passed in.
			GfxAttributesRendered attributesHL = (GfxAttributesRendered)args.GfxParams.Attributes;
			if (isSolid)
				// in this case transparency is calculated from each face material
				isTransparent = attributesHL.IsMaterialTransparent(MaterialMap, DefaultMaterial, args.GfxParams.ForceGray, this, entity);
			else
				// in this case transparency is calculated from entity color
				isTransparent = attributesHL.IsColorTransparent(args.GfxParams.ForceGray, this, entity);

			return true;
		}

		/// <summary>
		/// Always returns true. Solid entities get triangle primitives, a resolved material in
		/// hqrData.Material, and then either material or plain color setup depending on
		/// AccurateTransparency. Non-solid entities get wireframe shader params and shaded colors.
		/// </summary>
		private bool SetupRenderedEntityState(DrawEntitiesRenderedParams args, bool isSolid, out bool selected, ref Entities.Entity entity)
		{
			DrawParams gfx = args.GfxParams;
			gfx.Selected = selected = IsEntityDrawn(gfx.ParentSelected, gfx, entity);
			GfxAttributesRendered attributes = (GfxAttributesRendered)gfx.Attributes;
			entity.SetLineWeight(renderContext, (selected ? SelectionLineWeightScaleFactor * attributes.LineWeight : attributes.LineWeight) * gfx.LineWeightFactor);

			if (isSolid)
			{
				// The solid branch checks ShaderParams for null, while the non-solid branch checks
				// ShadersSupported.
				if (gfx.ShaderParams != null)
					gfx.ShaderParams.PrimitiveType = Graphics.shaderPrimitiveType.Triangles;

				// Throws InvalidCastException unless gfx is a RenderParams, which hqrData
				// requires.
				var param = (RenderParams)gfx;
				param.hqrData.Material = attributes.ResolveMaterial(Materials, DefaultMaterial, gfx.ForceGray, this, entity);

				if (AccurateTransparency)
					SetRenderedMaterials(param, entity.entityNature, entity.Color, selected, entity.SelectedInternal());
				else
					SetRenderedColors(param, entity.entityNature, entity.Color, selected, entity.SelectedInternal());

			}
			else
			{
				if (renderContext.ShadersSupported)
				{
					gfx.ShaderParams.PrepareForWireframe();
					gfx.ShaderParams.PrimitiveType = entity.GetDrawingModeWireframe();
				}

				SetShadedColors(null, gfx, entity.entityNature, attributes.GetColor(gfx.ForceGray, this, entity), null, selected, args.GfxParams.SelectionColor, entity.SelectedInternal());
			}

			return true;
		}

		/// <summary>
		/// Transparent rendered pass. Entities that pass CullRenderedTransparentEntity go to
		/// drawFastTransparencyEntityCallBack with the current attributes.
		/// </summary>
		private void DrawRenderedTransparentEntities(DrawEntitiesRenderedParams args)
		{
			GfxAttributesRendered attributes = (GfxAttributesRendered)args.GfxParams.Attributes.Clone();

			int count = args.entList.Count;
			bool stop = false;
			for (int i = 0; i < count; ++i)
			{
				Entities.Entity entity = args.entList[i];

				if (CullRenderedTransparentEntity(args, attributes, DrawRenderedTransparentEntities, ref entity, ref stop))
				{
					if (!stop)
						continue;
					break;
				}

				args.drawFastTransparencyEntityCallBack((RenderParams)args.GfxParams, entity, (GfxAttributesRendered)args.GfxParams.Attributes);
			}

			EndBufferedLines();
		}

		/// <summary>
		/// Skips entities not supported by order-independent transparency; RenderVisibleEntity
		/// below applies the same filter.
		/// </summary>
		private void RenderVisibleEntityFast(RenderParams renderParams, Entities.Entity entity, GfxAttributesWire attributes)
		{
			if (entity.IsSupportedByOrderIndependentTransparency())
				RenderEntityFast(renderParams, entity, attributes);
		}

		private void RenderEntityFast(RenderParams renderParams, Entities.Entity entity, GfxAttributesWire attributes)
		{
			// ForceGray replaces the rendered look with plain DrawFast.
			if (renderParams.ForceGray)
				entity.DrawFast(renderParams);
			else
				entity.RenderFast(renderParams);
		}

		private void RenderVisibleEntity(RenderParams renderParams, Entities.Entity entity, GfxAttributesWire attributes)
		{
			if (entity.IsSupportedByOrderIndependentTransparency())
				RenderEntity(renderParams, entity, attributes);
		}

		/// <summary>
		/// The slow-path twin of RenderEntityFast: ForceGray uses Draw instead of Render.
		/// </summary>
		private void RenderEntity(RenderParams renderParams, Entities.Entity entity, GfxAttributesWire attributes)
		{
			if (renderParams.ForceGray)
				entity.Draw(renderParams);
			else
				entity.Render(renderParams);
		}
		#endregion

		#region DrawEntitiesRenderedHiddenLines

		/// <summary>
		/// Transparent twin of CullRenderedEntity. Opaque entities are skipped. In drawZBufferOnly
		/// mode the entity is drawn here with DrawSelected and true is returned, so the loop's
		/// callback never sees it.
		/// </summary>
		private bool CullRenderedTransparentEntity(DrawEntitiesRenderedParams args, GfxAttributesRendered attributes, drawCallback<DrawEntitiesRenderedParams> callback, ref Entities.Entity entity, ref bool stop)
		{
			if (!entity.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
			{
				stop = false;
				return true;
			}

			if (ShouldAbortDrawing(args.simplify))
			{
				stop = true;
				return true;
			}

			if (ShouldAbortDrawing(args.simplify))
				return true;

			if (!TryPrepareRenderedEntity(args, attributes, entity, callback, out bool isSolid, out bool isTransparent))
				return true;

			if (!isTransparent)
				return true;

			// The z-buffer-only draw happens before SetupRenderedEntityState, so no selection,
			// line weight or material state is applied.
			if (args.drawZBufferOnly)
			{
				entity.DrawSelected(args.GfxParams);
				return true;
			}

			if (!SetupRenderedEntityState(args, isSolid, out bool selected, ref entity))
				return true;

			if (args.GfxParams.RenderContext.ShadersSupported)
				entity.SetShader(args.GfxParams);

			return false;
		}

		internal void MoveBlockReference(Graphics.CameraBase camera, Entities.BlockReference blockReference, DrawParams drawParams)
		{
			blockReference.MoveTo(drawParams);
		}

		/// <summary>
		/// Hidden-lines material pass. RenderHandler prepares each entity and returns false to skip
		/// it. Surviving entities are either drawn to the depth buffer only or passed to
		/// TransparentRenderHandler.
		/// </summary>
		private void DrawMaterialEntities(HiddenLinesArgs args)
		{
			HiddenLinesAttributes attributes = (HiddenLinesAttributes)args.GfxParams.Attributes.Clone();

			int count = args.entList.Count;
			for (int i = 0; i < count; ++i)
			{
				Entities.Entity entity = args.entList[i];

				if (entity.IsVisibleAndInFrustum(args.GfxParams.Parents, Layers, AttributeReferenceVisibilityMode))
				{
					if (ShouldAbortDrawing(args.simplify)) break;

					if (PrepareEntityForWireframe(args, entity, (GfxAttributesWire)attributes, DrawMaterialEntities))
					{
						// opaquePass is false here, so the PrepareMaterialEntity handlers only let
						// transparent entities through, except for selected triangles, which
						// return true before any transparency check.
						if (!args.RenderHandler(args, out bool selected, ref entity, false))
							continue;

						// In z-buffer-only mode the entity is drawn with DrawSelected only and
						// skips the transparent render handler.
						if (args.drawZBufferOnly)
							entity.DrawSelected(args.GfxParams);
						else
							args.TransparentRenderHandler((RenderParams)args.GfxParams, entity, (GfxAttributesWire)args.GfxParams.Attributes);
					}
				}
			}

			EndBufferedLines();
		}

		/// <summary>
		/// Material-based hidden lines are drawn only when ColorMethod is EntityMaterial and gray
		/// is not forced.
		/// </summary>
		private void DrawHiddenLinesFastEntity(RenderParams renderParams, Entities.Entity entity, GfxAttributesWire attributes)
		{
			if (HiddenLinesOptions.ColorMethod == hiddenLinesColorMethodType.EntityMaterial && !renderParams.ForceGray)
				entity.DrawHiddenLinesMaterialFast((RenderParams)renderParams);
			else
				entity.DrawHiddenLinesFast(renderParams);
		}

		/// <summary>
		/// Non-fast twin of DrawHiddenLinesFastEntity, with the same color-method rule.
		/// </summary>
		private void DrawHiddenLinesEntity(RenderParams renderParams, Entities.Entity entity, GfxAttributesWire attributes)
		{
			if (HiddenLinesOptions.ColorMethod == hiddenLinesColorMethodType.EntityMaterial && !renderParams.ForceGray)
				entity.DrawHiddenLinesMaterial((RenderParams)renderParams);
			else
				entity.DrawHiddenLines(renderParams);
		}

		/// <summary>
		/// Selected triangles are buffered into OpaqueBuffer immediately and return true, with
		/// lighting and shader chosen by the entity's own SelectedInternal. Unselected triangles
		/// turn lighting on, and other primitives turn it off, before SetupMaterialEntity.
		/// </summary>
		private bool PrepareMaterialEntity(HiddenLinesArgs args, out bool selected, ref Entities.Entity entity, bool opaquePass)
		{
			DrawParams gfx = args.GfxParams;
			gfx.Selected = selected = IsEntityDrawn(gfx.ParentSelected, gfx, entity);

			if (entity.GetPrimitiveType() == Graphics.shaderPrimitiveType.Triangles)
			{
				if (selected)
				{
					var attributes = (HiddenLinesAttributes)gfx.Attributes;
					System.Drawing.Color selectionColor = selected && entity.IsSupportedByOrderIndependentTransparency() ? gfx.SelectionColor : gfx.WireSelectionColor;
					var color = System.Drawing.Color.Empty;
					Graphics.Material material = null;
					// args.map chooses between a resolved gray material and a plain color;
					// whichever is not chosen stays null or Color.Empty.
					if (args.map)
					{
						material = attributes.ResolveGrayMaterial(MaterialMap, DefaultMaterial, gfx.ForceGray, this, entity);
					}
					else
						color = attributes.GetColor(gfx.ForceGray, this, entity);

					// change shader if necessary
					bool entitySelected = entity.SelectedInternal();
					if (entitySelected)
					{
						renderContext.SetLighting(true);
						renderContext.SetShader(Graphics.shaderType.ColoredMeshFlat, null, false);
					}
					else
					{
						renderContext.SetLighting(false);
						renderContext.SetShader(Graphics.shaderType.MeshFlat, null, false);
					}
					args.OpaqueBuffer(args.ShaderParams2, args.GfxParams, entity.entityNature, color, material, selected, selectionColor, entitySelected);
					renderContext.CloseTexture(false);
					return true;
				}
				else
					renderContext.SetLighting(true);
			}
			else
			{
				renderContext.SetLighting(false);
			}

			return SetupMaterialEntity(args, selected, entity, opaquePass);
		}

		/// <summary>
		/// Same as PrepareMaterialEntity but without the selected-triangle shader branch or
		/// lighting changes; everything goes through SetupMaterialEntity.
		/// </summary>
		private bool PrepareMaterialEntityNoShader(HiddenLinesArgs args, out bool selected, ref Entities.Entity entity, bool opaquePass)
		{
			DrawParams gfx = args.GfxParams;
			gfx.Selected = selected = IsEntityDrawn(gfx.ParentSelected, gfx, entity);
			return SetupMaterialEntity(args, selected, entity, opaquePass);
		}

		/// <summary>
		/// Resolves the color or material for the entity's primitive type, checks it against the
		/// pass, then sets the shader and hands the state to TransparentBuffer, OpaqueBuffer or
		/// SelectionBuffer. Text triangles use the wire color and the active shader. Other
		/// triangles use the default shader. Lines and points are buffered without a material. Any
		/// other primitive type returns true without buffering.
		/// </summary>
		private bool SetupMaterialEntity(HiddenLinesArgs args, bool selected, Entities.Entity entity, bool opaquePass)
		{
			HiddenLinesAttributes attributes = (HiddenLinesAttributes)args.GfxParams.Attributes;

			Graphics.Material material = null;
			// Outside Text entities, the material is resolved only for entities supported by
			// order-independent transparency.
			if (args.map && entity.IsSupportedByOrderIndependentTransparency())
				material = attributes.ResolveGrayMaterial(MaterialMap, DefaultMaterial, args.GfxParams.ForceGray, this, entity);

			// White is kept for non-text triangles in map mode, where the material rather than the
			// color drives appearance.
			System.Drawing.Color color = System.Drawing.Color.White;
			switch (entity.GetPrimitiveType())
			{
				case Graphics.shaderPrimitiveType.Triangles:
					if (entity is Entities.Text)
					{
						if (args.map)
						{
							// Text resolves the gray material whenever map is set, whether or not
							// it is supported by order-independent transparency.
							material = attributes.ResolveGrayMaterial(MaterialMap, DefaultMaterial, args.GfxParams.ForceGray, this, entity);
						}

						color = attributes.ResolveWireColor(args.GfxParams.ForceGray, this, entity);

						if (!CheckMaterialTransparency(args, entity, opaquePass, color, material))
							return false;

						renderContext.SetShader(activeShaderType, null, false);
						args.TransparentBuffer(args.ShaderParams2, args.GfxParams, entity.entityNature, color, material, selected, args.GfxParams.WireSelectionColor, entity.SelectedInternal());
					}
					else
					{
						if (!args.map)
							color = attributes.GetColor(args.GfxParams.ForceGray, this, entity);

						if (!CheckMaterialTransparency(args, entity, opaquePass, color, material))
							return false;

						renderContext.SetShader(defaultShaderType, null, false);
						args.OpaqueBuffer(args.ShaderParams2, args.GfxParams, entity.entityNature, color, material, selected, args.GfxParams.SelectionColor, entity.SelectedInternal());
					}
					break;

				case Graphics.shaderPrimitiveType.Lines:
					color = attributes.ResolveWireColor(args.GfxParams.ForceGray, this, entity);
					if (!CheckMaterialTransparency(args, entity, opaquePass, color, material))
						return false;

					renderContext.EnableThickLines();
					args.SelectionBuffer(args.ShaderParams2, args.GfxParams, entity.entityNature, color, null, selected, args.GfxParams.WireSelectionColor, entity.SelectedInternal());
					break;

				case Graphics.shaderPrimitiveType.Points:
					color = attributes.ResolveWireColor(args.GfxParams.ForceGray, this, entity);
					if (!CheckMaterialTransparency(args, entity, opaquePass, color, material))
						return false;

					renderContext.SetLighting(false);
					renderContext.EnableThickPoints();
					args.SelectionBuffer(args.ShaderParams2, args.GfxParams, entity.entityNature, color, null, selected, args.GfxParams.WireSelectionColor, entity.SelectedInternal());
					break;
			}

			return true;
		}

		/// <summary>
		/// Same pass rule as PrepareFlatEntity, using a material object. For example, alpha 255
		/// with a transparent material in the opaque pass, AccurateTransparency on and an entity
		/// not supported by order-independent transparency still returns true and stays opaque.
		/// </summary>
		private bool CheckMaterialTransparency(HiddenLinesArgs args, Entities.Entity entity, bool opaquePass, System.Drawing.Color color, Graphics.Material material)
		{
			bool isTransparent = color.A != 255 || (material != null && material.IsTransparent());
			if (opaquePass)
			{
				if (isTransparent && (!AccurateTransparency || entity.IsSupportedByOrderIndependentTransparency()))
				{
					args.transparencyFound = true;
					return false;
				}
			}
			else if (!isTransparent)
				return false;

			return true;
		}
		#endregion
	}
	#endregion
}
