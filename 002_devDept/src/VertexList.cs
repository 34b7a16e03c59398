/*
 * Holds 3D vertices for an IGES entity and converts them to and from parameter fields: a count
 * followed by x, y and z triples. When written, the last value ends with ';' and every other value
 * with ','.
 */
using System;
using System.Collections.Generic;

using System.Drawing;
using devDept.Geometry;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;

internal sealed class VertexList : IgesEntity{
	public Point3D[] Vertices;
	
	internal VertexList( Point3D[] points )
		: base( StringLookup.fiz( 1484092852 ), colorMethodType.byEntity, 0, Color.Black ) {
		this.Vertices = new Point3D[ points.Length ];
		for( int i = 0; i < points.Length; i++ ) {
			Point3D point = points[ i ];
			// Each point is copied into a new Solid3D.Vertex, so the caller's array is not shared.
			this.Vertices[ i ] = new Solid3D.Vertex( point.X, point.Y, point.Z );
		}
		this.eru = 502;
		this.erv = StringLookup.fiz( 1484005469 );
		this.esa = 1;
	}
	
	internal VertexList( int sequence, int form )
		: base( sequence, 0, 0, 0, true, false, form ) { }
	
	public override void BuildParameters( Dictionary<string, int> blockIds ) {
		base.BuildParameters( blockIds );
		int count = this.Vertices.Length;
		this.AddParameter( count, ',' );
		// The loop stops one vertex short so that the last vertex can end with the record
		// terminator.
		for( int i = 0; i < count - 1; i++ ) {
			Point3D vertex = this.Vertices[ i ];
			this.AddParameter( vertex.X, ',' );
			this.AddParameter( vertex.Y, ',' );
			this.AddParameter( vertex.Z, ',' );
		}
		Point3D last = this.Vertices[ count - 1 ];
		this.AddParameter( last.X, ',' );
		this.AddParameter( last.Y, ',' );
		this.AddParameter( last.Z, ';' );
	}
	internal override void __nd14c62869dd840d956c0a53a( string parameters, List<IgesEntity> entities ) {
		string[] fields = IgesEntity.SplitParameters( parameters );
		int count = ReadIGES.ParseIntegerField( fields[ 1 ] );
		// The count is clamped to the complete triples present after the two leading fields. For
		// example, 11 fields give (11-2)/3 = 3 vertices even if the count says 5, and a negative
		// count gives none.
		int available = Math.Max( 0, ( fields.Length - 2 ) / 3 );
		if( count < 0 )
			count = 0;
		else if( count > available )
			count = available;
		this.Vertices = new Point3D[ count ];
		for( int i = 0; i < count; i++ )
			this.Vertices[ i ] = new Solid3D.Vertex(
			Utility.DoubleParse( fields[ 2 + i * 3 ] ), 
			Utility.DoubleParse( fields[ 3 + i * 3 ] ), 
			Utility.DoubleParse( fields[ 4 + i * 3 ] ) );
	}
}
