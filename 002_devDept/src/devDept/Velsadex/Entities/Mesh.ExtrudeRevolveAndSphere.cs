/*
 * Builds triangle meshes by extruding or revolving a planar profile (point lists or discretized
 * curves, with optional hole loops), generates sphere meshes, and sweeps a profile along a 3D
 * path. Extrusion and revolution follow one pattern: triangulate a closed profile into a planar
 * cap, then either grow that cap into a solid by copying its vertices into offset or rotated rings
 * and stitching its boundary edges with AddQuad, or build only side walls ring by ring and
 * concatenate the loops with MergeLoops. Every generated vertex array keeps ring k at indices k*n
 * to k*n+n-1, and AddQuad depends on that layout. The calledByPublic flag selects the solid path
 * and turns bad profiles into exceptions. Sweeps build one mesh per path segment, moving cloned
 * profile curves from segment to segment, then merge and weld the pieces.
 */
using System;
using System.Collections.Generic;
using devDept.Geometry;

namespace devDept.Velsadex.Entities
{
	public partial class Mesh : Entity, IFace, IFaceSelectable, ISelectableEntity
	{
		/// <summary>
		/// The same flag is passed as both calledByPublic and createInvertedNormals, so a public
		/// call always attempts the capped solid.
		/// </summary>
		internal static T CreateFromProfile<T>(IList<Point3D> points, IList<IList<Point3D>> subsetsPoints, Vector3D outputOrientation, bool calledByPublic, natureType meshNature) where T : Mesh, new()
		{
			return BuildPlanarMesh<Point3D, T>(null, points, subsetsPoints, outputOrientation, calledByPublic, calledByPublic, meshNature);
		}
		
		internal static Mesh CreateFromCurves(ICurve region, IList<ICurve> subsetRegions, double chordLenRatio, Vector3D outputOrientation, bool calledByPublic, natureType meshNature)
		{
			return CreateFromCurves<Mesh>(region, subsetRegions, chordLenRatio, outputOrientation, calledByPublic, calledByPublic, meshNature);
		}
		
		/// <summary>
		/// Discretizes the outer region and any hole curves into point loops using chordLenRatio,
		/// then hands them to BuildPlanarMesh with no plane, since the points are already 3D.
		/// </summary>
		internal static T CreateFromCurves<T>(ICurve region, IList<ICurve> subsetRegions, double chordLenRatio, Vector3D outputOrientation, bool calledByPublic, bool createInvertedNormals, natureType meshNature) where T : Mesh, new()
		{
			IList<Point3D> points;
			IList<IList<Point3D>> subsetsPoints;
			
			UtilityEx.Discretize(region, subsetRegions, chordLenRatio, out points, out subsetsPoints, calledByPublic);

			return BuildPlanarMesh<Point3D, T>(null, points, subsetsPoints, outputOrientation, calledByPublic, createInvertedNormals, meshNature);
		}

		/// <summary>
		/// Yields either a closed solid (planar cap extruded by outputOrientation) or, on the
		/// non-public path, only the side walls of each loop. P is Point3D or Point2D; Point2D
		/// loops are placed in 3D through plane.
		/// </summary>
		private static T BuildPlanarMesh<P, T>(Plane plane, IList<P> points, IList<IList<P>> subsetsPoints, Vector3D outputOrientation, bool calledByPublic, bool createInvertedNormals, natureType meshNature) where P : Point2D where T : Mesh, new()
		{
			T meshObj = null;
			bool isStandard3DPoint = typeof(P) == typeof(Point3D);

			bool mustFlip = false;
			// A cap is only attempted for a closed profile and when createInvertedNormals is set;
			// a public call that fails this test throws instead of falling back to walls.
			if (Utility.IsClosedProfile(points) && createInvertedNormals) // Planar mesh can't be build on open profiles
			{
				meshObj = isStandard3DPoint ? CreatePlanar<T>((IList<Point3D>)(object)points, (IList<IList<Point3D>>)(object)subsetsPoints, meshNature) : CreatePlanar<T>(plane, (IList<Point2D>)(object)points, (IList<IList<Point2D>>)(object)subsetsPoints, meshNature);
				// mustFlip records whether the cap's winding disagrees with outputOrientation, as
				// judged by CheckOrientation; the same decision is later applied to whichever mesh
				// is returned.
				mustFlip = meshObj != null && UtilityEx.CheckOrientation((IList<IndexTriangle>)meshObj.TriangleIndices, (IList<Point3D>)meshObj.vertices, outputOrientation);
			}
			else if (calledByPublic)
			{
				throw new VelsadexException(ProfileErrorMessage);
			}

			if (calledByPublic)
			{
				if (meshObj != null)
				{
					if (mustFlip)
					{
						UtilityEx.FlipTriangles((IList<IndexTriangle>)meshObj.TriangleIndices);
					}
					// Extrudes the cap in place with both the copied top face and the orientation
					// check enabled, producing a solid whose cap triangles come first in
					// TriangleIndices.
					meshObj.ExtrudeInternal(outputOrientation, true, true);
				}
			}
			else
			{
				// Walls only: the original (unclosed) points are used, and buildEdges is false.
				meshObj = BuildMeshWithHoles<P, T>(points, subsetsPoints, isStandard3DPoint, plane, outputOrientation, meshNature, false);

				if (mustFlip)
				{
					UtilityEx.FlipTriangles((IList<IndexTriangle>)meshObj.TriangleIndices);
				}
			}

			return meshObj;
 		}
		
		/// <summary>
		/// Triangulates the outer loop and each hole loop as separate wall strips and concatenates
		/// them into one mesh; the mesh gets sharp edges and is marked for regeneration.
		/// </summary>
		private static M BuildMeshWithHoles<P, M>(IList<P> points, IList<IList<P>> subsetsPoints, bool isStandard3DPoint, Plane plane, Vector3D outputOrientation, natureType meshNature, bool buildEdges) where P : Point2D where M : Mesh, new()
		{
			M meshObj = new M();
			meshObj.ApplyNatureAndEdgeStyle(meshNature, edgeStyleType.Sharp);
			meshObj.RegenMode = regenType.RegenAndCompile;

			// The outer loop's result is written straight into the mesh fields; if there are holes
			// these arrays become entry 0 of the merge input.
			TriangulateProfile(isStandard3DPoint, plane, points, outputOrientation, out meshObj.vertices, out meshObj.TriangleIndices, meshNature);

			if (subsetsPoints != null)
			{
				Point3D[][] verticesSubsets = new Point3D[subsetsPoints.Count + 1][];
				IndexTriangle[][] trianglesSubsets = new IndexTriangle[subsetsPoints.Count + 1][];
				verticesSubsets[0] = meshObj.vertices;
				trianglesSubsets[0] = meshObj.TriangleIndices;

				for (int i = 0; i < subsetsPoints.Count; i++)
				{
					TriangulateProfile(isStandard3DPoint, plane, subsetsPoints[i], outputOrientation, out verticesSubsets[i + 1], out trianglesSubsets[i + 1], meshNature);
				}

				// Offset 0 means plain concatenation: with an outer loop of 8 vertices, the first
				// hole's triangle indices are shifted by 8 and its vertices appended after them.
				MergeLoops(0, verticesSubsets, trianglesSubsets, out meshObj.vertices, out meshObj.TriangleIndices);
			}

			return meshObj;
		}

		/// <summary>
		/// Chooses the 3D-point path or projects 2D points onto plane first; closedness is detected
		/// from the points themselves.
		/// </summary>
		private static void TriangulateProfile<P>(bool isStandard3DPoint, Plane plane, IList<P> points, Vector3D outputOrientation, out Point3D[] vertices, out IndexTriangle[] triangles, natureType meshNature) where P : Point2D
		{
			if (isStandard3DPoint)
			{
				TriangulateRing((IList<Point3D>)(object)points, outputOrientation, Utility.IsClosedProfile(points), out vertices, out triangles, meshNature);
			}
			else
			{
				TriangulatePlaneProfile(plane, (IList<Point2D>)(object)points, outputOrientation, Utility.IsClosedProfile(points), out vertices, out triangles, meshNature);
			}
		}

		private static void TriangulatePlaneProfile(Plane plane, IList<Point2D> points, Vector3D amount, bool closed, out Point3D[] vertices, out IndexTriangle[] triangles, natureType meshNature)
		{
			TriangulateRing((IList<Point3D>)Utility.GetPointsOnPlane(plane, points), amount, closed, out vertices, out triangles, meshNature);
		}

		/// <summary>
		/// Extrudes the mesh perdendicularly to mesh plane.
		/// </summary>
		/// <param name="amount"></param>
		/// <exception cref="VelsadexException">If mesh is light weight.</exception>
		/// <exception cref="VelsadexException">If mesh is closed.</exception>
		public void ExtrudePlanar(Vector3D amount)
		{
			// Both guards throw before any array is touched, so a rejected call leaves the mesh
			// unchanged.
			if (IsClosed) { throw new VelsadexException(ResourceStrings.fiz(1484010408)); }
			if (LightWeight) { throw new VelsadexException(ResourceStrings.fiz(1484010086)); }

			ExtrudeInternal(amount, true, true);
		}

		/// <summary>
		/// Extrudes the mesh perdendicularly to mesh plane.
		/// </summary>
		/// <param name="dx"></param>
		/// <param name="dy"></param>
		/// <param name="dz"></param>
		/// <exception cref="VelsadexException">If mesh is light weight.</exception>
		/// <exception cref="VelsadexException">If mesh is closed.</exception>
		public void ExtrudePlanar(double dx, double dy, double dz)
		{
			ExtrudePlanar(new Vector3D(dx, dy, dz));
		}

		internal void ExtrudeByOffset(double dx, double dy, double dz, bool calledByPublicMethod, bool flipNormals)
		{
			ExtrudeInternal(new Vector3D(dx, dy, dz), calledByPublicMethod, flipNormals);
		}

		/// <summary>
		/// Turns the current triangles into a prism: every vertex is duplicated at vertex+amount,
		/// each boundary edge gets a quad joining the two layers, and on public calls a reversed
		/// copy of the original faces closes the far side.
		/// </summary>
		internal void ExtrudeInternal(Vector3D amount, bool calledByPublicMethod, bool flipNormals)
		{
			int previousVerticesNum = this.vertices.Length;
			int i;

			int previousTrianglesNum = TriangleIndices.Length;
			
			// Doubling the array keeps original vertex i at index i and its offset copy at i+n,
			// the layout AddQuad expects with slices 0 and 1.
			Array.Resize(ref this.vertices, previousVerticesNum * 2);

			for (i = previousVerticesNum; i < previousVerticesNum * 2; i++)
			{
				this.vertices[i] = UtilityEx.CreateVertex(Nature, this.vertices[i - previousVerticesNum].X + amount.X, this.vertices[i - previousVerticesNum].Y + amount.Y, this.vertices[i - previousVerticesNum].Z + amount.Z);
			}

			// Edges are taken from the triangles as they were before extrusion; the new triangles
			// appended below are not included.
			IndexLine[] boundary = GetEdgeLines(TriangleIndices, true);

			// Example: a cap of 2 triangles with 4 boundary edges gives 2*2+4*2 = 12 triangles
			// publicly, or 2+8 = 10 when no far face is added.
			int newTrianglesNum = previousTrianglesNum * (calledByPublicMethod ? 2 : 1) + boundary.Length * 2;
			
			Array.Resize(ref TriangleIndices, newTrianglesNum);

			int triNum = previousTrianglesNum;

			// Extrusion
			foreach (IndexLine li in boundary)
			{
				// Slice 0 is the original layer and slice 1 the offset layer, so each edge (a,b)
				// yields triangles (a, b+n, b) and (a, a+n, b+n).
				AddQuad(TriangleIndices, Nature, li.V1, li.V2, 0, 1, previousVerticesNum, ref triNum);
			}

			// Bottom
            if (calledByPublicMethod)
			{
				IndexTriangle tri;

				for (i = 0; i < previousTrianglesNum; i++)
				{
					tri = TriangleIndices[i];
					// Swapping V2 and V3 reverses the winding so the copied face points away from
					// the original one; with n=4, triangle (0,1,2) becomes (4,6,5).
					TriangleIndices[triNum++] = UtilityEx.CreateTriangle(Nature, tri.V1 + previousVerticesNum, tri.V3 + previousVerticesNum, tri.V2 + previousVerticesNum);
				}
			}

			// If CheckOrientation reports the result as facing the wrong way relative to amount,
			// every triangle is flipped together, so the relative winding set up above is
			// preserved.
			if (flipNormals && UtilityEx.CheckOrientation((IList<IndexTriangle>)TriangleIndices, (IList<Point3D>)this.vertices, amount))
			{
				FlipNormal();
			}

			// To refresh Normals
			CachedNormals = null;
			CachedEdges = null;
			RegenMode = regenType.RegenAndCompile;
		}
		
		/// <summary>
		/// Builds the side wall of one loop: the loop's points plus a copy shifted by amount,
		/// joined by one quad per profile segment. No caps are produced.
		/// </summary>
		internal static void TriangulateRing(IList<Point3D> points, Vector3D amount, bool closed, out Point3D[] vertices, out IndexTriangle[] triangles, natureType meshNature)
		{
			// A closed profile repeats its first point at the end, so that duplicate is dropped
			// from the vertex rings.
			int numPoints = closed ? points.Count - 1 : points.Count;

			// The first numPoints entries reference the input points as given; only the shifted
			// ring is newly created.
			vertices = new Point3D[numPoints * 2];

			int i;

			for (i = 0; i < numPoints; i++)
			{
				vertices[i] = points[i];
			}

			for (i = 0; i < numPoints; i++)
			{
				vertices[i + numPoints] = UtilityEx.CreateVertex(meshNature, points[i].X + amount.X, points[i].Y + amount.Y, points[i].Z + amount.Z);
			}

			int ii, iii;
			// Count-1 segments, two triangles each, whether the loop is open or closed.
			int numTri = (points.Count - 1) * 2;
			triangles = new IndexTriangle[numTri];
			int previousTrianglesNum = 0;

			for (ii = 0; ii < points.Count - 1; ii++)
			{
				// The modulo wraps only the closing segment of a closed loop: a square given as 5
				// points has numPoints 4, and segment ii=3 joins vertex 3 to vertex 0. For an open
				// loop of 4 points, iv never exceeds 3.
				iii = ii % numPoints;
				int iv = (iii + 1) % numPoints;
				// Slices are passed as 1 then 0, the opposite order to ExtrudeInternal, so walls
				// built here wind the other way.
				AddQuad(triangles, meshNature, iii, iv, 1, 0, numPoints, ref previousTrianglesNum);
			}
		}
		
		/// <summary>
		/// Concatenates several vertex/triangle loops into single arrays. When offset is k, the
		/// last k vertices of each loop except the final one are dropped, and the next loop's
		/// indices are shifted so its first k vertices take their place. Triangles of later loops
		/// are shifted in place, so the input triangle objects are modified.
		/// </summary>
		private static void MergeLoops(int offset, IList<IList<Point3D>> verticesSubsets, IList<IList<IndexTriangle>> trianglesSubsets, out Point3D[] resultVertices, out IndexTriangle[] resultTriangles)
		{
			int totalPoints = verticesSubsets[0].Count;
			int i, j, ii, iii;

			int totalTriangles = trianglesSubsets[0].Count;

			// After this loop totalPoints equals the summed vertex counts minus offset for each
			// join. Example with offset 0 and counts 8, 6, 6: shifts are 8 and 14, total 20.
			for (j = 1; j < verticesSubsets.Count; j++)
			{
				totalPoints -= offset;

				foreach (IndexTriangle tri in trianglesSubsets[j])
				{
					tri.V1 += totalPoints;
					tri.V2 += totalPoints;
					tri.V3 += totalPoints;
				}

				totalPoints += verticesSubsets[j].Count;
				totalTriangles += trianglesSubsets[j].Count;
			}

			resultVertices = new Point3D[totalPoints];
			resultTriangles = new IndexTriangle[totalTriangles];

			// Copies each loop's vertices minus its trailing offset ones, followed by its
			// triangles, in loop order.
			for (i = 0, ii = 0, iii = 0; iii < verticesSubsets.Count; iii++)
			{
				for (j = 0; j < verticesSubsets[iii].Count - offset; j++)
				{
					resultVertices[i++] = verticesSubsets[iii][j];					
				}
				for (j = 0; j < trianglesSubsets[iii].Count; j++)
				{
					resultTriangles[ii++] = trianglesSubsets[iii][j];
				}
			}

			// Restores the trailing offset vertices of the final loop, which no later loop
			// replaces.
			int lastIdx = verticesSubsets.Count - 1;
			for (j = verticesSubsets[lastIdx].Count - offset; j < verticesSubsets[lastIdx].Count; j++)
			{
				resultVertices[i++] = verticesSubsets[lastIdx][j];
			}
		}
		
		internal static Mesh CreateRevolved(IList<Point3D> points, double startAngle, double deltaAngle, Vector3D axis, Point3D center, int slices, bool calledByPublic, natureType meshNature)
		{
			return CreateRevolved2<Mesh>(points, startAngle, deltaAngle, axis, center, slices, calledByPublic, meshNature);
		}

		internal static T CreateRevolved2<T>(IList<Point3D> points, double startAngle, double deltaAngle, Vector3D axis, Point3D center, int slices, bool calledByPublic, natureType meshNature) where T : Mesh, new()
		{
			return CreateRevolvedWithHoles<T>(points, null, startAngle, deltaAngle, axis, center, slices, calledByPublic, meshNature);
		}

		internal static T CreateRevolvedWithHoles<T>(IList<Point3D> points, IList<IList<Point3D>> subsetsPoints, double startAngle, double deltaAngle, Vector3D axis, Point3D center, int slices, bool calledByPublic, natureType meshNature) where T : Mesh, new()
		{
			// The winding of the profile around the axis is computed before building; it controls
			// both profile closing and the cleanup step in BuildRevolvedMesh.
			bool clockwise = UtilityEx.IsClockwise(points, axis, center, calledByPublic);

			return BuildRevolvedMesh<Point3D, T>(null, points, subsetsPoints, startAngle, deltaAngle, axis, center, slices, calledByPublic, clockwise, calledByPublic, meshNature);
		}
		
		internal static Mesh CreateSwept(ICurve region, IList<ICurve> subsetRegions, double chordLenRatio, double startAngle, double deltaAngle, Vector3D axis, Point3D center, int slices, bool calledByPublic, natureType meshNature)
		{
			return CreateSwept2<Mesh>(region, subsetRegions, chordLenRatio, startAngle, deltaAngle, axis, center, slices, calledByPublic, meshNature);
		}

		internal static T CreateSwept2<T>(ICurve region, IList<ICurve> subsetRegions, double chordLenRatio, double startAngle, double deltaAngle, Vector3D axis, Point3D center, int slices, bool calledByPublic, natureType meshNature) where T : Mesh, new()
		{
			IList<Point3D> points;
			IList<IList<Point3D>> subsetsPoints;
			bool clockwise;

			// This overload also reports whether the discretized profile runs clockwise about the
			// axis through center.
			UtilityEx.Discretize(region, subsetRegions, axis, center, chordLenRatio, out points, out subsetsPoints, out clockwise, calledByPublic);

			return BuildRevolvedMesh<Point3D, T>(null, points, subsetsPoints, startAngle, deltaAngle, axis, center, slices, calledByPublic, clockwise, calledByPublic, meshNature);
		}
		
		internal static T CreateFromRegion<T>(Region region, double chordLenRatio, double startAngle, double deltaAngle, Vector3D axis, Point3D center, int slices, natureType meshNature) where T : Mesh, new()
		{
			ICurve outputContour; IList<ICurve> toolContours;
			// Splits the region into its outer contour and the contours to cut out, then sweeps
			// them with public-call behavior.
			region.RemoveShelledContours(out outputContour, out toolContours);

			return CreateSwept2<T>(outputContour, toolContours, chordLenRatio, startAngle, deltaAngle, axis, center, slices, true, meshNature);
		}
		
		/// <summary>
		/// Revolves the mesh along axis of revolution.
		/// </summary>
		/// <param name="startAngle"></param>
		/// <param name="deltaAngle"></param>
		/// <param name="axis"></param>
		/// <param name="center"></param>
		/// <param name="slices">Integer greater than 1.</param>
		/// <param name="natureType">Neme of the resulting mesh subdivision.</param>
		/// <exception cref="VelsadexException">If mesh is light weight.</exception>
		/// <exception cref="VelsadexException">If mesh is closed.</exception>
		public void RevolvePlanar(double startAngle, double deltaAngle, Vector3D axis, Point3D center, int slices, natureType natureType)
		{
			if (IsClosed) { throw new VelsadexException(ResourceStrings.fiz(1484010408)); }
			if (LightWeight) { throw new VelsadexException(ResourceStrings.fiz(1484010086)); }

			RevolveInPlace(this.vertices, startAngle, deltaAngle, axis, center, slices, true, natureType);
		}
		
		/// <summary>
		/// Parallel to BuildPlanarMesh for revolution. A public partial revolution revolves the
		/// planar cap into a closed solid; a full revolution (|deltaAngle| &gt;= 2π) or a
		/// non-public call builds only swept walls.
		/// </summary>
		internal static M BuildRevolvedMesh<P, M>(Plane plane, IList<P> points, IList<IList<P>> subsetsPoints, double startAngle, double deltaAngle, Vector3D axis, Point3D center, int slices, bool calledByPublic, bool clockwise, bool createInvertedNormals, natureType meshNature) where P : Point2D where M : Mesh, new()
		{
			M meshObj;

			bool isStandard3DPoint = typeof(P) == typeof(Point3D);

			bool omit2pi = Math.Abs(deltaAngle) >= 2 * Math.PI;			
			
			IList<P> points2;

			// A public, partial, clockwise profile whose ends differ is closed by appending its
			// first point so a cap can be triangulated. The ends are compared as 2D points.
			if (calledByPublic && !omit2pi && (Point2D)points[0] != (Point2D)points[points.Count - 1] && clockwise)
			{
				points2 = CloseProfile(points);
			}
			else
			{
				points2 = points;
			}

			meshObj = null;
			
			bool mustFlip = false;
			if (Utility.IsClosedProfile(points2) && createInvertedNormals)// Planar mesh can't be build on open profiles
			{
				meshObj = isStandard3DPoint ? CreatePlanar<M>((IList<Point3D>)(object)points2, (IList<IList<Point3D>>)(object)subsetsPoints, meshNature) : CreatePlanar<M>(plane, (IList<Point2D>)(object)points2, (IList<IList<Point2D>>)(object)subsetsPoints, meshNature);
				// Here orientation is judged against the axis and center rather than a direction
				// vector.
				mustFlip = meshObj != null && UtilityEx.CheckOrientation((IList<IndexTriangle>)meshObj.TriangleIndices, (IList<Point3D>)meshObj.vertices, meshObj.vertices.Length, axis, center, isStandard3DPoint);
			}

			if (calledByPublic && !omit2pi)
			{
				if (meshObj != null)
				{
					if (mustFlip)
					{
						UtilityEx.FlipTriangles((IList<IndexTriangle>)meshObj.TriangleIndices);
					}
					// The cap's own vertices act as ring 0 of the revolution; RevolveInPlace
					// replaces the vertex array with all the rotated rings.
					meshObj.RevolveInPlace(meshObj.vertices, startAngle, deltaAngle, axis, center, slices, calledByPublic, meshNature);
					meshObj.RegenMode = regenType.RegenAndCompile;
				}
			}
			else
			{
				// Uses the original points, not the closed copy, so the walls follow the profile
				// as supplied.
				meshObj = BuildSweptMesh<P, M>(plane, points, subsetsPoints, isStandard3DPoint, startAngle, deltaAngle, axis, center, slices, meshNature);

				if (mustFlip)
				{
					UtilityEx.FlipTriangles((IList<IndexTriangle>)meshObj.TriangleIndices);
				}
			}


			// For clockwise profiles the triangles and vertices are rebuilt by CleanTriangles, and
			// the mesh takes the returned lists.
			if (clockwise)
			{
				List<IndexTriangle> cleanTri;
				List<Point3D> cleanVert;
				Utility.CleanTriangles(meshObj.TriangleIndices, meshObj.vertices, out cleanTri, out cleanVert);

				meshObj.vertices = cleanVert.ToArray();
				meshObj.TriangleIndices = cleanTri.ToArray();
			}

			return meshObj;
		}

		/// <summary>
		/// Returns a new list with the first point appended: [A,B,C] becomes [A,B,C,A]. The input
		/// list is not altered.
		/// </summary>
		private static IList<P> CloseProfile<P>(IList<P> points) where P : Point2D
		{
			List<P> points2 = new List<P>(points.Count + 1);

			for (int i = 0; i < points.Count; i++)
			{
				points2.Add(points[i]);
			}

			points2.Add(points[0]);

			return points2;
		}
		
		/// <summary>
		/// Same structure as BuildMeshWithHoles, but each loop becomes a surface of revolution
		/// instead of an extruded strip.
		/// </summary>
		private static M BuildSweptMesh<P, M>(Plane plane, IList<P> points, IList<IList<P>> subsetsPoints, bool isStandard3DPoint, double startAngle, double deltaAngle, Vector3D axis, Point3D center, int slices, natureType meshNature) where P : Point2D where M : Mesh, new()
		{
			M meshObj = new M();
			meshObj.ApplyNatureAndEdgeStyle(meshNature, edgeStyleType.Sharp);
			meshObj.RegenMode = regenType.RegenAndCompile;

			TriangulateSweepProfile(isStandard3DPoint, plane, points, startAngle, deltaAngle, axis, center, slices, out meshObj.vertices, out meshObj.TriangleIndices, meshNature);

			if (subsetsPoints != null)
			{
				Point3D[][] verticesSubsets = new Point3D[subsetsPoints.Count + 1][];
				IndexTriangle[][] trianglesSubsets = new IndexTriangle[subsetsPoints.Count + 1][];
				verticesSubsets[0] = meshObj.vertices;
				trianglesSubsets[0] = meshObj.TriangleIndices;

				for (int i = 0; i < subsetsPoints.Count; i++)
				{
					TriangulateSweepProfile(isStandard3DPoint, plane, subsetsPoints[i], startAngle, deltaAngle, axis, center, slices, out verticesSubsets[i + 1], out trianglesSubsets[i + 1], meshNature);
				}

				MergeLoops(0, verticesSubsets, trianglesSubsets, out meshObj.vertices, out meshObj.TriangleIndices);
			}

			return meshObj;
		}

		private static void TriangulateSweepProfile<P>(bool isStandard3DPoint, Plane plane, IList<P> points, double startAngle, double deltaAngle, Vector3D axis, Point3D center, int slices, out Point3D[] vertices, out IndexTriangle[] triangles, natureType meshNature) where P : Point2D
		{
			// Closedness is decided before any 2D-to-3D projection, from the points as given.
			bool closed = Utility.IsClosedProfile(points);

			if (isStandard3DPoint)
			{
				TriangulateRevolution((IList<Point3D>)(object)points, startAngle, deltaAngle, axis, center, slices, closed, meshNature, out vertices, out triangles);
			}
			else
			{
				TriangulateRevolution((IList<Point3D>)Utility.GetPointsOnPlane(plane, (IList<Point2D>)(object)points), startAngle, deltaAngle, axis, center, slices, closed, meshNature, out vertices, out triangles);
			}
		}

		/// <summary>
		/// Revolves the existing cap: its vertices become ring 0 of slices+1 rings, each boundary
		/// edge is stitched across every slice, and on public calls a reversed copy of the cap is
		/// placed on the last ring.
		/// </summary>
		private void RevolveInPlace(IList<Point3D> points, double startAngle, double deltaAngle, Vector3D axis, Point3D center, int slices, bool calledByPublicMethod, natureType meshNature)
		{
			int npts = points.Count;
			int j;

			int previousTrianglesNum = TriangleIndices != null ? TriangleIndices.Length : 0;

			// Partial revolution needs slices+1 rings because the last ring is a separate end
			// position, unlike the full-turn case in TriangulateRevolution.
			int stacks = slices + 1;

			// alsoForMesh is true, so when the start angle is 0 ring 0 keeps the original vertices
			// the cap triangles already index.
			this.vertices = RevolvePoints(points, startAngle, deltaAngle, axis, center, slices, npts, stacks, meshNature, true);
			
			IndexLine[] boundary = GetEdgeLines(TriangleIndices, true);

			// Example: a cap of 2 triangles, 4 boundary edges and 6 slices gives 2*2+4*6*2 = 52
			// triangles.
			int newTrianglesNum = previousTrianglesNum * (calledByPublicMethod ? 2 : 1) + boundary.Length*slices*2;
			
			Array.Resize(ref TriangleIndices, newTrianglesNum);

			int triNum = previousTrianglesNum;
			foreach (IndexLine li in boundary)
			{
				for (j = 0; j < slices; j++)
				{
					// Consecutive rings j and j+1 are joined for each edge, npts vertices apart.
					AddQuad(TriangleIndices, meshNature, li.V1, li.V2, j, j + 1, npts, ref triNum);
				}
			}

			//  Bottom
            if (calledByPublicMethod)
			{
				IndexTriangle tri;

				for (j = 0; j < previousTrianglesNum; j++)
				{
					tri = TriangleIndices[j];
					// Moves the cap copy to the last ring (offset slices*npts) and reverses its
					// winding so it faces outward at the end of the sweep.
					TriangleIndices[triNum++] = UtilityEx.CreateTriangle(meshNature, tri.V1 + slices * npts, tri.V3 + slices * npts, tri.V2 + slices * npts);

				}
			}

			// Orientation is only checked and corrected on public calls.
			if (calledByPublicMethod && UtilityEx.CheckOrientation((IList<IndexTriangle>)TriangleIndices, (IList<Point3D>)this.vertices, this.vertices.Length, axis, center, true))
			{
				FlipNormal();
			}
		}

		/// <summary>
		/// Builds the surface of revolution of one loop, without caps.
		/// </summary>
		internal static void TriangulateRevolution(IList<Point3D> points, double startAngle, double deltaAngle, Vector3D axis, Point3D center, int slices, bool closed, natureType meshNature, out Point3D[] vertices, out IndexTriangle[] triangles)
		{
			bool omit2pi = Math.Abs(deltaAngle) >= 2 * Math.PI;
			// Drops the repeated closing point, as in TriangulateRing.
			int npts = closed ? points.Count - 1 : points.Count;
			// A full turn would make the last ring coincide with the first, so only slices rings
			// are created and the last band wraps back to ring 0.
			int stacks = omit2pi ? slices : slices + 1;

			vertices = RevolvePoints(points, startAngle, deltaAngle, axis, center, slices, npts, stacks, meshNature, false);
			
			int ii, iii;
			int numTri = (points.Count - 1) * slices * 2;
			triangles = new IndexTriangle[numTri];
			int previousTrianglesNum = 0;
			int i;
			// Either way there are exactly slices bands of quads.
			int stackCount = omit2pi ? stacks : stacks - 1;

			for (i = 0; i < stackCount; i++)
			{
				// Example with 8 slices and a full turn: stacks is 8 and band 7 joins ring 7 to
				// ring 0; for a partial turn stacks is 9 and the modulo never wraps.
				int ifor2 = (i + 1) % stacks;				
				for (ii = 0; ii < points.Count - 1; ii++)
				{
					iii = ii % npts;
					int ix = (iii + 1) % npts;
					AddQuad(triangles, meshNature, iii, ix, i, ifor2, npts, ref previousTrianglesNum);
				}
			}
		}

		/// <summary>
		/// Returns npts*stacks vertices, ring k holding every profile point rotated about the axis
		/// by angle range.Low + k*range.Length/slices. Ring 0 starts as the input points and is
		/// overwritten unless skipped through kfor.
		/// </summary>
		internal static Point3D[] RevolvePoints(IList<Point3D> points, double startAngle, double deltaAngle, Vector3D axis, Point3D center, int slices, int npts, int stacks, natureType meshNature, bool alsoForMesh)
		{
			// Fixing deltaAngle out of range			
			Interval range = Utility.FixRevAngle(startAngle, deltaAngle);

			Point3D[] vts = new Point3D[npts * stacks];

			int i;
			for (i = 0; i < npts; i++)
			{
				vts[i] = points[i];
			}

			axis.Normalize();

			// Computing cos & sin
			int xsl = slices + 1;
			// Sized for slices+1 angles, which covers both stack counts used by the callers
			// (slices or slices+1).
			double[] cosx = new double[xsl];
			double[] sinx = new double[xsl];
			double x = range.Low;

			// Example: Low 0, Length π/2, slices 2 give angles 0, π/4 and π/2.
			double dalpha = range.Length / slices;

			int j;
			for (j = 0; j < stacks; j++)
			{
				cosx[j] = Math.Cos(x);
				sinx[j] = Math.Sin(x);
				x += dalpha;
			}

			Segment3D asse = new Segment3D(center, center + axis);

			int kk, kkk;

			// Ring 0 is skipped only for the in-place mesh case at start angle 0, where rotation
			// by 0 would merely recreate the vertices ring 0 already holds.
			int kfor = !alsoForMesh || range.Low != 0.0 ? 0 : 1;

			for (kk = 0; kk < npts; kk++)
			{
				Point3D p = vts[kk];

				// Generiamo un vettore "p" perpendicolare a asse*lato
				Point3D pintersection = p.ProjectTo(asse);
				// p1 is the radial direction from the axis to the point and d its distance;
				// together with v1 = axis × p1 they form the rotation plane.
				Vector3D p1 = Vector3D.Subtract(p, pintersection);
				double d = p1.Length;

				// A point on the axis has no radial direction; with p1 zeroed, every ring
				// reproduces the projected point, so that vertex stays on the axis.
				if (d > 0)
				{
					p1.Normalize();
				}
				else
				{
					p1.Zero();
				}

				Vector3D v1 = Vector3D.Cross(axis, p1);

				for (kkk = kfor; kkk < stacks; kkk++)
				{
					// Rotation by θ about the axis: foot point + d·cosθ·p1 + d·sinθ·v1; θ is
					// measured from the point's own position, so θ=0 returns the point itself.
					vts[kkk*npts + kk] = UtilityEx.CreateVertex(meshNature, pintersection.X + d*cosx[kkk]*p1.X + d*sinx[kkk]*v1.X, pintersection.Y + d*cosx[kkk]*p1.Y + d*sinx[kkk]*v1.Y, pintersection.Z + d*cosx[kkk]*p1.Z + d*sinx[kkk]*v1.Z);
				}
			}
			return vts;
		}

		/// <summary>
		/// Appends two triangles that cover the quad between edge (v1,v2) in ring slice1 and the
		/// same edge in ring slice2, where each ring is numPoints vertices long, and advances j by
		/// 2. Example: v1=2, v2=3, slices 0 and 1, numPoints 10 give (2,13,3) and (2,12,13).
		/// </summary>
		internal static void AddQuad(IndexTriangle[] tris, natureType meshNature, int v1, int v2, int slice1, int slice2, int numPoints, ref int j)
		{
			tris[j++] = UtilityEx.CreateTriangle(meshNature, v1 + slice1*numPoints, v2 + slice2*numPoints, v2 + slice1*numPoints);
			tris[j++] = UtilityEx.CreateTriangle(meshNature, v1 + slice1*numPoints, v1 + slice2*numPoints, v2 + slice2*numPoints);
		}

		/// <summary>
		/// Create a sphere mesh.
		/// </summary>
		/// <param name="radius">Sphere's radius.</param>
		/// <param name="slices">Meridians' count (vertical lines).</param>
		/// <param name="stacks">Parallels' count (horizontal lines).</param>
		/// <returns></returns>
		public static Mesh CreateSphere(double radius, int slices, int stacks)
		{
			// Defaults to the smooth nature.
			return CreateSphere<Mesh>(radius, slices, stacks);
		}

		/// <summary>
		/// Create a sphere mesh.
		/// </summary>
		/// <param name="radius">Sphere's radius.</param>
		/// <param name="slices">Meridians' count (vertical lines).</param>
		/// <param name="stacks">Parallels' count (horizontal lines).</param>
		/// <param name="meshNature">Mesh nature: Smooth (faces and edges shaded with normals), Plain (faces not shaded), PhongMaterialsFaceted (faces shaded per face), PhongMaterialsSmooth (faces shaded with normals).</param>
		/// <returns></returns>
		public static Mesh CreateSphere(double radius, int slices, int stacks, natureType meshNature)
		{
			return CreateSphere<Mesh>(radius, slices, stacks, meshNature);
		}

		/// <summary>
		/// Create a sphere mesh.
		/// </summary>
		/// <param name="radius">Sphere's radius.</param>
		/// <param name="slices">Meridians' count (vertical lines).</param>
		/// <param name="stacks">Parallels' count (horizontal lines).</param>
		/// <returns></returns>
		public static T CreateSphere<T>(double radius, int slices, int stacks) where T : Mesh, new()
		{
			return CreateSphere<T>(radius, slices, stacks, natureType.Smooth);
		}

		/// <summary>
		/// Create a sphere mesh.
		/// </summary>
		/// <param name="radius">Sphere's radius.</param>
		/// <param name="slices">Meridians' count (vertical lines).</param>
		/// <param name="stacks">Parallels' count (horizontal lines).</param>
		/// <param name="meshNature">Mesh nature: Smooth (faces and edges shaded with normals), Plain (faces not shaded), PhongMaterialsFaceted (faces shaded per face), PhongMaterialsSmooth (faces shaded with normals).</param>
		/// <returns></returns>
		public static T CreateSphere<T>(double radius, int slices, int stacks, natureType meshNature) where T : Mesh, new()
		{
			// Sphere meshes use no edge style, unlike the sharp edges of extruded and revolved
			// walls.
			T meshObj = new T();
			meshObj.ApplyNatureAndEdgeStyle(meshNature, edgeStyleType.None);

			if (!meshObj.BuildSphere(radius, slices, stacks))
			{
				// A false return only comes from BuildSphere's argument checks.
				throw new Exception(ResourceStrings.fiz(1484009510));
			}

			return meshObj;
		}

		internal bool BuildSphere(double radius, int slices, int stacks)
		{
			// Rejects a radius below 1e-9, fewer than 3 slices or fewer than 2 stacks, without
			// touching the mesh.
			if (radius < 1e-9 || slices < 3 || stacks < 2) return false;
		
			bool createNormals = true;
			// Plain natures skip computed normals; every other nature asks ComputeSphere for them.
			switch (Nature)
			{
				case natureType.Plain:
				case natureType.ColorPlain:
				case natureType.MulticolorPlain:
				case natureType.RichPlain:
					createNormals = false;
					break;				
			}

			System.Drawing.PointF[] textureCoordinates;
			
			// Fills vertices, triangles and cached normals in one call; the texture coordinates
			// are discarded.
			UtilityEx.ComputeSphere(Nature, radius, slices, stacks, createNormals, false, out this.vertices, out TriangleIndices, out CachedNormals, out textureCoordinates);

			if (!createNormals)
			{
				UpdateNormals();
			}

			// RegenMode is CompileOnly here, while the extrude and revolve builders use
			// RegenAndCompile.
			UpdateBoundingBox(null);
			RegenMode = regenType.CompileOnly;
			
			return true;
		}

		/// <summary>
		/// Sweeps a profile (with optional holes) along a path: the path is split into segments,
		/// each Line, Arc or Curve piece is swept separately, open clockwise sweeps get start and
		/// end caps, and all pieces are merged and welded.
		/// </summary>
		internal static T CreateSweep<T>(ICurve path3D, ICurve points2D, IList<ICurve> subsetRegions, double chordLenRatio, bool clockwise, sweepMethodType sweepMethod, natureType meshNature) where T : Mesh, new()
		{						
			// Fixing orientation for profile curves
			UtilityEx.FixProfileOrientation(points2D, path3D, chordLenRatio, clockwise, false);
			// Hole curves are oriented the same way as the profile so their walls face
			// consistently.
			if (subsetRegions != null)
			{
				foreach (ICurve curve in subsetRegions)
				{
					UtilityEx.FixProfileOrientation(curve, path3D, chordLenRatio, clockwise, false);
				}
			}

			ICurve[] curveSegments;
			UtilityEx.GetSegments(path3D, chordLenRatio, true, out curveSegments);

			Point3D lastCurveStartPoint = curveSegments[0].StartPoint;
			Point3D lastCurveEndPoint = curveSegments[curveSegments.Length-1].EndPoint;

			// The path counts as closed when its first segment starts where its last segment ends;
			// then no caps are added.
			bool closeRing = lastCurveStartPoint == lastCurveEndPoint;

			bool addPlanarFaces = !closeRing && clockwise;

			T[] meshes;
			if (!addPlanarFaces)
			{
				meshes = new T[curveSegments.Length];
			}
			else
			{
				// Slot 0 holds the start cap, slots 1 to Length the segments, and slot Length+1
				// the end cap.
				meshes = new T[curveSegments.Length + 2];

				// The start cap is checked against the path's start tangent and flipped when
				// CheckOrientation reports a mismatch.
				T firstPolygon = CreatePlanar<T>(points2D, subsetRegions, chordLenRatio, meshNature);
				if (UtilityEx.CheckOrientation((IList<IndexTriangle>)firstPolygon.TriangleIndices, (IList<Point3D>)firstPolygon.vertices, path3D.StartTangent)) // Check if vertical orientation match
				{
					firstPolygon.FlipNormal();
				}
				meshes[0] = firstPolygon;
			}

			double profileChordLen = UtilityEx.mhc(points2D);

			// Clones are moved along the path segment by segment, so the caller's curves are not
			// used for positioning.
			ICurve profileClone = (ICurve)((Entity)points2D).Clone();
			ICurve[] subsetShapesClone = null;
			if (subsetRegions != null)
			{
				subsetShapesClone = new ICurve[subsetRegions.Count];
				for (int s = 0; s < subsetRegions.Count; s++)
				{
					subsetShapesClone[s] = (ICurve)((Entity)subsetRegions[s]).Clone();
				}
			}
			Plane plane = null;
			
			// With caps the loop runs i = 1 to Length, and the mesh index i is one more than the
			// segment index.
			int i = addPlanarFaces ? 1 : 0;
			int j;
			while (i < curveSegments.Length + (addPlanarFaces ? 1 : 0))
			{
				int segmentIndex = addPlanarFaces ? i - 1 : i;
				ICurve currCurve = curveSegments[segmentIndex];

				T meshObj = null;

				if (currCurve is Line)
				{
					meshObj = SweepLinear<T>(curveSegments, segmentIndex, profileClone, subsetShapesClone, profileChordLen, chordLenRatio, clockwise, closeRing, meshNature);
				}
				else if (currCurve is Arc)
				{
					meshObj = SweepArcPair<T>(curveSegments, segmentIndex, profileClone, subsetShapesClone, chordLenRatio, clockwise, meshNature, closeRing);
				}
				else if (currCurve is Curve)
				{
					meshObj = SweepCurve<T>(curveSegments, segmentIndex, profileClone, subsetShapesClone, profileChordLen, chordLenRatio, clockwise, closeRing, sweepMethod, meshNature);
				}
				
				ICurve nextCurve = null;
				// nextCurve is the following segment, or null on the last one.
				if (i + 1 < curveSegments.Length + (addPlanarFaces ? 1 : 0))
				{
					nextCurve = curveSegments[addPlanarFaces ? i : i + 1];
				}
				
				if (subsetShapesClone != null)
				{
					for (j = 0; j < subsetShapesClone.Length; j++)
					{
						UtilityEx.MoveToNextSegment(subsetShapesClone[j], currCurve, nextCurve, ref plane, sweepMethod, false);
					}
				}
				// Holes are moved before the profile, all sharing the same plane reference; only
				// the profile call passes true as the last argument.
				UtilityEx.MoveToNextSegment(profileClone, currCurve, nextCurve, ref plane, sweepMethod, true);

				// On the last segment with caps, the profile clone has just been moved to the
				// path's end, so the end cap is built from it there.
				if (addPlanarFaces && i == curveSegments.Length)
				{
					T lastPolygon = CreatePlanar<T>(profileClone, (IList<ICurve>)subsetShapesClone, chordLenRatio, meshNature);
					Vector3D tanEnd = currCurve.EndTangent;
					tanEnd.Negate();
					// The end cap is checked against the reversed end tangent so that it faces
					// outward, opposite to the start cap.
					if (UtilityEx.CheckOrientation((IList<IndexTriangle>)lastPolygon.Triangles, (IList<Point3D>)lastPolygon.vertices, tanEnd))
					{
						UtilityEx.FlipTriangles((IList<IndexTriangle>)lastPolygon.TriangleIndices);
					}
					meshes[curveSegments.Length + 1] = lastPolygon;
				}

				// A segment type not handled above leaves its slot null, and MergeMeshes skips it.
				if (meshObj != null)
				{
					meshes[i] = meshObj;
				}

				i++;
			}

			return MergeMeshes(meshes);
		}

		/// <summary>
		/// Merges all non-null meshes into the first non-null one, which is modified and returned,
		/// then welds the result; returns null if every entry is null.
		/// </summary>
		private static T MergeMeshes<T>(T[] meshes) where T : Mesh, new()
		{
			T mergedMesh = default(T);

			foreach (T mesh in meshes)
			{
				if (mesh != null)
				{
					if (mergedMesh == null)
					{
						mergedMesh = mesh;
					}
					else
					{
						mergedMesh.MergeWith(mesh, false, false);
					}
				}
			}

			if (mergedMesh != null)
			{
				// Welding runs once, after all pieces have been merged.
				mergedMesh.Weld();
			}

			return mergedMesh;
		}
	}
}
