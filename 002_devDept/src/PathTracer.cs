/*
 * Locates a query point among faces with three corners held by a Model and reports where the walk
 * stopped as an aau value. FindNearest picks the starting edge whose origin is nearest the point
 * among the caller's edge, the cached cursor and a random sample of faces, then hands off to
 * WalkEdge. WalkEdge steps across edges using two signed side tests until a stopping case returns
 * OnBoundary, AlmostOnBoundary, Outside or CollinearWithTriangle. The cursor is shared state:
 * UpdateCursor stores an edge for later searches, and ResetCursor clears it and resets the
 * sampler.
 */
using System;
using System.CodeDom;
using System.CodeDom.Compiler;
using System.Collections.Generic;

internal sealed class PathTracer {
	private RandomSampler sampler;
	private Model model;
	internal LinkEntry cursor;
	
	public PathTracer( Model target ) {
		this.model = target;
		this.sampler = new RandomSampler();
	}
	
	public void UpdateCursor( ref LinkEntry edge ) { edge.CopyTo( ref this.cursor ); }
	public void ResetCursor() {
		this.sampler.Reset();
		this.cursor.Face = null;
	}
	
	public aau WalkEdge( ComponentBase point, ref LinkEntry edge, bool checkConstraints ) {
		Node2 apex, left, right;
		double rightSide;
		bool moveLeft;
		double leftSide;
		LinkEntry next;
		next = new LinkEntry();
		ExtraEntry extra;
		extra = new ExtraEntry();
		left = edge.VertexNext();
		right = edge.VertexPrev();
		apex = edge.Vertex();
		while( true ) {
			// Exact equality with the apex ends the walk after moving the edge to its previous
			// corner.
			if( apex.dsd == point.GetX() && apex.dse == point.GetY() ) {
				edge.MovePrevCorner();
				return aau.OnBoundary;
			}
			leftSide = abu.ftv( left, apex, point );
			rightSide = abu.ftv( apex, right, point );
			if( leftSide > 0 ) {
				if( rightSide > 0 )
					moveLeft = ( apex.dsd - point.GetX() ) * ( right.dsd - left.dsd ) + ( apex.dse - point.GetY() ) * ( right.dse - left.dse ) > 0;
				else
					moveLeft = true;
			} else {
				if( rightSide > 0 )
					moveLeft = false;
				else {
					// With both tests non-positive, a zero on either side turns the edge toward
					// that side and returns AlmostOnBoundary; otherwise the walk returns Outside.
					if( leftSide == 0 ) {
						edge.MovePrevCorner();
						return aau.AlmostOnBoundary;
					}
					if( rightSide == 0 ) {
						edge.MoveNextCorner();
						return aau.AlmostOnBoundary;
					}
					return aau.Outside;
				}
			}
			// The apex becomes the new right or left vertex, so the shared edge keeps two known
			// vertices and only the new apex is read at the end of the loop.
			if( moveLeft ) {
				edge.GetPrevCorner( ref next );
				right = apex;
			} else {
				edge.GetNextCorner( ref next );
				left = apex;
			}
			next.GetAcrossEdge( ref edge );
			// Constraint records are checked only when the model's foe flag is set and the caller
			// asks; FindNearest passes false.
			if( model.foe ) {
				if( checkConstraints ) {
					next.ReadRecord( ref extra );
					if( extra.gaf.bqb != -1 ) {
						next.CopyTo( ref edge );
						return aau.CollinearWithTriangle;
					}
				}
			}
			// Reaching a face whose cqf is -1 restores edge from next, the side on the face just
			// left.
			if( edge.Face.cqf == -1 ) {
				next.CopyTo( ref edge );
				return aau.CollinearWithTriangle;
			}
			apex = edge.Vertex();
		}
	}
	public aau FindNearest( ComponentBase point, ref LinkEntry edge ) {
		Node2 vertex;
		double distance;
		Node2 other;
		double best;
		double side;
		int[] samples;
		LinkEntry candidate;
		candidate = new LinkEntry();
		vertex = edge.VertexNext();
		// Squared distances compare the same as true distances without square roots; the caller's
		// edge is kept unless a strictly closer origin turns up.
		best = ( point.GetX() - vertex.dsd ) * ( point.GetX() - vertex.dsd ) + ( point.GetY() - vertex.dse ) * ( point.GetY() - vertex.dse );
		// The cursor is tried only when it has a face that is not a boundary.
		if( this.cursor.Face != null && !LinkEntry.IsBoundary( this.cursor.Face ) ) {
			vertex = this.cursor.VertexNext();
			if( vertex.dsd == point.GetX() && vertex.dse == point.GetY() ) {
				this.cursor.CopyTo( ref edge );
				return aau.OnBoundary;
			}
			distance = ( point.GetX() - vertex.dsd ) * ( point.GetX() - vertex.dsd ) + ( point.GetY() - vertex.dse ) * ( point.GetY() - vertex.dse );
			if( distance < best ) {
				this.cursor.CopyTo( ref edge );
				best = distance;
			}
		}
		this.sampler.Refresh( this.model );
		samples = this.sampler.Sample( this.model );
		foreach( int index in samples ) {
			candidate.Face = this.model.fnm[ index ];
			if( !LinkEntry.IsBoundary( candidate.Face ) ) {
				vertex = candidate.VertexNext();
				distance = ( point.GetX() - vertex.dsd ) * ( point.GetX() - vertex.dsd ) + ( point.GetY() - vertex.dse ) * ( point.GetY() - vertex.dse );
				if( distance < best ) {
					candidate.CopyTo( ref edge );
					best = distance;
				}
			}
		}
		// If the chosen origin coincides with the point the search ends here; if the other
		// endpoint does, the edge first moves to its next corner.
		vertex = edge.VertexNext();
		other = edge.VertexPrev();
		if( vertex.dsd == point.GetX() && vertex.dse == point.GetY() )
			return aau.OnBoundary;
		if( other.dsd == point.GetX() && other.dse == point.GetY() ) {
			edge.MoveNextCorner();
			return aau.OnBoundary;
		}
		side = abu.ftv( vertex, other, point );
		// A negative side value crosses to the edge on the other side before walking. For zero,
		// each pair of comparisons agrees when the point's coordinate lies between the endpoints'
		// in either order: endpoints at x 0 and 4 accept x 2 but not x 5.
		if( side < 0 ) {
			edge.CrossEdge();
		} else if( side == 0 && vertex.dsd < point.GetX() == point.GetX() < other.dsd && vertex.dse < point.GetY() == point.GetY() < other.dse ) {
			return aau.AlmostOnBoundary;
		}
		// The walk runs without constraint checks.
		return this.WalkEdge( point, ref edge, false );
	}
}
