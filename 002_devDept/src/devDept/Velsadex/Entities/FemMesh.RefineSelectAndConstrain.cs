/*
 * Part of the FemMesh entity that edits and queries the finite element mesh. It refines chosen
 * elements, compacts unused nodes, and picks nodes, element faces or element edges by geometric
 * region: an inflated box, a plane with optional in-plane limits, a segment, or a cylindrical
 * band. The selectors return either vertex indices or (element index, face-or-edge index) pairs
 * and do not change the mesh. The region overloads of Fix, FixAll, FixNodes, FixAllNodes,
 * SetPressure and SetForce each run one selector and hand its result to an overload that takes
 * indices and applies restraints, pressures or forces. Indices are positions in the current
 * Elements and Vertices arrays, so a call that rebuilds those arrays, such as RefineElements or
 * DeleteUnusedNodes, invalidates indices obtained earlier.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using devDept.Serialization;
using devDept.Geometry;
using devDept.Graphics;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Fem;
#pragma warning disable 1591

namespace devDept.Velsadex.Entities
{
	/// <summary>Class that allows you to display your model on Velsadex.</summary>
	public partial class FemMesh : Entity, IFace
	{
        #region Methods

        /// <summary>
        /// Reports whether points wind counter-clockwise about normal. The point farthest from the
        /// normal axis through initialPointOnPlane sets the X direction of a frame whose Z is the
        /// normal; the points are rotated into XY and tested there.
        /// </summary>
        static bool IsCounterClockwise( IList<Point3D> points, Vector3D normal, Point3D initialPointOnPlane ) {

			// The line through initialPointOnPlane along normal is the axis; each point's distance
			// from it is measured through its projection onto this segment.
			Segment3D normalSeg = new Segment3D( initialPointOnPlane, initialPointOnPlane + normal );
			// Starting at MinValue makes sure the first point always sets fitPlane.
			double maxDist = double.MinValue;
			Plane fitPlane = null;
			foreach ( var p in points ) {
				Point3D pointFitted = p.ProjectTo( normalSeg );
				double distanceFitted = Math.Abs( Point3D.Distance( p, pointFitted ) );
				if ( distanceFitted > maxDist ) {
					maxDist = distanceFitted;
					// The plane's origin is the projection on the axis and its X points toward the
					// farthest point. Its Y is normal cross X, so X cross Y runs along normal and
					// the frame's Z matches the normal direction.
					fitPlane = new Plane( pointFitted, new Vector3D( pointFitted, p ), Vector3D.Cross( normal, new Vector3D( pointFitted, p ) ) );
				}
			}

			Transformation toXY = new Transformation();
			// Rotating this frame onto world XY turns winding about normal into ordinary 2D
			// winding seen from +Z.
			toXY.Rotation( fitPlane, Plane.XY );

			int pointCount = points.Count;
			Point3D[] transformedPoints = new Point3D[ pointCount ];

			for ( int i = 0; i < pointCount; i++ ) {
				// Cloning keeps the caller's points from being changed by TransformBy.
				Point3D transformedPoint = ( Point3D )points[ i ].Clone();
				transformedPoint.TransformBy( toXY );
				transformedPoints[ i ] = transformedPoint;
			}

			// Counter-clockwise is reported as the negation of the clockwise test on the rotated
			// points.
			return !Utility.IsOrientedClockwise( transformedPoints );
		}

        /// <summary>
        /// Reverses each element's node order but keeps the first node in place. For example,
        /// connection [0,1,2,3] becomes [0,3,2,1], which flips the winding without changing the
        /// starting node.
        /// </summary>
        private void ReverseElementConnections() {
			foreach ( Fem.Element e in Elements ) {
				List<int> newIndices = new List<int>();
				newIndices.Add( e.Connection[ 0 ] );
				// The loop stops at i > 0 so that node 0, already added first, is not added a
				// second time.
				for ( int i = e.Connection.Length - 1; i > 0; i-- ) {
					newIndices.Add( e.Connection[ i ] );
				}
				e.Connection = newIndices.ToArray();
			}
		}

		/// <summary>
		/// Refine (mesh smoothing)
		/// </summary>
		/// <param name="addIfAdjacentTo">Element is selected for refining if it's adjacent to at least one element. If 3 elements are adjacent to it all three elements are also refined. Recommended value = 2. Ranges between 0 and 3.</param>
		/// <param name="fixElementWithMoreThan">Element can not have more than "<paramref name="fixElementWithMoreThan"/>" nodes fixed.</param>
		/// <param name="fixAdjacentElementWithMoreThan">All elements that are adjacent to the elements that are refined can not have more than "<paramref name="fixAdjacentElementWithMoreThan"/>" nodes fixed.</param>
		public void RefineElements( int addIfAdjacentTo, int fixElementWithMoreThan, int fixAdjacentElementWithMoreThan = 1 ) {
			// Builds the list 0..count-1 so every element is refined; for example, 4 elements give
			// [0,1,2,3].
			int count = elements.Length;
			var indices = new int[ count ];
			for ( int i = 0; i < count; i++ ) indices[ i ] = i;

			RefineElements( indices, addIfAdjacentTo, fixElementWithMoreThan, fixAdjacentElementWithMoreThan );
		}

		/// <summary>
		/// Refine (mesh smoothing)
		/// </summary>
		/// <param name="elIndices">Elements indices</param>
		/// <param name="addIfAdjacentTo">Element is selected for refining if it's adjacent to at least one element. If 3 elements are adjacent to it all three elements are also refined. Recommended value = 2. Ranges between 0 and 3.</param>
		/// <param name="fixElementWithMoreThan">Element can not have more than "<paramref name="fixElementWithMoreThan"/>" nodes fixed.</param>
		/// <param name="fixAdjacentElementWithMoreThan">All elements that are adjacent to the elements that are refined can not have more than "<paramref name="fixAdjacentElementWithMoreThan"/>" nodes fixed.</param>
		public void RefineElements( IList<int> elIndices, int addIfAdjacentTo, int fixElementWithMoreThan, int fixAdjacentElementWithMoreThan = 1 ) {
			var refinedElements = new List<Fem.Element>( Elements.Length / 2 );
			foreach ( int elIndex in elIndices ) {
				// Elements is read before anything is removed, so elIndices refer to positions in
				// the array as it was on entry. Refine receives this mesh as its last argument.
				var el = Elements[ elIndex ];
				refinedElements.Add( el );

				el.Refine( addIfAdjacentTo, fixElementWithMoreThan, fixAdjacentElementWithMoreThan, this );
			}

			// The refined originals are dropped only after all Refine calls, so no index shifts
			// during the loop. List.Remove drops the first match, and the second removal for a
			// duplicated index finds nothing.
			List<Fem.Element> remainingElements = Elements.ToList();
			foreach ( var el in refinedElements ) remainingElements.Remove( el );

			Elements = remainingElements.ToArray();
			// MergeNearbyNodes runs once, after the element array has been replaced.
			MergeNearbyNodes();
		}

		/// <summary>
		/// Deletes all unused nodes in the mesh
		/// </summary>
		public void DeleteUnusedNodes() {
			// nodeUsed marks vertices already copied. nodeIndices maps each old vertex index to
			// its new one and only holds a meaningful value where nodeUsed is true.
			bool[] nodeUsed = new bool[ Vertices.Length ];
			int[] nodeIndices = new int[ Vertices.Length ];

			var keptVertices = new List<Point3D>();
			foreach ( var el in Elements ) {
				for ( int i = 0; i < el.Connection.Length; i++ ) {
					int refIndex = el.Connection[ i ];

					// Vertices are renumbered in order of first use across Elements. For example,
					// with 5 vertices and connections [3,1] then [1,4], the kept vertices are old
					// 3, 1 and 4, and the connections become [0,1] and [1,2].
					if ( !nodeUsed[ refIndex ] ) {
						nodeUsed[ refIndex ] = true;
						nodeIndices[ refIndex ] = keptVertices.Count;
						keptVertices.Add( Vertices[ refIndex ] );
					}
					// Connection arrays are rewritten in place, so every reference, repeats
					// included, reads the mapping that was filled on that vertex's first use.
					el.Connection[ i ] = nodeIndices[ refIndex ];
				}
			}

			// Vertices that no element references are dropped, so vertex indices obtained before
			// this call no longer match.
			Vertices = keptVertices.ToArray();
		}

        #region GetFaces

        /// <summary>
        /// Returns (element index, face index) pairs for faces whose every node lies inside the box
        /// min..max grown by inflateBy on each side; a face with even one node outside is skipped.
        /// </summary>
        public Tuple<int, int>[] GetFaces( Point3D min, Point3D max, double inflateBy ) {
			// inflate bounding box
			min = new Point3D( min.X - inflateBy, min.Y - inflateBy, min.Z - inflateBy );
			max = new Point3D( max.X + inflateBy, max.Y + inflateBy, max.Z + inflateBy );

			List<Tuple<int, int>> keptList = new List<Tuple<int, int>>();
			for ( int i = 0; i < Elements.Length; i++ ) {
				var el = Elements[ i ];
				if ( el.Faces != null ) { // Beam elements don't have faces
					for ( int j = 0; j < el.Faces.Length; j++ ) {
						var face = el.Faces[ j ];
						int nodesInBox = 0;
						foreach ( byte index in face.indices ) {
							// face.indices are local positions into the element's Connection,
							// which in turn gives the mesh vertex index.
							if ( Vertices[ el.Connection[ index ] ].IsInside( min, max ) ) nodesInBox++;
						}
						if ( nodesInBox == face.indices.Length ) keptList.Add( new Tuple<int, int>( i, j ) );
					}
				}
			}
			return keptList.ToArray();
		}

		/// <summary>
		/// Unbounded in-plane intervals reduce the test to distance from the plane only.
		/// </summary>
		public Tuple<int, int>[] GetFaces( Plane plane, double inflateBy ) {
			return GetFaces( plane, new Interval( double.MinValue, double.MaxValue ), new Interval( double.MinValue, double.MaxValue ), inflateBy );
		}

		/// <summary>
		/// Keeps a face only when all its nodes lie within inflateBy of the plane, on either side,
		/// and their in-plane coordinates fall inside alongX and alongY widened by inflateBy.
		/// </summary>
		public Tuple<int, int>[] GetFaces( Plane plane, Interval alongX, Interval alongY, double inflateBy ) {
			List<Tuple<int, int>> keptList = new List<Tuple<int, int>>();
			for ( int i = 0; i < Elements.Length; i++ ) {
				var el = Elements[ i ];
				if ( el.Faces != null ) { // Beam elements don't have faces
					for ( int j = 0; j < el.Faces.Length; j++ ) {
						var face = el.Faces[ j ];

						int nodesInPlane = 0;
						foreach ( byte index in face.indices ) {
							Point3D p = Vertices[ el.Connection[ index ] ];
							double dist = plane.DistanceTo( p );
							Point2D proj = plane.Project( p );

							// Distance is checked against both signs. The interval bounds are
							// strict, so with inflateBy 0 a node exactly on alongX.Low is
							// rejected: with Low 0 and X 0 the test 0 < 0 fails.
							if ( dist <= inflateBy && dist >= -inflateBy && alongX.Low - inflateBy < proj.X && proj.X < alongX.High + inflateBy && alongY.Low - inflateBy < proj.Y && proj.Y < alongY.High + inflateBy ) nodesInPlane++;
						}

						if ( nodesInPlane == face.indices.Length ) keptList.Add( new Tuple<int, int>( i, j ) );
					}
				}
			}
			return keptList.ToArray();
		}

		/// <summary>
		/// Treats min and max as the ends of a segment rather than box corners. Returns (element
		/// index, edge index) pairs for face edges whose two end nodes lie within inflateBy of that
		/// segment.
		/// </summary>
		public Tuple<int, int>[] GetEdges( Point3D min, Point3D max, double inflateBy ) {
			List<Tuple<int, int>> keptList = new List<Tuple<int, int>>();

			Segment3D seg = new Segment3D( min, max );
			double segLen = seg.Length;
			for ( int elIndex = 0; elIndex < Elements.Length; elIndex++ ) {
				Element el = Elements[ elIndex ];
				// 6- and 8-node elements step by 2 along face indices, so only corner positions
				// start an edge and the midside node between two corners is not tested.
				int jStep = el.NumberOfNodes == 6 || el.NumberOfNodes == 8 ? 2 : 1;

				if ( el.Faces != null ) { // Beam elements don't have faces
					for ( int j = 0; j < el.Faces.Length; j++ ) {
						Element.Face face = el.Faces[ j ];
						for ( int i = 0; i < face.indices.Length; i += jStep ) {
							int nodesInEdge = 0;

							byte index = face.indices[ i ];
							{
								Point3D p = Vertices[ el.Connection[ index ] ];
								double dist = p.DistanceTo( seg );
								double proj = seg.Project( p );
								// proj is compared against 0..1, so it is read as the parameter
								// along seg. The margin inflateBy/segLen puts the distance
								// tolerance on that scale; for example, length 10 and inflateBy
								// 0.5 allow -0.05 to 1.05.
								if ( dist <= inflateBy && proj >= -inflateBy / segLen && proj <= 1 + inflateBy / segLen ) nodesInEdge++;
							}
							// When the next index reaches the face length it wraps to 0, closing the
							// last edge back to the first corner.
							index = face.indices[ i + jStep == face.indices.Length ? 0 : i + jStep ];
							{
								Point3D p = Vertices[ el.Connection[ index ] ];
								double dist = p.DistanceTo( seg );
								double proj = seg.Project( p );
								if ( dist <= inflateBy && proj >= -inflateBy / segLen && proj <= 1 + inflateBy / segLen ) nodesInEdge++;
							}

							// The edge index counts corners along the face; for example, with 8
							// face indices and jStep 2, i = 6 gives edge 3.
							if ( nodesInEdge == 2 ) keptList.Add( new Tuple<int, int>( elIndex, i / jStep ) );
						}
					}
				}
			}
			return keptList.ToArray();
		}

		/// <summary>
		/// A full turn from 0 to 2π with unbounded distance selects faces on the whole cylinder of
		/// the given radius.
		/// </summary>
		public Tuple<int, int>[] GetFaces( Point3D center, Vector3D axis, Vector3D refDir, double radius, double inflateBy ) {
			return GetFaces( center, axis, refDir, radius, new Interval( 0, 2 * Math.PI ), new Interval( double.MinValue, double.MaxValue ), inflateBy );
		}

		public Tuple<int, int>[] GetFaces( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, double inflateBy ) {
			return GetFaces( center, axis, refDir, radius, angle, new Interval( double.MinValue, double.MaxValue ), inflateBy );
		}

		/// <summary>
		/// Builds a plane at center spanned by refDir and axis × refDir. Each node's projection
		/// onto it gives a polar angle and radius, and its distance from that plane is the offset
		/// tested against distance. A face is kept only when every node passes
		/// IsInsideCylindricalBand.
		/// </summary>
		public Tuple<int, int>[] GetFaces( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, Interval distance, double inflateBy ) {
			Plane alongRefPlane = new Plane( center, refDir, Vector3D.Cross( axis, refDir ) );
			List<Tuple<int, int>> keptList = new List<Tuple<int, int>>();
			for ( int i = 0; i < Elements.Length; i++ ) {
				var el = Elements[ i ];
				if ( el.Faces != null ) { // Beam elements don't have faces
					for ( int j = 0; j < el.Faces.Length; j++ ) {
						var face = el.Faces[ j ];
						int nodesInBox = 0;
						foreach ( byte index in face.indices ) {
							Point3D p = Vertices[ el.Connection[ index ] ];
							// The 2D coordinates run along refDir and along axis × refDir.
							Point2D proj = alongRefPlane.Project( p );
							double ar = Utility.ArcTanProblem( proj.X, proj.Y );

							double polarRad = new Vector2D( proj.X, proj.Y ).Length;
							// The plane's normal lies along the axis when refDir is perpendicular
							// to axis, so this distance then measures position along the axis.
							double dist = alongRefPlane.DistanceTo( p );
							if ( IsInsideCylindricalBand( ar, polarRad, radius, dist, angle, distance, inflateBy ) ) nodesInBox++;
						}
						if ( nodesInBox == face.indices.Length ) keptList.Add( new Tuple<int, int>( i, j ) );
					}
				}
			}
			return keptList.ToArray();
		}
        #endregion

        #region GetNodes

        /// <summary>
        /// Returns indices of all vertices inside the box grown by inflateBy, whether or not any
        /// element uses them.
        /// </summary>
        public int[] GetNodes( Point3D min, Point3D max, double inflateBy ) {
			// inflate bounding box
			min = new Point3D( min.X - inflateBy, min.Y - inflateBy, min.Z - inflateBy );
			max = new Point3D( max.X + inflateBy, max.Y + inflateBy, max.Z + inflateBy );

			List<int> keptList = new List<int>();
			for ( int i = 0; i < Vertices.Length; i++ ) {
				if ( Vertices[ i ].IsInside( min, max ) ) keptList.Add( i );
			}
			return keptList.ToArray();
		}

		/// <summary>
		/// Applies the same plane test, with strict in-plane bounds, as the face version, but to
		/// each vertex on its own.
		/// </summary>
		public int[] GetNodes( Plane plane, Interval alongX, Interval alongY, double inflateBy ) {
			List<int> keptList = new List<int>();
			for ( int i = 0; i < Vertices.Length; i++ ) {
				Point3D p = Vertices[ i ];
				double dist = plane.DistanceTo( p );
				Point2D proj = plane.Project( p );

				if ( dist <= inflateBy && dist >= -inflateBy && alongX.Low - inflateBy < proj.X && proj.X < alongX.High + inflateBy && alongY.Low - inflateBy < proj.Y && proj.Y < alongY.High + inflateBy ) keptList.Add( i );
			}
			return keptList.ToArray();
		}

		public int[] GetNodes( Plane plane, double inflateBy ) {
			return GetNodes( plane, new Interval( double.MinValue, double.MaxValue ), new Interval( double.MinValue, double.MaxValue ), inflateBy );
		}

		public int[] GetNodes( Point3D center, Vector3D axis, Vector3D refDir, double radius, double inflateBy ) {
			return GetNodes( center, axis, refDir, radius, new Interval( 0, 2 * Math.PI ), new Interval( double.MinValue, double.MaxValue ), inflateBy );
		}

		public int[] GetNodes( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, double inflateBy ) {
			return GetNodes( center, axis, refDir, radius, angle, new Interval( double.MinValue, double.MaxValue ), inflateBy );
		}

		/// <summary>
		/// Applies the same cylindrical test as the face version, but to each vertex on its own.
		/// </summary>
		public int[] GetNodes( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, Interval distance, double inflateBy ) {
			Plane alongRefPlane = new Plane( center, refDir, Vector3D.Cross( axis, refDir ) );
			List<int> keptList = new List<int>();
			for ( int i = 0; i < Vertices.Length; i++ ) {
				Point3D p = Vertices[ i ];
				Point2D proj = alongRefPlane.Project( p );
				double ar = Utility.ArcTanProblem( proj.X, proj.Y );

				double polarRad = new Vector2D( proj.X, proj.Y ).Length;
				double dist = alongRefPlane.DistanceTo( p );
				if ( IsInsideCylindricalBand( ar, polarRad, radius, dist, angle, distance, inflateBy ) ) keptList.Add( i );
			}
			return keptList.ToArray();
		}

		/// <summary>
		/// The angle is tested inclusively and without inflation. Radius and distance use strict
		/// bounds widened by inflateBy, so inflateBy 0 selects nothing by radius; for example,
		/// radius 5 with inflateBy 0.1 keeps polar radii strictly between 4.9 and 5.1.
		/// </summary>
		bool IsInsideCylindricalBand( double angleValue, double polarRadius, double radius, double distance, Interval angle, Interval distanceRange, double inflateBy ) {
			return angleValue >= angle.Low && angleValue <= angle.High && polarRadius > radius - inflateBy && polarRadius < radius + inflateBy && distance > distanceRange.Low - inflateBy && distance < distanceRange.High + inflateBy;
		}
		#endregion

		#region FixAllNodes
		/// <summary>
		/// The region overloads only select nodes and pass them to FixAllNodes(int[]).
		/// </summary>
		public void FixAllNodes( Point3D min, Point3D max, double inflateBy ) {
			int[] nodeIndices = GetNodes( min, max, inflateBy );
			FixAllNodes( nodeIndices );
		}

		public void FixAllNodes( Plane plane, Interval alongX, Interval alongY, double inflateBy ) {
			int[] nodeIndices = GetNodes( plane, alongX, alongY, inflateBy );
			FixAllNodes( nodeIndices );
		}

		public void FixAllNodes( Plane plane, double inflateBy ) {
			int[] nodeIndices = GetNodes( plane, inflateBy );
			FixAllNodes( nodeIndices );
		}

		public void FixAllNodes( Point3D center, Vector3D axis, Vector3D refDir, double radius, double inflateBy ) {
			int[] nodeIndices = GetNodes( center, axis, refDir, radius, inflateBy );
			FixAllNodes( nodeIndices );
		}

		public void FixAllNodes( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, double inflateBy ) {
			int[] nodeIndices = GetNodes( center, axis, refDir, radius, angle, inflateBy );
			FixAllNodes( nodeIndices );
		}

		public void FixAllNodes( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, Interval distance, double inflateBy ) {
			int[] nodeIndices = GetNodes( center, axis, refDir, radius, angle, distance, inflateBy );
			FixAllNodes( nodeIndices );
		}

		public void FixAllNodes( int[] nodeIndices ) {
			// Each selected vertex must be a Node, or the cast throws. The three true flags are
			// passed with zeros for the remaining three arguments.
			for ( int i = 0; i < nodeIndices.Length; i++ ) ( ( Node )Vertices[ nodeIndices[ i ] ] ).SetRestraint( true, true, true, 0, 0, 0 );
		}
		#endregion

		#region FixNodes
		/// <summary>
		/// Works like FixAllNodes, but the caller chooses which of the three flags are set.
		/// </summary>
		public void FixNodes( Point3D min, Point3D max, double inflateBy, bool x, bool y, bool z ) {
			int[] nodeIndices = GetNodes( min, max, inflateBy );
			FixNodes( nodeIndices, x, y, z );
		}

		public void FixNodes( Plane plane, Interval alongX, Interval alongY, double inflateBy, bool x, bool y, bool z ) {
			int[] nodeIndices = GetNodes( plane, alongX, alongY, inflateBy );
			FixNodes( nodeIndices, x, y, z );
		}

		public void FixNodes( Plane plane, double inflateBy, bool x, bool y, bool z ) {
			int[] nodeIndices = GetNodes( plane, inflateBy );
			FixNodes( nodeIndices, x, y, z );
		}

		public void FixNodes( Point3D center, Vector3D axis, Vector3D refDir, double radius, double inflateBy, bool x, bool y, bool z ) {
			int[] nodeIndices = GetNodes( center, axis, refDir, radius, inflateBy );
			FixNodes( nodeIndices, x, y, z );
		}

		public void FixNodes( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, double inflateBy, bool x, bool y, bool z ) {
			int[] nodeIndices = GetNodes( center, axis, refDir, radius, angle, inflateBy );
			FixNodes( nodeIndices, x, y, z );
		}

		public void FixNodes( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, Interval distance, double inflateBy, bool x, bool y, bool z ) {
			int[] nodeIndices = GetNodes( center, axis, refDir, radius, angle, distance, inflateBy );
			FixNodes( nodeIndices, x, y, z );
		}

		public void FixNodes( int[] nodeIndices, bool x, bool y, bool z ) {
			for ( int i = 0; i < nodeIndices.Length; i++ ) ( ( Node )Vertices[ nodeIndices[ i ] ] ).SetRestraint( x, y, z, 0, 0, 0 );
		}
		#endregion

		#region FixAll
		/// <summary>
		/// The region overloads select faces, pass the pairs to FixAll(Tuple[]) and return its
		/// count.
		/// </summary>
		public int FixAll( Plane pln, double inflateBy ) {
			Tuple<int, int>[] indices = GetFaces( pln, inflateBy );
			return FixAll( indices );
		}

		public int FixAll( Plane pln, Interval alongX, Interval alongY, double inflateBy ) {
			Tuple<int, int>[] indices = GetFaces( pln, alongX, alongY, inflateBy );
			return FixAll( indices );
		}

		public int FixAll( Point3D ptMin, Point3D ptMax, double inflateBy ) {
			Tuple<int, int>[] indices = GetFaces( ptMin, ptMax, inflateBy );
			// When no face lies wholly inside the box, min and max are retried as a segment and
			// edges are selected instead.
			if ( indices.Length == 0 ) indices = GetEdges( ptMin, ptMax, inflateBy );
			return FixAll( indices );
		}

		public int FixAll( Point3D center, Vector3D axis, Vector3D refDir, double radius, double inflateBy ) {
			Tuple<int, int>[] indices = GetFaces( center, axis, refDir, radius, inflateBy );
			return FixAll( indices );
		}

		public int FixAll( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, double inflateBy ) {
			Tuple<int, int>[] indices = GetFaces( center, axis, refDir, radius, angle, inflateBy );
			return FixAll( indices );
		}

		public int FixAll( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, Interval distance, double inflateBy ) {
			Tuple<int, int>[] indices = GetFaces( center, axis, refDir, radius, angle, distance, inflateBy );
			return FixAll( indices );
		}

		/// <summary>
		/// For Element2D the second item is an edge index on the element's single face Faces[0],
		/// and only two restraint flags are set. For other elements it is a face index, and every
		/// node of that face gets three flags.
		/// </summary>
		public int FixAll( Tuple<int, int>[] indices ) {
			int fixedElement = 0;
			for ( int i = 0; i < indices.Length; i++ ) {
				Tuple<int, int> item = indices[ i ];
				Fem.Element el = Elements[ item.Item1 ];
				int faceIndex = item.Item2;
				if ( el is Element2D ) {
					Element.Face face = el.Faces[ 0 ];
					int numberOfNodes = el.NumberOfNodes;
					// Quadratic 2D elements hold corner, midside and corner at positions 2k, 2k+1
					// and 2k+2, so edge k restrains three nodes. For example, a 6-node face with
					// edge 2 uses positions 4 and 5, and position 6 wraps to 0.
					if ( numberOfNodes == 6 || numberOfNodes == 8 ) {
						( ( Node )Vertices[ el.Connection[ face.indices[ faceIndex * 2 + 0 ] ] ] ).SetRestraint( true, true, 0, 0 );
						( ( Node )Vertices[ el.Connection[ face.indices[ faceIndex * 2 + 1 ] ] ] ).SetRestraint( true, true, 0, 0 );
						( ( Node )Vertices[ el.Connection[ face.indices[ faceIndex * 2 + 2 == face.indices.Length ? 0 : faceIndex * 2 + 2 ] ] ] ).SetRestraint( true, true, 0, 0 );
					} else {
						( ( Node )Vertices[ el.Connection[ face.indices[ faceIndex + 0 ] ] ] ).SetRestraint( true, true, 0, 0 );
						( ( Node )Vertices[ el.Connection[ face.indices[ faceIndex + 1 == face.indices.Length ? 0 : faceIndex + 1 ] ] ] ).SetRestraint( true, true, 0, 0 );
					}
					// The count rises once per 2D entry but once per node for other elements, so
					// the total mixes both units.
					fixedElement++;
				} else {
					Element.Face face = el.Faces[ faceIndex ];
					for ( int j = 0; j < face.indices.Length; j++ ) {
						( ( Node )Vertices[ el.Connection[ face.indices[ j ] ] ] ).SetRestraint( true, true, true, 0, 0, 0 );
						fixedElement++;
					}
				}
			}
			return fixedElement;
		}
		#endregion

		#region Fix
		public int Fix( Plane plane, double inflateBy, bool x, bool y, bool z ) {
			Tuple<int, int>[] indices = GetFaces( plane, inflateBy );
			return Fix( indices, x, y, z );
		}

		public int Fix( Plane plane, Interval alongX, Interval alongY, double inflateBy, bool x, bool y, bool z ) {
			Tuple<int, int>[] indices = GetFaces( plane, alongX, alongY, inflateBy );
			return Fix( indices, x, y, z );
		}

		/// <summary>
		/// Unlike the box overloads of FixAll and SetPressure, this box overload does not retry
		/// with edges, so a box holding no complete face restrains nothing.
		/// </summary>
		public int Fix( Point3D min, Point3D max, double inflateBy, bool x, bool y, bool z ) {
			Tuple<int, int>[] indices = GetFaces( min, max, inflateBy );
			return Fix( indices, x, y, z );
		}

		public int Fix( Point3D center, Vector3D axis, Vector3D refDir, double radius, double inflateBy, bool x, bool y, bool z ) {
			Tuple<int, int>[] indices = GetFaces( center, axis, refDir, radius, inflateBy );
			return Fix( indices, x, y, z );
		}

		public int Fix( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, double inflateBy, bool x, bool y, bool z ) {
			Tuple<int, int>[] indices = GetFaces( center, axis, refDir, radius, angle, inflateBy );
			return Fix( indices, x, y, z );
		}

		public int Fix( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, Interval distance, double inflateBy, bool x, bool y, bool z ) {
			Tuple<int, int>[] indices = GetFaces( center, axis, refDir, radius, angle, distance, inflateBy );
			return Fix( indices, x, y, z );
		}

		/// <summary>
		/// Applies the chosen flags to every node of each selected face and returns the number of
		/// restraints set, so a node shared by two selected faces is counted twice.
		/// </summary>
		public int Fix( Tuple<int, int>[] indices, bool x, bool y, bool z ) {
			int fixedElement = 0;
			for ( int i = 0; i < indices.Length; i++ ) {
				Tuple<int, int> item = indices[ i ];
				Fem.Element el = Elements[ item.Item1 ];
				Fem.Element.Face face = el.Faces[ item.Item2 ];
				for ( int j = 0; j < face.indices.Length; j++ ) {
					( ( Node )Vertices[ el.Connection[ face.indices[ j ] ] ] ).SetRestraint( x, y, z, 0, 0, 0 );
					fixedElement++;
				}
			}
			return fixedElement;
		}
		#endregion

		#region SetPressure
		public int SetPressure( Plane pln, double inflateBy, double pressure ) {
			Tuple<int, int>[] indices = GetFaces( pln, inflateBy );
			return SetPressure( indices, pressure );
		}

		public int SetPressure( Plane pln, Interval alongX, Interval alongY, double inflateBy, double pressure ) {
			Tuple<int, int>[] indices = GetFaces( pln, alongX, alongY, inflateBy );
			return SetPressure( indices, pressure );
		}

		public int SetPressure( Point3D min, Point3D max, double inflateBy, double pressure ) {
			Tuple<int, int>[] indices = GetFaces( min, max, inflateBy );
			// Falls back to edges as FixAll does, so the second item handed to the element may
			// then be an edge index rather than a face index.
			if ( indices.Length == 0 ) indices = GetEdges( min, max, inflateBy );
			return SetPressure( indices, pressure );
		}

		public int SetPressure( Point3D center, Vector3D axis, Vector3D refDir, double radius, double inflateBy, double pressure ) {
			Tuple<int, int>[] indices = GetFaces( center, axis, refDir, radius, inflateBy );
			return SetPressure( indices, pressure );
		}

		public int SetPressure( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, double inflateBy, double pressure ) {
			Tuple<int, int>[] indices = GetFaces( center, axis, refDir, radius, angle, inflateBy );
			return SetPressure( indices, pressure );
		}

		public int SetPressure( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, Interval distance, double inflateBy, double pressure ) {
			Tuple<int, int>[] indices = GetFaces( center, axis, refDir, radius, angle, distance, inflateBy );
			return SetPressure( indices, pressure );
		}

		/// <summary>
		/// Each pair is handed to the element's own SetPressure along with Vertices; the return
		/// value is the number of pairs, not of nodes.
		/// </summary>
		public int SetPressure( Tuple<int, int>[] indices, double pressure ) {
			int fixedElement = 0;
			for ( int i = 0; i < indices.Length; i++ ) {
				var item = indices[ i ];
				Elements[ item.Item1 ].SetPressure( item.Item2, pressure, Vertices );
				fixedElement++;
			}
			return fixedElement;
		}

		/// <summary>
		/// The vector overloads mirror the scalar ones, with the same selection and the same edge
		/// fallback for a box.
		/// </summary>
		public int SetPressure( Plane pln, double inflateBy, Vector3D pressure ) {
			Tuple<int, int>[] indices = GetFaces( pln, inflateBy );
			return SetPressure( indices, pressure );
		}

		public int SetPressure( Plane pln, Interval alongX, Interval alongY, double inflateBy, Vector3D pressure ) {
			Tuple<int, int>[] indices = GetFaces( pln, alongX, alongY, inflateBy );
			return SetPressure( indices, pressure );
		}

		public int SetPressure( Point3D min, Point3D max, double inflateBy, Vector3D pressure ) {
			Tuple<int, int>[] indices = GetFaces( min, max, inflateBy );
			if ( indices.Length == 0 ) indices = GetEdges( min, max, inflateBy );
			return SetPressure( indices, pressure );
		}

		public int SetPressure( Point3D center, Vector3D axis, Vector3D refDir, double radius, double inflateBy, Vector3D pressure ) {
			Tuple<int, int>[] indices = GetFaces( center, axis, refDir, radius, inflateBy );
			return SetPressure( indices, pressure );
		}

		public int SetPressure( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, double inflateBy, Vector3D pressure ) {
			Tuple<int, int>[] indices = GetFaces( center, axis, refDir, radius, angle, inflateBy );
			return SetPressure( indices, pressure );
		}

		public int SetPressure( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, Interval distance, double inflateBy, Vector3D pressure ) {
			Tuple<int, int>[] indices = GetFaces( center, axis, refDir, radius, angle, distance, inflateBy );
			return SetPressure( indices, pressure );
		}

		public int SetPressure( Tuple<int, int>[] indices, Vector3D pressure ) {
			int fixedElement = 0;
			for ( int i = 0; i < indices.Length; i++ ) {
				var item = indices[ i ];
				Elements[ item.Item1 ].SetPressure( item.Item2, pressure, Vertices );
				fixedElement++;
			}
			return fixedElement;
		}
		#endregion

		#region SetForce
		/// <summary>
		/// The force overloads select nodes rather than faces and pass them to ApplyForce, so a
		/// vertex inside the region counts even when no face lies wholly inside it.
		/// </summary>
		public void SetForce( Plane plane, double inflateBy, Vector3D amount ) {
			int[] nodeIndices = GetNodes( plane, inflateBy );
			ApplyForce( nodeIndices, amount );
		}

		public void SetForce( Plane plane, Interval alongX, Interval alongY, double inflateBy, Vector3D amount ) {
			int[] nodeIndices = GetNodes( plane, alongX, alongY, inflateBy );
			ApplyForce( nodeIndices, amount );
		}

		public void SetForce( Point3D min, Point3D max, double inflateBy, Vector3D amount ) {
			int[] nodeIndices = GetNodes( min, max, inflateBy );
			ApplyForce( nodeIndices, amount );
		}

		public void SetForce( Point3D center, Vector3D axis, Vector3D refDir, double radius, double inflateBy, Vector3D amount ) {
			int[] nodeIndices = GetNodes( center, axis, refDir, radius, inflateBy );
			ApplyForce( nodeIndices, amount );
		}

		public void SetForce( Point3D center, Vector3D axis, Vector3D refDir, double radius, Interval angle, double inflateBy, Vector3D amount ) {
			int[] nodeIndices = GetNodes( center, axis, refDir, radius, angle, inflateBy );
			ApplyForce( nodeIndices, amount );
		}
		#endregion

		#endregion
	}
}
