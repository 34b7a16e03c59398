/*
 * Holds the licensing, scene-content and teardown members of the ViewportLayout control. License
 * state lives in the license field, which ActivateLicense and Unlock fill through LicenseManager;
 * ReadLicenseBounds then copies four numeric values from that license into the bounds fields. The
 * read-only license properties and CheckLicense depend on that field. Entities, Blocks, Materials,
 * Layers, LineTypes and TextStyles wrap backing fields, and most of their setters link the new
 * collection back to this control. Groups store entity indices in parallel with each entity's
 * GroupIndex, so grouping, ungrouping and entity removal must update both together. Dispose
 * releases buffers, the background worker, the license and cursors through ReleaseResources, while
 * OnHandleDestroyed releases handle-bound timers and render state.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using DeployLX.Licensing.v5;
using devDept.Geometry;
using devDept.Velsadex.Entities;
using devDept.Diagnostic;
using Attribute = System.Attribute;

namespace devDept.Velsadex
{
	#region ViewportLayout class

	public partial class ViewportLayout : ViewportLayoutBase
	{
		#region PreFilterMessage
		/// <summary>
		/// Forwards each message to the optional messageFilter, passing this control along with it.
		/// </summary>
		public override bool PreFilterMessage(int msg, IntPtr lParam)
		{
			if (messageFilter != null)
			{
				messageFilter.PreFilter(msg, lParam, this);
			}

			// Always returns false, whatever the filter does with the message.
			return false;
		}
		#endregion

		#region License information

		/// <summary>
		/// Unlike SerialNumber, Username, Organization and the day counts below, this property and
		/// the next two return false when no license is loaded instead of reading through a null
		/// license.
		/// </summary>
		public bool HasLicense => license != null;

		public bool IsActivated
		{
			get
			{
				if (license == null)
					return false;

				return license.IsActivated;
			}
		}

		public bool IsUnlockedAtDesignTime
		{
			get
			{
				if (license == null)
					return false;

				return license.IsInDesignTimeMode;
			}
		}

		/// <summary>
		/// Reads straight from license, so it assumes activation has already produced a license
		/// object.
		/// </summary>
		public string SerialNumber => license.SerialNumber;

		public string Username => license.UserName;

		public string Organization => license.Organization;

		/// <summary>
		/// Rounds partial days up, so only a license with a time limit gives a nonzero count. For
		/// example, 25 remaining hours gives ceil(25 / 24) = 2, and 30 minutes gives 1.
		/// </summary>
		public int DaysRemaining
		{
			get
			{
				if (license.TimeLimit != null)
					return (int)Math.Ceiling(license.TimeLimit.Remaining.TotalHours / 24d);

				return 0;
			}
		}

		/// <summary>
		/// Uses the whole days of the limit's full duration. Without a time limit the result is 0.
		/// </summary>
		public int DaysTotal
		{
			get
			{
				if (license.TimeLimit != null)
					return license.TimeLimit.Duration.Days;

				return 0;
			}
		}

		#endregion

		#region BoundingBox & BoundingBoxChanged

		/// <summary>
		/// Occurs when the scene bounding box has changed.
		/// </summary>
		[Description("Occurs when the scene bounding box has changed.")]
		[Category("ViewportLayout")]
		public event ViewportLayout.BoundingBoxChangedHandler BoundingBoxChanged
		{
			add { boundingBoxChanged += value; }
			remove { boundingBoxChanged -= value; }
		}

		// This is to provide a method to raise the event.
		internal void RaiseBoundingBoxChanged()
		{
			// Raises the event only when at least one handler is attached, passing this control as
			// the only argument.
			if (boundingBoxChanged != null)
				boundingBoxChanged(this);
		}
		#endregion

		#region IsHardwareAccelerated

		/// <summary>
		/// Reports true if the OpenGL context created is hardware accelerated.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool IsHardwareAccelerated => controlData.isHardwareAccelerated;

		/// <summary>
		/// Reports true if the context is capable of performing a fullscreen antialiasing (FSAA)
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public bool IsAntiAliasingAvailable => controlData.isFsaaAvailable;

		#endregion

		#region ForceHardwareAcceleration

		/// <summary>
		/// Hidden from the designer; the value is stored on controlData.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool ForceHardwareAcceleration { 
			get => controlData.ForceHardwareAcceleration; 
			set => controlData.ForceHardwareAcceleration = value; 
		}

		#endregion

		#region Entities

		/// <summary>
		/// Contains a collection of entities within this ViewportLayout.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public EntityList Entities { 
			// Backed by EntityCache, which the group methods below index directly.
			get => EntityCache; 
			set {
				// The outgoing list is emptied before it is replaced, so any other holder of that
				// list sees it cleared.
				EntityCache?.Clear();
				EntityCache = value;

				// A null list is accepted and simply left unlinked.
				if (EntityCache != null)
				{
					EntityCache.AssociatedUnit = this;
					EntityCache.Initialize(EntityCache);
				}
			} 
		}

		#endregion

		#region Blocks

		/// <summary>
		/// Contains a collection of blocks within this ViewportLayout.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public BlockDictionary Blocks { 
			get => blockDictionary; 
			set => blockDictionary = value; 
		}

		/// <summary>
		/// Internal use only.
		/// </summary>
		internal IDictionary<string, Block> GetAllBlocks()
		{
			// Without shared blocks, the live Blocks dictionary itself is returned rather than a
			// copy.
			if (GetSharedBlocks() == null)
			{
				return Blocks;
			}

			// The merged copy uses Dictionary.Add, so a name found in more than one of the three
			// sources throws ArgumentException.
			var d = new Dictionary<string, Block>(Blocks);

			foreach (var k in GetSharedBlocks())
				d.Add(k.Key, k.Value);

			foreach (var k in GetReferencedBlocks())
				d.Add(k.Key, k.Value);

			return d;
		}

		/// <summary>
		/// Lists the names from Blocks, the shared blocks and the referenced blocks in that order;
		/// duplicates are kept.
		/// </summary>
		List<string> GetAllBlockNames()
		{
			var keys = new List<string>();
			keys.AddRange(Blocks.Keys);
			keys.AddRange(GetSharedBlocks().Keys);
			keys.AddRange(GetReferencedBlocks().Keys);
			return keys;
		}

		/// <summary>
		/// Internal use only.
		/// </summary>
		internal Dictionary<string, Block> GetSharedBlocks()
		{
			return sharedBlocks;
		}

		/// <summary>
		/// Internal use only.
		/// </summary>
		internal void SetCursorTypes(Dictionary<string, Block> blocks)
		{
			// Stores the dictionary that GetSharedBlocks returns.
			sharedBlocks = blocks;
		}

		/// <summary>
		/// Internal use only.
		/// </summary>
		internal Dictionary<string, Block> GetReferencedBlocks()
		{
			return referencedBlocks;
		}

		/// <summary>
		/// Internal use only.
		/// </summary>
		internal void SetReferencedBlocks(Dictionary<string, Block> blocks)
		{
			referencedBlocks = blocks;
		}

		#region Jittering

		/// <summary>
		/// Builds a new block from the selected top-level entities, as BuildBlockFromEntities does
		/// when it gets no reference.
		/// </summary>
		public BlockReference RemoveJittering(string blockName = null)
		{
			return BuildBlockFromEntities(blockName, null);
		}

		/// <summary>
		/// Re-centres the block behind an existing reference and its nested blocks; that reference
		/// is updated in place.
		/// </summary>
		public void RemoveJittering(BlockReference blockReference)
		{
			BuildBlockFromEntities(blockReference.BlockName, blockReference);
		}


		/// <summary>
		/// Works in two modes. With a reference, it re-centres that reference's block. Without one,
		/// it moves the selected entities into a new block. Each affected block is then shifted so
		/// the centre of its visible bounding box sits at the origin, and every reference to a
		/// shifted block gets a matching translation, so the drawing stays where it was. Returns
		/// null when there are no entities or no selection.
		/// </summary>
		internal BlockReference BuildBlockFromEntities(string blockName, BlockReference blockReference)
		{
			var ret = blockReference;
			var blockNames = new List<string>();
			var worldCoordinates = new Dictionary<string, Point3D>();

			// Set only when the given reference was not yet in Entities; it later triggers
			// RegenList for that reference.
			var modifyEntities = false;

			if (blockReference != null)
			{
				// Any blockName argument is ignored in this mode; the reference's own block name
				// is used.
				blockName = blockReference.BlockName;

				// jittering for an existing block
				if (!Entities.Contains(blockReference))
				{
					Entities.Add(blockReference);
					modifyEntities = true;
				}
			}
			else
			{
				// jittering automatically created

				if (Entities.Count == 0)
					return null;

				// if blockName is not specified uses the next incremental digit
				if (string.IsNullOrEmpty(blockName))
					blockName = UtilityEx.GetUnusedBlockName<Block>(ResourceStrings.Item(1484017458), Blocks);
				else if (Blocks.ContainsKey(blockName))
					throw new VelsadexException(ResourceStrings.Item(1484029576));
			}

			// blockNames collects the target block plus every block reachable through nested
			// references, because all of them are re-centred below.
			if (blockReference != null)
			{
				// jittering for an existing block

				var block = Blocks[blockName];

				blockNames.Add(blockName);

				foreach (var e in block.Entities)					
				{
					if (e is BlockReference blockRef)
						blockRef.GetAffectedBlockNames(Blocks, blockNames, true);
				}
			}
			else
			{
				// jittering automatically created

				// selects the entities
				var selected = new List<int>();
				// Selection is cleared as entities are collected. Nested block names are gathered
				// from selected references only.
				for (var i = 0; i < Entities.Count; i++)
				{
					var e = Entities[i];

					if (e.Selected)
					{
						selected.Add(i);
						e.Selected = false;
						var blockRef = e as BlockReference;
						blockRef?.GetAffectedBlockNames(Blocks, blockNames, true);
					}
				}

				// With nothing selected, the method returns before any block is created, but the
				// blockName chosen above is left unused.
				if (selected.Count == 0)
					return null;


				// adds a block and moves the entities in the block
				var block = new Block(0, 0, 0);
				Blocks.Add(blockName, block);
				// Walks the selected indices from last to first, so each RemoveAt leaves the lower
				// indices still to be moved valid. For example, with selection {1, 4}, index 4 is
				// removed first and index 1 still points to the right entity.
				for (var i = selected.Count - 1; i >= 0; i--)
				{
					var n = selected[i];
					block.Entities.Add(Entities[n]);
					Entities.RemoveAt(n);
				}

				blockNames.Add(blockName);

				// The new reference sits at the origin; the final translation below moves it back
				// to where the entities were.
				ret = new BlockReference(0, 0, 0, blockName, 0);
				Entities.Add(ret);
			}

			//generates a dictionary containing every blocks world coordinates
			var maxWC = Point3D.Origin;

			// Used again for each block in the loop below.
			Point3D pMin, pMax;

			// For each block, computes the centre of the boxes of its visible entities on visible
			// layers and translates those entities by minus that centre. For example, contents
			// spanning x from 10 to 30 give a mid x of 20 and end up spanning -10 to 10.
			foreach(var n in blockNames)
			{
				var block = Blocks[n];
				pMin = Point3D.MinValue;
				pMax = Point3D.MaxValue;
				var l = new List<Point3D>();

				// Empty blocks get no entry in worldCoordinates, so the later loops leave
				// references to them unchanged.
				if (block.Entities.Count == 0)
					continue;

				foreach (var ent in block.Entities)
				{
					if (ent.Visible && Layers[ent.LayerIndex].Visible && ent.BoxMin != null)
					{
						l.Add(ent.BoxMin);
						l.Add(ent.BoxMax);
					}
				}

				Utility.UpdateMinMax(null, l, l.Count, pMax, pMin);

				// maxWC keeps only the centre of the target block, which is later applied to the
				// returned reference.
				var mid = (pMax + pMin) / 2;
				if (n == blockName)
					maxWC = mid;

				worldCoordinates.Add(n, mid);

				foreach (var e in block.Entities)
					e.Translate(-mid.X, -mid.Y, -mid.Z);
			}

			// adjustment for attributes
			foreach (var n in blockNames)
			{
				// Attribute insertion points inside references to shifted blocks are moved by the
				// same offset as the geometry, keeping them in the same place relative to it.
				var block = Blocks[n];
				foreach (var e in block.Entities)
				{
					if (e is BlockReference)
					{
						var blockRef = (BlockReference)e;
						if (blockRef.Attributes.Count > 0 && worldCoordinates.ContainsKey(blockRef.BlockName))
						{
							var coordinates = worldCoordinates[blockRef.BlockName];

							foreach (var ar in blockRef.Attributes)
							{
								var attr = ar.Value;
								attr.InsertionPoint = attr.InsertionPoint - coordinates;
							}
						}
					}
				}
			}

			// translates containers to origin
			foreach (var location in blockNames)
			{
				// References nested inside shifted blocks get a translation back by their own
				// block's offset, which cancels the shift of that block's contents.
				var block = Blocks[location];
				
				if (!worldCoordinates.ContainsKey(location))
					continue;

				foreach (var ent in block.Entities)
				{
					if (ent is BlockReference)
					{
						var blockRef = (BlockReference)ent;
						if (worldCoordinates.ContainsKey(blockRef.BlockName))
						{
							var coordinates = worldCoordinates[blockRef.BlockName];
							blockRef.Transformation = blockRef.Transformation * new Translation(coordinates.X, coordinates.Y, coordinates.Z);
						}
					}
				}
			}

			// other references to a re-centred block, at top level or in a block not re-centred
			// above, are moved the same way
			foreach (var ent in Entities.Concat(Blocks.Where(b => !blockNames.Contains(b.Key)).SelectMany(b => b.Value.Entities)))
			{
				// Skips the returned reference, which gets its own translation below. References
				// found elsewhere to a shifted block are compensated in the same way and marked
				// for regeneration.
				if (ent != ret && ent is BlockReference otherRef && worldCoordinates.ContainsKey(otherRef.BlockName))
				{
					var coordinates = worldCoordinates[otherRef.BlockName];
					otherRef.Transformation = otherRef.Transformation * new Translation(coordinates.X, coordinates.Y, coordinates.Z);
					otherRef.RegenMode = regenType.RegenAndCompile;
				}
			}

			// Puts the returned reference back at the target block's original centre, so its
			// geometry shows where it was before.
			ret.Transformation = ret.Transformation * new Translation(maxWC.X, maxWC.Y, maxWC.Z);
			ret.RegenMode = regenType.RegenAndCompile;
			// Regen runs over the whole entity list after all transformations have been changed.
			Entities.Regen();

			if (modifyEntities)
				Entities.RegenList(ret);

			return ret;
		}

		#endregion

		#endregion

		#region Materials

		/// <summary>
		/// The setter dereferences the new value without a null check, so a null assignment throws.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public MaterialDictionary Materials
		{
			get => MaterialMap;
			set
			{
				// Links the dictionary back to this control; the setters for LineTypes and
				// TextStyles do the same with their dictionaries.
				MaterialMap = value;
				MaterialMap.viewportLayout = this;
			}
		}

		#endregion

		#region Layers

		/// <summary>
		/// Contains a collection of layers within this ViewportLayout.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public LayerList Layers
		{
			get { return lng; }
			set
			{
				// Initialize gets this control, so the layer list is bound to it before use.
				lng = value;
				lng.Initialize(this);
			}
		}
		#endregion

		#region Groups

		/// <summary>
		/// List of lists, each one containing the list of entities indices belonging to the group.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public List<List<int>> Groups
		{
			// Each inner list holds entity indices into Entities, and each of those entities
			// stores its group's position as GroupIndex. GroupIndex is -1 for entities that belong
			// to no group.
			get { return groups; }
			set { groups = value; }
		}

		/// <summary>
		/// Creates a new group containing the selected entities.
		/// </summary>
		public int GroupSelection()
		{
            // Becomes the index of the new group once the old groups touched by the selection have
            // been removed.
            int groupsCount = groups.Count;
            var idxs = new List<int>();
            var groupIndices = new List<int>();

            // Gathers the selected entity indices and the distinct groups they already belong to.
            for (var i = 0; i < EntityCache.Count; i++)
			{
				var e = EntityCache[i];
				if (e.Selected)
				{
					idxs.Add(i);
                    if (e.GroupIndex != -1 && !groupIndices.Contains(e.GroupIndex))
						groupIndices.Add(e.GroupIndex);
				}
			}

            // Groups are removed from the highest index down, so each removal does not shift the
            // indices still waiting to be removed. For example, with 5 groups and a selection
            // touching groups 1 and 3, group 3 is removed, then group 1, and the new group gets
            // index 3.
            groupIndices.Sort();

            // removes old groups
            for (int i = groupIndices.Count - 1; i >= 0; --i)
            {
                RemoveGroup(groupIndices[i]);
                --groupsCount;
            }

			// Every selected entity now points to the new group, which is appended at position
			// groupsCount.
			foreach (int idx in idxs)
                EntityCache[idx].GroupIndex = groupsCount;

			groups.Add(idxs);

            // With nothing selected, an empty group is still added and its index is returned.
            return groupsCount;
		}

		/// <summary>
		/// Releases a group.
		/// </summary>
		/// <param name="groupIndex">Index of group to release.</param>
		public void Ungroup(int groupIndex)
		{
			// Members are marked ungrouped before the list is removed.
			foreach (int i in groups[groupIndex])
				EntityCache[i].GroupIndex = -1;

			RemoveGroup(groupIndex);
		}

		/// <summary>
		/// Removes a group.
		/// </summary>
		/// <param name="groupIndex">Index of group to delete.</param>
		private void RemoveGroup(int groupIndex)
		{
            // shifts down other group ids
            for (int i = 0; i < groups.Count; ++i)
            {
                // Entities in every other group whose GroupIndex is above the removed one move
                // down by one, matching the position each group will have after RemoveAt. The
                // removed group's own entities are left unchanged.
                if (i != groupIndex)
                {
                    foreach (int j in groups[i])
                    {
                        if (EntityCache[j].GroupIndex > groupIndex)
                            --EntityCache[j].GroupIndex;
                    }
                }
            }

			groups.RemoveAt(groupIndex);
		}	

		/// <summary>
		/// Internal use only.
		/// </summary>
		internal void RemoveFromGroup(int entityIndex)
		{
            // Meant for an entity that is being removed from Entities: it leaves its group, and
            // all stored indices above it shift down.
            var groupIndex = EntityCache[entityIndex].GroupIndex;

            if (groupIndex != -1)
			{
                // Throws when the entity's GroupIndex points past the end of the group list.
                if (groupIndex >= groups.Count)
                    throw new VelsadexException(ResourceStrings.Item(1484028229) + entityIndex + ResourceStrings.Item(1484028280) + groupIndex + ResourceStrings.Item(1484028191));

                var simpleGroup = groups[groupIndex];

				// A group left empty is removed entirely, which renumbers the groups above it.
				simpleGroup.Remove(entityIndex);

                if (simpleGroup.Count == 0)
					RemoveGroup(groupIndex);
			}

			// For example, groups [[2, 5, 7]] become [[2, 7]] when entity 5 leaves, and then [[2,
			// 6]] after the shift.
			ShiftGroupIndices(entityIndex, -1);
		}

        /// <summary>
		/// Internal use only.
		/// </summary>
        internal void ShiftGroupIndices(int fromEntityGroupIndex, int delta)
        {
            // Works on entity indices stored in the group lists, not on GroupIndex values. Every
            // stored index greater than or equal to the given index is moved by delta.
            for (var j = 0; j < groups.Count; j++)
            {
                for (var i = 0; i < groups[j].Count; i++)
                {
                    if (groups[j][i] >= fromEntityGroupIndex)
                        groups[j][i] += delta;
                }
            }
        }

		#endregion

		#region LineTypes

		/// <summary>
		/// Contains the LineTypes available to be applied to Entities.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public LineTypeDictionary LineTypes
		{
			get => lineTypeDictionary;
			set
			{
				lineTypeDictionary = value;
				lineTypeDictionary.viewportLayout = this;
			}
		}
		#endregion

		#region TextStyles

		/// <summary>
		/// Contains the text styles available to be applied to text entities.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public TextStyleDictionary TextStyles
		{
			get { return textStyleDictionary; }
			set
			{
				textStyleDictionary = value;
				textStyleDictionary.viewportLayout = this;
			}
		}

		#endregion

		#region ProgressChanged

		/// <summary>
		/// Occurs when the read/write progress has changed.
		/// </summary>
		[Category("ViewportLayout")]
		[Description("Occurs when the read/write progress has changed.")]
		public event ViewportLayout.ProgressChangedEventHandler ProgressChanged
		{
			add { progressChangedHandler += value; }
			remove { progressChangedHandler -= value; }
		}

		#endregion

		#region IsDesignMode

		/// <summary>
		/// Returns whether the ViewportLayout.IsDesignMode property is set.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public override bool IsDesignMode()
		{
			// Returns the designMode field.
			return designMode;
		}

		#endregion

		#region InstanceId

		/// <summary>
		/// Set from controlData by InitializeLogging; used as the logging id and as the id of
		/// license requests.
		/// </summary>
		public string InstanceId => instanceId;

		private void SetInstanceId(string value)
		{
			instanceId = value;
		}

		private void InitializeLogging()
		{
			// The id has to be set first, because the Info call below logs under InstanceId.
			SetInstanceId(controlData.InstanceId);

			// creates log header
			Logger.Instance.WriteHeader();
			// Logs the product title, version and company, without the extra days text.
			Logger.Instance.Info(InstanceId, BuildLicenseInfo(true, false));
		}

		#endregion

		#region DisposeAnimationTimer

		/// <summary>
		/// The parameter is not read; the timer is disposed if present, and the control is
		/// repainted either way.
		/// </summary>
		private void DisposeAnimationTimer(object o)
		{
			if (animationTimer2 != null)
			{
				animationTimer2.Dispose();
				animationTimer2 = null;
			}

			Invalidate();
		}
		#endregion

		#region ApplyToViewports

		/// <summary>
		/// Calls Apply on every viewport, but only the last viewport's result is returned; false
		/// when there are no viewports.
		/// </summary>
		internal bool ApplyToViewports(bool value)
		{
			var result = false;

			if (Viewports != null)
			{
				foreach (Viewport viewport in Viewports)
					result = viewport.Apply(value);
			}

			return result;
		}

		#endregion

        #region Activate
        
        /// <summary>
        /// Activates registered copy.
        /// </summary>
        /// <param name="sender">this ViewportLayout.</param>
        /// <param name="e">Event arguments.</param>
        public void Activate(object sender, EventArgs e)
        {
            // Activates with no user data and with the user interface allowed outside design mode.
            LicenseManager.DesignerDefaultActivate();
            ActivateLicense(null, null, null, false);
        }

        /// <summary>
        /// Activates registered copy without displaying a message.
        /// </summary>
        /// <param name="sender">this ViewportLayout.</param>
        /// <param name="e">Event arguments.</param>
        /// <param name="name">Username</param>
        /// <param name="serialNumber">Serial number</param>
        /// <param name="organization">Organization</param>
        public void Activate(object sender, EventArgs e, string name, string serialNumber, string organization = null)
        {
            // Shows a wait cursor during the sequence and puts the previous cursor back
            // afterwards.
            var currCursor = Cursor.Current;
            Cursor.Current = Cursors.WaitCursor;

            LicenseManager.DesignerDefaultActivate();
            ActivateLicense(name, serialNumber, organization, true);

            LicenseManager.DesignerDefaultActivate();
            // Blocks the calling thread for three seconds between the activation that submits the
            // user data and the final activation below.
            Thread.Sleep(3000);

            // The last call passes no user data and stays silent.
            Cursor.Current = currCursor;

            // ensures that the new options are valid
            ActivateLicense(null, null, null, true);
        }

        /// <summary>
        /// Builds a request for this instance. Name, serial number and the optional organization
        /// are added only outside design mode and only when both name and serial number are
        /// non-empty.
        /// </summary>
        private void ActivateLicense(string name, string serialNumber, string organization, bool silent)
        {
            var request = new LicenseRequest(InstanceId);

            // In design mode no user interface is ever shown, whatever silent says.
            if (designMode)
            {
                request.ShowUserInterface = false;
            }
            else
            {
                request.ShowUserInterface = !silent;

                if (!string.IsNullOrEmpty(name) && !string.IsNullOrEmpty(serialNumber))
                {
                    request.Values.Add(ResourceStrings.Item(1484075272), name);

                    if (!string.IsNullOrEmpty(organization))
                        request.Values.Add(ResourceStrings.Item(1484092072), organization);

                    request.Values.Add(ResourceStrings.Item(1484074186), serialNumber);
                    request.HasUserData = true;
                }
            }

            // Any exception from activation or from ReadLicenseBounds is replaced by a design
            // error. If the failure happens in ReadLicenseBounds, license has already been
            // assigned.
            try
            {
                license = LicenseManager.ActivateLicense(null, typeof(ViewportLayout), request);
                ReadLicenseBounds(license, out boundsMinX, out boundsMinY, out boundsMaxX, out boundsMaxY);
            }
            catch
            {
                ShowDesignError(ResourceStrings.Item(1484028211));
            }
        }

        #endregion

        #region CheckLicense

        /// <summary>
        /// Skipped while the control is being resized in design mode.
        /// </summary>
        internal void CheckLicense()
        {
            if (ViewportLayoutBase.IsInDesignMode && isResizing)
                return;

            ValidateLicense(license, typeof(ViewportLayout));
        }

        /// <summary>
        /// A null license and any failure during the licensing check are both reported as
        /// VelsadexException. The check may show licensing UI.
        /// </summary>
        internal static void ValidateLicense(SecureLicense license, Type type)
        {
            // A missing license fails at once, before any licensing call.
            if (license == null)
                throw new VelsadexException(ResourceStrings.Item(1484028410));

            try
            {
                // Asks LicenseManager to activate again using the license's own serial number. The
                // returned license is thrown away, because the call is only a check.
                var request = new LicenseRequest();
                request.ShowUserInterface = true;
                request.SerialNumbers = new[] { license.SerialNumber };

                LicenseManager.ActivateLicense(null, type, request);
            }
            catch (Exception)
            {
                // The original exception is dropped, and only the resource message is kept.
                throw new VelsadexException(ResourceStrings.Item(1484028310));
            }
        }

        #endregion

        #region Deactivate

        /// <summary>
        /// Deactivates registered copy.
        /// </summary>
        /// <param name="sender">this ViewportLayout.</param>
        /// <param name="e">Event arguments.</param>
        public void Deactivate(object sender, EventArgs e)
        {
            // Nothing happens without a license. The information box appears only when Deactivate
            // returns true; the license field itself is left unchanged.
            if (license != null)
            {
                if (LicenseManager.Deactivate(license, null, typeof(ViewportLayout), null))
                {
	                GetAssembly(out _, out var title, out _, out _);
	                MessageBox.Show(ResourceStrings.Item(1484029523), title, MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
        }
        #endregion

        #region GetAssembly

        /// <summary>
        /// Gets properties from assembly.
        /// </summary>
        /// <param name="product">Product name.</param>
        /// <param name="title">Title.</param>
        /// <param name="company">Company</param>
        /// <param name="version">Version.</param>
        public static Assembly GetAssembly(out string product, out string title, out string company, out Version version)
        {
            // Reads the product, title and company attributes of the assembly holding
            // ViewportLayout. Attribute.GetCustomAttribute returns null for a missing attribute,
            // so each of the three must be present, or reading its property throws.
            Assembly assembly = Assembly.GetAssembly(typeof(ViewportLayout));

            var name = assembly.GetName();
            version = name.Version;
            product = ((AssemblyProductAttribute)Attribute.GetCustomAttribute(assembly, typeof(AssemblyProductAttribute))).Product;
            title = ((AssemblyTitleAttribute)Attribute.GetCustomAttribute(assembly, typeof(AssemblyTitleAttribute))).Title;
            company = ((AssemblyCompanyAttribute)Attribute.GetCustomAttribute(assembly, typeof(AssemblyCompanyAttribute))).Company;
            return assembly;
        }
        #endregion

        #region BuildLicenseInfo
        /// <summary>
        /// The daysRemaning flag appends a fixed resource string; no day count is computed here.
        /// </summary>
        internal static string BuildLicenseInfo(bool company, bool daysRemaning)
        {
            string comp, prod, title, ret;
            GetAssembly(out prod, out title, out comp, out var version);

            // Removes one resource substring from the title before formatting it with the version.
            title = title.Replace(ResourceStrings.Item(1484077300), string.Empty);

            ret = string.Format(ResourceStrings.Item(1484108150), title, version);

            // The company is added only when requested and non-empty, by wrapping the text already
            // built in a second format.
            if (company && !string.IsNullOrEmpty(comp))
                ret = string.Format(ResourceStrings.Item(1484029440), ret, comp);

            if (daysRemaning)
                ret += ResourceStrings.Item(1484029501);

            return ret;
        }
        #endregion

        #region LicenseFileLocation
        /// <summary>
        /// Gets the license file location.
        /// </summary>
        /// <param name="sender">this ViewportLayout.</param>
        /// <param name="e">Event arguments.</param>
        /// <returns>License File Location.</returns>
        public string LicenseFileLocation(object sender, EventArgs e)
        {
	        // Same as the three-argument overload with the message box shown.
	        return LicenseFileLocation(sender, e, true);
        }

        /// <summary>
        /// Gets the license file location.
        /// </summary>
        /// <param name="sender">this ViewportLayout.</param>
        /// <param name="e">Event arguments.</param>
        /// <param name="showMessage">Show message.</param>
        /// <returns>License File Location.</returns>
        public string LicenseFileLocation(object sender, EventArgs e, bool showMessage)
        {
            // Returns an empty string and shows nothing when no license is loaded.
            string ret = string.Empty;
            GetAssembly(out var p, out var title, out var b, out var v);

            if (license != null)
            {
                ret = license.Storage.Location;

                if (showMessage)
                    MessageBox.Show(ret, title, MessageBoxButtons.OK, MessageBoxIcon.Information);
            }

            return ret;
        }
        #endregion

        #region DeleteLicenseFile

        /// <summary>
        /// Allows you delete the activation file for the current product.
        /// </summary>
        /// <param name="sender">this ViewportLayout.</param>
        /// <param name="e">Event arguments.</param>
        public void DeleteLicenseFile(object sender, EventArgs e)
        {
            // Assumes a license is loaded; the call goes through license.Storage.
            license.Storage.DeleteAll(false, true);
        }

        #endregion

        #region SupportRequest

        /// <summary>
        /// Allows you to send a support requests (opening a new email with your information filled in the body of the message).
        /// </summary>
        /// <param name="sender">this ViewportLayout.</param>
        /// <param name="e">Event arguments.</param>
        public void SupportRequest(object sender, EventArgs e)
        {
            // Does nothing without a license.
            if (license != null)
            {
                GetAssembly(out _, out _, out _, out var version);

                // Major and Minor are joined with no separator, so version 12.3.45 gives "123" for
                // majorMinor and "45" for build.
                var majorMinor = version.Major.ToString(CultureInfo.InvariantCulture) + version.Minor;
                var build = version.Build.ToString(CultureInfo.InvariantCulture);

	            // The serial number is escaped with Uri.EscapeDataString; a null serial number
	            // becomes an empty string.
	            Process.Start(ResourceStrings.Item(1484029652) + Uri.EscapeDataString(license.SerialNumber ?? string.Empty) +
		            ResourceStrings.Item(1484029674) + majorMinor +
		            ResourceStrings.Item(1484029594) + build);
            }
        }
        #endregion

        #region Unlock

        /// <summary>
        /// Unlocks all of the ViewportLayout features without Activation.
        /// </summary>
        /// <param name="serialNumber">The unlock key.</param>
        public void Unlock(string serialNumber)
        {
            // Must be called before the render context has a device context; otherwise it throws.
            if (renderContext != null && renderContext.HasDeviceContext())
                throw new VelsadexException(ResourceStrings.Item(1484028343));

            // A rejected serial number shows a design error and leaves the license state
            // unchanged.
            if (!ValidateSerialNumber(serialNumber, out var error))
            {
                ShowDesignError(error);
                return;
            }

            // Without a license, activates with the given serial number and the user interface
            // allowed, clears the design error state, enables drawing and reads the bounds.
            // Exceptions from activation or from ReadLicenseBounds are not caught here.
            if (license == null)
            {
                var request = new LicenseRequest(InstanceId);
                request.ShowUserInterface = true;
                request.SerialNumbers = new[] { serialNumber };

                license = LicenseManager.ActivateLicense(null, typeof(ViewportLayout), request);

                SetDesignErrorState(false);

                isGlobalDrawingEnabled = true;

                ReadLicenseBounds(license, out boundsMinX, out boundsMinY, out boundsMaxX, out boundsMaxY);
            }
            else
            {
                // With an existing license, a subscription limit clears the error state and
                // enables drawing. Otherwise, design-time mode enables drawing but leaves the
                // error state unchanged.
                if (HasSubscriptionLimit(license))
                {
                    SetDesignErrorState(false);
                    isGlobalDrawingEnabled = true;
                }
                else if (license.IsInDesignTimeMode)
                    isGlobalDrawingEnabled = true;
            }
        }

        private bool HasSubscriptionLimit(SecureLicense lic)
        {
            foreach (Limit tmp in lic.FeatureLimits)
                if (tmp is SubscriptionLimit)
                    return true;

            return false;
        }

        /// <summary>
        /// Returns true if any feature limit is a TimedLimit, scanning the limits the same way
        /// HasSubscriptionLimit does.
        /// </summary>
        private bool HasTimedLimit(SecureLicense lic)
        {
            foreach (Limit tmp in lic.FeatureLimits)
                if (tmp is TimedLimit)
                    return true;

            return false;
        }

        /// <summary>
        /// Rejects serial numbers found in either of two fixed sets, each set with its own error.
        /// The rest must have at least 8 characters, and the eighth character must equal the last
        /// digit of the assembly's major version.
        /// </summary>
        private static bool ValidateSerialNumber(string serialNumber, out string error)
        {
            error = string.Empty;

            var choices1 = new HashSet<string>
            {
                ResourceStrings.Item(1484028019), ResourceStrings.Item(1484027935), ResourceStrings.Item(1484027963), ResourceStrings.Item(1484028103)
            };
            var choices2 = new HashSet<string>
            {
                ResourceStrings.Item(1484028131), ResourceStrings.Item(1484028047), ResourceStrings.Item(1484028075), ResourceStrings.Item(1484028791), ResourceStrings.Item(1484028691),
                ResourceStrings.Item(1484028735), ResourceStrings.Item(1484028891), ResourceStrings.Item(1484028903), ResourceStrings.Item(1484028803), ResourceStrings.Item(1484028847),
                ResourceStrings.Item(1484028491), ResourceStrings.Item(1484028439), ResourceStrings.Item(1484028467), ResourceStrings.Item(1484028639), ResourceStrings.Item(1484028667),
                ResourceStrings.Item(1484028551), ResourceStrings.Item(1484028579), ResourceStrings.Item(1484023119), ResourceStrings.Item(1484023147), ResourceStrings.Item(1484023095)
            };
			
			if (choices1.Contains(serialNumber))
            {
                error = ResourceStrings.Item(1484023251);
                return false;
            }

            if (choices2.Contains(serialNumber))
            {
                error = ResourceStrings.Item(1484023289);
                return false;
            }

            // For example, with major version 21, the character at index 7 must be '1'. A null or
            // short serial number fails here with the same error.
            var assemblyVersion = Assembly.GetAssembly(typeof(ViewportLayout)).GetName();
            if (serialNumber == null || serialNumber.Length < 8 || serialNumber[7] != assemblyVersion.Version.Major.ToString(CultureInfo.InvariantCulture).Last())
            {
                error = ResourceStrings.Item(1484023169);
                return false;
            }
            return true;
        }

        /// <summary>
        /// The caller's bounds fields are passed as these out parameters, in order.
        /// </summary>
        internal static void ReadLicenseBounds(SecureLicense lic, out double timeBombStart, out double timeBombEnd, out double timeBombTotal, out double daysRemaining)
        {
            // Out parameters write straight to the caller's variables, so these zeros, and any
            // values parsed before a failure, are already stored there when an exception
            // propagates.
            timeBombStart = 0; timeBombEnd = 0; timeBombTotal = 0; daysRemaining = 0;

            string type = ResourceStrings.Item(1484022896);

            // The license must carry at least one of two feature codes, or it is rejected before
            // any parsing.
            if (!lic.FeatureCodes.Contains(ResourceStrings.Item(1484022881)) && !lic.FeatureCodes.Contains(type))
                throw new VelsadexException(ResourceStrings.Item(1484028211));

            // A missing or unparsable entry in SpecialData is rethrown as a single
            // VelsadexException.
            try
            {
                // All four SpecialData entries are required.
                timeBombStart = Utility.DoubleParse(lic.SpecialData[ResourceStrings.Item(1484022800)]);
                timeBombEnd = Utility.DoubleParse(lic.SpecialData[ResourceStrings.Item(1484022789)]);
                timeBombTotal = Utility.DoubleParse(lic.SpecialData[ResourceStrings.Item(1484022798)]);
                daysRemaining = Utility.DoubleParse(lic.SpecialData[ResourceStrings.Item(1484022835)]);
            }
            catch (Exception) { throw new VelsadexException(ResourceStrings.Item(1484022822)); }
        }

		#endregion

		#region CreateObjectManipulator

		/// <summary>
		/// The same new instance is stored in both the property and the manipulator field.
		/// </summary>
		private void CreateObjectManipulator()
		{
			ObjectManipulator = manipulator = new ObjectManipulator();
		}

		#endregion

		#region Dispose

		/// <summary>
		/// Releases the unmanaged resources used by the ViewportLayout and optionally 
		/// releases the managed resources. 
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// Logging happens both before and after teardown, under this instance's id.
			Logger.Instance.Trace(InstanceId, ResourceStrings.Item(1484022977));

			if (disposing)
			{
				if (components != null)
					components.Dispose();

				ReleaseResources();
			}

			// Base disposal runs after the managed resources have been released. The instance
			// counter goes down on both disposal paths.
			base.Dispose(disposing);

			--instanceCount;

			// ConcurrentBag cannot remove a specific item, so a new bag is built from the old
			// contents without this control. Except also collapses any duplicate entries.
			Logger.Instance.Trace(InstanceId, ResourceStrings.Item(1484023010));

			// removes this ViewportLayout from the list of active ViewportLayouts
			UtilityEx.activeViewportLayouts = new ConcurrentBag<ViewportLayout>(UtilityEx.activeViewportLayouts.Except(new[] { this }));
		}

		/// <summary>
		/// Stops the animation before anything is torn down.
		/// </summary>
		internal void ReleaseResources()
		{
			StopAnimation();

			printDocument.PrintPage -= printDocument_PrintPage;

			BoundingBox.Dispose();

			if (EntityCache != null)
				EntityCache.Clear();

			ClearEntities();

			if (lng != null)
				lng.Clear(null);

			if (MaterialMap != null)
				MaterialMap.Clear();

			if (defaultTexture != null)
				defaultTexture.Dispose();

			for (var i = 0; i < Viewports.Count; i++)
				Viewports[i].Dispose();

			// If the background worker is still running, it is asked to cancel, and this thread
			// blocks until workCompletedSignal is set.
			if (backgroundWorker.IsBusy)
			{
				backgroundWorker.CancelAsync();
				workCompletedSignal.WaitOne();
			}

			// unsubscribe events
			backgroundWorker.DoWork -= doWorkHandler;
			// Handlers are detached only after the worker has finished, so its completion can
			// still signal the wait above.
			backgroundWorker.ProgressChanged -= progressChangedHandler2;
			backgroundWorker.RunWorkerCompleted -= runWorkerCompletedHandler;

			// disposes bitmaps
			if (backBuffer != null)
				backBuffer.Dispose();

			if (frontBuffer != null)
				frontBuffer.Dispose();

			if (selectionBuffer != null)
				selectionBuffer.Dispose();

			if (pickBuffer != null)
				pickBuffer.Dispose();

			if (overlayBuffer != null)
				overlayBuffer.Dispose();

			// The buffer fields are set to null after disposal, so later code finds no disposed
			// buffers.
			backBuffer = null;
			frontBuffer = null;
			selectionBuffer = null;
			pickBuffer = null;
			overlayBuffer = null;

			if (progressBar != null)
				progressBar.Dispose();

			progressBar = null;

			// The license is disposed and cleared, so HasLicense reports false afterwards.
			if (license != null)
			{
				license.Dispose();
				license = null;
			}

			FreeCursors();
        }

		#endregion

		#region FreeCursors

		/// <summary>
		/// Disposes the pan and rotate cursors held here, then lets the base class free its own
		/// cursors.
		/// </summary>
		protected override void FreeCursors()
		{
			if (panCursor != null) panCursor.Dispose();
			if (rotateCursor != null) rotateCursor.Dispose();
			if (rotateXCursor != null) rotateXCursor.Dispose();
			if (rotateYCursor != null) rotateYCursor.Dispose();
			if (rotateTurntableCursor != null) rotateTurntableCursor.Dispose();

			base.FreeCursors();
		}

        #endregion

        /// <summary>
        /// Suspension is stored as the isRedrawPending flag; the setter below writes the same
        /// field.
        /// </summary>
        internal bool GetSuspended()
		{
			return isRedrawPending;
		}

        internal void SetSuspended(bool value)
		{
			isRedrawPending = value;
		}

		#region OnHandleDestroyed

		/// <summary>
		/// Both release steps run before the base handler, while the control still exists.
		/// </summary>
		protected override void OnHandleDestroyed(EventArgs e)
		{
			ReleaseResources2();
			ReleaseHandleResources();

			base.OnHandleDestroyed(e);
		}

		/// <summary>
		/// The navigation timer reference is cleared, the invalidating timer is stopped, and the
		/// render state, if any, is disposed.
		/// </summary>
		private void ReleaseHandleResources()
		{
			navigationTimer = null;
			StopInvalidatingTimer();
			renderState?.Dispose();
		}

		#endregion

	}
	#endregion
}
