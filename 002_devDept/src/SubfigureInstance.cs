/*
 * Converts an IGES subfigure instance in both directions. For writing, the constructor taking a
 * name stores a block name and matrix; NumberSubEntities derives a Placement and scale from the
 * matrix, and BuildParameters then emits the block's id, zero offsets and that scale. For reading,
 * the parsed fields give a block id, an insertion point and a scale, and conversion builds a
 * BlockReference named by that id, transformed by the referenced Placement when ers is set.
 */
using System.Collections.Generic;

using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using devDept.Velsadex.Translators;
using System.Drawing;
using System.IO;

internal sealed class SubfigureInstance : ss{
	private int subfigureId;
	private string blockName;
	private double insertX;
	private double insertY;
	private double insertZ;
	private double scale;
	private double[,] transform;
	
	internal SubfigureInstance( string name, double[ , ] matrix, colorMethodType colorMethod, int index, Color color )
		: base( matrix, colorMethod, index, color ) {
		this.insertX = 0.0;
		this.insertY = 0.0;
		this.insertZ = 0.0;
		this.scale = 1.0;
		this.transform = matrix;
		this.blockName = name;
		this.eru = 408;
		this.erv = StringLookup.fiz(1484014867);
	}
	
	internal SubfigureInstance( int sequence, int parameterIndex, int lineCount, int matrixIndex, bool visible, bool subordinate, int form )
		: base( sequence, parameterIndex, lineCount, matrixIndex, visible, subordinate, form ) { }
	
	public override void NumberSubEntities( ref int index ) {
		this.esj( ref index );
		// bqh returns the Placement and writes scale through its out parameter, so BuildParameters
		// must run after this to emit the right scale. ers takes the index before the placement is
		// given its sequence number.
		Placement placement = new Placement( this.transform ).bqh( out this.scale );
		placement.NumberSubEntities( ref index );
		this.ers = index;
		placement.AssignSequenceNumber( ref index );
		this.ery.Add( placement );
	}
	public override void BuildParameters( Dictionary<string, int> blockIds ) {
		base.BuildParameters( blockIds );
		// blockIds must contain blockName, or the indexer throws KeyNotFoundException.
		this.AddParameter( blockIds[ this.blockName ], ',' );
		// The three offsets are always written as zero, whatever the matrix holds.
		this.AddParameter( 0.0, ',' );
		this.AddParameter( 0.0, ',' );
		this.AddParameter( 0.0, ',' );
		this.AddParameter( this.scale, ';' );
	}
	internal override void __nd14c62869dd840d956c0a53a( string parameters, List<IgesEntity> entities ) {
		string[] fields = IgesEntity.SplitParameters( parameters );
		this.subfigureId = ReadIGES.ParseIntegerField( fields[ 1 ] );
		this.insertX = Utility.DoubleParse( fields[ 2 ] );
		this.insertY = Utility.DoubleParse( fields[ 3 ] );
		this.insertZ = Utility.DoubleParse( fields[ 4 ] );
		// The scale defaults to 1 when the record has only five fields.
		this.scale = fields.Length > 5 ? Utility.DoubleParse( fields[ 5 ] ) : 1.0;
	}
	internal override Entity __nd14c62869dd840d956c0a53a( List<IgesEntity> entities, Dictionary<string, Block> blocks, bool flag ) {
		BlockReference reference = new BlockReference( this.insertX, this.insertY, this.insertZ, this.subfigureId.ToString( System.Globalization.CultureInfo.InvariantCulture ), this.scale, this.scale, this.scale, 0.0 );
		if( this.ers != -1 ) {
			// entities is indexed by half of ers, matching the two lines each directory entry
			// takes, as the line += 2 in WriteDirectoryEntry shows.
			Placement placement = (Placement)entities[ this.ers / 2 ];
			reference.TransformBy( placement.bqh() );
		}
		return reference;
	}
	
	public override void WriteDirectoryEntry( TextWriter writer, ref int line ) {
		int colorIndex = 0;
		// colorIndex stays 0 when dyj is null; byLayer takes the second sub-entity's value, and
		// every other method takes the first's.
		if( this.dyj != null ) {
			switch( this.ColorMethod ) {
			case colorMethodType.byLayer:
				colorIndex = this.ery[ 1 ].esk();
				break;
			default:
				colorIndex = this.ery[ 0 ].esk();
				break;
			}
		}
		this.esg( writer, this.erw, 0, 0, 0, colorIndex, 0, line, 0, 0 );
		line += 2;
	}
}
