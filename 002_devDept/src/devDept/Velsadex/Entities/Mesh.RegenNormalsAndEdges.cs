/*
 * Builds and maintains the derived data of a triangle mesh: typed triangles, normals, edge lines,
 * hit tests and conversions to other entity types. Regen first classifies the mesh from the
 * runtime types of its first vertex and first triangle. It then fills the normal and edge caches,
 * but only when they are null. UpdateNormals and ComputeEdges both dispatch on that classification
 * and on the averaging and edge-style settings. Edge extraction reads one shared table of unique
 * edges, which is built on demand and cleared by the weld methods together with the cached edges.
 * TransformBy, FlipNormal and the weld methods keep winding, normals and the regen mode consistent
 * with each other.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using devDept.Graphics;
using devDept.Geometry;
using devDept.Velsadex.Fem;

namespace devDept.Velsadex.Entities
{
	/// <summary>
	/// Mesh class.
	/// </summary>
    public partial class Mesh : Entity,  IFace, IFaceSelectable, ISelectableEntity
    {
		#region Adding triangles
		/// <summary>
		/// Takes the extra indices for a new triangle from modelTriangle: texture indices T1..T3
		/// for RichPlain, and texture plus normal indices for RichSmooth. Every other nature passes
		/// zeros. The casts throw if modelTriangle is not of the type that the mesh nature implies.
		/// </summary>
		private static void AddTriangleWithAttributes(Mesh mesh, int v1, int v2, int v3, List<IndexTriangle> tris, IndexTriangle modelTriangle)
		{
			int g1 = 0, g2 = 0, g3 = 0;
			int n1 = 0, n2 = 0, n3 = 0;

			switch (mesh.Nature)
			{
				case natureType.RichPlain:					
					RichTriangle t = (RichTriangle)modelTriangle;
					g1 = t.T1;
					g2 = t.T2;
					g3 = t.T3;
					break;
				case natureType.RichSmooth:
					RichSmoothTriangle rst = (RichSmoothTriangle)modelTriangle;
					g1 = rst.T1;
					g2 = rst.T2;
					g3 = rst.T3;
					n1 = rst.N1;
					n2 = rst.N2;
					n3 = rst.N3;					
					break;
			}
			// The g and n values matter only to the rich cases of AddTypedTriangle; every other
			// case ignores them.
			AddTypedTriangle(mesh, v1, v2, v3, tris, g1, g2, g3, n1, n2, n3);
		}

		/// <summary>
		/// Same as AddTriangleWithAttributes with all extra indices zero, so rich triangles built
		/// here point at texture and normal slot 0.
		/// </summary>
		private static void AddPlainTriangle(Mesh mesh, int v1, int v2, int v3, List<IndexTriangle> tris)
		{
			AddTypedTriangle(mesh, v1, v2, v3, tris, 0, 0, 0, 0, 0, 0);			
		}

		/// <summary>
		/// Creates the appropriate type of triangle.
		/// From mesh.Nature it determines which constructor to use to create a new triangle and the new triangle is added to the provided collection.
		/// </summary>
		private static void AddTypedTriangle(Mesh mesh, int v1, int v2, int v3, List<IndexTriangle> tris, int g1, int g2, int g3, int n1, int n2, int n3)
		{
			// Color natures take the mesh color. Multicolor natures build uncolored IndexTriangle
			// and SmoothTriangle types, because their per-vertex colors come from PointRGB
			// vertices rather than from the triangles.
			switch (mesh.Nature)
			{
				case natureType.Plain:					
					tris.Add(new IndexTriangle(v1,v2,v3));					
					break;
				case natureType.ColorPlain:					
					tris.Add(new ColorTriangle(v1, v2, v3, mesh.Color));
					break;
				case natureType.MulticolorPlain:					
					tris.Add(new IndexTriangle(v1,v2,v3));
					break;
				case natureType.RichPlain:					
					tris.Add(new RichTriangle(v1, v2, v3, g1, g2, g3));
					break;
				case natureType.Smooth:					
					tris.Add(new SmoothTriangle(v1, v2, v3));
					break;
				case natureType.ColorSmooth:					
					tris.Add(new ColorSmoothTriangle(v1, v2, v3, mesh.Color));					
					break;
				case natureType.MulticolorSmooth:					
					tris.Add(new SmoothTriangle(v1, v2, v3));					
					break;
				case natureType.RichSmooth:					
					// The RichSmoothTriangle constructor takes the normal indices before the
					// texture indices, which is the reverse of this method's parameter order.
					tris.Add(new RichSmoothTriangle(v1, v2, v3, n1, n2, n3, g1, g2, g3));
					break;
				default:					
					tris.Add(new IndexTriangle(v1, v2, v3));					
					break;
			}
		}
		#endregion

		#region Intersect

		/// <summary>
		/// Overridden. Evaluates if entity is inside or crossing a Frustum.
		/// </summary>
		/// <param name="data">the frustum params</param>
		/// <returns>True if the entity is at least partially inside the frustum.</returns>
		protected internal override bool InsideOrCrossingFrustum(FrustumParams data)
		{
            // Culls the triangles first.
            if (!EvaluateIntersectTriangles(data))
                return false;

            // This line is reached only when triangles count in the current display mode, so the
            // triangle-based test decides the result.
            return UtilityEx.InsideOrCrossingFrustum(data, Vertices, TriangleIndices);
		}

        /// <summary>
        /// Overridden. Evaluates if entity is inside or crossing polygon defined in normalized screen space coordinates.
        /// </summary>
        /// <remarks>
        /// <para>View polygons can be used to zoom or select objects.</para>
        /// </remarks>
        /// <param name="data">Provides all the data needed to perform the query.</param>
        /// <returns>True if the curve is at least partially inside.</returns>
        protected internal override bool InsideOrCrossingScreenPolygon(ScreenPolygonParams data)
        {
            // Culls the triangles first.
            if (!EvaluateIntersectTriangles(data))
                return false;

            // Same gating as the frustum test, but the check runs against a polygon in normalized
            // screen space.
            return UtilityEx.InsideOrCrossingScreenPolygon(this.Vertices, TriangleIndices, data);
        }

		/// <summary>
		/// Overridden. Used internally by some engines.
		/// </summary>
		protected internal override bool ThroughTriangle(FrustumParams data)
		{
			return ThroughTriangle(data, Vertices, TriangleIndices);
		}

		/// <summary>
		/// Overridden. Used internally by some engines.
		/// </summary>
		protected internal override bool ThroughTriangleScreenPolygon(ScreenPolygonParams data)
        {
			return ThroughTriangle(Vertices, TriangleIndices, data);
		}

        /// <summary>
		/// Tells if edges of the entity need to be considered during InsideOrCrossing* tests.
		/// This mainly depends on the display mode setting.
		/// If DisplayMode is not Wireframe edges are not considered.
		/// </summary>
		protected override bool EvaluateIntersectEdges(FrustumParams data)
        {
            // Edges are tested only in wireframe mode with internal wires hidden. This is the
            // exact complement of EvaluateIntersectTriangles, so in any mode exactly one of the
            // two tests applies.
            return data.DisplayMode == displayType.Wireframe && !data.ViewportLayout.Wireframe.ShowInternalWires;
        }

         /// <summary>
		/// Tells if triangles of the entity need to be considered during InsideOrCrossing* tests.
		/// This mainly depends on the display mode setting
		/// </summary>
		protected override bool EvaluateIntersectTriangles(FrustumParams data)
        {
            // Triangles count in every shaded mode, and also in wireframe when internal wires are
            // shown.
            return data.DisplayMode != displayType.Wireframe || data.ViewportLayout.Wireframe.ShowInternalWires;
        }

		/// <summary>
		/// Evaluates if the edges of the entity are inside or crossing a frustum.
		/// </summary>
		internal override bool EvaluateEdgesInFrustum(FrustumParams data)
		{
			if (!EvaluateIntersectEdges(data))
				return false;

			// When a transformation is present, both endpoints are transformed before testing, so
			// the frustum is compared with the placed geometry rather than the raw vertices.
			Transformation tmpTransformation = data.Transformation;

			if (tmpTransformation == null)
			{
				// Stops at the first edge that touches the frustum. A mesh with no cached edges
				// yields false.
				foreach (IndexLine item in this.Edges)
				{
					if (Geometry.Utility.IsSegmentInsideOrCrossing(data.Frustum, new Segment3D(this.Vertices[item.V1], this.Vertices[item.V2])))
						return true;
				}
			}
			else
			{
                foreach (IndexLine item in this.Edges)
				{
					if (Geometry.Utility.IsSegmentInsideOrCrossing(data.Frustum, new Segment3D(tmpTransformation*this.Vertices[item.V1], tmpTransformation*this.Vertices[item.V2])))
						return true;
				}
			}
			
			return false;
		}

        /// <summary>
        /// Evaluates if the edges of the entity are inside or crossing polygon defined in normalized screen space coodinates.
        /// </summary>
        /// <param name="data">Provides all the data needed to perform the query.</param>
        /// <returns>True if the edges are at least partially inside.</returns>
        internal override bool EvaluateEdgesInScreenPolygon(ScreenPolygonParams data)
        {
            if (!EvaluateIntersectEdges(data))
                return false;

            // Mirrors EvaluateEdgesInFrustum, but each segment is tested against the screen
            // polygon.
            Transformation tmpTransformation = data.Transformation;

            if (tmpTransformation == null)
            {
                foreach (IndexLine item in this.Edges)
                {
                    if (UtilityEx.InsideOrCrossingScreenPolygon(this.Vertices[item.V1], this.Vertices[item.V2], data))
                        return true;
                }
            }
            else
            {
                foreach (IndexLine item in this.Edges)
                {
                    if (UtilityEx.InsideOrCrossingScreenPolygon(tmpTransformation * this.Vertices[item.V1], tmpTransformation * this.Vertices[item.V2], data))
                        return true;
                }
            }

            return false;
        }

		#endregion

		#region Regen

		/// <summary>
		/// Forces a regen of the mesh.
		/// </summary>
		public override void Regen(RegenParams data)
		{
            // Nature must be set before UpdateNormals, because both the normal strategy and the
            // triangle casts depend on it.
            DetectNature();

            // Undefined remains when the vertex/triangle type pair matches no case in
            // DetectNature, or when DetectNature returned early on an empty mesh that was never
            // classified.
            if (Nature == natureType.Undefined)
                throw new VelsadexException(ResourceStrings.fiz(1484010133));

            // Normals and edges are caches. They are rebuilt only when something has set them to
            // null, as Weld does for the edges.
            if (CachedNormals == null)
                UpdateNormals();

			if (CachedEdges == null)
				ComputeEdges();

            // Drops face data except for faces that are currently selected.
            if (Faces != null)
                Faces.ClearIfNotSelected(GetSelectionItems());

			base.Regen(data);
		}

		/// <summary>
		/// Rebuilds the unique-edge table that the edge builders read. In lightweight mode this is
		/// skipped unless force is true; GetEdgeLines and GetSharpEdges pass true when the table is
		/// missing.
		/// </summary>
		internal void UpdateSharedEdges(bool force)
		{
			if (force || !LightWeight)
				edgesWithoutDuplicates = Geometry.Utility.GetEdgesWithoutDuplicates(this.TriangleIndices, this.Vertices.Length);
		}

        /// <summary>
        /// Classification reads only Vertices[0] and TriangleIndices[0], so a mesh mixing triangle
        /// types is classified by its first triangle. Except for FemTriangle, the type comparisons
        /// are exact, so a subclass of one of the listed triangle types matches no case and leaves
        /// Nature unchanged.
        /// </summary>
        private void DetectNature()
        {
            if (Vertices == null || Vertices.Length == 0 || Vertices[0] == null ||
                TriangleIndices == null || TriangleIndices.Length == 0 || TriangleIndices[0] == null)
                return;

            // FemTriangle is tested with "is" and ahead of the color check, so any FEM triangle,
            // including a subclass, makes the mesh Plain.
            if (TriangleIndices[0] is FemTriangle)
            {
                entityNature = entityNatureType.Polygon;
                this.Nature = natureType.Plain;
                return;
            }

            // checks if the mesh has colors associated to each vertex
            bool hasColors = (Vertices[0] is PointRGB);

            // The color flag and the exact triangle type together pick the nature. For example,
            // PointRGB vertices with plain IndexTriangle give MulticolorPlain, while PointRGB
            // vertices with a ColorTriangle match no branch.
            if (!hasColors && (TriangleIndices[0]).GetType() == typeof(IndexTriangle))
            {
                entityNature = entityNatureType.Polygon;
                this.Nature = natureType.Plain;
            }
            else if (!hasColors && (TriangleIndices[0]).GetType() == typeof(ColorTriangle))
            {
                entityNature = entityNatureType.RichPolygon;
                this.Nature = natureType.ColorPlain;
            }
            else if (hasColors && (TriangleIndices[0]).GetType() == typeof(IndexTriangle))
            {
                entityNature = entityNatureType.RichPolygon;
                this.Nature = natureType.MulticolorPlain;
            }
            else if (!hasColors && (TriangleIndices[0]).GetType() == typeof(RichTriangle))
            {
                entityNature = entityNatureType.RichPolygon;
                this.Nature = natureType.RichPlain;
            }
            else if (!hasColors && (TriangleIndices[0]).GetType() == typeof(SmoothTriangle))
            {
                entityNature = entityNatureType.Polygon;
                this.Nature = natureType.Smooth;
            }
            else if (!hasColors && (TriangleIndices[0]).GetType() == typeof(ColorSmoothTriangle))
            {
                entityNature = entityNatureType.RichPolygon;
                this.Nature = natureType.ColorSmooth;
            }
            else if (hasColors && (TriangleIndices[0]).GetType() == typeof(SmoothTriangle))
            {
                entityNature = entityNatureType.RichPolygon;
                this.Nature = natureType.MulticolorSmooth;
            }
            else if (!hasColors && (TriangleIndices[0]).GetType() == typeof(RichSmoothTriangle))
            {
                entityNature = entityNatureType.RichPolygon;
                this.Nature = natureType.RichSmooth;
            }
        }

		#endregion

		#region Normals

		/// <summary>
		/// Recalculates normals after change of vertex positions.
		/// </summary>
		public virtual void UpdateNormals()
		{
			// Plain natures store one normal per triangle, indexed by triangle. Smooth natures
			// store per-corner normals that the triangles reference through N1..N3.
			switch (Nature)
			{
				case natureType.Plain:
				case natureType.ColorPlain:
				case natureType.MulticolorPlain:
				case natureType.RichPlain:
					CachedNormals = GetFaceNormals(); 
					break;
				default:
					{
						// If normalAveraging is neither of these two values, CachedNormals is left
						// as it was.
						switch (normalAveraging)
						{
							case normalAveragingType.Averaged:
								AverageNormals();
								break;
							case normalAveragingType.AveragedByAngle:
								ComputeAngleNormals();
								break;
						}
						break;
					}
			}

			// A None mode is raised to CompileOnly so the new normals are uploaded; any other mode
			// already set is left as is.
			if (RegenMode == regenType.None)
				RegenMode = regenType.CompileOnly;
		}

		/// <summary>
		/// Gives each triangle corner a normal that is averaged only with neighbours within
		/// creaseAngle. For each vertex, the incident triangles are walked in order. The current
		/// triangle collects every later, unfinished neighbour whose face normal is within the
		/// crease of its own face normal. Each resulting group gets one shared normal, and every
		/// member corner points at it.
		/// </summary>
		internal void ComputeAngleNormals()
		{
			// Per-corner flags: 0 means untouched, listed means the corner joined the group being
			// built, and compiled means the corner already has its normal index assigned.
			const byte listed = 1;
			const byte compiled = 2;

            Vector3D[] triangleNormals = GetFaceNormals();

			// set of triangles each vertex belongs to
			List<TriangleVertexRef>[] tByV = new List<TriangleVertexRef>[Vertices.Length];

            // Each vertex gets a list of the triangles that use it; a triangle appears once in
            // each of its three vertices' lists.
            for (int vi = 0; vi < Vertices.Length; vi++)
            {
                tByV[vi] = new List<TriangleVertexRef>();
            }

			for (int ti = 0; ti < TriangleIndices.Length; ti++)
			{
				IndexTriangle t = TriangleIndices[ti];
				tByV[t.V1].Add(new TriangleVertexRef(ti));
				tByV[t.V2].Add(new TriangleVertexRef(ti));
				tByV[t.V3].Add(new TriangleVertexRef(ti));
			}

            // The crease comparison is done on cosines. For example, a crease of 30° gives 0.866;
            // two unit face normals 20° apart have a dot product of 0.94, which is greater, so
            // they share a normal, while 40° gives 0.766 and they stay separate.
            double maxAngle = Math.Cos(creaseAngle);

			// Each triangle corner adds at most one entry, so three per triangle is an upper bound
			// on the capacity.
			List<Vector3D> newNormals = new List<Vector3D>(TriangleIndices.Length * 3);

			for (int vi = 0; vi < tByV.Length; vi++)
			{
				int count = tByV[vi].Count;

				// loop each triangle sharing the vertex
				for (int ti = 0; ti < count; ti++)
				{
					TriangleVertexRef f0 = tByV[vi][ti];

					if (f0.Flags == compiled)
						continue;

					Vector3D normal0 = triangleNormals[f0.Index];
					Vector3D avgNormal0 = normal0;

					bool halfAveraged = false;

					// second loop
					for (int sti = ti + 1; sti < count; sti++)
					{
						TriangleVertexRef f1 = tByV[vi][sti];

						if (f1.Flags == compiled)
							continue;

						Vector3D normal1 = triangleNormals[f1.Index];
                        // Both face normals are unit length, so this dot product is the cosine of
                        // the angle between the faces.
                        double angle = normal0.X * normal1.X + normal0.Y * normal1.Y + normal0.Z * normal1.Z;

						// The comparison uses the seed triangle's own normal, not the running
						// average, so grouping is measured against the seed only.
						if (angle > maxAngle)
						{
							avgNormal0 = avgNormal0 + normal1;

							tByV[vi][ti] = new TriangleVertexRef(f0.Index, listed);
							tByV[vi][sti] = new TriangleVertexRef(f1.Index, listed);

							halfAveraged = true;
						}
					}

					// The assignment loop starts at ti, so the seed corner, which was also marked
					// listed, gets the shared index too.
					if (halfAveraged)
					{
						avgNormal0.Normalize();

						// The averaged normal is appended lazily on the first listed corner, so a
						// group adds exactly one entry.
						int bestNormalIndex = -1;

						// Corners marked listed can only come from this seed's pass, because each
						// pass turns every corner it listed into compiled.
						for (int sti = ti; sti < count; sti++)
						{
							TriangleVertexRef f1 = tByV[vi][sti];

							if (f1.Flags == listed)
							{
								if (bestNormalIndex == -1)
								{
									newNormals.Add(avgNormal0);
									bestNormalIndex = newNormals.Count - 1;
								}

								switch (Nature)
								{
									case natureType.Smooth:
									case natureType.ColorSmooth:
									case natureType.MulticolorSmooth:
									case natureType.RichSmooth:
										{
											if (TriangleIndices[f1.Index].V1 == vi)
											{
												((SmoothTriangle)TriangleIndices[f1.Index]).N1 = bestNormalIndex;
											}
											else if (TriangleIndices[f1.Index].V2 == vi)
											{
												((SmoothTriangle)TriangleIndices[f1.Index]).N2 = bestNormalIndex;
											}
											else
											{
												((SmoothTriangle)TriangleIndices[f1.Index]).N3 = bestNormalIndex;
											}
											break;
										}
								}

								tByV[vi][sti] = new TriangleVertexRef(f1.Index, compiled);
							}
						}
					}
					else
					{
						// A corner with no neighbour inside the crease keeps its own face normal
						// as a new, unshared entry.
						TriangleVertexRef f = tByV[vi][ti];
						newNormals.Add(triangleNormals[f.Index]);

						int cnt = newNormals.Count - 1;

						if (TriangleIndices[f.Index].V1 == vi)
						{
							((SmoothTriangle)TriangleIndices[f.Index]).N1 = cnt;
						}
						else if (TriangleIndices[f.Index].V2 == vi)
						{
							((SmoothTriangle)TriangleIndices[f.Index]).N2 = cnt;
						}
						else
						{
							((SmoothTriangle)TriangleIndices[f.Index]).N3 = cnt;
						}

						tByV[vi][ti] = new TriangleVertexRef(f.Index, compiled);
					}
				}
			}
			// Each triangle's N1..N3 now index into this array, in the order the groups were
			// created.
			CachedNormals = newNormals.ToArray();
		}

		/// <summary>
		/// Gives every vertex one normal: the normalized sum of the unit face normals of its
		/// triangles, shared by all corners at that vertex. For example, faces with normals (0,0,1)
		/// and (1,0,0) give about (0.707, 0, 0.707).
		/// </summary>
		internal void AverageNormals()
		{
            Vector3D[] triangleNormals = GetFaceNormals();

			// set of triangles each vertex belongs to
			List<TriangleVertexRef>[] tByV = new List<TriangleVertexRef>[Vertices.Length];

            for (int vi = 0; vi < Vertices.Length; vi++)
            {
                tByV[vi] = new List<TriangleVertexRef>();
            }

			for (int ti = 0; ti < TriangleIndices.Length; ti++)
			{
				IndexTriangle t = TriangleIndices[ti];
				tByV[t.V1].Add(new TriangleVertexRef(ti));
				tByV[t.V2].Add(new TriangleVertexRef(ti));
				tByV[t.V3].Add(new TriangleVertexRef(ti));
			}

			List<Vector3D> newNormals = new List<Vector3D>(TriangleIndices.Length * 3);

			for (int vi = 0; vi < tByV.Length; vi++)
			{
				int count = tByV[vi].Count;
				
				// A vertex used by no triangle keeps a zero vector and adds no entry, so
				// CachedNormals has one entry per used vertex, ordered by vertex index.
				Vector3D normal = new Vector3D();

				// loop each triangle sharing the vertex
				for (int ti = 0; ti < count; ti++)
				{
					TriangleVertexRef f = tByV[vi][ti];

					Vector3D triangleNormal = triangleNormals[f.Index];

					normal += triangleNormal;
				}

				normal.Normalize();

				int normalIndex = -1;

				for (int ti = 0; ti < count; ti++)
				{
					TriangleVertexRef f = tByV[vi][ti];

					// The normal is appended only once per vertex, on the first incident corner.
					// Each of the remaining corners reuses that index.
					if (normalIndex == -1)
					{
						newNormals.Add(normal);
						normalIndex = newNormals.Count - 1;
					}

					// setting new normals
					if (TriangleIndices[f.Index].V1 == vi)
					{
						((SmoothTriangle)TriangleIndices[f.Index]).N1 = normalIndex;
					}
					else if (TriangleIndices[f.Index].V2 == vi)
					{
						((SmoothTriangle)TriangleIndices[f.Index]).N2 = normalIndex;
					}
					else
					{
						((SmoothTriangle)TriangleIndices[f.Index]).N3 = normalIndex;
					}
				}
			}
			CachedNormals = newNormals.ToArray();
		}

		/// <summary>
		/// Returns one unit normal per triangle, in TriangleIndices order.
		/// </summary>
		internal Vector3D[] GetFaceNormals()
		{
			return ComputeFaceNormals(this.TriangleIndices, this.Vertices);
		}

		/// <summary>
		/// The normal is the cross product (A−C)×(B−A), which equals (B−A)×(C−A), so a triangle
		/// wound counter-clockwise when seen from a point faces that point. For example, A=(0,0,0),
		/// B=(1,0,0), C=(0,1,0) gives (0,0,1).
		/// </summary>
		private static Vector3D[] ComputeFaceNormals(IList<IndexTriangle> triangles, Point3D[] vertices)
		{
			int tsCount = triangles.Count;

			Vector3D[] tNorm = new Vector3D[tsCount];

			for (int tri = 0; tri < tsCount; tri++)
			{
				IndexTriangle t = triangles[tri];
				Point3D a = vertices[t.V1];
				Point3D b = vertices[t.V2];
				Point3D c = vertices[t.V3];
				double[] e1 = { a.X - c.X, a.Y - c.Y, a.Z - c.Z };
				double[] e2 = { b.X - a.X, b.Y - a.Y, b.Z - a.Z };

				tNorm[tri] = new Vector3D((e1[1] * e2[2]) - (e1[2] * e2[1]), (e1[2] * e2[0]) - (e1[0] * e2[2]), (e1[0] * e2[1]) - (e1[1] * e2[0]));

				// A degenerate triangle has a zero-length cross product that cannot be normalized,
				// so it gets the X axis instead.
				if (!tNorm[tri].Normalize())
					tNorm[tri] = Vector3D.AxisX;
			}
			return tNorm;
		}

		#endregion

		#region Edges

		/// <summary>
		/// Forces a computation of edges (visible polyline).
		/// </summary>
		public virtual void ComputeEdges()
		{
			// A None mode is raised to CompileOnly so the new edge lines are uploaded; any other
			// mode already set is left as is.
			ComputeEdgesByStyle();

			if (RegenMode == regenType.None)
				RegenMode = regenType.CompileOnly;
		}

        /// <summary>
        /// Computes edges array.
        /// </summary>
        private void ComputeEdgesByStyle()
        {
            // Lightweight meshes build no edge lines, and CachedEdges stays as it was.
            if (LightWeight)
                return;

            // Free keeps the boundary edges, meaning edges used by only one triangle. Sharp also
            // keeps shared edges that fold more than creaseAngle. None leaves CachedEdges
            // unchanged.
            switch (edgeStyle)
            {
                case edgeStyleType.Free:
                    CachedEdges = GetEdgeLines(TriangleIndices, false);
                    break;
                case edgeStyleType.Sharp:
                    CachedEdges = GetSharpEdges(creaseAngle, TriangleIndices, Vertices);
                    break;
                case edgeStyleType.None:
                    break;
            }
        }

		/// <summary>
		/// Computes edges for free meshes.
		/// </summary>
		/// <param name="triangles">Triangles list.</param>
		/// <param name="addMotifs">True for add motifs to edges.</param>
		/// <returns>Edges array.</returns>
		private IndexLine[] GetEdgeLines(IList<IndexTriangle> triangles, bool addMotifs)
		{
			// In the unique-edge table, columns 0 and 1 hold the edge's vertices, column 2 holds
			// one triangle using the edge, and column 3 holds a second triangle or -1.
			if (edgesWithoutDuplicates == null)
				UpdateSharedEdges(true);

			return BuildEdgeLines(triangles, addMotifs);
		}

		/// <summary>
		/// Flip normal of triangles which seems to be outward (on the highest vertex).
		/// </summary>
		public void FlipOutward()
		{
			// Finds the triangle that holds the highest vertex in Z. When several vertices tie,
			// the first triangle reached keeps it.
			double maxZ = double.MinValue;
			int index = 0;

			for (int i = 0; i < TriangleIndices.Length; i++)
			{
				IndexTriangle t = TriangleIndices[i];

				if (Vertices[t.V1].Z > maxZ)
				{
					maxZ = Vertices[t.V1].Z;
					index = i;
				}

				if (Vertices[t.V2].Z > maxZ)
				{
					maxZ = Vertices[t.V2].Z;
					index = i;
				}

				if (Vertices[t.V3].Z > maxZ)
				{
					maxZ = Vertices[t.V3].Z;
					index = i;
				}
			}

			IndexTriangle t2 = TriangleIndices[index];

			// If that top triangle faces more than 90° away from +Z, it is taken to point inward,
			// and the winding of every triangle is reversed.
			if (Vector3D.AngleBetween(new Vector3D( Vertices[t2.V1], Vertices[t2.V2], Vertices[t2.V3]), Vector3D.AxisZ) > Math.PI * 0.5)
				FlipNormal();
		}

		/// <summary>
		/// Keeps only the edges whose column 3 is -1. With addMotifs, each kept edge is oriented to
		/// run the same way as its triangle's winding.
		/// </summary>
		private IndexLine[] BuildEdgeLines(IList<IndexTriangle> triangles, bool addMotifs)
		{
			List<IndexLine> wire = new List<IndexLine>();

			if (addMotifs)
			{
				for (int i = 0; i < edgesWithoutDuplicates.GetLength(0); i++)
				{
					if (edgesWithoutDuplicates[i, 3] == -1)
					{
						if (IsReversedEdge(triangles[edgesWithoutDuplicates[i, 2]], edgesWithoutDuplicates[i, 0], edgesWithoutDuplicates[i, 1]))
							wire.Add(new IndexLine(edgesWithoutDuplicates[i, 1], edgesWithoutDuplicates[i, 0]));
						else
							wire.Add(new IndexLine(edgesWithoutDuplicates[i, 0], edgesWithoutDuplicates[i, 1]));
					}
				}
			}
			else
			{
				for (int i = 0; i < edgesWithoutDuplicates.GetLength(0); i++)
				{
					if (edgesWithoutDuplicates[i, 3] == -1)
					{
						wire.Add(new IndexLine(edgesWithoutDuplicates[i, 0], edgesWithoutDuplicates[i, 1]));
					}
				}
			}
			return wire.ToArray();
		}

		/// <summary>
		/// Defines which edge direction keeps consistency between triangle and edge normals.
		/// </summary>
		private static bool IsReversedEdge(IndexTriangle triangle, int edgeStart, int edgeEnd)
		{
			// An edge is not reversed when it matches one directed side of the triangle in winding
			// order. For example, for triangle (4,7,9), the edge 9→4 matches V3→V1 and returns
			// false, while 4→9 returns true.
			if (edgeStart == triangle.V1 && edgeEnd == triangle.V2)
			{
				return false;
			}

			if (edgeStart == triangle.V2 && edgeEnd == triangle.V3)
			{
				return false;
			}

			if (edgeStart == triangle.V3 && edgeEnd == triangle.V1)
			{
				return false;
			}

			return true;
		}

		/// <summary>
		/// Computes edges for sharp meshes.
		/// </summary>
		/// <param name="maxEdgeAngle">Edge max angle.</param>
		/// <param name="triangles">Triangles list.</param>
		/// <param name="vertices">Vertices array.</param>
		/// <returns>Edges array.</returns>
		internal IndexLine[] GetSharpEdges(double maxEdgeAngle, IList<IndexTriangle> triangles, Point3D[] vertices)
		{
			// The unique-edge table is built on first use here, just as in GetEdgeLines.
			if (edgesWithoutDuplicates == null)
				UpdateSharedEdges(true);

			return BuildSharpEdgeLines(maxEdgeAngle, triangles, vertices);
		}

		private IndexLine[] BuildSharpEdgeLines(double maxEdgeAngle, IList<IndexTriangle> triangles, Point3D[] vertices)
		{
			List<IndexLine> wire = new List<IndexLine>(edgesWithoutDuplicates.GetLength(0));

			// Fold test example: maxEdgeAngle of π/6 gives 0.866. Faces meeting at 45° have a dot
			// product of 0.707, which is not above 0.866, so their shared edge is drawn.
			double maxAngle = Math.Cos(maxEdgeAngle);

			// Ottiene le normali
			Vector3D[] triangleNormals = ComputeFaceNormals(triangles, vertices);

			// Analizza parte comune a due triangoli
			for (int i = 0; i < edgesWithoutDuplicates.GetLength(0); i++)
			{
				if (edgesWithoutDuplicates[i, 3] == -1)
				{
					// non condivisa tra due triangoli,
					wire.Add(new IndexLine(edgesWithoutDuplicates[i, 0], edgesWithoutDuplicates[i, 1]));
				}
				else
				{
					// condivisa tra due triangoli, calcola il massimo angolo di piegatura					

					double angle = (triangleNormals[edgesWithoutDuplicates[i, 2]]) * (triangleNormals[edgesWithoutDuplicates[i, 3]]);
					// A dot product of exactly cos(maxEdgeAngle) also counts as a fold.
					if (angle <= maxAngle)	// troppo angolata, aggiunge al wireframe
						wire.Add(new IndexLine(edgesWithoutDuplicates[i, 0], edgesWithoutDuplicates[i, 1]));
				}
			}
			return wire.ToArray();
		}
		#endregion

        /// <summary>
        /// Flip normals of all triangles.
        /// </summary>
        public void FlipNormal()
        {
            // Reversing the winding flips the face normals that ComputeFaceNormals will produce,
            // so the cached normals are negated to match.
            UtilityEx.FlipIndexTriangleNormal(TriangleIndices);

            if (CachedNormals != null)
            {
                for (int i = 0; i < CachedNormals.Length; i++)
                    CachedNormals[i].Negate();
            }
        }

        /// <summary>
        /// Rebuilds the vertex, normal and texture-coordinate arrays so they hold only the entries
        /// the triangles reference, in order of first use, and rewrites the triangle indices to
        /// match. For example, if the triangles reference vertices 3, 7 and 3, the new array is
        /// [v3, v7], and those references become 0, 1 and 0. vc, nc and uc size the new arrays, so
        /// each must be at least the number of distinct indices referenced.
        /// </summary>
        internal void RemapVertexData(List<Point3D> vertices, List<PointF> uv, List<Vector3D> normals, int vc, int uc, int nc)
        {
            // -1 marks an original index that has not been copied yet.
            int[] vertexIndexMapping = CreateUnsetIndexMap(vertices.Count);

            this.vertices = new Point3D[vc];

            int totalVertices = 0;

            // setting vertices
            for (int i = 0; i < TriangleIndices.Length; i++)
            {
                // Triangles are rewritten in place, so the old indices are no longer valid after
                // this loop.
                IndexTriangle triangle = TriangleIndices[i];

                triangle.V1 = CopyVertexOnce(triangle.V1, vertices, this.vertices, vertexIndexMapping, ref totalVertices);
                triangle.V2 = CopyVertexOnce(triangle.V2, vertices, this.vertices, vertexIndexMapping, ref totalVertices);
                triangle.V3 = CopyVertexOnce(triangle.V3, vertices, this.vertices, vertexIndexMapping, ref totalVertices);
            }

            // setting normals
            if (normals != null)
            {
                // The map and the running counter are reset, because normals are numbered
                // independently of vertices.
                vertexIndexMapping = CreateUnsetIndexMap(normals.Count);
                totalVertices = 0;

                this.CachedNormals = new Vector3D[nc];

                for (int i = 0; i < TriangleIndices.Length; i++)
                {
                    // Triangles whose N1 is -1 or less are skipped, so their N2 and N3 are left
                    // unmapped.
                    SmoothTriangle triangle = (SmoothTriangle)TriangleIndices[i];

                    if (triangle.N1 > -1)
                    {
                        triangle.N1 = CopyVertexOnce(triangle.N1, normals, this.CachedNormals, vertexIndexMapping, ref totalVertices);
                        triangle.N2 = CopyVertexOnce(triangle.N2, normals, this.CachedNormals, vertexIndexMapping, ref totalVertices);
                        triangle.N3 = CopyVertexOnce(triangle.N3, normals, this.CachedNormals, vertexIndexMapping, ref totalVertices);
                    }
                }
            }

            // setting uv mapping
            if (uv != null && uv.Count > 0)
            {
                // Texture coordinates are remapped only for the two rich natures.
                if (Nature == natureType.RichPlain || Nature == natureType.RichSmooth)
                {
                    vertexIndexMapping = CreateUnsetIndexMap(uv.Count);
                    totalVertices = 0;

                    this.textureCoords = new PointF[uc];

                    for (int i = 0; i < TriangleIndices.Length; i++)
                    {
                        RichSmoothTriangle triangle = (RichSmoothTriangle)TriangleIndices[i];

                        if (triangle.T1 > -1)
                        {
                            triangle.T1 = CopyTextureCoordOnce(triangle.T1, uv, this.textureCoords, vertexIndexMapping, ref totalVertices);
                            triangle.T2 = CopyTextureCoordOnce(triangle.T2, uv, this.textureCoords, vertexIndexMapping, ref totalVertices);
                            triangle.T3 = CopyTextureCoordOnce(triangle.T3, uv, this.textureCoords, vertexIndexMapping, ref totalVertices);
                        }
                    }
                }
            }
        }

        private int[] CreateUnsetIndexMap(int originalListCounnt)
        {
            int[] vertexIndexMapping = new int[originalListCounnt];

            for (int i = 0; i < originalListCounnt; i++)
                vertexIndexMapping[i] = -1;

            return vertexIndexMapping;
        }

        /// <summary>
        /// Copies an original entry into the next free slot the first time it is referenced. Later
        /// references return the same new index. totalVertices is the shared running count of
        /// filled slots.
        /// </summary>
        private int CopyVertexOnce<T>(int originalIndex, List<T> originalVertices, T[] newVertices, int[] vertexIndexMapping, ref int totalVertices) where T:ICloneable
        {
            int newIndex = vertexIndexMapping[originalIndex];

            if (newIndex == -1)
            {
                newVertices[totalVertices] = (T)originalVertices[originalIndex].Clone();
                vertexIndexMapping[originalIndex] = totalVertices++;
                newIndex = vertexIndexMapping[originalIndex];
            }

            return newIndex;
        }

        private int CopyTextureCoordOnce(int originalIndex, List<PointF> originalVertices, PointF[] newVertices, int[] vertexIndexMapping, ref int totalVertices)
        {
            int newIndex = vertexIndexMapping[originalIndex];

            if (newIndex == -1)
            {
                // PointF is a value type, so this assignment already copies it, and no Clone is
                // needed, unlike in CopyVertexOnce.
                newVertices[totalVertices] = originalVertices[originalIndex];
                vertexIndexMapping[originalIndex] = totalVertices++;
                newIndex = vertexIndexMapping[originalIndex];
            }

            return newIndex;
        }

        /// <summary>
		/// Fully transform the mesh by the given transform.
		/// </summary>
		/// <param name="transform"></param>
		public override void TransformBy(Transformation transform)
		{
            TransformAllVertices(transform);

            // A mirroring transform would turn the faces inside out, so the winding is reversed to
            // keep normals facing outward.
            if (transform.IsReversed())
            {
                UtilityEx.FlipIndexTriangleNormal(TriangleIndices);
            }

            // Existing normals are transformed in place, which only needs a recompile. Without
            // them, a full regen is requested so they get computed.
            if (CachedNormals != null)
            {
                Geometry.Utility.TransformNormals(transform, CachedNormals);
                
                // update transformed vertices
                if (RegenMode == regenType.None)
                    RegenMode = regenType.CompileOnly;

                // The cached transformed box is cleared so it is rebuilt from the moved vertices.
                UpdateBoundingBox(null);
                
                cachedBoxWithTransf = null;
            }
            else
            {
                RegenMode = regenType.RegenAndCompile;
            }
        }


        /// <summary>
        /// Convert the mesh to a solid using a mesh repair algorithm.
        /// </summary>
        public Solid ConvertToSolid()
        {
            // Passes the vertices and triangles through unchanged; any repair is done by
            // Solid.FromTriangles.
            return Solid.FromTriangles<Solid>(this.Vertices, this.TriangleIndices);
        }

        /// <summary>
        /// Convert the mesh to a solid of the given type using a mesh repair algorithm.
        /// </summary>
        public T ConvertToSolid<T>() where T : Solid,new()
        {
            return Solid.FromTriangles<T>(this.Vertices, this.TriangleIndices);
        }

        /// <summary>
        /// Convert current mesh to FemMesh.
        /// Each triangle is converted to a Tria3 or a Tria6.
        /// </summary>
        /// <param name="mat">Material of the mesh.</param>
        /// <param name="sixNodedTriangle">If True converts the mesh into 6 noded triangles, otherwise a 3 noded triangle are used.</param>
        /// <returns>Returns a new FemMesh from current mesh.</returns>
        public FemMesh ConvertToFemMesh(Graphics.Material mat, bool sixNodedTriangle)
        {
            // The FEM mesh gets new Node copies of the vertices. The six-node path also appends
            // one midpoint node per unique edge after the corner nodes.
            FemMesh fe = new FemMesh();
            IndexTriangle triangle;

            if (sixNodedTriangle)
            {
                // extracting edges without duplicates
                LinkedList<SharedEdge>[] edgesWithoutDuplicates;
                // Each list holds the unique edges keyed by one endpoint, and FindSplitVertexIndex
                // searches the list of the smaller index. The return value is the total number of
                // unique edges.
                int totalEdges = Geometry.Utility.GetEdgesWithoutDuplicates(this.TriangleIndices, this.Vertices.Length, out edgesWithoutDuplicates);

                fe.Vertices = new Point3D[Vertices.Length + totalEdges];

                for (int vi = 0; vi < Vertices.Length; vi++)
                {
                    Point3D v = Vertices[vi];
                    fe.Vertices[vi] = new Node(v.X, v.Y, v.Z);
                }

                // totalEdges is reused as the next free node index. For example, 4 vertices and 5
                // edges give 9 nodes, with midpoints at indices 4 to 8.
                totalEdges = Vertices.Length;

                // midVertices[i] runs parallel to edgesWithoutDuplicates[i], so the k-th midpoint
                // index belongs to the k-th shared edge in that list.
                LinkedList<int>[] midVertices = new LinkedList<int>[edgesWithoutDuplicates.Length];

                for (int i = 0; i < edgesWithoutDuplicates.Length; i++)
                    midVertices[i] = new LinkedList<int>();

                for (int vi = 0; vi < edgesWithoutDuplicates.Length; vi++)
                {
                    LinkedListNode<SharedEdge> node = edgesWithoutDuplicates[vi].First;

                    if (node == null)
                        continue;

                    do
                    {
                        SharedEdge se = node.Value;
                        // The list index vi is one endpoint of the edge and se.V2 is the other, so
                        // the midpoint lies between them.
                        Segment3D seg = new Segment3D(Vertices[vi], Vertices[se.V2]);
                        Point3D mp = seg.MidPoint;
                        fe.Vertices[totalEdges] = new Node(mp.X, mp.Y, mp.Z);

                        midVertices[vi].AddLast(totalEdges);

                        totalEdges++;
                    } while ((node = node.Next) != null);
                }
                
                fe.elements = new Element[this.TriangleIndices.Length];

                for (int i = 0; i < this.TriangleIndices.Length; i++)
                {
                    triangle = this.TriangleIndices[i];

                    int m1 = FindSplitVertexIndex(triangle.V1, triangle.V2, edgesWithoutDuplicates, midVertices);
                    int m2 = FindSplitVertexIndex(triangle.V2, triangle.V3, edgesWithoutDuplicates, midVertices);
                    int m3 = FindSplitVertexIndex(triangle.V3, triangle.V1, edgesWithoutDuplicates, midVertices);

                    // Tria6 nodes are in the order corner, midpoint, corner, midpoint, corner,
                    // midpoint, following the triangle's winding.
                    fe.elements[i] = new Tria6(triangle.V1, m1, triangle.V2, m2, triangle.V3, m3, mat);

                }                
            }
            else
            {
                // The three-node path copies the vertices as nodes and keeps the triangle indices
                // unchanged.
                fe.Vertices = new Point3D[Vertices.Length];

                for (int i = 0; i < Vertices.Length; i++)
                {
                    Point3D v = Vertices[i];
                    fe.Vertices[i] = new Node(v.X, v.Y, v.Z);
                }

                fe.elements = new Element[this.TriangleIndices.Length];

                for (int i = 0; i < this.TriangleIndices.Length; i++)
                {
                    triangle = this.TriangleIndices[i];
                    fe.elements[i] = new Tria3(triangle.V1, triangle.V2, triangle.V3, mat);
                }
            }

            return fe;
        }

        /// <summary>
        /// Returns the midpoint node index of edge v1–v2 by walking the shared-edge list and the
        /// midpoint list in step; it returns -1 if v2 is not found. The endpoints are swapped first
        /// so that both directions of the same edge map to the same list.
        /// </summary>
        private int FindSplitVertexIndex(int v1, int v2, LinkedList<SharedEdge>[] edgesWithoutDuplicates, LinkedList<int>[] midVertices)
        {
            if (v2 < v1)
            {
                int tmpV1 = v1;
                v1 = v2;
                v2 = tmpV1;
            }

            LinkedListNode<SharedEdge> sLink = edgesWithoutDuplicates[v1].First;
            LinkedListNode<int> mLink = midVertices[v1].First;

            do
            {
                if (sLink.Value.V2 == v2)
                    return mLink.Value;

                sLink = sLink.Next;
                mLink = mLink.Next;

            } while (sLink != null);

            return -1;
        }

        #region Weld
        /// <summary>
        /// Weld triangles.
        /// </summary>
        public void Weld()
        {
            // The welded vertices and triangles replace the current ones. The unique-edge table
            // and the edge lines are cleared so the next regen rebuilds them from the new
            // topology.
            WeldVertices(ref vertices, ref TriangleIndices);
            edgesWithoutDuplicates = null;

            // Recalcola gli spigoli
            CachedEdges = null;
            RegenMode = regenType.RegenAndCompile;
        }

        /// <summary>
        /// Weld triangles.
        /// </summary>
        public void Weld(double maxGap)
        {
            // Same as Weld(), but with an explicit merge distance maxGap instead of one derived
            // from the bounding box.
            MergeCoincidentVertices(ref vertices, ref TriangleIndices, maxGap);
            edgesWithoutDuplicates = null;

            // Recalcola gli spigoli
            CachedEdges = null;
            RegenMode = regenType.RegenAndCompile;
        }

		/// <summary>
		/// Welds vertices using a gap tolerance derived from the bounding box diagonal.
		/// </summary>
        internal static void WeldVertices(ref Point3D[] vertices, ref IndexTriangle[] triangles)
        {
            // The tolerance scales with the model size. For example, a bounding-box diagonal of
            // 1000 gives a gap of 1e-6.
            Point3D min, max;
            devDept.Geometry.Utility.ComputeBoundingBox(vertices, out min, out max);
            Size3D size3d = new Size3D(min, max);
            MergeCoincidentVertices(ref vertices, ref triangles, size3d.Diagonal * 0.000000001);
        }
		#endregion
	}
}
