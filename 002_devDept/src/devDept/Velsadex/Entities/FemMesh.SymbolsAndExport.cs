using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Drawing;
using devDept.Geometry;
using devDept.Graphics;

namespace devDept.Velsadex.Entities
{
	/// <summary>
	/// Represents a 3D mesh that accounts for finite element simulations.
	/// </summary>
	public partial class FemMesh : Entity, IFace
	{
		/// <summary>
		/// Builds a flat ring in the XY plane between radii r0 and r1 from n segments, every normal
		/// +Z. Each segment writes five points, so both arrays hold n * 5 entries; n = 0 gives
		/// empty arrays.
		/// </summary>
		static internal void DrawAnnulus(RenderContextBase renderContext, double r0, double r1, int n)
		{
			var p = new Geometry.Point3D[n * 5];
			var normals = new Vector3D[n * 5];
			int j = 0;
			for(int i = 0; i < n; i++)
			{
				// First point
				double angle = 2 * Math.PI * i / n;
				double x = Math.Cos(angle);
				double y = Math.Sin(angle);
				// Second point
				double angle2 = 2 * Math.PI * (i + 1) / n;
				// At i = n - 1, angle2 is 2π, so the last segment ends on the first one's start
				// and the ring closes. E.g. n = 4: segment 0 spans 0 to π/2.
				double z = Math.Cos(angle2);
				double w = Math.Sin(angle2);
				// Set normal
				normals[j] = new Vector3D(0, 0, 1);
				// Set point
				p[j++] = new Geometry.Point3D(x * r0, y * r0);
				// Set normal
				normals[j] = new Vector3D(0, 0, 1);
				// Set point
				p[j++] = new Geometry.Point3D(x * r1, y * r1);
				// Set normal
				normals[j] = new Vector3D(0, 0, 1);
				// Set point
				p[j++] = new Geometry.Point3D(z * r0, w * r0);
				// Set normal
				normals[j] = new Vector3D(0, 0, 1);
				// Set point
				p[j++] = new Geometry.Point3D(z * r1, w * r1);
				// Set normal
				normals[j] = new Vector3D(0, 0, 1);

				// Set point
				p[j++] = new Geometry.Point3D(z * r0, w * r0);
			}
			renderContext.DrawQuadStrip(p, normals);
		}

		/// <summary>
		/// Sets and retrieves the magnification factor used to plot load and moment arrows and boundary condition symbols.
		/// </summary>
		public double SymbolSize
		{
			get { return symbolSize; }
			// Only the upper bound is enforced: values above 1 become 1, while zero or negative
			// values pass through. The value multiplies plotOffset in every symbol draw.
			set
			{
				symbolSize = value;
				if (symbolSize > 1)
					symbolSize = 1;
			}
		}

		#region Plot Rendering Methods

		private void DrawFixedSupport(RenderContextBase renderContext, int i, EntityGraphicsData cd, bool hasMatrixModelView, double[] matrixModelView)
		{
			// Push/pop keeps each symbol's transforms out of later draws. The order is translate
			// to the node, then the optional model-view matrix, then the symbol's own rotation and
			// scale, so the symbol is posed in its local frame at the node.
			renderContext.PushModelView();
			renderContext.MultMatrixModelView(new Translation(vertices[i].X, vertices[i].Y, vertices[i].Z));
			if (hasMatrixModelView)
				renderContext.MultMatrixModelView(matrixModelView);

			renderContext.MultMatrixModelView(new Rotation(Math.PI / 2, Vector3D.AxisY));
			// plotOffset is 1% of the model diagonal, set in ComputeBoundingBox, so symbols follow
			// the model size. E.g. a 200-unit diagonal with SymbolSize 0.5 gives a scale of 1.
			var symbolScale = plotOffset * symbolSize;
			renderContext.MultMatrixModelView(new Scaling(symbolScale, symbolScale, symbolScale));
			renderContext.Draw(cd, primitiveType.TriangleStrip);
			renderContext.PopModelView();
		}

		private void DrawPinSupport(RenderContextBase renderContext, int i, EntityGraphicsData cd, bool hasMatrixModelView, double[] matrixModelView)
		{
			renderContext.PushModelView();
			renderContext.MultMatrixModelView(new Translation(vertices[i].X, vertices[i].Y, vertices[i].Z));
			if (hasMatrixModelView)
				renderContext.MultMatrixModelView(matrixModelView);

			renderContext.MultMatrixModelView(new Rotation(Geometry.Utility.DegToRad(270), Vector3D.AxisX));
			var symbolScale = plotOffset * symbolSize;
			renderContext.MultMatrixModelView(new Scaling(symbolScale, symbolScale, symbolScale));
			renderContext.Draw(cd, primitiveType.TriangleStrip);
			renderContext.PopModelView();
		}

		private void DrawDisplacement(RenderContextBase renderContext, int i, EntityGraphicsData cd, bool hasMatrixModelView, double[] matrixModelView)
		{
			renderContext.PushModelView();
			renderContext.MultMatrixModelView(new Translation(vertices[i].X, vertices[i].Y, vertices[i].Z));
			if (hasMatrixModelView)
				renderContext.MultMatrixModelView(matrixModelView);
			var symbolScale = plotOffset * symbolSize;
			renderContext.MultMatrixModelView(new Scaling(symbolScale, symbolScale, symbolScale));
			renderContext.Draw(cd, primitiveType.TriangleStrip);
			renderContext.PopModelView();
		}

		private void DrawTransformedSymbol(RenderContextBase renderContext, int i, EntityGraphicsData cd, bool hasMatrixModelView, double[] matrixModelView, Transformation transformation)
		{
			renderContext.PushModelView();
			renderContext.MultMatrixModelView(new Translation(vertices[i].X, vertices[i].Y, vertices[i].Z));
			if (hasMatrixModelView)
				renderContext.MultMatrixModelView(matrixModelView);
			if (transformation != null)
				renderContext.MultMatrixModelView(transformation);
			var symbolScale = plotOffset * symbolSize;
			renderContext.MultMatrixModelView(new Scaling(symbolScale, symbolScale, symbolScale));
			renderContext.Draw(cd, primitiveType.TriangleStrip);
			renderContext.PopModelView();
		}

		private void DrawNodalLoad(RenderContextBase renderContext, int i, EntityGraphicsData cd, bool hasMatrixModelView, double[] matrixModelView)
		{
			// The cast through object requires the vertex to be a Fem.Node, otherwise an
			// InvalidCastException is thrown.
			var no = (Fem.Node)(object)vertices[i];
			Vector3D n = new Vector3D(no.load[0], no.load[1], no.load[2]);

			renderContext.PushModelView();
			renderContext.MultMatrixModelView(new Translation(vertices[i].X, vertices[i].Y, vertices[i].Z));
			
			if (hasMatrixModelView)
				renderContext.MultMatrixModelView(matrixModelView);

			// Azimuth about Z, then elevation about -Y, turn the symbol onto the load's line of
			// action. The order matters because the second rotation acts in the already rotated
			// frame.
			renderContext.MultMatrixModelView(new Rotation(n.AngleInXY, Vector3D.AxisZ));
			renderContext.MultMatrixModelView(new Rotation(n.AngleFromXY + Math.PI / 2, -1 * Vector3D.AxisY));

			var load = new Vector3D(no.load).Length;
			// Arrow size is this load relative to the largest load (maxLoad), so the largest load gets
			// the full symbol size. E.g. plotOffset 2, load 50, maxLoad 100, symbolSize 1 gives 1.
			var symbolScale = plotOffset * load / maxLoad * symbolSize;
			renderContext.MultMatrixModelView(new Scaling(symbolScale, symbolScale, symbolScale));
			renderContext.Draw(cd, primitiveType.TriangleStrip);
			renderContext.PopModelView();
		}

		private void DrawMomentWithDirection(RenderContextBase renderContext, Geometry.Point3D point, Vector3D n, EntityGraphicsData cd, bool hasMatrixModelView, double[] matrixModelView)
		{
			renderContext.PushModelView();
			renderContext.MultMatrixModelView(new Translation(point.X, point.Y, point.Z));

			if (hasMatrixModelView)
				renderContext.MultMatrixModelView(matrixModelView);

			renderContext.MultMatrixModelView(new Rotation(n.AngleInXY, Vector3D.AxisZ));
			renderContext.MultMatrixModelView(new Rotation(n.AngleFromXY + Math.PI / 2, -1 * Vector3D.AxisY));
			
			var symbolScale = plotOffset * symbolSize;
			renderContext.MultMatrixModelView(new Scaling(symbolScale, symbolScale, symbolScale));
			renderContext.Draw(cd, primitiveType.TriangleStrip);
			renderContext.PopModelView();
		}

		private void DrawLoad(RenderContextBase renderContext, int i, EntityGraphicsData cd, bool hasMatrixModelView, double[] matrixModelView, Vector3D load)
		{
			renderContext.PushModelView();
			renderContext.TranslateMatrixModelView(vertices[i].X, vertices[i].Y, vertices[i].Z);
			
			if (hasMatrixModelView)
				renderContext.MultMatrixModelView(matrixModelView);

			// This method uses the degree-based rotate call, hence RadToDeg, unlike the Rotation
			// objects used above.
			renderContext.RotateMatrixModelView(Geometry.Utility.RadToDeg(load.AngleInXY), 0, 0, 1);
			renderContext.RotateMatrixModelView(Geometry.Utility.RadToDeg(load.AngleFromXY) + 90, 0, -1, 0);

			// Size follows the largest absolute component, not the vector length, and ignores
			// plotOffset and SymbolSize. E.g. load (3000, -4000, 0) gives 4000 and a scale of 0.4.
			double magnitude = Geometry.Utility.Max(Math.Abs(load.X), Math.Abs(load.Y), Math.Abs(load.Z));
			var symbolScale = magnitude / 10000;
			renderContext.ScaleMatrixModelView(symbolScale, symbolScale, symbolScale);
			renderContext.Draw(cd, primitiveType.TriangleStrip);
			renderContext.PopModelView();
		}

		private void DrawTemperature(RenderContextBase renderContext, int i, EntityGraphicsData cd, bool hasMatrixModelView, double[] matrixModelView, float temperature)
		{
			renderContext.PushModelView();
			renderContext.TranslateMatrixModelView(vertices[i].X, vertices[i].Y, vertices[i].Z);

			if (hasMatrixModelView)
				renderContext.MultMatrixModelView(matrixModelView);

			renderContext.MultMatrixModelView(new Rotation(Geometry.Utility.DegToRad(temperature), Vector3D.AxisY));

			renderContext.Draw(cd, primitiveType.TriangleStrip);
			renderContext.PopModelView();
		}

		#endregion


		#region Support Methods

		/// <summary>
		/// Returns boundary and crease edges. An edge with no second triangle (Dad == -1) is a
		/// boundary edge. A shared edge is kept when its two triangle normals have a dot product of
		/// at most cos(creaseAngle), which is an angle test only for unit normals. E.g. creaseAngle
		/// π/6 (0.866): a 90° fold (dot 0) is kept, a 10° fold (dot ≈ 0.985) is not.
		/// </summary>
		internal static IndexLine[] BuildSilhouetteLines(double creaseAngle, int[][] triangles, Geometry.Point3D[] svert, Vector3D[] trinormals)
		{
			LinkedList <SharedEdge>[] linkedlists;
			// The duplicate-free edge count only sets the initial capacity. The loop reads the
			// linked lists.
			List <IndexLine> edges= new List<IndexLine>(Geometry.Utility.GetEdgesWithoutDuplicates(triangles, svert.Length, out linkedlists).GetLength(0));

			double cosCrease= Math.Cos(creaseAngle);
			// Collect the unique edges and allowed smooth ones
			for (int i= 0; i < linkedlists.Length; ++i)
			{
			    // List i holds the edges that start at vertex i, and V2 is the other end.
			    for (LinkedListNode<SharedEdge> e = linkedlists[i].First; e != null; e = e.Next)
				{
					if (e.Value.Dad == -1)
						edges.Add(new IndexLine(i, e.Value.V2)); // boundary edge
					else if (trinormals[e.Value.Mum] * trinormals[e.Value.Dad] <= cosCrease) // the angle is big enough, edge is added
						edges.Add(new IndexLine(i, e.Value.V2)); // a crease edge
				} // for all shared edges in one vertex
			} // for all vertices
			
			return edges.ToArray();
		}

		/// <summary>
		/// A slave legend takes the caller's range. Otherwise the legend's own range overrides min
		/// and max, which is why both are passed by ref.
		/// </summary>
		private void UpdateLegend(Legend legend, string title, ref double min, ref double max)
		{
			legend.Title = title;
			if (legend.IsSlave)
			{
				legend.Min = min;
				legend.Max = max;
			}
			else
			{
				min = legend.Min;
				max = legend.Max;
			}
		}

		#endregion


		/// <summary>
		/// Used internally for view frustum culling (to test if the entity is to be rendered or culled prior to rendering).
		/// </summary>
		protected internal override bool InsideOrCrossingFrustum(FrustumParams data)
		{
			#region Segments Case

			// Only the first two or three nodes of each element are tested, as one segment or a
			// closed triangle. It returns true at the first edge inside or crossing the frustum,
			// and false when there are no elements.
			Geometry.Segment3D segment;
			if (data.Transformation == null)
			{
				foreach (Fem.Element element in elements)
				{
					var i1 = vertices[element.Connection[0]];
					var i2 = vertices[element.Connection[1]];
					segment = new Geometry.Segment3D(i1, i2);
					if (Geometry.Utility.IsSegmentInsideOrCrossing(data.Frustum, segment))
						return true;

					if (element.Connection.Length > 2) // 2D Element
					{
						var i3 = vertices[element.Connection[2]];
						segment = new Geometry.Segment3D(i2, i3);
						if (Geometry.Utility.IsSegmentInsideOrCrossing(data.Frustum, segment))
							return true;

						segment = new Geometry.Segment3D(i3, i1);
						if (Geometry.Utility.IsSegmentInsideOrCrossing(data.Frustum, segment))
							return true;
					}
				}
			}
			else
			{
				foreach (Fem.Element element in elements)
				{
					// Vertices are transformed before the test so that it runs in the frustum's
					// space.
					var i1 = data.Transformation * vertices[element.Connection[0]];
					var i2 = data.Transformation * vertices[element.Connection[1]];
					segment = new Geometry.Segment3D(i1, i2);
					if (Geometry.Utility.IsSegmentInsideOrCrossing(data.Frustum, segment))
						return true;

					if (element.Connection.Length > 2) // 2D Element
					{
						var i3 = data.Transformation * vertices[element.Connection[2]];
						segment = new Geometry.Segment3D(i2, i3);
						if (Geometry.Utility.IsSegmentInsideOrCrossing(data.Frustum, segment))
							return true;

						segment = new Geometry.Segment3D(i3, i1);
						if (Geometry.Utility.IsSegmentInsideOrCrossing(data.Frustum, segment))
							return true;
					}
				}

			}
			#endregion

			return false;
		}

		/// <summary>
		/// Used internally for view frustum culling (to test if the entity is to be rendered or culled prior to rendering).
		/// </summary>
		protected internal override bool ThroughTriangle(FrustumParams data)
		{
			return BodyMesh.ThroughTriangle(data);
		}

		#region Export Functions

		internal override void ExportEntityRecords(System.Collections.Generic.IList<IgesEntity> entities, System.Collections.Generic.IDictionary<string, Block> blocks, ref int index)
		{
			// Exports go through the deformed mesh, so the written geometry includes displacements
			// scaled by amplificationFactor.
			MeshWithDisplacements().WriteSubEntities(entities, blocks, ref index);
		}

		internal override void ExportMeshText(System.IO.TextWriter writer, int colorIndex, double kmb_scale_x, double kmb_scale_y, System.Collections.Generic.IDictionary<string, Block> blocks)
		{
			var mesh = MeshWithDisplacements();
			mesh.UpdateNormals();
			mesh.WriteTriangleRecords(writer, colorIndex, kmb_scale_x, kmb_scale_y, blocks);
		}

		internal override double[,] EvaluateMeshGrid(double x_shift, double y_shift, System.Collections.Generic.IDictionary<string, Block> blocks)
		{
			return MeshWithDisplacements().GetTriangleCoordinates(x_shift, y_shift, blocks);
		}

		public Mesh ConvertToMesh(bool includeDisplacements)
		{
			if (includeDisplacements)
				return MeshWithDisplacements();
			else
				return MeshWithoutDisplacements();
		}

		private Mesh MeshWithDisplacements()
		{
			// The display attributes are set on BodyMesh itself before it is cloned, so the copy
			// carries them.
			BodyMesh.Color = Color;
			BodyMesh.ColorMethod = ColorMethod;
			BodyMesh.LineWeight = LineWeight;
			BodyMesh.LineTypeName = LineTypeName;
			BodyMesh.LineTypeScale = LineTypeScale;
			BodyMesh.LineTypeMethod = LineTypeMethod;
			BodyMesh.LineWeight = LineWeight;
			BodyMesh.LineWeightMethod = LineWeightMethod;

			Mesh mesh = (Mesh)BodyMesh.Clone();

			Geometry.Point3D[] vertices;
			Geometry.Utility.Compact(mesh.Vertices, mesh.Triangles, out vertices);
			mesh.Vertices = vertices;

			// Displacements are read from BodyMesh's vertex at the same index, so each of those
			// vertices must be a Fem.Node.
			for (int i = 0; i < mesh.vertices.Length; i++)
			{
				// Each coordinate moves by its displacement times amplificationFactor. E.g. Ux 0.002 with amplificationFactor 500
				// moves X by 1.
				mesh.vertices[i].X += (((Fem.Node)(object)BodyMesh.vertices[i]).Ux) * amplificationFactor;
				mesh.vertices[i].Y += (((Fem.Node)(object)BodyMesh.vertices[i]).Uy) * amplificationFactor;
				mesh.vertices[i].Z += (((Fem.Node)(object)BodyMesh.vertices[i]).Uz) * amplificationFactor;
			}

			return mesh;
		}

		private Mesh MeshWithoutDisplacements()
		{
			Mesh mesh = (Mesh)BodyMesh.Clone();
			
			Geometry.Point3D[] vertices;
			Geometry.Utility.Compact(mesh.Vertices, mesh.Triangles, out vertices);
			mesh.Vertices = vertices;

			return mesh;
		}

		internal override void ExportMeshTranslation(ref int newHandle, System.IO.TextWriter writer, ref int nextLayout, ref int viewportCount, ref int layerCount, System.IO.TextWriter layerWriter, Translators.LayerListWithMapping layerList, string layerName, System.Collections.Generic.IDictionary<string, devDept.Graphics.Material> materials, double xshift, double yshift, System.Collections.Generic.IDictionary<string, Block> blocks)
		{ 
			MeshWithDisplacements().WriteObjFaces(ref newHandle, writer, ref nextLayout, ref viewportCount, ref layerCount, layerWriter, layerList, layerName, materials, xshift, yshift, blocks);
		}

		#endregion

		/// <summary>
		/// Retrieves the bounding box of this FemMesh. 
		/// The algorithm is fast, but the box might be larger than necessary.
		/// </summary>
		/// <param name="data">Bounding box transformations might be applied depending on the parameter passed</param>
		/// <param name="boxMin">Minimum point of the box</param>
		/// <param name="boxMax">Maximum point of the box</param>
		protected internal override bool ComputeBoundingBox(TraversalParams data, out Geometry.Point3D boxMin, out Geometry.Point3D boxMax)
		{
			// In Mesh plot mode no deformation is added. Otherwise the box also takes in each node
			// moved by amplificationFactor times its displacement, so both the undeformed and the deformed shape
			// fit.
			double scaleDeformation = inl == plotType.Mesh ? 0 : amplificationFactor;
			// Starting from MaxValue/MinValue lets the first update set both corners. If vertices
			// is null or empty, the box stays inverted and unenlarged, and true is still returned.
			boxMin = Geometry.Point3D.MaxValue;
			boxMax = Geometry.Point3D.MinValue;

			Geometry.Point3D defPointMin = Geometry.Point3D.MaxValue;
			Geometry.Point3D defPointMax = Geometry.Point3D.MinValue;

			Fem.Node n1, n2;
			// One node is reused for every deformed point rather than allocating one per node.
			var def = new Fem.Node(0, 0, 0);
			if (vertices != null && vertices.Length > 0 && vertices[0] != null)
			{
				if (data == null || data.Transformation == null || data.Transformation.IsIdentity())
				{
					foreach (var le in elements)
					{
						foreach (var i in le.Connection)
						{
							n1 = (Fem.Node)(object)vertices[i];
							Geometry.Utility.UpdateMinMaxSlow(n1, boxMin, boxMax);
							// defPointMin/Max track only undeformed nodes. They size plotOffset
							// below.
							Geometry.Utility.UpdateMinMaxSlow(n1, defPointMin, defPointMax);

							// Needed for displacement
							if (inl != plotType.Mesh)
							{
								def.X = n1.X + n1.Ux * scaleDeformation;
								def.Y = n1.Y + n1.Uy * scaleDeformation;
								def.Z = n1.Z + n1.Uz * scaleDeformation;
								Geometry.Utility.UpdateMinMaxSlow(def, boxMin, boxMax);
							}
						}
					}					
				}
				else
				{
					foreach (var le in elements)
					{
						foreach (var i in le.Connection)
						{
							n2 = (Fem.Node)(object)vertices[i];
							Geometry.Utility.UpdateMinMaxSlow(data.Transformation * ((Geometry.Point3D)n2), boxMin, boxMax);
							Geometry.Utility.UpdateMinMaxSlow(data.Transformation * ((Geometry.Point3D)n2), defPointMin, defPointMax);

							// Needed for displacement
							if (inl != plotType.Mesh)
							{

								def.X = n2.X + n2.Ux * scaleDeformation;
								def.Y = n2.Y + n2.Uy * scaleDeformation;
								def.Z = n2.Z + n2.Uz * scaleDeformation;
								Geometry.Utility.UpdateMinMaxSlow(data.Transformation * ((Geometry.Point3D)def), boxMin, boxMax);
							}
						}
					}
				}

				// plotOffset is recomputed only without a transformation. E.g. a diagonal of 500
				// gives plotOffset 5.
				if (data == null || data.Transformation == null || data.Transformation.IsIdentity())
				{
					Geometry.Size3D size3D = new Geometry.Size3D(defPointMin, defPointMax);
					double diag = size3D.Diagonal;
					plotOffset = diag * 0.01;
				}

				// maxLoad becomes the largest load magnitude among loaded nodes and is the reference
				// for arrow length. It stays 0 when no node is loaded. Every vertex is cast to
				// Fem.Node.
				maxLoad = 0;
				foreach (Fem.Node currentNode in vertices)
				{
					if (currentNode.Loaded)
					{
						double magnitude = new Vector3D(currentNode.load).Length;
						if (magnitude > maxLoad)
							maxLoad = magnitude;
					}
				}


				// slighty enlarging box size to ensure all symbols and graphs rendered are always visible:
				double enlarge = plotOffset * 16;
				{
					// For beam studies the margin is at least the largest section size, so drawn
					// sections fit. E.g. plotOffset 5 gives 80; a 120 section raises it to 120.
					// Every element's material is cast to MaterialBeam.
					if (IsBeamStudy)
					{
						double maxDim = 0;
						foreach (Fem.Element el in elements)
						{
							var mb = (Fem.MaterialBeam)el.Material;
							double dim = mb.GetSectionSize();
							if (dim > maxDim)
								maxDim = dim;
						}
						enlarge = Math.Max(enlarge, maxDim);
					}
					boxMin.X -= enlarge;
					boxMin.Y -= enlarge;
					boxMin.Z -= enlarge;
					boxMax.X += enlarge;
					boxMax.Y += enlarge;
					boxMax.Z += enlarge;
				}
			}

			return true;
		}

		public override void GetObjectData(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context)
		{
			base.GetObjectData(info, context);
			// Changing these key names stops previously serialized data from being read back.
			info.AddValue("v4", imr);
			info.AddValue("v5", vertices);
			info.AddValue("v7", ims);
			info.AddValue("v9", elements);
			info.AddValue("v10", offsetX);
			info.AddValue("v11", offsetY);
			info.AddValue("v12", offsetX);
			info.AddValue("v13", ElementEdgeColor);
		}
		
        public override devDept.Geometry.Point3D[] EstimateBoundingBox(System.Collections.Generic.Dictionary<string, Block> blocks)
        {
			return devDept.Geometry.Utility.GetSampling(vertices);
        }

        public override string Dump()
		{
			StringBuilder sb = new StringBuilder(base.Dump());
			sb.AppendLine("Num. Elements: " + elements.Length);
			if(Solved && Iterations > 0)
			{
				sb.AppendLine("Num. Solver Iterations: " + legendIndex);
				sb.AppendLine("Solved with errors: " + hasDeviation.ToString());
			}
			return sb.ToString();
		}

		/// <summary>
		/// Rebuilds the section meshes from 3D elements only, and only for those that pass the
		/// half-space test against ClippingPlane. Null slices are skipped, and normals are updated
		/// before a slice is added.
		/// </summary>
		private void CreateStudyMeshes(Legend legend)
		{
			ClearSectionMeshes();

			Mesh meshToAdd;
			bool useParamVertices = PostProcessingRequested && inl != plotType.Mesh;
			foreach (Fem.Element currentElement in Elements)
			{
				if (currentElement is Fem.Element3D)
				{
					var le = (Fem.Element3D)currentElement;
					if (le.VerticesOfElementAreStrictlyContainedInSpecifiedHalfSpace(this.ClippingPlane, le.Connection, Vertices))
					{
						meshToAdd = le.SliceElementWithPlane(useParamVertices, this.ClippingPlane, Vertices, BoxSize, legend);
						if (meshToAdd != null)
						{
							meshToAdd.UpdateNormals();
							ins.Add(meshToAdd);
						}
					}
				}
			}
		}
		
		private bool FindElementIndex(int[] iindices, out int elementIndex, out int partIndex)
		{
			return FindNodeFaceIn(iindices, this.elements, out elementIndex, out partIndex);
		}

		/// <summary>
		/// Finds the first element whose connection holds every given node, then the first edge
		/// (2D) or face (other types) that holds them all. When an element matches but none of its
		/// parts do, the search goes on, so a false result can still leave elementIndex set. An
		/// empty iindices matches the first element and its first part.
		/// </summary>
		internal static bool FindNodeFaceIn(int[] iindices, Fem.Element[] elements, out int elementIndex, out int partIndex)
		{
			elementIndex = -1;
			partIndex = -1;
			
			for (int i = 0; i < elements.Length; i++)
			{
				Fem.Element le = elements[i];
				int count = 0;
				foreach (int ii in iindices)
				{
					if (HasVertexIndex(le.Connection, ii))
						count++;
				}
				if (count == iindices.Length)
				{
					elementIndex = i;
					// Every element that is not an Element2D is cast to Element3D. Any other type
					// throws.
					if (le is Fem.Element2D)
					{
						// Perform second loop for edges
						Fem.Element2D e2d = ((Fem.Element2D)le);
						for (int ii = 0; ii < e2d.Edges.Length; ii++)
						{
							var edge = e2d.Edges[ii];
							count = 0;
							foreach (int jj in iindices)
							{
								if (IsEdgeInTriangle(edge.indices, jj, e2d.Connection))
									count++;
							}
							if (count == iindices.Length)
							{
								partIndex = ii;
								return true;
							}
						}
					}
					else
					{
						// Perform second loop for faces
						Fem.Element3D e3d = ((Fem.Element3D)le);
						for (int ii = 0; ii < e3d.Faces.Length; ii++)
						{
							Fem.Element.Face face = e3d.Faces[ii];
							count = 0;
							foreach (int jj in iindices)
							{
								if (IsEdgeInTriangle(face.indices, jj, e3d.Connection))
									count++;
							}
							if (count == iindices.Length)
							{
								partIndex = ii;
								return true;
							}
						}
					}
				}
			}
			
			return false;
		}		

		static bool HasVertexIndex(int[] elementconnection, int vertexIndex)
		{
			for (int i = 0; i < elementconnection.Length; i++)
			{
				if (elementconnection[i] == vertexIndex)
				{
					return true;
				}
			}
			return false;
		}

		/// <summary>
		/// byteindices are local positions in the element's connection, each mapped to a global
		/// node index. E.g. {0, 2} with connection {10, 11, 12} matches node 10 or node 12.
		/// </summary>
		static bool IsEdgeInTriangle(byte[] byteindices, int vertexIndex, int[] indices)
		{
			for (int i = 0; i < byteindices.Length; i++)
			{
				if (indices[byteindices[i]] == vertexIndex)
				{
					return true;
				}
			}
			return false;
		}

		internal override void ExportRegenerated(ExportBuffer buffer)
		{
			// This exports the undeformed mesh, unlike the other exports, which add displacements.
			Mesh mesh = ConvertToMesh(false);
			mesh.Regen(0);
			mesh.ExportToBuffer(buffer);
		}

		/// <summary>
		/// Specifies which kind of plot is going to be plotted.
		/// </summary>
		public enum plotType
		{
			None,
			BeamDiagram,
			Mesh,
			/// <summary>
			/// displacement in X axis
			/// </summary>
			Ux,
			/// <summary>
			/// displacement in Y axis
			/// </summary>
			Uy,
			/// <summary>
			/// displacement in Z axis
			/// </summary>
			Uz,
			/// <summary>
			/// magnitude of the displacement
			/// </summary>
			U,
			/// <summary>
			/// normal stress in X
			/// </summary>
			Sx,
			/// <summary>
			/// normal stress in Y
			/// </summary>
			Sy,
			/// <summary>
			/// normal stress in Z
			/// </summary>
			Sz,
			/// <summary>
			/// shear stress in XY plane
			/// </summary>
			Txy,
			/// <summary>
			/// shear stress in YZ plane
			/// </summary>
			Tyz,
			/// <summary>
			/// shear stress in XZ plane
			/// </summary>
			Txz,
			/// <summary>
			/// greatest principal stress
			/// </summary>
			P1,
			/// <summary>
			/// middle principal stress
			/// </summary>
			P2,
			/// <summary>
			/// smallest principal stress
			/// </summary>
			P3,
			/// <summary>
			/// Hencky-von Mises stress (Maximum distortion energy criterion)
			/// </summary>
			VonMises,
			/// <summary>
			/// maximum shear stress (Tresca criterion)
			/// </summary>
			Tresca,
			/// <summary>
			/// rotation about X
			/// </summary>
			Rx,
			/// <summary>
			/// rotation about Y
			/// </summary>
			Ry,
			/// <summary>
			/// rotation about Z
			/// </summary>
			Rz,
			/// <summary>
			/// normal force
			/// </summary>
			AxialForce,
			/// <summary>
			/// shear force in V
			/// </summary>
			ShearForceV,
			/// <summary>
			/// shear force in W
			/// </summary>
			ShearForceW,
			/// <summary>
			/// torsion moment
			/// </summary>
			TorsionMoment,
			/// <summary>
			/// bending moment about V
			/// </summary>
			BeamBendingMomentV,
			/// <summary>
			/// bending moment about W
			/// </summary>
			BeamBendingMomentW,
			/// <summary>
			/// twisting angle around Z axis
			/// </summary>
			TwistAngle
		}

		/// <summary>
		/// Planar method cuts 3D elements with a simple plane. ByElement method cuts them by element.
		/// </summary>
		public enum clippingMethodType { Planar, ByElement }
	}
}
