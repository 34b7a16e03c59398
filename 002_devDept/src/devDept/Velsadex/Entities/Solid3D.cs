/*
 * Holds a boundary-represented solid as arrays of vertices, edges, faces and optional inner face
 * groups, where edges point into the vertex array by index and face loop segments point into the
 * edge array by index. The modelling methods build a temporary tool solid (an extrusion, a
 * revolution, a linear or rotational pattern of extrusions, or a merge of several solids), combine
 * it with this solid through Difference or Union, and on success swap in the first result's arrays
 * and request a full regeneration. Building patterns and merges means appending copies and
 * shifting every copied index by the size of what came before. The selection members read
 * per-edge, per-face, per-vertex and per-inner-face selection state in the same order as the
 * matching arrays. The Vertices and Edges setters clear that state and rebuild the topology links.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Runtime.Serialization;
using devDept.Geometry;
using System.Drawing.Drawing2D;
using System.Collections.Concurrent;
using System.Linq;
using devDept.Graphics;

namespace devDept.Velsadex.Entities
{
	[Serializable]
	public partial class Solid3D : Entity, IFace, ISelectableEntity, IFaceSelectable
	{
		#region Fields

		/// <summary>
		/// Edge list; each edge stores StartPointIndex and EndPointIndex into vertices, and face
		/// loop segments refer to edges by CurveIndex into this array.
		/// </summary>
		private Edge[] edgeArray;
		/// <summary>
		/// Face list; the selection methods and the edge-index shifting code both treat positions
		/// in this array as stable identifiers.
		/// </summary>
		private Face[] faceArray;
		private ConcurrentBag<EntityGraphicsData[]> graphicsCache;
		private Mesh cachedHull;
		private static bool recycleTessellation;
		private bool pendingFlag;
		/// <summary>
		/// Starts as an empty jagged array rather than null, so the copy constructor and
		/// GetSelectedInnerFaces can read its Length without a null check.
		/// </summary>
		private Face[][] innerArray = new Face[0][];
		/// <summary>
		/// Copied by the copy constructor and restored from the "SilhouettesDrawingMode"
		/// serialization key through the SilhouettesDrawingMode property.
		/// </summary>
		private silhouettesDrawingType silhouettesMode = silhouettesDrawingType.SkipInwardPrimitives;
		/// <summary>
		/// Tolerance passed to every extrusion, pattern, merge and union built by the instance
		/// modelling methods; the copy constructor carries it over.
		/// </summary>
		private double Tolerance = 0.001;

		#endregion

		#region Constructors

		/// <summary>
		/// Public constructor: stores the arrays as given, without copying, then links vertices and
		/// rebuilds shells, so the topology is ready before the optional seam splitting runs.
		/// </summary>
		public Solid3D(Point3D[] vertices, Edge[] edges, Face[] faces, Face[][] inners = null, bool splitEdgesOnSeams = false, double tolerance=1E-3)
			: base(entityNatureType.Solid)
		{
			this.vertices = vertices;
			this.edgeArray = edges;
			this.faceArray = faces;
			// A null inners argument keeps the empty default, so innerArray is never left null by
			// this constructor.
			if (inners != null) this.innerArray = inners;
			// Stored in RebuildTolerance, a separate member from the private Tolerance field used
			// by the modelling methods, which keeps its 0.001 default here.
			RebuildTolerance = tolerance;
			// Same order as the Vertices setter: LinkVertexParents runs first, then RebuildShells.
			LinkVertexParents();
			RebuildShells();

			// Seam splitting is opt-in and runs only after the shells have been rebuilt on the
			// stored arrays.
			if (splitEdgesOnSeams)
			{
				UtilityEx.SplitEdgesOnSeams(this);
			}
		}

		/// <summary>
		/// With init false the arrays are stored raw and neither LinkVertexParents nor
		/// RebuildShells runs, so a caller that passes false must prepare the topology itself;
		/// innerArray keeps its empty default.
		/// </summary>
		internal Solid3D(Point3D[] vertices, Edge[] edges, Face[] faces, bool init)
			: base(entityNatureType.Solid)
		{
			this.vertices = vertices;
			this.edgeArray = edges;
			this.faceArray = faces;
			
			if (init)
			{
				LinkVertexParents();
				RebuildShells();
			}
		}

		/// <summary>
		/// Copy constructor: every vertex, edge and face is cloned one by one, so index fields such
		/// as StartPointIndex and CurveIndex in the new arrays keep the same values and can be
		/// shifted later without touching the source solid's edges.
		/// </summary>
		protected Solid3D(Solid3D another)
			: base(another)
		{
			// Copying the private tolerance keeps later modelling operations on the copy using the
			// source's value instead of the 0.001 default.
			Tolerance = another.Tolerance;

			// Each vertex is cloned through its Point2D base and cast back to Point3D, giving the
			// copy its own vertex objects at the same positions.
			this.vertices = new Point3D[another.Vertices.Length];
			for (int i = 0; i < another.Vertices.Length; i++)
				this.vertices[i] = (Point3D)((Point2D)another.Vertices[i]).Clone();

			this.edgeArray = new Edge[another.Edges.Length];
			for (int i = 0; i < another.Edges.Length; i++)
				this.edgeArray[i] = (Edge)another.Edges[i].Clone();

			// Faces go through CloneFaces, so their loops and segments belong to the copy; this is
			// what lets the pattern and merge code rewrite CurveIndex on a clone.
			this.faceArray = CloneFaces(another.faceArray);

			// Relies on another.innerArray being non-null, which holds for instances built by the
			// shown constructors; each inner group keeps its position and length.
			this.innerArray = new Face[another.innerArray.Length][];
			for (int i = 0; i < another.innerArray.Length; i++)
				this.innerArray[i] = CloneFaces(another.innerArray[i]);

			// Set through the property rather than the field.
			this.SilhouettesDrawingMode = another.SilhouettesDrawingMode;
		}

		/// <summary>
		/// Deserialization reads the arrays back under fixed key names, which must match the names
		/// used when the object was written; unlike the public constructor, it does not call
		/// LinkVertexParents or RebuildShells.
		/// </summary>
		public Solid3D(SerializationInfo info, StreamingContext ctxt)
			: base(info, ctxt)
		{
			vertices = (Point3D[])info.GetValue("vertices", typeof(Point3D[]));
			edgeArray = (Edge[])info.GetValue("edges", typeof(Edge[]));
			faceArray = (Face[])info.GetValue("faces", typeof(Face[]));
			innerArray = (Face[][])info.GetValue("inners", typeof(Face[][]));
			SilhouettesDrawingMode = (silhouettesDrawingType)info.GetValue("SilhouettesDrawingMode", typeof(silhouettesDrawingType));
		}

		#endregion

		#region Solids

		/// <summary>
		/// Generates a pattern of extrusions, each with a different trasformation, based on the base extrude and spacings.
		/// </summary>
		/// <param name="reg">Region used for the extrusion.</param>
		/// <param name="amount">The extrude height(thickness).</param>
		/// <param name="spacingX">The distance between the extruded solids in the X direction.</param>
		/// <param name="numberX">The higher limit of the looping in the X direction.</param>
		/// <param name="spacingY">The distance between the extruded solids in the Y direction.</param>
		/// <param name="numberY">The higher limit of the looping in the Y direction.</param>
		private static Solid3D BuildLinearPattern(Region reg, Interval amount, double angleInRadians, Plane patternPln, double spacingX, int numberX, double spacingY, int numberY, double tolerance)
		{
			// Both pattern directions come from the pattern plane's axes, so the grid follows
			// patternPln's orientation instead of the world axes.
			Vector3D ptrnVecX = patternPln.AxisX;
			Vector3D ptrnVecY = patternPln.AxisY;

			// first extrusion done outside the loop
			Solid3D s = reg.ExtrudeAsSolid3D(amount, angleInRadians, tolerance);

			// Clears visited flags on the base extrusion's vertices, edges and faces before it is
			// cloned, passing an empty inner set.
			ResetVisitedFlags(s.Vertices, s.Edges, s.Faces, new Face[0][], true);
			
			// initialize lists lengths with the number of vertices,edges,faces of the first extrude
			List<Point3D> newVertices = new List<Point3D>(s.Vertices.Length * numberX * numberY);
			// Capacity is one base extrusion's counts times the number of grid cells; for example
			// 8 vertices on a 3 by 2 grid reserves 48.
			List<Edge> newEdges = new List<Edge>(s.Edges.Length * numberX * numberY);
			List<Face> newFaces = new List<Face>(s.Faces.Length * numberX * numberY);

			// The base extrusion fills grid cell (0,0) with its indices unchanged, which is why
			// the loop skips i == 0 && j == 0.
			newVertices.AddRange(s.Vertices);
			newEdges.AddRange(s.Edges);
			newFaces.AddRange(s.Faces);

			// The offsets use the base solid's counts, since every clone has the same vertex and
			// edge counts as the base.
			int verticesLength0 = s.Vertices.Length;
			int edgesLength0 = s.Edges.Length;

			int v;
			Solid3D copy;

			int ctr = 0;

			// With numberX or numberY at zero or below, the loops do not run and the result holds
			// only the base extrusion.
			for (int i = 0; i < numberX; i++)
			{
				for (int j = 0; j < numberY; j++)
				{
					// ctr counts copies in the order they are appended, row by row, so copy number
					// ctr's vertices start at verticesLength0 * ctr in newVertices.
					if (i != 0 || j != 0)
					{
						ctr++;

						// Each cell starts from a fresh clone of the untransformed base, so
						// translations never accumulate between cells.
						copy = (Solid3D)s.Clone();

						// Cell (i, j) is moved by spacingX*i along AxisX and spacingY*j along
						// AxisY; for example cell (2,1) with spacings 10 and 5 lands at 20 along X
						// and 5 along Y.
						copy.Translate(spacingX * i * ptrnVecX);
						copy.Translate(spacingY * j * ptrnVecY);

						// Vertices are appended before the edges are shifted, keeping the offset
						// equal to the number of vertices already in the list.
						newVertices.AddRange(copy.Vertices);

						// Worked shift: with an 8-vertex base, copy 2 has an edge from 3 to 4
						// rewritten as 19 to 20, pointing at that copy's own vertices.
						for (v = 0; v < copy.Edges.Length; v++)
						{
							copy.Edges[v].StartPointIndex += verticesLength0 * ctr;
							copy.Edges[v].EndPointIndex += verticesLength0 * ctr;
							newEdges.Add(copy.Edges[v]);
						}

						// Loop segments refer to edges, so CurveIndex is shifted by the base edge
						// count times ctr; with 12 base edges, copy 1's segment 5 becomes 17.
						for (v = 0; v < copy.Faces.Length; v++)
						{
							foreach (Loop l in copy.Faces[v].Loops)
								for (int k = 0; k < l.Segments.Length; k++)
									l.Segments[k].CurveIndex += edgesLength0 * ctr;

							newFaces.Add(copy.Faces[v]);
						}
					}
				}
			}
			// The combined arrays become one solid through the public constructor, which links
			// vertex parents and rebuilds shells over all copies together.
			return new Solid3D(newVertices.ToArray(), newEdges.ToArray(), newFaces.ToArray(), null, false, tolerance);
		}

		/// <summary>
		/// Generates a pattern of extrusions, each with a different trasformation, based on the base extrude.
		/// </summary>
		/// <param name="reg">Region used for the extrusion.</param>
		/// <param name="amount">The extrude height(thickness).</param>
		/// <param name="axis">The axis of rotation.</param>
		/// <param name="center">The center point of rotation.</param>
		/// <param name="deltaAngle">The radial distance between patterns.</param>
		/// <param name="number">The number of patterns.</param>
		private static Solid3D BuildRotationalPattern(Region reg, Interval amount, double angleInRadians, Vector3D axis, Point3D center, double deltaAngle, int number, double tolerance)
		{
			// The pattern may not sweep more than one full turn: pi/2 with number 4 gives exactly
			// 2*pi and passes, while number 5 gives 2.5*pi and throws.
			if (deltaAngle * number > 2 * Math.PI)
			{
				throw (new VelsadexException(devDept.Globalization.Strings.ExceptionRadialPaternSizeLimit));
			}

			// first extrusion done outside the loop
			Solid3D s = reg.ExtrudeAsSolid3D(amount, angleInRadians, tolerance);

			// Same preparation as the linear pattern: the base extrusion's visited flags are
			// cleared before cloning.
			ResetVisitedFlags(s.Vertices, s.Edges, s.Faces, new Face[0][], true);

			// initialize lists lengths with the number of vertices,edges,faces of the first extrude
			List<Point3D> newVertices = new List<Point3D>(s.Vertices.Length * number);
			List<Edge> newEdges = new List<Edge>(s.Edges.Length * number);
			List<Face> newFaces = new List<Face>(s.Faces.Length * number);

			newVertices.AddRange(s.Vertices);
			newEdges.AddRange(s.Edges);
			newFaces.AddRange(s.Faces);

			int verticesLength0 = s.Vertices.Length;
			int edgesLength0 = s.Edges.Length;

			int k;
			int v;
			Solid3D copy;

			int ctr = 0;

			// Starts at 1 because the base extrusion already fills position 0; with number at 1 or
			// below, the result is only the base extrusion.
			for (int i = 1; i < number; i++)
			{
				ctr++;

				copy = (Solid3D)s.Clone();

				// Copy i is rotated by deltaAngle * i about axis through center, starting from the
				// unrotated base each time.
				copy.Rotate(deltaAngle * i, axis, center);

				newVertices.AddRange(copy.Vertices);

				// ctr equals i here, so copy i's edges are moved past i * verticesLength0 earlier
				// vertices, as in the linear pattern.
				for (k = 0; k < copy.Edges.Length; k++)
				{
					copy.Edges[k].StartPointIndex += verticesLength0 * ctr;
					copy.Edges[k].EndPointIndex += verticesLength0 * ctr;
					newEdges.Add(copy.Edges[k]);
				}

				// Segment CurveIndex values move by edgesLength0 * ctr so each copy's loops keep
				// pointing at that copy's own edges.
				for (v = 0; v < copy.Faces.Length; v++)
				{
					foreach (Loop l in copy.Faces[v].Loops)
						for (int j = 0; j < l.Segments.Length; j++)
							l.Segments[j].CurveIndex += edgesLength0 * ctr;

					newFaces.Add(copy.Faces[v]);
				}
			}
			return new Solid3D(newVertices.ToArray(), newEdges.ToArray(), newFaces.ToArray(), null, false, tolerance);
		}

		/// <summary>
		/// Extrudes a difference between this solid and the region's solid.
		/// </summary>
		public bool ExtrudeRemove(Region reg, double amount)
		{
			// The tool solid is the region extruded by amount with no draft, using this solid's
			// tolerance.
			Solid3D toExtrude = reg.ExtrudeAsSolid3D(amount, 0, Tolerance);
			Solid3D[] solidsDif = Difference(this, toExtrude);

			// A null result leaves all four arrays untouched and reports false.
			if (solidsDif != null)
			{
				// Only the first solid of the result is kept; the arrays are assigned directly to
				// the fields, so the Vertices and Edges setters, their selection clearing and
				// their rebuild calls do not run here.
				this.vertices = solidsDif[0].vertices;
				this.edgeArray = solidsDif[0].edgeArray;
				this.faceArray = solidsDif[0].faceArray;
				this.innerArray = solidsDif[0].innerArray;

				// Asks for a full regeneration so the replaced geometry is tessellated and
				// compiled again before it is drawn.
				RegenMode = regenType.RegenAndCompile;

				return true;
			}

			return false;
		}

		/// <summary>
		/// Extrudes a difference between this solid and the region's solid using the specified amount along the region's normal.
		/// </summary>
		public bool ExtrudeRemove(Region reg, Interval amount)
		{
			// Interval form: the region is extruded over the given interval instead of a single
			// amount, with no draft.
			Solid3D toExtrude = reg.ExtrudeAsSolid3D(amount, 0,Tolerance);
			
			Solid3D[] solidsDif = Difference(this, toExtrude);
			if (solidsDif != null)
			{
				this.vertices = solidsDif[0].vertices;
				this.edgeArray = solidsDif[0].edgeArray;
				this.faceArray = solidsDif[0].faceArray;
				this.innerArray = solidsDif[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}

			return false;
		}

		/// <summary>
		/// Extrudes a difference between this solid and the region's solid using the region's normal and applying the draft angle to the extruding side wall.
		/// </summary>
		public bool ExtrudeRemove(Region region, double amount, double angleInRadians)
		{
			// The extrusion vector is the region plane's normal scaled by amount, so a negative
			// amount extrudes to the other side, with the draft angle applied to the side walls.
			Solid3D toExtrude = region.ExtrudeAsSolid3D(region.Plane.AxisZ * amount, angleInRadians, Tolerance);
			Solid3D[] solidsDif = Difference(this, toExtrude);

			if (solidsDif != null)
			{
				this.vertices = solidsDif[0].vertices;
				this.edgeArray = solidsDif[0].edgeArray;
				this.faceArray = solidsDif[0].faceArray;
				this.innerArray = solidsDif[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}

			return false;
		}

		/// <summary>
		/// The linear pattern overloads fill in defaults (no draft, region.Plane as pattern plane)
		/// and all end in the Interval overload that builds the pattern.
		/// </summary>
		public bool ExtrudeRemovePattern(Region region, double amount, double spacingX, int numberX, double spacingY, int numberY)
		{
			return ExtrudeRemovePattern(region, amount, 0, region.Plane, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeRemovePattern(Region region, Interval amount, double spacingX, int numberX, double spacingY, int numberY)
		{
			return ExtrudeRemovePattern(region, amount, 0, region.Plane, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeRemovePattern(Region region, double amount, Plane patternPln, double spacingX, int numberX, double spacingY, int numberY)
		{
			return ExtrudeRemovePattern(region, amount, 0, patternPln, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeRemovePattern(Region region, Interval amount, Plane patternPln, double spacingX, int numberX, double spacingY, int numberY)
		{
			return ExtrudeRemovePattern(region, amount, 0, patternPln, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeRemovePattern(Region region, double amount, double angleInRadians, double spacingX, int numberX, double spacingY, int numberY)
		{
			return ExtrudeRemovePattern(region, amount, angleInRadians, region.Plane, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeRemovePattern(Region region, Interval amount, double angleInRadians, double spacingX, int numberX, double spacingY, int numberY)
		{
			return ExtrudeRemovePattern(region, amount, angleInRadians, region.Plane, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeRemovePattern(Region region, double amount, double angleInRadians, Plane patternPln, double spacingX, int numberX, double spacingY, int numberY)
		{
			// A scalar amount becomes an interval from zero: 5 gives [0, 5], -5 gives [-5, 0] and
			// 0 gives [0, 0].
			return ExtrudeRemovePattern(region, amount>0 ? new Interval(0, amount) : new Interval(amount,0), angleInRadians, patternPln, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeRemovePattern(Region region, Interval amount, double angleInRadians, Plane patternPln, double spacingX, int numberX, double spacingY, int numberY)
		{
			// The whole grid is built as one solid first, so a single Difference call removes
			// every copy.
			Solid3D s = BuildLinearPattern(region, amount, angleInRadians, patternPln, spacingX, numberX, spacingY, numberY, Tolerance);
			Solid3D[] solidsDif = Difference(this, s);

			if (solidsDif != null)
			{
				this.vertices = solidsDif[0].vertices;
				this.edgeArray = solidsDif[0].edgeArray;
				this.faceArray = solidsDif[0].faceArray;
				this.innerArray = solidsDif[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}
			return false;
		}

		public bool ExtrudeAddPattern(Region region, double amount, double spacingX, int numberX, double spacingY, int numberY)
		{
			return ExtrudeAddPattern(region, amount, 0, region.Plane, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeAddPattern(Region region, Interval amount, double spacingX, int numberX, double spacingY, int numberY)
		{
			return ExtrudeAddPattern(region, amount, 0, region.Plane, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeAddPattern(Region region, double amount, Plane patternPln, double spacingX, int numberX, double spacingY, int numberY)
		{
			return ExtrudeAddPattern(region, amount, 0, patternPln, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeAddPattern(Region region, Interval amount, Plane patternPln, double spacingX, int numberX, double spacingY, int numberY)
		{
			return ExtrudeAddPattern(region, amount, 0, patternPln, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeAddPattern(Region region, double amount, double draftAngleInRadians, double spacingX, int numberX, double spacingY, int numberY)
		{
			return ExtrudeAddPattern(region, amount, draftAngleInRadians, region.Plane, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeAddPattern(Region region, Interval amount, double draftAngleInRadians, double spacingX, int numberX, double spacingY, int numberY)
		{
			return ExtrudeAddPattern(region, amount, draftAngleInRadians, region.Plane, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeAddPattern(Region region, double amount, double draftAngleInRadians, Plane patternPln, double spacingX, int numberX, double spacingY, int numberY)
		{
			// Same scalar-to-interval rule as the remove overloads: a positive amount gives [0,
			// amount], any other gives [amount, 0].
			return ExtrudeAddPattern(region, amount > 0 ? new Interval(0, amount) : new Interval(amount, 0), draftAngleInRadians, patternPln, spacingX, numberX, spacingY, numberY);
		}

		public bool ExtrudeAddPattern(Region region, Interval amount, double draftAngleInRadians, Plane patternPln, double spacingX, int numberX, double spacingY, int numberY)
		{
			// Same pattern build as the remove path; only the Boolean operation differs, Union
			// instead of Difference.
			Solid3D s = BuildLinearPattern(region, amount, draftAngleInRadians, patternPln, spacingX, numberX, spacingY, numberY, Tolerance);
			Solid3D[] solidsDif = Union(this, s);

			if (solidsDif != null)
			{
				this.vertices = solidsDif[0].vertices;
				this.edgeArray = solidsDif[0].edgeArray;
				this.faceArray = solidsDif[0].faceArray;
				this.innerArray = solidsDif[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}

			return false;
		}

		/// <summary>
		/// Extrudes a difference between a pattern of extrusions and this solid.
		/// </summary>
		public bool ExtrudeRemovePattern(Region region, double amount, Point3D center, double angleInRadians, int number)
		{
			// Rotational pattern overloads default to no draft and rotation about the region
			// plane's normal, passing through center.
			return ExtrudeRemovePattern(region, amount, 0, region.Plane.AxisZ, center, angleInRadians, number);
		}

		public bool ExtrudeRemovePattern(Region region, Interval amount, Point3D center, double angleInRadians, int number)
		{
			return ExtrudeRemovePattern(region, amount, 0, region.Plane.AxisZ, center, angleInRadians, number);
		}

		/// <summary>
		/// Extrudes a difference between a pattern of extrusions and this solid.
		/// </summary>
		public bool ExtrudeRemovePattern(Region region, double amount, Vector3D axis, Point3D center, double angleInRadians, int number)
		{
			return ExtrudeRemovePattern(region, amount, 0, axis, center, angleInRadians, number);
		}

		public bool ExtrudeRemovePattern(Region region, Interval amount, Vector3D axis, Point3D center, double angleInRadians, int number)
		{
			return ExtrudeRemovePattern(region, amount, 0, axis, center, angleInRadians, number);
		}

		public bool ExtrudeRemovePattern(Region region, double amount, double draftAngleInRadians, Point3D center, double angleInRadians, int number)
		{
			return ExtrudeRemovePattern(region, amount, draftAngleInRadians, region.Plane.AxisZ, center, angleInRadians, number);
		}

		public bool ExtrudeRemovePattern(Region region, Interval amount, double draftAngleInRadians, Point3D center, double angleInRadians, int number)
		{
			return ExtrudeRemovePattern(region, amount, draftAngleInRadians, region.Plane.AxisZ, center, angleInRadians, number);
		}

		public bool ExtrudeRemovePattern(Region region, double amount, double draftAngleInRadians, Vector3D axis, Point3D center, double angleInRadians, int number)
		{
			// The scalar amount is turned into an interval by the same sign rule before the
			// rotational pattern is built.
			return ExtrudeRemovePattern(region, amount > 0 ? new Interval(0, amount) : new Interval(amount, 0), draftAngleInRadians, axis, center, angleInRadians, number);
		}

		public bool ExtrudeRemovePattern(Region region, Interval amount, double draftAngleInRadians, Vector3D axis, Point3D center, double angleInRadians, int number)
		{
			// BuildRotationalPattern throws when angleInRadians * number exceeds 2*pi, so that
			// exception reaches the caller before any Boolean step.
			Solid3D s = BuildRotationalPattern(region, amount, draftAngleInRadians, axis, center, angleInRadians, number, Tolerance);

			Solid3D[] solidsDif = Difference(this, s);

			if (solidsDif != null)
			{
				this.vertices = solidsDif[0].vertices;
				this.edgeArray = solidsDif[0].edgeArray;
				this.faceArray = solidsDif[0].faceArray;
				this.innerArray = solidsDif[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}
			return false;
		}

		public bool ExtrudeAddPattern(Region region, double amount, Point3D center, double angleInRadians, int number)
		{
			return ExtrudeAddPattern(region, amount, 0, region.Plane.AxisZ, center, angleInRadians, number);
		}

		public bool ExtrudeAddPattern(Region region, Interval amount, Point3D center, double angleInRadians, int number)
		{
			return ExtrudeAddPattern(region, amount, 0, region.Plane.AxisZ, center, angleInRadians, number);
		}

		public bool ExtrudeAddPattern(Region region, double amount, Vector3D axis, Point3D center, double angleInRadians, int number)
		{
			return ExtrudeAddPattern(region, amount, 0, axis, center, angleInRadians, number);
		}

		public bool ExtrudeAddPattern(Region region, Interval amount, Vector3D axis, Point3D center, double angleInRadians, int number)
		{
			return ExtrudeAddPattern(region, amount, 0, axis, center, angleInRadians, number);
		}

		public bool ExtrudeAddPattern(Region region, double amount, double draftAngleInRadians, Point3D center, double angleInRadians, int number)
		{
			return ExtrudeAddPattern(region, amount, draftAngleInRadians, region.Plane.AxisZ, center, angleInRadians, number);
		}

		public bool ExtrudeAddPattern(Region region, Interval amount, double draftAngleInRadians, Point3D center, double angleInRadians, int number)
		{
			return ExtrudeAddPattern(region, amount, draftAngleInRadians, region.Plane.AxisZ, center, angleInRadians, number);
		}

		public bool ExtrudeAddPattern(Region region, double amount, double draftAngleInRadians, Vector3D axis, Point3D center, double angleInRadians, int number)
		{
			return ExtrudeAddPattern(region, amount > 0 ? new Interval(0, amount) : new Interval(amount, 0), draftAngleInRadians, axis, center, angleInRadians, number);
		}

		public bool ExtrudeAddPattern(Region region, Interval amount, double draftAngleInRadians, Vector3D axis, Point3D center, double angleInRadians, int number)
		{
			Solid3D s = BuildRotationalPattern(region, amount, draftAngleInRadians, axis, center, angleInRadians, number, Tolerance);
			// Union result handling matches the Difference paths: the first result replaces this
			// solid's arrays, and null returns false.
			Solid3D[] solidsDif = Union(this, s);

			if (solidsDif != null)
			{
				this.vertices = solidsDif[0].vertices;
				this.edgeArray = solidsDif[0].edgeArray;
				this.faceArray = solidsDif[0].faceArray;
				this.innerArray = solidsDif[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}
			return false;
		}

		/// <summary>
		/// Extrudes a union between this solid and the region's solid.
		/// </summary>
		public bool ExtrudeAdd(Region reg, double amount)
		{
			// Scalar form: the region is extruded by amount with no draft and merged into this
			// solid by Union.
			Solid3D toExtrude = reg.ExtrudeAsSolid3D(amount, 0, Tolerance);
			Solid3D[] solidsUni = Union(this, toExtrude);

			if (solidsUni != null)
			{
				this.vertices = solidsUni[0].vertices;
				this.edgeArray = solidsUni[0].edgeArray;
				this.faceArray = solidsUni[0].faceArray;
				this.innerArray = solidsUni[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}

			return false;
		}

		/// <summary>
		/// Extrudes a union between this solid and the region's solid using the region's normal and applying the draft angle to the extruding side wall.
		/// </summary>
		public bool ExtrudeAdd(Region reg, double amount, double angleInRadians)
		{
			// Extrudes along the region plane's normal scaled by amount with the given draft
			// angle, then unions the result.
			Solid3D toExtrude = reg.ExtrudeAsSolid3D(reg.Plane.AxisZ * amount, angleInRadians, Tolerance);
			Solid3D[] solidsUni = Union(this, toExtrude);
			if (solidsUni != null)
			{
				this.vertices = solidsUni[0].vertices;
				this.edgeArray = solidsUni[0].edgeArray;
				this.faceArray = solidsUni[0].faceArray;
				this.innerArray = solidsUni[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}

			return false;
		}

		/// <summary>
		/// Extrudes a union between this solid and a region's solid extruded using the specified amount along the region's normal.
		/// </summary>
		public bool ExtrudeAdd(Region reg, Interval amount)
		{
			Solid3D toExtrude = reg.ExtrudeAsSolid3D(amount, 0, Tolerance);
			Solid3D[] solidsUni = Union(this, toExtrude);

			if (solidsUni != null)
			{
				this.vertices = solidsUni[0].vertices;
				this.edgeArray = solidsUni[0].edgeArray;
				this.faceArray = solidsUni[0].faceArray;
				this.innerArray = solidsUni[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}

			return false;
		}

		/// <summary>
		/// Revolves a difference between this solid and the region's solid using the specified angle, rotation axis and rotation center.
		/// </summary>
		public bool RevolveRemove(Region reg, double angle, Vector3D axis, Point3D center)
		{
			// The revolution here starts at angle 0 and sweeps angle around axis through center,
			// with a tolerance of 1E-3 given directly in the call.
			Solid3D toRevolve = reg.RevolveAsSolid3D(0, angle, axis, center, 1E-3);
			
			Solid3D[] solidsDif = Difference(this,toRevolve);
			if (solidsDif != null)
			{
				this.vertices = solidsDif[0].vertices;
				this.edgeArray = solidsDif[0].edgeArray;
				this.faceArray = solidsDif[0].faceArray;
				this.innerArray = solidsDif[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}

			return false;
		}

		/// <summary>
		/// Revolves a difference between this solid and the region's solid using the specified angles, rotation axis and rotation center.
		/// </summary>
		public bool RevolveRemove(Region reg, double startAngle, double deltaAngle, Vector3D axis, Point3D center)
		{
			// Both the start angle and the sweep are given by the caller; the tolerance is again
			// given as 1E-3 in the call.
			Solid3D toRevolve = reg.RevolveAsSolid3D(startAngle, deltaAngle, axis, center,1E-3);

			Solid3D[] solidsDif = Difference(this, toRevolve);
			if (solidsDif != null)
			{
				this.vertices = solidsDif[0].vertices;
				this.edgeArray = solidsDif[0].edgeArray;
				this.faceArray = solidsDif[0].faceArray;
				this.innerArray = solidsDif[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}

			return false;
		}

		/// <summary>
		/// Revolves a union between this solid and the region's solid using the specified angle, rotation axis and rotation center.
		/// </summary>
		public bool RevolveAdd(Region reg, double angle, Vector3D axis, Point3D center)
		{
			// Revolves from angle 0 using this solid's tolerance, then unions the result.
			Solid3D toRevolve = reg.RevolveAsSolid3D(0, angle, axis, center,Tolerance);

			Solid3D[] solidsUni = Union(this, toRevolve);
			if (solidsUni != null)
			{
				this.vertices = solidsUni[0].vertices;
				this.edgeArray = solidsUni[0].edgeArray;
				this.faceArray = solidsUni[0].faceArray;
				this.innerArray = solidsUni[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}

			return false;
		}

		/// <summary>
		/// Revolves a union between this solid and the region's solid using the specified angles, rotation axis and rotation center.
		/// </summary>
		public bool RevolveAdd(Region reg, double startAngle, double deltaAngle, Vector3D axis, Point3D center)
		{
			Solid3D toRevolve = reg.RevolveAsSolid3D(startAngle, deltaAngle, axis, center, Tolerance);

			Solid3D[] solidsUni = Union(this, toRevolve);
			if (solidsUni != null)
			{
				this.vertices = solidsUni[0].vertices;
				this.edgeArray = solidsUni[0].edgeArray;
				this.faceArray = solidsUni[0].faceArray;
				this.innerArray = solidsUni[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}

			return false;
		}

		/// <summary>
		/// Performs a union of the specified solids and substracts the result from this solid.
		/// </summary>
		public bool Remove(params Solid3D[] solids)
		{
			// All tool solids are merged into one solid first, so a single Difference subtracts
			// every one of them at once.
			Solid3D toUnion = CombineSolids(solids, Tolerance);

			Solid3D[] solidsDif = Difference(this, toUnion);
			if (solidsDif != null)
			{
				this.vertices = solidsDif[0].vertices;
				this.edgeArray = solidsDif[0].edgeArray;
				this.faceArray = solidsDif[0].faceArray;
				this.innerArray = solidsDif[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}

			return false;
		}

		/// <summary>
		/// Adds solids to this solid using union operation.
		/// </summary>
		public bool Add(params Solid3D[] solids)
		{
			// The given solids are merged first and then unioned with this solid in one Boolean
			// call.
			Solid3D toUnion = CombineSolids(solids, Tolerance);

			Solid3D[] solidsUni = Union(this, toUnion);
			if (solidsUni != null)
			{
				this.vertices = solidsUni[0].vertices;
				this.edgeArray = solidsUni[0].edgeArray;
				this.faceArray = solidsUni[0].faceArray;
				this.innerArray = solidsUni[0].innerArray;

				RegenMode = regenType.RegenAndCompile;

				return true;
			}

			return false;
		}

		/// <summary>
		/// Merges several solids into a single one.
		/// </summary>
		private static Solid3D CombineSolids(Solid3D[] solids, double tol)
		{
			// Concatenates solids without any Boolean step: the arrays are appended one after
			// another and the indices are shifted, so overlapping inputs stay overlapping.
			Solid3D s;

			int i, j;
			// Running offsets: vertexStartPos is the number of vertices appended so far and
			// loopStartPos the number of edges appended so far.
			int vertexStartPos = 0, loopStartPos = 0;
			
			List<Point3D> newVertices = new List<Point3D>();
			List<Edge> newEdges = new List<Edge>();
			List<Face> newFaces = new List<Face>();

			// With an empty array the loop does not run and the result is built from three empty
			// arrays.
			for (i = 0; i < solids.Length; i++)
			{
				// Works on a clone, so the index shifts and the cleared Parents below are applied
				// to the clone's edges and faces.
				s = (Solid3D)solids[i].Clone();

				// Visited flags on the clone's vertices, edges, faces and inner faces are cleared
				// before it is appended.
				ResetVisitedFlags(s.Vertices, s.Edges, s.Faces, s.Inners, true);

				#region Vertices

				newVertices.AddRange(s.Vertices);

				#endregion

				#region Edges

				// Worked shift: if the first solid had 8 vertices, an edge 0 to 1 of the second
				// solid becomes 8 to 9.
				for (j = 0; j < s.Edges.Length; j++)
				{
					s.Edges[j].StartPointIndex += vertexStartPos;
					s.Edges[j].EndPointIndex += vertexStartPos;

					// Edge parents from the source solid are cleared; the new solid's constructor
					// links the combined topology again.
					s.Edges[j].Parents = null;

					newEdges.Add(s.Edges[j]);
				}

				#endregion

				#region Faces

				// Segments move by the number of edges already appended; after a first solid with
				// 12 edges, the second solid's segment 0 becomes 12.
				for (j = 0; j < s.Faces.Length; j++)
				{
					foreach (Loop l in s.Faces[j].Loops)
						for (int k = 0; k < l.Segments.Length; k++)
							l.Segments[k].CurveIndex += loopStartPos;

					newFaces.Add(s.Faces[j]);
				}

				#endregion

				// Both offsets grow only after the current solid is fully appended, so within one
				// solid every index moves by the same amount.
				vertexStartPos += s.Vertices.Length;
				loopStartPos += s.Edges.Length;
			}
			
			// The merged solid gets the given tolerance and no inner faces, and the constructor
			// rebuilds its shells over all parts.
			return new Solid3D(newVertices.ToArray(), newEdges.ToArray(), newFaces.ToArray(), null, false, tol);
		}


		#endregion

		#region Selection

        /// <summary>
        /// Caches list of selected subentities in this object.
        /// </summary>
        private readonly List<ViewportLayout.SelectionInfoSubItems> edgeSelectionItems = new List<ViewportLayout.SelectionInfoSubItems>();

        /// <summary>
        /// Caches list of selected subentities in this object.
        /// </summary>
        private readonly List<ViewportLayout.SelectionInfoSubItemsArray> innerFaceSelectionItems = new List<ViewportLayout.SelectionInfoSubItemsArray>();

        /// <summary>
        /// Caches list of selected subentities in this object.
        /// </summary>
        private readonly List<ViewportLayout.SelectionInfoSubItems> faceSelectionItems = new List<ViewportLayout.SelectionInfoSubItems>();

        /// <summary>
        /// Caches list of selected subentities in this object.
        /// </summary>
        private readonly List<ViewportLayout.SelectionInfoSubItems> vertexSelectionItems = new List<ViewportLayout.SelectionInfoSubItems>();

        /// <summary>
        /// Returns the live list, not a copy, so changes made by callers affect this solid's stored
        /// face selection state.
        /// </summary>
        internal List<ViewportLayout.SelectionInfoSubItems> GetFaceSelectionItems()
        {
            return faceSelectionItems;
        }

        internal List<ViewportLayout.SelectionInfoSubItemsArray> GetInnerFaceSelectionItems()
        {
            return innerFaceSelectionItems;
        }

        internal List<ViewportLayout.SelectionInfoSubItems> GetEdgeSelectionItems()
        {
            return edgeSelectionItems;
        }

        internal List<ViewportLayout.SelectionInfoSubItems> GetVertexSelectionItems()
        {
            return vertexSelectionItems;
        }

        /// <summary>
        /// Returns selected edges
        /// </summary>
        public Edge[] GetSelectedEdges(Stack<BlockReference> parents = null)
        {
            // Selection state is looked up for this entity under the given block-reference chain;
            // Items[i] is matched to Edges[i] by position, so both must have the same order.
            var file = ViewportLayout.SelectionInfoItemBase.GetSelection<ViewportLayout.SelectionInfoSubItems>(parents, this, null, this.GetEdgeSelectionItems());
            var res = new List<Edge>();

            // No stored selection returns null rather than an empty array; a selection with
            // nothing picked returns an empty array.
            if (file == null) return null;

            // Indexes Edges by the item's position, which depends on the selection list having
            // been cleared whenever Edges was replaced through its setter.
            for (var i = 0; i < file.Items.Length; i++)
            {
                if (file.Items[i].IsSelected())
                {
                    res.Add(Edges[i]);
                }
            }

            return res.ToArray();
        }

        /// <summary>
        /// Returns selected faces
        /// </summary>
        public Face[] GetSelectedFaces(Stack<BlockReference> parents = null)
        {
            // Same lookup as GetSelectedEdges but over the face selection list, with Items[i]
            // matched to Faces[i].
            var file = ViewportLayout.SelectionInfoItemBase.GetSelection<ViewportLayout.SelectionInfoSubItems>(parents, this, null, this.GetFaceSelectionItems());
            var res = new List<Face>();

            if (file == null) return null;

            for (var i = 0; i < file.Items.Length; i++)
            {
                if (file.Items[i].IsSelected())
                {
                    res.Add(Faces[i]);
                }
            }

            return res.ToArray();
        }

        /// <summary>
        /// Returns selected vertices
        /// </summary>
        public Point3D[] GetSelectedVertices(Stack<BlockReference> parents = null)
        {
            // Same lookup over the vertex selection list, with Items[i] matched to Vertices[i].
            var file = ViewportLayout.SelectionInfoItemBase.GetSelection<ViewportLayout.SelectionInfoSubItems>(parents, this, null, this.GetVertexSelectionItems());
            var res = new List<Point3D>();

            if (file == null) return null;

            for (var i = 0; i < file.Items.Length; i++)
            {
                if (file.Items[i].IsSelected())
                {
                    res.Add(Vertices[i]);
                }
            }

            return res.ToArray();
        }

        /// <summary>
        /// Returns selected inners faces.
        /// </summary>
        public Face[] GetSelectedInnerFaces(Stack<BlockReference> parents = null)
        {
            // Inner face selection is stored as a jagged structure that mirrors innerArray: row i
            // belongs to inner group i and column j to face j of that group.
            var file = ViewportLayout.SelectionInfoItemBase.GetSelection<ViewportLayout.SelectionInfoSubItemsArray>(parents, this, null, GetInnerFaceSelectionItems());
            var res = new List <Face>();

            if (file == null) return null;

            // GetItems() is called again on each pass, and the selected faces are returned
            // flattened in row-then-column order.
            for (var i = 0; i < file.GetItems().GetLength(0); i++)
            {
                for (var j = 0; j < file.GetItems()[i].Length; j++)
                {
                    if (file.GetItems()[i][j].IsSelected()) res.Add(innerArray[i][j]);
                }
            }

            return res.ToArray();
        }

        /// <summary>
        /// Defaults to Entity, so the solid is picked as a whole until SelectionMode is changed.
        /// </summary>
        private selectionFilterType selectionFilter = selectionFilterType.Entity;
        /// <summary>
        /// Gets or sets the way the solid can be selected (primitive, entity)
        /// </summary>
        public selectionFilterType SelectionMode
        {
            get { return selectionFilter; }
            set 
            {
                selectionFilter = value;
            }
        }

        /// <summary>
        /// Reports true for every mode other than Entity, that is, whenever sub-item selection is
        /// in effect.
        /// </summary>
        protected internal override bool SelectedInternal()
        {
            return SelectionMode != selectionFilterType.Entity;
        }

		#endregion

		#region Properties

        /// <summary>
        /// Setting the vertices clears the vertex selection list, because its items are matched to
        /// vertices by position, then relinks parents, rebuilds shells and requests a full
        /// regeneration.
        /// </summary>
        public override Point3D[] Vertices 
			{ 
				get { return vertices; }
				set 
				{
                    vertices = value;

                    this.GetVertexSelectionItems().Clear();

					// Relinks with the new array before shells are rebuilt, the same order as the
					// public constructor.
					LinkVertexParents();
					RebuildShells();

					RegenMode = regenType.RegenAndCompile;
				}
			}

		/// <summary>
		/// Setting the edges clears the edge selection list and rebuilds shells; vertex parents are
		/// not relinked here, only in the Vertices setter and the constructors.
		/// </summary>
		public Edge[] Edges 
			{ 
				get { return edgeArray; }
				set 
				{ 
					edgeArray = value;

                    this.GetEdgeSelectionItems().Clear();

					RebuildShells();

					RegenMode = regenType.RegenAndCompile;
				}
			}

		/// <summary>
		/// Returns the cached hull mesh as stored, without computing or refreshing it.
		/// </summary>
		protected Mesh ConvexHull
		{
			get { return cachedHull; }
		}

		#endregion
	}
}
