/*
 * Parses a curve's STEP text into point ids, resolves those ids to CartesianPoint objects from the
 * entity table, and can write the curve back as a STEP line through ReportWriter. The constructor
 * taking record text runs the first ResolveValue stage at once, while the constructor taking a
 * point list prepares the object only for writing.
 */
using System;



using System.Collections.Generic;

/// <summary>
/// STEP quasi-uniform curve: an ordered list of Cartesian point references and a closed flag. Each
/// ResolveValue call moves it at most one stage: Unparsed, then Parsed, then Resolved.
/// </summary>
internal sealed class StepQuasiUniformCurve : StepTranslator.StepEntity {
	private bool closed;
	private int degree;
	private List<int> pointIds;
	private List<StepTranslator.CartesianPoint> points;
	
	public StepQuasiUniformCurve() {
		this.degree = -1;
		this.points = null;
		this.closed = false;
	}
	
	
	internal StepQuasiUniformCurve( int id, string keyword, string valueText, System.Collections.Hashtable entities )
		: base( id, keyword, valueText, entities ) {
		this.degree = -1;
		this.pointIds = null;
		this.points = null;
		this.closed = false;
		ResolveValue();
	}
	
	/// <summary>
	/// This constructor leaves pointIds null and closed false; only points and degree are set,
	/// which is what writing uses.
	/// </summary>
	public StepQuasiUniformCurve( int id, List<StepTranslator.CartesianPoint> pointList ) {
		// The value passed here is what GetEntityId returns and what WriteDescription prints as
		// the record id.
		this.degree = id;
		this.points = pointList;
	}
	
	internal List<StepTranslator.CartesianPoint> GetPoints() {
		return this.points;
	}
	
    internal bool IsClosedLoop() {
		return this.closed;
	}
	
    internal int GetEntityId() {
		return this.degree;
	}
	
	internal override void ResolveValue() {
		this.solved = false;
		switch( this.State ) {
			case ParseState.Unparsed:
				string text = this.valueStr;
				string token = string.Empty;
				StepTextParser.cvk( ref text, ref token );
				// A failed parse sets degree to 0, not -1.
				Int32.TryParse( token, out this.degree );
				// The point list is the text between the first occurrence of each delimiter, so
				// the closing one must follow the opening one.
				int open = text.IndexOf( StringLookup.fiz( 1484106139 ) );
				int close = text.IndexOf( StringLookup.fiz( 1484106115 ) );
				this.pointIds = new List<int>();
				string list = text.Substring( open + 1, close - open - 1 );
				token = string.Empty;
				int pointId = -1;
				// Each pass takes one field from list; an unparsable entry is stored as -1 so
				// later positions stay aligned with the source.
				while( list.Length > 0 ) {
					StepTextParser.cvk( ref list, ref token );
					token = token.Trim();
					token = token.Remove( 0, 1 );
					if( Int32.TryParse( token, out pointId ) )
						this.pointIds.Add( pointId );
					else
						this.pointIds.Add( -1 );
				}
				// Everything up to the closing delimiter is dropped, then three more fields are
				// read from what remains.
				text = text.Remove( 0, close + 1 );
				string flag = string.Empty;
				StepTextParser.cvk( ref text, ref flag );
				StepTextParser.cvk( ref text, ref flag );
				StepTextParser.cvk( ref text, ref flag );
				flag = flag.Trim();
				// closed is set by comparing the text left after those three reads with the
				// looked-up constant.
				if( text == StringLookup.fiz( 1484106403 ) )
					this.closed = true;
				else
					this.closed = false;
				this.solved = false;
				this.State = ParseState.Parsed;
				break;
			case ParseState.Parsed:
				// An id that is not found, or not a CartesianPoint, adds a null entry, so points
				// keeps the length and order of pointIds.
				this.points = new List<StepTranslator.CartesianPoint>();
				for( int i = 0; i < this.pointIds.Count; i++ ) {
					int id = this.pointIds[ i ];
					StepTranslator.CartesianPoint point = this.FindEntity( id, this.stepListHTable ) as StepTranslator.CartesianPoint;
					this.points.Add( point );
				}
				// An empty point list stays Parsed with solved false, and each later call repeats
				// the lookups.
				if( this.points.Count > 0 ) {
					this.solved = true;
					this.State = ParseState.Resolved;
				}
				break;
			case ParseState.Resolved:
				this.solved = true;
				break;
		}
	}
	/// <summary>
	/// Returns the index that bsh gives for the line. The line is built from the id, freshly
	/// written point ids and fixed constants, ended with RecordEnd and written out.
	/// </summary>
	internal int WriteDescription() {
		string line, first, second, entry;
		string idText = Convert.ToString( this.degree );
		string pointList = string.Empty;
		// AppendPointIds reads points, not pointIds, so it needs the list constructor or a curve
		// that has been resolved.
		this.AppendPointIds( ref pointList );
		string flags = StringLookup.fiz( 1484106123 );
		first = string.Empty;
		first = StringLookup.fiz( 1484106151 );
		second = string.Empty;
		second = StringLookup.fiz( 1484106151 );
		line = string.Empty;
		int index = ReportWriter.bsh( StringLookup.fiz( 1484115118 ), ref line );
		entry = string.Empty;
		entry = string.Format( StringLookup.fiz( 1484115788 ), idText, pointList, flags, first, second );
		line += entry;
		line += StepTextParser.RecordEnd;
		ReportWriter.bsm().WriteLine( line );
		return index;
	}
	private void AppendPointIds( ref string text ) {
		List<int> ids = new List<int>();
		for( int count = this.points.Count, i = 0; i < count; i++ ) {
			// Each point's coordinates are written first, and the id returned for each one is what
			// the list contains.
			int id = StepTranslator.CartesianPoint.WriteCoordinates3D( this.points[ i ].Coordinates );
			ids.Add( id );
		}
		string joined = string.Empty;
		StepTextParser.FormatIdList( ids, ref joined );
		text += joined;
	}
}
