/*
 * Turns a finite element model (node positions in `vertices` plus an array of typed elements) into
 * drawable and pickable geometry. `Regen` is the central step and runs in three passes over the
 * elements. First it lists every element face by its corner nodes and keeps only the outer (skin)
 * faces, splits them into triangles stored on each element face, and computes smooth corner
 * normals through a temporary mesh. Then it collects the element edges without duplicates. Finally
 * it builds `BodyMesh` from the elements' own triangles, with its feature edges.
 * `FindClosestTriangle` reads the face visibility flags and triangles that `Regen` writes, and
 * `Section` uses `BodyMesh`, so both need a prior `Regen`.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using devDept.Velsadex.Fem;
using devDept.Geometry;
using devDept.Graphics;

namespace devDept.Velsadex.Entities
{
	/// <summary>
	/// A finite element mesh consisting of nodes, elements
	/// </summary>
	[Serializable()]
	public partial class FemMesh : Entity, IFace
	{
		#region Fields

		/// <summary>
		/// Skin mesh used for edge detection and sectioning
		/// </summary>
		internal Mesh BodyMesh;

		private EntityGraphicsData edgeGraphics = new EntityGraphicsData();
		private EntityGraphicsData solidGraphics = new EntityGraphicsData();
		private EntityGraphicsData legendGraphics = new EntityGraphicsData();
		private EntityGraphicsData beamGraphics = new EntityGraphicsData();

		private EntityGraphicsData beamGraphics2 = new EntityGraphicsData();
		private EntityGraphicsData extraGraphics = new EntityGraphicsData();

		/// <summary>
		/// Contains nodes indices of element edges without duplicates
		/// </summary>
		int[,] edgeIndices;

		/// <summary>
		/// Set through `ClippingPlane`. With element clipping, every element that has a node on the
		/// positive side is left out of all `Regen` passes.
		/// </summary>
		private Plane clipPlane;

		private double beamScale;
		private double maxPlotValue;

		private TextureBase elementTexture;

		internal bool PostProcessingRequested;

		private System.Drawing.Color edgeColor;

		/// <summary>
		/// Set by the sizing constructors, read back on deserialization and kept with the node
		/// array.
		/// </summary>
		private int nodeCount;
		private int elementCount;

		/// <summary>
		/// Array positions are the element indices that `Regen` stores in the skin face records and
		/// passes to `GetTriangles`, so reordering the array changes which element a triangle maps
		/// back to.
		/// </summary>
		internal Element[] elements;

		internal double offsetX;

		internal double offsetY;

		internal double offsetZ;

		private TextureBase nodeTexture;

		/// <summary>
		/// Handed to every element's `GetTriangles` call in `BuildSkinMesh`; 1 is used unless it is
		/// changed elsewhere.
		/// </summary>
		private double displacementScale = 1d;

		internal double plotOffset;

		internal double plotSize;

		private clippingMethodType clippingMode;
		private int minNodeId = -1;
		private int maxNodeId = -1;
		private plotType currentPlot;
		private bool showFaces = true;
		private bool showEdges = true;
		private double lineWidth;

		internal bool hasDeviation;

		internal int legendIndex;

		private double legendScale = 1d;

		/// <summary>
		/// Disposed one by one and then emptied by `ClearSectionMeshes` when `Regen` runs without
		/// element clipping and no plane is set.
		/// </summary>
		private List<Mesh> sectionMeshes = new List<Mesh>();
		#endregion

		#region Constructors

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="numVertices"></param>
		/// <param name="numElements"></param>
		public FemMesh(int numVertices, int numElements) : base(entityNatureType.FemMesh)
		{
			// The arrays are allocated at these sizes but start with null entries, so the caller
			// must fill every node and element before `Regen`.
			this.nodeCount = numVertices;
			this.elementCount = numElements;

			this.vertices = new Point3D[this.nodeCount];
			this.elements = new Element[this.elementCount];

			// The same dark grey edge color is set by the sizing, list and default constructors.
			this.ElementEdgeColor = System.Drawing.Color.FromArgb(64, 64, 64);
		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="theNodes">Mesh nodes</param>
		/// <param name="theElements">Mesh elements</param>
		public FemMesh(IList<Point3D> theNodes, IList<Element> theElements) : base(entityNatureType.FemMesh)
		{
			// Counts are taken from the lists before copying, so they match the lengths of the new
			// arrays.
			nodeCount = theNodes.Count;
			elementCount = theElements.Count;

			// `ToArray` copies into new arrays, so later changes to the caller's lists do not
			// resize this mesh, but the `Point3D` and `Element` objects themselves stay shared.
			vertices = theNodes.ToArray();
			elements = theElements.ToArray();

			ElementEdgeColor = System.Drawing.Color.FromArgb(64, 64, 64);
		}

		/// <summary>
		/// Constructor
		/// </summary>
		public FemMesh() : base(entityNatureType.FemMesh)
		{
			// No node or element arrays are created here; they must be assigned before `Regen` or
			// any hit test.
			this.ElementEdgeColor = System.Drawing.Color.FromArgb(64, 64, 64);
		}

		/// <summary>
		/// Copy Constructor.
		/// </summary>
		/// <param name="another"></param>
		protected FemMesh(FemMesh another) : base(another)
		{
			#region Geometry
			// Every node and every element is cloned, so editing the copy's geometry does not move
			// the source mesh. Derived display data such as `BodyMesh` is not copied and must be
			// rebuilt by a `Regen` on the copy.
			vertices = new Point3D[another.vertices.Length];
			for (int i = 0; i < vertices.Length; i++)
				vertices[i] = (Node)((Point2D)another.vertices[i]).Clone();

			elements = new Element[another.elements.Length];
			for (int i = 0; i < elements.Length; i++)
				elements[i] = (Element)another.elements[i].Clone();

			offsetX = another.offsetX;
			offsetY = another.offsetY;
			offsetZ = another.offsetZ;
			#endregion

			currentPlot = another.currentPlot;

			showFaces = another.showFaces;
			showEdges = another.showEdges;

			this.ElementEdgeColor = another.ElementEdgeColor;
		}
		#endregion

		#region Serializable
		/// <summary>
		/// Constructor for deserialization.  
		/// </summary>
		/// <param name="info">Serialization information.</param>
		/// <param name="context">Streaming context.</param>
		public FemMesh(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context)
			: base(info, context)
		{
			// Values are read by the keys under which they were stored, and the offsets come from
			// the keys `displScale`, `displMax` and `displMin` as they stand.
			nodeCount = info.GetInt32("numVertices");
			vertices = (Point3D[])info.GetValue("vertices", typeof(object[]));
			elementCount = info.GetInt32("numElements");
			elements = (Element[])info.GetValue("elements", typeof(object[]));
			offsetX = info.GetDouble("displScale");
			offsetY = info.GetDouble("displMax");
			offsetZ = info.GetDouble("displMin");
			this.ElementEdgeColor = (System.Drawing.Color)info.GetValue("elementEdgeColor", typeof(System.Drawing.Color));
		}
		#endregion

		#region Properties

		/// <summary>
		/// Clipping plane
		/// </summary>
		public Plane ClippingPlane
		{
			get { return clipPlane; }
			// Changing the plane marks the entity for full regeneration and recompilation, because
			// clipping changes which elements and faces `Regen` keeps.
			set
			{
				clipPlane = value;
				RegenMode = regenType.RegenAndCompile;
			}
		}

		#endregion

		#region Methods

		/// <summary>
		/// Rebuilds every derived representation from the current nodes and elements. Each pass
		/// drops clipped elements in the same way, so the skin faces, the edges and the face flags
		/// stay consistent with one another. The order matters: triangles must exist before their
		/// normals are read, and `BodyMesh` must exist before `BuildEdgeLines` runs.
		/// </summary>
		public override void Regen(RegenParams data)
		{
			// Only element clipping removes whole elements here; other clipping modes keep all
			// elements and cut them later through section meshes.
			bool clipping3DSolids = (ClippingMethod == clippingMethodType.ByElement);

			// Each record lists a face's corner nodes, then the element index, then the face
			// index. For a `Hexa8` element at index 7, face 2, the record is {c0, c1, c2, c3, 7,
			// 2}.
			List<int[]> linearElementsConnections = new List<int[]>();
			for (int i = 0; i < elements.Length; i++)
			{
				Element currentElement = elements[i];
				// Called before any face nodes are read, so the face node order used below comes
				// after the orientation check.
				currentElement.CheckOrientation();
				if (currentElement.Faces != null) // Beam elements don't have faces
					for (int f = 0; f < currentElement.Faces.Length; f++)
						currentElement.Faces[f].visible = false;

				// Clipped elements add no faces, so the faces of their neighbours that touched
				// them can come out as skin faces.
				if(clipping3DSolids && ClippingPlane != null && IsClipped(currentElement))
					continue;

				{
					// Triangular or quadrilateral face elements
					if(currentElement is Tria3)
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(0, 0), currentElement.GetFaceNode(0, 1), currentElement.GetFaceNode(0, 2), i, 0 });
					else if(currentElement is Quad4)
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(0, 0), currentElement.GetFaceNode(0, 1), currentElement.GetFaceNode(0, 2), currentElement.GetFaceNode(0, 3), i, 0 }); // 0 is the subelement of 2D
					else if(currentElement is Tria6)
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(0, 0), currentElement.GetFaceNode(0, 2), currentElement.GetFaceNode(0, 4), i, 0 });
					else if(currentElement is Quad8)
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(0, 0), currentElement.GetFaceNode(0, 2), currentElement.GetFaceNode(0, 4), currentElement.GetFaceNode(0, 6), i, 0 }); // 0 is the subelement of 2D

					// Tetrahedral and hexahedral elements
					if(currentElement is Tetra4)
					{
						// A tetrahedron gives four triangular records whose face index is the loop
						// counter 0 to 3.
						for(byte j = 0; j < 4; j++) // 4 faces
							linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(j, 0), currentElement.GetFaceNode(j, 1), currentElement.GetFaceNode(j, 2), i, j });
					}
					else if(currentElement is Tetra10)
					{
						for(byte j = 0; j < 4; j++) // 4 faces
							linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(j, 0), currentElement.GetFaceNode(j, 2), currentElement.GetFaceNode(j, 4), i, j });
					}
					else if(currentElement is Penta6)
					{
						// For pentahedra, faces 0 and 4 are triangles with three corners, and
						// faces 1 to 3 are quadrilaterals with four.
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(0, 0), currentElement.GetFaceNode(0, 1), currentElement.GetFaceNode(0, 2), i, 0 }); // 0 is for base 0
						for(byte j = 1; j < 4; j++) // 3 faces
							linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(j, 0), currentElement.GetFaceNode(j, 1), currentElement.GetFaceNode(j, 2), currentElement.GetFaceNode(j, 3), i, j });
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(4, 0), currentElement.GetFaceNode(4, 1), currentElement.GetFaceNode(4, 2), i, 4 });
					}
					else if(currentElement is Penta15)
					{
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(0, 0), currentElement.GetFaceNode(0, 2), currentElement.GetFaceNode(0, 4), i, 0 }); // 0 is for base 0
						for(byte j = 1; j < 4; j++) // 3 faces
							linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(j, 0), currentElement.GetFaceNode(j, 2), currentElement.GetFaceNode(j, 4), currentElement.GetFaceNode(j, 6), i, j });
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(4, 0), currentElement.GetFaceNode(4, 2), currentElement.GetFaceNode(4, 4), i, 4 });
					}
					else if(currentElement is Hexa8)
					{
						for(byte j = 0; j < 6; j++) // 6 faces
							linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(j, 0), currentElement.GetFaceNode(j, 1), currentElement.GetFaceNode(j, 2), currentElement.GetFaceNode(j, 3), i, j });
					}
					else if(currentElement is Hexa20)
					{
						for(byte j = 0; j < 6; j++) // 6 faces
							linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(j, 0), currentElement.GetFaceNode(j, 2), currentElement.GetFaceNode(j, 4), currentElement.GetFaceNode(j, 6), i, j });
					}
				}
			}

			LinkedList<SharedFace>[] sharedFaces = null;
			// Only faces that belong to one element are returned, so an inner face shared by two
			// solids is dropped. The last two entries of each returned record are always the
			// element index and the face index.
			int[][] triaFaces = Utility.GetSkinFaces(linearElementsConnections.ToArray(), vertices.Length, ref sharedFaces); // skinFaces format: node0, node1, node2, [node3], elemIndex, faceTopIndex

			// This mesh is only used to get smooth vertex normals over the skin; it shares the
			// node array instead of copying it.
			Mesh shellSkin = new Mesh(vertices.Length, triaFaces.Length, Mesh.natureType.Smooth);
			shellSkin.Vertices = vertices;
			List<IndexTriangle> triangles = new List<IndexTriangle>();

			// Generating element faces' triangles and assigning them to elements.Faces[].triangles
			// we need all the 2D elements and outer faces of 3D elements
			for(int i = 0; i < triaFaces.Length; i++) // just external faces
			{
				int[] rawTriangle = triaFaces[i];
				int length = rawTriangle.Length;

				// Second to last entry is the element index, last entry is the face index,
				// whatever the number of corners. A triangle record {a, b, c, 5, 1} has length 5,
				// so the element index is record[3] = 5 and the face index is record[4] = 1.
				byte faceValue = (byte)rawTriangle[length - 1];

				Element currentElement = elements[rawTriangle[length - 2]];
				// Truss and beam records are skipped because those elements have no faces to store
				// triangles on.
				if(currentElement is Truss2D || currentElement is Truss || currentElement is Beam2D || currentElement is Beam)
					continue;

				// The same clipping test as in the first pass, applied again to the returned
				// records.
				if(clipping3DSolids && ClippingPlane != null && IsClipped(currentElement))
					continue;

				// Only faces marked visible here are hit tested by FindClosestTriangle. Flags from
				// earlier regens are reset at the start of Regen.
				currentElement.Faces[faceValue].visible = true;
				// The centroid is computed from the element's own connection, once for each skin
				// face.
				currentElement.Faces[faceValue].ComputeCentroid(vertices, currentElement.Connection);

				// Each branch stores the triangles on the element face and also adds them to the
				// shared list, so `Regen` can later find a face's normals through the same
				// triangle objects.
				if(currentElement is Tria3)
				{
					SmoothTriangle t1 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 1), currentElement.GetFaceNode(faceValue, 2));

					currentElement.Faces[faceValue].triangles = new SmoothTriangle[1];
					currentElement.Faces[faceValue].triangles[0] = t1;

					triangles.Add(t1);
				}
				else if(currentElement is Tria6)
				{
					SmoothTriangle t2 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 2), currentElement.GetFaceNode(faceValue, 4));

					currentElement.Faces[faceValue].triangles = new SmoothTriangle[1];
					currentElement.Faces[faceValue].triangles[0] = t2;

					triangles.Add(t2);
				}
				else if(currentElement is Quad4)
				{
					// A quadrilateral is split along the diagonal from corner 0 to corner 2 into
					// (0, 1, 2) and (0, 2, 3). The corner normal pass below depends on this
					// layout.
					currentElement.Faces[faceValue].triangles = new SmoothTriangle[2];

					SmoothTriangle t1 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 1), currentElement.GetFaceNode(faceValue, 2));
					currentElement.Faces[faceValue].triangles[0] = t1;
					triangles.Add(t1);

					SmoothTriangle t2 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 2), currentElement.GetFaceNode(faceValue, 3));
					currentElement.Faces[faceValue].triangles[1] = t2;
					triangles.Add(t2);
				}
				else if(currentElement is Quad8)
				{
					// Quadratic quads use the same split on positions (0, 2, 4) and (0, 4, 6).
					currentElement.Faces[faceValue].triangles = new SmoothTriangle[2];

					SmoothTriangle t1 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 2), currentElement.GetFaceNode(faceValue, 4));
					currentElement.Faces[faceValue].triangles[0] = t1;
					triangles.Add(t1);

					SmoothTriangle t2 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 4), currentElement.GetFaceNode(faceValue, 6));
					currentElement.Faces[faceValue].triangles[1] = t2;
					triangles.Add(t2);
				}
				else if(currentElement is Tetra4)
				{
					SmoothTriangle t1 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 1), currentElement.GetFaceNode(faceValue, 2));
					currentElement.Faces[faceValue].triangles = new SmoothTriangle[1] { t1 };

					triangles.Add(t1);
				}
				else if(currentElement is Tetra10)
				{
					SmoothTriangle t1 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 2), currentElement.GetFaceNode(faceValue, 4));
					currentElement.Faces[faceValue].triangles = new SmoothTriangle[1] { t1 };

					triangles.Add(t1);
				}
				else if(currentElement is Penta6)
				{
					// Faces 0 and 4 of a pentahedron get one triangle each, and the side faces get
					// two triangles split like a quad.
					if(faceValue == 0 || faceValue == 4)
					{
						SmoothTriangle t1 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 1), currentElement.GetFaceNode(faceValue, 2));
						currentElement.Faces[faceValue].triangles = new SmoothTriangle[1] { t1 };

						triangles.Add(t1);
					}
					else if(faceValue >= 1 || faceValue <= 3)
					{
						currentElement.Faces[faceValue].triangles = new SmoothTriangle[2];

						// faceValue triangles define 4 corner nodes
						SmoothTriangle t1 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 1), currentElement.GetFaceNode(faceValue, 2));
						currentElement.Faces[faceValue].triangles[0] = t1;
						triangles.Add(t1);

						SmoothTriangle t2 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 2), currentElement.GetFaceNode(faceValue, 3));
						currentElement.Faces[faceValue].triangles[1] = t2;
						triangles.Add(t2);
					}
				}
				else if(currentElement is Penta15)
				{
					if(faceValue == 0 || faceValue == 4)
					{
						SmoothTriangle t1 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 2), currentElement.GetFaceNode(faceValue, 4));
						currentElement.Faces[faceValue].triangles = new SmoothTriangle[1] { t1 };

						triangles.Add(t1);
					}
					else if(faceValue >= 1 || faceValue <= 3)
					{
						currentElement.Faces[faceValue].triangles = new SmoothTriangle[2];

						SmoothTriangle t1 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 2), currentElement.GetFaceNode(faceValue, 4));
						currentElement.Faces[faceValue].triangles[0] = t1;
						triangles.Add(t1);

						SmoothTriangle t2 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 4), currentElement.GetFaceNode(faceValue, 6));
						currentElement.Faces[faceValue].triangles[1] = t2;
						triangles.Add(t2);
					}
				}
				else if(currentElement is Hexa8)
				{
					currentElement.Faces[faceValue].triangles = new SmoothTriangle[2];

					// faceValue triangles define 4 corner nodes
					SmoothTriangle t1 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 1), currentElement.GetFaceNode(faceValue, 2));
					currentElement.Faces[faceValue].triangles[0] = t1;
					triangles.Add(t1);

					SmoothTriangle t2 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 2), currentElement.GetFaceNode(faceValue, 3));
					currentElement.Faces[faceValue].triangles[1] = t2;
					triangles.Add(t2);
				}
				else if(currentElement is Hexa20)
				{
					currentElement.Faces[faceValue].triangles = new SmoothTriangle[2];

					SmoothTriangle t1 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 2), currentElement.GetFaceNode(faceValue, 4));
					currentElement.Faces[faceValue].triangles[0] = t1;
					triangles.Add(t1);

					SmoothTriangle t2 = new SmoothTriangle(currentElement.GetFaceNode(faceValue, 0), currentElement.GetFaceNode(faceValue, 4), currentElement.GetFaceNode(faceValue, 6));
					currentElement.Faces[faceValue].triangles[1] = t2;
					triangles.Add(t2);
				}
			}

			// Once the triangles are set, `UpdateNormals` computes per-vertex normals for smooth
			// shading. The loop below reads them by vertex index.
			shellSkin.TriangleIndices = triangles.ToArray();
			shellSkin.Nature = Mesh.natureType.Smooth;
			shellSkin.UpdateNormals();

			// Repeats the filtering of the triangle pass exactly, so it visits only faces whose
			// triangles were just assigned.
			for(int i = 0; i < triaFaces.Length; i++)
			{
				int[] rawTriangle = triaFaces[i];
				int length = rawTriangle.Length;
				int elementIndex = rawTriangle[length - 2];
				byte faceValue = (byte)rawTriangle[length - 1];

				Element currentElement = elements[elementIndex];
				if(currentElement is Truss2D || currentElement is Truss || currentElement is Beam2D || currentElement is Beam)
					continue;

				if(clipping3DSolids && ClippingPlane != null && IsClipped(currentElement))
					continue;

				if(currentElement is Tria3 || currentElement is Tria6)
				{
					SmoothTriangle surfaceTriangle = currentElement.Faces[faceValue].triangles[0];
					// Three corner normals for triangular faces, taken from the smooth normals at
					// the triangle's vertices.
					currentElement.Faces[faceValue].cornerNormals = new Vector3D[]
						{
						shellSkin.Normals[surfaceTriangle.N1],
						shellSkin.Normals[surfaceTriangle.N2],
						shellSkin.Normals[surfaceTriangle.N3]
						};
				}
				else if(currentElement is Tetra4 || currentElement is Tetra10)
				{
					SmoothTriangle surfaceTriangle = currentElement.Faces[faceValue].triangles[0];
					currentElement.Faces[faceValue].cornerNormals = new Vector3D[]
						{
						shellSkin.Normals[surfaceTriangle.N1],
						shellSkin.Normals[surfaceTriangle.N2],
						shellSkin.Normals[surfaceTriangle.N3]
						};
				}
				else if(currentElement is Penta6 || currentElement is Penta15)
				{
					if(faceValue == 0 || faceValue == 4)
					{
						SmoothTriangle surfaceTriangle = currentElement.Faces[faceValue].triangles[0];
						currentElement.Faces[faceValue].cornerNormals = new Vector3D[]
							{
							shellSkin.Normals[surfaceTriangle.N1],
							shellSkin.Normals[surfaceTriangle.N2],
							shellSkin.Normals[surfaceTriangle.N3]
							};
					}
					else
					{
						SmoothTriangle surfaceTriangle = currentElement.Faces[faceValue].triangles[0];
						SmoothTriangle surfaceTriangle2 = currentElement.Faces[faceValue].triangles[1];

						// With the split (0, 1, 2) and (0, 2, 3), the first triangle gives corners
						// 0, 1 and 2, and the second triangle's third vertex gives corner 3. This
						// yields the four corner normals in face order.
						currentElement.Faces[faceValue].cornerNormals = new Vector3D[]
							{
							shellSkin.Normals[surfaceTriangle.N1],
							shellSkin.Normals[surfaceTriangle.N2],
							shellSkin.Normals[surfaceTriangle.N3],
							shellSkin.Normals[surfaceTriangle2.N3]
							};
					}
				}
				else if(currentElement is Quad4 || currentElement is Quad8 || currentElement is Hexa8 || currentElement is Hexa20)
				{
					SmoothTriangle surfaceTriangle = currentElement.Faces[faceValue].triangles[0];
					SmoothTriangle surfaceTriangle2 = currentElement.Faces[faceValue].triangles[1];

					// Quad faces of shells and hexahedra use the same four-corner layout as the
					// pentahedron side faces.
					currentElement.Faces[faceValue].cornerNormals = new Vector3D[]
						{
						shellSkin.Normals[surfaceTriangle.N1],
						shellSkin.Normals[surfaceTriangle.N2],
						shellSkin.Normals[surfaceTriangle.N3],
						shellSkin.Normals[surfaceTriangle2.N3]
						};
				}
			}

			#region Edges

			// The list is reused for the edge pass. Records here hold only node indices, with no
			// element or face index.
			linearElementsConnections.Clear();
			
			for(int i = 0; i < elements.Length; i++)
			{
				Element currentElement = elements[i];
				// `Joint2D` elements are left out of both the edge collection and the body mesh.
				if(currentElement is Joint2D)
					continue;

				if(clipping3DSolids && ClippingPlane != null && IsClipped(currentElement))
					continue;

				// Triangular or quadrilateral face elements
				if(currentElement is Tria3)
					linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(0, 0), currentElement.GetFaceNode(0, 1), currentElement.GetFaceNode(0, 2) });
				else if(currentElement is Quad4)
					linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(0, 0), currentElement.GetFaceNode(0, 1), currentElement.GetFaceNode(0, 2), currentElement.GetFaceNode(0, 3) });
				else if(currentElement is Tria6)
					linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(0, 0), currentElement.GetFaceNode(0, 1), currentElement.GetFaceNode(0, 2), currentElement.GetFaceNode(0, 3), currentElement.GetFaceNode(0, 4), currentElement.GetFaceNode(0, 5) });
				else if(currentElement is Quad8)
					linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(0, 0), currentElement.GetFaceNode(0, 1), currentElement.GetFaceNode(0, 2), currentElement.GetFaceNode(0, 3), currentElement.GetFaceNode(0, 4), currentElement.GetFaceNode(0, 5), currentElement.GetFaceNode(0, 6), currentElement.GetFaceNode(0, 7) });

				// Tetrahedral and hexahedral elements
				if(currentElement is Tetra4)
				{
					for(byte j = 0; j < 4; j++)
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(j, 0), currentElement.GetFaceNode(j, 1), currentElement.GetFaceNode(j, 2) });
				}
				else if(currentElement is Tetra10)
				{
					for(byte j = 0; j < 4; j++)
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(j, 0), currentElement.GetFaceNode(j, 1), currentElement.GetFaceNode(j, 2), currentElement.GetFaceNode(j, 3), currentElement.GetFaceNode(j, 4), currentElement.GetFaceNode(j, 5) });
				}
				else if(currentElement is Penta6)
				{
					linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(0, 0), currentElement.GetFaceNode(0, 1), currentElement.GetFaceNode(0, 2) });
					for(byte j = 1; j < 4; j++)
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(j, 0), currentElement.GetFaceNode(j, 1), currentElement.GetFaceNode(j, 2), currentElement.GetFaceNode(j, 3) });
					linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(4, 0), currentElement.GetFaceNode(4, 1), currentElement.GetFaceNode(4, 2) });
				}
				else if(currentElement is Penta15)
				{
					linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(0, 0), currentElement.GetFaceNode(0, 1), currentElement.GetFaceNode(0, 2), currentElement.GetFaceNode(0, 3), currentElement.GetFaceNode(0, 4), currentElement.GetFaceNode(0, 5) });
					for(byte j = 1; j < 4; j++)
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(j, 0), currentElement.GetFaceNode(j, 1), currentElement.GetFaceNode(j, 2), currentElement.GetFaceNode(j, 3), currentElement.GetFaceNode(j, 4), currentElement.GetFaceNode(j, 5), currentElement.GetFaceNode(j, 6), currentElement.GetFaceNode(j, 7) });
					linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(4, 0), currentElement.GetFaceNode(4, 1), currentElement.GetFaceNode(4, 2), currentElement.GetFaceNode(4, 3), currentElement.GetFaceNode(4, 4), currentElement.GetFaceNode(4, 5) });
				}
				else if(currentElement is Hexa8)
				{
					for(byte j = 0; j < 6; j++)
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(j, 0), currentElement.GetFaceNode(j, 1), currentElement.GetFaceNode(j, 2), currentElement.GetFaceNode(j, 3) });
				}
				else if(currentElement is Hexa20)
				{
					for(byte j = 0; j < 6; j++)
						linearElementsConnections.Add(new int[] { currentElement.GetFaceNode(j, 0), currentElement.GetFaceNode(j, 1), currentElement.GetFaceNode(j, 2), currentElement.GetFaceNode(j, 3), currentElement.GetFaceNode(j, 4), currentElement.GetFaceNode(j, 5), currentElement.GetFaceNode(j, 6), currentElement.GetFaceNode(j, 7) });
				}
			}

			LinkedList<SharedEdge>[] sharedEdges;
			// Each edge is kept once even when several faces or elements share it. The result is
			// stored in `edgeIndices`.
			edgeIndices = Utility.GetEdgesWithoutDuplicates(linearElementsConnections.ToArray(), vertices.Length, out sharedEdges);
			#endregion

			// `BodyMesh` is built from the elements' own triangles rather than from the skin
			// triangles above.
			BuildSkinMesh(out var skinVertices, out var skinTriangles);
			BodyMesh = new Mesh(skinVertices, skinTriangles);
			// The edges of `BodyMesh` are limited to border edges and feature edges, as chosen in
			// `BuildEdgeLines`.
			BodyMesh.Edges = BuildEdgeLines();

			// Called after the body mesh and edges are in place, so the base regeneration sees the
			// updated state.
			base.Regen(data);

			// Section meshes are only built or cleared when element clipping is off. With element
			// clipping, leaving out elements is the whole cut.
			if (!clipping3DSolids)
			{
				if (ClippingPlane != null)
					BuildSectionMeshes((Legend)null);
				else
					ClearSectionMeshes();
			}

			// In a beam study every element is passed, and `UpdateBeamVertices` itself returns
			// early for non-beam elements.
			if (IsBeamStudy)
				foreach (Element equivalentShell in elements)
					UpdateBeamVertices(equivalentShell, data.Deviation);
		}

		/// <summary>
		/// Each section mesh is disposed before the list is emptied, so the meshes are not left
		/// behind unreleased once the list drops them.
		/// </summary>
		private void ClearSectionMeshes()
		{
			foreach (Mesh mesh in sectionMeshes)
				mesh.Dispose();
			sectionMeshes.Clear();
		}

		/// <summary>
		/// Works out a beam's local axes from the current node positions, then has the beam
		/// material compute the beam's display vertices starting at the element's first node.
		/// </summary>
		private void UpdateBeamVertices(Element tmpElem, double deviation)
		{
			if (!(tmpElem is Beam || tmpElem is Beam2D))
				return;

			Node firstNode;
			Vector3D axisX, axisY, axisZ;
			double length;
			double[,] rotation;

			// For a 3D `Beam`, axis Y comes from the element's orientation vector. For `Beam2D`,
			// all three axes come from `ComputeLocalAxes`.
			if (tmpElem is Beam)
			{
				Beam beam = (Beam)tmpElem;
				beam.ComputeLocalAxes(vertices, out length, out rotation, out axisX, out axisZ);
				firstNode = (Node)vertices[beam.Connection[0]];
				axisY = beam.OrientationVector;
			}
			else
			{
				Beam2D beam2D = (Beam2D)tmpElem;
				beam2D.ComputeLocalAxes(vertices, out axisX, out axisY, out axisZ, out length);
				firstNode = (Node)vertices[beam2D.Connection[0]];
			}

			((MaterialBeam)tmpElem.Material).ComputeBeamVertices(tmpElem, axisY, axisZ, firstNode, deviation);
		}
		#endregion

		/// <summary>
		/// Keeps a `BodyMesh` edge when it bounds only one triangle, when the angle between its two
		/// triangles is at least the smoothing angle, or when the two triangles belong to elements
		/// with different materials.
		/// </summary>
		private IndexLine[] BuildEdgeLines()
		{
			// Shared edge data is built on first use. Each row holds the two vertex indices, the
			// first triangle and the second triangle, or -1 when there is no second triangle.
			if (BodyMesh.sharedEdges == null)
				BodyMesh.UpdateSharedEdges(true);

			List<IndexLine> edgeLines = new List<IndexLine>(BodyMesh.sharedEdges.GetLength(0));
			// `Math.Cos` takes radians. With a smoothing angle of 0.5 rad the cosine is about
			// 0.878, so two faces at 90 degrees (dot product 0) produce an edge.
			double cosSmoothingAngle = Math.Cos(BodyMesh.SmoothingAngle);
			Vector3D[] faceNormals = BodyMesh.GetFaceNormals();

			for (int i = 0; i < BodyMesh.sharedEdges.GetLength(0); i++)
			{
				int secondTriangle = BodyMesh.sharedEdges[i, 3];
				if (secondTriangle == -1)
				{
					edgeLines.Add(new IndexLine(BodyMesh.sharedEdges[i, 0], BodyMesh.sharedEdges[i, 1]));
				}
				else
				{
					int firstTriangle = BodyMesh.sharedEdges[i, 2];
					// The triangles are cast to `FemTriangle` to reach their element index, so
					// every triangle in `BodyMesh` must be one, as built in `BuildSkinMesh`.
					FemTriangle first = (FemTriangle)BodyMesh.Triangles[firstTriangle];
					FemTriangle second = (FemTriangle)BodyMesh.Triangles[secondTriangle];
					bool sameMaterial = elements[first.ElementIndex].Material.Equals(elements[second.ElementIndex].Material);

					// Comparing the dot product of the unit normals with the cosine is the same as
					// comparing the angle, without calling `acos`.
					if (faceNormals[firstTriangle] * faceNormals[secondTriangle] <= cosSmoothingAngle || !sameMaterial)
						edgeLines.Add(new IndexLine(BodyMesh.sharedEdges[i, 0], BodyMesh.sharedEdges[i, 1]));
				}
			}

			return edgeLines.ToArray();
		}

		/// <summary>
		/// One node with positive signed distance to the plane is enough to clip the whole element.
		/// A node at distance 0 does not clip it, so an element lying on the plane stays.
		/// </summary>
		private bool IsClipped(Element element)
		{
			foreach (int node in element.Connection)
			{
				if (ClippingPlane.DistanceTo(vertices[node]) > 0)
					return true;
			}

			return false;
		}

		/// <summary>
		/// Gathers every element's triangles, except for `Joint2D` elements, into one vertex and
		/// triangle set. Extra points made by the elements go after the original nodes.
		/// </summary>
		void BuildSkinMesh(out Point3D[] vertices, out List<IndexTriangle> triangles)
		{
			triangles = new List<IndexTriangle>(elements.Length);
			List<Point3D> extraVertices = new List<Point3D>(elements.Length);
			for (int i = 0; i < elements.Length; i++)
			{
				Element currentElement = elements[i];

				if(currentElement is Joint2D)
					continue;

				// `GetTriangles` gets the running element index and the shared list of extra
				// vertices, and it may append to that list.
				triangles.AddRange(currentElement.GetTriangles(i, this.vertices, displacementScale, extraVertices));
			}

			// The output array holds all original nodes first, in the same order, so node indices
			// stay valid and extra points start at `this.vertices.Length`.
			vertices = new Point3D[this.vertices.Length + extraVertices.Count];
			this.vertices.CopyTo(vertices, 0);
			extraVertices.CopyTo(0, vertices, this.vertices.Length, extraVertices.Count);

			// A negative `V3` encodes an index into the extra vertex list as -(k + 1). With 100
			// nodes, `V3` = -3 means k = 2 and becomes index 102.
			if (extraVertices.Count > 0)
			{
				foreach (IndexTriangle triangle in triangles)
					if (triangle.V3 < 0)
						triangle.V3 = -triangle.V3 - 1 + this.vertices.Length;
			}
		}

		/// <summary>
		/// Returns every hit between the segment and a visible skin triangle, ordered by distance
		/// from `seg.P0`, nearest first. Each result records the triangle and face positions and
		/// the element index.
		/// </summary>
		public IList<HitTriangle> FindClosestTriangle(Transformation transf, Segment3D seg)
		{
			SortedList<double, HitTriangle> hitPoints = new SortedList<double, HitTriangle>();

			for (int elemIndex = 0; elemIndex < elements.Length; elemIndex++)
			{
				Element currentElement = elements[elemIndex];

				for (int faceCount = 0; faceCount < currentElement.Faces.Length; faceCount++)
				{
					Element.Face currentElementFace = currentElement.Faces[faceCount];

					// Visibility is set only by `Regen` on skin faces of elements that were not
					// clipped, so hidden and inner faces cannot be picked.
					if (!currentElementFace.visible)
						continue;

					for (int triangleCount = 0; triangleCount < currentElementFace.triangles.Length; triangleCount++)
					{
						IndexTriangle currentTriangle = currentElementFace.triangles[triangleCount];

						// With no transformation, or an identity one, the stored node positions
						// are tested directly. Otherwise each triangle corner is transformed
						// before the test.
						if (transf == null || transf.IsIdentity())
						{
							Point3D p0 = vertices[currentTriangle.V1];
							Point3D p1 = vertices[currentTriangle.V2];
							Point3D p2 = vertices[currentTriangle.V3];

							if (seg.IntersectWith(p0, p1, p2, out Point3D pInt))
							{
								try
								{
									// `SortedList` rejects duplicate keys. A second hit at exactly
									// the same distance, such as a ray through an edge shared by
									// two triangles, throws here, is caught, and only the first
									// hit is kept.
									hitPoints.Add(Point3D.Distance(pInt, seg.P0), new HitTriangle(pInt, triangleCount, faceCount, -1, elemIndex));
								}
								catch (ArgumentException)
								{
								}
							}
						}
						else
						{
							Point3D p0 = transf * vertices[currentTriangle.V1];
							Point3D p1 = transf * vertices[currentTriangle.V2];
							Point3D p2 = transf * vertices[currentTriangle.V3];

							if (seg.IntersectWith(p0, p1, p2, out Point3D pInt))
							{
								try
								{
									hitPoints.Add(Point3D.Distance(pInt, seg.P0), new HitTriangle(pInt, triangleCount, faceCount, -1, elemIndex));
								}
								catch (ArgumentException)
								{
								}
							}
						}
					}
				}
			}

			return hitPoints.Values;
		}

		public ICurve[] Section(Plane pln, double tol)
		{
			// Cuts the body mesh that `Regen` built, so the result follows the last regeneration
			// rather than later changes to nodes or elements.
			return BodyMesh.Section(pln, tol);
		}
	}
}
