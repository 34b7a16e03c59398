using System;
using System.Collections.Generic;
using System.Runtime.Serialization;
using devDept.Geometry;
using devDept.Serialization;
using devDept.Graphics;

namespace devDept.Velsadex.Entities
{
	/// <summary>
	/// Region that supports non concave profiles.
	/// </summary>
	[Serializable]	
	public class HatchRegion : Region
	{
		private double hatchScale = 1.0;
		private string hatchName;
		private double hatchAngle;

        /// <summary>
        /// Constructor for deep copy
        /// </summary>
        /// <param name="another"></param>
        public HatchRegion(HatchRegion another) : base(another)
        {            
            // Copying through the properties also marks the copy for regeneration.
            this.HatchScale = another.HatchScale;
            this.HatchName = another.HatchName;
            this.HatchAngle = another.HatchAngle;
        }
		
        /// <summary>
		/// Base constructor.
		/// </summary>		       
		public HatchRegion()  { }

        /// <summary>
        /// Constructs a Region
        /// </summary>
        /// <param name="outer">Outer contour</param>
        /// <param name="pln">Plane in which the region lies on</param>		
        public HatchRegion(ICurve outer, Plane pln) : base(outer, pln) { }

        /// <summary>
        /// Constructs a Region
        /// </summary>
        /// <param name="outer">Outer contour</param>
        public HatchRegion(ICurve outer) : base(outer) { }

        /// <summary>
        /// Constructs a Region
        /// </summary>
        /// <param name="outer">Outer contour</param>
        /// <param name="pln">Base plane</param>
        /// <param name="sortAndOrient">Sorts and orients the specified contours to form out and inner boundaries. Outside is at position 0.</param>
        public HatchRegion(ICurve outer, Plane pln, bool sortAndOrient) : base(outer, pln, sortAndOrient) { }

		/// <summary>
		/// Constructs a Region
		/// </summary>
		/// <param name="contours">Sorted curve boundaries forming an enclosed region</param>
		public HatchRegion(params ICurve[] contours) : base(contours) { }

		/// <summary>
		/// Constructs a Region
		/// </summary>
		/// <param name="contours">Sorted curve boundaries forming an enclosed region</param>
		public HatchRegion(IList<ICurve> contours) : base(contours) { }

		/// <summary>
		/// Constructs a Region
		/// </summary>
		/// <param name="contours">Curve boundaries</param>
		/// <param name="pln">In which the curve boundaries lie on</param>  
		public HatchRegion(IList<ICurve> contours, Plane pln) : base(contours, pln) { }

		/// <summary>
		/// Constructs a Region
		/// </summary>
		/// <param name="contours">Curve boundaries</param>
		/// <param name="pln">In which the curve boundaries lie on</param> 
		/// <param name="sortAndOrient">Sorts and orients the specified contours to form out and inner boundaries. Outside is at position 0.</param>
		public HatchRegion(IList<ICurve> contours, Plane pln, bool sortAndOrient) : base(contours, pln, sortAndOrient) { }

		/// <summary>
		/// Constructor used in deserialization.
		/// </summary>
		public HatchRegion(SerializationInfo info, StreamingContext context) : base(info, context) 
		{
			// Keys here must match those written in GetObjectData, or stored regions fail to load.
			this.HatchName = info.GetString(global::ResourceStrings.GetString(417746576));
			this.HatchScale = info.GetDouble(global::ResourceStrings.GetString(417746561));
			this.HatchAngle = info.GetDouble(global::ResourceStrings.GetString(417746611));
		}

        /// <summary>
        /// List of predefined hatch patterns
        /// </summary>
        public static HashSet<string> PredefinedHatchNames
        {
            // The same set instance is returned every time, so changes made by a caller are seen
            // by every other user.
            get { return ipt; }
        }
        //hatch names
        static HashSet<string> ipt = new HashSet<string>() { 
            global::ResourceStrings.GetString(417746605), global::ResourceStrings.GetString(417746641), 
            global::ResourceStrings.GetString(417746629), global::ResourceStrings.GetString(417746634), 
            global::ResourceStrings.GetString(417746687), global::ResourceStrings.GetString(417746668), 
            global::ResourceStrings.GetString(417746449), global::ResourceStrings.GetString(417746438), 
            global::ResourceStrings.GetString(417746443), global::ResourceStrings.GetString(417746488), 
            global::ResourceStrings.GetString(417746477), global::ResourceStrings.GetString(417746515), 
            global::ResourceStrings.GetString(417746498), global::ResourceStrings.GetString(417746551), 
            global::ResourceStrings.GetString(417746534), global::ResourceStrings.GetString(417746837), 
            global::ResourceStrings.GetString(417746843), global::ResourceStrings.GetString(417746826), 
            global::ResourceStrings.GetString(417746873), global::ResourceStrings.GetString(417746856), 
            global::ResourceStrings.GetString(417746911), global::ResourceStrings.GetString(417746893), 
            global::ResourceStrings.GetString(417746935), global::ResourceStrings.GetString(417746939), 
            global::ResourceStrings.GetString(417746927), global::ResourceStrings.GetString(417746717), 
            global::ResourceStrings.GetString(417746688), global::ResourceStrings.GetString(417746699), 
            global::ResourceStrings.GetString(417746751), global::ResourceStrings.GetString(417746722), 
            global::ResourceStrings.GetString(417746775), global::ResourceStrings.GetString(417746778), 
            global::ResourceStrings.GetString(417746766), global::ResourceStrings.GetString(417746803), 
            global::ResourceStrings.GetString(417746790), global::ResourceStrings.GetString(417746794), 
            global::ResourceStrings.GetString(417746078), global::ResourceStrings.GetString(417746051), 
            global::ResourceStrings.GetString(417746101), global::ResourceStrings.GetString(417746105), 
            global::ResourceStrings.GetString(417746093), global::ResourceStrings.GetString(417746129), 
            global::ResourceStrings.GetString(417746126), global::ResourceStrings.GetString(417746171), 
            global::ResourceStrings.GetString(417745936), global::ResourceStrings.GetString(417745933), 
            global::ResourceStrings.GetString(417745978), global::ResourceStrings.GetString(417746007), 
            global::ResourceStrings.GetString(417745996), global::ResourceStrings.GetString(417746041), 
            global::ResourceStrings.GetString(417746326), global::ResourceStrings.GetString(417746307), 
            global::ResourceStrings.GetString(417746360), global::ResourceStrings.GetString(417746389), 
            global::ResourceStrings.GetString(417746370), global::ResourceStrings.GetString(417746431), 
            global::ResourceStrings.GetString(417746402), global::ResourceStrings.GetString(417746198), 
            global::ResourceStrings.GetString(417746200), global::ResourceStrings.GetString(417746179), 
            global::ResourceStrings.GetString(417746231), global::ResourceStrings.GetString(417746212), 
            global::ResourceStrings.GetString(417746217), global::ResourceStrings.GetString(417746270), 
            global::ResourceStrings.GetString(417746242), global::ResourceStrings.GetString(417746294), 
            global::ResourceStrings.GetString(417746298), global::ResourceStrings.GetString(417746286), 
            global::ResourceStrings.GetString(417745555) };

		/// <summary>
		/// Serializes an object.
		/// </summary>
		/// <param name="info">Serialization info.</param>
		/// <param name="context">Streaming context.</param>
		public override void GetObjectData(SerializationInfo info, StreamingContext context)
		{
			base.GetObjectData(info, context);
			// Keys and value types must stay in step with the deserialization constructor.
			info.AddValue(global::ResourceStrings.GetString(417746576), HatchName);
			info.AddValue(global::ResourceStrings.GetString(417746561), HatchScale);
			info.AddValue(global::ResourceStrings.GetString(417746611), HatchAngle);
		}

        /// <summary>
        /// Name of hatch pattern.
        /// </summary>
        public string HatchName
		{
			get { return hatchName; }
			// Any change to the pattern forces the geometry to be regenerated and recompiled on
			// the next update.
			set { hatchName = value;  RegenMode = regenType.RegenAndCompile; }
		}

		/// <summary>
		/// Hatch scale factor.
		/// </summary>
		public double HatchScale
		{
			get { return hatchScale; }
			set { hatchScale = value; RegenMode = regenType.RegenAndCompile; }
		}

		/// <summary>
		/// Hatch angle in degrees.
		/// </summary>
		public double HatchAngle
		{
			get { return hatchAngle; }
			set { hatchAngle = value; RegenMode = regenType.RegenAndCompile; }
		}

		internal bool IsDefaultHatch()
		{
			// A null or empty name counts as the default, so a newly built region with no name set
			// is filled solid.
			return System.String.IsNullOrEmpty(HatchName) || (HatchName == global::ResourceStrings.GetString(417746605));
		}

        /// <summary>
        /// Regenerates entity.
        /// </summary>
        /// <param name="data">Regen Data.</param>
        public override void Regen(RegenParams data)
        {
            // Only the default hatch, an empty name or the first predefined name, is handled here
            // as a solid fill of all contours; any named pattern is left to the base region.
            if (!IsDefaultHatch())
            {
                base.Regen(data);
                return;
            }

            List<Point3D> vrts = new List<Point3D>();
            List<IndexTriangle> trns = new List<IndexTriangle>();
            List<IndexLine> sgms = new List<IndexLine>();

            // Each contour is triangulated separately with indices starting at zero; adding the
            // count of vertices already collected makes the indices point into the combined array.
            // For example, with a first contour of 10 vertices, index 3 of the second contour
            // becomes 13.
            int shift = 0; // to account for edges of different curves
            Plane plane = null;

            for (int i = 0; i < ContourList.Count; i++)
            {
                // Updates one closed curve at a time
                Region factoryRegion;
                // The first contour fixes the plane and later contours reuse it, so all pieces lie
                // in one plane and their combined geometry stays flat.
                if (i == 0)
                {
                    factoryRegion = new Region(ContourList[i]);
                    plane = factoryRegion.Plane;
                }
                else
                    factoryRegion = new Region(ContourList[i], plane);

                factoryRegion.Regen(data);

                vrts.AddRange(factoryRegion.Vertices);
                foreach (var trn in factoryRegion.Triangles)
                {
                    // Offsetting changes the triangles of the temporary region in place; that
                    // region is dropped after this loop, so the change does not leak.
                    trn.V1 += shift;
                    trn.V2 += shift;
                    trn.V3 += shift;
                }

                trns.AddRange(factoryRegion.Triangles);
                foreach (var sgm in factoryRegion.Edges)
                {
                    sgm.V1 += shift;
                    sgm.V2 += shift;
                }

                sgms.AddRange(factoryRegion.Edges);
                // Shift must grow only after this contour's triangles and edges are offset,
                // otherwise they would skip its own vertices.
                shift += factoryRegion.Vertices.Length;
            }

            Vertices = vrts.ToArray();
            Triangles = trns.ToArray();
            Edges = sgms.ToArray();
            UpdateBoundingBox(data);
            RegenMode = regenType.Regenerated;
        }

        /// <summary>
        /// Estimates an approximate of the bounding box of entity without the need of geometrical entities.
        /// </summary>        
        public override Point3D[] EstimateBoundingBox(Dictionary<string, Block> blocks)
        {
            // The default fill estimates from the contour curves alone; each contour is cast to
            // Entity, so every curve in the list must also be an entity.
            if (!IsDefaultHatch())
            {
                return base.EstimateBoundingBox(blocks);
            }
            
            List<Point3D> Result = new List<Point3D>();

            foreach (ICurve curve in ContourList)
            {
                Result.AddRange(((Entity)curve).EstimateBoundingBox(blocks));
            }

            return Result.ToArray();
        }

        protected override void DrawForSelection(GfxDrawForSelectionParams data)
        {
            // Selection by region draws the filled faces so the whole interior counts as a hit;
            // other selection modes use the base behavior.
            if (data.ActionMode == actionType.SelectByRegion )
            {
				base.Draw(data);
            }
            else
				base.DrawForSelection(data);
        }

        protected override void Draw(DrawParams data)
        {
            // A single contour has no holes, so it is drawn directly without the stencil passes.
            if (ContourList.Count > 1)
            {
                RenderContextBase rc = data.RenderContext;

                // Every push here must be matched by a pop before returning; the shader is pushed
                // and popped around each pass, once after the first pass and once at the end, so the
                // state stack depends on this exact order.
                rc.PushShader();
                rc.PushDepthStencilState();

                rc.SetShader(shaderType.Default);
                // The first pass only builds the stencil mask, so color writes are off until the
                // mask is complete.
                rc.SetColorMask(new colorMaskFlags()); //disable writing to color buffer.

                // The stencil starts at zero so the invert pass below leaves a nonzero value only
                // where an odd number of contour faces overlap; holes, covered twice, return to
                // zero and stay unfilled.
                rc.ClearDepthStencil(false, true, 0); // Clears the stencil

                // Draws the faces if the depth test succeded
                rc.SetState(depthStencilStateType.DepthTestLessEqual_NoDepthWrite_StencilInvert); // Modifies the stencil 

                rc.PushRasterizerState();
                rc.SetState(rasterizerStateType.ShadowPassFront);

                base.Draw(data);

                rc.PopRasterizerState();
                rc.PopShader();
                rc.PushShader();

                // Draws the color buffer
                rc.SetColorMask(colorMaskFlags.Red | colorMaskFlags.Green | colorMaskFlags.Blue | colorMaskFlags.Alpha);

                // Clear the stencil where the result is 0
                rc.SetState(depthStencilStateType.StencilNotEqualZero_ClearToZero); // Modifies the stencil                         

                // Second pass paints color only where the stencil is nonzero and resets those
                // pixels to zero, so the stencil is clean for the next entity without another
                // clear.
                base.Draw(data);

                rc.PopDepthStencilState();
                rc.PopShader();
            }
            else
                base.Draw(data);
        }

		public override object Clone()
		{
			return new HatchRegion(this);
		}
	}
}
