/// <summary>
/// Label comes from GetString(0); the coordinates are the three components of the record's first
/// parameter.
/// </summary>
internal sealed class VertexPoint : StepTranslator.StepEntity {
	internal double CoordX;
	internal double CoordY;
	internal double CoordZ;
	
	internal VertexPoint( StepRecord record, System.Collections.Hashtable entities )
		: base( record.asl, record.ask, string.Empty, entities ) {
		this.Label = record.GetString( 0 );
		this.CoordX = record.GetRealListItem( 0, 0 );
		this.CoordY = record.GetRealListItem( 0, 1 );
		this.CoordZ = record.GetRealListItem( 0, 2 );
	}
}
